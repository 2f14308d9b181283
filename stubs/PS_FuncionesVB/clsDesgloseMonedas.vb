' Stand-in for the maker's PS_FuncionesVB library: views of a cut's breakdown (in the plain report window).
Namespace PS_FuncionesVB

    Public Class clsDesgloseMonedas
        ''' <summary>Shows each movement of the cut.</summary>
        Public Sub VerDesgloseMonedasDet(ByVal connectionString As String, ByVal folio As String, ByVal codigoCaja As Short, ByVal descripcionCaja As String, ByVal nombreUsuario As String, ByVal startupPath As String, ByVal titulo As String, ByVal opcion As Boolean)
            Dim lineas As New List(Of String)
            For Each m As DataRow In Datos.Tabla(connectionString, "SELECT NUM_MOV,COD_CON,COD_FRP,IMP_MBA+TIP_CAM*IMP_CAR FROM tblAuxCaja WHERE COD_CAJ=@p0 AND " & Datos.Nivel(folio) & "=@p1 ORDER BY NUM_MOV", codigoCaja, folio).Rows
                lineas.Add(m(0) & "  " & m(1) & "  Forma " & m(2) & "  " & Format(m(3), "#,##0.00"))
            Next
            Ver(folio, descripcionCaja, nombreUsuario, lineas)
        End Sub

        ''' <summary>Shows the cut's totals by payment form.</summary>
        Public Sub VerDesgloseMonedas(ByVal connectionString As String, ByVal folio As String, ByVal descripcionCaja As String, ByVal nombreUsuario As String, ByVal startupPath As String)
            Dim lineas As New List(Of String)
            For Each m As DataRow In Datos.Desglose(connectionString, folio).Rows
                lineas.Add("Forma " & m(0) & "  " & Format(m(1), "#,##0.00"))
            Next
            Ver(folio, descripcionCaja, nombreUsuario, lineas)
        End Sub

        Private Shared Sub Ver(ByVal folio As String, ByVal caja As String, ByVal usuario As String, ByVal lineas As List(Of String))
            lineas.InsertRange(0, {"Corte " & folio, "Caja: " & caja, "Usuario: " & usuario, ""})
            Pacific.ReportWindow.Preview("Desglose del corte", lineas)
        End Sub
    End Class

End Namespace

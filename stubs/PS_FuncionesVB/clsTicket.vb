' Stand-in for the maker's PS_FuncionesVB library: ticket printing (through the ticket printer, Pacific.Printer).
Namespace PS_FuncionesVB

    Public Class clsTicket
        ''' <summary>The count ticket: the box, the cut's folio, the users, the count per denomination and its total,
        ''' the cut's totals by payment form.</summary>
        Public Sub ImprimeArqueo(ByVal connectionString As String, ByVal providerDB As Byte, ByVal descripcionCaja As String, ByVal startupPath As String, ByVal arqueo As System.Array, ByVal desglose As System.Array, ByVal codigoUsuario As String, ByVal usuarioRegistro As String, ByVal folio As String)
            Dim lineas As New List(Of String) From {"ARQUEO DE CAJA", "Caja: " & descripcionCaja, "Folio: " & folio,
                "Fecha: " & Now.ToString("dd/MM/yyyy HH:mm"), "Cajero: " & codigoUsuario, "Autoriza: " & usuarioRegistro, "Conteo:"}
            Dim contado As Decimal = 0
            For i As Integer = 0 To arqueo.GetUpperBound(0)
                lineas.Add(Format(arqueo(i, 0), "#,##0.00").PadLeft(10) & " x " & CStr(arqueo(i, 1)).PadLeft(4) & " = " & Format(arqueo(i, 2), "#,##0.00").PadLeft(12))
                contado += arqueo(i, 2)
            Next
            lineas.Add("Total contado: " & Format(contado, "#,##0.00"))
            lineas.Add("Corte por forma de pago:")
            For i As Integer = 0 To desglose.GetUpperBound(0)
                lineas.Add("Forma " & CStr(desglose(i, 0)) & ": " & Format(desglose(i, 1), "#,##0.00"))
            Next
            Call New Pacific.Printer(startupPath).Print(lineas)
        End Sub
    End Class

End Namespace

' Stand-in for the maker's PS_FuncionesVB library: coin breakdown views.
Namespace PS_FuncionesVB

    Public Class clsDesgloseMonedas
        Public Sub VerDesgloseMonedasDet(ByVal connectionString As String, ByVal folio As String, ByVal codigoCaja As Short, ByVal descripcionCaja As String, ByVal nombreUsuario As String, ByVal startupPath As String, ByVal titulo As String, ByVal imprimir As Boolean)
            Throw New NotImplementedException("clsDesgloseMonedas.VerDesgloseMonedasDet")
        End Sub

        Public Sub VerDesgloseMonedas(ByVal connectionString As String, ByVal folio As String, ByVal descripcionCaja As String, ByVal nombreUsuario As String, ByVal startupPath As String)
            Throw New NotImplementedException("clsDesgloseMonedas.VerDesgloseMonedas")
        End Sub
    End Class

End Namespace

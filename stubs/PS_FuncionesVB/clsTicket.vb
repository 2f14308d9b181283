' Stand-in for the maker's PS_FuncionesVB library: ticket printing.
Namespace PS_FuncionesVB

    Public Class clsTicket
        Public Sub ImprimeArqueo(ByVal connectionString As String, ByVal providerDB As Byte, ByVal descripcionCaja As String, ByVal startupPath As String, ByVal arqueo As System.Array, ByVal desglose As System.Array, ByVal codigoUsuario As String, ByVal usuarioRegistro As String, ByVal folio As String)
            Throw New NotImplementedException("clsTicket.ImprimeArqueo")
        End Sub
    End Class

End Namespace

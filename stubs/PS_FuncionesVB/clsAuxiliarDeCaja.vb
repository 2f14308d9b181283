' Stand-in for the maker's PS_FuncionesVB library: register closings.
Namespace PS_FuncionesVB

    Public Class clsAuxiliarDeCaja
        Public Sub Initialize(ByVal connectionString As String)
            Throw New NotImplementedException("clsAuxiliarDeCaja.Initialize")
        End Sub

        Public WriteOnly Property TipoCorte As Byte
            Set(ByVal value As Byte)
                Throw New NotImplementedException("clsAuxiliarDeCaja.TipoCorte")
            End Set
        End Property

        Public WriteOnly Property CodigoCaja As UInteger
            Set(ByVal value As UInteger)
                Throw New NotImplementedException("clsAuxiliarDeCaja.CodigoCaja")
            End Set
        End Property

        Public Function HacerCorte(ByVal arqueo As Byte, ByVal fecha As Date, ByVal providerDB As Byte, ByVal codigoUsuario As String, ByVal usuarioRegistro As String, ByVal impresion As Impresion, ByVal startupPath As String, ByVal soloCalcular As Boolean) As Boolean
            Throw New NotImplementedException("clsAuxiliarDeCaja.HacerCorte")
        End Function

        Public ReadOnly Property ArrayDesgloseCorte As System.Array
            Get
                Throw New NotImplementedException("clsAuxiliarDeCaja.ArrayDesgloseCorte")
            End Get
        End Property

        Public ReadOnly Property FolioCorte As String
            Get
                Throw New NotImplementedException("clsAuxiliarDeCaja.FolioCorte")
            End Get
        End Property

        Public Sub GrabarArqueo(ByVal arqueo As Byte, ByVal arrayArqueo As System.Array, ByVal usuarioRegistro As String, ByVal folioCorte As String)
            Throw New NotImplementedException("clsAuxiliarDeCaja.GrabarArqueo")
        End Sub

        Public Function FolioDelCorte(ByVal fecha As Date, ByVal providerDB As Byte, ByVal tipoCorte As Byte) As String
            Throw New NotImplementedException("clsAuxiliarDeCaja.FolioDelCorte")
        End Function
    End Class

End Namespace

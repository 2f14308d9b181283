' Stand-in for the maker's PS_FormasVB library: cash count window.
Namespace PS_FormasVB

    Public Class clsFrmArqueo
        Public Sub Show(ByVal connectionString As String, ByVal rutaManual As Object)
            Throw New NotImplementedException("clsFrmArqueo.Show")
        End Sub

        Public ReadOnly Property ArrayArqueo As System.Array
            Get
                Throw New NotImplementedException("clsFrmArqueo.ArrayArqueo")
            End Get
        End Property
    End Class

End Namespace

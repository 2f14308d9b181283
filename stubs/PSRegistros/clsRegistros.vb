' Stand-in for the maker's PSRegistros library: the stored passwords' reversible encoding
' (this stand-in's own), and the licence check of a cash box, which always refuses: no key exists.
Namespace PSRegistros
    Public Class clsRegistros
        Public Function Encriptar(ByVal texto As String) As String
            Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(texto)
            Array.Reverse(bytes)
            Return Convert.ToBase64String(bytes)
        End Function

        Public Function Desencriptar(ByVal texto As Object) As String
            Dim bytes() As Byte = Convert.FromBase64String(Convert.ToString(texto))
            Array.Reverse(bytes)
            Return System.Text.Encoding.UTF8.GetString(bytes)
        End Function

        Public Function VerificarCaja(ByVal rutaXml As String, ByVal codCaja As Short) As Boolean
            Return False
        End Function
    End Class
End Namespace

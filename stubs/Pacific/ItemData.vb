' Stand-in for the maker's Pacific library: a list item with a shown name and a code.
Namespace Pacific
    Public Class ItemData
        Public Name As String
        Public CodeItem As String

        Public Sub New(ByVal name As String, ByVal code As String)
            Me.Name = name
            CodeItem = code
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
End Namespace

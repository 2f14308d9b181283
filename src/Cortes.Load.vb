Partial Class Cortes
    Private Sub Cortes_Load(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("Cortes.Cortes_Load")
    End Sub
End Class

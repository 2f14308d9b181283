Partial Class Vendedores
    Private Sub Vendedores_Load(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("Vendedores.Vendedores_Load")
    End Sub
End Class

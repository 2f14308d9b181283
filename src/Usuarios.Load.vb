Partial Class Usuarios
    Private Sub Usuarios_Load(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("Usuarios.Usuarios_Load")
    End Sub
End Class

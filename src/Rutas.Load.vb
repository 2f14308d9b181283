Partial Class Rutas
    Private Sub Rutas_Load(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("Rutas.Rutas_Load")
    End Sub
End Class

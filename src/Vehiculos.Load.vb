Partial Class Vehiculos
    Private Sub Vehiculos_Load(ByVal sender As Object, ByVal e As EventArgs)
        Throw New NotImplementedException("Vehiculos.Vehiculos_Load")
    End Sub
End Class

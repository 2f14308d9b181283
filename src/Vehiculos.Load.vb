Partial Class Vehiculos
    ''' <summary>
    ''' Only Iniciar runs here; this form loads no combo lists.
    ''' </summary>
    Private Sub Vehiculos_Load(ByVal sender As Object, ByVal e As EventArgs)
        Iniciar()
    End Sub
End Class

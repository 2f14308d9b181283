Partial Class Rutas
    Private Sub Rutas_Load(ByVal sender As Object, ByVal e As EventArgs)
        ' The function keys and Enter-as-Tab of Rutas_KeyDown/KeyPress need the form to see keys first.
        Me.KeyPreview = True
        Iniciar()
    End Sub
End Class

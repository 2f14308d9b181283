Partial Class Usuarios
    ''' <summary>Hands TipoUsuario the profiles and clears the fields.</summary>
    Private Sub Usuarios_Load(ByVal sender As Object, ByVal e As EventArgs)
        TipoUsuario.ConnectionString = MainVentaRuta.Company.ConnectionString
        TipoUsuario.Query = "SELECT COD_PERFIL, DES_PERFIL FROM tblPerfiles ORDER BY COD_PERFIL"
        TipoUsuario.Rellena()
        Iniciar()
    End Sub
End Class

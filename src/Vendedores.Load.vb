Partial Class Vendedores
    ''' <summary>Hands the combos their lists, fills the statuses and clears both tabs.</summary>
    Private Sub Vendedores_Load(ByVal sender As Object, ByVal e As EventArgs)
        Tipos.ConnectionString = Company.ConnectionString
        Tipos.Query = "SELECT COD_TIP, DES_TIP FROM tblTipoVendedor ORDER BY COD_TIP"
        ' Vehiculos and Rutas get their connection, query and Rellena call here. Tipos only gets
        ' its connection and query, and Rellena is not called for it in this handler.
        Vehiculos.ConnectionString = Company.ConnectionString
        Vehiculos.Query = "SELECT NUM_CAM, DES_CAM FROM tblCamiones ORDER BY NUM_CAM"
        Vehiculos.Rellena()
        Rutas.ConnectionString = Company.ConnectionString
        Rutas.Query = "SELECT COD_RUTA, DES_RUTA FROM tblRutas ORDER BY COD_RUTA"
        Rutas.Rellena()
        ' The two statuses are fixed items, ACTIVO then BAJA, and are not read from a table.
        Estatus.Items.Add(New ItemData("ACTIVO", "1"))
        Estatus.Items.Add(New ItemData("BAJA", "2"))
        IniTipVen()
        Iniciar()
    End Sub
End Class

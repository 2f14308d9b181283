''' <summary>Issue: Registro de movimientos en ruta (sales, payments, orders, returns and exchanges of a route).</summary>
Public Class MovimientosTests
    Private Const Liq As String = "MOV0000001"

    ''' <summary>The only settlement on route: route MR (folios of prefix MV), seller MV, 10 PZA of MA1 loaded, and its file.
    ''' MA1 is sold by PZA (10) and CAJ (100), MA2 (not loaded) by PZA (5); customers MC1, MC2 and PUBLIC.</summary>
    <SetUp>
    Public Sub OnRoute()
        Login().Hide()
        Sql("DELETE FROM tblRutas WHERE COD_RUTA='MR'")
        Sql("INSERT INTO tblRutas VALUES ('MR','RUTA MOV',0,'MV','1MV0000001','2MV0000001','3MV0000001','4MV0000001','5MV0000001')")
        Sql("DELETE FROM tblVendedores WHERE COD_VEN='MV'")
        Sql("INSERT INTO tblVendedores (COD_VEN,NOM_VEN,COD_RUTA,COD_TIP,COD_STS) VALUES ('MV','VENDEDOR MOV','MR',1,1)")
        Sql("DELETE FROM tblCatArticulos WHERE COD1_ART IN ('MA1','MA2')")
        Sql("INSERT INTO tblCatArticulos (COD1_ART,DES1_ART) VALUES ('MA1','ARTICULO UNO'),('MA2','ARTICULO DOS')")
        Sql("DELETE FROM tblUndCosPreArt WHERE COD1_ART IN ('MA1','MA2')")
        Sql("INSERT INTO tblUndCosPreArt (COD1_ART,COD_UND,PRE1_VTA) VALUES ('MA1','PZA',10),('MA1','CAJ',100),('MA2','PZA',5)")
        Sql("DELETE FROM tblCatUnidades WHERE COD_UND IN ('PZA','CAJ')")
        Sql("INSERT INTO tblCatUnidades (COD_UND,DES_UND) VALUES ('PZA','PIEZA'),('CAJ','CAJA')")
        Sql("DELETE FROM tblCatClientes WHERE COD_CLI IN ('MC1','MC2')")
        Sql("INSERT INTO tblCatClientes (COD_CLI,NOM_CLI) VALUES ('MC1','CLIENTE UNO'),('MC2','CLIENTE DOS')")
        Sql("DELETE FROM tblLiquidaciones WHERE EN_RUTA=1 OR FOL_LIQ=@p0", Liq)
        Sql("INSERT INTO tblLiquidaciones (FOL_LIQ,FEC_LIQ,RUTA,COD_VEN,COD_VEH,EN_RUTA) VALUES (@p0,CURDATE(),'MR','MV','',1)", Liq)
        Sql("DELETE FROM tblCargas WHERE FOL_LIQ=@p0", Liq)
        Sql("INSERT INTO tblCargas VALUES (@p0,1,'MA1','PZA',10,10,100)", Liq)
        IO.File.Delete(FileName())
        Dim file As New Pacific.GlobalContainer With {.LiquidationFolio = Liq}
        file.AddLiquidationFolio()
        file.SaveFile(Ini("VTA EN RUTA", "PATHXML") & "\")
    End Sub

    Private Shared Function FileName() As String
        Return Ini("VTA EN RUTA", "PATHXML") & "\" & Liq & ".Xml"
    End Function

    ''' <summary>The settlement file as the reader sees it.</summary>
    Private Shared Function Archivo() As Pacific.ReadXmlVentaRuta
        Dim doc As New Xml.XmlDocument()
        doc.Load(FileName())
        Return New Pacific.ReadXmlVentaRuta(doc, Application.StartupPath, 1S, Jet)
    End Function

    ''' <summary>The screen with the settlement picked, on tab n.</summary>
    Private Shared Function Open(Optional ByVal tab As Integer = 0) As RegistraMovimientos
        Dim f As New RegistraMovimientos()
        f.Show()
        f.FolioLiquidaciones.SelectedIndex = 0
        f.Registro.SelectedIndex = tab
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Customer(ByVal f As RegistraMovimientos, ByVal code As String)
        f.Cliente.Text = code
        Key(f.Cliente, Keys.Enter)
    End Sub

    ''' <summary>Types a cell's text in the grid's editor and confirms it with Enter.</summary>
    Private Shared Sub Edit(ByVal f As RegistraMovimientos, ByVal column As String, ByVal row As Integer, ByVal text As String)
        f.DataGrid.CurrentCell = f.DataGrid(column, row)
        f.DataGrid.BeginEdit(True)
        f.DataGrid.EditingControl.Text = text
        f.DataGrid.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>Quantity and article on the grid's entry row, as a user types them.</summary>
    Private Shared Sub Row(ByVal f As RegistraMovimientos, ByVal quantity As String, ByVal article As String)
        Dim r As Integer = f.DataGrid.Rows.Count - 1
        Edit(f, "Cantidad", r, quantity)
        Edit(f, "Articulo", r, article)
    End Sub

    Private Shared Function Cells(ByVal f As RegistraMovimientos, ByVal row As Integer, ByVal ParamArray columns() As String) As String
        Return String.Join("|", columns.Select(Function(c) Convert.ToString(f.DataGrid(c, row).Value)))
    End Function

    <Test>
    Public Sub SaleIsSavedIntoTheFileWithItsVisitAndShownAgain()
        Dim f As RegistraMovimientos = Open()
        Assert.AreEqual({"VENDEDOR MOV", "RUTA MOV", "1MV0000001"}, {f.NombreVendedor.Text, f.DescripcionRuta.Text, f.Folio.Text})
        Customer(f, "MC1")
        Assert.AreEqual("CLIENTE UNO", f.NombreCliente.Text)
        Row(f, "2", "MA1")
        Assert.AreEqual("2.00|MA1|PZA|10.0000", Cells(f, 0, "Cantidad", "Articulo", "Unidad", "Precio"))
        Assert.AreEqual(2, f.DataGrid.Rows.Count)
        Assert.AreEqual("20.00", f.Total.Text)
        f.TipoVenta.SelectedIndex = 1
        Key(f, Keys.F10)
        Dim venta As Pacific.Venta = Archivo().GetVentas().Item(0)
        Assert.AreEqual({"1MV0000001", "MC1", "1", "20"}, {venta.Folio, venta.CodigoCliente, venta.Tipo.ToString(), venta.Total.ToString("0.##")})
        Assert.AreEqual("2.00|MA1|PZA|10.0000", String.Join("|", venta.Detalles.Select(Function(x) x.Cantidad & "|" & x.CodigoArticulo & "|" & x.CodigoUnidad & "|" & x.Precio)))
        Dim visit As DataRow = Archivo().Data.Tables("Visitas").Rows.Cast(Of DataRow).Single()
        Assert.AreEqual(Liq & "MC1|MC1|PISO|1", String.Join("|", visit("IdVisit"), visit("IdClient"), visit("IdSeller"), visit("MovementNumber")))
        Assert.AreEqual("1MV0000002", Sql("SELECT FOL_VTA FROM tblRutas WHERE COD_RUTA='MR'"))
        Assert.AreEqual({"1MV0000002", "", "0.00"}, {f.Folio.Text, f.Cliente.Text, f.Total.Text})
        Assert.AreEqual("1MV0000001", f.ListView.Items.Cast(Of ListViewItem).Single().Text)
        f.ListView.Items(0).Selected = True
        Application.DoEvents()
        Assert.AreEqual({"1MV0000001", "MC1", "CLIENTE UNO", "Crédito"}, {f.Folio.Text, f.Cliente.Text, f.NombreCliente.Text, f.TipoVenta.Text})
        Assert.AreEqual("2.00|MA1|PZA|10.0000", Cells(f, 0, "Cantidad", "Articulo", "Unidad", "Precio"))
        f.Close()
    End Sub
End Class

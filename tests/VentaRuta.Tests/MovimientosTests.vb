''' <summary>Registro de movimientos en ruta (sales, payments, orders, returns and exchanges of a route).</summary>
Public Class MovimientosTests
    ''' <summary>
    ''' Settlement folio shared by the setup and every test. The file the screen writes is this
    ''' folio plus ".Xml" in the PATHXML folder, so each test can read back what was saved.
    ''' </summary>
    Private Const Liq As String = "MOV0000001"

    ''' <summary>The only settlement on route: route MR (folios of prefix MV), seller MV, 10 PZA of MA1 loaded, and its file.
    ''' MA1 is sold by PZA (10) and CAJ (100), MA2 (not loaded) by PZA (5); customers MC1, MC2 and PUBLIC.</summary>
    <SetUp>
    Public Sub OnRoute()
        ' PATHXML is written first because FileName and the save at the end of this setup both
        ' build the folder path from that ini entry.
        Pacific.FunctionStatic.WriteIni("VTA EN RUTA", "PATHXML", IO.Path.Combine(Application.StartupPath, "RutasMov"), Application.StartupPath)
        ' The menu that Login returns is hidden, so only the screen under test stays open.
        Login().Hide()
        ' Each table is cleared by key before its insert, so every run starts from the same rows.
        Sql("DELETE FROM tblRutas WHERE COD_RUTA='MR'")
        ' The five folio columns hold the next folio of each movement kind. The tests read FOL_VTA
        ' as 1MV…, FOL_PED as 2MV…, FOL_PAG as 3MV…, FOL_DEV as 4MV… and FOL_CAM as 5MV…, and each
        ' advances by one after a save of its kind.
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
        ' Every settlement with EN_RUTA=1 is removed, not just this folio, so Liq is the only one
        ' on route and the screen's folio list holds exactly one item.
        Sql("DELETE FROM tblLiquidaciones WHERE EN_RUTA=1 OR FOL_LIQ=@p0", Liq)
        Sql("INSERT INTO tblLiquidaciones (FOL_LIQ,FEC_LIQ,RUTA,COD_VEN,COD_VEH,EN_RUTA) VALUES (@p0,CURDATE(),'MR','MV','',1)", Liq)
        Sql("DELETE FROM tblCargas WHERE FOL_LIQ=@p0", Liq)
        ' The one load row is 10 pieces of MA1, whose other figures agree with 10 × 10 = 100. MA2
        ' has a price but no load, which the sale and exchange tests rely on.
        Sql("INSERT INTO tblCargas VALUES (@p0,1,'MA1','PZA',10,10,100)", Liq)
        ' The old file is deleted and a new one is saved holding only the folio, so each test
        ' starts with no movements and no visits.
        IO.File.Delete(FileName())
        Dim file As New Pacific.GlobalContainer With {.LiquidationFolio = Liq}
        file.AddLiquidationFolio()
        ' A trailing backslash is appended because SaveFile is given the folder. FileName joins
        ' the same folder the same way, so both name one file.
        file.SaveFile(Ini("VTA EN RUTA", "PATHXML") & "\")
    End Sub

    Private Shared Function FileName() As String
        ' This is the same path the setup saves to, so Archivo reads the file that the screen
        ' updates.
        Return Ini("VTA EN RUTA", "PATHXML") & "\" & Liq & ".Xml"
    End Function

    ''' <summary>The settlement file as the reader sees it.</summary>
    Private Shared Function Archivo() As Pacific.ReadXmlVentaRuta
        ' The file is loaded afresh on every call, so each assertion sees the file as it stands
        ' after the latest F10. The tests call Archivo again rather than keep an older reader.
        Dim doc As New Xml.XmlDocument()
        doc.Load(FileName())
        Return New Pacific.ReadXmlVentaRuta(doc, Application.StartupPath, 1S, Jet)
    End Function

    ''' <summary>The screen with the settlement picked, on tab n.</summary>
    Private Shared Function Open(Optional ByVal tab As Integer = 0) As RegistraMovimientos
        ' The form is shown before any index is set, so its selection handlers run. Index 0 picks
        ' Liq, the only item. The tests use tab 0 for sales, 1 payments, 2 orders, 3 returns and 4
        ' exchanges.
        Dim f As New RegistraMovimientos()
        f.Show()
        f.FolioLiquidaciones.SelectedIndex = 0
        f.Registro.SelectedIndex = tab
        ' DoEvents lets the pending window messages run before the caller asserts on the controls.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Customer(ByVal f As RegistraMovimientos, ByVal code As String)
        f.Cliente.Text = code
        ' Enter is sent after the code, as a user would, and the name and document checks that
        ' follow depend on it.
        Key(f.Cliente, Keys.Enter)
    End Sub

    ''' <summary>Types a cell's text in the grid's editor and confirms it with Enter.</summary>
    Private Shared Sub Edit(ByVal f As RegistraMovimientos, ByVal column As String, ByVal row As Integer, ByVal text As String)
        ' CurrentCell is set first so BeginEdit opens the editor on that cell. EndEdit commits the
        ' text, which makes the screen fill in the rest of the row.
        f.DataGrid.CurrentCell = f.DataGrid(column, row)
        f.DataGrid.BeginEdit(True)
        f.DataGrid.EditingControl.Text = text
        f.DataGrid.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>Quantity and article on the grid's entry row, as a user types them.</summary>
    Private Shared Sub Row(ByVal f As RegistraMovimientos, ByVal quantity As String, ByVal article As String)
        ' The last row is the grid's entry row. Quantity goes in before the article, so when the
        ' article is committed, unit and price are filled for that quantity. Committing leaves a
        ' new entry row below, which is why a one-line sale has 2 rows.
        Dim r As Integer = f.DataGrid.Rows.Count - 1
        Edit(f, "Cantidad", r, quantity)
        Edit(f, "Articulo", r, article)
    End Sub

    Private Shared Function Cells(ByVal f As RegistraMovimientos, ByVal row As Integer, ByVal ParamArray columns() As String) As String
        ' Convert.ToString turns Nothing and DBNull into "", so an empty cell shows as an empty
        ' field between the "|" separators.
        Return String.Join("|", columns.Select(Function(c) Convert.ToString(f.DataGrid(c, row).Value)))
    End Function

    <Test>
    Public Sub MenuOpensTheScreenAfterThePromptWithTheSettlementsOnRoute()
        Dim menu As MainMenu = Login()
        Dim listed As String = Nothing
        ' The two actions go to Dialogs in the order the windows appear: first the login prompt,
        ' filled with SIST and accepted, then the screen itself.
        Dim prompt As Action(Of Form) = Sub(w)
                                            w.Controls("Usuario").Text = "SIST"
                                            w.Controls("Password").Text = "sist"
                                            w.DialogResult = DialogResult.OK
                                        End Sub
        Dim screen As Action(Of Form) = Sub(w)
                                            ' The screen's folio list is captured before Cancel
                                            ' closes it.
                                            listed = String.Join("|", CType(w, RegistraMovimientos).FolioLiquidaciones.Items.Cast(Of Object))
                                            w.DialogResult = DialogResult.Cancel
                                        End Sub
        Using d As New Dialogs(prompt, screen)
            Click(menu.mnuLiqRegMov)
        End Using
        ' Because the setup left a single settlement on route, the joined list equals its folio.
        Assert.AreEqual(Liq, listed)
        menu.Hide()
    End Sub

    <Test>
    Public Sub SaleIsSavedIntoTheFileWithItsVisitAndShownAgain()
        Dim f As RegistraMovimientos = Open()
        ' The header comes from the seller and route rows, and the folio is the route's next sale
        ' folio.
        Assert.AreEqual({"VENDEDOR MOV", "RUTA MOV", "1MV0000001"}, {f.NombreVendedor.Text, f.DescripcionRuta.Text, f.Folio.Text})
        Customer(f, "MC1")
        Assert.AreEqual("CLIENTE UNO", f.NombreCliente.Text)
        Row(f, "2", "MA1")
        ' Unit PZA and its price 10.0000 are filled from MA1's prices, even though MA1 also has a
        ' CAJ price.
        Assert.AreEqual("2.00|MA1|PZA|10.0000", Cells(f, 0, "Cantidad", "Articulo", "Unidad", "Precio"))
        Assert.AreEqual(2, f.DataGrid.Rows.Count)
        ' 2 × 10.0000 = 20.00.
        Assert.AreEqual("20.00", f.Total.Text)
        ' Index 1 is saved as Tipo 1 and reads back as "Crédito".
        f.TipoVenta.SelectedIndex = 1
        Key(f, Keys.F10)
        Dim venta As Pacific.Venta = Archivo().GetVentas().Item(0)
        Assert.AreEqual({"1MV0000001", "MC1", "1", "20"}, {venta.Folio, venta.CodigoCliente, venta.Tipo.ToString(), venta.Total.ToString("0.##")})
        Assert.AreEqual("2.00|MA1|PZA|10.0000", String.Join("|", venta.Detalles.Select(Function(x) x.Cantidad & "|" & x.CodigoArticulo & "|" & x.CodigoUnidad & "|" & x.Precio)))
        Dim visit As DataRow = Archivo().Data.Tables("Visitas").Rows.Cast(Of DataRow).Single()
        ' IdVisit is the settlement folio followed by the customer code. MovementNumber 1 counts
        ' the visit's single movement.
        Assert.AreEqual(Liq & "MC1|MC1|PISO|1", String.Join("|", visit("IdVisit"), visit("IdClient"), visit("IdSeller"), visit("MovementNumber")))
        ' Saving advances the route's sale folio by one, and the screen resets to that folio with
        ' an empty customer and a zero total.
        Assert.AreEqual("1MV0000002", Sql("SELECT FOL_VTA FROM tblRutas WHERE COD_RUTA='MR'"))
        Assert.AreEqual({"1MV0000002", "", "0.00"}, {f.Folio.Text, f.Cliente.Text, f.Total.Text})
        Assert.AreEqual("1MV0000001", f.ListView.Items.Cast(Of ListViewItem).Single().Text)
        ' Selecting the saved sale in the list loads its header and rows back into the form.
        f.ListView.Items(0).Selected = True
        Application.DoEvents()
        Assert.AreEqual({"1MV0000001", "MC1", "CLIENTE UNO", "Crédito"}, {f.Folio.Text, f.Cliente.Text, f.NombreCliente.Text, f.TipoVenta.Text})
        Assert.AreEqual("2.00|MA1|PZA|10.0000", Cells(f, 0, "Cantidad", "Articulo", "Unidad", "Precio"))
        f.Close()
    End Sub

    <Test>
    Public Sub SaleRefusesUnknownAndGeneralCustomersAndGoodsNotLoaded()
        Dim f As RegistraMovimientos = Open()
        ' The answers are used in order. The four OK answers close the messages, and the final No
        ' declines choosing another unit for MA2.
        Using d As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.No)
            Customer(f, "NADIE")
            Row(f, "2", "MA1")
            ' F10 with an unknown customer repeats the message and saves nothing. The same happens
            ' with PUBLIC at Enter and again at F10.
            Key(f, Keys.F10)
            Customer(f, "PUBLIC")
            Key(f, Keys.F10)
            Customer(f, "MC1")
            Row(f, "1", "MA2")
            f.Refresh()
            Assert.AreEqual({"Información: El cliente no existe", "Información: El cliente no existe", "Información: El cliente debe ser diferente de PUBLIC",
                             "Información: El cliente debe ser diferente de PUBLIC", "Información: No existe el articulo MA2 con la unidad PZA , ¿Desea seleccionar otra unidad?"}, d.Shown)
        End Using
        ' Nothing reached the file and the sale folio did not move, since every F10 above was
        ' refused.
        Assert.AreEqual(0, Archivo().GetVentas().Count)
        Assert.AreEqual("1MV0000001", Sql("SELECT FOL_VTA FROM tblRutas WHERE COD_RUTA='MR'"))
        ' After the No, only the MA1 row and the entry row remain, so the next F10 saves MC1's
        ' sale of MA1 for 2 × 10 = 20.
        Assert.AreEqual(2, f.DataGrid.Rows.Count)
        Key(f, Keys.F10)
        Dim venta As Pacific.Venta = Archivo().GetVentas().Item(0)
        Assert.AreEqual("MC1 MA1 20", venta.CodigoCliente & " " & venta.Detalles.Single().CodigoArticulo & " " & venta.Total.ToString("0.##"))
        f.Close()
    End Sub

    <Test>
    Public Sub PaymentListsOpenChargesAndCapsEachAmountAtItsBalance()
        Sql("DELETE FROM tblConceptos WHERE COD_CON IN ('MFA','MCR')")
        ' Both concepts are of kind CCLI. MCR has 'C/CR' in its last column and MFA has an empty
        ' one.
        Sql("INSERT INTO tblConceptos VALUES ('MFA','FACTURA','CCLI',''),('MCR','NOTA A CREDITO','CCLI','C/CR')")
        Sql("DELETE FROM tblEncCargosAbonos WHERE COD_CLI='MC1'")
        ' MC1 gets four documents: MD1 with balance 100 and status 1, MD2 with 50 and status 1,
        ' MD3 with status 2, and MD4 with balance 0. Only MD1 and MD2 are expected on the list.
        Sql("INSERT INTO tblEncCargosAbonos (COD_CLI,COD_CON,FOL_DOC,FEC_DOC,SAL_DOC,COD_STS) VALUES ('MC1','MFA','MD1','2026-01-01',100,1),('MC1','MCR','MD2','2026-01-02',50,1),('MC1','MFA','MD3','2026-01-03',30,2),('MC1','MFA','MD4','2026-01-04',0,1)")
        Sql("DELETE FROM tblRenCargosAbonos WHERE FOL_DOC='MD2'")
        Sql("INSERT INTO tblRenCargosAbonos VALUES ('MD2','MN2')")
        Sql("DELETE FROM tblNotasPorFactura WHERE FOLIO_NV IN ('MD1','MN2')")
        ' MD1 is linked straight to MF1. MD2 reaches MF2 through its detail row MN2. The
        ' FolioFactura column must show both invoices.
        Sql("INSERT INTO tblNotasPorFactura VALUES ('MD1','MF1'),('MN2','MF2')")
        Dim f As RegistraMovimientos = Open(1)
        Assert.AreEqual("3MV0000001", f.Folio.Text)
        Customer(f, "MC1")
        Assert.AreEqual({"FACTURA|MD1|MF1|100.00|0.00", "NOTA A CREDITO|MD2|MF2|50.00|0.00"},
                        Enumerable.Range(0, f.DataGrid.Rows.Count).Select(Function(r) Cells(f, r, "Concepto", "FolioDocumento", "FolioFactura", "Saldo", "Abono")).ToArray())
        ' 150 typed against a balance of 100 is capped at 100, while 20 fits within 50. The
        ' payment total is therefore 100 + 20 = 120.
        Edit(f, "Abono", 0, "150")
        Edit(f, "Abono", 1, "20")
        Key(f, Keys.F10)
        Dim pago As Pacific.Pago = Archivo().GetPagos().Item(0)
        Assert.AreEqual("3MV0000001 MC1 120", pago.Folio & " " & pago.CodigoCliente & " " & pago.Total.ToString("0.##"))
        Assert.AreEqual("100.00 MD1|20.00 MD2", String.Join("|", pago.Detalles.Select(Function(x) x.Abono & " " & x.FolioReferencia)))
        Assert.AreEqual("MV", Archivo().Data.Tables("Visitas").Rows(0)("IdSeller"))
        Assert.AreEqual("3MV0000002", Sql("SELECT FOL_PAG FROM tblRutas WHERE COD_RUTA='MR'"))
        f.Close()
        ' A fresh screen reloads the saved payment from the file, and its rows must still carry
        ' the invoice folios.
        Dim g As RegistraMovimientos = Open(1)
        g.ListView.Items(0).Selected = True
        Application.DoEvents()
        Assert.AreEqual({"FACTURA|MD1|MF1", "NOTA A CREDITO|MD2|MF2"},
                        Enumerable.Range(0, 2).Select(Function(r) Cells(g, r, "Concepto", "FolioDocumento", "FolioFactura")).ToArray(), "the saved payment shows its documents' invoices")
        g.Close()
    End Sub

    <Test>
    Public Sub OrderReturnAndExchangeShareTheVisitAndAreReloadedFromTheFile()
        Dim f As RegistraMovimientos = Open(2)
        ' Only one dialog is expected across all three movements. It asks about MA2 on the
        ' exchange tab, and answering No drops that row.
        Using d As New Dialogs(DialogResult.No)
            Customer(f, "MC1")
            ' An order accepts MA2 although it is not loaded: 3 × 5 = 15.
            Row(f, "3", "MA2")
            Key(f, Keys.F10)
            f.Registro.SelectedIndex = 3
            Customer(f, "MC1")
            ' Return of 1 × 10 = 10.
            Row(f, "1", "MA1")
            Key(f, Keys.F10)
            f.Registro.SelectedIndex = 4
            Customer(f, "MC1")
            Row(f, "1", "MA2")
            f.Refresh()
            Row(f, "1", "MA1")
            Key(f, Keys.F10)
            Assert.AreEqual(1, d.Shown.Count)
        End Using
        Dim file As Pacific.ReadXmlVentaRuta = Archivo()
        Dim pedido As Pacific.Pedido = file.GetPedidos().Item(0)
        Assert.AreEqual("2MV0000001 MC1 15 MA2", pedido.Folio & " " & pedido.CodigoCliente & " " & pedido.Total.ToString("0.##") & " " & pedido.Detalles.Single().CodigoArticulo)
        Dim devolucion As Pacific.Devolucion = file.GetDevoluciones().Item(0)
        Assert.AreEqual("4MV0000001 10 MA1", devolucion.Folio & " " & devolucion.Total.ToString("0.##") & " " & devolucion.Detalles.Single().CodigoArticulo)
        Dim intercambio As Pacific.Intercambio = file.GetIntercambios().Item(0)
        Assert.AreEqual("5MV0000001 MA1", intercambio.Folio & " " & intercambio.Detalles.Single().CodigoArticulo)
        ' All three movements are for MC1, so they share one visit whose MovementNumber reaches 3.
        Assert.AreEqual(3, file.Data.Tables("Visitas").Rows.Cast(Of DataRow).Single()("MovementNumber"))
        ' Only the order, return and exchange folios advanced. The sale and payment folios keep
        ' their setup values.
        Assert.AreEqual("2MV0000002|4MV0000002|5MV0000002", Sql("SELECT CONCAT_WS('|',FOL_PED,FOL_DEV,FOL_CAM) FROM tblRutas WHERE COD_RUTA='MR'"))
        f.Close()
        Dim g As RegistraMovimientos = Open(3)
        ' Each tab lists only the saved movements of its own kind.
        Assert.AreEqual("4MV0000001", g.ListView.Items.Cast(Of ListViewItem).Single().Text)
        g.Registro.SelectedIndex = 2
        Assert.AreEqual("2MV0000001", g.ListView.Items.Cast(Of ListViewItem).Single().Text)
        Customer(g, "MC1")
        Row(g, "1", "MA1")
        ' Selecting the saved order replaces the row typed just before with the order's row: 3 MA2
        ' at 5.
        g.ListView.Items(0).Selected = True
        Application.DoEvents()
        Assert.AreEqual("3.00|MA2|PZA|5.0000", Cells(g, 0, "Cantidad", "Articulo", "Unidad", "Precio"))
        g.DataGrid.CurrentCell = g.DataGrid("Articulo", 0)
        ' OnClick is raised by name, so the grid's click handling runs as if the cell were
        ' clicked.
        Raise(g.DataGrid, "OnClick", EventArgs.Empty)
        Assert.AreEqual("ARTICULO DOS", g.DescripcionArticulo.Text, "the order's row shows its own article, not the one typed before")
        g.Close()
    End Sub

    <Test>
    Public Sub SearchesFillCustomerAndArticleAndF2Clears()
        Dim f As RegistraMovimientos = Open()
        ' Each Pick answers one search in order, by the name to choose: the customer search on F6,
        ' then the article search on F7.
        Using d As New Dialogs(Pick("CLIENTE DOS"), Pick("ARTICULO UNO"))
            Key(f, Keys.F6)
            Assert.AreEqual({"MC2", "CLIENTE DOS"}, {f.Cliente.Text, f.NombreCliente.Text})
            f.DataGrid.CurrentCell = f.DataGrid("Articulo", 0)
            Key(f, Keys.F7)
        End Using
        ' The picked article comes in with quantity 1 and its PZA price, so 1 × 10 = 10.00.
        Assert.AreEqual("1.00|MA1|PZA|10.0000", Cells(f, 0, "Cantidad", "Articulo", "Unidad", "Precio"))
        Assert.AreEqual("10.00", f.Total.Text)
        Key(f, Keys.F2)
        ' F2 empties the customer and the total and leaves only the entry row.
        Assert.AreEqual({"", "0.00", "1"}, {f.Cliente.Text, f.Total.Text, f.DataGrid.Rows.Count.ToString()})
        f.Close()
    End Sub
End Class

Imports System.IO
Imports VentaRuta.Controles

''' <summary>Registro de carga and Carga de camión, a settlement is created and goes on route.</summary>
Public Class CargaTests
    ''' <summary>
    ''' Setup deletes this folder's parent, RutasCarga, so each test starts with no settlement
    ''' files.
    ''' </summary>
    Private ReadOnly pathXml As String = Path.Combine(Application.StartupPath, "RutasCarga", "liq")

    <SetUp>
    Public Sub Catalogos()
        ' Emptying tblLiquidaciones lets the folio numbering start again, which is why the first
        ' new folio is 0000000001 and a deleted last one leaves 0000000001 on screen.
        For Each t As String In {"tblMovVendedor", "tblCargas", "tblLiquidaciones", "tblCamiones", "tblRutas", "tblVendedores", "tblCatArticulos", "tblUndCosPreArt"}
            Sql("DELETE FROM " & t)
        Next
        ' The PUBLIC customer is kept because Carga de camión starts each settlement with it. The
        ' SIST user is kept because ALM_ENT records SIST after the truck leaves.
        Sql("DELETE FROM tblCatClientes WHERE COD_CLI<>'PUBLIC'")
        Sql("DELETE FROM tblUsuarios WHERE COD_USU<>'SIST'")
        Sql("INSERT INTO tblRutas (COD_RUTA, DES_RUTA) VALUES ('R1', 'NORTE'), ('R2', 'SUR')")
        ' Only V1 has both COD_TIP 1 and COD_STS 1. V2 differs by type and V3 by status, and the
        ' seller list is expected to hold V1 alone.
        Sql("INSERT INTO tblVendedores (COD_VEN, NOM_VEN, COD_TIP, COD_STS, DIR_VEN, TEL_VEN, NUM_CAM, COD_RUTA, COM_VEN, PASS_VEN, COD_USU) VALUES ('V1', 'JUAN', 1, 1, '', '', '', '', 0, '', ''), ('V2', 'OTRO TIPO', 2, 1, '', '', '', '', 0, '', ''), ('V3', 'DE BAJA', 1, 2, '', '', '', '', 0, '', '')")
        Sql("INSERT INTO tblCamiones (NUM_CAM, DES_CAM) VALUES ('C1', 'CAMION UNO'), ('C2', 'CAMION DOS')")
        ' Prices are loaded with the article's IVA added: A1 at list 1 is 10 × 1.16 = 11.60, and
        ' B2 with IVA 0 stays at 5. A1 can also be typed by its second code, 750A1.
        Sql("INSERT INTO tblCatArticulos (COD1_ART, COD2_ART, DES1_ART, IVA_ART) VALUES ('A1', '750A1', 'AGUA', 16), ('B2', NULL, 'BOTANA', 0)")
        ' Only A1 has a CJA unit, so B2 in CJA is refused. PRE2_VTA is the list-2 price, for
        ' example 9 × 1.16 = 10.44 for A1.
        Sql("INSERT INTO tblUndCosPreArt (COD1_ART, COD_UND, PRE1_VTA, PRE2_VTA) VALUES ('A1', 'PZA', 10, 9), ('A1', 'CJA', 100, 90), ('B2', 'PZA', 5, 4)")
        ' MAY buys at list 2, so loading a settlement for MAY reprices it with PRE2_VTA.
        Sql("INSERT INTO tblCatClientes (COD_CLI, NOM_CLI, LIS_PRE) VALUES ('MAY', 'MAYORISTA', 2)")
        ' The ini's PATHXML sends the settlement files the app writes into the test folder.
        Pacific.FunctionStatic.WriteIni("VTA EN RUTA", "PATHXML", pathXml, Application.StartupPath)
        If Directory.Exists(Path.GetDirectoryName(pathXml)) Then Directory.Delete(Path.GetDirectoryName(pathXml), True)
    End Sub

    ''' <summary>A registered settlement (EN_RUTA estado) of truck C1 with 2 A1 PZA at 11.60 and 3 B2 PZA at 5.</summary>
    Private Shared Sub Registrada(ByVal folio As String, Optional ByVal estado As Integer = 0, Optional ByVal camion As String = "C1")
        ' EN_RUTA 0 is a registered settlement that has not left. With 1, loading it is refused
        ' with "ya salió a ruta". IMPORTE 38.2 is 23.2 + 15 from the two load rows.
        Sql("INSERT INTO tblLiquidaciones (FOL_LIQ, FEC_LIQ, RUTA, COD_VEN, COD_VEH, IMPORTE, SALDO, EN_RUTA) VALUES (@p0, CURDATE(), 'R2', 'V1', @p2, 38.2, 38.2, @p1)", folio, estado, camion)
        ' Values follow the table's column order (folio, row, article, unit, quantity, price,
        ' amount), which the checks read back as REN_CAR, COD1_ART, COD_UND, CANTIDAD, PRECIO,
        ' IMPORTE.
        Sql("INSERT INTO tblCargas VALUES (@p0, 1, 'A1', 'PZA', 2, 11.6, 23.2), (@p0, 2, 'B2', 'PZA', 3, 5, 15)", folio)
    End Sub

    Private Shared Sub AddRow(ByVal c As ControlCarga, ByVal articulo As String, ByVal cantidad As Decimal)
        ' Rows.Add() returns the index of the new row, which picks it out for setting cells.
        Dim row As DataGridViewRow = c.Grid.Rows(c.Grid.Rows.Add())
        row.Cells("Articulo").Value = articulo
        row.Cells("Cantidad").Value = cantidad
    End Sub

    Private Shared Function Cells(ByVal c As ControlCarga, ByVal column As String) As String()
        ' The new-row placeholder is skipped, and FormattedValue gives the text as shown, such as
        ' "4.00" rather than the raw decimal.
        Return c.Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(column).FormattedValue)).ToArray()
    End Function

    Private Shared Function Codes(ByVal list As ComboBox) As String()
        Return list.Items.Cast(Of Pacific.ItemData).Select(Function(i) i.CodeItem).ToArray()
    End Function

    <Test>
    Public Sub RegistroDeCargaSavesANewSettlementWithItsGoods()
        Dim menu As MainMenu = Login()
        Dim folio As String = Nothing, vendedores As String() = Nothing
        ' Dialogs runs this when the Registro de carga form is shown. It records the folio and the
        ' offered sellers before making its choices.
        Dim fill As Action(Of Form) = Sub(f)
                                          Dim c As ControlCarga = CType(f, RegistraCarga).ControlRegistraCarga
                                          folio = c.Folio.Text
                                          vendedores = Codes(c.ListVendedores)
                                          ' The stored row expected below shows these choices
                                          ' saved as route R2, seller V1 and vehicle C2.
                                          c.ListRutas.SelectedIndex = 1
                                          c.ListVendedores.SelectedIndex = 0
                                          c.ListVehiculos.SelectedIndex = 0
                                          ' 750A1 is saved as A1 at 11.60, so 3 × 11.60 = 34.80
                                          ' and 2 × 5 = 10.00, for a total of 44.80 in IMPORTE and
                                          ' SALDO.
                                          AddRow(c, "750A1", 3)
                                          AddRow(c, "B2", 2)
                                          Key(f, Keys.F10)
                                          ' Cancelling the form raises the exit question, which
                                          ' the DialogResult.Yes given to Dialogs answers.
                                          f.DialogResult = DialogResult.Cancel
                                      End Sub
        Using d As New Dialogs(fill, DialogResult.Yes)
            Click(menu.RegistroCarga)
            ' Only the form itself and the exit question appear, so a successful F10 shows no
            ' message.
            Assert.AreEqual({"REGISTRO DE CARGA: ", "Registro de carga: ¿Deseas salir?"}, d.Shown.ToArray())
        End Using
        menu.Hide()
        Assert.AreEqual("0000000001", folio)
        Assert.AreEqual({"V1"}, vendedores)
        Assert.AreEqual("R2 V1 C2 0 44.80 44.80", Sql("SELECT CONCAT_WS(' ', RUTA, COD_VEN, COD_VEH, EN_RUTA, IMPORTE, SALDO) FROM tblLiquidaciones WHERE FOL_LIQ=@p0 AND FEC_LIQ=CURDATE()", folio))
        Assert.AreEqual("1 A1 PZA 3.0000 11.6000 34.80|2 B2 PZA 2.0000 5.0000 10.00",
                        Sql("SELECT GROUP_CONCAT(CONCAT_WS(' ', REN_CAR, COD1_ART, COD_UND, CANTIDAD, PRECIO, IMPORTE) ORDER BY REN_CAR SEPARATOR '|') FROM tblCargas WHERE FOL_LIQ=@p0", folio))
    End Sub

    <Test>
    Public Sub RegistroDeCargaRefusesIncompleteLoadsEditsARegisteredOneAndAsksBeforeClosing()
        Registrada("0000000007")
        ' Settlements 7 (C1) and 8 (C2) are both open, so no truck is free and the vehicle list is
        ' empty. The next folio is the highest plus one, 0000000009.
        Registrada("0000000008", 1, "C2")
        Login().Hide()
        Dim f As New RegistraCarga()
        f.Show()
        Dim c As ControlRegistraCarga = f.ControlRegistraCarga
        Assert.AreEqual("0000000009", c.Folio.Text)
        Assert.AreEqual(0, c.ListVehiculos.Items.Count)
        Using d As New Dialogs()
            ' The first F10 lists everything missing. After a route is chosen, the zero-quantity
            ' B2 row still leaves the goods missing. Typing ZZ is refused as soon as it is
            ' entered, with no F10.
            Key(f, Keys.F10)
            c.ListRutas.SelectedIndex = 0
            AddRow(c, "B2", 0)
            Key(f, Keys.F10)
            AddRow(c, "ZZ", 1)
            Assert.AreEqual({"Información: Falta la ruta, el vendedor, el vehículo, la mercancía.", "Información: Falta el vendedor, el vehículo, la mercancía.",
                             "Información: El artículo ZZ no existe."}, d.Shown.ToArray())
        End Using
        Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblLiquidaciones WHERE FOL_LIQ='0000000009'"))

        ' The first F4 picks 8, which is refused because it is on route, so folio 9 stays. The OK
        ' answers that refusal, and the second F4 loads 7.
        Using d As New Dialogs(Pick("0000000008"), DialogResult.OK, Pick("0000000007"))
            Key(f, Keys.F4)
            Assert.AreEqual("0000000009", c.Folio.Text)
            Key(f, Keys.F4)
            Assert.AreEqual("Información: La liquidación 0000000008 ya salió a ruta.", d.Shown(1))
        End Using
        Assert.AreEqual({"0000000007", "R2", "V1", "C1", "38.20"}, {c.Folio.Text, CType(c.ListRutas.SelectedItem, Pacific.ItemData).CodeItem,
                        CType(c.ListVendedores.SelectedItem, Pacific.ItemData).CodeItem, CType(c.ListVehiculos.SelectedItem, Pacific.ItemData).CodeItem, c.Total.Text})
        Assert.AreEqual({"AGUA", "BOTANA"}, Cells(c, "Descripcion"))

        ' Delete drops the selected row; a unit the article lacks is refused; F7 opens filtered by the typed text.
        c.Grid.CurrentCell = c.Grid.Rows(0).Cells("Articulo")
        ' Delete removes the AGUA row, so the B2 row becomes row 0.
        Key(f, Keys.Delete)
        Dim filtro As String = Nothing
        ' This runs on the search window that F7 opens. It records the filter the window received
        ' and takes the row with Enter.
        Dim pickTyped As Action(Of Form) = Sub(s)
                                               filtro = s.Controls("Filtro").Text
                                               Key(s.Controls("Grid"), Keys.Enter)
                                           End Sub
        ' The OK answers the unit refusal, and pickTyped handles the search window.
        Using d As New Dialogs(DialogResult.OK, pickTyped)
            c.Grid.Rows(0).Cells("Unidad").Value = "CJA"
            ' The blank article with quantity 4 is filled by the F7 pick as A1, PZA, 11.6000,
            ' giving 4 × 11.60 = 46.40.
            AddRow(c, "", 4)
            c.Grid.CurrentCell = c.Grid.Rows(1).Cells("Articulo")
            c.Grid.BeginEdit(False)
            c.Grid.EditingControl.Text = "AGU"
            ' F7 from a cell being edited passes the typed "AGU" to the search as its filter.
            Key(f, Keys.F7)
            Assert.AreEqual("Información: El artículo B2 en la unidad CJA no existe.", d.Shown(0))
        End Using
        Assert.AreEqual("AGU", filtro)
        Assert.AreEqual({"A1", "AGUA", "PZA", "4.00", "11.6000", "46.40"}, {"Articulo", "Descripcion", "Unidad", "Cantidad", "Precio", "Importe"}.Select(Function(n) Convert.ToString(c.Grid.Rows(1).Cells(n).FormattedValue)).ToArray())
        Assert.AreEqual("46.40", c.Total.Text)
        ' F10 on a loaded folio rewrites it: IMPORTE and SALDO become 46.40, EN_RUTA stays 0 and
        ' only the A1 row is left in tblCargas. The form then moves on to folio 9.
        Key(f, Keys.F10)
        Assert.AreEqual("46.40 46.40 0", Sql("SELECT CONCAT_WS(' ', IMPORTE, SALDO, EN_RUTA) FROM tblLiquidaciones WHERE FOL_LIQ='0000000007'"))
        Assert.AreEqual("A1 4.0000", Sql("SELECT GROUP_CONCAT(CONCAT_WS(' ', COD1_ART, CANTIDAD)) FROM tblCargas WHERE FOL_LIQ='0000000007'"))
        Assert.AreEqual("0000000009", c.Folio.Text)

        AddRow(c, "B2", 1)
        ' F2 empties the grid without asking.
        Key(f, Keys.F2)
        Assert.AreEqual(0, Cells(c, "Articulo").Length)
        ' The first Escape is answered No and the form stays open. The second is answered Yes and
        ' the form is disposed.
        Using d As New Dialogs(DialogResult.No, DialogResult.Yes)
            Key(f, Keys.Escape)
            Assert.IsTrue(f.Visible)
            Key(f, Keys.Escape)
            Assert.AreEqual(2, d.Shown.Count)
        End Using
        Assert.IsTrue(f.IsDisposed)
    End Sub

    <Test>
    Public Sub CargaDeCamionOpensOnlyForAUserWithThePasswordAndTheRight()
        ' Encriptar gives the stored form of "clave", and both users get it as both passwords.
        Dim clave As String = New PSRegistros.clsRegistros().Encriptar("clave")
        Sql("INSERT INTO tblUsuarios (COD_USU, ESTATUS, NOM_USU, PASS1_USU, PASS2_USU) VALUES ('ALM', 0, 'ALMACEN', @p0, @p0), ('OTRO', 0, 'OTRO', @p0, @p0)", clave)
        ' Only ALM holds the mnuAlmCam right, while OTRO holds a different option.
        Sql("INSERT INTO tblMenusVR (COD_USUARIO, ORDEN_MENU, NOMBRE_OPCION) VALUES ('ALM', 1, 'mnuAlmCam'), ('OTRO', 1, 'mnuAlmRec')")
        Dim menu As MainMenu = Login()
        Dim prompt = Function(user As String, pass As String) As Action(Of Form)
                         Return Sub(f)
                                    f.Controls("Usuario").Text = user
                                    f.Controls("Password").Text = pass
                                    f.DialogResult = DialogResult.OK
                                End Sub
                     End Function
        Dim close As Action(Of Form) = Sub(f) f.DialogResult = DialogResult.Cancel
        ' ALM with a wrong password is refused, OTRO with the right password but without the right
        ' is refused, and ALM with "clave" opens the form. close then cancels the form and Yes
        ' answers its exit question.
        Using d As New Dialogs(prompt("ALM", "mala"), prompt("OTRO", "clave"), prompt("ALM", "clave"), close, DialogResult.Yes)
            Click(menu.mnuAlmCam)
            Click(menu.mnuAlmCam)
            ' Two clicks show only two prompts, so each refusal adds no message of its own.
            Assert.AreEqual(2, d.Shown.Count)
            Click(menu.mnuAlmCam)
            Assert.AreEqual({"Autorización: ", "Autorización: ", "Autorización: ", "CARGA CAMIONES: ", "Carga de camión: ¿Deseas salir?"}, d.Shown.ToArray())
        End Using
        menu.Hide()
    End Sub

    <Test>
    Public Sub CargaDeCamionSendsARegisteredSettlementOnRoutePricedForItsCustomer()
        Registrada("0000000003")
        Registrada("0000000004", 1, "C2")
        Login().Hide()
        Dim f As New CargaCamiones()
        f.Show()
        Dim c As ControlCargaCamion = f.ControlCargaCamion
        ' The responses run in this order: OK for the F10 hint, Pick 4 and then OK for its
        ' refusal, Pick 3, Pick MAY for F6, and OK for the missing vehicle.
        Using d As New Dialogs(DialogResult.OK, Pick("0000000004"), DialogResult.OK, Pick("0000000003"), Pick("MAY"), DialogResult.OK)
            Key(f, Keys.F10)
            Key(f, Keys.F4)
            Key(f, Keys.F4)
            Key(f, Keys.F6)
            ' Clearing the vehicle makes F10 refuse with "Falta el vehículo." and keeps the folio
            ' loaded.
            c.ListVehiculos.SelectedIndex = -1
            Key(f, Keys.F10)
            Assert.AreEqual("0000000003", c.Folio.Text, "a refused F10 keeps the settlement on screen")
            c.ListVehiculos.SelectedIndex = 0
            Assert.AreEqual({"Información: Busca (F4) la liquidación registrada que sale a ruta.", "Liquidaciones: ", "Información: La liquidación 0000000004 ya salió a ruta.",
                             "Liquidaciones: ", "Clientes: ", "Información: Falta el vehículo."}, d.Shown.ToArray())
        End Using
        ' For MAY, A1 is 9 × 1.16 = 10.44 and 2 × 10.44 = 20.88, while B2 is 3 × 4 = 12.00, for a
        ' total of 32.88.
        Assert.AreEqual({"MAY", "MAYORISTA", "10.4400", "20.88", "32.88"}, {c.Cliente.Text, c.NombreCliente.Text, Cells(c, "Precio")(0), Cells(c, "Importe")(0), c.Total.Text})
        ' C2 is held by settlement 4 on route, so only the loaded settlement's own truck, C1, is
        ' offered.
        Assert.AreEqual({"C1"}, Codes(c.ListVehiculos))
        Key(f, Keys.F10)
        ' Leaving sets EN_RUTA to 1 and writes the logged-in user, SIST, to ALM_ENT.
        Assert.AreEqual("32.88 32.88 1 SIST", Sql("SELECT CONCAT_WS(' ', IMPORTE, SALDO, EN_RUTA, ALM_ENT) FROM tblLiquidaciones WHERE FOL_LIQ='0000000003'"))
        Assert.AreEqual("10.4400 20.88 4.0000 12.00", Sql("SELECT GROUP_CONCAT(CONCAT_WS(' ', PRECIO, IMPORTE) ORDER BY REN_CAR SEPARATOR ' ') FROM tblCargas WHERE FOL_LIQ='0000000003'"))
        ' Leaving also charges the seller the settlement's total as a CLIQ movement.
        Assert.AreEqual("V1 CLIQ 32.88", Sql("SELECT CONCAT_WS(' ', COD_VEN, CON_GRL, IMPORTE) FROM tblMovVendedor WHERE FOL_LIQ='0000000003'"))
        ' The settlement file is named after the folio, under pathXml.
        Dim archivo As String = Path.Combine(pathXml, "0000000003.Xml")
        Assert.IsTrue(File.Exists(archivo))
        StringAssert.Contains("<LiquidationFolio>0000000003</LiquidationFolio>", File.ReadAllText(archivo))
        ' F10 also starts a new settlement; neither truck, both in open settlements, is offered.
        Assert.AreEqual({"0000000005", "PUBLIC"}, {c.Folio.Text, c.Cliente.Text})
        Assert.AreEqual(0, c.ListVehiculos.Items.Count)
        ' EN_RUTA 3 no longer holds the truck: after F2 reloads the lists, C2 is offered again.
        Sql("UPDATE tblLiquidaciones SET EN_RUTA=3 WHERE FOL_LIQ='0000000004'")
        Key(f, Keys.F2)
        Assert.AreEqual({"C2"}, Codes(c.ListVehiculos))
        f.Dispose()
    End Sub

    <Test>
    Public Sub CargaDeCamionDeletesARegisteredSettlementAfterItsQuestion()
        Registrada("0000000005")
        Login().Hide()
        Dim f As New CargaCamiones()
        f.Show()
        ' OK answers F3 with nothing loaded, F4 picks 5, the first delete question is answered No
        ' and the second Yes.
        Using d As New Dialogs(DialogResult.OK, Pick("0000000005"), DialogResult.No, DialogResult.Yes)
            Key(f, Keys.F3)
            Key(f, Keys.F4)
            Key(f, Keys.F3)
            Assert.AreEqual(1, Sql("SELECT COUNT(*) FROM tblLiquidaciones WHERE FOL_LIQ='0000000005'"))
            Key(f, Keys.F3)
            ' Shown(2) is the delete question (MSG02), which comes after the F3 hint and the
            ' search window.
            Assert.AreEqual("Información: " & Ini("MENSAJE", "MSG02"), d.Shown(2))
        End Using
        Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblLiquidaciones WHERE FOL_LIQ='0000000005'"))
        Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblCargas WHERE FOL_LIQ='0000000005'"))
        ' Both tables are empty again, so the next folio falls back to 0000000001.
        Assert.AreEqual("0000000001", f.ControlCargaCamion.Folio.Text)
        f.Dispose()
    End Sub
End Class

''' <summary>Recepción de ruta and Parámetros.</summary>
Public Class RecepcionTests
    ''' <summary>
    ''' Every settlement row whose folio begins with RR is deleted in the setup, so this folio
    ''' always starts out fresh.
    ''' </summary>
    Private Const Folio As String = "RR00000001"
    ''' <summary>
    ''' The folder is deleted in the setup, so a file exists only after WriteFile saves one.
    ''' </summary>
    Private Shared ReadOnly Carpeta As String = IO.Path.Combine(Application.StartupPath, "RutasRR")

    ''' <summary>A settlement on route (load: 20 PZA of RA1 at 10.00, 5 CJA of RA2 at 50.00) of seller VRR; its file in
    ''' Carpeta, which [VTA EN RUTA] PATHXML names.</summary>
    <SetUp>
    Public Sub Data()
        ' Deleting by prefix also removes RR00000002 and RR00000003, which another test adds.
        For Each table As String In {"tblLiquidaciones", "tblCargas", "tblMovVendedor", "tblRecepciones"}
            Sql("DELETE FROM " & table & " WHERE FOL_LIQ LIKE 'RR%'")
        Next
        ' INSERT IGNORE leaves any catalog row that already exists in place.
        Sql("INSERT IGNORE INTO tblRutas (COD_RUTA,DES_RUTA) VALUES ('RRR','RUTA RR')")
        Sql("INSERT IGNORE INTO tblCamiones (NUM_CAM,DES_CAM) VALUES ('CRR','CAMION RR')")
        Sql("INSERT IGNORE INTO tblVendedores (COD_VEN,NOM_VEN,DIR_VEN,TEL_VEN,NUM_CAM,COD_RUTA,COD_TIP,COM_VEN,PASS_VEN,COD_STS,COD_USU) VALUES ('VRR','VENDEDOR RR','','','CRR','RRR',1,0,'',1,'SIST')")
        Sql("INSERT IGNORE INTO tblCatArticulos (COD1_ART,DES1_ART) VALUES ('RA1','ARTICULO UNO'),('RA2','ARTICULO DOS')")
        ' State 1 is on route. 450 is the load's total: 200 + 250.
        Settlement(Folio, 1, 450)
        ' 20 × 10 = 200 for RA1, and 5 × 50 = 250 for RA2.
        Sql("INSERT INTO tblCargas VALUES (@p0,1,'RA1','PZA',20,10,200),(@p0,2,'RA2','CJA',5,50,250)", Folio)
        If IO.Directory.Exists(Carpeta) Then IO.Directory.Delete(Carpeta, True)
        ' PATHXML names Carpeta. Parámetros is expected to list this value, and it must survive
        ' the save there.
        Pacific.FunctionStatic.WriteIni("VTA EN RUTA", "PATHXML", Carpeta, Application.StartupPath)
    End Sub

    Private Shared Sub Settlement(ByVal fol As String, ByVal state As Integer, ByVal importe As Decimal)
        ' IMPORTE and SALDO both start at the amount, so SALDO stays 450 until a reception is
        ' stored.
        Sql("INSERT INTO tblLiquidaciones (FOL_LIQ,FEC_LIQ,RUTA,COD_VEN,COD_VEH,IMPORTE,SALDO,EN_RUTA) VALUES (@p0,'2024-05-06','RRR','VRR','CRR',@p1,@p1,@p2)",
            fol, importe, state)
    End Sub

    ''' <summary>Adds a movement to the settlement file: its type, total, sale's payment form and rows (article, description,
    ''' quantity, unit, price; a payment's: document, amount).</summary>
    Private Shared Sub Movement(ByVal file As Pacific.GlobalContainer, ByVal type As Pacific.MovementsType, ByVal total As Decimal, ByVal form As Byte, ByVal ParamArray rows()() As Object)
        ' The id is taken from the counter before it is raised, so each movement in the file gets
        ' its own id.
        Dim id As String = "M" & file.MovementsNumber
        Dim table As New DataTable()
        ' Payment rows fill only the first two columns: document and amount.
        For Each c As String In {"CodArt", "Desc", "Cant", "Und", "Precio"}
            table.Columns.Add(c)
        Next
        For Each r As Object() In rows
            table.Rows.Add(r)
        Next
        file.AddNewMovement()
        file.IdMovement = id
        file.IdClient = "CRR"
        file.MovementType = type
        file.SaleAmount = total
        file.PaymentForm = form
        If type = Pacific.MovementsType.Payment Then file.AddPaymentRows(table) Else file.AddSaleRows(table, id)
        ' The counter is raised first, then UpdateMovement gets the previous value, which is the
        ' index of the movement just added.
        file.MovementsNumber += 1
        file.UpdateMovement(file.MovementsNumber - 1)
    End Sub

    ''' <summary>The route: 3 RA1 sold on credit (30.00), 1 RA2 sold cash, 1 RA1 exchanged, 1 RA2 and 1 PZA of RA3 (not
    ''' loaded, 7.00) returned by customers, 120.00 collected.</summary>
    Private Shared Sub WriteFile()
        Dim file As New Pacific.GlobalContainer With {.LiquidationFolio = Folio}
        file.AddLiquidationFolio()
        ' These movements set the expected counts. RA1: 20 loaded − 3 sold − 1 exchanged = 16.
        ' RA2: 5 − 1 sold + 1 returned = 5. RA3 is not loaded, so it comes only from its return of
        ' 1. The order of 8 RA1 counts nowhere.
        Movement(file, Pacific.MovementsType.Sale, 30, 1, {"RA1", "UNO", 3, "PZA", 10})
        Movement(file, Pacific.MovementsType.Sale, 50, 0, {"RA2", "DOS", 1, "CJA", 50})
        Movement(file, Pacific.MovementsType.ArticleChange, 0, 0, {"RA1", "UNO", 1, "PZA", 10})
        Movement(file, Pacific.MovementsType.ArticleReturn, 0, 0, {"RA2", "DOS", 1, "CJA", 50}, {"RA3", "TRES", 1, "PZA", 7})
        Movement(file, Pacific.MovementsType.Order, 99, 0, {"RA1", "UNO", 8, "PZA", 10})
        Movement(file, Pacific.MovementsType.Payment, 120, 0, {"DOC1", 120})
        file.SaveFile(Carpeta)
    End Sub

    ''' <summary>Opens Almacén > Recepción de ruta, runs body on it, closes it answering Yes; answers, in order, the dialogs
    ''' body opens. Returns every dialog shown after the form but the closing question.</summary>
    Private Shared Function EnRecepcion(ByVal body As Action(Of RecepcionRuta), ByVal ParamArray answers() As Object) As List(Of String)
        Dim menu As MainMenu = Login()
        menu.Hide()
        ' Yes is appended as the answer to the closing question. The last dialog shown must be
        ' that question, and it is dropped from the result.
        Dim shown As String() = Drive(menu.mnuAlmRec, body, answers.Concat({DialogResult.Yes}).ToArray())
        Assert.AreEqual("Recepción de Ruta: ¿Deseas salir?", shown.Last())
        Return shown.Take(shown.Length - 1).ToList()
    End Function

    ''' <summary>Article, unit, loaded, sold, exchanged, returned, expected and counted of each row.</summary>
    Private Shared Function Rows(ByVal f As RecepcionRuta) As String()
        ' Decimal cells are formatted "0.##", so 20.0000 shows as "20". Other cells are shown as
        ' text.
        Return f.ControlRecepcionCarga.Grid.Rows.Cast(Of DataGridViewRow).Select(
            Function(r) String.Join(" ", {"Articulo", "Unidad", "Cargado", "Vendido", "Intercambiado", "Devuelto", "Esperado", "Recibido"}.Select(
                Function(c) If(TypeOf r.Cells(c).Value Is Decimal, CDec(r.Cells(c).Value).ToString("0.##"), CStr(r.Cells(c).Value))))).ToArray()
    End Function

    <Test>
    Public Sub F4LoadsTheRouteAndF10StoresWhatLiquidarRutaShows()
        WriteFile()
        Dim shown As List(Of String) = EnRecepcion(
            Sub(f)
                Key(f, Keys.F4)
                Assert.AreEqual({"RA1 PZA 20 3 1 0 16 16", "RA2 CJA 5 1 0 1 5 5", "RA3 PZA 0 0 0 1 1 1"}, Rows(f))
                ' The counted amount for RA1 is lowered from the expected 16 to 15.
                f.ControlRecepcionCarga.Grid.Rows(0).Cells("Recibido").Value = 15D
                Key(f, Keys.F10)
                ' A successful F10 empties the grid and the folio box, ready for the next
                ' settlement.
                Assert.AreEqual(0, f.ControlRecepcionCarga.Grid.Rows.Count)
                Assert.AreEqual("", f.ControlRecepcionCarga.Folio.Text)
            End Sub, Pick(Folio))
        ' Only the folio pick is expected before the closing question, so storing the reception
        ' shows no message.
        Assert.AreEqual(1, shown.Count, String.Join("|", shown))
        ' Amounts are counted quantity × load price: 15 × 10 = 150, 5 × 50 = 250 and 1 × 7 = 7.
        ' RA3 takes the price of its returned row.
        Assert.AreEqual("RA1 PZA 15.0000 150.00|RA2 CJA 5.0000 250.00|RA3 PZA 1.0000 7.00",
                        Sql("SELECT GROUP_CONCAT(CONCAT_WS(' ',COD1_ART,COD_UND,CANTIDAD,IMPORTE) ORDER BY REN_REC SEPARATOR '|') FROM tblRecepciones WHERE FOL_LIQ=@p0", Folio))
        ' 407 = 150 + 250 + 7, the value of the goods received.
        Assert.AreEqual("VRR ALIQ ERUT 407.00", Sql("SELECT CONCAT_WS(' ',COD_VEN,CON_GRL,COD_CON,IMPORTE) FROM tblMovVendedor WHERE FOL_LIQ=@p0", Folio))
        ' The settlement moves to state 2. Credit sales are 30 (the form-1 sale), collected is
        ' 120, and the balance is 450 − 407 = 43.
        Assert.AreEqual("2 30.00 120.00 43.00", Sql("SELECT CONCAT_WS(' ',EN_RUTA,VTAS_CRED,COBRADO,SALDO) FROM tblLiquidaciones WHERE FOL_LIQ=@p0", Folio))

        ' PagoLiquidacion's shared instance is filled with the startup path and company before
        ' LiquidarRuta is opened directly, outside the menu.
        PagoLiquidacion.Instance.ControlPagoLiquidacion.FillControls(Application.StartupPath, Company.Id)
        Dim liquidar As New LiquidarRuta()
        liquidar.Show()
        liquidar.Folio.Text = Folio
        Key(liquidar.Folio, Keys.Enter)
        ' The pending amount is 43 − 30 + 120 = 133.
        Assert.AreEqual({"450.00", "407.00", "30.00", "120.00", "133.00"},
                        {liquidar.EsteDocumento.Text, liquidar.MercanciaDevuelta.Text, liquidar.VentasCredito.Text, liquidar.Cobranza.Text, liquidar.PorLIquidar.Text})
        liquidar.Dispose()
    End Sub

    <Test>
    Public Sub OnlyASettlementOnRouteLoadsAndF2ClearsEscAsks()
        ' Settlements in state 0 and state 2 are refused with the same message as a folio that
        ' does not exist.
        Settlement("RR00000002", 0, 100)
        Settlement("RR00000003", 2, 100)
        Dim visible As Boolean
        Dim shown As List(Of String) = EnRecepcion(
            Sub(f)
                Dim control As Controles.ControlRecepcionCarga = f.ControlRecepcionCarga
                For Each refused As String In {"RR00000002", "RR00000003", "RR99999999"}
                    control.Folio.Text = refused
                    Key(control.Folio, Keys.Enter)
                    Assert.AreEqual(0, control.Grid.Rows.Count)
                Next
                control.Folio.Text = Folio
                Key(control.Folio, Keys.Enter)
                Assert.AreEqual({"RA1 PZA 20 0 0 0 20 20", "RA2 CJA 5 0 0 0 5 5"}, Rows(f))
                Key(f, Keys.F2)
                Assert.AreEqual(0, control.Grid.Rows.Count)
                ' Clicking FunctionUpdate on the empty grid adds no dialog and stores nothing, as
                ' the counts below confirm.
                Click(f.FunctionUpdate)
                ' Esc asks whether to leave. Answering No keeps the form visible.
                Key(f, Keys.Escape)
                visible = f.Visible
            End Sub, DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.No)
        Assert.AreEqual({"Información: La liquidación RR00000002 no está en ruta.", "Información: La liquidación RR00000003 no está en ruta.",
                         "Información: La liquidación RR99999999 no está en ruta.", "Recepción de Ruta: ¿Deseas salir?"}, shown)
        Assert.IsTrue(visible)
        ' The refused folios and the cleared grid leave the settlement on route with its full
        ' balance.
        Assert.AreEqual("1 450.00", Sql("SELECT CONCAT_WS(' ',EN_RUTA,SALDO) FROM tblLiquidaciones WHERE FOL_LIQ=@p0", Folio))
        Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblMovVendedor WHERE FOL_LIQ LIKE 'RR%'"))
        Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblRecepciones WHERE FOL_LIQ LIKE 'RR%'"))
    End Sub

    ''' <summary>Opens Personalizar > Parámetros, runs body on it and closes it; returns the dialogs shown after it.</summary>
    Private Shared Function EnParametros(ByVal body As Action(Of Parametros)) As List(Of String)
        Dim menu As MainMenu = Login()
        menu.Hide()
        Return Drive(menu.mnuConPar, body).ToList()
    End Function

    <Test>
    Public Sub ParametrosShowsTheRouteSettingsAndF10SavesWhatRegistroDeCargaFollows()
        ' Every settlement not in state 3 is deleted, so the one the setup left on route no longer
        ' blocks editing.
        Sql("DELETE FROM tblLiquidaciones WHERE EN_RUTA<>3")
        Sql("INSERT IGNORE INTO tblVendedores (COD_VEN,NOM_VEN,DIR_VEN,TEL_VEN,NUM_CAM,COD_RUTA,COD_TIP,COM_VEN,PASS_VEN,COD_STS,COD_USU) VALUES ('VR2','VENDEDOR TIPO 2','','','CRR','RRR',2,0,'',1,'SIST')")
        ' Both settings are reset to 1, so the grid's expected rows are known.
        Pacific.FunctionStatic.WriteIni("VTA EN RUTA", "TIPOVEND", "1", Application.StartupPath)
        Pacific.FunctionStatic.WriteIni("VTA EN RUTA", "CODARTIC", "1", Application.StartupPath)
        Dim shown As List(Of String) = EnParametros(
            Sub(f)
                Dim grid As DataGridView = f.ControlParametro.Lista
                Assert.AreEqual({"PATHXML " & Carpeta, "TIPOVEND 1", "CODARTIC 1"},
                                grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & " " & r.Cells(1).Value).ToArray())
                Assert.IsTrue(f.FunctionUpdate.Enabled)
                ' Row 1 is TIPOVEND. After it is saved as 2, RegistraCarga lists seller VR2, who
                ' has COD_TIP 2, and not VRR, who has 1.
                grid.Rows(1).Cells(1).Value = "2"
                Key(f, Keys.F10)
            End Sub)
        Assert.IsEmpty(shown)
        Assert.AreEqual("2", Ini("VTA EN RUTA", "TIPOVEND"))
        ' PATHXML must come through the save unchanged.
        Assert.AreEqual(Carpeta, Ini("VTA EN RUTA", "PATHXML"))
        Dim carga As New RegistraCarga()
        carga.Show()
        Dim vendedores As String() = carga.ControlRegistraCarga.ListVendedores.Items.Cast(Of Pacific.ItemData).Select(Function(i) i.CodeItem).ToArray()
        carga.Dispose()
        Assert.Contains("VR2", vendedores)
        Assert.IsFalse(vendedores.Contains("VRR"))
    End Sub

    <Test>
    Public Sub ParametrosWithASettlementOpenSaysSoAndLocksF10()
        ' The setup's settlement on route stays in place here, so Parámetros opens with the
        ' warning and F10 disabled.
        Pacific.FunctionStatic.WriteIni("VTA EN RUTA", "TIPOVEND", "1", Application.StartupPath)
        Pacific.FunctionStatic.WriteIni("VTA EN RUTA", "CODARTIC", "1", Application.StartupPath)
        Login().Hide()
        Dim f As New Parametros()
        Using d As New Dialogs(DialogResult.OK)
            f.Show()
            Assert.AreEqual({"Información: No se pueden realizar cambios, ya que hay liquidaciones abiertas"}, d.Shown)
        End Using
        Assert.IsFalse(f.FunctionUpdate.Enabled)
        f.ControlParametro.Lista.Rows(2).Cells(1).Value = "2"
        ' With F10 disabled, the edited CODARTIC value never reaches the ini, which still reads 1.
        Key(f, Keys.F10)
        Assert.AreEqual("1", Ini("VTA EN RUTA", "CODARTIC"))
        f.Close()
    End Sub
End Class

Imports System.IO
Imports Pacific

''' <summary>Liquidaciones > Consultas, the five settlement reports (F10 previews the chosen one).</summary>
Public Class ConsultasTests
    ''' <summary>
    ''' Setup deletes this folder, so each test reads only the settlement files it writes.
    ''' </summary>
    Private ReadOnly pathXml As String = Path.Combine(Application.StartupPath, "RutasConsultas")
    ''' <summary>
    ''' Dia1 and Dia2 are the queried period, and Fuera lies outside it, so nothing dated Fuera may
    ''' show in a report.
    ''' </summary>
    Private Shared ReadOnly Dia1 As New Date(2026, 3, 2), Dia2 As New Date(2026, 3, 3), Fuera As New Date(2026, 3, 9)

    <SetUp>
    Public Sub Datos()
        For Each t As String In {"tblMovVendedor", "tblCargas", "tblLiquidaciones", "tblCamiones", "tblRutas", "tblVendedores", "tblCatArticulos"}
            Sql("DELETE FROM " & t)
        Next
        Sql("DELETE FROM tblCatClientes WHERE COD_CLI<>'PUBLIC'")
        Sql("INSERT INTO tblRutas (COD_RUTA, DES_RUTA) VALUES ('R1', 'NORTE'), ('R2', 'SUR'), ('R3', 'CENTRO')")
        ' V1 works route R1 with truck C1, and V2 works route R2 with truck C2.
        Sql("INSERT INTO tblVendedores (COD_VEN,NOM_VEN,DIR_VEN,TEL_VEN,NUM_CAM,COD_RUTA,COD_TIP,COM_VEN,PASS_VEN,COD_STS,COD_USU) VALUES " &
            "('V1','JUAN','','','C1','R1',1,0,'',1,''), ('V2','PEDRO','','','C2','R2',1,0,'',1,'')")
        Sql("INSERT INTO tblCamiones (NUM_CAM, DES_CAM) VALUES ('C1', 'CAMION UNO'), ('C2', 'CAMION DOS')")
        Sql("INSERT INTO tblCatClientes (COD_CLI, NOM_CLI) VALUES ('K1', 'TIENDA UNO'), ('K2', 'TIENDA DOS')")
        Sql("INSERT INTO tblCatArticulos (COD1_ART, DES1_ART) VALUES ('A1', 'AGUA'), ('B2', 'BOTANA')")
        FunctionStatic.WriteIni("VTA EN RUTA", "PATHXML", pathXml, Application.StartupPath)
        If Directory.Exists(pathXml) Then Directory.Delete(pathXml, True)
    End Sub

    Private Shared Sub Liquidacion(ByVal folio As String, ByVal fecha As Date, ByVal ruta As String, ByVal vendedor As String, ByVal camion As String,
                                   Optional ByVal estado As Integer = 1, Optional ByVal importe As Decimal = 0, Optional ByVal saldo As Decimal = 0,
                                   Optional ByVal credito As Decimal = 0, Optional ByVal cobrado As Decimal = 0)
        ' estado defaults to 1, which the Liquidaciones report shows as "En ruta". A state of 3
        ' shows as "Liquidada".
        Sql("INSERT INTO tblLiquidaciones (FOL_LIQ,FEC_LIQ,RUTA,COD_VEN,COD_VEH,EN_RUTA,IMPORTE,SALDO,VTAS_CRED,COBRADO) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)",
            folio, fecha, ruta, vendedor, camion, estado, importe, saldo, credito, cobrado)
    End Sub

    ''' <summary>A customer's visit for the settlement file: arrival, then its movements {MovementsType, folio, amount, 0 cash / 1 credit};
    ''' a return's amount is its article row's (2 A1 at that price).</summary>
    Private Class Visita
        Public Cliente As String, Llegada As Date, Movimientos As Object()()
    End Class

    Private Function Visit(ByVal cliente As String, ByVal llegada As Date, ByVal ParamArray movimientos As Object()()) As Visita
        Return New Visita With {.Cliente = cliente, .Llegada = llegada, .Movimientos = movimientos}
    End Function

    ''' <summary>Writes the settlement file PATHXML\folio.Xml through GlobalContainer, as Registro de movimientos does.</summary>
    Private Sub Archivo(ByVal folio As String, ByVal ParamArray visitas() As Visita)
        ' Setting the folio and calling AddLiquidationFolio comes first, and SaveFile comes last,
        ' after every visit and movement is added.
        Dim g As New GlobalContainer With {.LiquidationFolio = folio}
        g.AddLiquidationFolio()
        For Each v As Visita In visitas
            g.AddNewVisit()
            ' VisitsNumber is raised before UpdateVisit, so VisitsNumber - 1 is the zero-based
            ' index of the visit just added. Movements use MovementsNumber the same way.
            g.VisitsNumber += 1
            g.IdVisit = folio & v.Cliente : g.IdClient = v.Cliente : g.IdSeller = "PISO"
            ' The exit is 15 minutes after arrival, which is why the visit report shows 09:00 and
            ' 09:15.
            g.VisitDate = v.Llegada : g.ArrivalHour = v.Llegada : g.ExitHour = v.Llegada.AddMinutes(15)
            g.MovementsCount = CShort(v.Movimientos.Length) : g.Report = "" : g.Note = ""
            g.UpdateVisit(g.VisitsNumber - 1)
            For Each m As Object() In v.Movimientos
                g.IdVisit = folio & v.Cliente : g.IdClient = v.Cliente : g.IdMovement = m(1)
                g.MovementType = m(0)
                g.AddNewMovement()
                g.MovementsNumber += 1
                ' A return sets no SaleAmount. Its amount comes from the article row, 2 × the
                ' given price, so 5 shows as 10.00.
                If m(0) = MovementsType.ArticleReturn Then
                    Dim rows As New DataTable()
                    For Each c As String In {"CodArt", "Desc", "Cant", "Und", "Precio"}
                        rows.Columns.Add(c)
                    Next
                    rows.Rows.Add("A1", "", "2", "PZA", m(2).ToString())
                    g.AddSaleRows(rows, m(1))
                Else
                    g.SaleAmount = m(2)
                    ' A movement array with three entries is paid in cash (0), and a fourth entry
                    ' of 1 makes it credit.
                    g.PaymentForm = If(m.Length > 3, m(3), 0)
                End If
                g.UpdateMovement(g.MovementsNumber - 1)
            Next
        Next
        g.SaveFile(pathXml)
    End Sub

    ''' <summary>Logs in, opens Liquidaciones > Consultas, runs job on the form (it presses F10 as often as it likes), closes it,
    ''' and returns each report window shown: its title, then its lines after the column heads, blanks squeezed.</summary>
    Private Shared Function Consultar(ByVal job As Action(Of ConsultaDeLiquidaciones)) As List(Of String())
        Dim menu As MainMenu = Login()
        Dim reportes As New List(Of String())
        Dim ventana As Action(Of Form) = Sub(f)
                                             Dim lineas As Control = f.Controls("Lineas")
                                             ' Skip(1) drops the column-head line, and repeated
                                             ' blanks are squeezed so the checks do not depend on
                                             ' alignment. A window without a Lineas control gives
                                             ' only its title.
                                             reportes.Add({f.Text}.Concat(If(lineas Is Nothing, New String() {}, lineas.Text.Split({vbCrLf}, StringSplitOptions.None).Skip(1) _
                                                 .Select(Function(l) String.Join(" ", l.Split({" "c}, StringSplitOptions.RemoveEmptyEntries))))).ToArray())
                                             f.DialogResult = DialogResult.OK
                                         End Sub
        ' The four ventana handlers answer up to four report windows opened by job, and each fills
        ' one entry of reportes.
        Drive(menu.mnuLiqCon, job, ventana, ventana, ventana, ventana)
        menu.Hide()
        Return reportes
    End Function

    ''' <summary>Sets the period, the seller and vehicle (by code, "" for all) and checks the routes named.</summary>
    Private Shared Sub Filtros(ByVal f As ConsultaDeLiquidaciones, ByVal vendedor As String, ByVal vehiculo As String, ByVal ParamArray rutas() As String)
        f.FechaInicial.Value = Dia1
        f.FechaFinal.Value = Dia2
        ' "" picks the item whose CodeItem is empty. A code that is not in the list gives -1 from
        ' FindIndex and leaves nothing selected.
        f.Vendedores.SelectedIndex = f.Vendedores.Items.Cast(Of ItemData).ToList().FindIndex(Function(i) i.CodeItem = vendedor)
        f.Vehiculos.SelectedIndex = f.Vehiculos.Items.Cast(Of ItemData).ToList().FindIndex(Function(i) i.CodeItem = vehiculo)
        ' Only nodes whose check differs from the wanted state are clicked, so the root's children
        ' end with exactly the named routes checked.
        For Each n As TreeNode In f.Rutas.Nodes(0).Nodes
            If n.Checked <> rutas.Contains(n.Name) Then Marca(f.Rutas, n)
        Next
    End Sub

    ''' <summary>Clicks a node's check box.</summary>
    Private Shared Sub Marca(ByVal tree As TreeView, ByVal node As TreeNode)
        node.Checked = Not node.Checked
        ' Raising OnAfterCheck with ByMouse passes the same action a click would, so the form's
        ' check handler runs.
        Raise(tree, "OnAfterCheck", New TreeViewEventArgs(node, TreeViewAction.ByMouse))
    End Sub

    <Test>
    Public Sub VentasPorRutaInItsThreeTypesFilteredByPeriodSellerVehicleAndRoutes()
        Liquidacion("0000000001", Dia1, "R1", "V1", "C1")
        Liquidacion("0000000002", Dia2, "R2", "V2", "C2")
        Liquidacion("0000000003", Dia2, "R1", "V1", "C2")
        Liquidacion("0000000004", Dia1, "R3", "V1", "C1")
        Liquidacion("0000000005", Fuera, "R1", "V1", "C1")
        Liquidacion("0000000006", Dia1, "R2", "V2", "C1")
        Archivo("0000000001", Visit("K1", Dia1, {MovementsType.Sale, "V001", 50D, 0}, {MovementsType.Payment, "P001", 20D}),
                Visit("K2", Dia1, {MovementsType.Sale, "V002", 30D, 1}, {MovementsType.Order, "O001", 40D}))
        Archivo("0000000002", Visit("K1", Dia2, {MovementsType.Sale, "V003", 100D, 0}))
        Archivo("0000000003", Visit("K2", Dia2, {MovementsType.Sale, "V004", 7D, 0}))
        Archivo("0000000004", Visit("K2", Dia1, {MovementsType.Sale, "V005", 1000D, 0}))
        Archivo("0000000005", Visit("K2", Fuera, {MovementsType.Sale, "V006", 2000D, 0}))
        ' Detallado with C2 over R1 and R2 keeps settlements 2 and 3, since 6 uses C1: 100 + 7 =
        ' 107. Resumido for V1 keeps 1 and 3, where 1 is 50 cash + 30 credit and the payment and
        ' order are not counted. Global adds up each route.
        Dim r As List(Of String()) = Consultar(Sub(f)
                                                   Filtros(f, "", "C2", "R1", "R2")
                                                   f.TipoDetallado.Checked = True
                                                   Key(f, Keys.F10)
                                                   Filtros(f, "V1", "", "R1", "R2")
                                                   f.TipoResumido.Checked = True
                                                   Key(f, Keys.F10)
                                                   Filtros(f, "", "", "R1", "R2")
                                                   f.TipoGlobal.Checked = True
                                                   Key(f, Keys.F10)
                                               End Sub)
        Assert.AreEqual({"Ventas por ruta (Detallado) del 02/03/2026 al 03/03/2026",
                         "SUR 0000000002 V003 K1 TIENDA UNO Contado 100.00",
                         "NORTE 0000000003 V004 K2 TIENDA DOS Contado 7.00",
                         "TOTAL 107.00 0.00 107.00"}, r(0))
        Assert.AreEqual({"Ventas por ruta (Resumido) del 02/03/2026 al 03/03/2026",
                         "NORTE 0000000001 02/03/2026 JUAN 50.00 30.00 80.00",
                         "NORTE 0000000003 03/03/2026 JUAN 7.00 0.00 7.00",
                         "TOTAL 57.00 30.00 87.00"}, r(1))
        ' SUR is only 100: settlement 6 has no file, so its sales add nothing.
        Assert.AreEqual({"Ventas por ruta (Global) del 02/03/2026 al 03/03/2026",
                         "NORTE 57.00 30.00 87.00",
                         "SUR 100.00 0.00 100.00",
                         "TOTAL 157.00 30.00 187.00"}, r(2))
    End Sub

    <Test>
    Public Sub LiquidacionesListsTheSettlementsOfThePeriodWithAmountsAndState()
        Liquidacion("0000000001", Dia1, "R1", "V1", "C1", 1, 80, 80)
        Liquidacion("0000000002", Dia2, "R2", "V2", "C2", 3, 200, 5, 30, 12.5D)
        Liquidacion("0000000003", Fuera, "R1", "V1", "C1", 0, 9, 9)
        Liquidacion("0000000004", Dia2, "R3", "V1", "C1", 2, 9, 9)
        ' Settlement 3 is outside the period and 4 is on R3. Totals: 80 + 200 = 280 importe, 30
        ' credit, 12.50 collected, 80 + 5 = 85 balance.
        Dim r As List(Of String()) = Consultar(Sub(f)
                                                   f.Liquidaciones.Checked = True
                                                   Filtros(f, "", "", "R1", "R2")
                                                   Key(f, Keys.F10)
                                               End Sub)
        Assert.AreEqual({"Liquidaciones del 02/03/2026 al 03/03/2026",
                         "0000000001 02/03/2026 NORTE JUAN CAMION UNO 80.00 0.00 0.00 80.00 En ruta",
                         "0000000002 03/03/2026 SUR PEDRO CAMION DOS 200.00 30.00 12.50 5.00 Liquidada",
                         "TOTAL 280.00 30.00 12.50 85.00"}, r(0))
    End Sub

    <Test>
    Public Sub RelacionDeVisitasShowsTheChosenSettlementsVisitsWithTimesAndMovements()
        Liquidacion("0000000001", Dia1, "R1", "V1", "C1")
        Liquidacion("0000000002", Dia2, "R1", "V1", "C1")
        Archivo("0000000001", Visit("K1", Dia1.AddHours(9), {MovementsType.Sale, "V001", 50D, 1}, {MovementsType.Payment, "P001", 20D}),
                Visit("K2", Dia1.AddHours(10.5), {MovementsType.ArticleReturn, "D001", 5D}))
        Archivo("0000000002", Visit("K1", Dia2.AddHours(9), {MovementsType.Sale, "V002", 8D, 0}))
        Dim r As List(Of String()) = Consultar(Sub(f)
                                                   f.RelacionVisitas.Checked = True
                                                   Filtros(f, "", "")
                                                   ' Only folio 1 is chosen, so folio 2's visit inside
                                                   ' the period is left out.
                                                   f.FolioLiquidacion.SelectedItem = "0000000001"
                                                   Key(f, Keys.F10)
                                               End Sub)
        Assert.AreEqual({"Relación de visitas del 02/03/2026 al 03/03/2026",
                         "Liquidación 0000000001 02/03/2026 NORTE JUAN CAMION UNO",
                         "K1 TIENDA UNO 09:00 09:15 2",
                         "Venta V001 50.00",
                         "Pago P001 20.00",
                         "K2 TIENDA DOS 10:30 10:45 1",
                         "Devolucion D001 10.00"}, r(0))
    End Sub

    <Test>
    Public Sub RelacionDeCargasShowsTheGoodsLoadedPerSettlement()
        Liquidacion("0000000001", Dia1, "R1", "V1", "C1")
        Liquidacion("0000000002", Dia2, "R2", "V2", "C2")
        Liquidacion("0000000003", Fuera, "R1", "V1", "C1")
        For Each folio As String In {"0000000001", "0000000002", "0000000003"}
            Sql("INSERT INTO tblCargas VALUES (@p0, 1, 'A1', 'PZA', 2, 11.6, 23.2), (@p0, 2, 'B2', 'CJA', 3, 5, 15)", folio)
        Next
        ' Settlement 3's load is outside the period. Each load is 23.20 + 15.00 = 38.20, so the
        ' two in the period total 76.40.
        Dim r As List(Of String()) = Consultar(Sub(f)
                                                   f.RelacionCargas.Checked = True
                                                   Filtros(f, "", "")
                                                   Key(f, Keys.F10)
                                               End Sub)
        Dim carga As String() = {"A1 AGUA PZA 2.00 11.60 23.20", "B2 BOTANA CJA 3.00 5.00 15.00", "Total de la carga 38.20"}
        Assert.AreEqual({"Relación de cargas del 02/03/2026 al 03/03/2026", "Liquidación 0000000001 02/03/2026 NORTE JUAN CAMION UNO"}.Concat(carga) _
                        .Concat({"Liquidación 0000000002 03/03/2026 SUR PEDRO CAMION DOS"}).Concat(carga).Concat({"TOTAL 76.40"}), r(0))
    End Sub

    <Test>
    Public Sub AuxiliarDeVendedoresShowsChargesAndCreditsOfThePeriodWithTheRunningBalance()
        Dim mov As Action(Of String, Date, String, String, Decimal) =
            Sub(ven, fecha, grl, con, importe) Sql("INSERT INTO tblMovVendedor (COD_VEN,FOL_LIQ,FEC_MOV,CON_GRL,COD_CON,IMPORTE) VALUES (@p0,'0000000001',@p1,@p2,@p3,@p4)", ven, fecha, grl, con, importe)
        ' Movements before the period form the opening balance, with a CLIQ charge adding and an
        ' ALIQ credit subtracting: 100 - 40 = 60. Then 60 + 80 = 140 and 140 - 30 = 110.
        mov("V1", Dia1.AddDays(-1), "CLIQ", "SRUT", 100)
        mov("V1", Dia1.AddDays(-1), "ALIQ", "ERUT", 40)
        mov("V1", Dia1.AddHours(8), "CLIQ", "SRUT", 80)
        ' At 23:00 on Dia2 this movement still falls in a period that ends on Dia2.
        mov("V1", Dia2.AddHours(23), "ALIQ", "ERUT", 30)
        mov("V1", Fuera, "CLIQ", "SRUT", 500)
        mov("V2", Dia1, "CLIQ", "SRUT", 70)
        Dim r As List(Of String()) = Consultar(Sub(f)
                                                   f.AuxiliarVendedores.Checked = True
                                                   Filtros(f, "V1", "")
                                                   Key(f, Keys.F10)
                                                   ' With every seller chosen, V1's block comes again,
                                                   ' followed by V2 with no opening balance and 70.00
                                                   ' running.
                                                   Filtros(f, "", "")
                                                   Key(f, Keys.F10)
                                               End Sub)
        Dim v1 As String() = {"Vendedor V1 JUAN", "Saldo anterior 60.00", "02/03/2026 0000000001 CLIQ SRUT 80.00 140.00", "03/03/2026 0000000001 ALIQ ERUT 30.00 110.00"}
        Assert.AreEqual({"Auxiliar de vendedores del 02/03/2026 al 03/03/2026"}.Concat(v1), r(0))
        Assert.AreEqual(v1.Concat({"Vendedor V2 PEDRO", "Saldo anterior 0.00", "02/03/2026 0000000001 CLIQ SRUT 70.00 70.00"}), r(1).Skip(1))
    End Sub

    <Test>
    Public Sub RouteTreeChecksAndFolioListFollowTheFormsRules()
        Liquidacion("0000000001", Dia1, "R1", "V1", "C1")
        Liquidacion("0000000002", Dia2, "R2", "V2", "C2")
        Dim r As List(Of String()) = Consultar(
            Sub(f)
                Dim raiz As TreeNode = f.Rutas.Nodes(0)
                Dim marcas As Func(Of String) = Function() String.Concat({raiz}.Concat(raiz.Nodes.Cast(Of TreeNode)).Select(Function(n) If(n.Checked, "1", "0")))
                ' Routes are listed by description (CENTRO, NORTE, SUR), while Name keeps the
                ' code.
                Assert.AreEqual({"R3", "R1", "R2"}, raiz.Nodes.Cast(Of TreeNode).Select(Function(n) n.Name).ToArray())
                Assert.AreEqual({"CENTRO", "NORTE", "SUR"}, raiz.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
                Marca(f.Rutas, raiz)
                ' marcas gives the root's check first, then each route's in order.
                Assert.AreEqual("1111", marcas())
                Marca(f.Rutas, raiz.Nodes(0))
                Assert.AreEqual("1011", marcas())
                Marca(f.Rutas, raiz.Nodes(1))
                Marca(f.Rutas, raiz.Nodes(2))
                Assert.AreEqual("0000", marcas())
                Marca(f.Rutas, raiz.Nodes(2))
                ' Checking one route checks the root again. After that, unchecking the root clears
                ' every route.
                Assert.AreEqual("1001", marcas())
                Marca(f.Rutas, raiz)
                Assert.AreEqual("0000", marcas())

                f.FechaInicial.Value = Dia1
                f.FechaFinal.Value = Dia2
                f.RelacionCargas.Checked = True
                ' Once a report is chosen, the folio list shows a blank entry and then the folios
                ' of the period.
                Assert.AreEqual({"", "0000000001", "0000000002"}, f.FolioLiquidacion.Items.Cast(Of String).ToArray())
                f.FolioLiquidacion.SelectedIndex = 2
                f.FechaFinal.Value = Dia1
                ' Narrowing the period drops folio 2 from the list and clears the selection that
                ' pointed at it.
                Assert.AreEqual({"", "0000000001"}, f.FolioLiquidacion.Items.Cast(Of String).ToArray())
                Assert.AreEqual("", f.FolioLiquidacion.Text)
            End Sub)
        ' F10 is never pressed, so no report window opens.
        Assert.IsEmpty(r)
    End Sub
End Class

''' <summary>Liquidación, settling a received route.</summary>
Public Class LiquidacionTests
    ''' <summary>
    ''' The folio has ten characters; the last test shows that a nine-character folio prints
    ''' nothing.
    ''' </summary>
    Private Const Folio As String = "LQ00000001"
    ''' <summary>
    ''' Box 80 is created by the setup as a settlement box and is the one Cashier picks.
    ''' </summary>
    Private Const Caja As Short = 80
    ''' <summary>
    ''' Printed tickets are read back from this file, which the setup deletes.
    ''' </summary>
    Private Shared ReadOnly Ticket As String = IO.Path.Combine(Application.StartupPath, "Impresora.txt")

    ''' <summary>A received settlement (load 1,000.00, 150.00 returned, 200.00 on credit, 50.00 collected) of a seller
    ''' whom an earlier settlement left owing 200.00; a free settlement cash box; no payments captured.</summary>
    <SetUp>
    Public Sub Data()
        ' Only rows with an LQ folio are removed, so other data in these tables stays.
        For Each table As String In {"tblLiquidaciones", "tblMovVendedor", "tblPagosLiquidacion", "tblCargas"}
            Sql("DELETE FROM " & table & " WHERE FOL_LIQ LIKE 'LQ%'")
        Next
        Sql("DELETE FROM tblCajas WHERE COD_CAJ=@p0", Caja)
        ' TIP_CAJ 1 makes it a settlement box, the kind the cash-box prompt offers.
        Sql("INSERT INTO tblCajas (COD_CAJ,DES_CAJ,TIP_CAJ) VALUES (@p0,'CAJA LQ',1)", Caja)
        ' INSERT IGNORE keeps the route, truck and seller rows if an earlier run already added
        ' them.
        Sql("INSERT IGNORE INTO tblRutas (COD_RUTA,DES_RUTA) VALUES ('RLQ','RUTA LQ')")
        Sql("INSERT IGNORE INTO tblCamiones (NUM_CAM,DES_CAM) VALUES ('CLQ','CAMION LQ')")
        Sql("INSERT IGNORE INTO tblVendedores (COD_VEN,NOM_VEN,COD_TIP,COD_STS) VALUES ('VLQ','VENDEDOR LQ',1,1)")
        ' The earlier settlement is settled (state 3); it charged 5,000.00 and credited 4,800.00,
        ' leaving the 200.00 that shows as SaldoAnterior.
        Settlement("LQ00000000", 3, 5000, 0, 0, 0)
        Movement("LQ00000000", "CLIQ", "SRUT", 5000)
        Movement("LQ00000000", "ALIQ", "ERUT", 4800)
        ' The settlement under test is received (state 2); its movements charge the 1,000.00 load
        ' and credit the 150.00 of returned goods.
        Settlement(Folio, 2, 1000, 850, 200, 50)
        Movement(Folio, "CLIQ", "SRUT", 1000)
        Movement(Folio, "ALIQ", "ERUT", 150)
        IO.File.Delete(Ticket)
    End Sub

    ''' <summary>
    ''' state is stored in EN_RUTA; these tests use 1 for a route that cannot be settled yet, 2 for
    ''' a received one and 3 for a settled one.
    ''' </summary>
    Private Shared Sub Settlement(ByVal fol As String, ByVal state As Integer, ByVal importe As Decimal, ByVal saldo As Decimal, ByVal credit As Decimal, ByVal collected As Decimal)
        Sql("INSERT INTO tblLiquidaciones (FOL_LIQ,FEC_LIQ,RUTA,COD_VEN,COD_VEH,IMPORTE,SALDO,VTAS_CRED,COBRADO,EN_RUTA) VALUES (@p0,'2024-05-06','RLQ','VLQ','CLQ',@p1,@p2,@p3,@p4,@p5)",
            fol, importe, saldo, credit, collected, state)
    End Sub

    ''' <summary>
    ''' grl goes into CON_GRL: CLIQ rows charge the seller and ALIQ rows credit them, which gives
    ''' the balances used here.
    ''' </summary>
    Private Shared Sub Movement(ByVal fol As String, ByVal grl As String, ByVal con As String, ByVal importe As Decimal)
        Sql("INSERT INTO tblMovVendedor (COD_VEN,FOL_LIQ,FEC_MOV,CON_GRL,COD_CON,IMPORTE) VALUES ('VLQ',@p0,NOW(),@p1,@p2,@p3)", fol, grl, con, importe)
    End Sub

    ''' <summary>
    ''' USO_CAJ reads 1 while a settlement window holds the box and 0 once it is freed.
    ''' </summary>
    Private Shared Function BoxInUse() As Object
        Return Sql("SELECT USO_CAJ FROM tblCajas WHERE COD_CAJ=@p0", Caja)
    End Function

    ''' <summary>Answers the cash-box prompt: the test's box, cashier SIST with the password given.</summary>
    Private Shared Function Cashier(ByVal pass As String) As Action(Of Form)
        Return Sub(f)
                   Dim boxes As ComboBox = CType(f.Controls("Caja"), ComboBox)
                   ' The box is found by its code's text among the items the prompt lists.
                   boxes.SelectedItem = boxes.Items.Cast(Of Pacific.ItemData).FirstOrDefault(Function(i) i.CodeItem = CStr(Caja))
                   f.Controls("Usuario").Text = "SIST"
                   f.Controls("Password").Text = pass
                   ' When box 80 is not listed, the prompt is cancelled rather than confirmed.
                   f.DialogResult = If(boxes.SelectedItem Is Nothing, DialogResult.Cancel, DialogResult.OK)
               End Sub
    End Function

    ''' <summary>Logs in and shows a new LiquidarRuta on the test's box, its cashier SIST.</summary>
    Private Shared Function Open() As LiquidarRuta
        ' Setting CodCaja and CodigoCajero directly stands in for the menu and cash-box prompt;
        ' filling the payment control first gives the payment window its payment forms.
        Login().Hide()
        CodCaja = Caja
        CodigoCajero = "SIST"
        PagoLiquidacion.Instance.ControlPagoLiquidacion.FillControls(Application.StartupPath, Company.Id)
        Dim f As New LiquidarRuta()
        f.Show()
        ' The form is shown modeless, so DoEvents lets it handle its pending messages before the
        ' test drives it.
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub Load(ByVal f As LiquidarRuta, ByVal fol As String)
        f.Folio.Text = fol
        ' Pressing Enter in the folio box loads that settlement, as the third test shows.
        Key(f.Folio, Keys.Enter)
    End Sub

    Private Shared Sub Close(ByVal f As LiquidarRuta)
        ' Closing asks "¿Deseas salir?", which the queued Yes answers.
        Using New Dialogs(DialogResult.Yes)
            f.Close()
        End Using
    End Sub

    Private Shared Function Amounts(ByVal f As LiquidarRuta) As String()
        ' The order matches the asserted arrays: previous balance, this document, seller balance,
        ' returns, credit sales, collections, to settle, received, shortfall.
        Return {f.SaldoAnterior.Text, f.EsteDocumento.Text, f.SaldoVendedor.Text, f.MercanciaDevuelta.Text, f.VentasCredito.Text,
                f.Cobranza.Text, f.PorLIquidar.Text, f.Recibido.Text, f.Faltante.Text}
    End Function

    ''' <summary>Runs body on a modal form and closes it; body's failure is kept in failure.</summary>
    Private Shared Function Checked(ByVal body As Action(Of Form), ByVal failure As List(Of Exception), Optional ByVal close As Boolean = True) As Action(Of Form)
        ' With close False, body must close the form itself; on failure the form is still
        ' cancelled so the modal call returns.
        Return Sub(f)
                   Try
                       body(f)
                   Catch ex As Exception
                       failure.Add(ex)
                       f.DialogResult = DialogResult.Cancel
                   End Try
                   If close Then f.DialogResult = DialogResult.Cancel
               End Sub
    End Function

    Private Shared Sub Rethrow(ByVal failure As List(Of Exception))
        ' Only the first kept failure is rethrown, with its original stack trace.
        If failure.Count > 0 Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure(0)).Throw()
    End Sub

    Private Shared Function Grid(ByVal pago As Form) As DataGridView
        ' Find searches nested controls, so the grid is found whatever container holds it.
        Return CType(pago.Controls.Find("FormasPago", True)(0), DataGridView)
    End Function

    ''' <summary>Opens the payment window, enters the amounts in the first payment forms and presses Regresar.</summary>
    Private Shared Sub Pay(ByVal f As LiquidarRuta, ByVal ParamArray amounts() As Decimal)
        ' Amounts fill the rows in grid order, EFECTIVO, CHEQUE, TARJETA, so Pay(f, 500, 150) is
        ' 500 cash and 150 by cheque; with no amounts it only reopens the window and returns.
        Using New Dialogs(New Action(Of Form)(Sub(p)
                                                  For i As Integer = 0 To amounts.Length - 1
                                                      Grid(p).Rows(i).Cells("IMPORTE").Value = amounts(i)
                                                  Next
                                                  CType(p.Controls("Regresar"), Button).PerformClick()
                                              End Sub))
            f.RecibirPago.PerformClick()
        End Using
    End Sub

    <Test>
    Public Sub MenuOpensLiquidacionOnAFreeCashBoxAndEscYesFreesIt()
        Dim menu As MainMenu = Login()
        Dim failure As New List(Of Exception)
        Dim opened As Action(Of Form) = Checked(Sub(f)
                                                    Assert.IsInstanceOf(Of LiquidarRuta)(f)
                                                    ' While the window is open, the box is marked in use
                                                    ' and the globals name box 80 and cashier SIST.
                                                    Assert.AreEqual(New Object() {1, Caja, "SIST"}, {BoxInUse(), CodCaja, CodigoCajero})
                                                    ' Esc asks to leave; the queued No keeps the window
                                                    ' open and the box still taken.
                                                    Key(f, Keys.Escape)
                                                    Assert.IsTrue(f.Visible)
                                                    Assert.AreEqual(1, BoxInUse())
                                                    ' Closing asks a second time; the queued Yes lets it
                                                    ' close, which frees the box.
                                                    f.DialogResult = DialogResult.Cancel
                                                End Sub, failure, False)
        ' The queue follows the windows' order: the cash-box prompt, the settlement window, then
        ' the No and the Yes.
        Using d As New Dialogs(Cashier("sist"), opened, DialogResult.No, DialogResult.Yes)
            Click(menu.mnuLiqLiq)
            Rethrow(failure)
            Assert.AreEqual({"Liquidación: ¿Deseas salir?", "Liquidación: ¿Deseas salir?"}, d.Shown.Skip(2).ToArray())
        End Using
        Assert.AreEqual(0, BoxInUse())
        menu.Hide()
    End Sub

    <Test>
    Public Sub CashBoxPromptRefusesAWrongPasswordAndSaysWhenNoBoxIsFree()
        Dim menu As MainMenu = Login()
        ' With a wrong password only the prompt appears, no window opens, and the box stays free.
        Using d As New Dialogs(Cashier("mala"))
            Click(menu.mnuLiqLiq)
            Assert.AreEqual({"Caja: "}, d.Shown.ToArray())
        End Using
        Assert.AreEqual(0, BoxInUse())
        ' Box 80 stops being a settlement box and every remaining one has its use raised by 10, so
        ' none is free.
        Sql("UPDATE tblCajas SET TIP_CAJ=0 WHERE COD_CAJ=@p0", Caja)
        Sql("UPDATE tblCajas SET USO_CAJ=USO_CAJ+10 WHERE TIP_CAJ=1")
        Try
            Using d As New Dialogs(DialogResult.OK)
                Click(menu.mnuLiqLiq)
                Assert.AreEqual({"Caja: No hay ninguna caja libre"}, d.Shown.ToArray())
            End Using
        Finally
            ' Subtracting the same 10 in Finally returns every other box to its exact earlier
            ' value even when the assertion fails.
            Sql("UPDATE tblCajas SET USO_CAJ=USO_CAJ-10 WHERE TIP_CAJ=1")
        End Try
        Assert.AreEqual(0, BoxInUse())
        menu.Hide()
    End Sub

    <Test>
    Public Sub EnterOnAFolioShowsTheSettlementAndOnlyAReceivedOneCanBeSettled()
        Dim f As LiquidarRuta = Open()
        Load(f, Folio)
        ' SaldoVendedor is 200 + 1,000 = 1,200, and PorLIquidar is 1,000 - 150 - 200 + 50 = 700,
        ' without the previous balance; nothing is received yet, so Faltante is also 700.
        Assert.AreEqual({"200.00", "1,000.00", "1,200.00", "150.00", "200.00", "50.00", "700.00", "0.00", "700.00"}, Amounts(f))
        Assert.AreEqual({"RUTA LQ", "VENDEDOR LQ"}, {f.ListRutas.Text, f.ListVendedores.Text})
        ' A received settlement enables payments and update, keeps print off, and locks the folio
        ' box.
        Assert.AreEqual({True, True, False, False}, {f.RecibirPago.Enabled, f.FunctionUpdate.Enabled, f.FunctionPrint.Enabled, f.Folio.Enabled})
        ' F2 clears the form and disables payments.
        Key(f, Keys.F2)
        Assert.AreEqual({"", "0.00", "False"}, {f.Folio.Text, f.PorLIquidar.Text, f.RecibirPago.Enabled.ToString()})
        ' State 1 is not received; F4 opens a search whose queued answer picks this folio.
        Sql("UPDATE tblLiquidaciones SET EN_RUTA=1 WHERE FOL_LIQ=@p0", Folio)
        Using New Dialogs(Pick(Folio))
            Key(f, Keys.F4)
        End Using
        Assert.AreEqual(Folio, f.Folio.Text)
        Assert.AreEqual("700.00", f.PorLIquidar.Text)
        ' The amounts are still shown, but payments and update stay disabled and the folio box
        ' stays editable.
        Assert.AreEqual({False, False, False, True}, {f.RecibirPago.Enabled, f.FunctionUpdate.Enabled, f.FunctionPrint.Enabled, f.Folio.Enabled})
        Close(f)
    End Sub

    <Test>
    Public Sub PaymentWindowTakesAmountsPerFormBorrarResetsRegresarKeeps()
        Dim f As LiquidarRuta = Open()
        Load(f, Folio)
        Dim failure As New List(Of Exception)
        Dim capture As Action(Of Form) = Checked(Sub(p)
                                                     Assert.AreEqual("Por Liquidar :700.00", p.Controls.Find("PorLiquidar", True)(0).Text)
                                                     Dim rows As DataGridViewRowCollection = Grid(p).Rows
                                                     Assert.AreEqual({"EFECTIVO", "CHEQUE", "TARJETA"}, rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("DES_FRP").Value).ToArray())
                                                     Assert.AreEqual({0D, 0D, 0D}, rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("IMPORTE").Value).ToArray())
                                                     rows(0).Cells("IMPORTE").Value = 100D
                                                     ' Borrar sets the captured amounts back to zero.
                                                     CType(p.Controls("Borrar"), Button).PerformClick()
                                                     Assert.AreEqual(0D, rows(0).Cells("IMPORTE").Value)
                                                     rows(0).Cells("IMPORTE").Value = 500D
                                                     rows(1).Cells("IMPORTE").Value = 150D
                                                     CType(p.Controls("Regresar"), Button).PerformClick()
                                                 End Sub, failure, False)
        Using New Dialogs(capture)
            f.RecibirPago.PerformClick()
        End Using
        Rethrow(failure)
        ' 500 + 150 = 650 received, leaving 700 - 650 = 50 short.
        Assert.AreEqual({"650.00", "50.00"}, {f.Recibido.Text, f.Faltante.Text})
        ' Reopening the window and pressing Regresar without new amounts keeps the 650.00.
        Pay(f)
        Assert.AreEqual({"650.00", "50.00"}, {f.Recibido.Text, f.Faltante.Text})
        Close(f)
    End Sub

    <Test>
    Public Sub ClosingSettlesStoresPaymentsCreditsTheSellerPrintsAndResets()
        ' The company, city and state rows supply the ticket's header lines.
        Sql("DELETE FROM tblEmpresa")
        Sql("DELETE FROM tblCiudad WHERE COD_CID=80")
        Sql("DELETE FROM tblEstado WHERE COD_EST=80")
        Sql("INSERT INTO tblCiudad VALUES (80,'CIUDAD LQ')")
        Sql("INSERT INTO tblEstado VALUES (80,'ESTADO LQ')")
        Sql("INSERT INTO tblEmpresa (NOM_EMP,DIR1_EMP,EXT_EMP,COL_EMP,CP_EMP,COD_CD,COD_EDO,RFC1_EMP) VALUES ('EMPRESA LQ','CALLE 1','10','CENTRO','01000',80,80,'RFC010101AAA')")
        Dim f As LiquidarRuta = Open()
        Load(f, Folio)
        Pay(f, 500, 150)
        Using d As New Dialogs()
            Key(f, Keys.F10)
            ' F10 opens no dialog here.
            Assert.IsEmpty(d.Shown)
        End Using
        Using New Dialogs(DialogResult.No)
            ' Answering No to the first question cancels the close; the settlement stays in state
            ' 2.
            Assert.IsFalse(f.CerrarLiquidacion())
        End Using
        Assert.AreEqual(2, Sql("SELECT EN_RUTA FROM tblLiquidaciones WHERE FOL_LIQ=@p0", Folio))
        Dim report As String = Nothing
        ' Two Yes answers, then the report window, whose caption is kept.
        Using d As New Dialogs(DialogResult.Yes, DialogResult.Yes, New Action(Of Form)(Sub(w)
                                                                                           report = w.Text
                                                                                           w.DialogResult = DialogResult.OK
                                                                                       End Sub))
            Assert.IsTrue(f.CerrarLiquidacion())
        End Using
        Assert.AreEqual("Liquidación " & Folio, report)
        ' Closing marks the settlement settled and stores the 50.00 shortfall in SALDO.
        Assert.AreEqual("3 50.00", Sql("SELECT CONCAT(EN_RUTA,' ',SALDO) FROM tblLiquidaciones WHERE FOL_LIQ=@p0", Folio))
        Assert.AreEqual("1:500.00 2:150.00", Sql("SELECT GROUP_CONCAT(COD_FRP,':',IMPORTE ORDER BY COD_FRP SEPARATOR ' ') FROM tblPagosLiquidacion WHERE FOL_LIQ=@p0 AND COD_USU='SIST'", Folio))
        ' The seller's credits are the setup's 150.00 of returns, then the 650.00 paid and the
        ' 200.00 of credit sales added by closing.
        Assert.AreEqual("150.00 650.00 200.00", Sql("SELECT GROUP_CONCAT(IMPORTE ORDER BY NUM_MOV SEPARATOR ' ') FROM tblMovVendedor WHERE FOL_LIQ=@p0 AND CON_GRL='ALIQ' AND COD_CON='ERUT' AND COD_VEN='VLQ'", Folio))
        Dim lines() As String = IO.File.ReadAllLines(Ticket)
        Assert.AreEqual({"EMPRESA LQ", "CALLE 1 #Ext. 10 CENTRO CP 01000", "CIUDAD LQ, ESTADO LQ", "RFC010101AAA", "", "     LIQUIDACION DE RUTA", "     Folio: " & Folio}, lines.Take(7).ToArray())
        ' The line after the folio is not checked; the summary runs 1,000 - 150 - 200 + 50 - 650 =
        ' 50.
        Assert.AreEqual({"     Cajero: SISTEMA", "     Ruta: RUTA LQ", "     VENDEDOR LQ", "", "----------------------------------------",
                         "Importe de la Carga:            1,000.00", "(-) Devoluciones:                 150.00", "(-) Ventas a Crédito:             200.00",
                         "(+) Cobranza:                      50.00", "(-) Entregado:                    650.00", "Faltante:                          50.00"}, lines.Skip(8).Take(11).ToArray())
        ' After closing, the form resets and the shared payment control's total returns to zero,
        ' so the next settlement starts with no payments.
        Assert.AreEqual({"", "0.00", "0.00", "False"}, {f.Folio.Text, f.PorLIquidar.Text, f.Recibido.Text, f.FunctionUpdate.Enabled.ToString()})
        Assert.AreEqual(0D, PagoLiquidacion.Instance.ControlPagoLiquidacion.GetTotal)
        Close(f)
    End Sub

    <Test>
    Public Sub PrintShowsASettledSettlementsReportForATenCharacterFolio()
        ' Marks the settlement settled with a 50.00 balance and stores the two payments that
        ' closing would have made.
        Sql("UPDATE tblLiquidaciones SET EN_RUTA=3, SALDO=50 WHERE FOL_LIQ=@p0", Folio)
        Sql("INSERT INTO tblPagosLiquidacion VALUES (@p0,1,500,'SIST',NOW()), (@p0,2,150,'SIST',NOW())", Folio)
        Sql("INSERT IGNORE INTO tblCatArticulos (COD1_ART,DES1_ART) VALUES ('ALQ','ARTICULO LQ')")
        ' One load line of 10 units at 100.00, 1,000.00, which the report's CARGA section lists.
        Sql("INSERT INTO tblCargas (FOL_LIQ,REN_CAR,COD1_ART,COD_UND,CANTIDAD,PRECIO,IMPORTE) VALUES (@p0,1,'ALQ','PZA',10,100,1000)", Folio)
        Dim f As LiquidarRuta = Open()
        Load(f, Folio)
        Assert.IsTrue(f.FunctionPrint.Enabled)
        Dim report As String() = Nothing
        Using New Dialogs(New Action(Of Form)(Sub(w)
                                                  ' The report window's Lineas text is split on CRLF
                                                  ' into lines.
                                                  report = w.Controls("Lineas").Text.Split({vbCrLf}, StringSplitOptions.None)
                                                  w.DialogResult = DialogResult.OK
                                              End Sub))
            Click(f.FunctionPrint)
        End Using
        ' The date comes from FEC_LIQ, shown in the current culture's short date format.
        Assert.AreEqual({"LIQUIDACION DE RUTA", "Folio: " & Folio & "   Fecha: " & New Date(2024, 5, 6).ToShortDateString(), "Ruta: RUTA LQ",
                         "Vendedor: VENDEDOR LQ", "Vehículo: CAMION LQ", "", "CARGA",
                         "ALQ         ARTICULO LQ                        10.00      100.00      1,000.00", ""}, report.Take(9).ToArray())
        ' SkipWhile starts at the summary; Por liquidar 700 less 650 delivered leaves 50, followed
        ' by one line per stored payment.
        Assert.AreEqual({"Importe de la carga:            1,000.00", "(-) Devoluciones:                 150.00", "(-) Ventas a crédito:             200.00",
                         "(+) Cobranza:                      50.00", "Por liquidar:                     700.00", "(-) Entregado:                    650.00",
                         "Faltante:                          50.00", "", "PAGOS", "EFECTIVO                          500.00", "CHEQUE                            150.00"},
                        report.SkipWhile(Function(l) Not l.StartsWith("Importe")).ToArray())
        ' A nine-character folio makes print show no window at all.
        f.Folio.Text = "LQ0000001"
        Using d As New Dialogs()
            Click(f.FunctionPrint)
            Assert.IsEmpty(d.Shown)
        End Using
        Close(f)
    End Sub
End Class

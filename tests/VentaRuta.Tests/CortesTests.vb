''' <summary>Corte de caja and Arqueo de caja (Cortes, clsAuxiliarDeCaja, the count dialog and its ticket).</summary>
Public Class CortesTests
    ''' <summary>
    ''' Folios are a type letter, this six-digit date and a three-digit sequence, so "P" &amp; Hoy
    ''' &amp; "001" is the first partial cut of today.
    ''' </summary>
    Private Shared ReadOnly Hoy As String = Date.Today.ToString("yyMMdd")

    <SetUp>
    Public Sub Limpia()
        ' Emptying these tables before each test restarts every folio sequence at 001 and makes
        ' the row counts asserted below exact.
        For Each t As String In {"tblCajas", "tblAuxCaja", "tblCortes", "tblArqueos", "tblVentaEnEspera"}
            Sql("DELETE FROM " & t)
        Next
    End Sub

    ''' <summary>
    ''' uso goes into USO_CAJ; the tests use -1 for a box the cut form reports as in use and 0 for a
    ''' free one.
    ''' </summary>
    Private Shared Sub AddCaja(ByVal codigo As Integer, ByVal turno As Integer, Optional ByVal uso As Integer = 0)
        Sql("INSERT INTO tblCajas (COD_CAJ,DES_CAJ,TUR_CAJ,USO_CAJ) VALUES (@p0,@p1,@p2,@p3)", codigo, "CAJA " & codigo, turno, uso)
    End Sub

    ''' <summary>
    ''' dias is added to today for FEC_DOC, so -1 and 1 put a movement before and after the cut
    ''' date; frp, cambio and cargo fill COD_FRP, TIP_CAM and IMP_CAR.
    ''' </summary>
    Private Shared Sub AddMov(ByVal caja As Integer, ByVal dias As Integer, ByVal frp As Integer, ByVal con As String, ByVal importe As Decimal, Optional ByVal cambio As Decimal = 0, Optional ByVal cargo As Decimal = 0)
        Sql("INSERT INTO tblAuxCaja (COD_CAJ,FEC_DOC,COD_FRP,COD_CON,IMP_MBA,TIP_CAM,IMP_CAR) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6)",
            caja, Date.Today.AddDays(dias), frp, con, importe, cambio, cargo)
    End Sub

    Private Shared Sub Autoriza(ByVal f As Form)
        f.Controls("Usuario").Text = "SIST"
        f.Controls("Password").Text = "sist"
        f.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>Logs in, opens Corte (or Arqueo) de caja through its menu item and the sign-in prompt, runs job on the form,
    ''' then closes it; answers, in order, the dialogs the job opens. Returns every dialog shown after the form.</summary>
    Private Shared Function EnCortes(ByVal arqueo As Boolean, ByVal job As Action(Of Cortes), ByVal ParamArray answers() As Object) As List(Of String)
        Dim menu As MainMenu = Login()
        ' Both menu items must be available to the logged-in user before either one is clicked.
        Assert.IsTrue(menu.mnuLiqCor.Available And menu.mnuLiqArq.Available)
        Dim fallo As Exception = Nothing
        ' The Cortes form is itself answered as a queued dialog, so a failed assertion in job is
        ' kept here and the form is still closed with Cancel; the failure is rethrown once Click
        ' returns.
        Dim enForm As Action(Of Form) = Sub(f)
                                            Try
                                                job(CType(f, Cortes))
                                            Catch ex As Exception
                                                fallo = ex
                                            End Try
                                            f.DialogResult = DialogResult.Cancel
                                        End Sub
        ' The queue follows the order the windows appear: the sign-in prompt, then the Cortes
        ' form, then the dialogs the job opens.
        Dim queued As New List(Of Object) From {New Action(Of Form)(AddressOf Autoriza), enForm}
        queued.AddRange(answers)
        Using d As New Dialogs(queued.ToArray())
            Click(If(arqueo, menu.mnuLiqArq, menu.mnuLiqCor))
            menu.Hide()
            ' ExceptionDispatchInfo rethrows the kept failure with its original stack trace.
            If fallo IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(fallo).Throw()
            ' Requiring exactly two plus the given answers fails both when a queued answer is
            ' never used and when an extra dialog appears; the message lists every title shown.
            Assert.AreEqual(2 + answers.Length, d.Shown.Count, String.Join("|", d.Shown))
            ' Skip(2) drops the sign-in prompt and the Cortes form, leaving only the job's
            ' dialogs.
            Return d.Shown.Skip(2).ToList()
        End Using
    End Function

    ''' <summary>
    ''' Sets the code, then raises the committed-selection event on the inner control as a user's
    ''' pick would, so the form's handlers for a chosen box run; the first test sees Turno filled
    ''' afterwards.
    ''' </summary>
    Private Shared Sub Elige(ByVal form As Cortes, ByVal caja As Integer)
        form.Cajas.Codigo = caja.ToString()
        Raise(form.Cajas.Controls(0), "OnSelectionChangeCommitted", EventArgs.Empty)
    End Sub

    <Test>
    Public Sub CorteParcialStampsTheBoxMovementsUpToTheDateAndAdvancesTheShift()
        ' Box 8 only shows that another box's movements stay unstamped; the list still offers both
        ' boxes.
        AddCaja(7, 3) : AddCaja(8, 1)
        AddMov(7, -1, 1, "VTA", 100)
        AddMov(7, 0, 2, "VTA", 100, 20, 2)
        AddMov(7, 0, 1, "RCAJ", 30)
        AddMov(7, 0, 5, "VTA", 50)
        ' This movement is dated tomorrow, after the cut date, so it stays unstamped, as does box
        ' 8's.
        AddMov(7, 1, 1, "VTA", 500)
        AddMov(8, 0, 1, "VTA", 70)
        Dim folios As New List(Of String)
        Dim shown As List(Of String) = EnCortes(False,
            Sub(f)
                Assert.AreEqual(2, f.Cajas.ListCount)
                Assert.AreEqual(Date.Today, f.Fecha.Value.Date)
                Elige(f, 7)
                Assert.AreEqual("3", f.Turno.Text)
                ' The form opens on the V type; Parcial switches the folio to P…001, and F10 cuts
                ' and moves it on to P…002.
                folios.Add(f.Folio.Text)
                f.Parcial.PerformClick()
                folios.Add(f.Folio.Text)
                Key(f, Keys.F10)
                folios.Add(f.Folio.Text)
            End Sub, DialogResult.OK)
        Assert.AreEqual({"V" & Hoy & "001", "P" & Hoy & "001", "P" & Hoy & "002"}, folios.ToArray())
        ' A partial cut advances the shift, here from 3 to 4.
        Assert.AreEqual({"Venta en Ruta: Corte Generado" & vbCrLf & "Total del Corte: 210.00" & vbCrLf & "Siguiente Turno: 4"}, shown.ToArray())
        Dim p As String = "P" & Hoy & "001"
        Assert.AreEqual("7|2|210.00|3|SIST|SIST", Sql("SELECT CONCAT_WS('|',COD_CAJ,TIP_COR,IMP_COR,TUR_COR,COD_USU,USU_AUT) FROM tblCortes WHERE FOL_COR=@p0 AND FECHA_COR=CURDATE()", p))
        ' All four of box 7's movements up to today, yesterday's included, get the partial folio
        ' in both FOL_PAR and FOL_VIR, while FOL_FIN stays empty.
        Assert.AreEqual(4, Sql("SELECT COUNT(*) FROM tblAuxCaja WHERE FOL_PAR=@p0 AND FOL_VIR=@p0 AND FOL_FIN IS NULL", p))
        Assert.AreEqual(2, Sql("SELECT COUNT(*) FROM tblAuxCaja WHERE FOL_PAR IS NULL"))
        Assert.AreEqual("4|0", Sql("SELECT CONCAT_WS('|',TUR_CAJ,USO_CAJ) FROM tblCajas WHERE COD_CAJ=7"))
    End Sub

    <Test>
    Public Sub VirtualKeepsTheShiftFinalSweepsAndResetsItThenNothingIsLeft()
        AddCaja(5, 4)
        AddMov(5, 0, 1, "VTA", 80)
        Dim shown As List(Of String) = EnCortes(False,
            Sub(f)
                Elige(f, 5)
                ' The default virtual cut takes the 80.00 and moves the folio to V…002; the dialog
                ' shows the shift staying at 4.
                Key(f, Keys.F10)
                Assert.AreEqual("V" & Hoy & "002", f.Folio.Text)
                AddMov(5, 0, 1, "VTA", 20)
                ' A final cut takes both the already virtual-stamped 80.00 and the new 20.00,
                ' 100.00 in all, and resets the shift to 1.
                f.Final.PerformClick()
                Key(f, Keys.F10)
                ' With nothing left to cut, the third F10 only shows the COR03 text from the
                ' CORTES section.
                Key(f, Keys.F10)
                ' The folio follows the date field: yesterday gives F, yesterday's six digits and
                ' 001.
                f.Fecha.Value = Date.Today.AddDays(-1)
                Assert.AreEqual("F" & Date.Today.AddDays(-1).ToString("yyMMdd") & "001", f.Folio.Text)
                ' Comparing open sessions before and after changing the date checks that
                ' recomputing the folio leaves no connection open.
                Dim open As Long = Sessions()
                f.Fecha.Value = Date.Today
                Assert.AreEqual(open, Sessions(), "a folio recomputed leaves no connection open")
            End Sub, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Assert.AreEqual({"Venta en Ruta: Corte Generado" & vbCrLf & "Total del Corte: 80.00" & vbCrLf & "Siguiente Turno: 4",
                         "Venta en Ruta: Corte Generado" & vbCrLf & "Total del Corte: 100.00" & vbCrLf & "Siguiente Turno: 1",
                         "Venta en Ruta: " & Ini("CORTES", "COR03")}, shown.ToArray())
        ' The 80.00 keeps its virtual folio V…001 and receives the final folio in both FOL_PAR and
        ' FOL_FIN.
        Assert.AreEqual("V" & Hoy & "001|F" & Hoy & "001|F" & Hoy & "001", Sql("SELECT GROUP_CONCAT(CONCAT_WS('|',FOL_VIR,FOL_PAR,FOL_FIN)) FROM tblAuxCaja WHERE IMP_MBA=80"))
        ' The leading '|' is added with CONCAT because CONCAT_WS skips the NULL FOL_VIR.
        Assert.AreEqual("|F" & Hoy & "001|F" & Hoy & "001", Sql("SELECT CONCAT('|',CONCAT_WS('|',FOL_PAR,FOL_FIN)) FROM tblAuxCaja WHERE IMP_MBA=20 AND FOL_VIR IS NULL"))
        Assert.AreEqual(2, Sql("SELECT COUNT(*) FROM tblCortes"))
        Assert.AreEqual(1, Sql("SELECT TUR_CAJ FROM tblCajas WHERE COD_CAJ=5"))
    End Sub

    <Test>
    Public Sub PartialAndFinalCutsRefuseSalesOnHoldAndABoxInUse()
        ' Box 1 gets a sale on hold (NUM_CAJ 1); box 2 is created in use with USO_CAJ -1.
        AddCaja(1, 2) : AddCaja(2, 2, -1)
        AddMov(1, 0, 1, "VTA", 10) : AddMov(2, 0, 1, "VTA", 10)
        Sql("INSERT INTO tblVentaEnEspera (NUM_CAJ,VEN_CAJ) VALUES (1,'V1')")
        Dim shown As List(Of String) = EnCortes(False,
            Sub(f)
                ' The partial type is chosen first: box 1 is refused for its sale on hold, box 2
                ' because it is in use; after switching to Virtual, box 2 is cut although still in
                ' use.
                f.Parcial.PerformClick()
                Elige(f, 1)
                Key(f, Keys.F10)
                Elige(f, 2)
                Key(f, Keys.F10)
                f.Virtual.PerformClick()
                Key(f, Keys.F10)
            End Sub, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        Assert.AreEqual({"Cortes: No es posible hacer corte a la caja seleccionada" & vbCrLf & "Tiene ventas en espera",
                         "Venta en Ruta: La caja está en uso",
                         "Venta en Ruta: Corte Generado" & vbCrLf & "Total del Corte: 10.00" & vbCrLf & "Siguiente Turno: 2"}, shown.ToArray())
        Assert.AreEqual("V" & Hoy & "001", Sql("SELECT GROUP_CONCAT(FOL_COR) FROM tblCortes"))
        ' Neither refusal changed a box, and the virtual cut on box 2 kept both its shift 2 and
        ' its USO_CAJ of -1.
        Assert.AreEqual("2|0|2|-1", Sql("SELECT GROUP_CONCAT(TUR_CAJ,'|',USO_CAJ ORDER BY COD_CAJ SEPARATOR '|') FROM tblCajas"))
    End Sub

    <Test>
    Public Sub ArqueoCountsThenCutsStoresTheCountAndPrintsItsTicketAndCancelCutsNothing()
        AddCaja(3, 1)
        AddMov(3, 0, 1, "VTA", 1000) : AddMov(3, 0, 2, "VTA", 60)
        ' Printed output is read back from Impresora.txt in the startup folder; deleting it first
        ' keeps an earlier ticket from passing the checks.
        Dim ticket As String = IO.Path.Combine(Application.StartupPath, "Impresora.txt")
        IO.File.Delete(ticket)
        Dim total As String = ""
        ' The stored count shows grid rows 1 and 5 are the 500.00 and 20.00 denominations, so
        ' quantities 2 and 3 give 1,000.00 + 60.00 = 1,060.00.
        Dim cuenta As Action(Of Form) = Sub(a)
                                            Dim grid As DataGridView = CType(a.Controls("Grid"), DataGridView)
                                            grid.Rows(1).Cells("Cantidad").Value = 2
                                            grid.Rows(5).Cells("Cantidad").Value = 3
                                            total = a.Controls("Total").Text
                                            a.DialogResult = DialogResult.OK
                                        End Sub
        Dim shown As List(Of String) = EnCortes(True,
            Sub(f)
                Elige(f, 3)
                ' Each F10 first opens the count dialog; the second one is answered with Cancel,
                ' so no second cut is made and the folio stays at V…002.
                Key(f, Keys.F10)
                Key(f, Keys.F10)
                Assert.AreEqual("V" & Hoy & "002", f.Folio.Text)
            End Sub, cuenta, DialogResult.OK, DialogResult.Cancel)
        Assert.AreEqual("1,060.00", total)
        ' The count dialog is captured by its caption with an empty message, before and after the
        ' cut message.
        Assert.AreEqual({"Arqueo de caja: ", "Venta en Ruta: Corte Generado" & vbCrLf & "Total del Corte: 1,060.00" & vbCrLf & "Siguiente Turno: 1", "Arqueo de caja: "}, shown.ToArray())
        Dim v As String = "V" & Hoy & "001"
        Assert.AreEqual(1, Sql("SELECT COUNT(*) FROM tblCortes"))
        ' Only denominations with a nonzero count are compared; each is stored under the cut's
        ' folio with SIST as the registering user.
        Assert.AreEqual("500.00x2=1000.00,20.00x3=60.00", Sql("SELECT GROUP_CONCAT(CONCAT(DEN_ARQ,'x',CAN_ARQ,'=',IMP_ARQ) ORDER BY DEN_ARQ DESC) FROM tblArqueos WHERE FOL_COR=@p0 AND CAN_ARQ>0 AND USU_REG='SIST'", v))
        Dim texto As String = IO.File.ReadAllText(ticket)
        StringAssert.Contains("Folio: " & v, texto)
        StringAssert.Contains("Total contado: 1,060.00", texto)
        ' The ticket lists the movements' total for each payment form, one per line.
        StringAssert.Contains("Forma 1: 1,000.00" & Environment.NewLine & "Forma 2: 60.00", texto)
    End Sub
End Class

''' <summary>The program's start, login, menu rights, change of company and exit.</summary>
Public Class StartTests
    ''' <summary>
    ''' Name of a scratch MySQL database that AddCompany2 drops and recreates, so company 2 gets its
    ''' own tblUsuarios and tblMenusVR on the same server as company 1.
    ''' </summary>
    Private Const Company2 As String = "ventaruta_test_e2"

    ''' <summary>
    ''' Runs before each test, so every test starts with only SIST, every status at 0, and only
    ''' company 1 registered and active, whatever an earlier test changed.
    ''' </summary>
    <SetUp>
    Public Sub Users()
        ' SIST stays because Login defaults to SIST with password sist.
        Sql("DELETE FROM tblUsuarios WHERE COD_USU<>'SIST'")
        ' Tests then read 2 after a login and 0 after a logout or refusal, so a leftover 2 would
        ' hide a failure.
        Sql("UPDATE tblUsuarios SET ESTATUS=0")
        DelfinSql("DELETE FROM tblEmpresas WHERE NUM_EMP<>1")
        ' Some tests replace Company or switch to company 2, and later tests assert company 1 as
        ' the active one.
        RefreshActiveEnterprise(1)
    End Sub

    ''' <summary>
    ''' Inserts a user whose two password columns both hold the encrypted "clave", plus one
    ''' tblMenusVR row per menu name, each at ORDEN_MENU 1; with no menus the user has no menu rows.
    ''' </summary>
    Private Shared Sub AddUser(ByVal code As String, ByVal estatus As Integer, ByVal ParamArray menus() As String)
        Sql("INSERT INTO tblUsuarios (COD_USU,ESTATUS,NOM_USU,PASS1_USU,PASS2_USU) VALUES (@p0,@p1,@p2,@p3,@p3)",
            code, estatus, "NOMBRE " & code, New PSRegistros.clsRegistros().Encriptar("clave"))
        For Each m As String In menus
            Sql("INSERT INTO tblMenusVR (COD_USUARIO,ORDEN_MENU,NOMBRE_OPCION) VALUES (@p0,1,@p1)", code, m)
        Next
    End Sub

    <Test>
    Public Sub EntradaListsTheEngineCompaniesWithTheIniCompanyPicked()
        ' Copies company 1's CONEXION so company 2 reaches the same database; its fourth column is
        ' 4.
        DelfinSql("INSERT INTO tblEmpresas SELECT 2,'DOS','DOS COMERCIAL',4,CONEXION,NULL FROM tblEmpresas WHERE NUM_EMP=1")
        ' Company 3 has 1 in the fourth column instead of 4 and is expected to be missing from the
        ' list.
        DelfinSql("INSERT INTO tblEmpresas SELECT 3,'TRES','TRES',1,CONEXION,NULL FROM tblEmpresas WHERE NUM_EMP=1")
        Pacific.FunctionStatic.WriteIni("VARIOS", "EMPRESA", 2, Application.StartupPath)
        Dim entrada As Entrada = OpenEntrada()
        ' The list shows the third column, so company 2 appears as "DOS COMERCIAL" and not "DOS".
        Assert.AreEqual(New String() {"EMPRESA UNO", "DOS COMERCIAL"}, entrada.Enterprises.Items.Cast(Of Object).Select(Function(i) i.ToString()).ToArray())
        Assert.AreEqual("2", CType(entrada.Enterprises.SelectedItem, Pacific.ItemData).CodeItem)
        entrada.Close()
    End Sub

    <Test>
    Public Sub LoginOpensMainMenuWithStatusBarAndRecordsIt()
        ' This INI value names no company; SignIn picks index 0 anyway, and a login writes the
        ' picked company, 1, back to the INI.
        Pacific.FunctionStatic.WriteIni("VARIOS", "EMPRESA", 7, Application.StartupPath)
        ' A first login, hidden, runs before Sessions is counted; the second login must leave that
        ' count unchanged.
        Login().Hide()
        Dim open As Long = Sessions()
        Dim menu As MainMenu = Login()
        Assert.AreEqual(open, Sessions(), "a login leaves no connection open")
        Assert.IsTrue(menu.Visible)
        Dim status As ToolStripItemCollection = menu.StatusMainMenu.Items
        Assert.AreEqual("EMPRESA UNO", status("StatusEnterpriseName").Text)
        Assert.AreEqual("SIST", status("StatusCodeUser").Text)
        Assert.AreEqual("SISTEMA", status("StatusNameUser").Text)
        ' The status bar date follows the current culture's short date pattern.
        Assert.AreEqual(Date.Today.ToString(Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern), status("StatusDate").Text)
        Assert.AreEqual(2, Sql("SELECT ESTATUS FROM tblUsuarios WHERE COD_USU='SIST'"))
        Assert.AreEqual("1", Ini("VARIOS", "EMPRESA"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub LoginRefusalsShowTheirMessageAndClearFields()
        ' Status 9 marks a dropped user, the same value a Usuarios delete writes.
        AddUser("BAJA", 9)
        Dim entrada As Entrada = OpenEntrada()
        Using d As New Dialogs()
            entrada.User.Text = "SIST" : entrada.Pass.Text = "mala"
            ' A first refusal runs before Sessions is counted; the second one must not change the
            ' count.
            Key(entrada, Keys.Enter)
            Dim open As Long = Sessions()
            entrada.Pass.Text = "mala"
            Key(entrada, Keys.Enter)
            Assert.AreEqual(open, Sessions(), "a refused password leaves no connection open")
            ' A wrong password keeps the user and clears only the password, while an unknown user
            ' clears only the user.
            Assert.AreEqual(New String() {"SIST", ""}, {entrada.User.Text, entrada.Pass.Text})
            entrada.User.Text = "NADIE" : entrada.Pass.Text = "sist"
            Key(entrada, Keys.Enter)
            Assert.AreEqual(New String() {"", "sist"}, {entrada.User.Text, entrada.Pass.Text})
            entrada.User.Text = "BAJA" : entrada.Pass.Text = "clave"
            Key(entrada, Keys.Enter)
            ' A status-9 user clears both fields.
            Assert.AreEqual(New String() {"", ""}, {entrada.User.Text, entrada.Pass.Text})
            ' One message per Enter, in order: GRL01 for each bad password, GRL02 for the unknown
            ' user and MSG97 for the dropped one, all under the caption "Venta en Ruta".
            Assert.AreEqual(New String() {"Venta en Ruta: " & Ini("MENSAJE", "GRL01"), "Venta en Ruta: " & Ini("MENSAJE", "GRL01"), "Venta en Ruta: " & Ini("MENSAJE", "GRL02"),
                                          "Venta en Ruta: " & Ini("MENSAJE", "MSG97")}, d.Shown.ToArray())
        End Using
        ' The refused user keeps status 9 instead of the 2 a login writes.
        Assert.AreEqual(9, Sql("SELECT ESTATUS FROM tblUsuarios WHERE COD_USU='BAJA'"))
        entrada.Close()
    End Sub

    <Test>
    Public Sub AFailingCompanyFallsBackOnceToTheCompanyBeforeIt()
        ' Company 1's working connection string, used later to repair companies 2 and 3.
        Dim good As String = Db().ConnectionString
        ' Both companies point at port 1 on the local host, where the test expects connecting to
        ' fail.
        DelfinSql("INSERT INTO tblEmpresas VALUES (2,'DOS','DOS',4,@p0,NULL),(3,'TRES','TRES',4,@p0,NULL)", "Server=127.0.0.1;Port=1;User ID=ventaruta;Password=ventaruta;")
        ' A fresh ActiveCompany, so the first refresh starts with no company loaded.
        Company = New ActiveCompany()
        ' A fourth message would mean companies 2 and 3 are tried in turn without end; its answer repairs both, so the run ends.
        Using d As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.OK,
                               New Action(Of Form)(Sub(f)
                                                       ' Gives companies 2 and 3 the working connection and
                                                       ' closes the dialog with OK.
                                                       DelfinSql("UPDATE tblEmpresas SET CONEXION=@p0 WHERE NUM_EMP>1", good)
                                                       f.DialogResult = DialogResult.OK
                                                   End Sub))
            RefreshActiveEnterprise(2)
            ' Company 2 is the active one although its connection failed.
            Assert.AreEqual(2, Company.Id)
            RefreshActiveEnterprise(3)
            ' Three messages across both refreshes; the joined captions and texts become the
            ' failure message.
            Assert.AreEqual(3, d.Shown.Count, String.Join("|", d.Shown))
        End Using
    End Sub

    <Test>
    Public Sub AcceptWithoutCompanyDoesNothing()
        Dim entrada As Entrada = OpenEntrada()
        ' Replaced after Entrada opened, so Enter is pressed with no company active.
        Company = New ActiveCompany()
        Using d As New Dialogs()
            entrada.User.Text = "SIST" : entrada.Pass.Text = "sist"
            Key(entrada, Keys.Enter)
            ' No message, form still open and status still 0: Enter does nothing.
            Assert.IsEmpty(d.Shown)
        End Using
        Assert.IsTrue(entrada.Visible)
        Assert.AreEqual(0, Sql("SELECT ESTATUS FROM tblUsuarios WHERE COD_USU='SIST'"))
        entrada.Close()
    End Sub

    <Test>
    Public Sub MainMenuShowsOnlyTheUsersItems()
        ' CAJ may see only these three items and logs in with "clave".
        AddUser("CAJ", 0, "mnuLiq", "mnuLiqLiq", "mnuSis")
        Dim menu As MainMenu = Login("CAJ", "clave")
        ' ToolStripMenuItem1 is expected available though no row names it; And and Or evaluate
        ' every operand, so each item is read.
        Assert.IsTrue(menu.mnuLiq.Available And menu.mnuLiqLiq.Available And menu.mnuSis.Available And menu.ToolStripMenuItem1.Available)
        Assert.IsFalse(menu.mnuLiqSal.Available Or menu.mnuSisUsuarios.Available Or menu.mnuFile.Available Or menu.mnuCon.Available)
        ' An item the user lacks is also disabled, not only hidden.
        Assert.IsFalse(menu.mnuLiqSal.Enabled)
        menu.Hide()
    End Sub

    ''' <summary>Company 2 with its own database; SIST is in it when withSist.</summary>
    Private Shared Sub AddCompany2(ByVal withSist As Boolean)
        Sql("DROP DATABASE IF EXISTS " & Company2)
        Sql("CREATE DATABASE " & Company2)
        ' LIKE copies only the structure, so the new tables start empty.
        Sql("CREATE TABLE " & Company2 & ".tblUsuarios LIKE tblUsuarios")
        Sql("CREATE TABLE " & Company2 & ".tblMenusVR LIKE tblMenusVR")
        ' Copies SIST's row, password included, so TypePassword's "sist" works in company 2.
        If withSist Then Sql("INSERT INTO " & Company2 & ".tblUsuarios SELECT * FROM tblUsuarios WHERE COD_USU='SIST'")
        ' Same server and credentials as the active company; only the database changes.
        Dim conexion As New MySqlConnector.MySqlConnectionStringBuilder(Company.ConnectionString) With {.Database = Company2}
        DelfinSql("INSERT INTO tblEmpresas VALUES (2,'DOS','DOS',4,@p0,NULL)", conexion.ToString())
    End Sub

    Private Shared Function PickCompany2(Optional ByVal thenCancel As Boolean = False) As Action(Of Form)
        Return Sub(f)
                   Dim list As ListView = CType(f, EnterpriseLogin).ListEnterprises
                   ' The second row of the picker; with setup leaving companies 1 and 2, the tests
                   ' expect it to be company 2.
                   list.Items(1).Selected = True
                   Raise(list, "OnDoubleClick", EventArgs.Empty)
                   If thenCancel Then f.DialogResult = DialogResult.Cancel
               End Sub
    End Function

    Private Shared Sub TypePassword(ByVal f As Form)
        CType(f, SisLogin).Pass.Text = "sist"
        CType(f, SisLogin).Accept.PerformClick()
    End Sub

    <Test>
    Public Sub ChangeCompanyLogsInToTheNewCompany()
        AddCompany2(True)
        Dim menu As MainMenu = Login()
        ' Answers in order: the company picker, then the password dialog.
        Using d As New Dialogs(PickCompany2(), New Action(Of Form)(AddressOf TypePassword))
            Click(menu.mnuFileOpe)
            Assert.AreEqual(2, Company.Id, String.Join("|", d.Shown))
        End Using
        Assert.AreEqual("DOS", menu.StatusMainMenu.Items("StatusEnterpriseName").Text)
        Assert.AreEqual("2", Ini("VARIOS", "EMPRESA"))
        ' The login writes status 2 into the new company's database, not company 1's.
        Assert.AreEqual(2, Sql("SELECT ESTATUS FROM " & Company2 & ".tblUsuarios WHERE COD_USU='SIST'"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub ChangeCompanyRefusesAUserNotInIt()
        AddCompany2(False)
        Dim menu As MainMenu = Login()
        ' The picker's caption is Shown(0), so the refusal, answered OK, is Shown(1).
        Using d As New Dialogs(PickCompany2(True), DialogResult.OK)
            Click(menu.mnuFileOpe)
            Assert.AreEqual("Información: Usuario no pertenece a esta empresa", d.Shown(1))
        End Using
        Assert.AreEqual(1, Company.Id)
        Assert.AreEqual("EMPRESA UNO", menu.StatusMainMenu.Items("StatusEnterpriseName").Text)
        menu.Hide()
    End Sub

    <Test>
    Public Sub ExitAsksAndNoKeepsTheProgram()
        Dim menu As MainMenu = Login()
        Using d As New Dialogs(DialogResult.No)
            Click(menu.Salir)
            Assert.AreEqual("Venta en Ruta: ¿Deseas salir?", d.Shown.Single())
        End Using
        Assert.IsTrue(menu.Visible)
        ' Answering No does not log out, so status stays 2.
        Assert.AreEqual(2, Sql("SELECT ESTATUS FROM tblUsuarios WHERE COD_USU='SIST'"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub ExitYesLogsOutAndEnds()
        ' Runs this test assembly under mono as a child process with --exit SIST, because
        ' answering Yes ends the process it runs in.
        Dim child As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", """" & GetType(StartTests).Assembly.Location & """ --exit SIST") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
        ' Standard error is read asynchronously while standard output is read to the end, so
        ' neither pipe fills and blocks the child.
        Dim errors As Threading.Tasks.Task(Of String) = child.StandardError.ReadToEndAsync()
        Dim printed As String = child.StandardOutput.ReadToEnd()
        Assert.IsTrue(child.WaitForExit(60000))
        printed &= errors.Result
        ' A nonzero exit code fails with both outputs as the message.
        Assert.AreEqual(0, child.ExitCode, printed)
        StringAssert.DoesNotContain("EXCEPTION", printed)
        ' Logging out sets status back to 0, and the INI's company is 1.
        Assert.AreEqual(0, Sql("SELECT ESTATUS FROM tblUsuarios WHERE COD_USU='SIST'"))
        Assert.AreEqual("1", Ini("VARIOS", "EMPRESA"))
    End Sub
End Class

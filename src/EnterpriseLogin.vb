' Lists the companies in Delfin.mdb, preselects the active one and, on double-click, moves the
' current user to the chosen company. A switch clears the user's ESTATUS in the current company,
' makes the chosen company active through RefreshActiveEnterprise, checks that the user exists
' there, and then shows SisLogin modally. If the login succeeds (bUsuariOk), the user gets
' ESTATUS=2 in the new company, the MainMenu status bar is refreshed and the company is saved to
' the ini file. Otherwise the previous company becomes active again.
Imports System.Globalization

Public Class EnterpriseLogin

  Private Sub EnterpriseLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim DbExtCmd As Common.DbCommand
    Dim Db As Pacific.DataBase
    Dim DbConn As Common.DbConnection = Nothing
    Dim PathDelfin As String
    Dim Key As Short

    PathDelfin = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Delfin.mdb"
    Db = New Pacific.DataBase(Application.StartupPath, Company.ConnectionString, PathDelfin)
    DbConn = Db.CreateDBConnectionDelfin(Application.StartupPath, PathDelfin)
    DbConn.Open()
    DbExtCmd = DbConn.CreateCommand
    ' Only companies with MOTORDEDATOS=4 are listed, in NUM_EMP order. Each row's text is the
    ' number, and its single subitem is the name.
    DbExtCmd.CommandText = "SELECT NUM_EMP,NOM_EMP FROM tblEmpresas WHERE MOTORDEDATOS=4 ORDER BY NUM_EMP;"
    Dim DbDtReader As Common.DbDataReader = DbExtCmd.ExecuteReader
    Do While DbDtReader.Read()
      ListEnterprises.Items.Add(DbDtReader("NUM_EMP"))
      ListEnterprises.Items(ListEnterprises.Items.Count - 1).SubItems.Add(DbDtReader("NOM_EMP"))
    Loop
    DbDtReader.Close()
    DbConn.Close()

    ' Stops at the first row whose text equals Company.Id, so a list without a match leaves
    ' nothing selected.
    For Key = 0 To ListEnterprises.Items.Count - 1
      If ListEnterprises.Items(Key).Text = Company.Id Then
        ListEnterprises.Items(Key).Selected = True
        Exit For
      End If
    Next
  End Sub

  Private Sub ListEnterprises_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListEnterprises.DoubleClick
    If ListEnterprises.Items.Count > 0 Then
      Dim Db As Pacific.DataBase
      Dim DbConn As Common.DbConnection = Nothing
      Dim PathDelfin, NameUser As String
      Dim codEmp As Short

      PathDelfin = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\Delfin.mdb"
      Db = New Pacific.DataBase(Application.StartupPath, Company.Id, PathDelfin)
      DbConn = Db.CreateDBConnection
      '
      ' Cerrar la conexion del usuario con la empresa actual
      '
      Db.ExecuteCommand("UPDATE tblUsuarios SET ESTATUS=0 WHERE COD_USU='" & Replace(CodUser, "'", "''") & "';")
      '
      ' Abrir la empresa seleccionada
      '
      codEmp = Company.Id
      ' codEmp keeps the old company so it can be restored. RefreshActiveEnterprise changes
      ' Company.Id, so the DataBase built on the next line points at the selected company.
      RefreshActiveEnterprise(ListEnterprises.SelectedItems(0).Text)
      Db = New Pacific.DataBase(Application.StartupPath, Company.Id, PathDelfin)
      DbConn = Db.CreateDBConnection
      DbConn.Open()
      '
      ' Ver si el usuario pertenece a la empresa
      '
      NameUser = ""
      Dim DbDtReader As Common.DbDataReader = Db.ExecuteReader("SELECT COD_USU, NOM_USU FROM tblUsuarios WHERE COD_USU='" & Replace(CodUser, "'", "''") & "';", DbConn)
      ' A user with no row in the selected company is sent back to codEmp and marked with
      ' ESTATUS=2 there, the same recovery as a failed login.
      If DbDtReader.HasRows() Then
        DbDtReader.Read()
        NameUser = DbDtReader("NOM_USU")
      Else
        DbConn.Close()
        MessageBox.Show("Usuario no pertenece a esta empresa", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        RefreshActiveEnterprise(codEmp)
        Call New Pacific.DataBase(Application.StartupPath, Company.Id, PathDelfin).Execute("UPDATE tblUsuarios SET ESTATUS=2 WHERE COD_USU=@p0", CodUser)
        Exit Sub
      End If

      ' This clears the status in the selected company, not the old one, because Db was rebuilt
      ' after the switch.
      Db.ExecuteCommand("UPDATE tblUsuarios SET ESTATUS=0 WHERE COD_USU='" & Replace(CodUser, "'", "''") & "';")
      DbDtReader.Close()
      DbConn.Close()
      ' SisLogin reports its outcome through bUsuariOk, which is read only after the modal dialog
      ' returns.
      iNumOpcion = 0
      SisLogin.ShowDialog()
      If bUsuariOk Then
        RefreshActiveEnterprise(ListEnterprises.SelectedItems(0).Text)
        Db.ExecuteCommand("UPDATE tblUsuarios SET ESTATUS=2 WHERE COD_USU='" & Replace(CodUser, "'", "''") & "';")
        RecorrerControles(MainMenu.MenuStrip1)
        MainMenu.StatusMainMenu.Items("StatusEnterpriseName").Text = Company.Name
        Dim ShortDatePattern As String = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        ' Date and time are formatted with the current culture's short patterns, so the status bar
        ' follows the machine's regional settings.
        MainMenu.StatusMainMenu.Items("StatusDate").Text = Date.Now.Date.ToString(ShortDatePattern)
        Dim ShortTimePattern As String = CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
        MainMenu.StatusMainMenu.Items("StatusTime").Text = Date.Now.ToLocalTime.ToString(ShortTimePattern)
        MainMenu.StatusMainMenu.Items("StatusCodeUser").Text = CodUser
        MainMenu.StatusMainMenu.Items("StatusNameUser").Text = NameUser

        ' Writes the new company id under VARIOS/EMPRESA, so the choice is kept beyond this
        ' session.
        Pacific.FunctionStatic.WriteIni("VARIOS", "EMPRESA", Company.Id, Application.StartupPath)

        Me.Close()

      Else
        ' The login was cancelled or failed, so the previous company becomes active again, with
        ' the user logged in there again.
        RefreshActiveEnterprise(codEmp)
        Call New Pacific.DataBase(Application.StartupPath, Company.Id, PathDelfin).Execute("UPDATE tblUsuarios SET ESTATUS=2 WHERE COD_USU=@p0", CodUser)
      End If
    End If
  End Sub

  Private Sub EnterpriseLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    ' Disposing on close means the form instance can't be shown again after it closes.
    Me.Dispose()
  End Sub

  Private Sub EnterpriseLogin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    ' Escape closes the form without changing the active company.
    If e.KeyCode = Keys.Escape Then
      Me.Close()
    End If
  End Sub
End Class

' Runs the login form. On load it makes sure the INI holds an XML path, shows the version, and
' fills the company list from a local Access database. Choosing a company sets the active company
' on MainVentaRuta, and Accept_Click then uses that company's connection data to look up the typed
' user code in tblUsuarios. A user whose ESTATUS is not 9 and whose decrypted stored password
' equals the typed one gets ESTATUS set to 2. The form is then hidden and MainMenu is shown with
' details in its status bar. The form sees key presses first, so Enter submits and apostrophes are
' refused.
Imports Pacific.FunctionStatic

Public Class Entrada
    Private Sub Entrada_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strconn As String
        Dim PathXML As String = ReadIni("VTA EN RUTA", "PATHXML", Application.StartupPath())

        If String.IsNullOrEmpty(PathXML) Then
            ' When no path is stored yet, this writes a default under the startup folder's Temp
            ' subfolder.
            WriteIni("VTA EN RUTA", "PATHXML", Application.StartupPath & "\Temp\" & PathXML, Application.StartupPath)
        End If

        Label8.Text = "VENTA EN RUTA Y LIQUIDACIONES v. " & System.Windows.Forms.Application.ProductVersion.Substring(0, 3)

        Dim ruEntrada As New RuleBusinessEntrada

        ' Lets Entrada_KeyPress see keys before the focused control does, which the Enter and
        ' apostrophe handling relies on.
        Me.KeyPreview = True

        strconn = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\Delfin.mdb"
        ' Fills the Enterprises list from the Access file. Selecting an entry sets
        ' MainVentaRuta.Company, which Accept_Click needs.
        ruEntrada.ListItemEnterprises(Enterprises, strconn)

    End Sub

    Private Sub Entrada_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub PacificPage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles PacificPage.LinkClicked
        ' Try web page
        Try
            ' Change the color of the link text by setting LinkVisited to True.
            PacificPage.LinkArea = New LinkArea(0, PacificPage.Text.Length)
            PacificPage.LinkVisited = True

            'Call l'explorateur default du system on lance la page dans cette'exemple
            System.Diagnostics.Process.Start(PacificPage.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Entrada_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any way of closing disposes the form, which is why a successful login hides it instead.
        Me.Dispose()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub Accept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Accept.Click
        ' Does nothing until a company with a connection string has been chosen.
        If String.IsNullOrEmpty(MainVentaRuta.Company.ConnectionString) Then Return

        Dim dataReader As System.Data.Common.DbDataReader
        Dim cRegistros As PSRegistros.clsRegistros = New PSRegistros.clsRegistros
        Dim cnxBD As Pacific.DataBase
        Dim cmdConsulta, passText1 As String

        cnxBD = New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)

        Dim dbConn As System.Data.Common.DbConnection = Nothing

        dbConn = cnxBD.CreateDBConnection()
        dbConn.Open()

        ' Doubling single quotes keeps the code inside the SQL literal, so O'Neil is sent as
        ' O''Neil.
        cmdConsulta = "SELECT ESTATUS, PASS1_USU, NOM_USU FROM tblUsuarios " &
                       "WHERE COD_USU='" & User.Text.Replace("'", "''") & "';"

        dataReader = cnxBD.ExecuteReader(cmdConsulta, dbConn)

        If dataReader.HasRows = True Then
            dataReader.Read() 'leo el resultado
            ' A user whose ESTATUS is 9 is refused before the password is checked. Both fields are
            ' cleared.
            If dataReader("ESTATUS") = 9 Then
                System.Windows.Forms.MessageBox.Show(ReadIni("MENSAJE", "MSG97", Application.StartupPath), ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.OK)
                User.Text = ""
                Pass.Text = ""
                User.Focus()

                dataReader.Close()

                dbConn.Close()
                Return
            End If
            ' The stored password is decrypted and compared with the typed text as an exact
            ' string.
            passText1 = cRegistros.Desencriptar(dataReader("PASS1_USU"))

            If passText1 = Pass.Text Then
                'las cuentas coinciden y se da acceso al usuario
                MainVentaRuta.CodUser = User.Text

                ' Sets ESTATUS to 2 for the logged-in user, using the same quote doubling as the
                ' lookup.
                cnxBD.ExecuteCommand("UPDATE tblUsuarios SET ESTATUS=2 WHERE COD_USU='" & MainVentaRuta.CodUser.Replace("'", "''") & "';")

                ' Hiding instead of closing avoids the Dispose in Entrada_FormClosing.
                Me.Visible = False
                MainMenu.Show()

                ' Status bar items are looked up by their key names, so those names must exist in
                ' MainMenu.
                MainMenu.StatusMainMenu.Items.Item("StatusEnterpriseName").Text = MainVentaRuta.Company.Name


                Dim shortDatePattern As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
                ' The date and time use the current culture's short patterns.
                MainMenu.StatusMainMenu.Items.Item("StatusDate").Text = Date.Now.Date.ToString(shortDatePattern)

                Dim shortTimePattern As String = System.Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortTimePattern
                MainMenu.StatusMainMenu.Items.Item("StatusTime").Text = DateTime.Now.ToLocalTime.ToString(shortTimePattern)

                MainMenu.StatusMainMenu.Items.Item("StatusCodeUser").Text = MainVentaRuta.CodUser
                ' NOM_USU is read while the reader is still open, before it is closed below.
                MainMenu.StatusMainMenu.Items.Item("StatusNameUser").Text = dataReader("NOM_USU")

                ' Saves the chosen company id in the INI.
                WriteIni("VARIOS", "EMPRESA", MainVentaRuta.Company.Id, Application.StartupPath)


            Else ' no coinciden las contraseñas nuevamente
                ' A wrong password clears only the password and leaves the user code in place.
                System.Windows.Forms.MessageBox.Show(ReadIni("MENSAJE", "GRL01", Application.StartupPath), ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Pass.Text = ""
                Pass.Focus()
            End If
            ' The reader is closed before its connection on every path.
            dataReader.Close()
            dbConn.Close()
        Else ' No existe el usuario en tblUsuarios
            System.Windows.Forms.MessageBox.Show(ReadIni("MENSAJE", "GRL02", Application.StartupPath), ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            User.Text = ""
            User.Focus()

            dataReader.Close()

            dbConn.Close()
            Return
        End If

    End Sub

    Private Sub Entrada_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Apostrophes are beeped and swallowed so they never reach the text boxes.
        If e.KeyChar = "'"c Then
            Beep()
            e.Handled = True
        ElseIf e.KeyChar = Convert.ToChar(Keys.Return) Then
            ' Enter submits the login by calling Accept_Click directly with the key event
            ' arguments.
            Accept_Click(sender, e)
        End If
    End Sub

    Private Sub Enterprises_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Enterprises.SelectedIndexChanged
        Dim item As Pacific.ItemData = Enterprises.Items(Enterprises.SelectedIndex)
        ' Each list entry is an ItemData whose CodeItem converts to a 16-bit company code.
        Dim codeEnterprise As Int16 = Convert.ToInt16(item.CodeItem)

        ' Refreshing the active company replaces the Company that Accept_Click reads.
        MainVentaRuta.RefreshActiveEnterprise(codeEnterprise)
        lblRazonSocial.Text = MainVentaRuta.Company.Name
    End Sub

    Private Sub User_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles User.GotFocus
        ' Focusing a field hides its label. Clicking or focusing that label hides it and moves
        ' focus to the field.
        Label2.Visible = False
    End Sub

    Private Sub Pass_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pass.GotFocus
        Label3.Visible = False
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        Label2.Visible = False
        User.Focus()
    End Sub

    Private Sub Label2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.GotFocus
        Label2.Visible = False
        User.Focus()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        Label3.Visible = False
        Pass.Focus()
    End Sub

    Private Sub Label3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.GotFocus
        Label3.Visible = False
        Pass.Focus()
    End Sub
End Class

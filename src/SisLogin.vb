''' <summary>
''' The password prompt after a change of company: checks CodUser's password against tblUsuarios of
''' the active company and sets bUsuariOk.
''' </summary>
Public Class SisLogin
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Usuario is read-only and is filled from CodUser on load, so the dialog only checks the
    ''' password of the user already chosen, never a different user.
    ''' </summary>
    Friend WithEvents Usuario As New TextBox
    Friend WithEvents Pass As New TextBox
    Friend WithEvents Accept As New Button
    Friend WithEvents Cancel As New Button

    Public Sub New()
        Text = "Contraseña"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 110)
        Usuario.SetBounds(10, 10, 240, 20)
        Usuario.ReadOnly = True
        Pass.SetBounds(10, 40, 240, 20)
        Pass.PasswordChar = "*"c
        Accept.SetBounds(90, 75, 75, 25)
        Accept.Text = "Aceptar"
        Cancel.SetBounds(175, 75, 75, 25)
        Cancel.Text = "Cancelar"
        ' Cancel closes the dialog by its DialogResult alone, while Accept has none, so the dialog
        ' stays open until Accept_Click sets DialogResult to OK.
        Cancel.DialogResult = DialogResult.Cancel
        Controls.AddRange(New Control() {Usuario, Pass, Accept, Cancel})
        AcceptButton = Accept
        CancelButton = Cancel
    End Sub

    ''' <summary>
    ''' bUsuariOk is reset on every load, so a prompt that is cancelled or closed leaves it False
    ''' even after an earlier successful check.
    ''' </summary>
    Private Sub SisLogin_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        bUsuariOk = False
        Usuario.Text = CodUser
        Pass.Text = ""
        Pass.Select()
    End Sub

    Private Sub Accept_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Accept.Click
        ' The row comes from tblUsuarios of the active company (Company.Id). A missing user shows
        ' GRL02, and ESTATUS 9 is refused with MSG97 before any password comparison. A wrong
        ' password shows GRL01, clears the field and keeps the dialog open for another try.
        Dim db As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        Dim table As DataTable = db.Rows("SELECT ESTATUS, PASS1_USU FROM tblUsuarios WHERE COD_USU=@p0", CodUser)
        ' When CodUser has no row, row stays Nothing and Rows(0) is never read.
        Dim row As DataRow = If(table.Rows.Count > 0, table.Rows(0), Nothing)
        Dim caption As String = ReadIni("MENSAJE", "MSG07", Application.StartupPath)
        If row Is Nothing Then
            MessageBox.Show(ReadIni("MENSAJE", "GRL02", Application.StartupPath), caption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        ElseIf Convert.ToInt32(row("ESTATUS")) = 9 Then
            MessageBox.Show(ReadIni("MENSAJE", "MSG97", Application.StartupPath), caption, MessageBoxButtons.OK)
        ElseIf New PSRegistros.clsRegistros().Desencriptar(row("PASS1_USU")) = Pass.Text Then
            bUsuariOk = True
            ' Setting DialogResult on a modal form closes it, so the caller sees OK only on a
            ' matching password.
            DialogResult = DialogResult.OK
        Else
            MessageBox.Show(ReadIni("MENSAJE", "GRL01", Application.StartupPath), caption, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Pass.Text = ""
            Pass.Select()
        End If
    End Sub
End Class

' Maintains the visit-report table (tblRepVisitas), where each row pairs a code with a
' description, through a form with one code box and one description box. A toolbar, or the
' matching function keys, clears, searches, saves, deletes, shows help or closes, and every action
' goes through one dispatcher. Each database routine builds its own Pacific.DataBase from the
' startup path and the company held by MainVentaRuta, opens a connection, checks for the code and
' then runs string-built SQL. Every value is first passed through SqlText. Saving or deleting ends
' by clearing the form.
Imports System.Data.Common
Public Class ReporteVisitas
    Private Sub ReporteVisitas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' KeyPreview lets the form's KeyDown and KeyPress handlers see keys before the focused
        ' control does, so the function keys and Enter-to-Tab work from any field.
        Me.KeyPreview = True
        Cursor.Current = Cursors.AppStarting
        Iniciar()
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns the form to a blank entry state; it runs on load, on New, and at the end of every
    ''' save or delete.
    ''' </summary>
    Private Sub Iniciar()
        Code.Clear()
        Description.Clear()
        Code.Focus()
    End Sub
    Private Sub FunctionsBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim oCurrent As ToolStripItem = e.ClickedItem
        ' Dispatch is by item Name, and the KeyDown handler reuses these branches by building
        ' event args around the same items, so a renamed toolbar item breaks both the click and
        ' its key.
        Select Case oCurrent.Name
            Case "FunctionNew"
                Iniciar()
            Case "FunctionDelete"
                ' Delete and Update do nothing while the code box is empty.
                If Code.Text.Length = 0 Then Exit Sub
                Delete()
            Case "FunctionSearch"
                Dim Value As String
                ' The search form gets the same startup path, company id and connection string
                ' that the database calls here use; the PrincipalField read back from it is looked
                ' up with VerDatos.
                Dim oSearch As New Pacific.SearchReporteVisitas(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
                oSearch.Show()
                Value = oSearch.PrincipalField
                VerDatos(Value)
            Case "FunctionUpdate"
                If Code.Text.Length = 0 Then Exit Sub
                Grabar()
            Case "FunctionHelp"
                VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select
    End Sub
    Private Sub VerAyuda()
        'Show Manual
        Dim AyudaArc As String
        AyudaArc = Application.StartupPath & "\Ayuda\" & "PS_VRLManual.pdf"
        Process.Start(AyudaArc)
    End Sub
    Private Sub ReporteVisitas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim HelpEvent As New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionHelp)
        Dim NewEvent As New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionNew)
        Dim DeleteEvent As New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionDelete)
        Dim SearchEvent As New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionSearch)
        Dim UpdateEvent As New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionUpdate)
        Dim EscapeEvent As New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionEscape)
        Select Case e.KeyCode
            Case Keys.F2
                FunctionsBar_ItemClicked(FunctionsBar, NewEvent)
            Case Keys.F3
                FunctionsBar_ItemClicked(FunctionsBar, DeleteEvent)
            Case Keys.F6
                FunctionsBar_ItemClicked(FunctionsBar, SearchEvent)
            Case Keys.F10
                ' F10 saves and then runs New, so the form is cleared even when the code is empty
                ' and nothing was saved.
                FunctionsBar_ItemClicked(FunctionsBar, UpdateEvent)
                FunctionsBar_ItemClicked(FunctionsBar, NewEvent)
            Case Keys.F1
                FunctionsBar_ItemClicked(FunctionsBar, HelpEvent)
            Case Keys.Escape
                FunctionsBar_ItemClicked(FunctionsBar, EscapeEvent)
        End Select
    End Sub
    Private Sub ReporteVisitas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' An apostrophe keystroke is rejected with a beep, and Enter is turned into Tab so it
        ' moves focus to the next control.
        If e.KeyChar = Chr(39) Then
            Beep()
            e.Handled = True
        Else
            If e.KeyChar = Convert.ToChar(Keys.Enter) Then
                SendKeys.Send("{Tab}")
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub ReporteVisitas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Doubles every single quote so a value stays inside a SQL string literal, for example O'Hara
    ''' becomes O''Hara; every query in this form wraps user text with it.
    ''' </summary>
    Private Function SqlText(ByVal Value As String) As String
        Return Replace(Value, "'", "''")
    End Function
    ''' <summary>
    ''' Fills both boxes from the row whose COD_REP matches; when no row matches, the boxes keep
    ''' whatever was typed, so a new code can be entered.
    ''' </summary>
    Private Sub VerDatos(ByVal Codigo As String)
        Dim oDatBase As New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim oConnection As DbConnection = oDatBase.CreateDBConnection()
        oConnection.Open()
        Dim ReadTipo As DbDataReader = oDatBase.ExecuteReader("SELECT COD_REP, DES_REP FROM tblRepVisitas WHERE COD_REP='" & SqlText(Codigo) & "';", oConnection)
        If ReadTipo.HasRows Then
            ReadTipo.Read()
            Code.Text = CStr(ReadTipo("COD_REP"))
            Description.Text = CStr(ReadTipo("DES_REP"))
        End If
        ReadTipo.Close()
        oConnection.Close()
    End Sub
    Private Sub Code_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Code.KeyPress
        Select Case Asc(e.KeyChar)
            Case Keys.Enter
                VerDatos(Code.Text)
        End Select
    End Sub
    Private Sub Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Code.Leave
        ' Leaving the code box with text in it looks the code up, so tabbing out fills in the
        ' description of an existing record.
        If Code.Text.Length <> 0 Then VerDatos(Code.Text)
    End Sub
    ''' <summary>
    ''' When the code already exists, the user confirms with the INI message MSG01 and the row is
    ''' updated only on Yes. A new code is inserted without asking, and the form is cleared in every
    ''' case, even after No.
    ''' </summary>
    Private Sub Grabar()
        Dim oDatBase As New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim oConnection As DbConnection = Nothing
        oConnection = oDatBase.CreateDBConnection()
        oConnection.Open()
        Dim ReadTipo As DbDataReader = oDatBase.ExecuteReader("SELECT COD_REP FROM tblRepVisitas WHERE COD_REP='" & SqlText(Code.Text) & "';", oConnection)
        If ReadTipo.HasRows Then
            ReadTipo.Read()
            If MessageBox.Show(Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG01", Application.StartupPath), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ReadTipo.Close()
                oDatBase.ExecuteCommand("UPDATE tblRepVisitas SET COD_REP='" & SqlText(Code.Text) & "',DES_REP='" & SqlText(Description.Text) & "' WHERE COD_REP='" & SqlText(Code.Text) & "';")
            End If
        Else
            ReadTipo.Close()
            oDatBase.ExecuteCommand("INSERT INTO tblRepVisitas (COD_REP,DES_REP) VALUES ('" & SqlText(Code.Text) & "','" & SqlText(Description.Text) & "');")
        End If
        ReadTipo.Close()
        oConnection.Close()
        Iniciar()
    End Sub
    ''' <summary>
    ''' A row is deleted only if the code exists and the user answers Yes to INI message MSG02,
    ''' captioned with MSG07; the form is cleared either way.
    ''' </summary>
    Private Sub Delete()
        Dim oDatBase As New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim oConnection As DbConnection = oDatBase.CreateDBConnection()
        oConnection.Open()
        Dim ReadTipo As DbDataReader = oDatBase.ExecuteReader("SELECT COD_REP FROM tblRepVisitas WHERE COD_REP='" & SqlText(Code.Text) & "';", oConnection)
        If ReadTipo.HasRows Then
            ReadTipo.Read()
            If MessageBox.Show(Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG02", Application.StartupPath), Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ReadTipo.Close()
                oDatBase.ExecuteCommand("DELETE FROM tblRepVisitas WHERE COD_REP='" & SqlText(Code.Text) & "';")
            End If
        Else
            ReadTipo.Close()
            oConnection.Close()
        End If
        ReadTipo.Close()
        oConnection.Close()
        Iniciar()
    End Sub
End Class

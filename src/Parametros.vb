''' <summary>
''' Lets the user edit parameters through ControlParametro, which is filled on load and saved by
''' UpdateList. Saving is blocked while any row in tblLiquidaciones has EN_RUTA other than 3.
''' Toolbar clicks and the F10, F1 and Escape keys all go through one handler that picks the action
''' by item name.
''' </summary>
Public Class Parametros

    Private Sub Parametros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ControlParametro.FillList(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        Dim connection As System.Data.Common.DbConnection
        Dim data As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        connection = data.CreateDBConnection
        connection.Open()
        Dim drDataReader As System.Data.Common.DbDataReader
        ' Only whether any row comes back matters: a single row with EN_RUTA other than 3 is
        ' enough to block changes.
        drDataReader = data.ExecuteReader("SELECT FOL_LIQ FROM tblLiquidaciones WHERE EN_RUTA<>3", connection)
        If drDataReader.HasRows = True Then
            MessageBox.Show("No se pueden realizar cambios, ya que hay liquidaciones abiertas", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The key handler checks this Enabled flag itself, because F10 calls the click handler
            ' directly rather than through the toolbar.
            FunctionsBar.Items("FunctionUpdate").Enabled = False
        End If
        connection.Close()
    End Sub

    Private Sub FunctionsBar_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim ClickedSubMenu As ToolStripItem
        ClickedSubMenu = e.ClickedItem
        Select Case ClickedSubMenu.Name
            Case "FunctionUpdate"
                ' Runs only from the toolbar or from F10, and only when loading found no open row.
                Me.ControlParametro.UpdateList()

            Case "FunctionHelp"
                VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select
    End Sub

    Private Sub VerAyuda()
        Dim RutaAyuda As String = Application.StartupPath & "\Ayuda\PS_VRLManual.pdf"
        ' The manual is looked up relative to the executable's folder, so it must sit in an Ayuda
        ' subfolder beside it.
        Process.Start(RutaAyuda)
    End Sub

    Private Sub Parametros_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Builds click arguments from the toolbar items so each key reuses the same dispatch by
        ' Name as a mouse click.
        Dim FunctionHelp As New ToolStripItemClickedEventArgs(Me.FunctionHelp)
        Dim FunctionUpdate As New ToolStripItemClickedEventArgs(Me.FunctionUpdate)
        Dim FunctionEscape As New ToolStripItemClickedEventArgs(Me.FunctionEscape)

        Select Case e.KeyCode
            Case Keys.F10
                If Me.FunctionUpdate.Enabled Then FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionUpdate)
            Case Keys.F1
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionHelp)
            Case Keys.Escape
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionEscape)
        End Select
    End Sub

    Private Sub Parametros_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub
End Class

''' <summary>
''' Hosts a load-registration control and drives it from toolbar buttons and function keys, passing
''' the startup path, user code, company id and company connection on each refill. Key presses build
''' click arguments for toolbar items and call the click handler directly, so keys and buttons share
''' one dispatch by item name. Search first refills the control, shows a search window, then loads a
''' liquidation from its PrincipalField. Closing asks for confirmation first.
''' </summary>
Public Class RegistraCarga
    Private Sub RegistraCarga_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ControlRegistraCarga.FillControl(Application.StartupPath, CodUser, Company.Id, Company.CompaniesDBConnection)
    End Sub
    Private Sub FunctionsBar_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Select Case e.ClickedItem.Name
            Case "FunctionNew"
                ' New and Search reset the control with the same fill used on load, discarding
                ' whatever was being edited.
                ControlRegistraCarga.FillControl(Application.StartupPath, CodUser, Company.Id, Company.CompaniesDBConnection)
            Case "FunctionSearch"
                ControlRegistraCarga.FillControl(Application.StartupPath, CodUser, Company.Id, Company.CompaniesDBConnection)
                Dim SD As New Pacific.SearchDocumentoLiquidaciones(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
                SD.Show()
                ' LoadLiquidacion receives whatever the search window holds in PrincipalField when
                ' this line runs.
                ControlRegistraCarga.LoadLiquidacion(SD.PrincipalField)
            Case "FunctionSearchArticulos"
                ControlRegistraCarga.SearchArticulos()
            Case "FunctionUpdate"
                ' The control is refilled only when UpdateLiquidacion returns True; otherwise the
                ' entered data stays on screen.
                If ControlRegistraCarga.UpdateLiquidacion = True Then
                    ControlRegistraCarga.FillControl(Application.StartupPath, CodUser, Company.Id, Company.CompaniesDBConnection)
                End If
            Case "FunctionHelp"
                VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select
    End Sub
    Private Sub VerAyuda()
        ' The path is built from the executable's folder, so the Ayuda folder must sit beside it.
        Dim AyudaUsuario As String = Application.StartupPath & "\Ayuda\PS_VRLManual.pdf"
        Process.Start(AyudaUsuario)
    End Sub
    Private Sub RegistraCarga_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Each argument wraps a toolbar item so that its Name selects the matching case in
        ' FunctionsBar_ItemClicked.
        Dim TSHelp As New ToolStripItemClickedEventArgs(FunctionHelp)
        Dim TSNew As New ToolStripItemClickedEventArgs(FunctionNew)
        Dim TSDelete As New ToolStripItemClickedEventArgs(FunctionDelete)
        Dim TSSearch As New ToolStripItemClickedEventArgs(FunctionSearch)
        Dim TSSearchClientes As New ToolStripItemClickedEventArgs(FunctionSearchClientes)
        Dim TSSearchArticulos As New ToolStripItemClickedEventArgs(FunctionSearchArticulos)
        Dim TSUpdate As New ToolStripItemClickedEventArgs(FunctionUpdate)
        Dim TSEscape As New ToolStripItemClickedEventArgs(FunctionEscape)
        Select Case e.KeyCode
            Case Is = Keys.F2 : FunctionsBar_ItemClicked(FunctionsBar, TSNew)
            Case Is = Keys.F3 : FunctionsBar_ItemClicked(FunctionsBar, TSDelete)
            Case Is = Keys.F4 : FunctionsBar_ItemClicked(FunctionsBar, TSSearch)
            Case Is = Keys.F6 : FunctionsBar_ItemClicked(FunctionsBar, TSSearchClientes)
            Case Is = Keys.F7 : FunctionsBar_ItemClicked(FunctionsBar, TSSearchArticulos)
            Case Is = Keys.F10 : FunctionsBar_ItemClicked(FunctionsBar, TSUpdate)
            Case Is = Keys.F1 : FunctionsBar_ItemClicked(FunctionsBar, TSHelp)
            Case Is = Keys.Escape : FunctionsBar_ItemClicked(FunctionsBar, TSEscape)
            ' Delete bypasses the toolbar and goes straight to the control's DeleteRows.
            Case Is = Keys.Delete
                ControlRegistraCarga.DeleteRows()
        End Select
    End Sub
    Private Sub RegistraCarga_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only Yes lets the close proceed; any other answer sets Cancel. Escape reaches this
        ' prompt too, through Close.
        If MessageBox.Show("¿Deseas salir?", "Registro de carga", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub
End Class

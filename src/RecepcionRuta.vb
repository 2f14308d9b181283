''' <summary>
''' Receives a route load through ControlRecepcionCarga, filled for the current user and company on
''' load and again on New or Search. Function keys and toolbar clicks share one handler that chooses
''' the action by item name. F10 confirms the reception and then refills the control. Closing the
''' form, including through Escape, always asks for confirmation first.
''' </summary>
Public Class RecepcionRuta

    Private Sub RecepcionRuta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets the form see key presses before the focused child control does, so the function
        ' keys work wherever focus is.
        Me.KeyPreview = True
        Me.ControlRecepcionCarga.FillControl(Application.StartupPath, CodUser, Company.Id, Company.CompaniesDBConnection)
    End Sub

    Private Sub RecepcionRuta_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Dim FunctionHelp As New ToolStripItemClickedEventArgs(Me.FunctionHelp)
        Dim FunctionNew As New ToolStripItemClickedEventArgs(Me.FunctionNew)
        Dim FunctionSearch As New ToolStripItemClickedEventArgs(Me.FunctionSearch)
        Dim FunctionUpdate As New ToolStripItemClickedEventArgs(Me.FunctionUpdate)
        Dim FunctionEscape As New ToolStripItemClickedEventArgs(Me.FunctionEscape)

        Select Case e.KeyCode
            Case Keys.F2
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionNew)
            Case Keys.F4
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionSearch)
            Case Keys.F10
                ' F10 confirms and then runs New, so the control is refilled after confirming; a
                ' toolbar Update click only confirms.
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionUpdate)
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionNew)
            Case Keys.F1
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionHelp)
            Case Keys.Escape
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionEscape)
        End Select
    End Sub

    Private Sub RecepcionRuta_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Close calls from Escape also raise this event, so they go through the same prompt.
        Dim SalirPaquetes As DialogResult = MessageBox.Show("¿Deseas salir?", "Recepción de Ruta", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If SalirPaquetes = Windows.Forms.DialogResult.Yes Then
            Me.Dispose()
        Else
            ' Answering No cancels the close, and the form stays open with its data unchanged.
            e.Cancel = True
        End If
    End Sub

    Private Sub FunctionsBar_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim ClickedSubMenu As ToolStripItem
        ClickedSubMenu = e.ClickedItem
        Select Case ClickedSubMenu.Name
            Case "FunctionNew"
                Me.ControlRecepcionCarga.FillControl(Application.StartupPath, CodUser, Company.Id, Company.CompaniesDBConnection)
            Case "FunctionSearch"
                ' Refills the control before a document is loaded into it from the search form.
                Me.ControlRecepcionCarga.FillControl(Application.StartupPath, CodUser, Company.Id, Company.CompaniesDBConnection)
                Dim FormSearch As New Pacific.SearchDocumentoLiquidaciones(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
                FormSearch.Show()
                ' Loads the document identified by the search form's PrincipalField into the
                ' control.
                Me.ControlRecepcionCarga.LoadLiquidacion(FormSearch.PrincipalField)
            Case "FunctionUpdate"
                Me.ControlRecepcionCarga.ConfirmarRecepcion()
            Case "FunctionHelp"
                VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select
    End Sub

    Private Sub VerAyuda()
        ' The help path is built from the startup folder, the same way as in the parameters form.
        Dim RutaAyuda As String = Application.StartupPath & "\Ayuda\PS_VRLManual.pdf"
        Process.Start(RutaAyuda)
    End Sub
End Class

''' <summary>
''' A truck-loading form that hands all of its data work to the embedded ControlCargaCamion control,
''' starting it from the application folder, the current user code, and the company id and
''' connection kept on MainVentaRuta. Toolbar clicks are routed by item name through one dispatcher.
''' Function keys build click arguments for the same toolbar items and feed that same dispatcher.
''' Every close path, including Escape, goes through a confirmation prompt.
''' </summary>
Public Class CargaCamiones

    Private Sub CargaCamiones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading calls the same FillControl used by the New, Search and Update cases, so a fresh
        ' form and a cleared screen start from the same state.
        Me.ControlCargaCamion.FillControl(Application.StartupPath, MainVentaRuta.CodUser, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
    End Sub

    Private Sub FunctionsBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim oItem As ToolStripItem
        oItem = e.ClickedItem

        ' The dispatch depends on the Name of each toolbar item matching these strings exactly; an
        ' item with any other name does nothing.
        Select Case oItem.Name
            Case "FunctionNew" ' Borrar Pantalla
                Me.ControlCargaCamion.FillControl(Application.StartupPath, MainVentaRuta.CodUser, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)

            Case "FunctionDelete"
                Me.ControlCargaCamion.DeleteLiquidacion()

            Case "FunctionSearch"
                ' Clears the control before opening the non-modal search window, then passes the
                ' window's PrincipalField to LoadLiquidacion.
                Me.ControlCargaCamion.FillControl(Application.StartupPath, MainVentaRuta.CodUser, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
                Dim oBuscarLiquidaciones As New Pacific.SearchDocumentoLiquidaciones(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
                oBuscarLiquidaciones.Show()
                Me.ControlCargaCamion.LoadLiquidacion(oBuscarLiquidaciones.PrincipalField)

            Case "FunctionSearchClientes"
                Me.ControlCargaCamion.SearchClientes()

            Case "FunctionSearchArticulos"
                Me.ControlCargaCamion.SearchArticulos()

            Case "FunctionUpdate"
                ' The control is refilled only when UpdateSalidaRuta returns True, so the entered
                ' data stays on screen after a False result.
                If Me.ControlCargaCamion.UpdateSalidaRuta() Then
                    Me.ControlCargaCamion.FillControl(Application.StartupPath, MainVentaRuta.CodUser, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
                End If

            Case "FunctionHelp" ' Ayuda
                VerAyuda()


            Case "FunctionEscape" 'Salir
                Me.Close()

        End Select
    End Sub


    Private Sub VerAyuda()
        ' The manual path is relative to the executable's folder, and Process.Start opens it with
        ' whatever program the shell associates with PDF files.
        Dim rutaAyuda As String = Application.StartupPath + "\Ayuda\PS_VRLManual.pdf"
        Process.Start(rutaAyuda)
    End Sub
    Private Sub CargaCamiones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        'Boton Ayuda
        Dim funcionAyuda As New ToolStripItemClickedEventArgs(FunctionHelp)
        ' These arguments wrap the real toolbar items, so a key press follows exactly the same
        ' path as a click on that item.
        Dim funcionNuevo As New ToolStripItemClickedEventArgs(FunctionNew)
        Dim funcionEliminar As New ToolStripItemClickedEventArgs(FunctionDelete)
        Dim funcionBuscar As New ToolStripItemClickedEventArgs(FunctionSearch)
        Dim funcionBuscarClientes As New ToolStripItemClickedEventArgs(FunctionSearchClientes)
        Dim funcionBuscarArticulos As New ToolStripItemClickedEventArgs(FunctionSearchArticulos)
        Dim funcionGuardar As New ToolStripItemClickedEventArgs(FunctionUpdate)
        Dim funcionSalir As New ToolStripItemClickedEventArgs(FunctionEscape)

        ' Keys without a case here, such as F5, F8 or F9, fall through with no action.
        Select Case e.KeyCode
            Case Keys.F2 'Boton Nuevo
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionNuevo)

            Case Keys.F3 'Boton Eliminar
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionEliminar)

            Case Keys.F4    'Boton Buscar Liquidacion
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionBuscar)

            Case Keys.F6    'Boton Buscar Clientes
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionBuscarClientes)

            Case Keys.F7    'Boton Buscar Articulos
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionBuscarArticulos)

            Case Keys.F10
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionGuardar)

            Case Keys.F1
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionAyuda)

            Case Keys.Escape
                Call FunctionsBar_ItemClicked(FunctionsBar, funcionSalir)

        End Select
    End Sub

    Private Sub CargaCamiones_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim message = MessageBox.Show("¿Deseas salir?", "Carga de camión", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question)

        ' Yes disposes the form; any other answer sets Cancel so the form stays open.
        If message = DialogResult.Yes Then
            Me.Dispose()
        Else
            e.Cancel = True
        End If

    End Sub

End Class

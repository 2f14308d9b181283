''' <summary>
''' Main window of the route sales and settlement program, where each menu or toolbar item opens its
''' option as a modal dialog. Most options open directly, but the cut, cash count, truck loading and
''' route movement options first ask for a password through clsFormsAutorizaciones, and settlement
''' asks for a cash register. The form name and option name are passed so the check applies to that
''' option. On load, RecorrerControles receives the menu strip. On closing, the user's status row is
''' reset and the company id is written to the ini file before the process exits.
''' </summary>
Public Class MainMenu
    Private Sub AbrirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpe.Click
        EnterpriseLogin.ShowDialog()
    End Sub
    Private Sub MainMenu_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a Yes answer continues shutdown. Any other answer sets e.Cancel, which keeps the
        ' window open and skips the database and ini writes.
        If MessageBox.Show("¿Deseas salir?", "Venta en Ruta", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim db As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
            ' Sets ESTATUS to 0 for the current user. Single quotes in CodUser are doubled, so a
            ' code such as O'Brien becomes O''Brien and stays inside the SQL string literal.
            db.ExecuteCommand("UPDATE tblUsuarios SET ESTATUS=0 WHERE COD_USU='" & Replace(CodUser, "'", "''") & "';")
            ' Stores the active company id under section VARIOS, key EMPRESA, in the startup
            ' folder.
            WriteIni("VARIOS", "EMPRESA", Company.Id, Application.StartupPath)
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExi.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Runs after FormClosing has allowed the close.
    ''' </summary>
    Private Sub MainMenu_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' For Mono: close Entrada and the forms it owns first, or their finalizers fail after End.
        Application.Exit()
        End
    End Sub
    Private Sub MainMenu_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Venta en Ruta y Liquidaciones v. " & Application.ProductVersion.Substring(0, 3)
        RecorrerControles(Me.MenuStrip1)
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub mnuConRut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConRut.Click
        Rutas.ShowDialog()
    End Sub

    Private Sub mnuConVeh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConVeh.Click
        Vehiculos.ShowDialog()
    End Sub

    Private Sub mnuConVen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConVen.Click
        Vendedores.ShowDialog()
    End Sub

    Private Sub mnuLiqCor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLiqCor.Click
        ' The dependence flag is true only when Company.ConexionDependencia is non-empty. It is
        ' passed to the password check together with the option name "mnuLiqCor".
        Dim blnDependence As Boolean = False
        Dim aAutorizaciones As PS_FormasVB.clsFormsAutorizaciones = New PS_FormasVB.clsFormsAutorizaciones
        Dim corte As Cortes

        If Company.ConexionDependencia.Length > 0 Then blnDependence = True
        aAutorizaciones.MostrarPasswordEntrada(Company.ConnectionString, blnDependence, PS_FormasVB.PSProyectos.Liquidaciones, "mnuLiqCor")

        ' On success, sUsuReg takes the logged-in user before Cortes opens. A new Cortes is built
        ' each time, so bArqueo 0 starts from a fresh form. This handler is the only one that
        ' reports a denied authorization.
        If (aAutorizaciones.AutorizacionExitosa = True) Then
            sUsuReg = CodUser
            corte = New Cortes
            corte.bArqueo = 0
            corte.ShowDialog()
        Else
            MessageBox.Show(aAutorizaciones.UsuarioAutoriza & " no tiene permisos para entrar a esta opción", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

    End Sub

    Private Sub mnuConPar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConPar.Click
        Parametros.ShowDialog()
    End Sub

    Private Sub mnuConRep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConRep.Click
        ReporteVisitas.ShowDialog()
    End Sub

    Private Sub mnuAlmCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlmCam.Click
        Dim blnDependence As Boolean = False
        Dim aAutorizaciones As PS_FormasVB.clsFormsAutorizaciones = New PS_FormasVB.clsFormsAutorizaciones

        If Company.ConexionDependencia.Length > 0 Then blnDependence = True
        aAutorizaciones.MostrarPasswordEntrada(Company.ConnectionString, blnDependence, PS_FormasVB.PSProyectos.Liquidaciones, "mnuAlmCam")

        ' A failed authorization does nothing here and shows no message.
        If (aAutorizaciones.AutorizacionExitosa = True) Then CargaCamiones.ShowDialog()
    End Sub

    Private Sub mnuLiqLiq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLiqLiq.Click
        Dim blnDependence As Boolean = False : Dim aAutorizaciones As PS_FormasVB.clsFormsAutorizaciones = New PS_FormasVB.clsFormsAutorizaciones
        If Company.ConexionDependencia.Length > 0 Then blnDependence = True

        ' Prompts for a cash register of type LIQUIDACION_ENTREGA instead of a plain password.
        aAutorizaciones.MostrarCajaPuntoDeVenta(Application.StartupPath, Company.ConnectionString, Company.ProviderDB, blnDependence, Company.Id, PS_FormasVB.PSProyectos.Liquidaciones, PS_FormasVB.PSTiposDeCaja.LIQUIDACION_ENTREGA, "mnuLiqLiq")

        If (aAutorizaciones.AutorizacionExitosa = True) Then
            ' The cashier and register code go into shared variables before LiquidarRuta opens, so
            ' they already hold this authorization's values while that dialog runs.
            CodigoCajero = aAutorizaciones.Cajero
            CodCaja = aAutorizaciones.CodigoCaja
            LiquidarRuta.ShowDialog()
        End If
    End Sub

    Private Sub mnuAlmRec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAlmRec.Click
        RecepcionRuta.ShowDialog()
    End Sub

    Private Sub mnuLiqCon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLiqCon.Click
        ConsultaDeLiquidaciones.ShowDialog()
    End Sub

    Private Sub RegistroDeMovimientosEnRutaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLiqRegMov.Click
        Dim blnDependence As Boolean = False
        Dim aAutorizaciones As PS_FormasVB.clsFormsAutorizaciones = New PS_FormasVB.clsFormsAutorizaciones

        If Company.ConexionDependencia.Length > 0 Then blnDependence = True
        aAutorizaciones.MostrarPasswordEntrada(Company.ConnectionString, blnDependence, PS_FormasVB.PSProyectos.Liquidaciones, "mnuLiqRegMov")

        If (aAutorizaciones.AutorizacionExitosa = True) Then
            RegistraMovimientos.ShowDialog()
        End If
    End Sub

    Private Sub mnuLiqSal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLiqSal.Click
        RegistraCarga.ShowDialog()
    End Sub
    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Dispatches on the toolbar item's Name, so renaming an item in the designer silently
        ' disables its case.
        Select Case e.ClickedItem.Name
            Case "RegistroCarga"
                RegistraCarga.ShowDialog()
            Case "Liquidacion"
                ' Calls the menu handler directly, so the toolbar button goes through the same
                ' cash register authorization as the menu.
                Me.mnuLiqLiq_Click(Liquidacion, EventArgs.Empty)
            Case "Calculadora"
                Process.Start("calc.exe")
            ' Left empty because the Ayuda item already opens the manual through Ayuda_Click.
            ' Handling it here too would open the manual twice.
            Case "Ayuda"
            Case "Salir"
                Me.Close()
        End Select
    End Sub

    Private Sub mnuUsuarios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSisUsuarios.Click
        Usuarios.ShowDialog()
    End Sub
    Private Sub mnuSisMnu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSisMnu.Click
        Menus.ShowDialog()
    End Sub
    Private Sub Ayuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ayuda.Click
        Dim url As String = Application.StartupPath & "\Ayuda\PS_VRLManual.pdf"
        ' Process.Start opens the PDF with the shell's associated program. It throws if the file
        ' is missing under Ayuda.
        Process.Start(url)
    End Sub
    ''' <summary>
    ''' Enables or disables a named menu item, or hides it for the current user, and looks only at
    ''' top-level items and their direct drop-down children. When ocultar is True and userMenu
    ''' differs from CodUser, nothing changes.
    ''' </summary>
    Private Sub Evento_CheckMenu(ByVal sender As Object, ByVal nameMenu As String, ByVal enabledMenu As Boolean, ByVal ocultar As Boolean, ByVal userMenu As String)
        If ocultar = False Then
            For Each itemMenu As ToolStripMenuItem In Me.MenuStrip1.Items
                If nameMenu = itemMenu.Name Then
                    Me.MenuStrip1.Items(nameMenu).Enabled = enabledMenu
                    Me.MenuStrip1.Items(nameMenu).Visible = True
                    ' This Exit For leaves the outer loop because the match is a top-level item.
                    Exit For
                End If
                If itemMenu.DropDownItems.Count > 0 Then
                    Dim cont As Int16 = 0
                    For cont = 0 To itemMenu.DropDownItems.Count - 1
                        If itemMenu.DropDownItems(cont).Name = nameMenu Then
                            itemMenu.DropDownItems(cont).Enabled = enabledMenu
                            itemMenu.DropDownItems(cont).Visible = True
                            ' This Exit For leaves only the inner loop, so the remaining top-level
                            ' menus are still scanned.
                            Exit For
                        End If
                    Next
                End If
            Next
        Else
            ' Hiding applies only when the rule's user matches the logged-in user. The item ends
            ' up both disabled and invisible.
            If userMenu = CodUser Then
                For Each itemMenu As ToolStripMenuItem In Me.MenuStrip1.Items
                    If nameMenu = itemMenu.Name Then
                        Me.MenuStrip1.Items(nameMenu).Enabled = False
                        Me.MenuStrip1.Items(nameMenu).Visible = False
                        Exit For
                    End If
                    If itemMenu.DropDownItems.Count > 0 Then
                        Dim cont As Int16 = 0
                        For cont = 0 To itemMenu.DropDownItems.Count - 1
                            If itemMenu.DropDownItems(cont).Name = nameMenu Then
                                itemMenu.DropDownItems(cont).Enabled = False
                                itemMenu.DropDownItems(cont).Visible = False
                                Exit For
                            End If
                        Next
                    End If
                Next
            End If
        End If
    End Sub

    Private Sub mnuLiqArq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLiqArq.Click
        Dim blnDependence As Boolean = False
        Dim aAutorizaciones As PS_FormasVB.clsFormsAutorizaciones = New PS_FormasVB.clsFormsAutorizaciones
        Dim corte As Cortes

        If Company.ConexionDependencia.Length > 0 Then blnDependence = True
        aAutorizaciones.MostrarPasswordEntrada(Company.ConnectionString, blnDependence, PS_FormasVB.PSProyectos.Liquidaciones, "mnuLiqArq")

        If (aAutorizaciones.AutorizacionExitosa = True) Then
            sUsuReg = CodUser
            corte = New Cortes
            ' Same flow as the cut option, but bArqueo 1 opens Cortes for a cash count. A denied
            ' authorization closes silently.
            corte.bArqueo = 1
            corte.ShowDialog()
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Opens the same manual as the Ayuda toolbar button.
        Dim url As String = Application.StartupPath & "\Ayuda\PS_VRLManual.pdf"
        Process.Start(url)
    End Sub
End Class

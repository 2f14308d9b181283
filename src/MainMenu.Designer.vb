<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenu
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainMenu))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpe = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileExi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiq = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiqSal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiqLiq = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiqCor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiqArq = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiqCon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLiqRegMov = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAlm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAlmCam = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAlmRec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCon = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConVeh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConRut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConVen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConRep = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuConPar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSisUsuarios = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSisMnu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.RegistroCarga = New System.Windows.Forms.ToolStripButton()
        Me.Liquidacion = New System.Windows.Forms.ToolStripButton()
        Me.Calculadora = New System.Windows.Forms.ToolStripButton()
        Me.Ayuda = New System.Windows.Forms.ToolStripButton()
        Me.Salir = New System.Windows.Forms.ToolStripButton()
        Me.StatusMainMenu = New System.Windows.Forms.StatusStrip()
        Me.StatusEnterpriseName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusDate = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusCodeUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusNameUser = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusMainMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuLiq, Me.mnuAlm, Me.mnuCon, Me.mnuSis, Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(896, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpe, Me.mnuFileExi})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(58, 20)
        Me.mnuFile.Text = "&Archivo"
        '
        'mnuFileOpe
        '
        Me.mnuFileOpe.Name = "mnuFileOpe"
        Me.mnuFileOpe.Size = New System.Drawing.Size(153, 22)
        Me.mnuFileOpe.Text = "&Abrir Empresa"
        '
        'mnuFileExi
        '
        Me.mnuFileExi.Name = "mnuFileExi"
        Me.mnuFileExi.Size = New System.Drawing.Size(153, 22)
        Me.mnuFileExi.Text = "&Salir"
        '
        'mnuLiq
        '
        Me.mnuLiq.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLiqSal, Me.mnuLiqLiq, Me.mnuLiqCor, Me.mnuLiqArq, Me.mnuLiqCon, Me.mnuLiqRegMov})
        Me.mnuLiq.Name = "mnuLiq"
        Me.mnuLiq.Size = New System.Drawing.Size(97, 20)
        Me.mnuLiq.Text = "&Liquidaciones"
        '
        'mnuLiqSal
        '
        Me.mnuLiqSal.Name = "mnuLiqSal"
        Me.mnuLiqSal.Size = New System.Drawing.Size(256, 22)
        Me.mnuLiqSal.Text = "Registro de Carga"
        '
        'mnuLiqLiq
        '
        Me.mnuLiqLiq.Name = "mnuLiqLiq"
        Me.mnuLiqLiq.Size = New System.Drawing.Size(256, 22)
        Me.mnuLiqLiq.Text = "Liquidación"
        '
        'mnuLiqCor
        '
        Me.mnuLiqCor.Name = "mnuLiqCor"
        Me.mnuLiqCor.Size = New System.Drawing.Size(256, 22)
        Me.mnuLiqCor.Text = "Corte de Caja"
        '
        'mnuLiqArq
        '
        Me.mnuLiqArq.Name = "mnuLiqArq"
        Me.mnuLiqArq.Size = New System.Drawing.Size(256, 22)
        Me.mnuLiqArq.Text = "Arqueo de Caja"
        Me.mnuLiqArq.Visible = False
        '
        'mnuLiqCon
        '
        Me.mnuLiqCon.Name = "mnuLiqCon"
        Me.mnuLiqCon.Size = New System.Drawing.Size(256, 22)
        Me.mnuLiqCon.Text = "Consultas"
        '
        'mnuLiqRegMov
        '
        Me.mnuLiqRegMov.Name = "mnuLiqRegMov"
        Me.mnuLiqRegMov.Size = New System.Drawing.Size(256, 22)
        Me.mnuLiqRegMov.Text = "Registro de Movimientos en Ruta"
        '
        'mnuAlm
        '
        Me.mnuAlm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAlmCam, Me.mnuAlmRec})
        Me.mnuAlm.Name = "mnuAlm"
        Me.mnuAlm.Size = New System.Drawing.Size(67, 20)
        Me.mnuAlm.Text = "Al&macén"
        '
        'mnuAlmCam
        '
        Me.mnuAlmCam.Name = "mnuAlmCam"
        Me.mnuAlmCam.Size = New System.Drawing.Size(179, 22)
        Me.mnuAlmCam.Text = "Carga de Camión"
        '
        'mnuAlmRec
        '
        Me.mnuAlmRec.Name = "mnuAlmRec"
        Me.mnuAlmRec.Size = New System.Drawing.Size(179, 22)
        Me.mnuAlmRec.Text = "Recepción de Ruta"
        '
        'mnuCon
        '
        Me.mnuCon.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuConVeh, Me.mnuConRut, Me.mnuConVen, Me.mnuConRep, Me.mnuConPar})
        Me.mnuCon.Name = "mnuCon"
        Me.mnuCon.Size = New System.Drawing.Size(88, 20)
        Me.mnuCon.Text = "&Personalizar"
        '
        'mnuConVeh
        '
        Me.mnuConVeh.Name = "mnuConVeh"
        Me.mnuConVeh.Size = New System.Drawing.Size(175, 22)
        Me.mnuConVeh.Text = "Vehículos"
        '
        'mnuConRut
        '
        Me.mnuConRut.Name = "mnuConRut"
        Me.mnuConRut.Size = New System.Drawing.Size(175, 22)
        Me.mnuConRut.Text = "Rutas"
        '
        'mnuConVen
        '
        Me.mnuConVen.Name = "mnuConVen"
        Me.mnuConVen.Size = New System.Drawing.Size(175, 22)
        Me.mnuConVen.Text = "Vendedores"
        '
        'mnuConRep
        '
        Me.mnuConRep.Name = "mnuConRep"
        Me.mnuConRep.Size = New System.Drawing.Size(175, 22)
        Me.mnuConRep.Text = "Reporte de Visitas"
        '
        'mnuConPar
        '
        Me.mnuConPar.Name = "mnuConPar"
        Me.mnuConPar.Size = New System.Drawing.Size(175, 22)
        Me.mnuConPar.Text = "Parámetros"
        '
        'mnuSis
        '
        Me.mnuSis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSisUsuarios, Me.mnuSisMnu})
        Me.mnuSis.Name = "mnuSis"
        Me.mnuSis.Size = New System.Drawing.Size(65, 20)
        Me.mnuSis.Text = "&Sistema"
        '
        'mnuSisUsuarios
        '
        Me.mnuSisUsuarios.Name = "mnuSisUsuarios"
        Me.mnuSisUsuarios.Size = New System.Drawing.Size(125, 22)
        Me.mnuSisUsuarios.Text = "Usuarios"
        '
        'mnuSisMnu
        '
        Me.mnuSisMnu.Enabled = False
        Me.mnuSisMnu.Name = "mnuSisMnu"
        Me.mnuSisMnu.Size = New System.Drawing.Size(125, 22)
        Me.mnuSisMnu.Text = "Menús"
        Me.mnuSisMnu.Visible = False
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(26, 20)
        Me.ToolStripMenuItem1.Text = "?"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistroCarga, Me.Liquidacion, Me.Calculadora, Me.Ayuda, Me.Salir})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(896, 37)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'RegistroCarga
        '
        Me.RegistroCarga.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.RegistroCarga.Image = My.Resources.Resources.ImportaOpcion32
        Me.RegistroCarga.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.RegistroCarga.Name = "RegistroCarga"
        Me.RegistroCarga.Size = New System.Drawing.Size(34, 34)
        Me.RegistroCarga.Text = "ToolStripButton1"
        Me.RegistroCarga.ToolTipText = "Registro de Carga"
        '
        'Liquidacion
        '
        Me.Liquidacion.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Liquidacion.Image = My.Resources.Resources.TransCuenta32
        Me.Liquidacion.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Liquidacion.Name = "Liquidacion"
        Me.Liquidacion.Size = New System.Drawing.Size(34, 34)
        Me.Liquidacion.Text = "ToolStripButton1"
        Me.Liquidacion.ToolTipText = "Liquidación Ruta"
        '
        'Calculadora
        '
        Me.Calculadora.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Calculadora.Image = My.Resources.Resources.Calculadora
        Me.Calculadora.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Calculadora.Name = "Calculadora"
        Me.Calculadora.Size = New System.Drawing.Size(34, 34)
        Me.Calculadora.Text = "ToolStripButton1"
        Me.Calculadora.ToolTipText = "Calculadora"
        '
        'Ayuda
        '
        Me.Ayuda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Ayuda.Image = My.Resources.Resources.Ayuda32
        Me.Ayuda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Ayuda.Name = "Ayuda"
        Me.Ayuda.Size = New System.Drawing.Size(34, 34)
        Me.Ayuda.Text = "ToolStripButton1"
        Me.Ayuda.ToolTipText = "Ayuda"
        '
        'Salir
        '
        Me.Salir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Salir.Image = My.Resources.Resources.Salir321
        Me.Salir.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Salir.Name = "Salir"
        Me.Salir.Size = New System.Drawing.Size(34, 34)
        Me.Salir.Text = "ToolStripButton1"
        Me.Salir.ToolTipText = "Salir"
        '
        'StatusMainMenu
        '
        Me.StatusMainMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusEnterpriseName, Me.StatusDate, Me.StatusTime, Me.StatusCodeUser, Me.StatusNameUser})
        Me.StatusMainMenu.Location = New System.Drawing.Point(0, 555)
        Me.StatusMainMenu.Name = "StatusMainMenu"
        Me.StatusMainMenu.Size = New System.Drawing.Size(896, 22)
        Me.StatusMainMenu.TabIndex = 2
        Me.StatusMainMenu.Text = "StatusStrip1"
        '
        'StatusEnterpriseName
        '
        Me.StatusEnterpriseName.Name = "StatusEnterpriseName"
        Me.StatusEnterpriseName.Size = New System.Drawing.Size(196, 17)
        Me.StatusEnterpriseName.Spring = True
        Me.StatusEnterpriseName.Text = "Nombre de la empresa"
        '
        'StatusDate
        '
        Me.StatusDate.Name = "StatusDate"
        Me.StatusDate.Size = New System.Drawing.Size(196, 17)
        Me.StatusDate.Spring = True
        Me.StatusDate.Text = "Fecha"
        '
        'StatusTime
        '
        Me.StatusTime.Name = "StatusTime"
        Me.StatusTime.Size = New System.Drawing.Size(196, 17)
        Me.StatusTime.Spring = True
        Me.StatusTime.Text = "Hora"
        '
        'StatusCodeUser
        '
        Me.StatusCodeUser.Name = "StatusCodeUser"
        Me.StatusCodeUser.Size = New System.Drawing.Size(196, 17)
        Me.StatusCodeUser.Spring = True
        Me.StatusCodeUser.Text = "Usuario"
        '
        'StatusNameUser
        '
        Me.StatusNameUser.Name = "StatusNameUser"
        Me.StatusNameUser.Size = New System.Drawing.Size(94, 17)
        Me.StatusNameUser.Text = "Nombre Usuario"
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gainsboro
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(896, 577)
        Me.Controls.Add(Me.StatusMainMenu)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Venta en Ruta y Liquidaciones v."
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusMainMenu.ResumeLayout(False)
        Me.StatusMainMenu.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExi As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlmCam As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAlmRec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLiq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLiqSal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLiqLiq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLiqCor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuLiqCon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConVen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConVeh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConRut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConRep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuConPar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuLiqRegMov As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents RegistroCarga As System.Windows.Forms.ToolStripButton
    Friend WithEvents Liquidacion As System.Windows.Forms.ToolStripButton
    Friend WithEvents Calculadora As System.Windows.Forms.ToolStripButton
    Friend WithEvents Ayuda As System.Windows.Forms.ToolStripButton
    Friend WithEvents Salir As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSisUsuarios As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSisMnu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusMainMenu As System.Windows.Forms.StatusStrip
    Friend WithEvents StatusEnterpriseName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusDate As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusCodeUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusNameUser As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuLiqArq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistraCarga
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistraCarga))
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip()
        Me.FunctionNew = New System.Windows.Forms.ToolStripButton()
        Me.FunctionDelete = New System.Windows.Forms.ToolStripButton()
        Me.FunctionSearch = New System.Windows.Forms.ToolStripButton()
        Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton()
        Me.FunctionSearchClientes = New System.Windows.Forms.ToolStripButton()
        Me.FunctionSearchArticulos = New System.Windows.Forms.ToolStripButton()
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton()
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton()
        Me.ControlRegistraCarga = New VentaRuta.Controles.ControlRegistraCarga()
        Me.FunctionsBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionNew, Me.FunctionDelete, Me.FunctionSearch, Me.FunctionUpdate, Me.FunctionSearchClientes, Me.FunctionSearchArticulos, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(278, 447)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(434, 60)
        Me.FunctionsBar.TabIndex = 3
        Me.FunctionsBar.Text = "ToolStrip1"
        '
        'FunctionNew
        '
        Me.FunctionNew.AutoSize = False
        Me.FunctionNew.Image = My.Resources.Resources.Nuevo32
        Me.FunctionNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionNew.Name = "FunctionNew"
        Me.FunctionNew.Size = New System.Drawing.Size(50, 57)
        Me.FunctionNew.Text = "F2"
        Me.FunctionNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionNew.ToolTipText = "Nuevo"
        '
        'FunctionDelete
        '
        Me.FunctionDelete.AutoSize = False
        Me.FunctionDelete.Image = My.Resources.Resources.Eliminar32
        Me.FunctionDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionDelete.Name = "FunctionDelete"
        Me.FunctionDelete.Size = New System.Drawing.Size(50, 57)
        Me.FunctionDelete.Text = "F3"
        Me.FunctionDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionDelete.ToolTipText = "Eliminar"
        Me.FunctionDelete.Visible = False
        '
        'FunctionSearch
        '
        Me.FunctionSearch.AutoSize = False
        Me.FunctionSearch.Image = My.Resources.Resources.Archivo32
        Me.FunctionSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionSearch.Name = "FunctionSearch"
        Me.FunctionSearch.Size = New System.Drawing.Size(50, 57)
        Me.FunctionSearch.Text = "F4"
        Me.FunctionSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionSearch.ToolTipText = "Buscar Liquidación"
        '
        'FunctionUpdate
        '
        Me.FunctionUpdate.AutoSize = False
        Me.FunctionUpdate.Image = My.Resources.Resources.Guardar32
        Me.FunctionUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionUpdate.Name = "FunctionUpdate"
        Me.FunctionUpdate.Size = New System.Drawing.Size(50, 57)
        Me.FunctionUpdate.Text = "F10"
        Me.FunctionUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionUpdate.ToolTipText = "Grabar"
        '
        'FunctionSearchClientes
        '
        Me.FunctionSearchClientes.AutoSize = False
        Me.FunctionSearchClientes.Image = My.Resources.Resources.Clientes32
        Me.FunctionSearchClientes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionSearchClientes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionSearchClientes.Name = "FunctionSearchClientes"
        Me.FunctionSearchClientes.Size = New System.Drawing.Size(50, 57)
        Me.FunctionSearchClientes.Text = "F6"
        Me.FunctionSearchClientes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionSearchClientes.ToolTipText = "Buscar Cliente"
        Me.FunctionSearchClientes.Visible = False
        '
        'FunctionSearchArticulos
        '
        Me.FunctionSearchArticulos.AutoSize = False
        Me.FunctionSearchArticulos.Image = My.Resources.Resources.CodBarras32
        Me.FunctionSearchArticulos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionSearchArticulos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionSearchArticulos.Name = "FunctionSearchArticulos"
        Me.FunctionSearchArticulos.Size = New System.Drawing.Size(50, 57)
        Me.FunctionSearchArticulos.Text = "F7"
        Me.FunctionSearchArticulos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionSearchArticulos.ToolTipText = "Buscar Artículo"
        '
        'FunctionHelp
        '
        Me.FunctionHelp.AutoSize = False
        Me.FunctionHelp.Image = My.Resources.Resources.Ayuda32
        Me.FunctionHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionHelp.Name = "FunctionHelp"
        Me.FunctionHelp.Size = New System.Drawing.Size(50, 57)
        Me.FunctionHelp.Text = "F1"
        Me.FunctionHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionHelp.ToolTipText = "Ayuda"
        '
        'FunctionEscape
        '
        Me.FunctionEscape.AutoSize = False
        Me.FunctionEscape.Image = My.Resources.Resources.Salir32
        Me.FunctionEscape.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionEscape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionEscape.Name = "FunctionEscape"
        Me.FunctionEscape.Size = New System.Drawing.Size(50, 57)
        Me.FunctionEscape.Text = "Esc"
        Me.FunctionEscape.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionEscape.ToolTipText = "Salir"
        '
        'ControlRegistraCarga
        '
        Me.ControlRegistraCarga.Location = New System.Drawing.Point(-1, 1)
        Me.ControlRegistraCarga.Name = "ControlRegistraCarga"
        Me.ControlRegistraCarga.Size = New System.Drawing.Size(867, 452)
        Me.ControlRegistraCarga.TabIndex = 0
        '
        'RegistraCarga
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(891, 515)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Controls.Add(Me.ControlRegistraCarga)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegistraCarga"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "REGISTRO DE CARGA"
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ControlRegistraCarga As Controles.ControlRegistraCarga
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionSearchClientes As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionSearchArticulos As System.Windows.Forms.ToolStripButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReporteVisitas
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReporteVisitas))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Description = New System.Windows.Forms.TextBox()
        Me.Code = New System.Windows.Forms.TextBox()
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip()
        Me.FunctionNew = New System.Windows.Forms.ToolStripButton()
        Me.FunctionDelete = New System.Windows.Forms.ToolStripButton()
        Me.FunctionSearch = New System.Windows.Forms.ToolStripButton()
        Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton()
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton()
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1.SuspendLayout()
        Me.FunctionsBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Description)
        Me.GroupBox1.Controls.Add(Me.Code)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 19)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(448, 133)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descripción"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Código "
        '
        'Description
        '
        Me.Description.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Description.Location = New System.Drawing.Point(12, 91)
        Me.Description.Margin = New System.Windows.Forms.Padding(4)
        Me.Description.MaxLength = 30
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(427, 26)
        Me.Description.TabIndex = 1
        '
        'Code
        '
        Me.Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Code.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code.Location = New System.Drawing.Point(95, 20)
        Me.Code.Margin = New System.Windows.Forms.Padding(4)
        Me.Code.MaxLength = 4
        Me.Code.Name = "Code"
        Me.Code.Size = New System.Drawing.Size(83, 26)
        Me.Code.TabIndex = 0
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionNew, Me.FunctionDelete, Me.FunctionSearch, Me.FunctionUpdate, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(68, 176)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(303, 60)
        Me.FunctionsBar.TabIndex = 2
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
        '
        'FunctionSearch
        '
        Me.FunctionSearch.AutoSize = False
        Me.FunctionSearch.Image = My.Resources.Resources.Buscar32x32
        Me.FunctionSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionSearch.Name = "FunctionSearch"
        Me.FunctionSearch.Size = New System.Drawing.Size(50, 57)
        Me.FunctionSearch.Text = "F6"
        Me.FunctionSearch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionSearch.ToolTipText = "Buscar"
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
        Me.FunctionEscape.Image = My.Resources.Resources.Salir321
        Me.FunctionEscape.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionEscape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionEscape.Name = "FunctionEscape"
        Me.FunctionEscape.Size = New System.Drawing.Size(50, 57)
        Me.FunctionEscape.Text = "Esc"
        Me.FunctionEscape.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionEscape.ToolTipText = "Salir"
        '
        'ReporteVisitas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(476, 278)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReporteVisitas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "REPORTE DE VISITAS"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Description As System.Windows.Forms.TextBox
    Friend WithEvents Code As System.Windows.Forms.TextBox
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
End Class

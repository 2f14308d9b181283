<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Menus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Menus))
        Me.Ocultar = New System.Windows.Forms.CheckBox()
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip()
        Me.Usuarios = New System.Windows.Forms.ComboBox()
        Me.Menues = New System.Windows.Forms.TreeView()
        Me.FunctionDelete = New System.Windows.Forms.ToolStripButton()
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton()
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FunctionsBar.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Ocultar
        '
        Me.Ocultar.AutoSize = True
        Me.Ocultar.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ocultar.Location = New System.Drawing.Point(14, 459)
        Me.Ocultar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Ocultar.Name = "Ocultar"
        Me.Ocultar.Size = New System.Drawing.Size(79, 23)
        Me.Ocultar.TabIndex = 8
        Me.Ocultar.Text = "Ocultar"
        Me.Ocultar.UseVisualStyleBackColor = True
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionDelete, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.FunctionsBar.Location = New System.Drawing.Point(415, 1)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(51, 182)
        Me.FunctionsBar.TabIndex = 9
        Me.FunctionsBar.Text = "ToolStrip1"
        '
        'Usuarios
        '
        Me.Usuarios.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Usuarios.FormattingEnabled = True
        Me.Usuarios.Location = New System.Drawing.Point(54, 22)
        Me.Usuarios.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Usuarios.Name = "Usuarios"
        Me.Usuarios.Size = New System.Drawing.Size(341, 27)
        Me.Usuarios.TabIndex = 6
        '
        'Menues
        '
        Me.Menues.CheckBoxes = True
        Me.Menues.Location = New System.Drawing.Point(14, 58)
        Me.Menues.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Menues.Name = "Menues"
        Me.Menues.Size = New System.Drawing.Size(381, 394)
        Me.Menues.TabIndex = 5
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
        'pictureBox1
        '
        Me.pictureBox1.Image = CType(resources.GetObject("pictureBox1.Image"), System.Drawing.Image)
        Me.pictureBox1.Location = New System.Drawing.Point(14, 20)
        Me.pictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(33, 28)
        Me.pictureBox1.TabIndex = 7
        Me.pictureBox1.TabStop = False
        '
        'Menus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(465, 490)
        Me.Controls.Add(Me.Ocultar)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Controls.Add(Me.pictureBox1)
        Me.Controls.Add(Me.Usuarios)
        Me.Controls.Add(Me.Menues)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Menus"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DEFINICIÓN DE MENÚS"
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Ocultar As System.Windows.Forms.CheckBox
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents Usuarios As System.Windows.Forms.ComboBox
    Private WithEvents Menues As System.Windows.Forms.TreeView
End Class

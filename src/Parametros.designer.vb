<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Parametros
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Parametros))
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip()
        Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton()
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton()
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton()
        Me.ControlParametro = New Controles.ControlParametros()
        Me.FunctionsBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionUpdate, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(244, 643)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(138, 60)
        Me.FunctionsBar.TabIndex = 4
        Me.FunctionsBar.Text = "ToolStrip1"
        '
        'FunctionUpdate
        '
        Me.FunctionUpdate.AutoSize = False
        Me.FunctionUpdate.Image = My.Resources.Resources.Guardar32
        Me.FunctionUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionUpdate.Name = "FunctionUpdate"
        Me.FunctionUpdate.Size = New System.Drawing.Size(45, 57)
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
        Me.FunctionHelp.Size = New System.Drawing.Size(45, 57)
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
        Me.FunctionEscape.Size = New System.Drawing.Size(45, 57)
        Me.FunctionEscape.Text = "Esc"
        Me.FunctionEscape.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionEscape.ToolTipText = "Salir"
        '
        'ControlParametro
        '
        Me.ControlParametro.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ControlParametro.Location = New System.Drawing.Point(18, 4)
        Me.ControlParametro.Margin = New System.Windows.Forms.Padding(4)
        Me.ControlParametro.Name = "ControlParametro"
        Me.ControlParametro.Size = New System.Drawing.Size(629, 635)
        Me.ControlParametro.TabIndex = 5
        '
        'Parametros
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(660, 706)
        Me.Controls.Add(Me.ControlParametro)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Parametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PARÁMETROS"
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents ControlParametro As Controles.ControlParametros
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RecepcionRuta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RecepcionRuta))
        Me.ControlRecepcionCarga = New Controles.ControlRecepcionCarga()
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip()
        Me.FunctionNew = New System.Windows.Forms.ToolStripButton()
        Me.FunctionSearch = New System.Windows.Forms.ToolStripButton()
        Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton()
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton()
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton()
        Me.FunctionsBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'ControlRecepcionCarga
        '
        Me.ControlRecepcionCarga.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ControlRecepcionCarga.Location = New System.Drawing.Point(-4, -6)
        Me.ControlRecepcionCarga.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ControlRecepcionCarga.Name = "ControlRecepcionCarga"
        Me.ControlRecepcionCarga.Size = New System.Drawing.Size(993, 510)
        Me.ControlRecepcionCarga.TabIndex = 0
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionNew, Me.FunctionSearch, Me.FunctionUpdate, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(313, 507)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(253, 60)
        Me.FunctionsBar.TabIndex = 5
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
        Me.FunctionNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.FunctionNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionNew.ToolTipText = "Nuevo"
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
        'RecepcionRuta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(867, 573)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Controls.Add(Me.ControlRecepcionCarga)
        Me.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RecepcionRuta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RECEPCIÓN DE RUTA"
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ControlRecepcionCarga As Controles.ControlRecepcionCarga
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton

End Class

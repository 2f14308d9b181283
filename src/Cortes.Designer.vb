<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Cortes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Cortes))
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip
        Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Reporte = New System.Windows.Forms.CheckBox
        Me.GroypBox3 = New System.Windows.Forms.GroupBox
        Me.Resumida = New System.Windows.Forms.RadioButton
        Me.Detallada = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Final = New System.Windows.Forms.RadioButton
        Me.Parcial = New System.Windows.Forms.RadioButton
        Me.Virtual = New System.Windows.Forms.RadioButton
        Me.Turno = New System.Windows.Forms.Label
        Me.Fecha = New System.Windows.Forms.DateTimePicker
        Me.Folio = New System.Windows.Forms.TextBox
        Me.Cajas = New Axdlf_Controles.AxComboLista
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.FunctionsBar.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroypBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Cajas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionUpdate, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(369, 0)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(46, 351)
        Me.FunctionsBar.TabIndex = 3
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
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Reporte)
        Me.GroupBox1.Controls.Add(Me.GroypBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.Turno)
        Me.GroupBox1.Controls.Add(Me.Fecha)
        Me.GroupBox1.Controls.Add(Me.Folio)
        Me.GroupBox1.Controls.Add(Me.Cajas)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(352, 330)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Reporte
        '
        Me.Reporte.AutoSize = True
        Me.Reporte.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Reporte.Location = New System.Drawing.Point(160, 295)
        Me.Reporte.Margin = New System.Windows.Forms.Padding(4)
        Me.Reporte.Name = "Reporte"
        Me.Reporte.Size = New System.Drawing.Size(134, 19)
        Me.Reporte.TabIndex = 8
        Me.Reporte.Text = "Consulta de Cortes"
        Me.Reporte.UseVisualStyleBackColor = True
        Me.Reporte.Visible = False
        '
        'GroypBox3
        '
        Me.GroypBox3.Controls.Add(Me.Resumida)
        Me.GroypBox3.Controls.Add(Me.Detallada)
        Me.GroypBox3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroypBox3.Location = New System.Drawing.Point(12, 221)
        Me.GroypBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroypBox3.Name = "GroypBox3"
        Me.GroypBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroypBox3.Size = New System.Drawing.Size(321, 66)
        Me.GroypBox3.TabIndex = 9
        Me.GroypBox3.TabStop = False
        Me.GroypBox3.Text = "Impresión"
        Me.GroypBox3.Visible = False
        '
        'Resumida
        '
        Me.Resumida.AutoSize = True
        Me.Resumida.Checked = True
        Me.Resumida.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Resumida.Location = New System.Drawing.Point(202, 27)
        Me.Resumida.Margin = New System.Windows.Forms.Padding(4)
        Me.Resumida.Name = "Resumida"
        Me.Resumida.Size = New System.Drawing.Size(87, 22)
        Me.Resumida.TabIndex = 7
        Me.Resumida.TabStop = True
        Me.Resumida.Text = "Resumida"
        Me.Resumida.UseVisualStyleBackColor = True
        '
        'Detallada
        '
        Me.Detallada.AutoSize = True
        Me.Detallada.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Detallada.Location = New System.Drawing.Point(55, 27)
        Me.Detallada.Margin = New System.Windows.Forms.Padding(4)
        Me.Detallada.Name = "Detallada"
        Me.Detallada.Size = New System.Drawing.Size(85, 22)
        Me.Detallada.TabIndex = 6
        Me.Detallada.Text = "Detallada"
        Me.Detallada.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Final)
        Me.GroupBox2.Controls.Add(Me.Parcial)
        Me.GroupBox2.Controls.Add(Me.Virtual)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 136)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(321, 76)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo de Corte  "
        '
        'Final
        '
        Me.Final.AutoSize = True
        Me.Final.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Final.Location = New System.Drawing.Point(239, 29)
        Me.Final.Margin = New System.Windows.Forms.Padding(4)
        Me.Final.Name = "Final"
        Me.Final.Size = New System.Drawing.Size(56, 22)
        Me.Final.TabIndex = 5
        Me.Final.TabStop = True
        Me.Final.Text = "Final"
        Me.Final.UseVisualStyleBackColor = True
        '
        'Parcial
        '
        Me.Parcial.AutoSize = True
        Me.Parcial.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Parcial.Location = New System.Drawing.Point(135, 29)
        Me.Parcial.Margin = New System.Windows.Forms.Padding(4)
        Me.Parcial.Name = "Parcial"
        Me.Parcial.Size = New System.Drawing.Size(67, 22)
        Me.Parcial.TabIndex = 4
        Me.Parcial.TabStop = True
        Me.Parcial.Text = "Parcial"
        Me.Parcial.UseVisualStyleBackColor = True
        '
        'Virtual
        '
        Me.Virtual.AutoSize = True
        Me.Virtual.Checked = True
        Me.Virtual.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Virtual.Location = New System.Drawing.Point(28, 29)
        Me.Virtual.Margin = New System.Windows.Forms.Padding(4)
        Me.Virtual.Name = "Virtual"
        Me.Virtual.Size = New System.Drawing.Size(68, 22)
        Me.Virtual.TabIndex = 3
        Me.Virtual.TabStop = True
        Me.Virtual.Text = "Virtual"
        Me.Virtual.UseVisualStyleBackColor = True
        '
        'Turno
        '
        Me.Turno.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Turno.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Turno.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.Turno.Location = New System.Drawing.Point(272, 44)
        Me.Turno.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Turno.Name = "Turno"
        Me.Turno.Size = New System.Drawing.Size(44, 32)
        Me.Turno.TabIndex = 7
        Me.Turno.Text = "1"
        Me.Turno.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Fecha
        '
        Me.Fecha.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Fecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Fecha.Location = New System.Drawing.Point(67, 92)
        Me.Fecha.Margin = New System.Windows.Forms.Padding(4)
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Size = New System.Drawing.Size(108, 26)
        Me.Fecha.TabIndex = 2
        Me.Fecha.Value = New Date(1999, 5, 22, 0, 0, 0, 0)
        '
        'Folio
        '
        Me.Folio.Enabled = False
        Me.Folio.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Folio.Location = New System.Drawing.Point(67, 58)
        Me.Folio.Margin = New System.Windows.Forms.Padding(4)
        Me.Folio.MaxLength = 10
        Me.Folio.Name = "Folio"
        Me.Folio.Size = New System.Drawing.Size(180, 26)
        Me.Folio.TabIndex = 1
        '
        'Cajas
        '
        Me.Cajas.Enabled = True
        Me.Cajas.Location = New System.Drawing.Point(67, 20)
        Me.Cajas.Margin = New System.Windows.Forms.Padding(4)
        Me.Cajas.Name = "Cajas"
        Me.Cajas.OcxState = CType(resources.GetObject("Cajas.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Cajas.Size = New System.Drawing.Size(136, 21)
        Me.Cajas.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(269, 23)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Turno "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 95)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 18)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Fecha "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 58)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Folio "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Caja "
        '
        'Cortes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(415, 351)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Cortes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CORTES"
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroypBox3.ResumeLayout(False)
        Me.GroypBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Cajas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Cajas As Axdlf_Controles.AxComboLista
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Turno As System.Windows.Forms.Label
    Friend WithEvents Fecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Folio As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroypBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Resumida As System.Windows.Forms.RadioButton
    Friend WithEvents Detallada As System.Windows.Forms.RadioButton
    Friend WithEvents Final As System.Windows.Forms.RadioButton
    Friend WithEvents Parcial As System.Windows.Forms.RadioButton
    Friend WithEvents Virtual As System.Windows.Forms.RadioButton
    Friend WithEvents Reporte As System.Windows.Forms.CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConsultaDeLiquidaciones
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ConsultaDeLiquidaciones))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.FolioLiquidacion = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Vehiculos = New System.Windows.Forms.ComboBox
        Me.Vendedores = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.FechaFinal = New System.Windows.Forms.DateTimePicker
        Me.FechaInicial = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Rutas = New System.Windows.Forms.TreeView
        Me.Tipo = New System.Windows.Forms.GroupBox
        Me.TipoResumido = New System.Windows.Forms.RadioButton
        Me.TipoDetallado = New System.Windows.Forms.RadioButton
        Me.TipoGlobal = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RelacionCargas = New System.Windows.Forms.RadioButton
        Me.AuxiliarVendedores = New System.Windows.Forms.RadioButton
        Me.RelacionVisitas = New System.Windows.Forms.RadioButton
        Me.Liquidaciones = New System.Windows.Forms.RadioButton
        Me.VentasPorRuta = New System.Windows.Forms.RadioButton
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip
        Me.FunctionPreview = New System.Windows.Forms.ToolStripButton
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Tipo.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FunctionsBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.FolioLiquidacion)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Vehiculos)
        Me.GroupBox1.Controls.Add(Me.Vendedores)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Rutas)
        Me.GroupBox1.Controls.Add(Me.Tipo)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 11)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(497, 490)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(263, 156)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(138, 18)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Folios de Liquidación"
        '
        'FolioLiquidacion
        '
        Me.FolioLiquidacion.FormattingEnabled = True
        Me.FolioLiquidacion.Location = New System.Drawing.Point(267, 181)
        Me.FolioLiquidacion.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FolioLiquidacion.Name = "FolioLiquidacion"
        Me.FolioLiquidacion.Size = New System.Drawing.Size(192, 26)
        Me.FolioLiquidacion.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(263, 91)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 18)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Vehículo "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(263, 24)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 18)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Vendedor "
        '
        'Vehiculos
        '
        Me.Vehiculos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Vehiculos.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vehiculos.FormattingEnabled = True
        Me.Vehiculos.Location = New System.Drawing.Point(267, 117)
        Me.Vehiculos.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Vehiculos.Name = "Vehiculos"
        Me.Vehiculos.Size = New System.Drawing.Size(189, 23)
        Me.Vehiculos.TabIndex = 5
        '
        'Vendedores
        '
        Me.Vendedores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Vendedores.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vendedores.FormattingEnabled = True
        Me.Vendedores.Location = New System.Drawing.Point(267, 48)
        Me.Vendedores.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Vendedores.Name = "Vendedores"
        Me.Vendedores.Size = New System.Drawing.Size(189, 23)
        Me.Vendedores.TabIndex = 4
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.FechaFinal)
        Me.GroupBox4.Controls.Add(Me.FechaInicial)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(267, 227)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox4.Size = New System.Drawing.Size(202, 104)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Fecha "
        '
        'FechaFinal
        '
        Me.FechaFinal.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaFinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaFinal.Location = New System.Drawing.Point(66, 65)
        Me.FechaFinal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FechaFinal.Name = "FechaFinal"
        Me.FechaFinal.Size = New System.Drawing.Size(123, 26)
        Me.FechaFinal.TabIndex = 3
        '
        'FechaInicial
        '
        Me.FechaInicial.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FechaInicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.FechaInicial.Location = New System.Drawing.Point(66, 27)
        Me.FechaInicial.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.FechaInicial.Name = "FechaInicial"
        Me.FechaInicial.Size = New System.Drawing.Size(123, 26)
        Me.FechaInicial.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 68)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Al "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Del"
        '
        'Rutas
        '
        Me.Rutas.CheckBoxes = True
        Me.Rutas.Location = New System.Drawing.Point(13, 227)
        Me.Rutas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Rutas.Name = "Rutas"
        Me.Rutas.Size = New System.Drawing.Size(228, 247)
        Me.Rutas.TabIndex = 2
        '
        'Tipo
        '
        Me.Tipo.Controls.Add(Me.TipoResumido)
        Me.Tipo.Controls.Add(Me.TipoDetallado)
        Me.Tipo.Controls.Add(Me.TipoGlobal)
        Me.Tipo.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tipo.Location = New System.Drawing.Point(267, 339)
        Me.Tipo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tipo.Name = "Tipo"
        Me.Tipo.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Tipo.Size = New System.Drawing.Size(202, 135)
        Me.Tipo.TabIndex = 1
        Me.Tipo.TabStop = False
        Me.Tipo.Text = "Tipo "
        '
        'TipoResumido
        '
        Me.TipoResumido.AutoSize = True
        Me.TipoResumido.Location = New System.Drawing.Point(8, 63)
        Me.TipoResumido.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TipoResumido.Name = "TipoResumido"
        Me.TipoResumido.Size = New System.Drawing.Size(91, 23)
        Me.TipoResumido.TabIndex = 2
        Me.TipoResumido.Text = "Resumido"
        Me.TipoResumido.UseVisualStyleBackColor = True
        '
        'TipoDetallado
        '
        Me.TipoDetallado.AutoSize = True
        Me.TipoDetallado.Checked = True
        Me.TipoDetallado.Location = New System.Drawing.Point(8, 29)
        Me.TipoDetallado.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TipoDetallado.Name = "TipoDetallado"
        Me.TipoDetallado.Size = New System.Drawing.Size(90, 23)
        Me.TipoDetallado.TabIndex = 1
        Me.TipoDetallado.TabStop = True
        Me.TipoDetallado.Text = "Detallado"
        Me.TipoDetallado.UseVisualStyleBackColor = True
        '
        'TipoGlobal
        '
        Me.TipoGlobal.AutoSize = True
        Me.TipoGlobal.Location = New System.Drawing.Point(8, 99)
        Me.TipoGlobal.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TipoGlobal.Name = "TipoGlobal"
        Me.TipoGlobal.Size = New System.Drawing.Size(69, 23)
        Me.TipoGlobal.TabIndex = 0
        Me.TipoGlobal.Text = "Global"
        Me.TipoGlobal.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RelacionCargas)
        Me.GroupBox2.Controls.Add(Me.AuxiliarVendedores)
        Me.GroupBox2.Controls.Add(Me.RelacionVisitas)
        Me.GroupBox2.Controls.Add(Me.Liquidaciones)
        Me.GroupBox2.Controls.Add(Me.VentasPorRuta)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(13, 22)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(228, 197)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'RelacionCargas
        '
        Me.RelacionCargas.AutoSize = True
        Me.RelacionCargas.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelacionCargas.Location = New System.Drawing.Point(8, 127)
        Me.RelacionCargas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RelacionCargas.Name = "RelacionCargas"
        Me.RelacionCargas.Size = New System.Drawing.Size(141, 22)
        Me.RelacionCargas.TabIndex = 4
        Me.RelacionCargas.Text = "Relación de Cargas"
        Me.RelacionCargas.UseVisualStyleBackColor = True
        '
        'AuxiliarVendedores
        '
        Me.AuxiliarVendedores.AutoSize = True
        Me.AuxiliarVendedores.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AuxiliarVendedores.Location = New System.Drawing.Point(11, 162)
        Me.AuxiliarVendedores.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.AuxiliarVendedores.Name = "AuxiliarVendedores"
        Me.AuxiliarVendedores.Size = New System.Drawing.Size(172, 22)
        Me.AuxiliarVendedores.TabIndex = 3
        Me.AuxiliarVendedores.Text = "Auxiliar de Vendedores"
        Me.AuxiliarVendedores.UseVisualStyleBackColor = True
        '
        'RelacionVisitas
        '
        Me.RelacionVisitas.AutoSize = True
        Me.RelacionVisitas.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RelacionVisitas.Location = New System.Drawing.Point(8, 93)
        Me.RelacionVisitas.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.RelacionVisitas.Name = "RelacionVisitas"
        Me.RelacionVisitas.Size = New System.Drawing.Size(142, 22)
        Me.RelacionVisitas.TabIndex = 2
        Me.RelacionVisitas.Text = "Relación de Visitas"
        Me.RelacionVisitas.UseVisualStyleBackColor = True
        '
        'Liquidaciones
        '
        Me.Liquidaciones.AutoSize = True
        Me.Liquidaciones.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Liquidaciones.Location = New System.Drawing.Point(8, 58)
        Me.Liquidaciones.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Liquidaciones.Name = "Liquidaciones"
        Me.Liquidaciones.Size = New System.Drawing.Size(111, 22)
        Me.Liquidaciones.TabIndex = 1
        Me.Liquidaciones.Text = "Liquidaciones"
        Me.Liquidaciones.UseVisualStyleBackColor = True
        '
        'VentasPorRuta
        '
        Me.VentasPorRuta.AutoSize = True
        Me.VentasPorRuta.Checked = True
        Me.VentasPorRuta.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VentasPorRuta.Location = New System.Drawing.Point(8, 24)
        Me.VentasPorRuta.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.VentasPorRuta.Name = "VentasPorRuta"
        Me.VentasPorRuta.Size = New System.Drawing.Size(124, 22)
        Me.VentasPorRuta.TabIndex = 0
        Me.VentasPorRuta.TabStop = True
        Me.VentasPorRuta.Text = "Ventas por Ruta"
        Me.VentasPorRuta.UseVisualStyleBackColor = True
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.Right
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionPreview, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(514, 0)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(46, 513)
        Me.FunctionsBar.TabIndex = 4
        Me.FunctionsBar.Text = "ToolStrip1"
        '
        'FunctionPreview
        '
        Me.FunctionPreview.AutoSize = False
        Me.FunctionPreview.Image = My.Resources.Resources.Preview32
        Me.FunctionPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionPreview.Name = "FunctionPreview"
        Me.FunctionPreview.Size = New System.Drawing.Size(45, 57)
        Me.FunctionPreview.Text = "F10"
        Me.FunctionPreview.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionPreview.ToolTipText = "Grabar"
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
        'ConsultaDeLiquidaciones
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(560, 513)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConsultaDeLiquidaciones"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CONSULTA DE LIQUIDACIONES"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Tipo.ResumeLayout(False)
        Me.Tipo.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents VentasPorRuta As System.Windows.Forms.RadioButton
    Friend WithEvents AuxiliarVendedores As System.Windows.Forms.RadioButton
    Friend WithEvents RelacionVisitas As System.Windows.Forms.RadioButton
    Friend WithEvents Liquidaciones As System.Windows.Forms.RadioButton
    Friend WithEvents Tipo As System.Windows.Forms.GroupBox
    Friend WithEvents TipoResumido As System.Windows.Forms.RadioButton
    Friend WithEvents TipoDetallado As System.Windows.Forms.RadioButton
    Friend WithEvents TipoGlobal As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents FechaFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents FechaInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Rutas As System.Windows.Forms.TreeView
    Friend WithEvents Vehiculos As System.Windows.Forms.ComboBox
    Friend WithEvents Vendedores As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RelacionCargas As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FolioLiquidacion As System.Windows.Forms.ComboBox
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LiquidarRuta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LiquidarRuta))
        Me.label1 = New System.Windows.Forms.Label
        Me.Folio = New System.Windows.Forms.TextBox
        Me.Fecha = New System.Windows.Forms.DateTimePicker
        Me.ListVendedores = New System.Windows.Forms.ComboBox
        Me.ListVehiculos = New System.Windows.Forms.ComboBox
        Me.ListRutas = New System.Windows.Forms.ComboBox
        Me.label7 = New System.Windows.Forms.Label
        Me.label6 = New System.Windows.Forms.Label
        Me.label5 = New System.Windows.Forms.Label
        Me.label4 = New System.Windows.Forms.Label
        Me.label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.RecibirPago = New System.Windows.Forms.Button
        Me.SaldoAnterior = New System.Windows.Forms.Label
        Me.EsteDocumento = New System.Windows.Forms.Label
        Me.SaldoVendedor = New System.Windows.Forms.Label
        Me.MercanciaDevuelta = New System.Windows.Forms.Label
        Me.VentasCredito = New System.Windows.Forms.Label
        Me.Cobranza = New System.Windows.Forms.Label
        Me.PorLIquidar = New System.Windows.Forms.Label
        Me.Recibido = New System.Windows.Forms.Label
        Me.Faltante = New System.Windows.Forms.Label
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip
        Me.FunctionNew = New System.Windows.Forms.ToolStripButton
        Me.FunctionSearch = New System.Windows.Forms.ToolStripButton
        Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton
        Me.FunctionPrint = New System.Windows.Forms.ToolStripButton
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton
        Me.FunctionsBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(333, 13)
        Me.label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(124, 18)
        Me.label1.TabIndex = 37
        Me.label1.Text = "LIQUIDAR RUTA"
        '
        'Folio
        '
        Me.Folio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Folio.Location = New System.Drawing.Point(81, 58)
        Me.Folio.Margin = New System.Windows.Forms.Padding(4)
        Me.Folio.MaxLength = 17
        Me.Folio.Name = "Folio"
        Me.Folio.Size = New System.Drawing.Size(191, 27)
        Me.Folio.TabIndex = 36
        '
        'Fecha
        '
        Me.Fecha.Location = New System.Drawing.Point(81, 104)
        Me.Fecha.Margin = New System.Windows.Forms.Padding(4)
        Me.Fecha.Name = "Fecha"
        Me.Fecha.Size = New System.Drawing.Size(183, 27)
        Me.Fecha.TabIndex = 35
        '
        'ListVendedores
        '
        Me.ListVendedores.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListVendedores.FormattingEnabled = True
        Me.ListVendedores.Location = New System.Drawing.Point(621, 56)
        Me.ListVendedores.Margin = New System.Windows.Forms.Padding(4)
        Me.ListVendedores.Name = "ListVendedores"
        Me.ListVendedores.Size = New System.Drawing.Size(195, 27)
        Me.ListVendedores.TabIndex = 34
        '
        'ListVehiculos
        '
        Me.ListVehiculos.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListVehiculos.FormattingEnabled = True
        Me.ListVehiculos.Location = New System.Drawing.Point(621, 102)
        Me.ListVehiculos.Margin = New System.Windows.Forms.Padding(4)
        Me.ListVehiculos.Name = "ListVehiculos"
        Me.ListVehiculos.Size = New System.Drawing.Size(195, 27)
        Me.ListVehiculos.TabIndex = 33
        '
        'ListRutas
        '
        Me.ListRutas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ListRutas.FormattingEnabled = True
        Me.ListRutas.Location = New System.Drawing.Point(325, 58)
        Me.ListRutas.Margin = New System.Windows.Forms.Padding(4)
        Me.ListRutas.Name = "ListRutas"
        Me.ListRutas.Size = New System.Drawing.Size(195, 27)
        Me.ListRutas.TabIndex = 32
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.Location = New System.Drawing.Point(529, 58)
        Me.label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(63, 15)
        Me.label7.TabIndex = 31
        Me.label7.Text = "Vendedor:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(529, 105)
        Me.label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(57, 15)
        Me.label6.TabIndex = 30
        Me.label6.Text = "Vehículo:"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.Location = New System.Drawing.Point(281, 58)
        Me.label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(36, 15)
        Me.label5.TabIndex = 29
        Me.label5.Text = "Ruta:"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(24, 105)
        Me.label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(47, 15)
        Me.label4.TabIndex = 28
        Me.label4.Text = "Fecha: "
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(24, 58)
        Me.label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(37, 15)
        Me.label3.TabIndex = 27
        Me.label3.Text = "Folio:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 177)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 15)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "Saldo anterior"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(292, 177)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(99, 15)
        Me.Label8.TabIndex = 39
        Me.Label8.Text = "Este documento"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(541, 177)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 15)
        Me.Label9.TabIndex = 40
        Me.Label9.Text = "Saldo del vendedor"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(24, 254)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(134, 15)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "(-) Mercancía Devuelta"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(24, 291)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 15)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "(-) Ventas a crédito"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(24, 330)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(79, 15)
        Me.Label12.TabIndex = 43
        Me.Label12.Text = "(+) Cobranza"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(24, 387)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(76, 15)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Por Liquidar"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 428)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(56, 15)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Recibido"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(24, 468)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(52, 15)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "Faltante"
        '
        'RecibirPago
        '
        Me.RecibirPago.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RecibirPago.Location = New System.Drawing.Point(28, 577)
        Me.RecibirPago.Margin = New System.Windows.Forms.Padding(4)
        Me.RecibirPago.Name = "RecibirPago"
        Me.RecibirPago.Size = New System.Drawing.Size(183, 51)
        Me.RecibirPago.TabIndex = 47
        Me.RecibirPago.Text = "Recibir Pagos"
        Me.RecibirPago.UseVisualStyleBackColor = True
        '
        'SaldoAnterior
        '
        Me.SaldoAnterior.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaldoAnterior.Location = New System.Drawing.Point(148, 177)
        Me.SaldoAnterior.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SaldoAnterior.Name = "SaldoAnterior"
        Me.SaldoAnterior.Size = New System.Drawing.Size(116, 22)
        Me.SaldoAnterior.TabIndex = 50
        Me.SaldoAnterior.Text = "$ 999.99"
        Me.SaldoAnterior.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EsteDocumento
        '
        Me.EsteDocumento.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EsteDocumento.Location = New System.Drawing.Point(417, 177)
        Me.EsteDocumento.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.EsteDocumento.Name = "EsteDocumento"
        Me.EsteDocumento.Size = New System.Drawing.Size(116, 22)
        Me.EsteDocumento.TabIndex = 51
        Me.EsteDocumento.Text = "$ 999.99"
        Me.EsteDocumento.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'SaldoVendedor
        '
        Me.SaldoVendedor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SaldoVendedor.Location = New System.Drawing.Point(701, 177)
        Me.SaldoVendedor.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.SaldoVendedor.Name = "SaldoVendedor"
        Me.SaldoVendedor.Size = New System.Drawing.Size(116, 22)
        Me.SaldoVendedor.TabIndex = 52
        Me.SaldoVendedor.Text = "$ 999.99"
        Me.SaldoVendedor.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'MercanciaDevuelta
        '
        Me.MercanciaDevuelta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MercanciaDevuelta.Location = New System.Drawing.Point(417, 254)
        Me.MercanciaDevuelta.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.MercanciaDevuelta.Name = "MercanciaDevuelta"
        Me.MercanciaDevuelta.Size = New System.Drawing.Size(116, 22)
        Me.MercanciaDevuelta.TabIndex = 53
        Me.MercanciaDevuelta.Text = "$ 999.99"
        Me.MercanciaDevuelta.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'VentasCredito
        '
        Me.VentasCredito.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VentasCredito.Location = New System.Drawing.Point(417, 291)
        Me.VentasCredito.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.VentasCredito.Name = "VentasCredito"
        Me.VentasCredito.Size = New System.Drawing.Size(116, 22)
        Me.VentasCredito.TabIndex = 54
        Me.VentasCredito.Text = "$ 999.99"
        Me.VentasCredito.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Cobranza
        '
        Me.Cobranza.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cobranza.Location = New System.Drawing.Point(417, 330)
        Me.Cobranza.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Cobranza.Name = "Cobranza"
        Me.Cobranza.Size = New System.Drawing.Size(116, 22)
        Me.Cobranza.TabIndex = 55
        Me.Cobranza.Text = "$ 999.99"
        Me.Cobranza.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PorLIquidar
        '
        Me.PorLIquidar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PorLIquidar.Location = New System.Drawing.Point(417, 387)
        Me.PorLIquidar.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PorLIquidar.Name = "PorLIquidar"
        Me.PorLIquidar.Size = New System.Drawing.Size(116, 22)
        Me.PorLIquidar.TabIndex = 56
        Me.PorLIquidar.Text = "$ 999.99"
        Me.PorLIquidar.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Recibido
        '
        Me.Recibido.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Recibido.Location = New System.Drawing.Point(417, 428)
        Me.Recibido.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Recibido.Name = "Recibido"
        Me.Recibido.Size = New System.Drawing.Size(116, 22)
        Me.Recibido.TabIndex = 57
        Me.Recibido.Text = "$ 999.99"
        Me.Recibido.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Faltante
        '
        Me.Faltante.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Faltante.Location = New System.Drawing.Point(417, 468)
        Me.Faltante.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Faltante.Name = "Faltante"
        Me.Faltante.Size = New System.Drawing.Size(116, 22)
        Me.Faltante.TabIndex = 58
        Me.Faltante.Text = "$ 999.99"
        Me.Faltante.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionNew, Me.FunctionSearch, Me.FunctionUpdate, Me.FunctionPrint, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(277, 658)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(303, 60)
        Me.FunctionsBar.TabIndex = 59
        Me.FunctionsBar.Text = "ToolStrip1"
        '
        'FunctionNew
        '
        Me.FunctionNew.AutoSize = False
        Me.FunctionNew.BackColor = System.Drawing.Color.AliceBlue
        Me.FunctionNew.Image = My.Resources.Resources.Nuevo32
        Me.FunctionNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionNew.Name = "FunctionNew"
        Me.FunctionNew.Size = New System.Drawing.Size(50, 57)
        Me.FunctionNew.Text = "F2"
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
        Me.FunctionSearch.ToolTipText = "Buscar Liquidacion"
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
        Me.FunctionUpdate.ToolTipText = "Cerrar Liquidación"
        '
        'FunctionPrint
        '
        Me.FunctionPrint.AutoSize = False
        Me.FunctionPrint.Image = My.Resources.Resources.Imprimir32
        Me.FunctionPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionPrint.Name = "FunctionPrint"
        Me.FunctionPrint.Size = New System.Drawing.Size(50, 57)
        Me.FunctionPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionPrint.ToolTipText = "Imprimir Reporte"
        '
        'FunctionHelp
        '
        Me.FunctionHelp.AutoSize = False
        Me.FunctionHelp.Image = My.Resources.Resources.Ayuda321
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
        'LiquidarRuta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(845, 746)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Controls.Add(Me.Faltante)
        Me.Controls.Add(Me.Recibido)
        Me.Controls.Add(Me.PorLIquidar)
        Me.Controls.Add(Me.Cobranza)
        Me.Controls.Add(Me.VentasCredito)
        Me.Controls.Add(Me.MercanciaDevuelta)
        Me.Controls.Add(Me.SaldoVendedor)
        Me.Controls.Add(Me.EsteDocumento)
        Me.Controls.Add(Me.SaldoAnterior)
        Me.Controls.Add(Me.RecibirPago)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.Folio)
        Me.Controls.Add(Me.Fecha)
        Me.Controls.Add(Me.ListVendedores)
        Me.Controls.Add(Me.ListVehiculos)
        Me.Controls.Add(Me.ListRutas)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LiquidarRuta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liquidar Ruta"
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Protected Friend WithEvents label1 As System.Windows.Forms.Label
    Protected Friend WithEvents Folio As System.Windows.Forms.TextBox
    Protected Friend WithEvents Fecha As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents ListVendedores As System.Windows.Forms.ComboBox
    Protected Friend WithEvents ListVehiculos As System.Windows.Forms.ComboBox
    Protected Friend WithEvents ListRutas As System.Windows.Forms.ComboBox
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RecibirPago As System.Windows.Forms.Button
    Friend WithEvents SaldoAnterior As System.Windows.Forms.Label
    Friend WithEvents EsteDocumento As System.Windows.Forms.Label
    Friend WithEvents SaldoVendedor As System.Windows.Forms.Label
    Friend WithEvents MercanciaDevuelta As System.Windows.Forms.Label
    Friend WithEvents VentasCredito As System.Windows.Forms.Label
    Friend WithEvents Cobranza As System.Windows.Forms.Label
    Friend WithEvents PorLIquidar As System.Windows.Forms.Label
    Friend WithEvents Recibido As System.Windows.Forms.Label
    Friend WithEvents Faltante As System.Windows.Forms.Label
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionPrint As System.Windows.Forms.ToolStripButton
End Class

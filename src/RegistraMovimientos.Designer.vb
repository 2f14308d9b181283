<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegistraMovimientos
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
      Me.components = New System.ComponentModel.Container
      Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RegistraMovimientos))
      Me.Registro = New System.Windows.Forms.TabControl
      Me.Ventas = New System.Windows.Forms.TabPage
      Me.SplitContainer = New System.Windows.Forms.SplitContainer
      Me.NombreCliente = New System.Windows.Forms.Label
      Me.Label3 = New System.Windows.Forms.Label
      Me.TipoVenta = New System.Windows.Forms.ComboBox
      Me.Label2 = New System.Windows.Forms.Label
      Me.Cliente = New System.Windows.Forms.TextBox
      Me.Label1 = New System.Windows.Forms.Label
      Me.Folio = New System.Windows.Forms.TextBox
      Me.DescripcionArticulo = New System.Windows.Forms.Label
      Me.label8 = New System.Windows.Forms.Label
      Me.FunctionsBar = New System.Windows.Forms.ToolStrip
      Me.FunctionNew = New System.Windows.Forms.ToolStripButton
      Me.FunctionSearchClientes = New System.Windows.Forms.ToolStripButton
      Me.FunctionSearchArticulos = New System.Windows.Forms.ToolStripButton
      Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton
      Me.FunctionHelp = New System.Windows.Forms.ToolStripButton
      Me.FunctionEscape = New System.Windows.Forms.ToolStripButton
      Me.DataGrid = New System.Windows.Forms.DataGridView
      Me.Cantidad = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Articulo = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Unidad = New System.Windows.Forms.DataGridViewComboBoxColumn
      Me.Precio = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Concepto = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.FolioDocumento = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.FolioFactura = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Fecha = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Saldo = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.Abono = New System.Windows.Forms.DataGridViewTextBoxColumn
      Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
      Me.eliminasRenglones = New System.Windows.Forms.ToolStripMenuItem
      Me.Total = New System.Windows.Forms.Label
      Me.PagosClientes = New System.Windows.Forms.TabPage
      Me.Pedidos = New System.Windows.Forms.TabPage
      Me.Devoluciones = New System.Windows.Forms.TabPage
      Me.ArticulosIntercambiados = New System.Windows.Forms.TabPage
      Me.ListView = New System.Windows.Forms.ListView
      Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
      Me.Label4 = New System.Windows.Forms.Label
      Me.FolioLiquidaciones = New System.Windows.Forms.ComboBox
      Me.Label5 = New System.Windows.Forms.Label
      Me.NombreVendedor = New System.Windows.Forms.Label
      Me.DescripcionRuta = New System.Windows.Forms.Label
      Me.Registro.SuspendLayout()
      Me.Ventas.SuspendLayout()
      Me.SplitContainer.Panel1.SuspendLayout()
      Me.SplitContainer.Panel2.SuspendLayout()
      Me.SplitContainer.SuspendLayout()
      Me.FunctionsBar.SuspendLayout()
      CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.contextMenuStrip1.SuspendLayout()
      Me.SuspendLayout()
      '
      'Registro
      '
      Me.Registro.Controls.Add(Me.Ventas)
      Me.Registro.Controls.Add(Me.PagosClientes)
      Me.Registro.Controls.Add(Me.Pedidos)
      Me.Registro.Controls.Add(Me.Devoluciones)
      Me.Registro.Controls.Add(Me.ArticulosIntercambiados)
      Me.Registro.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Registro.Location = New System.Drawing.Point(15, 55)
      Me.Registro.Name = "Registro"
      Me.Registro.SelectedIndex = 0
      Me.Registro.Size = New System.Drawing.Size(592, 425)
      Me.Registro.TabIndex = 0
      '
      'Ventas
      '
      Me.Ventas.Controls.Add(Me.SplitContainer)
      Me.Ventas.Location = New System.Drawing.Point(4, 24)
      Me.Ventas.Name = "Ventas"
      Me.Ventas.Padding = New System.Windows.Forms.Padding(3)
      Me.Ventas.Size = New System.Drawing.Size(584, 397)
      Me.Ventas.TabIndex = 0
      Me.Ventas.Text = "Ventas"
      Me.Ventas.UseVisualStyleBackColor = True
      '
      'SplitContainer
      '
      Me.SplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
      Me.SplitContainer.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.SplitContainer.Location = New System.Drawing.Point(3, 3)
      Me.SplitContainer.Name = "SplitContainer"
      Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
      '
      'SplitContainer.Panel1
      '
      Me.SplitContainer.Panel1.Controls.Add(Me.NombreCliente)
      Me.SplitContainer.Panel1.Controls.Add(Me.Label3)
      Me.SplitContainer.Panel1.Controls.Add(Me.TipoVenta)
      Me.SplitContainer.Panel1.Controls.Add(Me.Label2)
      Me.SplitContainer.Panel1.Controls.Add(Me.Cliente)
      Me.SplitContainer.Panel1.Controls.Add(Me.Label1)
      Me.SplitContainer.Panel1.Controls.Add(Me.Folio)
      Me.SplitContainer.Panel1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      '
      'SplitContainer.Panel2
      '
      Me.SplitContainer.Panel2.Controls.Add(Me.DescripcionArticulo)
      Me.SplitContainer.Panel2.Controls.Add(Me.label8)
      Me.SplitContainer.Panel2.Controls.Add(Me.FunctionsBar)
      Me.SplitContainer.Panel2.Controls.Add(Me.DataGrid)
      Me.SplitContainer.Panel2.Controls.Add(Me.Total)
      Me.SplitContainer.Panel2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.SplitContainer.Size = New System.Drawing.Size(578, 391)
      Me.SplitContainer.SplitterDistance = 88
      Me.SplitContainer.TabIndex = 0
      '
      'NombreCliente
      '
      Me.NombreCliente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.NombreCliente.Location = New System.Drawing.Point(137, 51)
      Me.NombreCliente.Name = "NombreCliente"
      Me.NombreCliente.Size = New System.Drawing.Size(307, 19)
      Me.NombreCliente.TabIndex = 14
      '
      'Label3
      '
      Me.Label3.AutoSize = True
      Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label3.Location = New System.Drawing.Point(263, 9)
      Me.Label3.Name = "Label3"
      Me.Label3.Size = New System.Drawing.Size(31, 15)
      Me.Label3.TabIndex = 13
      Me.Label3.Text = "Tipo"
      '
      'TipoVenta
      '
      Me.TipoVenta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.TipoVenta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.TipoVenta.FormattingEnabled = True
      Me.TipoVenta.Location = New System.Drawing.Point(266, 27)
      Me.TipoVenta.Name = "TipoVenta"
      Me.TipoVenta.Size = New System.Drawing.Size(103, 23)
      Me.TipoVenta.TabIndex = 2
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label2.Location = New System.Drawing.Point(164, 9)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(46, 15)
      Me.Label2.TabIndex = 10
      Me.Label2.Text = "Cliente"
      '
      'Cliente
      '
      Me.Cliente.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Cliente.Location = New System.Drawing.Point(167, 27)
      Me.Cliente.MaxLength = 10
      Me.Cliente.Name = "Cliente"
      Me.Cliente.Size = New System.Drawing.Size(87, 21)
      Me.Cliente.TabIndex = 1
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label1.Location = New System.Drawing.Point(9, 9)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(34, 15)
      Me.Label1.TabIndex = 8
      Me.Label1.Text = "Folio"
      '
      'Folio
      '
      Me.Folio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
      Me.Folio.Enabled = False
      Me.Folio.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Folio.Location = New System.Drawing.Point(12, 27)
      Me.Folio.MaxLength = 17
      Me.Folio.Name = "Folio"
      Me.Folio.Size = New System.Drawing.Size(121, 21)
      Me.Folio.TabIndex = 7
      '
      'DescripcionArticulo
      '
      Me.DescripcionArticulo.AutoSize = True
      Me.DescripcionArticulo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.DescripcionArticulo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DescripcionArticulo.Location = New System.Drawing.Point(12, 5)
      Me.DescripcionArticulo.Name = "DescripcionArticulo"
      Me.DescripcionArticulo.Size = New System.Drawing.Size(138, 17)
      Me.DescripcionArticulo.TabIndex = 20
      Me.DescripcionArticulo.Text = "Descripción del Artículo"
      '
      'label8
      '
      Me.label8.AutoEllipsis = True
      Me.label8.AutoSize = True
      Me.label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.label8.Location = New System.Drawing.Point(424, 276)
      Me.label8.Name = "label8"
      Me.label8.Size = New System.Drawing.Size(40, 16)
      Me.label8.TabIndex = 19
      Me.label8.Text = "Total"
      Me.label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'FunctionsBar
      '
      Me.FunctionsBar.AutoSize = False
      Me.FunctionsBar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
      Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
      Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
      Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionNew, Me.FunctionSearchClientes, Me.FunctionSearchArticulos, Me.FunctionUpdate, Me.FunctionHelp, Me.FunctionEscape})
      Me.FunctionsBar.Location = New System.Drawing.Point(12, 237)
      Me.FunctionsBar.Name = "FunctionsBar"
      Me.FunctionsBar.Size = New System.Drawing.Size(250, 59)
      Me.FunctionsBar.TabIndex = 15
      Me.FunctionsBar.Text = "ToolStrip1"
      '
      'FunctionNew
      '
      Me.FunctionNew.Image = My.Resources.Resources.Nuevo32
      Me.FunctionNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.FunctionNew.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.FunctionNew.Name = "FunctionNew"
      Me.FunctionNew.Size = New System.Drawing.Size(36, 56)
      Me.FunctionNew.Text = "F2"
      Me.FunctionNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.FunctionNew.ToolTipText = "Nuevo"
      '
      'FunctionSearchClientes
      '
      Me.FunctionSearchClientes.Image = My.Resources.Resources.Clientes32
      Me.FunctionSearchClientes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.FunctionSearchClientes.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.FunctionSearchClientes.Name = "FunctionSearchClientes"
      Me.FunctionSearchClientes.Size = New System.Drawing.Size(36, 56)
      Me.FunctionSearchClientes.Text = "F6"
      Me.FunctionSearchClientes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.FunctionSearchClientes.ToolTipText = "Buscar Cliente"
      '
      'FunctionSearchArticulos
      '
      Me.FunctionSearchArticulos.Image = My.Resources.Resources.CodBarras32
      Me.FunctionSearchArticulos.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.FunctionSearchArticulos.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.FunctionSearchArticulos.Name = "FunctionSearchArticulos"
      Me.FunctionSearchArticulos.Size = New System.Drawing.Size(36, 56)
      Me.FunctionSearchArticulos.Text = "F7"
      Me.FunctionSearchArticulos.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.FunctionSearchArticulos.ToolTipText = "Buscar Artículo"
      '
      'FunctionUpdate
      '
      Me.FunctionUpdate.Image = My.Resources.Resources.Guardar32
      Me.FunctionUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.FunctionUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.FunctionUpdate.Name = "FunctionUpdate"
      Me.FunctionUpdate.Size = New System.Drawing.Size(36, 56)
      Me.FunctionUpdate.Text = "F10"
      Me.FunctionUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.FunctionUpdate.ToolTipText = "Grabar"
      '
      'FunctionHelp
      '
      Me.FunctionHelp.Image = My.Resources.Resources.Ayuda32
      Me.FunctionHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.FunctionHelp.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.FunctionHelp.Name = "FunctionHelp"
      Me.FunctionHelp.Size = New System.Drawing.Size(36, 56)
      Me.FunctionHelp.Text = "F1"
      Me.FunctionHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.FunctionHelp.ToolTipText = "Ayuda"
      '
      'FunctionEscape
      '
      Me.FunctionEscape.Image = My.Resources.Resources.Salir32
      Me.FunctionEscape.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.FunctionEscape.ImageTransparentColor = System.Drawing.Color.Magenta
      Me.FunctionEscape.Name = "FunctionEscape"
      Me.FunctionEscape.Size = New System.Drawing.Size(36, 56)
      Me.FunctionEscape.Text = "Esc"
      Me.FunctionEscape.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.FunctionEscape.ToolTipText = "Salir"
      '
      'DataGrid
      '
      Me.DataGrid.AllowUserToAddRows = False
      DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
      Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
      Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Cantidad, Me.Articulo, Me.Unidad, Me.Precio, Me.Concepto, Me.FolioDocumento, Me.FolioFactura, Me.Fecha, Me.Saldo, Me.Abono})
      Me.DataGrid.ContextMenuStrip = Me.contextMenuStrip1
      DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
      DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
      DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
      Me.DataGrid.DefaultCellStyle = DataGridViewCellStyle18
      Me.DataGrid.Location = New System.Drawing.Point(12, 28)
      Me.DataGrid.Name = "DataGrid"
      DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
      DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
      DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
      DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
      DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
      DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
      Me.DataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
      Me.DataGrid.RowHeadersWidth = 20
      Me.DataGrid.Size = New System.Drawing.Size(559, 200)
      Me.DataGrid.TabIndex = 3
      '
      'Cantidad
      '
      DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Cantidad.DefaultCellStyle = DataGridViewCellStyle20
      Me.Cantidad.HeaderText = "Cantidad"
      Me.Cantidad.MaxInputLength = 10
      Me.Cantidad.Name = "Cantidad"
      Me.Cantidad.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
      Me.Cantidad.Width = 70
      '
      'Articulo
      '
      DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Articulo.DefaultCellStyle = DataGridViewCellStyle21
      Me.Articulo.HeaderText = "Código 1 Artículo"
      Me.Articulo.MaxInputLength = 20
      Me.Articulo.Name = "Articulo"
      Me.Articulo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
      Me.Articulo.Width = 130
      '
      'Unidad
      '
      DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Unidad.DefaultCellStyle = DataGridViewCellStyle22
      Me.Unidad.HeaderText = "Unidad"
      Me.Unidad.Name = "Unidad"
      Me.Unidad.Width = 80
      '
      'Precio
      '
      DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      DataGridViewCellStyle23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Precio.DefaultCellStyle = DataGridViewCellStyle23
      Me.Precio.HeaderText = "Precio"
      Me.Precio.Name = "Precio"
      Me.Precio.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
      Me.Precio.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      '
      'Concepto
      '
      Me.Concepto.HeaderText = "Concepto"
      Me.Concepto.Name = "Concepto"
      Me.Concepto.ReadOnly = True
      Me.Concepto.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
      Me.Concepto.Width = 125
      '
      'FolioDocumento
      '
      Me.FolioDocumento.HeaderText = "Folio"
      Me.FolioDocumento.Name = "FolioDocumento"
      Me.FolioDocumento.ReadOnly = True
      Me.FolioDocumento.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
      Me.FolioDocumento.Width = 80
      '
      'FolioFactura
      '
      Me.FolioFactura.HeaderText = "Folio Factura"
      Me.FolioFactura.Name = "FolioFactura"
      Me.FolioFactura.ReadOnly = True
      Me.FolioFactura.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
      Me.FolioFactura.Width = 101
      '
      'Fecha
      '
      Me.Fecha.HeaderText = "Fecha"
      Me.Fecha.Name = "Fecha"
      Me.Fecha.ReadOnly = True
      Me.Fecha.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
      Me.Fecha.Width = 70
      '
      'Saldo
      '
      DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.Saldo.DefaultCellStyle = DataGridViewCellStyle24
      Me.Saldo.HeaderText = "Saldo"
      Me.Saldo.Name = "Saldo"
      Me.Saldo.ReadOnly = True
      Me.Saldo.Width = 70
      '
      'Abono
      '
      DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
      Me.Abono.DefaultCellStyle = DataGridViewCellStyle25
      Me.Abono.HeaderText = "Abono"
      Me.Abono.Name = "Abono"
      Me.Abono.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
      Me.Abono.Width = 70
      '
      'contextMenuStrip1
      '
      Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.eliminasRenglones})
      Me.contextMenuStrip1.Name = "contextMenuStrip1"
      Me.contextMenuStrip1.Size = New System.Drawing.Size(257, 26)
      '
      'eliminasRenglones
      '
      Me.eliminasRenglones.Name = "eliminasRenglones"
      Me.eliminasRenglones.Size = New System.Drawing.Size(256, 22)
      Me.eliminasRenglones.Text = "Eliminar los renglones seleccionados"
      '
      'Total
      '
      Me.Total.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
      Me.Total.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Total.Location = New System.Drawing.Point(470, 276)
      Me.Total.Name = "Total"
      Me.Total.Size = New System.Drawing.Size(101, 16)
      Me.Total.TabIndex = 12
      Me.Total.TextAlign = System.Drawing.ContentAlignment.MiddleRight
      '
      'PagosClientes
      '
      Me.PagosClientes.Location = New System.Drawing.Point(4, 24)
      Me.PagosClientes.Name = "PagosClientes"
      Me.PagosClientes.Padding = New System.Windows.Forms.Padding(3)
      Me.PagosClientes.Size = New System.Drawing.Size(584, 397)
      Me.PagosClientes.TabIndex = 1
      Me.PagosClientes.Text = "Pagos de Clientes"
      Me.PagosClientes.UseVisualStyleBackColor = True
      '
      'Pedidos
      '
      Me.Pedidos.Location = New System.Drawing.Point(4, 24)
      Me.Pedidos.Name = "Pedidos"
      Me.Pedidos.Padding = New System.Windows.Forms.Padding(3)
      Me.Pedidos.Size = New System.Drawing.Size(584, 397)
      Me.Pedidos.TabIndex = 4
      Me.Pedidos.Text = "Pedidos"
      Me.Pedidos.UseVisualStyleBackColor = True
      '
      'Devoluciones
      '
      Me.Devoluciones.Location = New System.Drawing.Point(4, 24)
      Me.Devoluciones.Name = "Devoluciones"
      Me.Devoluciones.Padding = New System.Windows.Forms.Padding(3)
      Me.Devoluciones.Size = New System.Drawing.Size(584, 397)
      Me.Devoluciones.TabIndex = 2
      Me.Devoluciones.Text = "Devoluciones"
      Me.Devoluciones.UseVisualStyleBackColor = True
      '
      'ArticulosIntercambiados
      '
      Me.ArticulosIntercambiados.Location = New System.Drawing.Point(4, 24)
      Me.ArticulosIntercambiados.Name = "ArticulosIntercambiados"
      Me.ArticulosIntercambiados.Padding = New System.Windows.Forms.Padding(3)
      Me.ArticulosIntercambiados.Size = New System.Drawing.Size(584, 397)
      Me.ArticulosIntercambiados.TabIndex = 3
      Me.ArticulosIntercambiados.Text = "Articulos intercambiados"
      Me.ArticulosIntercambiados.UseVisualStyleBackColor = True
      '
      'ListView
      '
      Me.ListView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.ListView.LargeImageList = Me.ImageList
      Me.ListView.Location = New System.Drawing.Point(613, 98)
      Me.ListView.Name = "ListView"
      Me.ListView.Size = New System.Drawing.Size(255, 379)
      Me.ListView.TabIndex = 1
      Me.ListView.UseCompatibleStateImageBehavior = False
      '
      'ImageList
      '
      Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
      Me.ImageList.Images.SetKeyName(0, "docu.png")
      Me.ImageList.Images.SetKeyName(1, "")
      Me.ImageList.Images.SetKeyName(2, "")
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label4.Location = New System.Drawing.Point(613, 77)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(45, 15)
      Me.Label4.TabIndex = 2
      Me.Label4.Text = "Label4"
      '
      'FolioLiquidaciones
      '
      Me.FolioLiquidaciones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.FolioLiquidaciones.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.FolioLiquidaciones.FormattingEnabled = True
      Me.FolioLiquidaciones.Location = New System.Drawing.Point(15, 24)
      Me.FolioLiquidaciones.Name = "FolioLiquidaciones"
      Me.FolioLiquidaciones.Size = New System.Drawing.Size(127, 23)
      Me.FolioLiquidaciones.TabIndex = 0
      '
      'Label5
      '
      Me.Label5.AutoSize = True
      Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label5.Location = New System.Drawing.Point(12, 6)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(118, 15)
      Me.Label5.TabIndex = 4
      Me.Label5.Text = "Folio de Liquidación"
      '
      'NombreVendedor
      '
      Me.NombreVendedor.AutoSize = True
      Me.NombreVendedor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.NombreVendedor.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.NombreVendedor.Location = New System.Drawing.Point(148, 27)
      Me.NombreVendedor.Name = "NombreVendedor"
      Me.NombreVendedor.Size = New System.Drawing.Size(130, 17)
      Me.NombreVendedor.TabIndex = 5
      Me.NombreVendedor.Text = "Nombre del Vendedor"
      '
      'DescripcionRuta
      '
      Me.DescripcionRuta.AutoSize = True
      Me.DescripcionRuta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
      Me.DescripcionRuta.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.DescripcionRuta.Location = New System.Drawing.Point(299, 27)
      Me.DescripcionRuta.Name = "DescripcionRuta"
      Me.DescripcionRuta.Size = New System.Drawing.Size(134, 17)
      Me.DescripcionRuta.TabIndex = 6
      Me.DescripcionRuta.Text = "Descripción de la Ruta"
      '
      'RegistraMovimientos
      '
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.BackColor = System.Drawing.Color.AliceBlue
      Me.ClientSize = New System.Drawing.Size(877, 485)
      Me.Controls.Add(Me.DescripcionRuta)
      Me.Controls.Add(Me.NombreVendedor)
      Me.Controls.Add(Me.Label5)
      Me.Controls.Add(Me.FolioLiquidaciones)
      Me.Controls.Add(Me.Registro)
      Me.Controls.Add(Me.ListView)
      Me.Controls.Add(Me.Label4)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.KeyPreview = True
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "RegistraMovimientos"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "REGISTRO DE MOVIMIENTOS EN RUTA"
      Me.Registro.ResumeLayout(False)
      Me.Ventas.ResumeLayout(False)
      Me.SplitContainer.Panel1.ResumeLayout(False)
      Me.SplitContainer.Panel1.PerformLayout()
      Me.SplitContainer.Panel2.ResumeLayout(False)
      Me.SplitContainer.Panel2.PerformLayout()
      Me.SplitContainer.ResumeLayout(False)
      Me.FunctionsBar.ResumeLayout(False)
      Me.FunctionsBar.PerformLayout()
      CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
      Me.contextMenuStrip1.ResumeLayout(False)
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
   Friend WithEvents Registro As System.Windows.Forms.TabControl
   Friend WithEvents PagosClientes As System.Windows.Forms.TabPage
   Friend WithEvents Devoluciones As System.Windows.Forms.TabPage
   Friend WithEvents ArticulosIntercambiados As System.Windows.Forms.TabPage
   Friend WithEvents Pedidos As System.Windows.Forms.TabPage
   Friend WithEvents Ventas As System.Windows.Forms.TabPage
   Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
   Friend WithEvents Label3 As System.Windows.Forms.Label
   Friend WithEvents TipoVenta As System.Windows.Forms.ComboBox
   Friend WithEvents Label2 As System.Windows.Forms.Label
   Friend WithEvents Cliente As System.Windows.Forms.TextBox
   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents Folio As System.Windows.Forms.TextBox
   Friend WithEvents Total As System.Windows.Forms.Label
   Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
   Friend WithEvents ListView As System.Windows.Forms.ListView
   Friend WithEvents Label4 As System.Windows.Forms.Label
   Friend WithEvents ImageList As System.Windows.Forms.ImageList
   Private WithEvents contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
   Private WithEvents eliminasRenglones As System.Windows.Forms.ToolStripMenuItem
   Friend WithEvents FolioLiquidaciones As System.Windows.Forms.ComboBox
   Friend WithEvents Label5 As System.Windows.Forms.Label
   Friend WithEvents NombreVendedor As System.Windows.Forms.Label
   Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
   Friend WithEvents FunctionNew As System.Windows.Forms.ToolStripButton
   Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
   Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
   Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
   Protected Friend WithEvents label8 As System.Windows.Forms.Label
   Friend WithEvents FunctionSearchArticulos As System.Windows.Forms.ToolStripButton
   Friend WithEvents FunctionSearchClientes As System.Windows.Forms.ToolStripButton
   Friend WithEvents NombreCliente As System.Windows.Forms.Label
   Friend WithEvents DescripcionArticulo As System.Windows.Forms.Label
   Friend WithEvents DescripcionRuta As System.Windows.Forms.Label
   Friend WithEvents Cantidad As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents Articulo As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents Unidad As System.Windows.Forms.DataGridViewComboBoxColumn
   Friend WithEvents Precio As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents Concepto As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents FolioDocumento As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents FolioFactura As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents Fecha As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents Saldo As System.Windows.Forms.DataGridViewTextBoxColumn
   Friend WithEvents Abono As System.Windows.Forms.DataGridViewTextBoxColumn

End Class

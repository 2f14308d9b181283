<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Rutas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rutas))
        Me.FunctionsBar = New System.Windows.Forms.ToolStrip()
        Me.FunctionNew = New System.Windows.Forms.ToolStripButton()
        Me.FunctionDelete = New System.Windows.Forms.ToolStripButton()
        Me.FunctionSearch = New System.Windows.Forms.ToolStripButton()
        Me.FunctionUpdate = New System.Windows.Forms.ToolStripButton()
        Me.FunctionHelp = New System.Windows.Forms.ToolStripButton()
        Me.FunctionEscape = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PorCar = New Axdlf_Controles.AxTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Description = New System.Windows.Forms.TextBox()
        Me.Code = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PrefijoIntercambios = New System.Windows.Forms.Label()
        Me.PrefijoDevoluciones = New System.Windows.Forms.Label()
        Me.PrefijoPagos = New System.Windows.Forms.Label()
        Me.PrefijoPedidos = New System.Windows.Forms.Label()
        Me.PrefijoVentas = New System.Windows.Forms.Label()
        Me.lblIntercambios = New System.Windows.Forms.Label()
        Me.lblDevoluciones = New System.Windows.Forms.Label()
        Me.lblPagos = New System.Windows.Forms.Label()
        Me.lblPedidos = New System.Windows.Forms.Label()
        Me.lblVentas = New System.Windows.Forms.Label()
        Me.Intercambios = New System.Windows.Forms.TextBox()
        Me.Devoluciones = New System.Windows.Forms.TextBox()
        Me.Pagos = New System.Windows.Forms.TextBox()
        Me.Pedidos = New System.Windows.Forms.TextBox()
        Me.Ventas = New System.Windows.Forms.TextBox()
        Me.Prefijo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FunctionsBar.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PorCar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FunctionsBar
        '
        Me.FunctionsBar.Dock = System.Windows.Forms.DockStyle.None
        Me.FunctionsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.FunctionsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FunctionNew, Me.FunctionDelete, Me.FunctionSearch, Me.FunctionUpdate, Me.FunctionHelp, Me.FunctionEscape})
        Me.FunctionsBar.Location = New System.Drawing.Point(87, 462)
        Me.FunctionsBar.Name = "FunctionsBar"
        Me.FunctionsBar.Size = New System.Drawing.Size(334, 60)
        Me.FunctionsBar.TabIndex = 0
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
        Me.FunctionEscape.Image = My.Resources.Resources.Salir32
        Me.FunctionEscape.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FunctionEscape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FunctionEscape.Name = "FunctionEscape"
        Me.FunctionEscape.Size = New System.Drawing.Size(50, 57)
        Me.FunctionEscape.Text = "Esc"
        Me.FunctionEscape.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.FunctionEscape.ToolTipText = "Salir"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.PorCar)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Description)
        Me.GroupBox1.Controls.Add(Me.Code)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(16, 11)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(448, 165)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(13, 123)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "% de Carga :"
        '
        'PorCar
        '
        Me.PorCar.Enabled = True
        Me.PorCar.Location = New System.Drawing.Point(99, 123)
        Me.PorCar.Margin = New System.Windows.Forms.Padding(4)
        Me.PorCar.Name = "PorCar"
        Me.PorCar.OcxState = CType(resources.GetObject("PorCar.OcxState"), System.Windows.Forms.AxHost.State)
        Me.PorCar.Size = New System.Drawing.Size(123, 22)
        Me.PorCar.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 55)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descripción "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 18)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Código "
        '
        'Description
        '
        Me.Description.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Description.Location = New System.Drawing.Point(8, 77)
        Me.Description.Margin = New System.Windows.Forms.Padding(4)
        Me.Description.MaxLength = 50
        Me.Description.Name = "Description"
        Me.Description.Size = New System.Drawing.Size(427, 26)
        Me.Description.TabIndex = 1
        '
        'Code
        '
        Me.Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Code.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Code.Location = New System.Drawing.Point(99, 22)
        Me.Code.Margin = New System.Windows.Forms.Padding(4)
        Me.Code.MaxLength = 4
        Me.Code.Name = "Code"
        Me.Code.Size = New System.Drawing.Size(83, 26)
        Me.Code.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.PrefijoIntercambios)
        Me.GroupBox2.Controls.Add(Me.PrefijoDevoluciones)
        Me.GroupBox2.Controls.Add(Me.PrefijoPagos)
        Me.GroupBox2.Controls.Add(Me.PrefijoPedidos)
        Me.GroupBox2.Controls.Add(Me.PrefijoVentas)
        Me.GroupBox2.Controls.Add(Me.lblIntercambios)
        Me.GroupBox2.Controls.Add(Me.lblDevoluciones)
        Me.GroupBox2.Controls.Add(Me.lblPagos)
        Me.GroupBox2.Controls.Add(Me.lblPedidos)
        Me.GroupBox2.Controls.Add(Me.lblVentas)
        Me.GroupBox2.Controls.Add(Me.Intercambios)
        Me.GroupBox2.Controls.Add(Me.Devoluciones)
        Me.GroupBox2.Controls.Add(Me.Pagos)
        Me.GroupBox2.Controls.Add(Me.Pedidos)
        Me.GroupBox2.Controls.Add(Me.Ventas)
        Me.GroupBox2.Controls.Add(Me.Prefijo)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(19, 188)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(445, 254)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Folios para equipo móvil"
        '
        'PrefijoIntercambios
        '
        Me.PrefijoIntercambios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PrefijoIntercambios.Location = New System.Drawing.Point(314, 194)
        Me.PrefijoIntercambios.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PrefijoIntercambios.Name = "PrefijoIntercambios"
        Me.PrefijoIntercambios.Size = New System.Drawing.Size(37, 29)
        Me.PrefijoIntercambios.TabIndex = 21
        '
        'PrefijoDevoluciones
        '
        Me.PrefijoDevoluciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PrefijoDevoluciones.Location = New System.Drawing.Point(314, 161)
        Me.PrefijoDevoluciones.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PrefijoDevoluciones.Name = "PrefijoDevoluciones"
        Me.PrefijoDevoluciones.Size = New System.Drawing.Size(37, 29)
        Me.PrefijoDevoluciones.TabIndex = 20
        '
        'PrefijoPagos
        '
        Me.PrefijoPagos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PrefijoPagos.Location = New System.Drawing.Point(314, 124)
        Me.PrefijoPagos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PrefijoPagos.Name = "PrefijoPagos"
        Me.PrefijoPagos.Size = New System.Drawing.Size(37, 29)
        Me.PrefijoPagos.TabIndex = 19
        '
        'PrefijoPedidos
        '
        Me.PrefijoPedidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PrefijoPedidos.Location = New System.Drawing.Point(314, 86)
        Me.PrefijoPedidos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PrefijoPedidos.Name = "PrefijoPedidos"
        Me.PrefijoPedidos.Size = New System.Drawing.Size(37, 29)
        Me.PrefijoPedidos.TabIndex = 18
        '
        'PrefijoVentas
        '
        Me.PrefijoVentas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PrefijoVentas.Location = New System.Drawing.Point(314, 49)
        Me.PrefijoVentas.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PrefijoVentas.Name = "PrefijoVentas"
        Me.PrefijoVentas.Size = New System.Drawing.Size(37, 29)
        Me.PrefijoVentas.TabIndex = 17
        '
        'lblIntercambios
        '
        Me.lblIntercambios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIntercambios.Location = New System.Drawing.Point(289, 196)
        Me.lblIntercambios.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIntercambios.Name = "lblIntercambios"
        Me.lblIntercambios.Size = New System.Drawing.Size(21, 29)
        Me.lblIntercambios.TabIndex = 16
        Me.lblIntercambios.Text = "5"
        '
        'lblDevoluciones
        '
        Me.lblDevoluciones.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDevoluciones.Location = New System.Drawing.Point(289, 161)
        Me.lblDevoluciones.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDevoluciones.Name = "lblDevoluciones"
        Me.lblDevoluciones.Size = New System.Drawing.Size(21, 29)
        Me.lblDevoluciones.TabIndex = 15
        Me.lblDevoluciones.Text = "4"
        '
        'lblPagos
        '
        Me.lblPagos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPagos.Location = New System.Drawing.Point(289, 124)
        Me.lblPagos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPagos.Name = "lblPagos"
        Me.lblPagos.Size = New System.Drawing.Size(21, 29)
        Me.lblPagos.TabIndex = 14
        Me.lblPagos.Text = "3"
        '
        'lblPedidos
        '
        Me.lblPedidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPedidos.Location = New System.Drawing.Point(289, 86)
        Me.lblPedidos.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPedidos.Name = "lblPedidos"
        Me.lblPedidos.Size = New System.Drawing.Size(21, 29)
        Me.lblPedidos.TabIndex = 13
        Me.lblPedidos.Text = "2"
        '
        'lblVentas
        '
        Me.lblVentas.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblVentas.Location = New System.Drawing.Point(289, 49)
        Me.lblVentas.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVentas.Name = "lblVentas"
        Me.lblVentas.Size = New System.Drawing.Size(21, 29)
        Me.lblVentas.TabIndex = 12
        Me.lblVentas.Text = "1"
        '
        'Intercambios
        '
        Me.Intercambios.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Intercambios.Location = New System.Drawing.Point(354, 196)
        Me.Intercambios.Margin = New System.Windows.Forms.Padding(4)
        Me.Intercambios.MaxLength = 7
        Me.Intercambios.Name = "Intercambios"
        Me.Intercambios.Size = New System.Drawing.Size(83, 26)
        Me.Intercambios.TabIndex = 11
        '
        'Devoluciones
        '
        Me.Devoluciones.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Devoluciones.Location = New System.Drawing.Point(354, 161)
        Me.Devoluciones.Margin = New System.Windows.Forms.Padding(4)
        Me.Devoluciones.MaxLength = 7
        Me.Devoluciones.Name = "Devoluciones"
        Me.Devoluciones.Size = New System.Drawing.Size(83, 26)
        Me.Devoluciones.TabIndex = 10
        '
        'Pagos
        '
        Me.Pagos.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pagos.Location = New System.Drawing.Point(354, 124)
        Me.Pagos.Margin = New System.Windows.Forms.Padding(4)
        Me.Pagos.MaxLength = 7
        Me.Pagos.Name = "Pagos"
        Me.Pagos.Size = New System.Drawing.Size(83, 26)
        Me.Pagos.TabIndex = 9
        '
        'Pedidos
        '
        Me.Pedidos.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pedidos.Location = New System.Drawing.Point(354, 86)
        Me.Pedidos.Margin = New System.Windows.Forms.Padding(4)
        Me.Pedidos.MaxLength = 7
        Me.Pedidos.Name = "Pedidos"
        Me.Pedidos.Size = New System.Drawing.Size(83, 26)
        Me.Pedidos.TabIndex = 8
        '
        'Ventas
        '
        Me.Ventas.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ventas.Location = New System.Drawing.Point(354, 49)
        Me.Ventas.Margin = New System.Windows.Forms.Padding(4)
        Me.Ventas.MaxLength = 7
        Me.Ventas.Name = "Ventas"
        Me.Ventas.Size = New System.Drawing.Size(83, 26)
        Me.Ventas.TabIndex = 7
        '
        'Prefijo
        '
        Me.Prefijo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Prefijo.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prefijo.Location = New System.Drawing.Point(354, 12)
        Me.Prefijo.Margin = New System.Windows.Forms.Padding(4)
        Me.Prefijo.MaxLength = 2
        Me.Prefijo.Name = "Prefijo"
        Me.Prefijo.Size = New System.Drawing.Size(48, 26)
        Me.Prefijo.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(286, 15)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 18)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Prefijo "
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(21, 204)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 18)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Intercambios "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(21, 170)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 18)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Devoluciones "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(21, 132)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 18)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Pagos de clientes "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(21, 95)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 18)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Pedidos"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(21, 57)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Ventas"
        '
        'Rutas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(485, 540)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.FunctionsBar)
        Me.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Rutas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RUTAS"
        Me.FunctionsBar.ResumeLayout(False)
        Me.FunctionsBar.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PorCar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FunctionsBar As System.Windows.Forms.ToolStrip
    Friend WithEvents FunctionNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents FunctionEscape As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Code As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Description As System.Windows.Forms.TextBox
    Friend WithEvents PorCar As Axdlf_Controles.AxTexto
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Intercambios As System.Windows.Forms.TextBox
    Friend WithEvents Devoluciones As System.Windows.Forms.TextBox
    Friend WithEvents Pagos As System.Windows.Forms.TextBox
    Friend WithEvents Pedidos As System.Windows.Forms.TextBox
    Friend WithEvents Ventas As System.Windows.Forms.TextBox
    Friend WithEvents Prefijo As System.Windows.Forms.TextBox
    Friend WithEvents lblVentas As System.Windows.Forms.Label
    Friend WithEvents lblIntercambios As System.Windows.Forms.Label
    Friend WithEvents lblDevoluciones As System.Windows.Forms.Label
    Friend WithEvents lblPagos As System.Windows.Forms.Label
    Friend WithEvents lblPedidos As System.Windows.Forms.Label
    Friend WithEvents PrefijoIntercambios As System.Windows.Forms.Label
    Friend WithEvents PrefijoDevoluciones As System.Windows.Forms.Label
    Friend WithEvents PrefijoPagos As System.Windows.Forms.Label
    Friend WithEvents PrefijoPedidos As System.Windows.Forms.Label
    Friend WithEvents PrefijoVentas As System.Windows.Forms.Label

End Class

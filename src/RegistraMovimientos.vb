' Windows Forms screen that records route movements (sales, customer payments, orders, returns and
' exchanges) against a liquidation folio chosen from a combo box. Choosing a liquidation builds a
' new GlobalContainer and reloads that liquidation's saved movements from its XML file. The
' selected tab decides the movement type, which grid columns are shown and which folio series
' GetFolio reads. Article rows are priced through DevuelvePrecio and, for sales and exchanges,
' checked against the liquidation's load in tblCargas. Saving goes through AddMovement, which
' writes a visit and a movement into the container, saves the XML and advances the folio.
' ArrayDescripcionArticulos runs in step with the grid rows, and rowNumber and deleteRowIndex hold
' grid actions that the Paint handler carries out later.
Imports Pacific
Imports Pacific.FunctionStatic

Public Class RegistraMovimientos

    ''' <summary>
    ''' In-memory movements of the selected liquidation, one collection per movement type.
    ''' FolioLiquidaciones_SelectedIndexChanged replaces them with what is read from the XML file.
    ''' AddMovement appends to them, and FillListView lists their folios in index order.
    ''' </summary>
    Private ArrayVentas As New Ventas
    Private ArrayPedidos As New Pedidos
    Private ArrayDevoluciones As New Devoluciones
    Private ArrayIntercambios As New Intercambios
    Private ArrayPagos As New Pagos
    ''' <summary>
    ''' Article descriptions kept in step with the grid: entry i belongs to grid row i, and the
    ''' trailing blank entry row has no entry. AddArticulo, the View methods, DeleteRows and the
    ''' Paint handler all add or remove entries so that this alignment holds, and AddMovement reads
    ''' entry i when it builds Detalle i.
    ''' </summary>
    Private ArrayDescripcionArticulos As New ArrayList
    ''' <summary>
    ''' Container for visits and movements of the current liquidation. It stays Nothing until a
    ''' liquidation is selected, so AddMovement depends on FolioLiquidaciones_SelectedIndexChanged
    ''' having run first.
    ''' </summary>
    Private Grabar As GlobalContainer
    ''' <summary>
    ''' Text box editing control of the grid, captured in DataGrid_EditingControlShowing. Declared
    ''' WithEvents so that its KeyPress also reaches DataGrid_KeyPress, which reads Cell.Text to
    ''' allow only one decimal point.
    ''' </summary>
    Private WithEvents Cell As TextBox
    ''' <summary>
    ''' Article code mode read from the CODARTIC ini key. "1" shows principal codes in the article
    ''' column; any other value is passed through CInt to CodigoAlternoDeArticulo, and the grid then
    ''' shows that alternate code.
    ''' </summary>
    Private tipoCodigoArticulo As String = 1
    ''' <summary>
    ''' Row whose unit cell should receive focus on the next Paint, through CheckFocus; -1 means no
    ''' pending focus change.
    ''' </summary>
    Private rowNumber As Short = -1
    ''' <summary>
    ''' Grid row scheduled for removal by the form's Paint handler after the user declines to pick
    ''' another unit; -1 means nothing pending.
    ''' </summary>
    Private deleteRowIndex As Object = -1

   Private Sub RegistraMovimientos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' The article code mode has to be read before FillControls runs, because the header text and
      ' later pricing calls depend on it.
      Me.tipoCodigoArticulo = ReadIni("VTA EN RUTA", "CODARTIC", Application.StartupPath)
      If Me.tipoCodigoArticulo <> "1" Then
         Me.Articulo.HeaderText = "Código Alterno Artículo"
      End If

      FillControls()
   End Sub

   Private Sub FillControls()
      ' The index is saved before FillListLiquidaciones clears and refills the combo, which loses
      ' the current selection.
      Dim selectedIndex As Short = FolioLiquidaciones.SelectedIndex
      If selectedIndex = -1 Then
         DataGrid.Enabled = False
      Else
         DataGrid.Enabled = True
      End If
      FillListLiquidaciones(FolioLiquidaciones)
      ' The previous selection is restored when it still fits in the refilled list. Re-selecting
      ' raises SelectedIndexChanged, whose handler reloads the XML only when the folio text
      ' differs from the one held by Grabar, but it always refreshes seller, route and folio.
      If selectedIndex < FolioLiquidaciones.Items.Count Then
         FolioLiquidaciones.SelectedIndex = selectedIndex
      Else
         FolioLiquidaciones.SelectedIndex = -1
         NombreVendedor.Text = "Nombre del Vendedor"
      End If
      Label4.Text = Registro.TabPages(Registro.SelectedIndex).Text
      ClearDatagrid()
      ' Tab 1 (payments) shows the document columns and starts with no rows; FillDocumentosCargos
      ' fills them once a client is entered. Every other tab shows the article columns and starts
      ' with one blank entry row.
      If Registro.SelectedIndex = 1 Then
         DataGrid.Columns(Cantidad.Name).Visible = False
         DataGrid.Columns(Articulo.Name).Visible = False
         DataGrid.Columns(Unidad.Name).Visible = False
         DataGrid.Columns(Precio.Name).Visible = False
         DataGrid.Columns(Concepto.Name).Visible = True
         DataGrid.Columns(FolioDocumento.Name).Visible = True
         DataGrid.Columns(FolioFactura.Name).Visible = True
         DataGrid.Columns(Fecha.Name).Visible = True
         DataGrid.Columns(Saldo.Name).Visible = True
         DataGrid.Columns(Abono.Name).Visible = True
      Else
         DataGrid.Columns(Concepto.Name).Visible = False
         DataGrid.Columns(FolioDocumento.Name).Visible = False
         DataGrid.Columns(FolioFactura.Name).Visible = False
         DataGrid.Columns(Fecha.Name).Visible = False
         DataGrid.Columns(Saldo.Name).Visible = False
         DataGrid.Columns(Abono.Name).Visible = False
         DataGrid.Columns(Cantidad.Name).Visible = True
         DataGrid.Columns(Articulo.Name).Visible = True
         DataGrid.Columns(Unidad.Name).Visible = True
         DataGrid.Columns(Precio.Name).Visible = True
         AddRow()
      End If
      ' GetFolio depends on the active tab and on the route held in NombreVendedor.Tag, so it is
      ' called after the tab layout is set.
      Folio.Text = GetFolio()
      Cliente.Text = ""
      TipoVenta.Items.Clear()
      ' The CodeItem of each entry becomes Venta.Tipo through Convert.ToByte, and ViewVenta
      ' selects this list by that Tipo, so the item order has to match the codes 0 and 1.
      TipoVenta.Items.Add(New ItemData("Contado", "0"))
      TipoVenta.Items.Add(New ItemData("Crédito", "1"))
      TipoVenta.SelectedIndex = 0
      Total.Text = "0.00"
      DescripcionArticulo.Text = "Descripción del Artículo"
      NombreCliente.Text = ""
      ' Clearing the description list together with the grid keeps both empty and aligned for a
      ' new movement.
      ArrayDescripcionArticulos.Clear()
   End Sub

   ''' <summary>
   ''' Validates the form and saves the movement for the active tab. Returns False on any failed
   ''' check or duplicate folio and True after the XML file is written and the folio advanced, which
   ''' FunctionsBar_ItemClicked uses to decide whether to reset the form.
   ''' </summary>
   Private Function AddMovement() As Boolean
      Dim type As Pacific.TypeMovement = TypeMovement.Venta
      Select Case Registro.SelectedIndex
         Case 0 : type = TypeMovement.Venta
         Case 1 : type = TypeMovement.Pago
         Case 2 : type = TypeMovement.Pedido
         Case 3 : type = TypeMovement.Devolucion
         Case 4 : type = TypeMovement.Intercambio
      End Select
      ' The duplicate check compares the folio currently shown against the in-memory list of the
      ' same movement type.
      If ExistMovement(type) = True Then
         Return False
      End If
      'Declaracion de las variables a utilizar
      Dim tabla As New DataTable("Partidas")
      Dim row(4) As Object
      Dim i As Short = 0
      Dim DetalleF As Pacific.Detalle = Nothing
      'Definimos las columnas de la tabla
      tabla.Locale = Globalization.CultureInfo.InvariantCulture
      ' Five text columns; article tabs fill them as code, empty description, quantity, unit and
      ' price. The payment branch fills only the first two.
      tabla.Columns.Add("CodArt")
      tabla.Columns.Add("Desc")
      tabla.Columns.Add("Cant")
      tabla.Columns.Add("Und")
      tabla.Columns.Add("Precio")

      'Validar si los datos en los campos son correctos
      If FolioLiquidaciones.Text.Length = 0 Or FolioLiquidaciones.Text.Length > 17 Then
         MessageBox.Show("Agregue un folio de Liquidación", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
         Return False
      End If
      If Folio.Text.Length = 0 Or Folio.Text.Length > 17 Then
         MessageBox.Show("Agregue un folio correcto", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
         Return False
      End If
      ' ExisteCliente also writes the client's name into NombreCliente as a side effect.
      If ExisteCliente(Cliente.Text) = False Then
         MessageBox.Show("El cliente no existe", "Información", MessageBoxButtons.OK)
         Return False
      End If
      If Cliente.Text = "PUBLIC" Or Cliente.Text = "PÚBLIC" Then
         MessageBox.Show("El cliente debe ser diferente de PUBLIC", "Información", MessageBoxButtons.OK)
         Return False
      End If
      ' On article tabs a count of 1 means only the blank entry row is present. The payment tab
      ' has no blank row, so it is excluded.
      If DataGrid.Rows.Count = 1 And Registro.SelectedIndex <> 1 Then
         MessageBox.Show("Agregue Renglones", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
         Return False
      End If
      ' The folio is read again from the folio series right before the movement is built, so the
      ' saved folio is the series' current value rather than whatever was left in the box.
      Folio.Text = GetFolio()
      Select Case Registro.SelectedIndex
         Case 0 'Si es una Venta
            ' Only the current row is checked against the load, and only when it is not the blank
            ' last row; other rows were checked when their articles were entered.
            If DataGrid.CurrentCell.RowIndex < DataGrid.Rows.Count - 1 Then
                If Me.ExisteArticulo(Me.FolioLiquidaciones.Text, Me.DataGrid(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString, Me.DataGrid(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString) = False Then
                    Return False
                End If
            End If

            Dim entVenta As New Venta
            entVenta.Folio = Me.Folio.Text
            entVenta.CodigoCliente = Me.Cliente.Text
            Dim vi As ItemData = TipoVenta.Items(TipoVenta.SelectedIndex)
            entVenta.Tipo = Convert.ToByte(vi.CodeItem)
            entVenta.Total = Convert.ToDecimal(Me.Total.Text)

            ' The loop stops at Count - 2 so the trailing blank entry row is not saved. With three
            ' grid rows, rows 0 and 1 are saved and row 2 is skipped.
            For i = 0 To Me.DataGrid.Rows.Count - 2
                DetalleF = New Pacific.Detalle(Me.DataGrid.Item(Me.Cantidad.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Articulo.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Precio.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Unidad.Name, CInt(i)).Value.ToString, Me.ArrayDescripcionArticulos(i))
                entVenta += DetalleF
                row(0) = Me.DataGrid.Item(Me.Articulo.Name, i).Value.ToString
                row(1) = ""
                row(2) = Me.DataGrid.Item(Me.Cantidad.Name, i).Value.ToString
                row(3) = Me.DataGrid.Item(Me.Unidad.Name, i).Value.ToString
                row(4) = Me.DataGrid.Item(Me.Precio.Name, i).Value.ToString
                ' DataRowCollection.Add copies the array's values into a new row, so reusing the
                ' same row array on each pass is enough.
                tabla.Rows.Add(row)
            Next
            ' The new sale is stored at index Count of the collection, which is the order
            ' FillListView and ViewVenta rely on.
            Me.ArrayVentas(Me.ArrayVentas.Count) = entVenta
            Me.Grabar.IdMovement = entVenta.Folio
            Me.Grabar.SaleFolio = entVenta.Folio
            ' Visits are keyed by liquidation folio followed by client code; for example
            ' liquidation "L01" and client "C7" give the key "L01C7", so all movements of one
            ' client within one liquidation share one visit.
            Dim rowVisit As DataRow = Me.Grabar.GetVisit(Me.FolioLiquidaciones.Text & entVenta.CodigoCliente)
            If rowVisit Is Nothing Then
                'New Visita
                Me.Grabar.AddNewVisit()
                ' VisitsNumber is raised after AddNewVisit, so VisitsNumber - 1 below is the index
                ' of the visit just added.
                Me.Grabar.VisitsNumber += 1
                Me.Grabar.IdVisit = Me.FolioLiquidaciones.Text & entVenta.CodigoCliente
                Me.Grabar.IdClient = entVenta.CodigoCliente
                Me.Grabar.IdSeller = "PISO"
                Me.Grabar.VisitDate = Now
                Me.Grabar.ArrivalHour = Now
                Me.Grabar.ExitHour = Now
                Me.Grabar.MovementsCount = 1
                Me.Grabar.Report = ""
                Me.Grabar.Note = ""
                Me.Grabar.UpdateVisit(Me.Grabar.VisitsNumber - 1)
            Else
                'Update Visita
                Me.Grabar.IdVisit = rowVisit("IdVisit")
                Me.Grabar.IdClient = rowVisit("IdClient")
                Me.Grabar.IdSeller = rowVisit("IdSeller")
                Me.Grabar.VisitDate = rowVisit("VisitDate")
                Me.Grabar.ArrivalHour = rowVisit("ArrivalHour")
                Me.Grabar.ExitHour = rowVisit("ExitHour")
                ' An existing visit keeps its stored fields and only gets its movement count
                ' raised by one; a stored count of 2 becomes 3.
                Me.Grabar.MovementsCount = Convert.ToInt16(rowVisit("MovementNumber")) + 1
                Me.Grabar.Report = rowVisit("Report")
                Me.Grabar.Note = rowVisit("Note")
                ' The stored row position of the existing visit is looked up by the same key and
                ' passed to UpdateVisit.
                Dim numberRowVisit As Object = Me.Grabar.GetNumberRowVisit(Me.FolioLiquidaciones.Text & entVenta.CodigoCliente)
                Me.Grabar.UpdateVisit(CInt(numberRowVisit))
            End If

            Me.Grabar.MovementType = MovementsType.Sale
            Me.Grabar.SaleAmount = entVenta.Total
            Me.Grabar.PaymentForm = entVenta.Tipo
            ' Type, amount and payment form are set on the container before AddNewMovement, and
            ' UpdateMovement then writes them to index MovementsNumber - 1, the movement just
            ' added.
            Me.Grabar.AddNewMovement()
            Me.Grabar.MovementsNumber += 1
            Me.Grabar.AddSaleRows(tabla, entVenta.Folio)
            Me.Grabar.UpdateMovement(Me.Grabar.MovementsNumber - 1)
            FillListView(TypeMovement.Venta)
         Case 1 'si es un pago
            Dim entPago As New Pacific.Pago
            entPago.Folio = Me.Folio.Text
            entPago.CodigoCliente = Me.Cliente.Text
            entPago.Total = Convert.ToDecimal(Me.Total.Text)

            ' Payments have no trailing blank row, so every grid row is scanned; only rows with an
            ' Abono above zero become payment details.
            For i = 0 To Me.DataGrid.Rows.Count - 1
                If Convert.ToDecimal(Me.DataGrid.Item(Me.Abono.Name, i).Value) > 0 Then
                    Dim detallePagoF As New DetallePago(Me.DataGrid.Item(Me.Abono.Name, i).Value.ToString, Me.DataGrid.Item(Me.FolioDocumento.Name, i).Value.ToString)
                    entPago += detallePagoF

                    ' The three-slot row fills the first two table columns with the document folio
                    ' and the payment amount; the third value stays Nothing.
                    Dim rowPago(2) As Object
                    rowPago(0) = Me.DataGrid.Item(Me.FolioDocumento.Name, i).Value.ToString
                    rowPago(1) = Me.DataGrid.Item(Me.Abono.Name, i).Value.ToString
                    tabla.Rows.Add(rowPago)
                End If
            Next
            ArrayPagos(ArrayPagos.Count) = entPago
            Me.Grabar.IdMovement = entPago.Folio
            Me.Grabar.PaymentFolio = entPago.Folio
            Dim rowVisit As DataRow = Me.Grabar.GetVisit(Me.FolioLiquidaciones.Text & entPago.CodigoCliente)
            If rowVisit Is Nothing Then
                'New Visita
                Me.Grabar.AddNewVisit()
                Me.Grabar.VisitsNumber += 1
                Me.Grabar.IdVisit = Me.FolioLiquidaciones.Text & entPago.CodigoCliente
                Me.Grabar.IdClient = entPago.CodigoCliente
                ' For payments the seller of a new visit comes from the selected liquidation
                ' item's CodeItem, while the other movement types use the literal "PISO".
                Dim i2 As ItemData = FolioLiquidaciones.Items(FolioLiquidaciones.SelectedIndex)
                Me.Grabar.IdSeller = i2.CodeItem
                Me.Grabar.VisitDate = Now
                Me.Grabar.ArrivalHour = Now
                Me.Grabar.ExitHour = Now
                Me.Grabar.MovementsCount = 1
                Me.Grabar.Report = ""
                Me.Grabar.Note = ""
                Me.Grabar.UpdateVisit(Me.Grabar.VisitsNumber - 1)
            Else
                'Update Visita
                Me.Grabar.IdVisit = rowVisit("IdVisit")
                Me.Grabar.IdClient = rowVisit("IdClient")
                Me.Grabar.IdSeller = rowVisit("IdSeller")
                Me.Grabar.VisitDate = rowVisit("VisitDate")
                Me.Grabar.ArrivalHour = rowVisit("ArrivalHour")
                Me.Grabar.ExitHour = rowVisit("ExitHour")
                Me.Grabar.MovementsCount = Convert.ToInt16(rowVisit("MovementNumber")) + 1
                Me.Grabar.Report = rowVisit("Report")
                Me.Grabar.Note = rowVisit("Note")
                Dim numberRowVisit As Object = Me.Grabar.GetNumberRowVisit(Me.FolioLiquidaciones.Text & entPago.CodigoCliente)
                Me.Grabar.UpdateVisit(CInt(numberRowVisit))
            End If
            ' Payments set no PaymentForm, unlike sales.
            Me.Grabar.MovementType = MovementsType.Payment
            Me.Grabar.SaleAmount = entPago.Total
            Me.Grabar.AddNewMovement()
            Me.Grabar.MovementsNumber += 1
            Me.Grabar.AddPaymentRows(tabla)
            Me.Grabar.UpdateMovement(Me.Grabar.MovementsNumber - 1)
            FillListView(TypeMovement.Pago)
         Case 2
            Dim entPedido As New Pedido
            entPedido.Folio = Me.Folio.Text
            entPedido.CodigoCliente = Me.Cliente.Text
            Dim vi As ItemData = TipoVenta.Items(TipoVenta.SelectedIndex)
            entPedido.Total = Convert.ToDecimal(Me.Total.Text)

            For i = 0 To Me.DataGrid.Rows.Count - 2
                DetalleF = New Pacific.Detalle(Me.DataGrid.Item(Me.Cantidad.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Articulo.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Precio.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Unidad.Name, CInt(i)).Value.ToString, Me.ArrayDescripcionArticulos(i))
                entPedido += DetalleF
                row(0) = Me.DataGrid.Item(Me.Articulo.Name, i).Value.ToString
                row(1) = ""
                row(2) = Me.DataGrid.Item(Me.Cantidad.Name, i).Value.ToString
                row(3) = Me.DataGrid.Item(Me.Unidad.Name, i).Value.ToString
                row(4) = Me.DataGrid.Item(Me.Precio.Name, i).Value.ToString
                tabla.Rows.Add(row)
            Next
            ArrayPedidos(ArrayPedidos.Count) = entPedido
            Me.Grabar.IdMovement = entPedido.Folio
            Me.Grabar.OrderFolio = entPedido.Folio
            Dim rowVisit As DataRow = Me.Grabar.GetVisit(Me.FolioLiquidaciones.Text & entPedido.CodigoCliente)
            If rowVisit Is Nothing Then
                'New Visita
                Me.Grabar.AddNewVisit()
                Me.Grabar.VisitsNumber += 1
                Me.Grabar.IdVisit = Me.FolioLiquidaciones.Text & entPedido.CodigoCliente
                Me.Grabar.IdClient = entPedido.CodigoCliente
                Me.Grabar.IdSeller = "PISO"
                Me.Grabar.VisitDate = Now
                Me.Grabar.ArrivalHour = Now
                Me.Grabar.ExitHour = Now
                Me.Grabar.MovementsCount = 1
                Me.Grabar.Report = ""
                Me.Grabar.Note = ""
                Me.Grabar.UpdateVisit(Me.Grabar.VisitsNumber - 1)
            Else
                'Update Visita
                Me.Grabar.IdVisit = rowVisit("IdVisit")
                Me.Grabar.IdClient = rowVisit("IdClient")
                Me.Grabar.IdSeller = rowVisit("IdSeller")
                Me.Grabar.VisitDate = rowVisit("VisitDate")
                Me.Grabar.ArrivalHour = rowVisit("ArrivalHour")
                Me.Grabar.ExitHour = rowVisit("ExitHour")
                Me.Grabar.MovementsCount = Convert.ToInt16(rowVisit("MovementNumber")) + 1
                Me.Grabar.Report = rowVisit("Report")
                Me.Grabar.Note = rowVisit("Note")
                Dim numberRowVisit As Object = Me.Grabar.GetNumberRowVisit(Me.FolioLiquidaciones.Text & entPedido.CodigoCliente)
                Me.Grabar.UpdateVisit(CInt(numberRowVisit))
            End If
            Me.Grabar.MovementType = MovementsType.Order
            Me.Grabar.SaleAmount = entPedido.Total
            Me.Grabar.AddNewMovement()
            Me.Grabar.MovementsNumber += 1
            Me.Grabar.AddSaleRows(tabla, entPedido.Folio)
            Me.Grabar.UpdateMovement(Me.Grabar.MovementsNumber - 1)
            FillListView(TypeMovement.Pedido)
         ' Returns and exchanges build their details the same way as sales, but no Total or
         ' SaleAmount is assigned in these branches.
         Case 3
            Dim entDevolucion As New Pacific.Devolucion
            entDevolucion.Folio = Me.Folio.Text
            entDevolucion.CodigoCliente = Me.Cliente.Text
            For i = 0 To Me.DataGrid.Rows.Count - 2
                DetalleF = New Pacific.Detalle(Me.DataGrid.Item(Me.Cantidad.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Articulo.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Precio.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Unidad.Name, CInt(i)).Value.ToString, Me.ArrayDescripcionArticulos(i))
                entDevolucion += DetalleF
                row(0) = Me.DataGrid.Item(Me.Articulo.Name, i).Value.ToString
                row(1) = ""
                row(2) = Me.DataGrid.Item(Me.Cantidad.Name, i).Value.ToString
                row(3) = Me.DataGrid.Item(Me.Unidad.Name, i).Value.ToString
                row(4) = Me.DataGrid.Item(Me.Precio.Name, i).Value.ToString
                tabla.Rows.Add(row)
            Next
            ArrayDevoluciones(ArrayDevoluciones.Count) = entDevolucion
            Me.Grabar.IdMovement = entDevolucion.Folio
            Me.Grabar.ArticleReturnFolio = entDevolucion.Folio
            Dim rowVisit As DataRow = Me.Grabar.GetVisit(Me.FolioLiquidaciones.Text & entDevolucion.CodigoCliente)
            If rowVisit Is Nothing Then
                'New Visita
                Me.Grabar.AddNewVisit()
                Me.Grabar.VisitsNumber += 1
                Me.Grabar.IdVisit = Me.FolioLiquidaciones.Text & entDevolucion.CodigoCliente
                Me.Grabar.IdClient = entDevolucion.CodigoCliente
                Me.Grabar.IdSeller = "PISO"
                Me.Grabar.VisitDate = Now
                Me.Grabar.ArrivalHour = Now
                Me.Grabar.ExitHour = Now
                Me.Grabar.MovementsCount = 1
                Me.Grabar.Report = ""
                Me.Grabar.Note = ""
                Me.Grabar.UpdateVisit(Me.Grabar.VisitsNumber - 1)
            Else
                'Update Visita
                Me.Grabar.IdVisit = rowVisit("IdVisit")
                Me.Grabar.IdClient = rowVisit("IdClient")
                Me.Grabar.IdSeller = rowVisit("IdSeller")
                Me.Grabar.VisitDate = rowVisit("VisitDate")
                Me.Grabar.ArrivalHour = rowVisit("ArrivalHour")
                Me.Grabar.ExitHour = rowVisit("ExitHour")
                Me.Grabar.MovementsCount = Convert.ToInt16(rowVisit("MovementNumber")) + 1
                Me.Grabar.Report = rowVisit("Report")
                Me.Grabar.Note = rowVisit("Note")
                Dim numberRowVisit As Object = Me.Grabar.GetNumberRowVisit(Me.FolioLiquidaciones.Text & entDevolucion.CodigoCliente)
                Me.Grabar.UpdateVisit(CInt(numberRowVisit))
            End If
            Me.Grabar.MovementType = MovementsType.ArticleReturn
            Me.Grabar.AddNewMovement()
            Me.Grabar.MovementsNumber += 1
            Me.Grabar.AddSaleRows(tabla, entDevolucion.Folio)
            Me.Grabar.UpdateMovement(Me.Grabar.MovementsNumber - 1)
            FillListView(TypeMovement.Devolucion)
         Case 4
            Dim entIntercambio As New Pacific.Intercambio
            entIntercambio.Folio = Me.Folio.Text
            entIntercambio.CodigoCliente = Me.Cliente.Text

            ' Exchanges repeat the sales check that the current row's article and unit appear in
            ' the liquidation's load.
            If DataGrid.CurrentCell.RowIndex < DataGrid.Rows.Count - 1 Then
                If Me.ExisteArticulo(Me.FolioLiquidaciones.Text, Me.DataGrid(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString, Me.DataGrid(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString) = False Then
                    Return False
                End If
            End If
            For i = 0 To Me.DataGrid.Rows.Count - 2
                DetalleF = New Pacific.Detalle(Me.DataGrid.Item(Me.Cantidad.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Articulo.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Precio.Name, CInt(i)).Value.ToString, Me.DataGrid.Item(Me.Unidad.Name, CInt(i)).Value.ToString, Me.ArrayDescripcionArticulos(i))
                entIntercambio += DetalleF
                row(0) = DataGrid.Item(Me.Articulo.Name, i).Value.ToString
                row(1) = ""
                row(2) = Me.DataGrid.Item(Me.Cantidad.Name, i).Value.ToString
                row(3) = Me.DataGrid.Item(Me.Unidad.Name, i).Value.ToString
                row(4) = Me.DataGrid.Item(Me.Precio.Name, i).Value.ToString
                tabla.Rows.Add(row)
            Next
            ArrayIntercambios(ArrayIntercambios.Count) = entIntercambio
            Me.Grabar.IdMovement = entIntercambio.Folio
            Me.Grabar.ArticleChangeFolio = entIntercambio.Folio
            Dim rowVisit As DataRow = Me.Grabar.GetVisit(Me.FolioLiquidaciones.Text & entIntercambio.CodigoCliente)
            If rowVisit Is Nothing Then
                'New Visita
                Me.Grabar.AddNewVisit()
                Me.Grabar.VisitsNumber += 1
                Me.Grabar.IdVisit = Me.FolioLiquidaciones.Text & entIntercambio.CodigoCliente
                Me.Grabar.IdClient = entIntercambio.CodigoCliente
                Me.Grabar.IdSeller = "PISO"
                Me.Grabar.VisitDate = Now
                Me.Grabar.ArrivalHour = Now
                Me.Grabar.ExitHour = Now
                Me.Grabar.MovementsCount = 1
                Me.Grabar.Report = ""
                Me.Grabar.Note = ""
                Me.Grabar.UpdateVisit(Me.Grabar.VisitsNumber - 1)
            Else
                'Update Visita
                Me.Grabar.IdVisit = rowVisit("IdVisit")
                Me.Grabar.IdClient = rowVisit("IdClient")
                Me.Grabar.IdSeller = rowVisit("IdSeller")
                Me.Grabar.VisitDate = rowVisit("VisitDate")
                Me.Grabar.ArrivalHour = rowVisit("ArrivalHour")
                Me.Grabar.ExitHour = rowVisit("ExitHour")
                Me.Grabar.MovementsCount = Convert.ToInt16(rowVisit("MovementNumber")) + 1
                Me.Grabar.Report = rowVisit("Report")
                Me.Grabar.Note = rowVisit("Note")
                Dim numberRowVisit As Object = Me.Grabar.GetNumberRowVisit(Me.FolioLiquidaciones.Text & entIntercambio.CodigoCliente)
                Me.Grabar.UpdateVisit(CInt(numberRowVisit))
            End If
            Me.Grabar.MovementType = MovementsType.ArticleChange
            Me.Grabar.AddNewMovement()
            Me.Grabar.MovementsNumber += 1
            Me.Grabar.AddSaleRows(tabla, entIntercambio.Folio)
            Me.Grabar.UpdateMovement(Me.Grabar.MovementsNumber - 1)
            FillListView(TypeMovement.Intercambio)
      End Select
      ' The XML is saved to the PATHXML folder only after the visit and movement updates, and the
      ' folio advances only after that save.
      Dim pathXMl As String = ReadIni("VTA EN RUTA", "PATHXML", Application.StartupPath)
      Me.Grabar.SaveFile(pathXMl & "\")
      IncrementaFolio()
      ' A new description list is started because the saved movement's details now hold their own
      ' descriptions; FillControls, called on success, clears the grid.
      ArrayDescripcionArticulos = New ArrayList
      Return True
   End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DataGrid.Rows.Add()
    End Sub

    Private Sub ClienteVenta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            If Me.ExisteCliente(Cliente.Text) = False Then
                MessageBox.Show("El cliente no existe", "Información", MessageBoxButtons.OK)
            End If
        End If
    End Sub

    Private Function TextoSql(ByVal valor As Object) As String
        ' Doubles every apostrophe so the value can sit inside a single-quoted SQL literal; for
        ' example O'Neil becomes O''Neil.
        Return Replace(CStr(valor), "'", "''")
    End Function

    ''' <summary>
    ''' Prices a newly entered article in the current row. Returns True when DevuelvePrecio succeeds
    ''' and the quantity suits the unit; on a pricing error it removes the selected rows (unless the
    ''' current row is the last) and returns False.
    ''' </summary>
    Private Function AddArticulo() As Boolean
        Dim respuesta As Boolean = False
        Dim cantidad As Decimal
        Dim codigoUnidad As String = ""
        Dim codigoCliente As String
        Dim mdbConnection As Common.DbConnection
        Dim codigo1, codigo2 As String

        codigoCliente = Me.Cliente.Text

        ' The cell text is turned into a Decimal by implicit conversion, so a non-numeric quantity
        ' raises an exception here.
        cantidad = Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString
        codigo1 = Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString
        codigo2 = ""

        Dim mgArticulos As New ManagerProducts(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        ' Whatever code was typed is first turned into the principal code; the alternate code is
        ' fetched only for display when the ini mode is not "1".
        codigo1 = mgArticulos.CodigoPrincipalDeArticulo(codigo1)

        If Me.tipoCodigoArticulo <> "1" Then
            codigo2 = mgArticulos.CodigoAlternoDeArticulo(codigo1, CInt(tipoCodigoArticulo))
        End If

        Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        mdbConnection = mdb.CreateDBConnection
        mdbConnection.Open()
        Dim funcion As New Functions(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim ArrTmp(,) As String
        ' ArrTmp is a 15-by-rows matrix describing every grid row, the blank one included: slot 1
        ' holds the quantity, slot 2 the article code, slot 4 the unit and slot 13 an empty
        ' string.
        ReDim ArrTmp(14, Me.DataGrid.Rows.Count - 1)
        Dim cont As Short = 0
        For cont = 0 To Me.DataGrid.Rows.Count - 1
            ArrTmp.SetValue(Me.DataGrid.Item(Me.Articulo.Name, cont).Value.ToString, 2, cont)
            ArrTmp.SetValue("", 13, cont)
            ArrTmp.SetValue(Me.DataGrid.Item(Me.Cantidad.Name, cont).Value.ToString, 1, cont)
            ' An empty unit cell is set to "" so that Value.ToString on the next line has a value
            ' to convert.
            If Me.DataGrid.Item(Me.Unidad.Name, cont).Value = Nothing Then
                'si no hay una unidad se selecciona una por defecto
                Me.DataGrid.Item(Me.Unidad.Name, cont).Value = ""
            End If
            ArrTmp.SetValue(Me.DataGrid.Item(Me.Unidad.Name, cont).Value.ToString, 4, cont)
        Next

        ' The unit argument is "" here, unlike ModificarPartida, which passes the row's unit;
        ' DevuelvePrecio's CodigoUnidad is then written back to the row.
        Dim devuelvePrecio As New DevuelvePrecio(codigoCliente, cantidad, codigo1, codigoUnidad, ArrTmp, mdb.ConnectionString, Application.StartupPath, MainVentaRuta.Company.Id)

        If devuelvePrecio.Error = False Then
            ' A fractional quantity is checked against the ENT_UND flag of the unit; with quantity
            ' 1.5, Math.Round gives 2, which differs from 1.5, so the unit is looked up and a flag
            ' of "1" rejects the row.
            If Math.Round(cantidad) <> cantidad Then
                Dim rowUnd As Data.Common.DbDataReader = mdb.ExecuteReader("SELECT ENT_UND FROM tblCatUnidades WHERE COD_UND='" & TextoSql(devuelvePrecio.CodigoUnidad) & "';", mdbConnection)
                If rowUnd.HasRows = True Then
                    rowUnd.Read()
                    'si la unidad no admite fracciones
                    If rowUnd.GetString(0) = Convert.ToString(1) Then
                        rowUnd.Close()
                        mdbConnection.Close()
                        MessageBox.Show("El Artículo no admite fracciones", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return respuesta
                    End If
                End If
                rowUnd.Close()
            End If

            Dim rowArt As Data.Common.DbDataReader = mdb.ExecuteReader("SELECT COD1_ART FROM tblCatArticulos WHERE COD1_ART='" & TextoSql(codigo1) & "'", mdbConnection)
            If rowArt.HasRows = True Then
                rowArt.Read()
                ' The article cell is rewritten with the catalog's principal code in mode "1", or
                ' with the alternate code otherwise, so the row shows a normalized code.
                If Me.tipoCodigoArticulo = "1" Then
                    Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = rowArt.GetString(0)
                Else
                    Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = codigo2
                End If
            End If
            rowArt.Close()

            ' A row that is not the last already has a description slot and it is replaced; the
            ' last row is new, so its description is appended, keeping the list aligned with the
            ' grid.
            If Me.DataGrid.CurrentCell.RowIndex <> Me.DataGrid.Rows.Count - 1 Then
                Me.ArrayDescripcionArticulos(Me.DataGrid.CurrentCell.RowIndex) = devuelvePrecio.DescripcionArticulo
            Else
                Me.ArrayDescripcionArticulos.Add(devuelvePrecio.DescripcionArticulo)
            End If
            ' AddArticulo writes the price with four decimals, while ModificarPartida uses two.
            Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.CurrentCell.RowIndex).Value = devuelvePrecio.PrecioConImpuesto.ToString("#,##0.0000")
            Dim dg As DataGridViewComboBoxCell = CType(Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex), DataGridViewComboBoxCell)
            Dim arrunidades As ArrayList = GetUnidadesArticulo(devuelvePrecio.Codigo1Articulo)
            ' The unit cell is replaced with a new combo cell holding only this article's units,
            ' then set to the unit DevuelvePrecio chose, which must be one of those items for the
            ' combo to show it.
            Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex) = FillUnidadesArticulo(arrunidades)
            Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value = devuelvePrecio.CodigoUnidad
            mdbConnection.Close()
            respuesta = True
            'si hay un error ,eliminar el row con error
        Else
            If Me.DataGrid.CurrentCell.RowIndex <> Me.DataGrid.Rows.Count - 1 Then
                Me.DeleteRows()
            End If
            mdbConnection.Close()
        End If
        Return respuesta
    End Function

    ''' <summary>
    ''' Reprices an existing row after its unit or the client changes, using the row's current unit.
    ''' It mirrors AddArticulo, but always replaces the row's description slot, so the row must
    ''' already have one, and it does nothing to the grid when pricing fails.
    ''' </summary>
    Private Function ModificarPartida() As Boolean
        Dim respuesta As Boolean = False
        Dim cantidad As Decimal
        Dim codigoUnidad As String
        Dim codigoCliente As String
        Dim mdbConnection As Common.DbConnection
        Dim codigo1, codigo2 As String

        codigoCliente = Me.Cliente.Text

        cantidad = Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString
        codigo1 = Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString
        codigoUnidad = ""
        ' An empty unit cell leaves codigoUnidad as "", which lets DevuelvePrecio choose a unit.
        If Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value <> Nothing Then
            codigoUnidad = Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString
        End If

        Dim mgArticulos As New ManagerProducts(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        codigo2 = ""

        codigo1 = mgArticulos.CodigoPrincipalDeArticulo(codigo1)

        If Me.tipoCodigoArticulo <> "1" Then
            codigo2 = mgArticulos.CodigoAlternoDeArticulo(codigo1, CInt(tipoCodigoArticulo))
        End If

        Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        mdbConnection = mdb.CreateDBConnection
        mdbConnection.Open()
        Dim funcion As New Functions(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim ArrTmp(,) As String
        ReDim ArrTmp(14, Me.DataGrid.Rows.Count - 1)
        Dim cont As Short = 0
        For cont = 0 To Me.DataGrid.Rows.Count - 1
            ArrTmp.SetValue(Me.DataGrid.Item(Me.Articulo.Name, cont).Value.ToString, 2, cont)
            ArrTmp.SetValue("", 13, cont)
            ArrTmp.SetValue(Me.DataGrid.Item(Me.Cantidad.Name, cont).Value.ToString, 1, cont)
            If Me.DataGrid.Item(Me.Unidad.Name, cont).Value = Nothing Then
                'si no hay una unidad se selecciona una por defecto
                Me.DataGrid.Item(Me.Unidad.Name, cont).Value = ""
            End If
            ArrTmp.SetValue(Me.DataGrid.Item(Me.Unidad.Name, cont).Value.ToString, 4, cont)
        Next

        Dim devuelvePrecio As New DevuelvePrecio(codigoCliente, cantidad, codigo1, codigoUnidad, ArrTmp, mdb.ConnectionString, Application.StartupPath, MainVentaRuta.Company.Id)

        If devuelvePrecio.Error = False Then
            If Math.Round(cantidad) <> cantidad Then
                Dim rowUnd As Data.Common.DbDataReader = mdb.ExecuteReader("SELECT ENT_UND FROM tblCatUnidades WHERE COD_UND='" & TextoSql(devuelvePrecio.CodigoUnidad) & "';", mdbConnection)
                If rowUnd.HasRows = True Then
                    rowUnd.Read()
                    'si la unidad no admite fracciones
                    If rowUnd.GetString(0) = Convert.ToString(1) Then
                        rowUnd.Close()
                        mdbConnection.Close()
                        MessageBox.Show("El Artículo no admite fracciones", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return respuesta
                    End If
                End If
                rowUnd.Close()
            End If

            Dim rowArt As Data.Common.DbDataReader = mdb.ExecuteReader("SELECT COD1_ART FROM tblCatArticulos WHERE COD1_ART='" & TextoSql(codigo1) & "'", mdbConnection)
            If rowArt.HasRows = True Then
                rowArt.Read()
                If Me.tipoCodigoArticulo = "1" Then
                    Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = rowArt.GetString(0)
                Else
                    Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = codigo2
                End If
            End If
            rowArt.Close()
            Me.ArrayDescripcionArticulos(Me.DataGrid.CurrentCell.RowIndex) = devuelvePrecio.DescripcionArticulo
            Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.CurrentCell.RowIndex).Value = devuelvePrecio.PrecioConImpuesto.ToString("#,##0.00")
            Dim dg As DataGridViewComboBoxCell = CType(Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex), DataGridViewComboBoxCell)
            Dim arrunidades As ArrayList = GetUnidadesArticulo(devuelvePrecio.Codigo1Articulo)
            Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex) = FillUnidadesArticulo(arrunidades)
            Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value = devuelvePrecio.CodigoUnidad
            mdbConnection.Close()
            respuesta = True
        End If
        mdbConnection.Close()
        Return respuesta
    End Function

    ''' <summary>
    ''' Returns True when the code is found in tblCatClientes and, on success, puts the client's
    ''' name in NombreCliente; on failure the label keeps its old text.
    ''' </summary>
    Private Function ExisteCliente(ByVal CodigoCliente As String) As Boolean
        Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim mdbConnection As Common.DbConnection = mdb.CreateDBConnection
        mdbConnection.Open()
        Dim mdbDataReader As Data.Common.DbDataReader
        Dim Respuesta As Boolean = False
        mdbDataReader = mdb.ExecuteReader("SELECT COD_CLI, NOM_CLI FROM tblCatClientes WHERE COD_CLI='" & TextoSql(CodigoCliente) & "'", mdbConnection)
        If mdbDataReader.HasRows Then
            mdbDataReader.Read()
            Respuesta = True
            NombreCliente.Text = mdbDataReader.GetString(1)
        Else
            Respuesta = False
        End If
        mdbConnection.Close()
        Return Respuesta
    End Function

   ''' <summary>
   ''' Handles keys both on the grid and on the editing text box. The first block filters characters
   ''' by column; the second acts on Enter, which other handlers also send by calling this method
   ''' directly.
   ''' </summary>
   Private Sub DataGrid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _
      DataGrid.KeyPress, Cell.KeyPress
      Select Case Me.DataGrid.CurrentCell.ColumnIndex
         ' Numeric columns accept digits, backspace and a single '.'; a second '.' is rejected
         ' because Cell.Text already contains one.
         Case 0, 3, 4, 9
            If Char.IsDigit(e.KeyChar) = True Then
               e.Handled = False
            ElseIf e.KeyChar = Chr(46) Then
               If Cell.Text.IndexOf("."c) >= 0 Then
                  e.Handled = True
               Else
                  e.Handled = False
               End If
            ElseIf e.KeyChar = Convert.ToChar(Keys.Back) Then
               e.Handled = False
            Else
               e.Handled = True
            End If
         Case 1
            ' Column 1 rejects the apostrophe character.
            If e.KeyChar = Chr(39) Then
               e.Handled = True
            Else
               e.Handled = False
            End If
      End Select
      If e.KeyChar = Convert.ToChar(Keys.Enter) Then
         Select Case Me.DataGrid.CurrentCell.ColumnIndex
            ' Enter in column 5 on a row with a positive payment adds a new payment row and
            ' refreshes the total.
            Case 5
               If (Me.DataGrid.Item(Me.Abono.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString.Length > 0) AndAlso (Convert.ToDecimal(Me.DataGrid.Item(Me.Abono.Name, Me.DataGrid.CurrentCell.RowIndex).Value) > 0) Then
                  Me.AgregarRowPago()
                  Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
               End If
            Case 1 '1= columna artículo
               ' A zero quantity becomes 1.00 before pricing, so pressing Enter on a bare article
               ' code prices one unit.
               If Convert.ToDecimal(Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value) = 0 Then
                  Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value = Convert.ToDecimal("1").ToString("#,##0.00")
               End If
               If Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = Nothing Then
                  Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = ""
               End If
               If Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString.Length > 0 Then
                  If Me.AddArticulo Then
                     Dim clearRow As Short
                     ' Pricing the blank last row turns it into a real row, so a fresh blank row
                     ' is added below it.
                     If Me.DataGrid.CurrentCell.RowIndex = Me.DataGrid.Rows.Count - 1 Then
                        Me.AddRow()
                     End If
                     ' Only sales and exchanges require the article and unit to be in the
                     ' liquidation's load.
                     If Me.Registro.SelectedIndex = 0 Or Me.Registro.SelectedIndex = 4 Then
                        If Me.ExisteArticulo(Me.FolioLiquidaciones.Text, Me.DataGrid(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString, Me.DataGrid(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString) = False Then
                           If MessageBox.Show("No existe el articulo " & Me.DataGrid(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString & " con la unidad " & Me.DataGrid(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString & " , ¿Desea seleccionar otra unidad?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                              ' Choosing Yes moves on with Tab and records the row so that
                              ' CheckFocus, called from Paint, puts focus on its unit cell.
                              SendKeys.Send("{Tab}")
                              Me.rowNumber = CType(Me.DataGrid.CurrentCell.RowIndex, Short)
                           Else
                              clearRow = CType(Me.DataGrid.CurrentCell.RowIndex, Short)
                              ' Choosing No schedules the row for removal in the Paint handler
                              ' instead of removing it inside this key handler.
                              deleteRowIndex = clearRow
                           End If
                        Else
                           ' Moving to the next row's quantity can fail when no such row exists;
                           ' that failure is ignored.
                           Try
                              Me.DataGrid.CurrentCell = Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.CurrentCell.RowIndex + 1)
                           Catch ex As Exception

                           End Try
                        End If
                     Else
                        Me.DataGrid.CurrentCell = Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.CurrentCell.RowIndex + 1)
                     End If
                     Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
                  End If

               End If
            Case 0 '0= columna cantidad
               SendKeys.Send("{Tab}")
            Case 3 '3= columna precio
               Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
         End Select

      End If
   End Sub

    ''' <summary>
    ''' Returns the movement total and, on the payment tab, also caps each payment at its balance in
    ''' the grid. Any conversion error on an article row shows a message and returns 0, which
    ''' FunctionsBar_ItemClicked treats as nothing to save.
    ''' </summary>
    Private Function CalculaTotal() As Decimal
        Dim Respuesta As Decimal = 0
        Dim Cont As Short = 0
        If Me.Registro.SelectedIndex = 1 Then
            For Cont = 0 To Me.DataGrid.Rows.Count - 1
                ' A payment above the document's balance is cut to the balance; balance 100.00
                ' with payment 150.00 leaves 100.00 in the cell and adds 100.00 to the total.
                If Convert.ToDecimal(Me.DataGrid.Item(Me.Abono.Name, Cont).Value) > Convert.ToDecimal(Me.DataGrid.Item(Me.Saldo.Name, Cont).Value) Then
                    Me.DataGrid.Item(Me.Abono.Name, Cont).Value = Me.DataGrid.Item(Me.Saldo.Name, Cont).Value
                End If
                Respuesta += Convert.ToDecimal(Me.DataGrid.Item(Me.Abono.Name, Cont).Value)
            Next
        Else
            'Validar si existe un precio o una cantidad incorrectos
            For Cont = 0 To Me.DataGrid.Rows.Count - 2
                Try
                    Respuesta += Convert.ToDecimal(Me.DataGrid.Item(Me.Precio.Name, Cont).Value) * Convert.ToDecimal(Me.DataGrid.Item(Me.Cantidad.Name, Cont).Value)
                Catch ex As Exception
                    MessageBox.Show(ex.Message & " Revise las cantidades y precios de la fila: " & (Cont + 1).ToString, "Información de validación", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Respuesta = 0
                    Return Respuesta
                End Try
            Next
        End If
        Return Respuesta
    End Function

   ''' <summary>
   ''' Rebuilds the list with the folio of each movement of the given type, in collection order, so
   ''' list position equals collection index for the View methods.
   ''' </summary>
   Private Sub FillListView(ByVal typeMovement As Pacific.TypeMovement)
      Dim Cont As Short = 0
      ListView.Items.Clear()
      Select Case typeMovement
         Case TypeMovement.Venta 'Si es una Venta
            For Cont = 0 To Me.ArrayVentas.Count - 1
               If Me.ArrayVentas.Count > 0 Then
                  Me.ListView.Items.Add(Me.ArrayVentas.Item(Cont).Folio, 0)
               End If
            Next
         Case TypeMovement.Pedido
            For Cont = 0 To Me.ArrayPedidos.Count - 1
               If Me.ArrayPedidos.Count > 0 Then
                  Me.ListView.Items.Add(Me.ArrayPedidos.Item(Cont).Folio, 0)
               End If
            Next
         Case TypeMovement.Pago
            For Cont = 0 To Me.ArrayPagos.Count - 1
               If Me.ArrayPagos.Count > 0 Then
                  Me.ListView.Items.Add(Me.ArrayPagos.Item(Cont).Folio, 0)
               End If
            Next
         Case TypeMovement.Devolucion
            For Cont = 0 To Me.ArrayDevoluciones.Count - 1
               If Me.ArrayDevoluciones.Count > 0 Then
                  Me.ListView.Items.Add(Me.ArrayDevoluciones.Item(Cont).Folio, 0)
               End If
            Next
         Case TypeMovement.Intercambio
            For Cont = 0 To Me.ArrayIntercambios.Count - 1
               If Me.ArrayIntercambios.Count > 0 Then
                  Me.ListView.Items.Add(Me.ArrayIntercambios.Item(Cont).Folio, 0)
               End If
            Next
      End Select
   End Sub

   ''' <summary>
   ''' Loads the selected sale back into the form: header fields, one grid row per detail with its
   ''' unit list, a rebuilt description list and a trailing blank row. Callers invoke it only when
   ''' an item is selected, so Venta is set.
   ''' </summary>
   Private Sub ViewVenta()
      Dim mdbConnection As Common.DbConnection = Nothing
      Me.ArrayDescripcionArticulos = New ArrayList
      Dim i, cont As Short
      Dim item As Object
      Dim Venta As Pacific.Venta = Nothing
      cont = 0
      ' With several selected items, the last one in SelectedIndices is shown.
      For Each item In ListView.SelectedIndices
         cont = CShort(item)
         Venta = CType(ArrayVentas.Item(ListView.Items(cont).Index), Pacific.Venta)
      Next
      Me.Folio.Text = Venta.Folio
      Me.Cliente.Text = Venta.CodigoCliente
      ExisteCliente(Venta.CodigoCliente)
      Me.TipoVenta.SelectedIndex = Venta.Tipo
      Me.Total.Text = Venta.Total
      ClearDatagrid()
      i = 0
      For i = 0 To Venta.Detalles.Count - 1
         AddRow()
         Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.Rows.Count - 1).Value = Venta.Detalles.Item(i).Cantidad
         Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.Rows.Count - 1).Value = Venta.Detalles.Item(i).CodigoArticulo
         Dim arrunidades As ArrayList = GetUnidadesArticulo(Venta.Detalles.Item(i).CodigoArticulo)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1) = FillUnidadesArticulo(arrunidades)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1).Value = Venta.Detalles.Item(i).CodigoUnidad
         Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.Rows.Count - 1).Value = Venta.Detalles.Item(i).Precio
         ' Details saved without a description are looked up by article code in tblCatArticulos;
         ' when the article is not found no description entry is added.
         If Venta.Detalles.Item(i).Descripcion1Articulo = String.Empty Then
            Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            mdbConnection = mdb.CreateDBConnection
            If mdbConnection.State <> ConnectionState.Open Then mdbConnection.Open()
            Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT DES1_ART FROM tblCatArticulos WHERE COD1_ART='" & TextoSql(Venta.Detalles.Item(i).CodigoArticulo) & "'", mdbConnection)
            If mdbDataReader.HasRows Then
               mdbDataReader.Read()
               Me.ArrayDescripcionArticulos.Add(mdbDataReader.Item("DES1_ART"))
            End If
            mdbDataReader.Close()
            mdbConnection.Close()
         Else
            Me.ArrayDescripcionArticulos.Add(Venta.Detalles.Item(i).Descripcion1Articulo)
         End If
      Next
      'Cerrar Conexion 
      If Not mdbConnection Is Nothing Then
         If mdbConnection.State = ConnectionState.Open Then mdbConnection.Close()
      End If
      AddRow()
   End Sub

   ''' <summary>
   ''' Loads the selected payment: one row per detail with its amount and document folio, then
   ''' FillDocumentosCargos completes that row's other columns from the document data.
   ''' </summary>
   Private Sub ViewPago()
      Dim i, cont As Short
      Dim item As Object
      Dim Pago As Pacific.Pago = Nothing
      cont = 0
      For Each item In ListView.SelectedIndices
         cont = CShort(item)
         Pago = CType(ArrayPagos.Item(ListView.Items(cont).Index), Pacific.Pago)
      Next
      Me.Folio.Text = Pago.Folio
      Cliente.Text = Pago.CodigoCliente
      ExisteCliente(Pago.CodigoCliente)
      Me.Total.Text = Pago.Total
      ClearDatagrid()
      i = 0
      For i = 0 To Pago.Detalles.Count - 1
         AgregarRowPago()
         Me.DataGrid.Item(Me.Abono.Name, Me.DataGrid.Rows.Count - 1).Value = Pago.Detalles.Item(i).Abono
         Me.DataGrid.Item(Me.FolioDocumento.Name, Me.DataGrid.Rows.Count - 1).Value = Pago.Detalles.Item(i).FolioReferencia
         FillDocumentosCargos(Pago.CodigoCliente, Pago.Detalles.Item(i).FolioReferencia)
      Next
   End Sub

   ''' <summary>
   ''' Same as ViewVenta for orders, except there is no sale type to select.
   ''' </summary>
   Private Sub ViewPedido()
      Dim mdbConnection As Common.DbConnection = Nothing
      Me.ArrayDescripcionArticulos = New ArrayList
      Dim i, cont As Short
      Dim item As Object
      Dim Pedido As Pacific.Pedido = Nothing
      cont = 0
      For Each item In ListView.SelectedIndices
         cont = CShort(item)
         Pedido = CType(ArrayPedidos.Item(ListView.Items(cont).Index), Pacific.Pedido)
      Next
      Me.Folio.Text = Pedido.Folio
      Cliente.Text = Pedido.CodigoCliente
      ExisteCliente(Pedido.CodigoCliente)
      Me.Total.Text = Pedido.Total
      ClearDatagrid()
      i = 0
      For i = 0 To Pedido.Detalles.Count - 1
         AddRow()
         Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.Rows.Count - 1).Value = Pedido.Detalles.Item(i).Cantidad
         Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.Rows.Count - 1).Value = Pedido.Detalles.Item(i).CodigoArticulo
         Dim arrunidades As ArrayList = GetUnidadesArticulo(Pedido.Detalles.Item(i).CodigoArticulo)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1) = FillUnidadesArticulo(arrunidades)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1).Value = Pedido.Detalles.Item(i).CodigoUnidad
         Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.Rows.Count - 1).Value = Pedido.Detalles.Item(i).Precio
         If Pedido.Detalles.Item(i).Descripcion1Articulo = String.Empty Then
            Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            mdbConnection = mdb.CreateDBConnection
            If mdbConnection.State <> ConnectionState.Open Then mdbConnection.Open()
            Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT DES1_ART FROM tblCatArticulos WHERE COD1_ART='" & TextoSql(Pedido.Detalles.Item(i).CodigoArticulo) & "'", mdbConnection)
            If mdbDataReader.HasRows Then
               mdbDataReader.Read()
               Me.ArrayDescripcionArticulos.Add(mdbDataReader.Item("DES1_ART"))
            End If
            mdbDataReader.Close()
            mdbConnection.Close()
         Else
            Me.ArrayDescripcionArticulos.Add(Pedido.Detalles.Item(i).Descripcion1Articulo)
         End If
      Next
      'Cerrar Conexion 
      If Not mdbConnection Is Nothing Then
         If mdbConnection.State = ConnectionState.Open Then mdbConnection.Close()
      End If
      AddRow()
   End Sub

   ''' <summary>
   ''' Same as ViewVenta for returns, without a sale type.
   ''' </summary>
   Private Sub ViewDevolucion()
      Dim mdbConnection As Common.DbConnection = Nothing
      Me.ArrayDescripcionArticulos = New ArrayList
      Dim i, cont As Short
      Dim item As Object
      Dim Devolucion As Pacific.Devolucion = Nothing
      cont = 0
      For Each item In ListView.SelectedIndices
         cont = CShort(item)
         Devolucion = CType(ArrayDevoluciones.Item(ListView.Items(cont).Index), Pacific.Devolucion)
      Next
      Me.Folio.Text = Devolucion.Folio
      Cliente.Text = Devolucion.CodigoCliente
      ExisteCliente(Devolucion.CodigoCliente)
      Me.Total.Text = Devolucion.Total
      ClearDatagrid()
      i = 0
      For i = 0 To Devolucion.Detalles.Count - 1
         AddRow()
         Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.Rows.Count - 1).Value = Devolucion.Detalles.Item(i).Cantidad
         Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.Rows.Count - 1).Value = Devolucion.Detalles.Item(i).CodigoArticulo
         Dim arrunidades As ArrayList = GetUnidadesArticulo(Devolucion.Detalles.Item(i).CodigoArticulo)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1) = FillUnidadesArticulo(arrunidades)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1).Value = Devolucion.Detalles.Item(i).CodigoUnidad
         Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.Rows.Count - 1).Value = Devolucion.Detalles.Item(i).Precio
         If Devolucion.Detalles.Item(i).Descripcion1Articulo = String.Empty Then
            Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            mdbConnection = mdb.CreateDBConnection
            If mdbConnection.State <> ConnectionState.Open Then mdbConnection.Open()
            Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT DES1_ART FROM tblCatArticulos WHERE COD1_ART='" & TextoSql(Devolucion.Detalles.Item(i).CodigoArticulo) & "'", mdbConnection)
            If mdbDataReader.HasRows Then
               mdbDataReader.Read()
               Me.ArrayDescripcionArticulos.Add(mdbDataReader.Item("DES1_ART"))
            End If
            mdbDataReader.Close()
            mdbConnection.Close()
         Else
            Me.ArrayDescripcionArticulos.Add(Devolucion.Detalles.Item(i).Descripcion1Articulo)
         End If
      Next
      'Cerrar Conexion 
      If Not mdbConnection Is Nothing Then
         If mdbConnection.State = ConnectionState.Open Then mdbConnection.Close()
      End If
      AddRow()
   End Sub

   ''' <summary>
   ''' Same as ViewVenta for exchanges, without a sale type.
   ''' </summary>
   Private Sub ViewIntercambio()
      Dim mdbConnection As Common.DbConnection = Nothing
      Me.ArrayDescripcionArticulos = New ArrayList
      Dim i, cont As Short
      Dim item As Object
      Dim Intercambio As Pacific.Intercambio = Nothing
      cont = 0
      For Each item In ListView.SelectedIndices
         cont = CShort(item)
         Intercambio = CType(ArrayIntercambios.Item(ListView.Items(cont).Index), Pacific.Intercambio)
      Next
      Me.Folio.Text = Intercambio.Folio
      Cliente.Text = Intercambio.CodigoCliente
      ExisteCliente(Intercambio.CodigoCliente)
      Me.Total.Text = Intercambio.Total
      ClearDatagrid()
      i = 0
      For i = 0 To Intercambio.Detalles.Count - 1
         AddRow()
         Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.Rows.Count - 1).Value = Intercambio.Detalles.Item(i).Cantidad
         Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.Rows.Count - 1).Value = Intercambio.Detalles.Item(i).CodigoArticulo
         Dim arrunidades As ArrayList = GetUnidadesArticulo(Intercambio.Detalles.Item(i).CodigoArticulo)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1) = FillUnidadesArticulo(arrunidades)
         Me.DataGrid.Item(Me.Unidad.Name, Me.DataGrid.Rows.Count - 1).Value = Intercambio.Detalles.Item(i).CodigoUnidad
         Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.Rows.Count - 1).Value = Intercambio.Detalles.Item(i).Precio
         If Intercambio.Detalles.Item(i).Descripcion1Articulo = String.Empty Then
            Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            mdbConnection = mdb.CreateDBConnection
            If mdbConnection.State <> ConnectionState.Open Then mdbConnection.Open()
            Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT DES1_ART FROM tblCatArticulos WHERE COD1_ART='" & TextoSql(Intercambio.Detalles.Item(i).CodigoArticulo) & "'", mdbConnection)
            If mdbDataReader.HasRows Then
               mdbDataReader.Read()
               Me.ArrayDescripcionArticulos.Add(mdbDataReader.Item("DES1_ART"))
            End If
            mdbDataReader.Close()
            mdbConnection.Close()
         Else
            Me.ArrayDescripcionArticulos.Add(Intercambio.Detalles.Item(i).Descripcion1Articulo)
         End If
      Next
      'Cerrar Conexion 
      If Not mdbConnection Is Nothing Then
         If mdbConnection.State = ConnectionState.Open Then mdbConnection.Close()
      End If
      AddRow()
   End Sub

   Private Sub ClearDatagrid()
      Dim cont2 As Short
      ' Rows are removed from the bottom up so that the remaining indices stay valid while
      ' removing.
      For cont2 = CType(Me.DataGrid.RowCount - 1, Int16) To 0 Step -1
         Me.DataGrid.Rows.Remove(Me.DataGrid.Rows(cont2))
      Next
   End Sub

   ''' <summary>
   ''' Appends a row with quantity and price 0.00 and an empty article, the blank entry row used on
   ''' article tabs.
   ''' </summary>
   Private Sub AddRow()
      Me.DataGrid.Rows.Add()
      Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.Rows.Count - 1).Value = Convert.ToDecimal("0").ToString("#,##0.00")
      Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.Rows.Count - 1).Value = ""
      Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.Rows.Count - 1).Value = Convert.ToDecimal("0").ToString("#,##0.00")
   End Sub

   ''' <summary>
   ''' Appends a payment row with amount 0.00 and an empty document folio; FillDocumentosCargos
   ''' fills the remaining columns.
   ''' </summary>
   Private Sub AgregarRowPago()
      Me.DataGrid.Rows.Add()
      Me.DataGrid.Item(Me.Abono.Name, Me.DataGrid.Rows.Count - 1).Value = Convert.ToDecimal("0").ToString("#,##0.00")
      Me.DataGrid.Item(Me.FolioDocumento.Name, Me.DataGrid.Rows.Count - 1).Value = ""
   End Sub

   ''' <summary>
   ''' Opens the selected movement with the View method of the active tab.
   ''' </summary>
   Private Sub ListView_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView.SelectedIndexChanged
      If Me.ListView.SelectedIndices.Count > 0 Then
         Select Case Me.Registro.SelectedIndex
            Case 0 'Si es una Venta
               ViewVenta()
            Case 1
               ViewPago()
            Case 2
               ViewPedido()
            Case 3
               ViewDevolucion()
            Case 4
               ViewIntercambio()
         End Select
      End If
   End Sub

   ''' <summary>
   ''' Returns the unit codes listed for the article in tblUndCosPreArt, in query order; an unknown
   ''' code gives an empty list.
   ''' </summary>
   Private Function GetUnidadesArticulo(ByVal Codigo1Articulo As String) As ArrayList
      Dim ArrayUnidades As New ArrayList
      Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
      Dim mdbConnection As Common.DbConnection = mdb.CreateDBConnection
      mdbConnection.Open()
      Dim mdbDataReader = mdb.ExecuteReader("SELECT COD_UND, COS_PRO FROM tblUndCosPreArt WHERE COD1_ART='" & TextoSql(Codigo1Articulo) & "';", mdbConnection)
      While mdbDataReader.Read()
         ArrayUnidades.Add(mdbDataReader.GetString(0))
      End While
      mdbDataReader.Close()
      mdbConnection.Close()
      Return ArrayUnidades
   End Function

   ''' <summary>
   ''' Builds a fresh combo cell whose items are the given unit codes, so each row can offer a
   ''' different unit list.
   ''' </summary>
   Private Function FillUnidadesArticulo(ByVal ArrayUnidades As ArrayList) As DataGridViewComboBoxCell
      Dim cellComboBox As New DataGridViewComboBoxCell
      Dim Cont As Short = 0
      For Cont = 0 To ArrayUnidades.Count - 1
         cellComboBox.Items.Add(ArrayUnidades.Item(Cont).ToString)
      Next
      Return cellComboBox
   End Function

    Private Sub RegistraMovimientos_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

   ''' <summary>
   ''' Removes every row that has a selected cell, except the last row and a cell in edit mode,
   ''' together with its description entry; errors are ignored. A blank row is added back if the
   ''' grid ends up empty, and the total is recalculated.
   ''' </summary>
   Private Sub DeleteRows()
      Dim selectedItem As Object
      Dim rowIndex As Integer
      For Each selectedItem In Me.DataGrid.SelectedCells
         Dim oCell As DataGridViewCell = CType(selectedItem, DataGridViewCell)
         If oCell.RowIndex >= 0 And oCell.RowIndex <> Me.DataGrid.RowCount - 1 And Not oCell.IsInEditMode Then
            Try
               rowIndex = oCell.RowIndex
               Me.DataGrid.Rows.RemoveAt(rowIndex)
               Me.ArrayDescripcionArticulos.RemoveAt(rowIndex)
               Me.DescripcionArticulo.Text = ""
            Catch ex As Exception

            End Try           
         End If
      Next
      If Me.DataGrid.RowCount = 0 Then
         AddRow()
      End If
      Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
   End Sub

   Private Sub eliminasRenglones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles eliminasRenglones.Click
      DeleteRows()
   End Sub

   ''' <summary>
   ''' Changing tab resets the form for the new movement type, moves the shared SplitContainer onto
   ''' the new page and shows that type's saved folios. The article search is disabled on payments,
   ''' which also stops F7.
   ''' </summary>
   Private Sub Registro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Registro.SelectedIndexChanged
      FillControls()
      AgregarControls()
      Me.FunctionSearchArticulos.Enabled = True
      Select Case Registro.SelectedIndex
         Case 0
            Label4.Text = Registro.TabPages(0).Text
            FillListView(TypeMovement.Venta)
         Case 1
            Label4.Text = Registro.TabPages(1).Text
            Me.FunctionSearchArticulos.Enabled = False
            FillListView(TypeMovement.Pago)
         Case 2
            Label4.Text = Registro.TabPages(2).Text
            FillListView(TypeMovement.Pedido)
         Case 3
            Label4.Text = Registro.TabPages(3).Text
            AgregarControls()
            FillListView(TypeMovement.Devolucion)
         Case 4
            Label4.Text = Registro.TabPages(4).Text
            FillListView(TypeMovement.Intercambio)
      End Select
   End Sub

   ''' <summary>
   ''' Carries out the deferred actions set by the key and dirty-state handlers: removing a declined
   ''' row with its description, then moving focus to a unit cell through CheckFocus.
   ''' </summary>
   Private Sub RegistraMovimientos_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
       If deleteRowIndex >= 0 Then
           Me.DataGrid.Rows.RemoveAt(CInt(deleteRowIndex))
           Me.ArrayDescripcionArticulos.RemoveAt(CInt(deleteRowIndex))
           Me.DescripcionArticulo.Text = ""
           deleteRowIndex = -1
       End If
       CheckFocus()
   End Sub

   ''' <summary>
   ''' Empties the page being left, so the shared controls can be placed on the next page by
   ''' AgregarControls.
   ''' </summary>
   Private Sub Registro_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles Registro.Selecting
      Dim ctr As Control
      For Each ctr In Registro.TabPages(Registro.SelectedIndex).Controls
         Registro.TabPages(Registro.SelectedIndex).Controls.Remove(ctr)
      Next
   End Sub

   Private Sub RemoveControls()
      Dim ctr As Control
      For Each ctr In Registro.TabPages(0).Controls
         Registro.TabPages(0).Controls.Remove(ctr)
      Next
   End Sub

   ''' <summary>
   ''' One SplitContainer is shared by all tabs and moved onto the selected page. Sales show the
   ''' sale type, total and article description; payments show the total without a description;
   ''' orders show total and description; returns and exchanges show only the description.
   ''' </summary>
   Private Sub AgregarControls()
      Me.Registro.TabPages(Me.Registro.SelectedIndex).Controls.Add(Me.SplitContainer)
      Select Case Registro.SelectedIndex
         Case 0  'Ventas
            SplitContainer.Panel1.Controls.Add(TipoVenta)
            SplitContainer.Panel1.Controls.Add(Label3)
            SplitContainer.Panel2.Controls.Add(Total)
            SplitContainer.Panel2.Controls.Add(DescripcionArticulo)
            SplitContainer.Panel2.Controls.Add(Me.label8)
         Case 1 'Pagos de clientes
            SplitContainer.Panel1.Controls.Remove(TipoVenta)
            SplitContainer.Panel1.Controls.Remove(Label3)
            SplitContainer.Panel2.Controls.Add(Total)
            SplitContainer.Panel2.Controls.Remove(DescripcionArticulo)
            SplitContainer.Panel2.Controls.Add(Me.label8)
         Case 2 'Pedido
            SplitContainer.Panel1.Controls.Remove(TipoVenta)
            SplitContainer.Panel1.Controls.Remove(Label3)
            SplitContainer.Panel2.Controls.Add(Total)
            SplitContainer.Panel2.Controls.Add(DescripcionArticulo)
            SplitContainer.Panel2.Controls.Add(Me.label8)
         Case 3 'Devoluciones
            SplitContainer.Panel1.Controls.Remove(TipoVenta)
            SplitContainer.Panel1.Controls.Remove(Label3)
            SplitContainer.Panel2.Controls.Remove(Total)
            SplitContainer.Panel2.Controls.Add(DescripcionArticulo)
            SplitContainer.Panel2.Controls.Remove(Me.label8)
         Case 4 'Intercambios
            SplitContainer.Panel1.Controls.Remove(TipoVenta)
            SplitContainer.Panel1.Controls.Remove(Label3)
            SplitContainer.Panel2.Controls.Remove(Total)
            SplitContainer.Panel2.Controls.Add(DescripcionArticulo)
            SplitContainer.Panel2.Controls.Remove(Me.label8)
      End Select
   End Sub

   ''' <summary>
   ''' Commits edits in column 2 as soon as they start, instead of waiting for the cell to be left,
   ''' and reprices the row on the sales, order, return and exchange tabs; edits in column 9 are
   ''' committed without repricing. The total is refreshed after any dirty change.
   ''' </summary>
   Private Sub DataGrid_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.CurrentCellDirtyStateChanged
      If Me.DataGrid.IsCurrentCellDirty Then
         If Me.DataGrid.CurrentCell.ColumnIndex = 2 And (Me.Registro.SelectedIndex = 0 Or Me.Registro.SelectedIndex = 4) Then
            Me.DataGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Me.ModificarPartida()
            ' For sales and exchanges the new unit must be in the load; Yes returns focus to the
            ' unit cell, No removes the row and its description right away and leaves the last
            ' row's article cell editable.
            If Me.ExisteArticulo(Me.FolioLiquidaciones.Text, Me.DataGrid(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString, Me.DataGrid(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString) = False Then
               Dim clearRow As Short
               If MessageBox.Show("No existe el articulo " & Me.DataGrid(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString & " con la unidad " & Me.DataGrid(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString & " , ¿Desea seleccionar otra unidad?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                  Me.DataGrid.CurrentCell = Me.DataGrid(Me.Unidad.Name, Me.DataGrid.CurrentCell.RowIndex)
                  Me.rowNumber = CType(Me.DataGrid.CurrentCell.RowIndex, Short)
               Else
                  clearRow = CType(Me.DataGrid.CurrentCell.RowIndex, Short)
                  Me.DataGrid.Rows.RemoveAt(Me.DataGrid.CurrentCell.RowIndex)
                  Me.ArrayDescripcionArticulos.RemoveAt(clearRow)
                  Me.DescripcionArticulo.Text = ""
                  Me.DataGrid(Me.Articulo.Name, Me.DataGrid.RowCount - 1).ReadOnly = False
               End If
            End If
         ElseIf Me.DataGrid.CurrentCell.ColumnIndex = 2 And Me.Registro.SelectedIndex = 2 Then
            Me.DataGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Me.ModificarPartida()
         ElseIf Me.DataGrid.CurrentCell.ColumnIndex = 2 And Me.Registro.SelectedIndex = 3 Then
            Me.DataGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
            Me.ModificarPartida()
         ElseIf Me.DataGrid.CurrentCell.ColumnIndex = 9 Then
            Me.DataGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
         End If
         Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
      End If
   End Sub

   ''' <summary>
   ''' Fills the combo with liquidations whose EN_RUTA is 1, ordered by folio; each item carries the
   ''' folio as its text and the seller code as its code.
   ''' </summary>
   Private Sub FillListLiquidaciones(ByRef combo As ComboBox)
      combo.Items.Clear()
      Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
      Dim mdbConnection As Common.DbConnection = mdb.CreateDBConnection
      mdbConnection.Open()
      Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT tblLiquidaciones.FOL_LIQ, tblLiquidaciones.COD_VEN FROM tblLiquidaciones WHERE EN_RUTA=1 ORDER BY FOL_LIQ", mdbConnection)
      If mdbDataReader.HasRows = True Then
         While mdbDataReader.Read()
            Dim folio As String = CType(mdbDataReader.Item("FOL_LIQ"), String)
            Dim codigoVendedor As String = CType(mdbDataReader.Item("COD_VEN"), String)
            combo.Items.Add(New ItemData(folio, codigoVendedor))
         End While
      End If
      mdbConnection.Close()
   End Sub

   Private Sub FolioLiquidaciones_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles FolioLiquidaciones.SelectedIndexChanged
      'Carga de los movimientos guardados de la liquidación
      If Grabar Is Nothing OrElse Grabar.LiquidationFolio <> Me.FolioLiquidaciones.Text Then
         ListView.Clear()
         Me.Grabar = New GlobalContainer
         Me.Grabar.LiquidationFolio = Me.FolioLiquidaciones.Text
         Me.Grabar.AddLiquidationFolio()

         Dim pathXMl As String = ReadIni("VTA EN RUTA", "PATHXML", Application.StartupPath)
         Me.Grabar.LoadXml(pathXMl & "\\")
         Me.Grabar.UpdateLiquidationFolio()

         Dim readXML As New Xml.XmlDocument()
         ' The saved movements are read from the file named after the liquidation folio with an
         ' ".Xml" extension in the PATHXML folder.
         readXML.Load(pathXMl + "\" + Me.FolioLiquidaciones.Text + ".Xml")
         Dim rxmlVta As New ReadXmlVentaRuta(readXML, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)

         Dim listV = rxmlVta.GetVentas
         ' An empty result is replaced with a new empty collection, so each list is a fresh object
         ' when nothing was saved.
         If listV.Count > 0 Then
            ArrayVentas = listV
         Else
            ArrayVentas = New Ventas
         End If

         Dim listP = rxmlVta.GetPedidos
         If listP.Count > 0 Then
            ArrayPedidos = listP
         Else
            ArrayPedidos = New Pedidos
         End If

         Dim listD = rxmlVta.GetDevoluciones
         If listD.Count > 0 Then
            ArrayDevoluciones = listD
         Else
            ArrayDevoluciones = New Devoluciones
         End If

         Dim listPa = rxmlVta.GetPagos
         If listPa.Count > 0 Then
            ArrayPagos = listPa
         Else
            ArrayPagos = New Pagos
         End If

         Dim listI = rxmlVta.GetIntercambios()
         If listI.Count > 0 Then
            ArrayIntercambios = listI
         Else
            ArrayIntercambios = New Intercambios
         End If

         Select Case Registro.SelectedIndex
            Case 0 'Si es una Venta                
               FillListView(TypeMovement.Venta)
            Case 1
               FillListView(TypeMovement.Pago)
            Case 2
               FillListView(TypeMovement.Pedido)
            Case 3
               FillListView(TypeMovement.Devolucion)
            Case 4
               FillListView(TypeMovement.Intercambio)
         End Select
      End If
      If Me.FolioLiquidaciones.SelectedIndex >= 0 Then
         Dim Item As ItemData = CType(Me.FolioLiquidaciones.Items(Me.FolioLiquidaciones.SelectedIndex), ItemData)

         Dim dvnd As New Vendedor(Item.CodeItem, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         NombreVendedor.Text = dvnd.Nombre
         ' The seller's route is stored first, then replaced by the RUTA of the liquidation when
         ' the liquidation is found; this Tag is the route GetFolio and IncrementaFolio pass to
         ' FolioRuta.
         NombreVendedor.Tag = dvnd.Ruta
         Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Dim mdbConnection As Common.DbConnection = mdb.CreateDBConnection
         mdbConnection.Open()
         Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT RUTA FROM tblLiquidaciones WHERE FOL_LIQ='" & TextoSql(Item.Name) & "'", mdbConnection)
         If mdbDataReader.HasRows = True Then
            mdbDataReader.Read()
            NombreVendedor.Tag = mdbDataReader("RUTA").ToString
         End If
         mdbDataReader.Close()
         mdbDataReader = mdb.ExecuteReader("SELECT DES_RUTA FROM tblRutas WHERE COD_RUTA='" & TextoSql(NombreVendedor.Tag) & "'", mdbConnection)
         If mdbDataReader.HasRows = True Then
            mdbDataReader.Read()
            DescripcionRuta.Text = mdbDataReader("DES_RUTA").ToString
         End If
         mdbDataReader.Close()
         mdbConnection.Close()
         ' The folio is refreshed after the route is known, and the grid is enabled only once a
         ' liquidation is selected.
         Folio.Text = GetFolio()
         DataGrid.Enabled = True
      End If
   End Sub

   ''' <summary>
   ''' Reads the folio for the active tab's series and route, calling FolioRuta with False;
   ''' IncrementaFolio calls it with True and runs only after a successful save.
   ''' </summary>
   Private Function GetFolio() As String
      Dim Folio As String = ""
      Select Case Me.Registro.SelectedIndex
         Case 0
            Folio = FolioRuta(False, Me.NombreVendedor.Tag, TypeFolio.Venta, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 1
            Folio = FolioRuta(False, Me.NombreVendedor.Tag, TypeFolio.Pago, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 2
            Folio = FolioRuta(False, Me.NombreVendedor.Tag, TypeFolio.Pedido, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 3
            Folio = FolioRuta(False, Me.NombreVendedor.Tag, TypeFolio.Devolucion, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 4
            Folio = FolioRuta(False, Me.NombreVendedor.Tag, TypeFolio.Intercambio, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
      End Select
      Return Folio
   End Function

   ''' <summary>
   ''' Calls FolioRuta with True for the active tab's series once AddMovement has written the XML,
   ''' so the next GetFolio returns the following folio.
   ''' </summary>
   Private Sub IncrementaFolio()
      Select Case Me.Registro.SelectedIndex
         Case 0
            FolioRuta(True, Me.NombreVendedor.Tag, TypeFolio.Venta, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 1
            FolioRuta(True, Me.NombreVendedor.Tag, TypeFolio.Pago, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 2
            FolioRuta(True, Me.NombreVendedor.Tag, TypeFolio.Pedido, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 3
            FolioRuta(True, Me.NombreVendedor.Tag, TypeFolio.Devolucion, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
         Case 4
            FolioRuta(True, Me.NombreVendedor.Tag, TypeFolio.Intercambio, Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
      End Select
   End Sub

   ''' <summary>
   ''' Only text box editing controls are captured; while a combo cell is edited, Cell keeps the
   ''' last text box.
   ''' </summary>
   Private Sub DataGrid_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGrid.EditingControlShowing
      Dim t As Type = e.Control.GetType()
      If t.Name = "DataGridViewTextBoxEditingControl" Then
         Me.Cell = CType(e.Control, TextBox)
      End If
   End Sub

   ''' <summary>
   ''' Dispatches toolbar actions by item name; the KeyDown handler reaches the same code with
   ''' function keys.
   ''' </summary>
   Private Sub FunctionsBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
      Dim tsStrip As ToolStripItem
      tsStrip = e.ClickedItem
      Select Case tsStrip.Name
         Case "FunctionNew"
            FillControls()
         Case "FunctionSearchClientes"
            Dim search As New SearchClientes(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            search.Show()
            Me.Cliente.Text = search.PrincipalField
            If Me.Cliente.Text.Length > 0 Then
               ' After a client is chosen, the client box's Enter handling is run so the client is
               ' validated, documents are loaded or prices recalculated as for typed input.
               Me.Cliente_KeyPress(Me.Cliente, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
            End If
         Case "FunctionSearchArticulos"
            ' The article search works only from the article column; the pending edit is committed
            ' first so the search starts from the typed text.
            If Me.DataGrid.CurrentCell.ColumnIndex = 1 Then
               Dim search As New SearchArticulos(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
               Dim mercancia = ReadIni("FAST FOOD", "MERCANCIA", Application.StartupPath)
               Me.DataGrid.CommitEdit(DataGridViewDataErrorContexts.Commit)
               If Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = Nothing Then
                  Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = ""
               End If
               search.Like = Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString()
               search.Show(mercancia)
               If search.PrincipalField.Length > 0 Then
                  Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = search.PrincipalField
                  If Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString.Length > 0 Then
                     ' A chosen article is priced by simulating Enter on the grid, which runs the
                     ' column 1 path of DataGrid_KeyPress.
                     DataGrid_KeyPress(Me.DataGrid, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                  End If
               End If
            End If
         Case "FunctionUpdate"
            Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
            ' Nothing is saved when the total is zero, which also covers a conversion error in
            ' CalculaTotal.
            If Me.CalculaTotal > 0 Then
               If Me.AddMovement Then
                  FillControls()
               End If
            End If
         Case "FunctionHelp"
            VerAyuda()
         Case "FunctionEscape"
            Close()
      End Select
   End Sub

   Private Sub VerAyuda()
      Dim pathArchivoAyuda As String = Application.StartupPath + "\Ayuda\PS_VRLManual.pdf"
      ' Opens the manual under the Ayuda folder with its associated program.
      Process.Start(pathArchivoAyuda)
   End Sub

   Private Sub RegistraMovimientos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
      Dim toolHelp As New ToolStripItemClickedEventArgs(Me.FunctionHelp)
      Dim toolNew As New ToolStripItemClickedEventArgs(Me.FunctionNew)
      Dim toolSearchClient As New ToolStripItemClickedEventArgs(Me.FunctionSearchClientes)
      Dim toolSearchArticulo As New ToolStripItemClickedEventArgs(Me.FunctionSearchArticulos)
      Dim toolUpdate As New ToolStripItemClickedEventArgs(Me.FunctionUpdate)
      Dim toolExit As New ToolStripItemClickedEventArgs(Me.FunctionEscape)
      ' Function keys mirror the toolbar: F2 new, F6 client search, F7 article search (only while
      ' enabled), F10 save, F1 help, Escape close.
      Select Case e.KeyCode
         Case Keys.F2
            Me.FunctionsBar_ItemClicked(Me.FunctionsBar, toolNew)
         Case Keys.F6
            Me.FunctionsBar_ItemClicked(Me.FunctionsBar, toolSearchClient)
         Case Keys.F7
            If Me.FunctionSearchArticulos.Enabled = True Then
               Me.FunctionsBar_ItemClicked(Me.FunctionsBar, toolSearchArticulo)
            End If
         Case Keys.F10
            Me.FunctionsBar_ItemClicked(Me.FunctionsBar, toolUpdate)
         Case Keys.F1
            Me.FunctionsBar_ItemClicked(Me.FunctionsBar, toolHelp)
         Case Keys.Escape
            Me.FunctionsBar_ItemClicked(Me.FunctionsBar, toolExit)
      End Select
   End Sub

   ''' <summary>
   ''' On Enter, validates the client and, on the payment tab, loads the client's open documents. On
   ''' sales and orders every row is repriced for the client whatever the validation result.
   ''' </summary>
   Private Sub Cliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Cliente.KeyPress
      If e.KeyChar = Convert.ToChar(Keys.Enter) Then
         If Me.ExisteCliente(Me.Cliente.Text) = False Then
            MessageBox.Show("El cliente no existe", "Información", MessageBoxButtons.OK)
         ElseIf Cliente.Text = "PUBLIC" Or Cliente.Text = "PÚBLIC" Then
            MessageBox.Show("El cliente debe ser diferente de PUBLIC", "Información", MessageBoxButtons.OK)
         Else
            If Me.Registro.SelectedIndex = 1 Then
               FillDocumentosCargos(Me.Cliente.Text)
            End If
         End If
         If Me.Registro.SelectedIndex = 0 Or Me.Registro.SelectedIndex = 2 Then 'Si es Ventas o Pedidos
            Me.RecalcularPreciosCliente()
         End If
      End If
   End Sub

   Private Sub DataGrid_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid.CellEndEdit
      ' After editing quantity, article or price, the price is shown with four decimals
      ' (conversion errors ignored), the quantity with two, and the total is refreshed.
      If (e.ColumnIndex = 0 Or e.ColumnIndex = 1 Or e.ColumnIndex = 3) Then
         Try
            Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.CurrentCell.RowIndex).Value = Convert.ToDecimal(Me.DataGrid.Item(Me.Precio.Name, Me.DataGrid.CurrentCell.RowIndex).Value()).ToString("#,##0.0000")
         Catch ex As Exception
         End Try
         Me.DataGrid.Item(Me.Cantidad.Name, e.RowIndex).Value = Convert.ToDecimal(Me.DataGrid.Item(Me.Cantidad.Name, e.RowIndex).Value).ToString("#,##0.00")
         Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
         If Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = Nothing Then
            Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value = ""
         End If
         ' A row with a positive quantity and an article is processed as if Enter were pressed in
         ' the current column; otherwise DeleteRows removes the selected rows.
         If Convert.ToDecimal(Me.DataGrid.Item(Me.Cantidad.Name, Me.DataGrid.CurrentCell.RowIndex).Value) > 0 And Me.DataGrid.Item(Me.Articulo.Name, Me.DataGrid.CurrentCell.RowIndex).Value.ToString().Length > 0 Then
            Me.DataGrid_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
         Else
            Me.DeleteRows()
         End If
      End If
   End Sub

   Private Sub DataGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGrid.Click
      ' Shows the clicked row's description from the parallel list; the blank last row shows the
      ' placeholder text.
      If ArrayDescripcionArticulos.Count > 0 AndAlso Me.DataGrid.Rows.Count > 1 Then
         If Me.DataGrid.CurrentCell.ColumnIndex >= 0 AndAlso Me.DataGrid.CurrentCell.RowIndex >= 0 AndAlso Me.DataGrid.CurrentCell.RowIndex < Me.DataGrid.Rows.Count - 1 Then
            Me.DescripcionArticulo.Text = CStr(ArrayDescripcionArticulos(Me.DataGrid.CurrentCell.RowIndex))
         Else
            Me.DescripcionArticulo.Text = "Descripción del Articulo"
         End If
      End If
   End Sub

   ''' <summary>
   ''' Returns True when tblCargas has a row for this liquidation, article and unit, that is, when
   ''' the article in that unit is part of the liquidation's load.
   ''' </summary>
   Private Function ExisteArticulo(ByVal folioLiquidacion As String, ByVal codigo1Articulo As String, ByVal codigoUnidad As String) As Boolean
      Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
      Dim mdbConnection As Common.DbConnection = mdb.CreateDBConnection
      mdbConnection.Open()
      Dim result As Boolean = True
      Dim rowData As Data.Common.DbDataReader = mdb.ExecuteReader("SELECT COD1_ART FROM tblCargas WHERE FOL_LIQ='" & TextoSql(folioLiquidacion) & "' AND COD1_ART='" & TextoSql(codigo1Articulo) & "' AND COD_UND='" & TextoSql(codigoUnidad) & "'", mdbConnection)
      If Not rowData.HasRows Then
         result = False
      End If
      mdbConnection.Close()
      Return result
   End Function


   Private Sub DataGrid_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGrid.CellValidating
      ' On sales and exchanges, leaving column 2 of a real row is cancelled while its article and
      ' unit are not in the load, so focus stays on that cell.
      If e.ColumnIndex = 2 And (Me.Registro.SelectedIndex = 0 Or Me.Registro.SelectedIndex = 4) Then 'venta o intercambio
         If Me.DataGrid.CurrentCell.RowIndex <> Me.DataGrid.Rows.Count - 1 Then
            If Me.ExisteArticulo(Me.FolioLiquidaciones.Text, Me.DataGrid(Me.Articulo.Name, e.RowIndex).Value.ToString, Me.DataGrid(Me.Unidad.Name, e.RowIndex).Value.ToString) = False Then
               e.Cancel = True
            End If
         End If
      End If
   End Sub

   Private Sub NombreVendedor_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NombreVendedor.SizeChanged
      ' Keeps the route description 20 pixels to the right of the seller name when the name label
      ' resizes.
      DescripcionRuta.Left = NombreVendedor.Left + NombreVendedor.Width + 20
   End Sub

   ''' <summary>
   ''' Replaces the grid with one row per open charge of the client: status 1, CON_GRL 'CCLI' and a
   ''' positive balance, ordered by date and movement number.
   ''' </summary>
   Private Sub FillDocumentosCargos(ByVal CodigoCliente As String)
      Me.DataGrid.Rows.Clear()
      Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
      Dim mdbConnection As Common.DbConnection = mdb.CreateDBConnection
      mdbConnection.Open()
      Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT SAL_DOC,tblEncCargosAbonos.COD_CON,DES_CON,FOL_DOC,FEC_DOC,CON_CEP FROM tblEncCargosAbonos INNER JOIN tblConceptos ON tblEncCargosAbonos.COD_CON=tblConceptos.COD_CON WHERE (COD_CLI='" & TextoSql(CodigoCliente) & "' AND COD_STS = 1  AND CON_GRL='CCLI' AND SAL_DOC>0) ORDER BY FEC_DOC,NUM_MOV;", mdbConnection)
      While mdbDataReader.Read
         Dim foliodoc As String = CType(mdbDataReader("FOL_DOC"), String)
         Dim cpt As String = CType(mdbDataReader("DES_CON"), String)
         Dim rdr As Data.Common.DbDataReader = Nothing
         ' For concepts marked "C/CR" the referenced folio from tblRenCargosAbonos is used to find
         ' the invoice; for example document N1 referencing N0, with N0 mapped to invoice F5,
         ' shows F5 while FolioDocumento stays N1.
         If (mdbDataReader("CON_CEP") = "C/CR") Then
            rdr = mdb.ExecuteReader("SELECT FOL_REF FROM tblRenCargosAbonos WHERE FOL_DOC='" & TextoSql(foliodoc) & "';", mdbConnection)
            If (rdr.HasRows = True) Then
               rdr.Read()
               foliodoc = "" & rdr("FOL_REF")
            End If
         End If
         rdr = mdb.ExecuteReader("SELECT FOLIO_FACT FROM tblNotasPorFactura WHERE FOLIO_NV='" & TextoSql(foliodoc) & "';", mdbConnection)
         If rdr.HasRows = True Then
            rdr.Read()
            foliodoc = "" & rdr("FOLIO_FACT")
         Else
            ' A document without an invoice mapping shows an empty invoice folio.
            foliodoc = ""
         End If
         AgregarRowPago()
         Me.DataGrid.Item(Me.Concepto.Name, Me.DataGrid.Rows.Count - 1).Value = cpt
         Me.DataGrid.Item(Me.FolioDocumento.Name, Me.DataGrid.Rows.Count - 1).Value = mdbDataReader("FOL_DOC")
         Me.DataGrid.Item(Me.FolioFactura.Name, Me.DataGrid.Rows.Count - 1).Value = foliodoc
         Me.DataGrid.Item(Me.Fecha.Name, Me.DataGrid.Rows.Count - 1).Value = Convert.ToDateTime(mdbDataReader("FEC_DOC")).Date.ToShortDateString
         Me.DataGrid.Item(Me.Saldo.Name, Me.DataGrid.Rows.Count - 1).Value = Convert.ToDecimal(mdbDataReader("SAL_DOC")).ToString("#,##0.00")
         Me.DataGrid.Item(Me.Abono.Name, Me.DataGrid.Rows.Count - 1).Value = "0.00"
         rdr.Close()
      End While
      mdbDataReader.Close()
      mdbConnection.Close()
   End Sub

   ''' <summary>
   ''' Fills concept, invoice folio, date and balance of the grid's last row for one document, used
   ''' by ViewPago after it adds the row; a document that no longer has a positive balance is not
   ''' found and the row keeps only its amount and folio.
   ''' </summary>
   Private Sub FillDocumentosCargos(ByVal CodigoCliente As String, ByVal FolDocumento As String)
      Dim foliodoc As String
      Dim mdb As New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
      Dim mdbConnection As Common.DbConnection = mdb.CreateDBConnection
      mdbConnection.Open()
      Dim mdbDataReader As Common.DbDataReader = mdb.ExecuteReader("SELECT SAL_DOC,tblEncCargosAbonos.COD_CON,DES_CON,FEC_DOC,CON_CEP FROM tblEncCargosAbonos INNER JOIN tblConceptos ON tblEncCargosAbonos.COD_CON=tblConceptos.COD_CON WHERE (COD_CLI='" & TextoSql(CodigoCliente) & "' AND COD_STS = 1  AND CON_GRL='CCLI' AND SAL_DOC>0 AND FOL_DOC='" & TextoSql(FolDocumento) & "') ORDER BY FEC_DOC,NUM_MOV;", mdbConnection)
      While mdbDataReader.Read
         foliodoc = FolDocumento
         Dim cpt As String = CType(mdbDataReader("DES_CON"), String)
         Dim rdr As Data.Common.DbDataReader = Nothing
         If (mdbDataReader("CON_CEP") = "C/CR") Then
            rdr = mdb.ExecuteReader("SELECT FOL_REF FROM tblRenCargosAbonos WHERE FOL_DOC='" & TextoSql(foliodoc) & "';", mdbConnection)
            If (rdr.HasRows = True) Then
               rdr.Read()
               foliodoc = "" & rdr("FOL_REF")
            End If
         End If
         rdr = mdb.ExecuteReader("SELECT FOLIO_FACT FROM tblNotasPorFactura WHERE FOLIO_NV='" & TextoSql(foliodoc) & "';", mdbConnection)
         If rdr.HasRows = True Then
            rdr.Read()
            foliodoc = "" & rdr("FOLIO_FACT")
         Else
            foliodoc = ""
         End If
         rdr.Close()
         Me.DataGrid.Item(Me.Concepto.Name, Me.DataGrid.Rows.Count - 1).Value = cpt
         Me.DataGrid.Item(Me.FolioFactura.Name, Me.DataGrid.Rows.Count - 1).Value = foliodoc
         Me.DataGrid.Item(Me.Fecha.Name, Me.DataGrid.Rows.Count - 1).Value = Convert.ToDateTime(mdbDataReader("FEC_DOC")).Date.ToShortDateString
         Me.DataGrid.Item(Me.Saldo.Name, Me.DataGrid.Rows.Count - 1).Value = Convert.ToDecimal(mdbDataReader("SAL_DOC")).ToString("#,##0.00")
      End While
      mdbDataReader.Close()
      mdbConnection.Close()
   End Sub

   ''' <summary>
   ''' Returns True when a movement of the given type already has the folio shown in the Folio box;
   ''' an empty collection gives False.
   ''' </summary>
   Private Function ExistMovement(ByVal type As Pacific.TypeMovement) As Boolean
      Dim Respuesta As Boolean
      Dim Cont As Short
      Select Case type
         Case TypeMovement.Venta
            If ArrayVentas.Count > 0 Then
               Cont = 0
               Dim Venta As Venta = Nothing
               For Cont = 0 To ArrayVentas.Count - 1
                  Venta = CType(ArrayVentas.Item(Cont), Pacific.Venta)
                  If Venta.Folio = Me.Folio.Text Then
                     Respuesta = True
                     Exit For
                  Else
                     Respuesta = False
                  End If
               Next
            End If
         Case TypeMovement.Pago
            If ArrayPagos.Count > 0 Then
               Cont = 0
               Dim Pago As Pago = Nothing
               For Cont = 0 To ArrayPagos.Count - 1
                  Pago = CType(ArrayPagos.Item(Cont), Pacific.Pago)
                  If Pago.Folio = Me.Folio.Text Then
                     Respuesta = True
                     Exit For
                  Else
                     Respuesta = False
                  End If
               Next
            End If
         Case TypeMovement.Pedido
            If ArrayPedidos.Count > 0 Then
               Cont = 0
               Dim Pedido As Pedido = Nothing
               For Cont = 0 To ArrayPedidos.Count - 1
                  Pedido = CType(ArrayPedidos.Item(Cont), Pacific.Pedido)
                  If Pedido.Folio = Me.Folio.Text Then
                     Respuesta = True
                     Exit For
                  Else
                     Respuesta = False
                  End If
               Next
            End If
         Case TypeMovement.Devolucion
            If ArrayDevoluciones.Count > 0 Then
               Cont = 0
               Dim Devolucion As Devolucion = Nothing
               For Cont = 0 To ArrayDevoluciones.Count - 1
                  Devolucion = CType(ArrayDevoluciones.Item(Cont), Pacific.Devolucion)
                  If Devolucion.Folio = Me.Folio.Text Then
                     Respuesta = True
                     Exit For
                  Else
                     Respuesta = False
                  End If
               Next
            End If
         Case TypeMovement.Intercambio
            If ArrayIntercambios.Count > 0 Then
               Cont = 0
               Dim intercambio As Intercambio = Nothing
               For Cont = 0 To ArrayIntercambios.Count - 1
                  intercambio = CType(ArrayIntercambios.Item(Cont), Pacific.Intercambio)
                  If intercambio.Folio = Me.Folio.Text Then
                     Respuesta = True
                     Exit For
                  Else
                     Respuesta = False
                  End If
               Next
            End If
      End Select
      Return Respuesta
   End Function

   ''' <summary>
   ''' Moves focus to the unit cell of the recorded row and clears the request either way, so a row
   ''' that no longer exists is not retried on each Paint.
   ''' </summary>
   Private Sub CheckFocus()
      If rowNumber >= 0 Then
         Try
            Me.DataGrid.CurrentCell = Me.DataGrid.Item(Me.Unidad.Name, CInt(rowNumber))
            rowNumber = -1
         Catch ex As Exception
            rowNumber = -1
         End Try
      End If
   End Sub

   ''' <summary>
   ''' Repeats the selection handling on click, so clicking the already selected item reloads it
   ''' into the form.
   ''' </summary>
   Private Sub ListView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView.Click
      If Me.ListView.SelectedIndices.Count > 0 Then
         Select Case Me.Registro.SelectedIndex
            Case 0 'Si es una Venta
               ViewVenta()
            Case 1
               ViewPago()
            Case 2
               ViewPedido()
            Case 3
               ViewDevolucion()
            Case 4
               ViewIntercambio()
         End Select
      End If
   End Sub

   ''' <summary>
   ''' Reprices every real row for the current client; the current cell is moved onto each row
   ''' because ModificarPartida works on the current row.
   ''' </summary>
   Private Sub RecalcularPreciosCliente()
      Dim i As Short = 0
      For i = 0 To Me.DataGrid.Rows.Count - 2
         Me.DataGrid.CurrentCell = Me.DataGrid.Item(Me.Cantidad.Name, CInt(i))
         If Me.DataGrid.Rows.Count > 1 Then Me.ModificarPartida()
      Next
      Me.Total.Text = Me.CalculaTotal.ToString("#,##0.00")
   End Sub

End Class

Namespace Controles

    ''' <summary>
    ''' A settlement's load, shared by Registro de carga and Carga de camión: the header (folio, date, route, seller, vehicle)
    ''' over the goods (article, description, unit, quantity, price, amount) and their total, priced for the customer Cliente.
    ''' </summary>
    Public Class ControlCarga
        Inherits UserControl

        ''' <summary>
        ''' Holds one settlement's header and its goods grid for the two screens derived from it.
        ''' FillControl opens a new settlement with the next folio, and LoadLiquidacion reads a
        ''' registered one. Editing Articulo, Unidad or Cantidad reprices that row through
        ''' Grid_CellValueChanged and PriceRow. The pricing flag is shared by these methods: it is
        ''' set while code writes cells, so those writes do not start pricing again. Partidas
        ''' chooses the rows that count, and both ShowTotal and GuardarCarga sum their Importe.
        ''' FillControl creates db, so it must run before any load, customer change, pricing or
        ''' save.
        ''' </summary>
        Friend ReadOnly Folio As New TextBox With {.ReadOnly = True}
        Friend ReadOnly Fecha As New DateTimePicker With {.Format = DateTimePickerFormat.Short}
        ''' <summary>
        ''' DropDownList allows only listed entries to be chosen. Pick and Codigo read those entries
        ''' back as ItemData, and GuardarCarga treats a SelectedIndex of -1 as a missing route,
        ''' seller or vehicle.
        ''' </summary>
        Friend ReadOnly ListRutas As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly ListVendedores As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Friend ReadOnly ListVehiculos As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        ''' <summary>
        ''' Cliente is set only through SetCliente. Its text is the customer code that
        ''' DevuelvePrecio prices with, even on the screen that does not show it.
        ''' </summary>
        Friend ReadOnly Cliente As New TextBox With {.ReadOnly = True}
        Friend ReadOnly NombreCliente As New Label With {.AutoSize = True}
        ''' <summary>
        ''' WithEvents lets Grid_CellValueChanged handle the grid's edits. With user deletion turned
        ''' off, rows are removed only by code.
        ''' </summary>
        Friend WithEvents Grid As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToDeleteRows = False}
        Friend ReadOnly Total As New Label With {.Location = New Point(600, 4), .Width = 150, .TextAlign = ContentAlignment.MiddleRight}

        ''' <summary>
        ''' FillControl keeps these values so that later calls can build their own DataBase,
        ''' FunctionsLiquidacion and search objects.
        ''' </summary>
        Protected startupPath, codigoUsuario, companiesDB As String
        Protected companyId As Short
        Protected db As DataBase
        ''' <summary>EN_RUTA of the settlement loaded (F4); -1 for a new one.</summary>
        Protected Estado As Integer = -1
        ''' <summary>
        ''' True while code writes grid cells, whether it is loading saved rows or pricing a row.
        ''' Without it, PriceRow writing Articulo would call PriceRow again through
        ''' CellValueChanged.
        ''' </summary>
        Private pricing As Boolean

        ''' <summary>
        ''' With conCliente False the customer field is never shown. FillControl still sets Cliente
        ''' to "PUBLIC", so prices are still taken for that code.
        ''' </summary>
        Protected Sub New(ByVal conCliente As Boolean)
            Dim header As New Panel With {.Dock = DockStyle.Top, .Height = 70}
            Dim footer As New Panel With {.Dock = DockStyle.Bottom, .Height = 28}
            AddField(header, "Folio", Folio, 8, 8, 100)
            AddField(header, "Fecha", Fecha, 190, 8, 110)
            AddField(header, "Ruta", ListRutas, 8, 38, 160)
            AddField(header, "Vendedor", ListVendedores, 250, 38, 160)
            AddField(header, "Vehículo", ListVehiculos, 490, 38, 160)
            If conCliente Then
                AddField(header, "Cliente", Cliente, 370, 8, 80)
                NombreCliente.Location = New Point(520, 11)
                header.Controls.Add(NombreCliente)
            End If
            footer.Controls.Add(New Label With {.Text = "Total", .Location = New Point(550, 8), .AutoSize = True})
            footer.Controls.Add(Total)
            ' Each pair is the column name, which the code uses to address cells, and its header
            ' text.
            For Each c As String() In {New String() {"Articulo", "Artículo"}, New String() {"Descripcion", "Descripción"}, New String() {"Unidad", "Unidad"},
                                       New String() {"Cantidad", "Cantidad"}, New String() {"Precio", "Precio"}, New String() {"Importe", "Importe"}}
                Grid.Columns.Add(c(0), c(1))
            Next
            Grid.Columns("Descripcion").Width = 250
            ' These three columns are filled by PriceRow. The user types only Articulo, Unidad and
            ' Cantidad.
            For Each c As String In {"Descripcion", "Precio", "Importe"}
                Grid.Columns(c).ReadOnly = True
            Next
            For Each c As String In {"Cantidad", "Precio", "Importe"}
                ' With a Decimal ValueType, typed text is parsed to Decimal. Precio shows four
                ' decimals and the other columns two.
                Grid.Columns(c).ValueType = GetType(Decimal)
                Grid.Columns(c).DefaultCellStyle.Format = If(c = "Precio", "#,##0.0000", "#,##0.00")
                Grid.Columns(c).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Next
            ' The Fill grid is added before the Top and Bottom panels. The panels then claim their
            ' edges first and the grid takes only the space left between them.
            Controls.Add(Grid)
            Controls.Add(header)
            Controls.Add(footer)
        End Sub

        ''' <summary>
        ''' The caption sits 3 px below the field's top so that its text lines up with the 22 px
        ''' field, and the field starts 65 px to the right. For example, Folio at (8, 8) puts the
        ''' label at (8, 11) and the box at (73, 8), 100 px wide.
        ''' </summary>
        Private Shared Sub AddField(ByVal panel As Panel, ByVal caption As String, ByVal field As Control, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer)
            panel.Controls.Add(New Label With {.Text = caption, .Location = New Point(x, y + 3), .AutoSize = True})
            field.SetBounds(x + 65, y, width, 22)
            panel.Controls.Add(field)
        End Sub

        ''' <summary>A new, empty settlement with the next free folio, for the general customer.</summary>
        Public Sub FillControl(ByVal startupPath As String, ByVal codigoUsuario As String, ByVal companyId As Short, ByVal companiesDB As String)
            Me.startupPath = startupPath : Me.codigoUsuario = codigoUsuario : Me.companyId = companyId : Me.companiesDB = companiesDB
            db = New DataBase(startupPath, companyId, companiesDB)
            ' An Estado of -1 makes the next GuardarCarga insert a new settlement instead of
            ' updating one.
            Estado = -1
            ' FOL_LIQ is cast to a number so that the highest folio is found numerically: as text,
            ' "9" would rank above "10". With folios up to 0000000041 this gives 42, written as
            ' "0000000042". An empty table gives 0 + 1, so "0000000001".
            Folio.Text = CLng(db.Rows("SELECT IFNULL(MAX(CAST(FOL_LIQ AS UNSIGNED)), 0) + 1 FROM tblLiquidaciones").Rows(0)(0)).ToString("0000000000")
            Fecha.Value = Date.Today
            Dim listas As New FunctionsLiquidacion(startupPath, companyId, companiesDB)
            listas.FillListRutas(ListRutas)
            listas.FillListVendedores(ListVendedores, False)
            ' LoadLiquidacion appends the settlement's own truck to this list before picking it.
            listas.FillListCamionesDisponibles(ListVehiculos)
            SetCliente("PUBLIC")
            Grid.Rows.Clear()
            ShowTotal()
        End Sub

        ''' <summary>Loads a registered settlement (EN_RUTA 0); one already on route is refused.</summary>
        Public Sub LoadLiquidacion(ByVal folio As String)
            Dim found As DataRowCollection = db.Rows("SELECT FEC_LIQ, RUTA, COD_VEN, COD_VEH, EN_RUTA FROM tblLiquidaciones WHERE FOL_LIQ=@p0", folio).Rows
            ' An unknown folio returns silently and leaves the screen as it was.
            If found.Count = 0 Then Return
            Dim liquidacion As DataRow = found(0)
            ' EN_RUTA is set to 1 when the settlement goes on route and to 2 when it is received.
            ' Only a settlement still at 0 is loaded here.
            If CInt(liquidacion("EN_RUTA")) <> 0 Then
                MessageBox.Show("La liquidación " & folio & " ya salió a ruta.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' An Estado of 0 makes GuardarCarga update this folio rather than insert a new one.
            Estado = 0
            Me.Folio.Text = folio
            Fecha.Value = CDate(liquidacion("FEC_LIQ"))
            Dim listas As New FunctionsLiquidacion(startupPath, companyId, companiesDB)
            listas.FillListVendedores(ListVendedores, CStr(liquidacion("COD_VEN")))
            For Each camion As DataRow In db.Rows("SELECT NUM_CAM, DES_CAM FROM tblCamiones WHERE NUM_CAM=@p0", liquidacion("COD_VEH")).Rows
                ListVehiculos.Items.Add(New ItemData(CStr(camion("DES_CAM")), CStr(camion("NUM_CAM"))))
            Next
            ' Pick leaves a list's earlier selection in place when the stored code is not among
            ' its items.
            Pick(ListRutas, liquidacion("RUTA"))
            Pick(ListVendedores, liquidacion("COD_VEN"))
            Pick(ListVehiculos, liquidacion("COD_VEH"))
            Grid.Rows.Clear()
            ' While pricing is set, the rows keep their saved prices instead of being priced
            ' again. Rows.Add fills cells by position, so the SELECT lists its columns in the
            ' grid's order, Articulo to Importe.
            pricing = True
            For Each carga As DataRow In db.Rows("SELECT C.COD1_ART, A.DES1_ART, C.COD_UND, C.CANTIDAD, C.PRECIO, C.IMPORTE FROM tblCargas C " &
                                                 "LEFT JOIN tblCatArticulos A ON A.COD1_ART=C.COD1_ART WHERE C.FOL_LIQ=@p0 ORDER BY C.REN_CAR", folio).Rows
                Grid.Rows.Add(carga.ItemArray)
            Next
            pricing = False
            ShowTotal()
        End Sub

        ''' <summary>
        ''' Scans every item without stopping, so with duplicate codes the last match stays
        ''' selected. The code is compared as a string.
        ''' </summary>
        Private Shared Sub Pick(ByVal list As ComboBox, ByVal code As Object)
            For i As Integer = 0 To list.Items.Count - 1
                If CType(list.Items(i), ItemData).CodeItem = CStr(code) Then list.SelectedIndex = i
            Next
        End Sub

        ''' <summary>
        ''' Throws if nothing is selected. GuardarCarga checks SelectedIndex before calling it.
        ''' </summary>
        Private Shared Function Codigo(ByVal list As ComboBox) As String
            Return CType(list.SelectedItem, ItemData).CodeItem
        End Function

        Protected Sub SetCliente(ByVal codigo As String)
            Cliente.Text = codigo
            Dim found As DataRowCollection = db.Rows("SELECT NOM_CLI FROM tblCatClientes WHERE COD_CLI=@p0", codigo).Rows
            ' An unknown code keeps its text in Cliente but shows an empty name.
            NombreCliente.Text = If(found.Count > 0, CStr(found(0)(0)), "")
        End Sub

        ''' <summary>F7: the article search, opened with the text typed in the current row; the pick goes into that row, priced.</summary>
        Public Sub SearchArticulos()
            Dim typed As String = ""
            If Grid.IsCurrentCellInEditMode Then
                typed = Grid.EditingControl.Text
                ' CancelEdit discards the partly typed text so it is never committed and priced.
                ' That text serves only as the search filter.
                Grid.CancelEdit()
                Grid.EndEdit()
            ElseIf Grid.CurrentRow IsNot Nothing Then
                typed = Convert.ToString(Grid.CurrentRow.Cells("Articulo").Value)
            End If
            Dim search As New Pacific.SearchArticulos(startupPath, companyId, companiesDB)
            search.Like = typed
            search.Show(ReadIni("FAST FOOD", "MERCANCIA", startupPath))
            ' An empty PrincipalField means nothing was chosen, and the grid is left untouched.
            If search.PrincipalField.Length = 0 Then Return
            Dim row As DataGridViewRow = Grid.CurrentRow
            ' When there is no current row, or the current row is the new-row placeholder, a real
            ' row is added to hold the pick.
            If row Is Nothing OrElse row.IsNewRow Then row = Grid.Rows(Grid.Rows.Add())
            ' This write raises CellValueChanged, which calls PriceRow with keepUnit False, so the
            ' article's unit, description and price fill in.
            row.Cells("Articulo").Value = search.PrincipalField
        End Sub

        Private Sub Grid_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Grid.CellValueChanged
            If pricing OrElse e.RowIndex < 0 Then Return
            Dim column As String = Grid.Columns(e.ColumnIndex).Name
            ' A new article drops the old unit. A changed unit or quantity is priced with the unit
            ' now in the row.
            If column = "Articulo" OrElse column = "Unidad" OrElse column = "Cantidad" Then PriceRow(Grid.Rows(e.RowIndex), column <> "Articulo")
        End Sub

        ''' <summary>Prices a row for Cliente: its article (a principal or alternate code), unit (the article's first when
        ''' not kept) and quantity (1 when none). An unknown article or unit is told and cleared.</summary>
        Private Sub PriceRow(ByVal row As DataGridViewRow, ByVal keepUnit As Boolean)
            Dim codigo As String = Convert.ToString(row.Cells("Articulo").Value).Trim()
            ' An empty article leaves the row unpriced, so Partidas leaves it out.
            If codigo = "" Then Return
            ' The Finally block clears the flag even if pricing throws. Otherwise every later edit
            ' would be ignored.
            pricing = True
            Try
                ' A row without a quantity is priced for 1.
                If IsNothing(row.Cells("Cantidad").Value) OrElse IsDBNull(row.Cells("Cantidad").Value) Then row.Cells("Cantidad").Value = 1D
                Dim cantidad As Decimal = Convert.ToDecimal(row.Cells("Cantidad").Value)
                Dim unidad As String = If(keepUnit, Convert.ToString(row.Cells("Unidad").Value), "")
                ' An alternate code is first turned into the article's principal code, and that
                ' principal code is what gets priced.
                Dim principal As String = New ManagerProducts(startupPath, companyId, companiesDB).CodigoPrincipalDeArticulo(codigo)
                Dim precio As New DevuelvePrecio(Cliente.Text, cantidad, principal, unidad, New String(14, 0) {}, db.ConnectionString, startupPath, companyId)
                ' On failure Cantidad is kept, but Importe becomes Nothing, so the row drops out
                ' of Partidas and out of the total.
                If precio.Error Then
                    MessageBox.Show("El artículo " & codigo & If(unidad = "", "", " en la unidad " & unidad) & " no existe.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    For Each c As String In {"Articulo", "Descripcion", "Unidad", "Precio", "Importe"}
                        row.Cells(c).Value = Nothing
                    Next
                Else
                    row.Cells("Articulo").Value = precio.Codigo1Articulo
                    row.Cells("Descripcion").Value = precio.DescripcionArticulo
                    row.Cells("Unidad").Value = precio.CodigoUnidad
                    row.Cells("Precio").Value = precio.PrecioConImpuesto
                    ' Math.Round rounds halves to even. For example, a price of 12.3456 times 3
                    ' gives 37.0368, which becomes 37.04, while 0.125 would become 0.12.
                    row.Cells("Importe").Value = Math.Round(precio.PrecioConImpuesto * cantidad, 2)
                End If
            Finally
                pricing = False
            End Try
            ShowTotal()
        End Sub

        ''' <summary>Prices every row again, e.g. for another customer.</summary>
        Protected Sub PriceAll()
            ' Only rows that Partidas returns are priced again, and each keeps its unit. Partidas
            ' builds a list first, so writing to the cells does not disturb the loop.
            For Each row As DataGridViewRow In Partidas()
                PriceRow(row, True)
            Next
        End Sub

        ''' <summary>The priced rows with a quantity above zero.</summary>
        Private Function Partidas() As List(Of DataGridViewRow)
            ' A row counts only if it is a real row with an Importe and a quantity above zero.
            ' Convert.ToDecimal turns an empty quantity into 0, which excludes the row.
            Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow AndAlso r.Cells("Importe").Value IsNot Nothing AndAlso
                                                                 Convert.ToDecimal(r.Cells("Cantidad").Value) > 0).ToList()
        End Function

        Protected Sub ShowTotal()
            ' With no qualifying rows the sum is 0 and the label shows "0.00".
            Total.Text = Partidas().Sum(Function(r) Convert.ToDecimal(r.Cells("Importe").Value)).ToString("#,##0.00")
        End Sub

        ''' <summary>Saves the settlement on screen and its goods (IMPORTE = their sum = SALDO); a message and False without route,
        ''' seller, vehicle or goods.</summary>
        Protected Function GuardarCarga() As Boolean
            ' All missing parts go into one message. For example, with no route and no goods it
            ' reads "Falta la ruta, la mercancía."
            Dim faltan As New List(Of String)
            If ListRutas.SelectedIndex < 0 Then faltan.Add("la ruta")
            If ListVendedores.SelectedIndex < 0 Then faltan.Add("el vendedor")
            If ListVehiculos.SelectedIndex < 0 Then faltan.Add("el vehículo")
            Dim rows As List(Of DataGridViewRow) = Partidas()
            If rows.Count = 0 Then faltan.Add("la mercancía")
            If faltan.Count > 0 Then
                MessageBox.Show("Falta " & String.Join(", ", faltan) & ".", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            ' The header amount is summed from the same rows saved below, so IMPORTE and SALDO
            ' equal the sum of the goods lines.
            Dim importe As Decimal = rows.Sum(Function(r) Convert.ToDecimal(r.Cells("Importe").Value))
            ' Matched to @p0 through @p5 by position. Only the date part of Fecha is stored.
            Dim values() As Object = {Folio.Text, Fecha.Value.Date, Codigo(ListRutas), Codigo(ListVendedores), Codigo(ListVehiculos), importe}
            If Estado = 0 Then
                db.Execute("UPDATE tblLiquidaciones SET FEC_LIQ=@p1, RUTA=@p2, COD_VEN=@p3, COD_VEH=@p4, IMPORTE=@p5, SALDO=@p5 WHERE FOL_LIQ=@p0", values)
            Else
                ' After the insert, Estado becomes 0, so a second save of this screen updates the
                ' same folio instead of inserting it again.
                db.Execute("INSERT INTO tblLiquidaciones (FOL_LIQ, FEC_LIQ, RUTA, COD_VEN, COD_VEH, IMPORTE, SALDO, EN_RUTA) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p5, 0)", values)
                Estado = 0
            End If
            ' The goods lines are replaced as a whole. Rows removed on screen disappear, and
            ' REN_CAR is renumbered from 1 in grid order.
            db.Execute("DELETE FROM tblCargas WHERE FOL_LIQ=@p0", Folio.Text)
            For i As Integer = 0 To rows.Count - 1
                Dim r As DataGridViewRow = rows(i)
                db.Execute("INSERT INTO tblCargas (FOL_LIQ, REN_CAR, COD1_ART, COD_UND, CANTIDAD, PRECIO, IMPORTE) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                           Folio.Text, i + 1, r.Cells("Articulo").Value, r.Cells("Unidad").Value, r.Cells("Cantidad").Value, r.Cells("Precio").Value, r.Cells("Importe").Value)
            Next
            Return True
        End Function
    End Class

End Namespace

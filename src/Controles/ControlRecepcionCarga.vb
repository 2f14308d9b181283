Namespace Controles

    ''' <summary>
    ''' Recepción de ruta: per article and unit of an on-route settlement (EN_RUTA 1), what was loaded, sold, exchanged and
    ''' returned by customers (its settlement file), what should so come back, and the quantity counted (Recibido).
    ''' </summary>
    Public Class ControlRecepcionCarga
        Inherits UserControl

        ''' <summary>
        ''' Reconciles what an on-route settlement carried with its route file and with what is
        ''' counted back. Pressing Enter in Folio calls LoadLiquidacion, which puts the tblCargas
        ''' lines into Cargado per article and unit. It then adds the file's sales, exchanges and
        ''' returns and works out Esperado. ConfirmarRecepcion stores the Recibido counts and closes
        ''' the settlement. cargada, vendedor, ventasCredito and cobrado carry what the load found
        ''' into the confirmation, and FillControl must run first to create db.
        ''' </summary>
        Friend WithEvents Folio As New TextBox With {.Location = New Point(60, 12), .Width = 100}
        Friend ReadOnly Datos As New Label With {.Location = New Point(180, 15), .AutoSize = True}
        ''' <summary>
        ''' Rows come only from a load, because the user can neither add nor delete them.
        ''' </summary>
        Friend ReadOnly Grid As New DataGridView With {.Location = New Point(10, 45), .Size = New Size(855, 455), .AllowUserToAddRows = False,
                                                       .AllowUserToDeleteRows = False, .RowHeadersVisible = False}
        Private startupPath, companiesDB As String
        Private companyId As Short
        Private db As DataBase
        ''' <summary>The settlement on screen, its seller and the credit sales and payments of its file; "" when none.</summary>
        Private cargada As String = ""
        Private vendedor As String
        ''' <summary>
        ''' Both are reset on each successful load and stay 0 when the route file does not exist.
        ''' </summary>
        Private ventasCredito, cobrado As Decimal

        Public Sub New()
            Controls.Add(New Label With {.Text = "Folio", .Location = New Point(14, 15), .AutoSize = True})
            Controls.AddRange({Folio, Datos, Grid})
            For Each c As String In {"Articulo|Artículo", "Descripcion|Descripción", "Unidad|Unidad", "Precio|Precio", "Cargado|Cargado", "Vendido|Vendido",
                                     "Intercambiado|Intercambiado", "Devuelto|Devuelto", "Esperado|Esperado", "Recibido|Recibido"}
                Dim n As Integer = Grid.Columns.Add(c.Split("|"c)(0), c.Split("|"c)(1))
                ' Only index 9, Recibido, is editable. Every other column is filled by the load.
                Grid.Columns(n).ReadOnly = n < 9
                ' From Precio (index 3) onward the columns hold Decimal values.
                If n >= 3 Then Grid.Columns(n).ValueType = GetType(Decimal)
            Next
            Grid.Columns("Descripcion").Width = 220
        End Sub

        ''' <summary>An empty screen.</summary>
        Public Sub FillControl(ByVal startupPath As String, ByVal codigoUsuario As String, ByVal companyId As Short, ByVal companiesDB As String)
            Me.startupPath = startupPath : Me.companyId = companyId : Me.companiesDB = companiesDB
            db = New DataBase(startupPath, companyId, companiesDB)
            ' An empty cargada makes ConfirmarRecepcion do nothing until a settlement is loaded.
            cargada = ""
            Folio.Text = ""
            Datos.Text = ""
            Grid.Rows.Clear()
        End Sub

        Private Sub Folio_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Folio.KeyPress
            If e.KeyChar = ChrW(Keys.Return) Then LoadLiquidacion(Folio.Text)
        End Sub

        ''' <summary>Shows an on-route settlement with its expected quantities proposed as counted; any other is refused.</summary>
        Public Sub LoadLiquidacion(ByVal folio As String)
            If String.IsNullOrEmpty(folio) Then Return
            Dim found As DataRowCollection = db.Rows("SELECT L.FEC_LIQ, L.COD_VEN, L.EN_RUTA, R.DES_RUTA, V.NOM_VEN FROM tblLiquidaciones L " &
                                                     "LEFT JOIN tblRutas R ON R.COD_RUTA=L.RUTA LEFT JOIN tblVendedores V ON V.COD_VEN=L.COD_VEN WHERE L.FOL_LIQ=@p0", folio).Rows
            ' A missing folio, or one whose EN_RUTA is not 1, gets a message and a return.
            If found.Count = 0 OrElse CInt(found(0)("EN_RUTA")) <> 1 Then
                MessageBox.Show("La liquidación " & folio & " no está en ruta.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            Dim l As DataRow = found(0)
            cargada = folio
            vendedor = CStr(l("COD_VEN"))
            Me.Folio.Text = folio
            ' Convert.ToString shows an empty text when a LEFT JOIN finds no route or seller.
            Datos.Text = CDate(l("FEC_LIQ")).ToShortDateString() & "   Ruta: " & Convert.ToString(l("DES_RUTA")) & "   Vendedor: " & Convert.ToString(l("NOM_VEN"))
            Grid.Rows.Clear()
            For Each c As DataRow In db.Rows("SELECT C.COD1_ART, A.DES1_ART, C.COD_UND, C.PRECIO, C.CANTIDAD FROM tblCargas C " &
                                             "LEFT JOIN tblCatArticulos A ON A.COD1_ART=C.COD1_ART WHERE C.FOL_LIQ=@p0 ORDER BY C.REN_CAR", folio).Rows
                ' Load lines with the same article and unit merge into one row. The row's price
                ' comes from the first line that created it.
                Suma(c(0), c(1), c(2), c(3), "Cargado", c(4))
            Next
            ventasCredito = 0 : cobrado = 0
            ' This is the PATHXML\<folio>.Xml file that ControlCargaCamion writes when the
            ' settlement goes on route.
            Dim archivo As String = ReadIni("VTA EN RUTA", "PATHXML", startupPath) & "\" & folio & ".Xml"
            ' Without the file, Vendido, Intercambiado and Devuelto stay 0, so Esperado equals
            ' Cargado.
            If IO.File.Exists(archivo) Then
                Dim documento As New Xml.XmlDocument()
                documento.Load(archivo)
                Dim movimientos As New ReadXmlVentaRuta(documento, startupPath, companyId, companiesDB)
                Dim ventas As Ventas = movimientos.GetVentas()
                For i As Integer = 0 To ventas.Count - 1
                    ' Only sales with Tipo 1 add to ventasCredito.
                    If ventas(i).Tipo = 1 Then ventasCredito += ventas(i).Total
                Next
                ' An article found in the file but not in the load gets its own row with Cargado
                ' 0.
                Suma(ventas, "Vendido")
                Suma(movimientos.GetIntercambios(), "Intercambiado")
                Suma(movimientos.GetDevoluciones(), "Devuelto")
                Dim pagos As Pagos = movimientos.GetPagos()
                For i As Integer = 0 To pagos.Count - 1
                    cobrado += pagos(i).Total
                Next
            End If
            For Each r As DataGridViewRow In Grid.Rows
                ' For example, 10 loaded, 6 sold, 1 exchanged and 2 returned give an expected 10 -
                ' 6 - 1 + 2 = 5.
                r.Cells("Esperado").Value = r.Cells("Cargado").Value - r.Cells("Vendido").Value - r.Cells("Intercambiado").Value + r.Cells("Devuelto").Value
                ' Recibido starts at the expected quantity, so the user edits only the counts that
                ' differ.
                r.Cells("Recibido").Value = r.Cells("Esperado").Value
            Next
        End Sub

        ''' <summary>
        ''' Walks every detail of every movement and adds its quantity to the given column.
        ''' </summary>
        Private Sub Suma(Of T As Movimiento(Of Detalle))(ByVal lista As Coleccion(Of T), ByVal columna As String)
            For i As Integer = 0 To lista.Count - 1
                For Each d As Detalle In lista(i).Detalles
                    Suma(d.CodigoArticulo, d.Descripcion1Articulo, d.CodigoUnidad, d.Precio, columna, d.Cantidad)
                Next
            Next
        End Sub

        ''' <summary>Adds cantidad to the column of the article's row in that unit, a new row (priced precio) when it has none.</summary>
        Private Sub Suma(ByVal articulo As String, ByVal descripcion As Object, ByVal unidad As String, ByVal precio As Object, ByVal columna As String, ByVal cantidad As Object)
            ' The first row with the same article and unit, both compared as strings, receives the
            ' quantity.
            Dim row As DataGridViewRow = Grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells("Articulo").Value) = articulo AndAlso CStr(r.Cells("Unidad").Value) = unidad)
            ' A new row gets 0D in all four counters, so the addition below and the Esperado
            ' formula always have a number. Esperado and Recibido are filled after all the sums
            ' are done.
            If row Is Nothing Then row = Grid.Rows(Grid.Rows.Add(articulo, Convert.ToString(descripcion), unidad, Convert.ToDecimal(precio), 0D, 0D, 0D, 0D))
            row.Cells(columna).Value += Convert.ToDecimal(cantidad)
        End Sub

        ''' <summary>
        ''' F10: stores the counted quantities, posts their value as the seller's credit (ALIQ, ERUT), sets the credit sales and
        ''' the payments of the file, lowers SALDO by that value and marks the settlement received (EN_RUTA 2).
        ''' </summary>
        Public Sub ConfirmarRecepcion()
            If cargada = "" Then Return
            ' Commits a Recibido value still being typed, so it is the one stored.
            Grid.EndEdit()
            Dim valor As Decimal = 0
            For i As Integer = 0 To Grid.Rows.Count - 1
                Dim r As DataGridViewRow = Grid.Rows(i)
                ' A DBNull count is stored as 0.
                Dim cantidad As Decimal = If(IsDBNull(r.Cells("Recibido").Value), 0D, Convert.ToDecimal(r.Cells("Recibido").Value))
                ' Halves round to even. For example, 5 × 12.345 = 61.725, which becomes 61.72.
                Dim importe As Decimal = Math.Round(cantidad * CDec(r.Cells("Precio").Value), 2)
                valor += importe
                ' One reception line is stored per grid row, zero counts included, numbered from 1
                ' in grid order.
                db.Execute("INSERT INTO tblRecepciones (FOL_LIQ, REN_REC, COD1_ART, COD_UND, CANTIDAD, PRECIO, IMPORTE) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)",
                           cargada, i + 1, r.Cells("Articulo").Value, r.Cells("Unidad").Value, cantidad, r.Cells("Precio").Value, importe)
            Next
            ' The seller's credit movement is posted only when the received value is above zero.
            If valor > 0 Then
                db.Execute("INSERT INTO tblMovVendedor (COD_VEN, FOL_LIQ, FEC_MOV, CON_GRL, COD_CON, IMPORTE) VALUES (@p0, @p1, @p2, 'ALIQ', 'ERUT', @p3)",
                           vendedor, cargada, Now, valor)
            End If
            ' SALDO drops by the received value. An EN_RUTA of 2 means LoadLiquidacion, which
            ' requires 1, will refuse this folio from now on.
            db.Execute("UPDATE tblLiquidaciones SET VTAS_CRED=@p1, COBRADO=@p2, SALDO=SALDO-@p3, EN_RUTA=2 WHERE FOL_LIQ=@p0", cargada, ventasCredito, cobrado, valor)
            ' Clearing cargada makes a second F10 do nothing. The grid stays on screen.
            cargada = ""
        End Sub
    End Class

End Namespace

' Stand-in for the maker's Pacific library: route movements (sales, orders, returns, exchanges, payments) and their store.
Namespace Pacific

    Public Enum TypeMovement
        Venta
        Pago
        Pedido
        Devolucion
        Intercambio
    End Enum

    Public Enum MovementsType
        Sale
        Payment
        Order
        ArticleReturn
        ArticleChange
    End Enum

    Public Enum TypeFolio
        Venta
        Pago
        Pedido
        Devolucion
        Intercambio
    End Enum

    ''' <summary>One article row of a sale, order, return or exchange, as the grid shows it.</summary>
    Public Class Detalle
        Public ReadOnly Cantidad, CodigoArticulo, Precio, CodigoUnidad, Descripcion1Articulo As String

        Public Sub New(ByVal cantidad As String, ByVal codigoArticulo As String, ByVal precio As String, ByVal codigoUnidad As String, ByVal descripcion As Object)
            Me.Cantidad = cantidad
            Me.CodigoArticulo = codigoArticulo
            Me.Precio = precio
            Me.CodigoUnidad = codigoUnidad
            Descripcion1Articulo = Convert.ToString(descripcion)
        End Sub

        Public ReadOnly Property Importe As Decimal
            Get
                Return Convert.ToDecimal(Cantidad) * Convert.ToDecimal(Precio)
            End Get
        End Property
    End Class

    ''' <summary>The amount a payment puts on one open document of the customer.</summary>
    Public Class DetallePago
        Public ReadOnly Abono, FolioReferencia As String

        Public Sub New(ByVal abono As String, ByVal folioReferencia As String)
            Me.Abono = abono
            Me.FolioReferencia = folioReferencia
        End Sub
    End Class

    ''' <summary>What every movement has: its folio, its customer and its rows.</summary>
    Public MustInherit Class Movimiento(Of T)
        Public Property Folio As String
        Public Property CodigoCliente As String
        Public ReadOnly Detalles As New List(Of T)
    End Class

    Public Class Venta
        Inherits Movimiento(Of Detalle)
        ''' <summary>0 Contado, 1 Crédito.</summary>
        Public Property Tipo As Byte
        Public Property Total As Decimal

        Public Shared Operator +(ByVal entity As Venta, ByVal detail As Detalle) As Venta
            entity.Detalles.Add(detail)
            Return entity
        End Operator
    End Class

    Public Class Pedido
        Inherits Movimiento(Of Detalle)
        Public Property Total As Decimal

        Public Shared Operator +(ByVal entity As Pedido, ByVal detail As Detalle) As Pedido
            entity.Detalles.Add(detail)
            Return entity
        End Operator
    End Class

    Public Class Devolucion
        Inherits Movimiento(Of Detalle)

        Public ReadOnly Property Total As Decimal
            Get
                Return Detalles.Sum(Function(d) d.Importe)
            End Get
        End Property

        Public Shared Operator +(ByVal entity As Devolucion, ByVal detail As Detalle) As Devolucion
            entity.Detalles.Add(detail)
            Return entity
        End Operator
    End Class

    Public Class Intercambio
        Inherits Movimiento(Of Detalle)

        Public ReadOnly Property Total As Decimal
            Get
                Return Detalles.Sum(Function(d) d.Importe)
            End Get
        End Property

        Public Shared Operator +(ByVal entity As Intercambio, ByVal detail As Detalle) As Intercambio
            entity.Detalles.Add(detail)
            Return entity
        End Operator
    End Class

    Public Class Pago
        Inherits Movimiento(Of DetallePago)
        Public Property Total As Decimal

        Public Shared Operator +(ByVal entity As Pago, ByVal detail As DetallePago) As Pago
            entity.Detalles.Add(detail)
            Return entity
        End Operator
    End Class

    ''' <summary>A list of movements; setting the item at Count appends.</summary>
    Public Class Coleccion(Of T)
        Private ReadOnly items As New List(Of T)

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As T
            Get
                Return items(index)
            End Get
            Set(ByVal value As T)
                If index = items.Count Then items.Add(value) Else items(index) = value
            End Set
        End Property
    End Class

    Public Class Ventas
        Inherits Coleccion(Of Venta)
    End Class

    Public Class Pedidos
        Inherits Coleccion(Of Pedido)
    End Class

    Public Class Devoluciones
        Inherits Coleccion(Of Devolucion)
    End Class

    Public Class Intercambios
        Inherits Coleccion(Of Intercambio)
    End Class

    Public Class Pagos
        Inherits Coleccion(Of Pago)
    End Class

    ''' <summary>
    ''' The settlement file PATHXML\[FOL_LIQ].Xml as a DataSet "VentaRuta": table Liquidation (LiquidationFolio), Visitas
    ''' (one per customer), Movimientos (IdMovement is the folio, MovementType a MovementsType name), Partidas (the
    ''' article rows of sales, orders, returns and exchanges) and Abonos (the documents a payment pays). A visit or a
    ''' movement is added blank, its values are set through the properties, and UpdateVisit/UpdateMovement write them.
    ''' </summary>
    Public Class GlobalContainer
        Public ReadOnly Data As DataSet = NewFile()
        Public LiquidationFolio As String
        Public VisitsNumber As Integer
        Public MovementsNumber As Integer
        Private ReadOnly visit As New Dictionary(Of String, Object)
        Private ReadOnly movement As New Dictionary(Of String, Object)

        ''' <summary>An empty settlement file.</summary>
        Public Shared Function NewFile() As DataSet
            Dim file As New DataSet("VentaRuta")
            Columns(file.Tables.Add("Liquidation"), "LiquidationFolio")
            Columns(file.Tables.Add("Visitas"), "IdVisit", "IdClient", "IdSeller", "VisitDate:DateTime", "ArrivalHour:DateTime", "ExitHour:DateTime", "MovementNumber:Int16", "Report", "Note")
            Columns(file.Tables.Add("Movimientos"), "IdMovement", "IdVisit", "IdClient", "MovementType", "SaleFolio", "PaymentFolio", "OrderFolio", "ArticleReturnFolio", "ArticleChangeFolio", "SaleAmount:Decimal", "PaymentForm:Byte")
            Columns(file.Tables.Add("Partidas"), "IdMovement", "CodArt", "Desc", "Cant:Decimal", "Und", "Precio:Decimal")
            Columns(file.Tables.Add("Abonos"), "IdMovement", "FolioDocumento", "Abono:Decimal")
            Return file
        End Function

        Private Shared Sub Columns(ByVal table As DataTable, ByVal ParamArray specs() As String)
            For Each spec As String In specs
                Dim part() As String = spec.Split(":"c)
                table.Columns.Add(part(0), If(part.Length > 1, Type.GetType("System." & part(1)), GetType(String)))
            Next
        End Sub

        Private Function FileName(ByVal folder As String) As String
            Return System.IO.Path.Combine(folder, LiquidationFolio & ".Xml")
        End Function

        ''' <summary>Records LiquidationFolio in the file's Liquidation table.</summary>
        Public Sub AddLiquidationFolio()
            Data.Tables("Liquidation").Rows.Add(LiquidationFolio)
        End Sub

        Public Sub UpdateLiquidationFolio()
            If Data.Tables("Liquidation").Rows.Count = 0 Then AddLiquidationFolio() Else Data.Tables("Liquidation").Rows(0)(0) = LiquidationFolio
        End Sub

        ''' <summary>Reads the settlement's file in folder when it exists.</summary>
        Public Sub LoadXml(ByVal folder As String)
            If Not System.IO.File.Exists(FileName(folder)) Then Return
            Data.Clear()
            Data.ReadXml(FileName(folder), XmlReadMode.IgnoreSchema)
            VisitsNumber = Data.Tables("Visitas").Rows.Count
            MovementsNumber = Data.Tables("Movimientos").Rows.Count
        End Sub

        ''' <summary>Writes the settlement's file in folder, creating the folder when missing.</summary>
        Public Sub SaveFile(ByVal folder As String)
            System.IO.Directory.CreateDirectory(folder)
            Data.WriteXml(FileName(folder))
        End Sub

        Public WriteOnly Property IdMovement As String
            Set(ByVal value As String)
                movement("IdMovement") = value
            End Set
        End Property

        Public WriteOnly Property SaleFolio As String
            Set(ByVal value As String)
                movement("SaleFolio") = value
            End Set
        End Property

        Public WriteOnly Property PaymentFolio As String
            Set(ByVal value As String)
                movement("PaymentFolio") = value
            End Set
        End Property

        Public WriteOnly Property OrderFolio As String
            Set(ByVal value As String)
                movement("OrderFolio") = value
            End Set
        End Property

        Public WriteOnly Property ArticleReturnFolio As String
            Set(ByVal value As String)
                movement("ArticleReturnFolio") = value
            End Set
        End Property

        Public WriteOnly Property ArticleChangeFolio As String
            Set(ByVal value As String)
                movement("ArticleChangeFolio") = value
            End Set
        End Property

        Public Function GetVisit(ByVal idVisit As String) As DataRow
            Dim n As Integer = GetNumberRowVisit(idVisit)
            Return If(n < 0, Nothing, Data.Tables("Visitas").Rows(n))
        End Function

        ''' <summary>The visit's row number, -1 when there is none.</summary>
        Public Function GetNumberRowVisit(ByVal idVisit As String) As Integer
            Dim rows As DataRowCollection = Data.Tables("Visitas").Rows
            For n As Integer = 0 To rows.Count - 1
                If rows(n)("IdVisit").ToString() = idVisit Then Return n
            Next
            Return -1
        End Function

        Public Sub AddNewVisit()
            Data.Tables("Visitas").Rows.Add()
        End Sub

        ''' <summary>Also the visit of the movement being written.</summary>
        Public WriteOnly Property IdVisit As String
            Set(ByVal value As String)
                visit("IdVisit") = value
                movement("IdVisit") = value
            End Set
        End Property

        Public WriteOnly Property IdClient As String
            Set(ByVal value As String)
                visit("IdClient") = value
                movement("IdClient") = value
            End Set
        End Property

        Public WriteOnly Property IdSeller As String
            Set(ByVal value As String)
                visit("IdSeller") = value
            End Set
        End Property

        Public WriteOnly Property VisitDate As Date
            Set(ByVal value As Date)
                visit("VisitDate") = value
            End Set
        End Property

        Public WriteOnly Property ArrivalHour As Date
            Set(ByVal value As Date)
                visit("ArrivalHour") = value
            End Set
        End Property

        Public WriteOnly Property ExitHour As Date
            Set(ByVal value As Date)
                visit("ExitHour") = value
            End Set
        End Property

        Public WriteOnly Property MovementsCount As Short
            Set(ByVal value As Short)
                visit("MovementNumber") = value
            End Set
        End Property

        Public WriteOnly Property Report As String
            Set(ByVal value As String)
                visit("Report") = value
            End Set
        End Property

        Public WriteOnly Property Note As String
            Set(ByVal value As String)
                visit("Note") = value
            End Set
        End Property

        Public Sub UpdateVisit(ByVal rowNumber As Integer)
            For Each value As KeyValuePair(Of String, Object) In visit
                Data.Tables("Visitas").Rows(rowNumber)(value.Key) = value.Value
            Next
        End Sub

        Public WriteOnly Property MovementType As MovementsType
            Set(ByVal value As MovementsType)
                movement("MovementType") = value.ToString()
            End Set
        End Property

        Public WriteOnly Property SaleAmount As Decimal
            Set(ByVal value As Decimal)
                movement("SaleAmount") = value
            End Set
        End Property

        ''' <summary>The sale's Tipo: 0 Contado, 1 Crédito.</summary>
        Public WriteOnly Property PaymentForm As Byte
            Set(ByVal value As Byte)
                movement("PaymentForm") = value
            End Set
        End Property

        Public Sub AddNewMovement()
            Data.Tables("Movimientos").Rows.Add()
        End Sub

        ''' <summary>Rows of columns CodArt, Desc, Cant, Und, Precio, for the movement of this folio.</summary>
        Public Sub AddSaleRows(ByVal rows As DataTable, ByVal folio As String)
            For Each r As DataRow In rows.Rows
                Data.Tables("Partidas").Rows.Add(folio, r("CodArt"), r("Desc"), Convert.ToDecimal(r("Cant")), r("Und"), Convert.ToDecimal(r("Precio")))
            Next
        End Sub

        ''' <summary>Rows holding the document folio in CodArt and the amount in Desc, for the movement being written.</summary>
        Public Sub AddPaymentRows(ByVal rows As DataTable)
            For Each r As DataRow In rows.Rows
                Data.Tables("Abonos").Rows.Add(movement("IdMovement"), r("CodArt"), Convert.ToDecimal(r("Desc")))
            Next
        End Sub

        ''' <summary>Writes the movement's values into its row; the next movement starts from none.</summary>
        Public Sub UpdateMovement(ByVal rowNumber As Integer)
            For Each value As KeyValuePair(Of String, Object) In movement
                Data.Tables("Movimientos").Rows(rowNumber)(value.Key) = value.Value
            Next
            movement.Clear()
        End Sub
    End Class

    ''' <summary>An article's codes: COD1_ART (principal) and the alternate codes COD2_ART, COD3_ART of tblCatArticulos.</summary>
    Public Class ManagerProducts
        Private ReadOnly db As DataBase

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            db = New DataBase(startupPath, companyId, companiesDB)
        End Sub

        ''' <summary>The principal code of the article with this principal or alternate code; the code itself when none has it.</summary>
        Public Function CodigoPrincipalDeArticulo(ByVal codigo As String) As String
            Dim rows As DataTable = db.Rows("SELECT COD1_ART FROM tblCatArticulos WHERE COD1_ART=@p0 OR COD2_ART=@p0 OR COD3_ART=@p0 ORDER BY COD1_ART<>@p0", codigo)
            Return If(rows.Rows.Count > 0, Convert.ToString(rows.Rows(0)(0)), codigo)
        End Function

        ''' <summary>Code number tipoCodigo (1 principal, 2 or 3 alternate) of the article with this principal code; "" when it has none.</summary>
        Public Function CodigoAlternoDeArticulo(ByVal codigo As String, ByVal tipoCodigo As Integer) As String
            If tipoCodigo < 1 OrElse tipoCodigo > 3 Then Return ""
            Dim rows As DataTable = db.Rows("SELECT COD" & tipoCodigo & "_ART FROM tblCatArticulos WHERE COD1_ART=@p0", codigo)
            Return If(rows.Rows.Count > 0, Convert.ToString(rows.Rows(0)(0)), "")
        End Function
    End Class

    ''' <summary>Shared helpers of the movement screens; the screen only creates it.</summary>
    Public Class Functions
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
        End Sub
    End Class

    ''' <summary>
    ''' The price with tax of an article for a customer: the price of the customer's list (tblCatClientes.LIS_PRE, 1 to 3) for
    ''' the unit in tblUndCosPreArt (PRE1_VTA..PRE3_VTA), plus the article's tax IVA_ART percent. Without a unit, the article's
    ''' first unit. [Error] when the article, or the unit for it, is unknown. The quantity and the other rows do not change it.
    ''' </summary>
    Public Class DevuelvePrecio
        Private ReadOnly _error As Boolean = True
        Private ReadOnly _unidad As String = ""
        Private ReadOnly _descripcion As String = ""
        Private ReadOnly _precio As Decimal
        Private ReadOnly _codigo1 As String = ""

        Public Sub New(ByVal codigoCliente As String, ByVal cantidad As Decimal, ByVal codigo1 As String, ByVal codigoUnidad As String, ByVal partidas As System.Array, ByVal connectionString As String, ByVal startupPath As String, ByVal companyId As Short)
            Dim db As New DataBase(startupPath, connectionString, "")
            Dim clientes As DataTable = db.Rows("SELECT LIS_PRE FROM tblCatClientes WHERE COD_CLI=@p0", codigoCliente)
            Dim lista As Integer = If(clientes.Rows.Count > 0, CInt(clientes.Rows(0)(0)), 1)
            Dim columna As String = "PRE" & If(lista < 1 OrElse lista > 3, 1, lista) & "_VTA"
            Dim rows As DataTable = db.Rows("SELECT A.COD1_ART, A.DES1_ART, U.COD_UND, U." & columna & " * (1 + A.IVA_ART / 100) FROM tblCatArticulos A " &
                                            "JOIN tblUndCosPreArt U ON U.COD1_ART=A.COD1_ART WHERE A.COD1_ART=@p0 AND (@p1='' OR U.COD_UND=@p1) ORDER BY U.NUM_UND LIMIT 1",
                                            codigo1, If(codigoUnidad, ""))
            If rows.Rows.Count = 0 Then Return
            Dim row As DataRow = rows.Rows(0)
            _codigo1 = Convert.ToString(row(0))
            _descripcion = Convert.ToString(row(1))
            _unidad = Convert.ToString(row(2))
            _precio = Math.Round(Convert.ToDecimal(row(3)), 4)
            _error = False
        End Sub

        Public ReadOnly Property [Error] As Boolean
            Get
                Return _error
            End Get
        End Property

        Public ReadOnly Property CodigoUnidad As String
            Get
                Return _unidad
            End Get
        End Property

        Public ReadOnly Property DescripcionArticulo As String
            Get
                Return _descripcion
            End Get
        End Property

        Public ReadOnly Property PrecioConImpuesto As Decimal
            Get
                Return _precio
            End Get
        End Property

        Public ReadOnly Property Codigo1Articulo As String
            Get
                Return _codigo1
            End Get
        End Property
    End Class

    ''' <summary>A seller's name and route (tblVendedores).</summary>
    Public Class Vendedor
        Public ReadOnly Nombre, Ruta As String

        Public Sub New(ByVal codigoVendedor As String, ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Dim rows As DataTable = New DataBase(startupPath, companyId, companiesDB).Rows("SELECT NOM_VEN, COD_RUTA FROM tblVendedores WHERE COD_VEN=@p0", codigoVendedor)
            If rows.Rows.Count = 0 Then Return
            Nombre = Convert.ToString(rows.Rows(0)("NOM_VEN"))
            Ruta = Convert.ToString(rows.Rows(0)("COD_RUTA"))
        End Sub
    End Class

    ''' <summary>Reads a settlement file (see GlobalContainer) back into its movements.</summary>
    Public Class ReadXmlVentaRuta
        ''' <summary>The file's tables, as GlobalContainer.NewFile defines them.</summary>
        Public ReadOnly Data As DataSet = GlobalContainer.NewFile()

        Public Sub New(ByVal document As System.Xml.XmlDocument, ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Data.ReadXml(New System.Xml.XmlNodeReader(document), XmlReadMode.IgnoreSchema)
        End Sub

        Private Iterator Function Movements(ByVal type As MovementsType) As IEnumerable(Of DataRow)
            For Each r As DataRow In Data.Tables("Movimientos").Rows
                If r("MovementType").ToString() = type.ToString() Then Yield r
            Next
        End Function

        Private Function Rows(ByVal table As String, ByVal folio As String) As DataRow()
            Return Data.Tables(table).Select("IdMovement='" & folio.Replace("'", "''") & "'")
        End Function

        ''' <summary>The movements of one type with their article rows; fill sets what else the type holds.</summary>
        Private Function Read(Of TM As {Movimiento(Of Detalle), New}, TL As {Coleccion(Of TM), New})(ByVal type As MovementsType, Optional ByVal fill As Action(Of TM, DataRow) = Nothing) As TL
            Dim list As New TL
            For Each r As DataRow In Movements(type)
                Dim m As New TM With {.Folio = r("IdMovement").ToString(), .CodigoCliente = r("IdClient").ToString()}
                For Each p As DataRow In Rows("Partidas", m.Folio)
                    m.Detalles.Add(New Detalle(CDec(p("Cant")).ToString("#,##0.00"), p("CodArt").ToString(), CDec(p("Precio")).ToString("#,##0.0000"), p("Und").ToString(), p("Desc")))
                Next
                If fill IsNot Nothing Then fill(m, r)
                list(list.Count) = m
            Next
            Return list
        End Function

        Public Function GetVentas() As Ventas
            Return Read(Of Venta, Ventas)(MovementsType.Sale, Sub(v, r)
                                                                   v.Tipo = CByte(r("PaymentForm"))
                                                                   v.Total = CDec(r("SaleAmount"))
                                                               End Sub)
        End Function

        Public Function GetPedidos() As Pedidos
            Return Read(Of Pedido, Pedidos)(MovementsType.Order, Sub(p, r) p.Total = CDec(r("SaleAmount")))
        End Function

        Public Function GetDevoluciones() As Devoluciones
            Return Read(Of Devolucion, Devoluciones)(MovementsType.ArticleReturn)
        End Function

        Public Function GetIntercambios() As Intercambios
            Return Read(Of Intercambio, Intercambios)(MovementsType.ArticleChange)
        End Function

        Public Function GetPagos() As Pagos
            Dim list As New Pagos
            For Each r As DataRow In Movements(MovementsType.Payment)
                Dim pago As New Pago With {.Folio = r("IdMovement").ToString(), .CodigoCliente = r("IdClient").ToString(), .Total = CDec(r("SaleAmount"))}
                For Each a As DataRow In Rows("Abonos", pago.Folio)
                    pago.Detalles.Add(New DetallePago(CDec(a("Abono")).ToString("#,##0.00"), a("FolioDocumento").ToString()))
                Next
                list(list.Count) = pago
            Next
            Return list
        End Function
    End Class

End Namespace

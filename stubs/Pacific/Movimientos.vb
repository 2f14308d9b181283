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

    Public Class Detalle
        Public Sub New(ByVal cantidad As String, ByVal codigoArticulo As String, ByVal precio As String, ByVal codigoUnidad As String, ByVal descripcion As Object)
            Throw New NotImplementedException("Detalle.New")
        End Sub

        Public ReadOnly Property Cantidad As String
            Get
                Throw New NotImplementedException("Detalle.Cantidad")
            End Get
        End Property

        Public ReadOnly Property CodigoArticulo As String
            Get
                Throw New NotImplementedException("Detalle.CodigoArticulo")
            End Get
        End Property

        Public ReadOnly Property CodigoUnidad As String
            Get
                Throw New NotImplementedException("Detalle.CodigoUnidad")
            End Get
        End Property

        Public ReadOnly Property Precio As String
            Get
                Throw New NotImplementedException("Detalle.Precio")
            End Get
        End Property

        Public ReadOnly Property Descripcion1Articulo As String
            Get
                Throw New NotImplementedException("Detalle.Descripcion1Articulo")
            End Get
        End Property
    End Class

    Public Class DetallePago
        Public Sub New(ByVal abono As String, ByVal folioReferencia As String)
            Throw New NotImplementedException("DetallePago.New")
        End Sub

        Public ReadOnly Property Abono As String
            Get
                Throw New NotImplementedException("DetallePago.Abono")
            End Get
        End Property

        Public ReadOnly Property FolioReferencia As String
            Get
                Throw New NotImplementedException("DetallePago.FolioReferencia")
            End Get
        End Property
    End Class

    Public Class Venta
        Public Sub New()
            Throw New NotImplementedException("Venta.New")
        End Sub

        Public Property Folio As String
            Get
                Throw New NotImplementedException("Venta.Folio")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Venta.Folio")
            End Set
        End Property

        Public Property CodigoCliente As String
            Get
                Throw New NotImplementedException("Venta.CodigoCliente")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Venta.CodigoCliente")
            End Set
        End Property

        Public Property Tipo As Byte
            Get
                Throw New NotImplementedException("Venta.Tipo")
            End Get
            Set(ByVal value As Byte)
                Throw New NotImplementedException("Venta.Tipo")
            End Set
        End Property

        Public Property Total As Decimal
            Get
                Throw New NotImplementedException("Venta.Total")
            End Get
            Set(ByVal value As Decimal)
                Throw New NotImplementedException("Venta.Total")
            End Set
        End Property

        Public ReadOnly Property Detalles As System.Collections.Generic.List(Of Detalle)
            Get
                Throw New NotImplementedException("Venta.Detalles")
            End Get
        End Property

        Public Shared Operator +(ByVal entity As Venta, ByVal detail As Detalle) As Venta
            Throw New NotImplementedException("Venta.+")
        End Operator
    End Class

    Public Class Pedido
        Public Sub New()
            Throw New NotImplementedException("Pedido.New")
        End Sub

        Public Property Folio As String
            Get
                Throw New NotImplementedException("Pedido.Folio")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Pedido.Folio")
            End Set
        End Property

        Public Property CodigoCliente As String
            Get
                Throw New NotImplementedException("Pedido.CodigoCliente")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Pedido.CodigoCliente")
            End Set
        End Property

        Public Property Total As Decimal
            Get
                Throw New NotImplementedException("Pedido.Total")
            End Get
            Set(ByVal value As Decimal)
                Throw New NotImplementedException("Pedido.Total")
            End Set
        End Property

        Public ReadOnly Property Detalles As System.Collections.Generic.List(Of Detalle)
            Get
                Throw New NotImplementedException("Pedido.Detalles")
            End Get
        End Property

        Public Shared Operator +(ByVal entity As Pedido, ByVal detail As Detalle) As Pedido
            Throw New NotImplementedException("Pedido.+")
        End Operator
    End Class

    Public Class Devolucion
        Public Sub New()
            Throw New NotImplementedException("Devolucion.New")
        End Sub

        Public Property Folio As String
            Get
                Throw New NotImplementedException("Devolucion.Folio")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Devolucion.Folio")
            End Set
        End Property

        Public Property CodigoCliente As String
            Get
                Throw New NotImplementedException("Devolucion.CodigoCliente")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Devolucion.CodigoCliente")
            End Set
        End Property

        Public ReadOnly Property Total As Decimal
            Get
                Throw New NotImplementedException("Devolucion.Total")
            End Get
        End Property

        Public ReadOnly Property Detalles As System.Collections.Generic.List(Of Detalle)
            Get
                Throw New NotImplementedException("Devolucion.Detalles")
            End Get
        End Property

        Public Shared Operator +(ByVal entity As Devolucion, ByVal detail As Detalle) As Devolucion
            Throw New NotImplementedException("Devolucion.+")
        End Operator
    End Class

    Public Class Intercambio
        Public Sub New()
            Throw New NotImplementedException("Intercambio.New")
        End Sub

        Public Property Folio As String
            Get
                Throw New NotImplementedException("Intercambio.Folio")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Intercambio.Folio")
            End Set
        End Property

        Public Property CodigoCliente As String
            Get
                Throw New NotImplementedException("Intercambio.CodigoCliente")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Intercambio.CodigoCliente")
            End Set
        End Property

        Public ReadOnly Property Total As Decimal
            Get
                Throw New NotImplementedException("Intercambio.Total")
            End Get
        End Property

        Public ReadOnly Property Detalles As System.Collections.Generic.List(Of Detalle)
            Get
                Throw New NotImplementedException("Intercambio.Detalles")
            End Get
        End Property

        Public Shared Operator +(ByVal entity As Intercambio, ByVal detail As Detalle) As Intercambio
            Throw New NotImplementedException("Intercambio.+")
        End Operator
    End Class

    Public Class Pago
        Public Sub New()
            Throw New NotImplementedException("Pago.New")
        End Sub

        Public Property Folio As String
            Get
                Throw New NotImplementedException("Pago.Folio")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Pago.Folio")
            End Set
        End Property

        Public Property CodigoCliente As String
            Get
                Throw New NotImplementedException("Pago.CodigoCliente")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("Pago.CodigoCliente")
            End Set
        End Property

        Public Property Total As Decimal
            Get
                Throw New NotImplementedException("Pago.Total")
            End Get
            Set(ByVal value As Decimal)
                Throw New NotImplementedException("Pago.Total")
            End Set
        End Property

        Public ReadOnly Property Detalles As System.Collections.Generic.List(Of DetallePago)
            Get
                Throw New NotImplementedException("Pago.Detalles")
            End Get
        End Property

        Public Shared Operator +(ByVal entity As Pago, ByVal detail As DetallePago) As Pago
            Throw New NotImplementedException("Pago.+")
        End Operator
    End Class

    Public Class Ventas
        Public Sub New()
            Throw New NotImplementedException("Ventas.New")
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException("Ventas.Count")
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Venta
            Get
                Throw New NotImplementedException("Ventas.Item")
            End Get
            Set(ByVal value As Venta)
                Throw New NotImplementedException("Ventas.Item")
            End Set
        End Property
    End Class

    Public Class Pedidos
        Public Sub New()
            Throw New NotImplementedException("Pedidos.New")
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException("Pedidos.Count")
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Pedido
            Get
                Throw New NotImplementedException("Pedidos.Item")
            End Get
            Set(ByVal value As Pedido)
                Throw New NotImplementedException("Pedidos.Item")
            End Set
        End Property
    End Class

    Public Class Devoluciones
        Public Sub New()
            Throw New NotImplementedException("Devoluciones.New")
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException("Devoluciones.Count")
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Devolucion
            Get
                Throw New NotImplementedException("Devoluciones.Item")
            End Get
            Set(ByVal value As Devolucion)
                Throw New NotImplementedException("Devoluciones.Item")
            End Set
        End Property
    End Class

    Public Class Intercambios
        Public Sub New()
            Throw New NotImplementedException("Intercambios.New")
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException("Intercambios.Count")
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Intercambio
            Get
                Throw New NotImplementedException("Intercambios.Item")
            End Get
            Set(ByVal value As Intercambio)
                Throw New NotImplementedException("Intercambios.Item")
            End Set
        End Property
    End Class

    Public Class Pagos
        Public Sub New()
            Throw New NotImplementedException("Pagos.New")
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Throw New NotImplementedException("Pagos.Count")
            End Get
        End Property

        Default Public Property Item(ByVal index As Integer) As Pago
            Get
                Throw New NotImplementedException("Pagos.Item")
            End Get
            Set(ByVal value As Pago)
                Throw New NotImplementedException("Pagos.Item")
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The settlement file PATHXML\&lt;FOL_LIQ&gt;.Xml: a DataSet "VentaRuta" written as XML. Table "Liquidation" holds the
    ''' folio; the route movements (visits, movements, their rows) go into tables of their own beside it.
    ''' </summary>
    Public Class GlobalContainer
        Private ReadOnly data As New DataSet("VentaRuta")
        Private _liquidationFolio As String = ""

        Public Sub New()
            data.Tables.Add("Liquidation").Columns.Add("LiquidationFolio", GetType(String))
        End Sub

        Public Property LiquidationFolio As String
            Get
                Return _liquidationFolio
            End Get
            Set(ByVal value As String)
                _liquidationFolio = value
            End Set
        End Property

        ''' <summary>Records LiquidationFolio in the file's Liquidation table.</summary>
        Public Sub AddLiquidationFolio()
            data.Tables("Liquidation").Rows.Add(_liquidationFolio)
        End Sub
        Public Sub LoadXml(ByVal path As String)
            Throw New NotImplementedException("GlobalContainer.LoadXml")
        End Sub

        Public Sub UpdateLiquidationFolio()
            Throw New NotImplementedException("GlobalContainer.UpdateLiquidationFolio")
        End Sub

        ''' <summary>Writes the file &lt;LiquidationFolio&gt;.Xml into the folder path (ending in a separator), creating the folder.</summary>
        Public Sub SaveFile(ByVal path As String)
            System.IO.Directory.CreateDirectory(path)
            data.WriteXml(path & _liquidationFolio & ".Xml")
        End Sub
        Public WriteOnly Property IdMovement As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.IdMovement")
            End Set
        End Property

        Public WriteOnly Property SaleFolio As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.SaleFolio")
            End Set
        End Property

        Public WriteOnly Property PaymentFolio As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.PaymentFolio")
            End Set
        End Property

        Public WriteOnly Property OrderFolio As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.OrderFolio")
            End Set
        End Property

        Public WriteOnly Property ArticleReturnFolio As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.ArticleReturnFolio")
            End Set
        End Property

        Public WriteOnly Property ArticleChangeFolio As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.ArticleChangeFolio")
            End Set
        End Property

        Public Function GetVisit(ByVal idVisit As String) As DataRow
            Throw New NotImplementedException("GlobalContainer.GetVisit")
        End Function

        Public Function GetNumberRowVisit(ByVal idVisit As String) As Integer
            Throw New NotImplementedException("GlobalContainer.GetNumberRowVisit")
        End Function

        Public Sub AddNewVisit()
            Throw New NotImplementedException("GlobalContainer.AddNewVisit")
        End Sub

        Public Property VisitsNumber As Integer
            Get
                Throw New NotImplementedException("GlobalContainer.VisitsNumber")
            End Get
            Set(ByVal value As Integer)
                Throw New NotImplementedException("GlobalContainer.VisitsNumber")
            End Set
        End Property

        Public WriteOnly Property IdVisit As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.IdVisit")
            End Set
        End Property

        Public WriteOnly Property IdClient As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.IdClient")
            End Set
        End Property

        Public WriteOnly Property IdSeller As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.IdSeller")
            End Set
        End Property

        Public WriteOnly Property VisitDate As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("GlobalContainer.VisitDate")
            End Set
        End Property

        Public WriteOnly Property ArrivalHour As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("GlobalContainer.ArrivalHour")
            End Set
        End Property

        Public WriteOnly Property ExitHour As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("GlobalContainer.ExitHour")
            End Set
        End Property

        Public WriteOnly Property MovementsCount As Short
            Set(ByVal value As Short)
                Throw New NotImplementedException("GlobalContainer.MovementsCount")
            End Set
        End Property

        Public WriteOnly Property Report As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.Report")
            End Set
        End Property

        Public WriteOnly Property Note As String
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.Note")
            End Set
        End Property

        Public Sub UpdateVisit(ByVal rowNumber As Integer)
            Throw New NotImplementedException("GlobalContainer.UpdateVisit")
        End Sub

        Public WriteOnly Property MovementType As MovementsType
            Set(ByVal value As MovementsType)
                Throw New NotImplementedException("GlobalContainer.MovementType")
            End Set
        End Property

        Public WriteOnly Property SaleAmount As Decimal
            Set(ByVal value As Decimal)
                Throw New NotImplementedException("GlobalContainer.SaleAmount")
            End Set
        End Property

        Public WriteOnly Property PaymentForm As Byte
            Set(ByVal value As Byte)
                Throw New NotImplementedException("GlobalContainer.PaymentForm")
            End Set
        End Property

        Public Sub AddNewMovement()
            Throw New NotImplementedException("GlobalContainer.AddNewMovement")
        End Sub

        Public Property MovementsNumber As Integer
            Get
                Throw New NotImplementedException("GlobalContainer.MovementsNumber")
            End Get
            Set(ByVal value As Integer)
                Throw New NotImplementedException("GlobalContainer.MovementsNumber")
            End Set
        End Property

        Public Sub AddSaleRows(ByVal rows As DataTable, ByVal folio As String)
            Throw New NotImplementedException("GlobalContainer.AddSaleRows")
        End Sub

        Public Sub AddPaymentRows(ByVal rows As DataTable)
            Throw New NotImplementedException("GlobalContainer.AddPaymentRows")
        End Sub

        Public Sub UpdateMovement(ByVal rowNumber As Integer)
            Throw New NotImplementedException("GlobalContainer.UpdateMovement")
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
    Public Class Functions
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("Functions.New")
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
    Public Class Vendedor
        Public Sub New(ByVal codigoVendedor As String, ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("Vendedor.New")
        End Sub

        Public ReadOnly Property Nombre As String
            Get
                Throw New NotImplementedException("Vendedor.Nombre")
            End Get
        End Property

        Public ReadOnly Property Ruta As String
            Get
                Throw New NotImplementedException("Vendedor.Ruta")
            End Get
        End Property
    End Class

    Public Class ReadXmlVentaRuta
        Public Sub New(ByVal document As System.Xml.XmlDocument, ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ReadXmlVentaRuta.New")
        End Sub

        Public Function GetVentas() As Ventas
            Throw New NotImplementedException("ReadXmlVentaRuta.GetVentas")
        End Function

        Public Function GetPedidos() As Pedidos
            Throw New NotImplementedException("ReadXmlVentaRuta.GetPedidos")
        End Function

        Public Function GetDevoluciones() As Devoluciones
            Throw New NotImplementedException("ReadXmlVentaRuta.GetDevoluciones")
        End Function

        Public Function GetPagos() As Pagos
            Throw New NotImplementedException("ReadXmlVentaRuta.GetPagos")
        End Function

        Public Function GetIntercambios() As Intercambios
            Throw New NotImplementedException("ReadXmlVentaRuta.GetIntercambios")
        End Function
    End Class

End Namespace

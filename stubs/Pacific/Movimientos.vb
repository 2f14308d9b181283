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

    Public Class GlobalContainer
        Public Sub New()
            Throw New NotImplementedException("GlobalContainer.New")
        End Sub

        Public Property LiquidationFolio As String
            Get
                Throw New NotImplementedException("GlobalContainer.LiquidationFolio")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("GlobalContainer.LiquidationFolio")
            End Set
        End Property

        Public Sub AddLiquidationFolio()
            Throw New NotImplementedException("GlobalContainer.AddLiquidationFolio")
        End Sub

        Public Sub LoadXml(ByVal path As String)
            Throw New NotImplementedException("GlobalContainer.LoadXml")
        End Sub

        Public Sub UpdateLiquidationFolio()
            Throw New NotImplementedException("GlobalContainer.UpdateLiquidationFolio")
        End Sub

        Public Sub SaveFile(ByVal path As String)
            Throw New NotImplementedException("GlobalContainer.SaveFile")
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

    Public Class ManagerProducts
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ManagerProducts.New")
        End Sub

        Public Function CodigoPrincipalDeArticulo(ByVal codigo As String) As String
            Throw New NotImplementedException("ManagerProducts.CodigoPrincipalDeArticulo")
        End Function

        Public Function CodigoAlternoDeArticulo(ByVal codigo As String, ByVal tipoCodigo As Integer) As String
            Throw New NotImplementedException("ManagerProducts.CodigoAlternoDeArticulo")
        End Function
    End Class

    Public Class Functions
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("Functions.New")
        End Sub
    End Class

    Public Class DevuelvePrecio
        Public Sub New(ByVal codigoCliente As String, ByVal cantidad As Decimal, ByVal codigo1 As String, ByVal codigoUnidad As String, ByVal partidas As System.Array, ByVal connectionString As String, ByVal startupPath As String, ByVal companyId As Short)
            Throw New NotImplementedException("DevuelvePrecio.New")
        End Sub

        Public ReadOnly Property [Error] As Boolean
            Get
                Throw New NotImplementedException("DevuelvePrecio.Error")
            End Get
        End Property

        Public ReadOnly Property CodigoUnidad As String
            Get
                Throw New NotImplementedException("DevuelvePrecio.CodigoUnidad")
            End Get
        End Property

        Public ReadOnly Property DescripcionArticulo As String
            Get
                Throw New NotImplementedException("DevuelvePrecio.DescripcionArticulo")
            End Get
        End Property

        Public ReadOnly Property PrecioConImpuesto As Decimal
            Get
                Throw New NotImplementedException("DevuelvePrecio.PrecioConImpuesto")
            End Get
        End Property

        Public ReadOnly Property Codigo1Articulo As String
            Get
                Throw New NotImplementedException("DevuelvePrecio.Codigo1Articulo")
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

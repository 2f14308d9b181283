' Stand-in for the maker's Pacific library: route settlement, its ticket and reports.
Namespace Pacific

    Public Class FunctionsLiquidacion
        Private ReadOnly db As DataBase
        Private ReadOnly startupPath As String

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Me.startupPath = startupPath
            db = New DataBase(startupPath, companyId, companiesDB)
        End Sub

        ''' <summary>The list holds ItemData(name, code) of the rows of sql (code, name).</summary>
        Private Sub FillList(ByVal list As ComboBox, ByVal sql As String, ByVal ParamArray values() As Object)
            list.Items.Clear()
            For Each row As DataRow In db.Rows(sql, values).Rows
                list.Items.Add(New ItemData(Convert.ToString(row(1)), Convert.ToString(row(0))))
            Next
        End Sub

        ''' <summary>Trucks that no open settlement (EN_RUTA other than 3) holds.</summary>
        Public Sub FillListCamionesDisponibles(ByVal list As ComboBox)
            FillList(list, "SELECT NUM_CAM, DES_CAM FROM tblCamiones WHERE NUM_CAM NOT IN (SELECT COD_VEH FROM tblLiquidaciones WHERE EN_RUTA<>3) ORDER BY DES_CAM")
        End Sub

        Public Overloads Sub FillListRutas(ByVal list As ComboBox)
            FillList(list, "SELECT COD_RUTA, DES_RUTA FROM tblRutas ORDER BY DES_RUTA")
        End Sub

        ''' <summary>One root node whose checkable children are the routes (Name COD_RUTA, Text DES_RUTA).</summary>
        Public Overloads Sub FillListRutas(ByVal tree As TreeView)
            tree.Nodes.Clear()
            Dim raiz As TreeNode = tree.Nodes.Add("RUTAS", "Rutas")
            For Each r As DataRow In db.Rows("SELECT COD_RUTA, DES_RUTA FROM tblRutas ORDER BY DES_RUTA").Rows
                raiz.Nodes.Add(r("COD_RUTA").ToString(), r("DES_RUTA").ToString())
            Next
            raiz.Expand()
        End Sub

        ''' <summary>Active sellers of the route type ([VTA EN RUTA] TIPOVEND); every active seller when todos.</summary>
        Public Overloads Sub FillListVendedores(ByVal list As ComboBox, ByVal todos As Boolean)
            FillList(list, "SELECT COD_VEN, NOM_VEN FROM tblVendedores WHERE COD_STS=1 AND (@p0 OR COD_TIP=@p1) ORDER BY NOM_VEN", todos, TipoVendedor())
        End Sub

        ''' <summary>Active sellers of the route type, and this seller whatever his type or status.</summary>
        Public Overloads Sub FillListVendedores(ByVal list As ComboBox, ByVal codigoVendedor As String)
            FillList(list, "SELECT COD_VEN, NOM_VEN FROM tblVendedores WHERE (COD_STS=1 AND COD_TIP=@p0) OR COD_VEN=@p1 ORDER BY NOM_VEN", TipoVendedor(), codigoVendedor)
        End Sub

        Private Function TipoVendedor() As Integer
            Return CInt(Val(FunctionStatic.ReadIni("VTA EN RUTA", "TIPOVEND", startupPath)))
        End Function
    End Class

    ''' <summary>Closes settlements: stores the payment forms received and posts the seller's credits.</summary>
    Public Class Liquidador
        Private ReadOnly db As DataBase

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            db = New DataBase(startupPath, companyId, companiesDB)
        End Sub

        ''' <summary>Stores each payment form with an amount (grid columns COD_FRP, IMPORTE) with the settlement,
        ''' lowers its SALDO by importe and sets EN_RUTA=3 (settled).</summary>
        Public Sub CierraLiquidacion(ByVal folio As String, ByVal importe As Decimal, ByVal formasPago As DataGridView, ByVal tipo As Integer, ByVal codigoUsuario As String)
            For Each row As DataGridViewRow In formasPago.Rows
                Dim monto As Object = row.Cells("IMPORTE").Value
                If Not IsDBNull(monto) AndAlso monto IsNot Nothing AndAlso Convert.ToDecimal(monto) <> 0 Then
                    db.Execute("INSERT INTO tblPagosLiquidacion (FOL_LIQ,COD_FRP,IMPORTE,COD_USU,FEC_PAG) VALUES (@p0,@p1,@p2,@p3,NOW())", folio, row.Cells("COD_FRP").Value, monto, codigoUsuario)
                End If
            Next
            db.Execute("UPDATE tblLiquidaciones SET SALDO=SALDO-@p0, EN_RUTA=3 WHERE FOL_LIQ=@p1", importe, folio)
        End Sub

        ''' <summary>Posts a credit (CON_GRL 'ALIQ', COD_CON tipo) of importe to the seller against the settlement.</summary>
        Public Sub GeneraAbonoVendedor(ByVal codigoVendedor As String, ByVal folio As String, ByVal importe As Decimal, ByVal tipo As String)
            db.Execute("INSERT INTO tblMovVendedor (COD_VEN,FOL_LIQ,FEC_MOV,CON_GRL,COD_CON,IMPORTE) VALUES (@p0,@p1,NOW(),'ALIQ',@p2,@p3)", codigoVendedor, folio, tipo, importe)
        End Sub
    End Class

    ''' <summary>A settled settlement's report: header, load, amounts and payments, in the report window.</summary>
    Public Class ReporteLiquidacion
        Private ReadOnly db As DataBase
        Private ReadOnly folio As String

        Public Sub New(ByVal startupPath As String, ByVal folio As String, ByVal companyId As Short, ByVal companiesDB As String)
            db = New DataBase(startupPath, companyId, companiesDB)
            Me.folio = folio
        End Sub

        Public Sub Preview()
            ReportWindow.Preview("Liquidación " & folio, Lineas())
        End Sub

        Private Function Lineas() As List(Of String)
            Dim texto As New List(Of String)
            For Each l As DataRow In db.Rows("SELECT L.FEC_LIQ,L.IMPORTE,L.VTAS_CRED,L.COBRADO,L.SALDO,R.DES_RUTA,V.NOM_VEN,C.DES_CAM FROM tblLiquidaciones L LEFT JOIN tblRutas R ON R.COD_RUTA=L.RUTA LEFT JOIN tblVendedores V ON V.COD_VEN=L.COD_VEN LEFT JOIN tblCamiones C ON C.NUM_CAM=L.COD_VEH WHERE L.FOL_LIQ=@p0", folio).Rows
                texto.AddRange({"LIQUIDACION DE RUTA", "Folio: " & folio & "   Fecha: " & CDate(l("FEC_LIQ")).ToShortDateString(),
                                 "Ruta: " & l("DES_RUTA").ToString(), "Vendedor: " & l("NOM_VEN").ToString(), "Vehículo: " & l("DES_CAM").ToString(), "", "CARGA"})
                For Each c As DataRow In db.Rows("SELECT C.COD1_ART,A.DES1_ART,C.CANTIDAD,C.PRECIO,C.IMPORTE FROM tblCargas C LEFT JOIN tblCatArticulos A ON A.COD1_ART=C.COD1_ART WHERE C.FOL_LIQ=@p0 ORDER BY C.COD1_ART", folio).Rows
                    texto.Add(c("COD1_ART").ToString().PadRight(12) & c("DES1_ART").ToString().PadRight(30) & Format(c("CANTIDAD"), "#,##0.00").PadLeft(10) & Format(c("PRECIO"), "#,##0.00").PadLeft(12) & Format(c("IMPORTE"), "#,##0.00").PadLeft(14))
                Next
                Dim pagos As DataTable = db.Rows("SELECT F.DES_FRP,P.IMPORTE FROM tblPagosLiquidacion P LEFT JOIN tblFormasPago F ON F.COD_FRP=P.COD_FRP WHERE P.FOL_LIQ=@p0 ORDER BY P.COD_FRP", folio)
                Dim entregado As Decimal = 0
                For Each p As DataRow In pagos.Rows
                    entregado += CDec(p("IMPORTE"))
                Next
                ' Once settled, SALDO = IMPORTE - returns - credit sales - (received - collections).
                Dim devuelto As Decimal = l("IMPORTE") - l("SALDO") - l("VTAS_CRED") - (entregado - l("COBRADO"))
                texto.AddRange({"", Importe("Importe de la carga:", l("IMPORTE")), Importe("(-) Devoluciones:", devuelto), Importe("(-) Ventas a crédito:", l("VTAS_CRED")),
                                 Importe("(+) Cobranza:", l("COBRADO")), Importe("Por liquidar:", l("IMPORTE") - devuelto - l("VTAS_CRED") + l("COBRADO")),
                                 Importe("(-) Entregado:", entregado), Importe("Faltante:", l("SALDO")), "", "PAGOS"})
                For Each p As DataRow In pagos.Rows
                    texto.Add(Importe(p("DES_FRP").ToString(), p("IMPORTE")))
                Next
            Next
            Return texto
        End Function

        Private Shared Function Importe(ByVal texto As String, ByVal monto As Decimal) As String
            Return texto.PadRight(28) & monto.ToString("#,##0.00").PadLeft(12)
        End Function
    End Class

    ''' <summary>The ticket printer: each printed document is appended as text to Impresora.txt in the startup folder.</summary>
    Public Class Printer
        Public ReadOnly FileName As String

        Public Sub New(ByVal startupPath As String)
            FileName = System.IO.Path.Combine(startupPath, "Impresora.txt")
        End Sub

        ''' <summary>Prints one document: its lines, then a cut line.</summary>
        Public Sub Print(ByVal lines As System.Collections.Generic.IEnumerable(Of String))
            System.IO.File.AppendAllText(FileName, String.Join(Environment.NewLine, lines) & Environment.NewLine & New String("-"c, 40) & Environment.NewLine)
        End Sub
    End Class

    ''' <summary>The settlement ticket: company data, header, detail and footer lines, printed in that order.</summary>
    Public Class TicketLiquidacion
        Private ReadOnly printer As Printer
        Private ReadOnly empresa As New List(Of String), encabezado As New List(Of String), pie As New List(Of String)
        Public ReadOnly Property Detalles As New List(Of String)

        Public Sub New(ByVal startupPath As String, ByVal printer As Printer)
            Me.printer = printer
        End Sub

        Public Sub AddDatoEmpresa(ByVal line As String)
            empresa.Add(line)
        End Sub

        Public Sub AddHeaderLine(ByVal line As String)
            encabezado.Add(line)
        End Sub

        Public Sub AddFooterLine(ByVal line As String)
            pie.Add(line)
        End Sub

        Public Sub Print()
            printer.Print(empresa.Concat(encabezado).Concat(Detalles).Concat(pie))
        End Sub
    End Class

    Public Enum TypeReport
        Detallado
        Resumido
        [Global]
    End Enum

    ''' <summary>What the settlement reports share: the filters the Consultas form hands them (a blank seller, vehicle or
    ''' folio and no route mean all), the settlements of the period they select, and the preview of their lines.</summary>
    Public MustInherit Class ConsultaLiquidacion
        Protected ReadOnly db As DataBase
        Private ReadOnly startupPath, companiesDB As String
        Private ReadOnly companyId As Short
        Protected desde, hasta As Date
        Protected codigoVendedor As String = ""
        Private codigoVehiculo As String = "", folio As String = ""
        Private ReadOnly rutas As New List(Of String)

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Me.startupPath = startupPath
            Me.companyId = companyId
            Me.companiesDB = companiesDB
            db = New DataBase(startupPath, companyId, companiesDB)
        End Sub

        Public WriteOnly Property FechaInicial As Date
            Set(ByVal value As Date)
                desde = value.Date
            End Set
        End Property

        Public WriteOnly Property FechaFinal As Date
            Set(ByVal value As Date)
                hasta = value.Date
            End Set
        End Property

        Public WriteOnly Property Vendedor As String
            Set(ByVal value As String)
                codigoVendedor = value
            End Set
        End Property

        Public WriteOnly Property Vehiculo As String
            Set(ByVal value As String)
                codigoVehiculo = value
            End Set
        End Property

        Public WriteOnly Property FolioLiquidacion As String
            Set(ByVal value As String)
                folio = value
            End Set
        End Property

        Public Sub AddRuta(ByVal ruta As String)
            rutas.Add(ruta)
        End Sub

        Protected MustOverride ReadOnly Property Titulo As String

        ''' <summary>The column heads, then the report's lines.</summary>
        Protected MustOverride Function Lineas() As List(Of String)

        Public Sub Preview()
            ReportWindow.Preview(Titulo & " del " & Fecha(desde) & " al " & Fecha(hasta), Lineas())
        End Sub

        ''' <summary>The settlements dated in the period that pass the filters, with their route, seller and vehicle names.</summary>
        Protected Function Liquidaciones() As DataTable
            Dim sql As String = "SELECT L.*, R.DES_RUTA, V.NOM_VEN, C.DES_CAM FROM tblLiquidaciones L LEFT JOIN tblRutas R ON R.COD_RUTA=L.RUTA " &
                "LEFT JOIN tblVendedores V ON V.COD_VEN=L.COD_VEN LEFT JOIN tblCamiones C ON C.NUM_CAM=L.COD_VEH " &
                "WHERE L.FEC_LIQ BETWEEN @p0 AND @p1 AND (@p2='' OR L.COD_VEN=@p2) AND (@p3='' OR L.COD_VEH=@p3) AND (@p4='' OR L.FOL_LIQ=@p4)"
            Dim valores As New List(Of Object) From {desde, hasta, codigoVendedor, codigoVehiculo, folio}
            If rutas.Count > 0 Then sql &= " AND L.RUTA IN (" & String.Join(",", rutas.Select(Function(r, i) "@p" & (i + 5))) & ")"
            valores.AddRange(rutas)
            Return db.Rows(sql & " ORDER BY L.FEC_LIQ, L.FOL_LIQ", valores.ToArray())
        End Function

        ''' <summary>The settlement's file PATHXML\[FOL_LIQ].Xml read back; Nothing when there is none.</summary>
        Protected Function Archivo(ByVal folioLiquidacion As Object) As ReadXmlVentaRuta
            Dim nombreArchivo As String = IO.Path.Combine(FunctionStatic.ReadIni("VTA EN RUTA", "PATHXML", startupPath), folioLiquidacion & ".Xml")
            If Not IO.File.Exists(nombreArchivo) Then Return Nothing
            Dim documento As New Xml.XmlDocument()
            documento.Load(nombreArchivo)
            Return New ReadXmlVentaRuta(documento, startupPath, companyId, companiesDB)
        End Function

        ''' <summary>The settlement's line: folio, date, route, seller and vehicle.</summary>
        Protected Shared Function Encabezado(ByVal l As DataRow) As String
            Return "Liquidación " & Col(l("FOL_LIQ"), 11) & Fecha(l("FEC_LIQ")) & " " & Col(l("DES_RUTA"), 20) & Col(l("NOM_VEN"), 30) & l("DES_CAM").ToString()
        End Function

        Protected Function Cliente(ByVal codigo As String) As String
            Return Col(codigo, 11) & Convert.ToString(db.Rows("SELECT NOM_CLI FROM tblCatClientes WHERE COD_CLI=@p0", codigo).Rows.Cast(Of DataRow).Select(Function(r) r(0)).FirstOrDefault())
        End Function

        Protected Shared Function Col(ByVal valor As Object, ByVal ancho As Integer) As String
            Return Convert.ToString(valor).PadRight(ancho - 1) & " "
        End Function

        Protected Shared Function Monto(ByVal valor As Object) As String
            Return Convert.ToDecimal(valor).ToString("#,##0.00").PadLeft(14)
        End Function

        Protected Shared Function Fecha(ByVal valor As Object) As String
            Return CDate(valor).ToString("dd/MM/yyyy")
        End Function
    End Class

    ''' <summary>The route sales of the settlements' files: each sale (Detallado), each settlement (Resumido) or each route
    ''' (Global), cash and credit apart.</summary>
    Public Class ConsultaVentasPorRuta
        Inherits ConsultaLiquidacion
        Private tipo As TypeReport

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub

        Public WriteOnly Property Type As TypeReport
            Set(ByVal value As TypeReport)
                tipo = value
            End Set
        End Property

        Protected Overrides ReadOnly Property Titulo As String
            Get
                Return "Ventas por ruta (" & tipo.ToString() & ")"
            End Get
        End Property

        Protected Overrides Function Lineas() As List(Of String)
            Dim texto As New List(Of String) From {{Col("RUTA", 20) & "LIQUIDACION FOLIO      " & Col("CLIENTE", 41) & "TIPO           IMPORTE",
                                                    Col("RUTA", 20) & "LIQUIDACION FECHA      " & Col("VENDEDOR", 22) & "       CONTADO       CREDITO         TOTAL",
                                                    Col("RUTA", 20) & "       CONTADO       CREDITO         TOTAL"}(tipo)}
            Dim porRuta As New SortedDictionary(Of String, Decimal())
            For Each l As DataRow In Liquidaciones().Rows
                Dim suma(1) As Decimal
                Dim leido As ReadXmlVentaRuta = Archivo(l("FOL_LIQ"))
                Dim ventas As Ventas = If(leido Is Nothing, New Ventas(), leido.GetVentas())
                For i As Integer = 0 To ventas.Count - 1
                    Dim v As Venta = ventas(i)
                    suma(v.Tipo) += v.Total
                    If tipo = TypeReport.Detallado Then texto.Add(Col(l("DES_RUTA"), 20) & Col(l("FOL_LIQ"), 11) & Col(v.Folio, 11) & Col(Cliente(v.CodigoCliente), 41) & Col(If(v.Tipo = 0, "Contado", "Crédito"), 8) & Monto(v.Total))
                Next
                If tipo = TypeReport.Resumido Then texto.Add(Col(l("DES_RUTA"), 20) & Col(l("FOL_LIQ"), 11) & Fecha(l("FEC_LIQ")) & " " & Col(l("NOM_VEN"), 22) & Montos(suma))
                Dim ruta As String = l("DES_RUTA").ToString()
                If Not porRuta.ContainsKey(ruta) Then porRuta(ruta) = New Decimal(1) {}
                porRuta(ruta)(0) += suma(0)
                porRuta(ruta)(1) += suma(1)
            Next
            If tipo = TypeReport.Global Then texto.AddRange(porRuta.Select(Function(r) Col(r.Key, 20) & Montos(r.Value)))
            texto.Add(Col("TOTAL", 20) & Montos({porRuta.Values.Sum(Function(s) s(0)), porRuta.Values.Sum(Function(s) s(1))}))
            Return texto
        End Function

        ''' <summary>Cash, credit and their sum.</summary>
        Private Shared Function Montos(ByVal suma() As Decimal) As String
            Return Monto(suma(0)) & Monto(suma(1)) & Monto(suma(0) + suma(1))
        End Function
    End Class

    ''' <summary>The settlements of the period with their amounts and state.</summary>
    Public Class ConsultaLiquidaciones
        Inherits ConsultaLiquidacion

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub

        Protected Overrides ReadOnly Property Titulo As String
            Get
                Return "Liquidaciones"
            End Get
        End Property

        Protected Overrides Function Lineas() As List(Of String)
            Dim texto As New List(Of String) From {"LIQUIDACION FECHA      " & Col("RUTA", 20) & Col("VENDEDOR", 30) & Col("VEHICULO", 20) & "       IMPORTE     VTAS CRED       COBRADO         SALDO ESTADO"}
            Dim columnas() As String = {"IMPORTE", "VTAS_CRED", "COBRADO", "SALDO"}
            Dim liqs As DataTable = Liquidaciones()
            For Each l As DataRow In liqs.Rows
                texto.Add(Col(l("FOL_LIQ"), 11) & Fecha(l("FEC_LIQ")) & " " & Col(l("DES_RUTA"), 20) & Col(l("NOM_VEN"), 30) & Col(l("DES_CAM"), 20) &
                          String.Concat(columnas.Select(Function(c) Monto(l(c)))) & " " & {"Registrada", "En ruta", "Recibida", "Liquidada"}(CInt(l("EN_RUTA"))))
            Next
            texto.Add(Col("TOTAL", 92) & String.Concat(columnas.Select(Function(c) Monto(liqs.Rows.Cast(Of DataRow).Sum(Function(l) CDec(l(c)))))))
            Return texto
        End Function
    End Class

    ''' <summary>The visits of the settlements' files: customer, arrival and exit times, then each movement with its amount.</summary>
    Public Class ConsultaRelacionVisitas
        Inherits ConsultaLiquidacion

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub

        Protected Overrides ReadOnly Property Titulo As String
            Get
                Return "Relación de visitas"
            End Get
        End Property

        Protected Overrides Function Lineas() As List(Of String)
            Dim texto As New List(Of String) From {"  " & Col("CLIENTE", 41) & "LLEGADA SALIDA  MOVS REPORTE"}
            For Each l As DataRow In Liquidaciones().Rows
                texto.Add(Encabezado(l))
                Dim leido As ReadXmlVentaRuta = Archivo(l("FOL_LIQ"))
                If leido Is Nothing Then Continue For
                For Each v As DataRow In leido.Data.Tables("Visitas").Rows
                    texto.Add("  " & Col(Cliente(v("IdClient").ToString()), 41) & Col(CDate(v("ArrivalHour")).ToString("HH:mm"), 8) & Col(CDate(v("ExitHour")).ToString("HH:mm"), 8) &
                              Col(v("MovementNumber"), 5) & (v("Report") & " " & v("Note")).Trim())
                    For Each m As DataRow In leido.Data.Tables("Movimientos").Select("IdVisit='" & v("IdVisit").ToString().Replace("'", "''") & "'")
                        ' Returns and exchanges carry no amount: theirs is the value of their articles.
                        Dim importe As Decimal = If(IsDBNull(m("SaleAmount")), leido.Data.Tables("Partidas").Select("IdMovement='" & m("IdMovement").ToString().Replace("'", "''") & "'").Sum(Function(p) CDec(p("Cant")) * CDec(p("Precio"))), CDec(m("SaleAmount")))
                        texto.Add(Space(6) & Col(CType([Enum].Parse(GetType(MovementsType), m("MovementType").ToString()), TypeMovement), 12) & Col(m("IdMovement"), 11) & Monto(importe))
                    Next
                Next
            Next
            Return texto
        End Function
    End Class

    ''' <summary>The goods loaded on each settlement (tblCargas) with its total.</summary>
    Public Class ConsultaRelacionCargas
        Inherits ConsultaLiquidacion

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub

        Protected Overrides ReadOnly Property Titulo As String
            Get
                Return "Relación de cargas"
            End Get
        End Property

        Protected Overrides Function Lineas() As List(Of String)
            Dim texto As New List(Of String) From {"  " & Col("ARTICULO", 12) & Col("DESCRIPCION", 30) & Col("UNIDAD", 6) & "      CANTIDAD        PRECIO       IMPORTE"}
            Dim total As Decimal = 0
            For Each l As DataRow In Liquidaciones().Rows
                texto.Add(Encabezado(l))
                Dim suma As Decimal = 0
                For Each c As DataRow In db.Rows("SELECT C.COD1_ART, A.DES1_ART, C.COD_UND, C.CANTIDAD, C.PRECIO, C.IMPORTE FROM tblCargas C LEFT JOIN tblCatArticulos A ON A.COD1_ART=C.COD1_ART WHERE C.FOL_LIQ=@p0 ORDER BY C.REN_CAR", l("FOL_LIQ")).Rows
                    texto.Add("  " & Col(c("COD1_ART"), 12) & Col(c("DES1_ART"), 30) & Col(c("COD_UND"), 6) & Monto(c("CANTIDAD")) & Monto(c("PRECIO")) & Monto(c("IMPORTE")))
                    suma += CDec(c("IMPORTE"))
                Next
                texto.Add(Col("  Total de la carga", 78) & Monto(suma))
                total += suma
            Next
            texto.Add(Col("TOTAL", 78) & Monto(total))
            Return texto
        End Function
    End Class

    ''' <summary>Each seller's charges (CON_GRL 'CLIQ') and credits (the others) of the period in tblMovVendedor, after the
    ''' balance the earlier ones leave, with the running balance.</summary>
    Public Class ConsultaAuxiliarVendedores
        Inherits ConsultaLiquidacion

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub

        Protected Overrides ReadOnly Property Titulo As String
            Get
                Return "Auxiliar de vendedores"
            End Get
        End Property

        Protected Overrides Function Lineas() As List(Of String)
            Dim texto As New List(Of String) From {"  FECHA      LIQUIDACION CONCEPTO  " & String.Concat({"CARGO", "ABONO", "SALDO"}.Select(Function(c) c.PadLeft(14)))}
            Dim actual As String = Nothing, enPeriodo As Boolean, saldo As Decimal
            For Each m As DataRow In db.Rows("SELECT M.*, V.NOM_VEN FROM tblMovVendedor M LEFT JOIN tblVendedores V ON V.COD_VEN=M.COD_VEN " &
                                                     "WHERE (@p0='' OR M.COD_VEN=@p0) AND M.FEC_MOV<@p1 ORDER BY M.COD_VEN, M.FEC_MOV, M.NUM_MOV", codigoVendedor, hasta.AddDays(1)).Rows
                If m("COD_VEN").ToString() <> actual Then
                    actual = m("COD_VEN").ToString()
                    saldo = 0
                    enPeriodo = False
                End If
                Dim cargo As Boolean = m("CON_GRL").ToString() = "CLIQ"
                Dim importe As Decimal = CDec(m("IMPORTE"))
                If CDate(m("FEC_MOV")) >= desde Then
                    If Not enPeriodo Then texto.AddRange({"Vendedor " & actual & " " & m("NOM_VEN").ToString(), Col("  Saldo anterior", 62) & Monto(saldo)})
                    enPeriodo = True
                    texto.Add("  " & Fecha(m("FEC_MOV")) & " " & Col(m("FOL_LIQ"), 11) & Col(m("CON_GRL") & " " & m("COD_CON"), 10) &
                              If(cargo, Monto(importe) & Space(14), Space(14) & Monto(importe)) & Monto(saldo + If(cargo, importe, -importe)))
                End If
                saldo += If(cargo, importe, -importe)
            Next
            Return texto
        End Function
    End Class

End Namespace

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

        Public Overloads Sub FillListRutas(ByVal tree As TreeView)
            Throw New NotImplementedException("FunctionsLiquidacion.FillListRutas")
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

    Public Class ConsultaVentasPorRuta
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ConsultaVentasPorRuta.New")
        End Sub

        Public WriteOnly Property FechaInicial As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaVentasPorRuta.FechaInicial")
            End Set
        End Property

        Public WriteOnly Property FechaFinal As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaVentasPorRuta.FechaFinal")
            End Set
        End Property

        Public WriteOnly Property Type As TypeReport
            Set(ByVal value As TypeReport)
                Throw New NotImplementedException("ConsultaVentasPorRuta.Type")
            End Set
        End Property

        Public WriteOnly Property Vendedor As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaVentasPorRuta.Vendedor")
            End Set
        End Property

        Public WriteOnly Property Vehiculo As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaVentasPorRuta.Vehiculo")
            End Set
        End Property

        Public Sub AddRuta(ByVal ruta As String)
            Throw New NotImplementedException("ConsultaVentasPorRuta.AddRuta")
        End Sub

        Public Sub Preview()
            Throw New NotImplementedException("ConsultaVentasPorRuta.Preview")
        End Sub
    End Class

    Public Class ConsultaLiquidaciones
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ConsultaLiquidaciones.New")
        End Sub

        Public WriteOnly Property FechaInicial As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaLiquidaciones.FechaInicial")
            End Set
        End Property

        Public WriteOnly Property FechaFinal As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaLiquidaciones.FechaFinal")
            End Set
        End Property

        Public WriteOnly Property Vendedor As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaLiquidaciones.Vendedor")
            End Set
        End Property

        Public WriteOnly Property Vehiculo As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaLiquidaciones.Vehiculo")
            End Set
        End Property

        Public Sub AddRuta(ByVal ruta As String)
            Throw New NotImplementedException("ConsultaLiquidaciones.AddRuta")
        End Sub

        Public Sub Preview()
            Throw New NotImplementedException("ConsultaLiquidaciones.Preview")
        End Sub
    End Class

    Public Class ConsultaRelacionVisitas
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ConsultaRelacionVisitas.New")
        End Sub

        Public WriteOnly Property FechaInicial As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaRelacionVisitas.FechaInicial")
            End Set
        End Property

        Public WriteOnly Property FechaFinal As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaRelacionVisitas.FechaFinal")
            End Set
        End Property

        Public WriteOnly Property FolioLiquidacion As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaRelacionVisitas.FolioLiquidacion")
            End Set
        End Property

        Public WriteOnly Property Vendedor As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaRelacionVisitas.Vendedor")
            End Set
        End Property

        Public WriteOnly Property Vehiculo As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaRelacionVisitas.Vehiculo")
            End Set
        End Property

        Public Sub AddRuta(ByVal ruta As String)
            Throw New NotImplementedException("ConsultaRelacionVisitas.AddRuta")
        End Sub

        Public Sub Preview()
            Throw New NotImplementedException("ConsultaRelacionVisitas.Preview")
        End Sub
    End Class

    Public Class ConsultaRelacionCargas
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ConsultaRelacionCargas.New")
        End Sub

        Public WriteOnly Property FechaInicial As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaRelacionCargas.FechaInicial")
            End Set
        End Property

        Public WriteOnly Property FechaFinal As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaRelacionCargas.FechaFinal")
            End Set
        End Property

        Public WriteOnly Property FolioLiquidacion As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaRelacionCargas.FolioLiquidacion")
            End Set
        End Property

        Public WriteOnly Property Vendedor As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaRelacionCargas.Vendedor")
            End Set
        End Property

        Public WriteOnly Property Vehiculo As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaRelacionCargas.Vehiculo")
            End Set
        End Property

        Public Sub AddRuta(ByVal ruta As String)
            Throw New NotImplementedException("ConsultaRelacionCargas.AddRuta")
        End Sub

        Public Sub Preview()
            Throw New NotImplementedException("ConsultaRelacionCargas.Preview")
        End Sub
    End Class

    Public Class ConsultaAuxiliarVendedores
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ConsultaAuxiliarVendedores.New")
        End Sub

        Public WriteOnly Property FechaInicial As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaAuxiliarVendedores.FechaInicial")
            End Set
        End Property

        Public WriteOnly Property FechaFinal As Date
            Set(ByVal value As Date)
                Throw New NotImplementedException("ConsultaAuxiliarVendedores.FechaFinal")
            End Set
        End Property

        Public WriteOnly Property Vendedor As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ConsultaAuxiliarVendedores.Vendedor")
            End Set
        End Property

        Public Sub Preview()
            Throw New NotImplementedException("ConsultaAuxiliarVendedores.Preview")
        End Sub
    End Class

End Namespace

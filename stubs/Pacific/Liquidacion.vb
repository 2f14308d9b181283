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

    Public Class Liquidador
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("Liquidador.New")
        End Sub

        Public Sub CierraLiquidacion(ByVal folio As String, ByVal importe As Decimal, ByVal formasPago As DataGridView, ByVal estado As Integer, ByVal codigoUsuario As String)
            Throw New NotImplementedException("Liquidador.CierraLiquidacion")
        End Sub

        Public Sub GeneraAbonoVendedor(ByVal codigoVendedor As String, ByVal folio As String, ByVal importe As Decimal, ByVal tipo As String)
            Throw New NotImplementedException("Liquidador.GeneraAbonoVendedor")
        End Sub
    End Class

    Public Class ReporteLiquidacion
        Public Sub New(ByVal startupPath As String, ByVal folio As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ReporteLiquidacion.New")
        End Sub

        Public Sub Preview()
            Throw New NotImplementedException("ReporteLiquidacion.Preview")
        End Sub
    End Class

    Public Class Printer
        Public Sub New(ByVal startupPath As String)
            Throw New NotImplementedException("Printer.New")
        End Sub
    End Class

    Public Class TicketLiquidacion
        Public Sub New(ByVal startupPath As String, ByVal printer As Printer)
            Throw New NotImplementedException("TicketLiquidacion.New")
        End Sub

        Public Sub AddDatoEmpresa(ByVal line As String)
            Throw New NotImplementedException("TicketLiquidacion.AddDatoEmpresa")
        End Sub

        Public Sub AddHeaderLine(ByVal line As String)
            Throw New NotImplementedException("TicketLiquidacion.AddHeaderLine")
        End Sub

        Public ReadOnly Property Detalles As System.Collections.Generic.List(Of String)
            Get
                Throw New NotImplementedException("TicketLiquidacion.Detalles")
            End Get
        End Property

        Public Sub AddFooterLine(ByVal line As String)
            Throw New NotImplementedException("TicketLiquidacion.AddFooterLine")
        End Sub

        Public Sub Print()
            Throw New NotImplementedException("TicketLiquidacion.Print")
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

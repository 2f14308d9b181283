' Stand-in for the maker's Pacific library: search windows.
Namespace Pacific

    Public Class SearchTable
        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("SearchTable.New")
        End Sub

        Public Overridable Sub Show()
            Throw New NotImplementedException("SearchTable.Show")
        End Sub

        Public ReadOnly Property PrincipalField As String
            Get
                Throw New NotImplementedException("SearchTable.PrincipalField")
            End Get
        End Property
    End Class

    Public Class SearchCamiones
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchRutas
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchReporteVisitas
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchCatalogoVendedores
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchVendedores
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchUsuarios
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchDocumentoLiquidaciones
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchClientes
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub
    End Class

    Public Class SearchArticulos
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub

        Public Property [Like] As String
            Get
                Throw New NotImplementedException("SearchArticulos.Like")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("SearchArticulos.Like")
            End Set
        End Property

        Public Overloads Sub Show(ByVal mercancia As String)
            Throw New NotImplementedException("SearchArticulos.Show")
        End Sub
    End Class

End Namespace

' Stand-in for the maker's Pacific library: search windows.
Namespace Pacific

    ''' <summary>
    ''' The modal search window: a grid of the rows of Query with a filter box; Enter or a double click picks the
    ''' current row, Esc cancels. PrincipalField is the picked row's first column ("" when cancelled).
    ''' </summary>
    Public Class SearchTable
        Private ReadOnly db As DataBase
        Protected Query As String
        Protected Values() As Object = {}
        Protected Title As String = "Búsqueda"
        ''' <summary>The filter the window opens with.</summary>
        Protected InitialFilter As String = ""
        Private _principal As String = ""

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            db = New DataBase(startupPath, companyId, companiesDB)
        End Sub

        Public Overridable Sub Show()
            _principal = ""
            Dim table As DataTable = db.Rows(Query, Values)
            Using form As New Form(), filtro As New TextBox(), grid As New DataGridView()
                form.Text = Title
                form.StartPosition = FormStartPosition.CenterParent
                form.Size = New Size(640, 420)
                filtro.Name = "Filtro"
                filtro.Dock = DockStyle.Top
                grid.Name = "Grid"
                grid.Dock = DockStyle.Fill
                grid.ReadOnly = True
                grid.AllowUserToAddRows = False
                grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                grid.DataSource = table.DefaultView
                form.Controls.Add(grid)
                form.Controls.Add(filtro)
                Dim pick As Action = Sub()
                                         If grid.CurrentRow Is Nothing Then Return
                                         _principal = Convert.ToString(grid.CurrentRow.Cells(0).Value)
                                         form.DialogResult = DialogResult.OK
                                     End Sub
                Dim onKey As KeyEventHandler = Sub(sender, e)
                                                  If e.KeyCode = Keys.Enter Then
                                                      e.Handled = True
                                                      pick()
                                                  ElseIf e.KeyCode = Keys.Escape Then
                                                      form.DialogResult = DialogResult.Cancel
                                                  End If
                                              End Sub
                AddHandler filtro.TextChanged, Sub() table.DefaultView.RowFilter = RowFilter(table, filtro.Text)
                AddHandler filtro.KeyDown, onKey
                AddHandler grid.KeyDown, onKey
                AddHandler grid.DoubleClick, Sub() pick()
                filtro.Text = InitialFilter
                form.ActiveControl = filtro
                form.ShowDialog()
            End Using
        End Sub

        ''' <summary>Rows with the text in any column.</summary>
        Private Shared Function RowFilter(ByVal table As DataTable, ByVal text As String) As String
            Dim escaped As String = System.Text.RegularExpressions.Regex.Replace(text.Replace("'", "''"), "[\[\]*%]", "[$0]")
            Dim parts As New List(Of String)
            For Each column As DataColumn In table.Columns
                parts.Add("CONVERT([" & column.ColumnName & "], 'System.String') LIKE '%" & escaped & "%'")
            Next
            Return String.Join(" OR ", parts)
        End Function

        Public ReadOnly Property PrincipalField As String
            Get
                Return _principal
            End Get
        End Property
    End Class

    Public Class SearchCamiones
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT NUM_CAM AS Código, DES_CAM AS Descripción, PLA_CAM AS Placas, NUM_ECO AS Económico FROM tblCamiones ORDER BY NUM_CAM"
            Title = "Vehículos"
        End Sub
    End Class

    Public Class SearchRutas
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT COD_RUTA AS Código, DES_RUTA AS Descripción, PREFIJO AS Prefijo FROM tblRutas ORDER BY COD_RUTA"
            Title = "Rutas"
        End Sub
    End Class

    Public Class SearchReporteVisitas
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT COD_REP AS Código, DES_REP AS Descripción FROM tblRepVisitas ORDER BY COD_REP"
            Title = "Reporte de visitas"
        End Sub
    End Class

    Public Class SearchCatalogoVendedores
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT COD_VEN, NOM_VEN FROM tblVendedores ORDER BY NOM_VEN"
            Title = "Vendedores"
        End Sub
    End Class

    Public Class SearchVendedores
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT COD_TIP, DES_TIP FROM tblTipoVendedor ORDER BY COD_TIP"
            Title = "Tipos de vendedor"
        End Sub
    End Class

    Public Class SearchUsuarios
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT COD_USU, NOM_USU FROM tblUsuarios ORDER BY NOM_USU"
            Title = "Usuarios"
        End Sub
    End Class

    Public Class SearchDocumentoLiquidaciones
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT FOL_LIQ, FEC_LIQ, RUTA, COD_VEN, COD_VEH, IMPORTE, EN_RUTA FROM tblLiquidaciones ORDER BY FOL_LIQ DESC"
            Title = "Liquidaciones"
        End Sub
    End Class

    Public Class SearchClientes
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
            Query = "SELECT COD_CLI, NOM_CLI FROM tblCatClientes ORDER BY NOM_CLI"
            Title = "Clientes"
        End Sub
    End Class

    Public Class SearchArticulos
        Inherits SearchTable

        Public Sub New(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            MyBase.New(startupPath, companyId, companiesDB)
        End Sub

        ''' <summary>The text the window opens filtered by.</summary>
        Public Property [Like] As String
            Get
                Return InitialFilter
            End Get
            Set(ByVal value As String)
                InitialFilter = value
            End Set
        End Property

        ''' <summary>Articles of the type mercancia ([FAST FOOD] MERCANCIA).</summary>
        Public Overloads Sub Show(ByVal mercancia As String)
            Query = "SELECT COD1_ART, DES1_ART, COD2_ART, COD3_ART FROM tblCatArticulos WHERE TIP_ART=@p0 ORDER BY DES1_ART"
            Values = {Val(mercancia)}
            Title = "Artículos"
            MyBase.Show()
        End Sub
    End Class

End Namespace

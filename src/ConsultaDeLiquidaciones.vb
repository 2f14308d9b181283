' A report query form for route sales and liquidations. On load it fills the route tree, the
' vehicle list and the seller list from the company database. The two date pickers refresh the
' list of liquidation folios. The report option buttons turn the filter controls on or off. F10 or
' the Preview tool passes the current filter values to one of five Pacific report objects and
' shows its preview. The lists must already be filled before a report runs, because
' ExecuteConsulta reads the selected item of each combo box directly.
Imports Pacific

Public Class ConsultaDeLiquidaciones

    Private Sub ConsultaLiquidaciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' FillListRutas fills the Rutas tree. The rest of the form only reads the children of
        ' Rutas.Nodes(0), so the routes are expected to be children of a single root node.
        Dim FunctionsLiq As New Pacific.FunctionsLiquidacion(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        FunctionsLiq.FillListRutas(Rutas)
        FillListCamiones()
        ListVendedores()
    End Sub

    Private Sub Rutas_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)

    End Sub

    Private Sub Rutas_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Rutas_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Rutas.AfterCheck
        ' Setting Checked from code also raises AfterCheck, with Action Unknown. Exiting on that
        ' value stops the child and root updates below from re-entering this handler.
        If e.Action = TreeViewAction.Unknown Then Exit Sub
        Dim NodoHijo As TreeNode = Nothing
        Dim NodoPadre As TreeNode = e.Node
        ' A node with children is treated as the root, and all of its children are set to the
        ' root's checked state.
        If NodoPadre.Nodes.Count > 0 Then
            If Not Rutas.Nodes(0).Checked Then
                For Each NodoHijo In NodoPadre.Nodes
                    NodoHijo.Checked = False
                Next
            Else
                For Each NodoHijo In NodoPadre.Nodes
                    NodoHijo.Checked = True
                Next
            End If
        Else
            ' For a route node, the root ends up checked when at least one route is checked. For
            ' example, if route A is unchecked and route B is checked, A sets the root to False,
            ' then B sets it to True and exits the loop. If every route is unchecked, the root
            ' stays False.
            For Each NodoHijo In Rutas.Nodes(0).Nodes
                If Not NodoHijo.Checked Then
                    Rutas.Nodes(0).Checked = False
                Else
                    Rutas.Nodes(0).Checked = True
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub FillListCamiones()
        Vehiculos.Items.Clear()
        ' The blank first item stands for no vehicle filter, and it is the one selected by
        ' default. Because of it, Count is always above zero, so SelectedIndex is always set and
        ' ExecuteConsulta can index it.
        Vehiculos.Items.Add(New ItemData("", ""))
        Dim DB As DataBase = New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)

        Dim Connection As Data.Common.DbConnection = DB.CreateDBConnection
        Connection.Open()

        ' Each item shows DES_CAM, and NUM_CAM is the code that ExecuteConsulta later reads
        ' through CodeItem.
        Dim RD As Data.Common.DbDataReader = DB.ExecuteReader("SELECT NUM_CAM, DES_CAM FROM tblCamiones ;", Connection)
        While RD.Read
            Vehiculos.Items.Add(New ItemData(RD.Item("DES_CAM").ToString, RD.Item("NUM_CAM").ToString))
        End While
        If Vehiculos.Items.Count > 0 Then Vehiculos.SelectedIndex = 0

        RD.Close()
        Connection.Close()
    End Sub

    Private Sub ListVendedores()
        Vendedores.Items.Clear()
        ' The same blank-first pattern as the vehicle list gives a no-seller choice that is
        ' selected by default.
        Vendedores.Items.Add(New ItemData("", ""))
        Dim DB As DataBase = New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim Connection As Data.Common.DbConnection = DB.CreateDBConnection
        Connection.Open()

        Dim RD As Data.Common.DbDataReader
        Dim Tipo As Short
        ' The seller type comes from the TIPOVEND key in the VTA EN RUTA section of the ini file.
        ' Convert.ToInt16 throws if that value is not numeric. The query keeps only sellers with
        ' status 1 of that type, and excludes the codes BORR and PISO.
        Tipo = Convert.ToInt16(FunctionStatic.ReadIni("VTA EN RUTA", "TIPOVEND", Application.StartupPath))
        RD = DB.ExecuteReader("SELECT COD_VEN, NOM_VEN FROM tblVendedores " & _
                              "WHERE COD_STS=1 AND COD_VEN<> 'BORR' AND COD_VEN<>'PISO' AND " & _
                              "COD_TIP=" & Tipo & " ;", Connection)

        While RD.Read
            Vendedores.Items.Add(New ItemData(RD.Item("NOM_VEN").ToString, RD.Item("COD_VEN").ToString))
        End While
        If Vendedores.Items.Count > 0 Then
            Vendedores.SelectedIndex = 0
        End If


        RD.Close()
        Connection.Close()

    End Sub

    Private Sub FechaInicial_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FechaInicial.ValueChanged
        GetFoliosLiquidacion()
    End Sub

    Private Sub FechaFinal_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles FechaFinal.ValueChanged
        GetFoliosLiquidacion()
    End Sub

    ''' <summary>
    ''' Runs on every date change and whenever the visits or loads report is chosen, so the folio
    ''' list always matches the current date range. The blank first entry lets no folio be chosen,
    ''' and it also makes SelectedIndex = 0 valid even when the query returns no rows.
    ''' </summary>
    Private Sub GetFoliosLiquidacion()
        FolioLiquidacion.Items.Clear()
        FolioLiquidacion.Items.Add("")

        Dim DB As DataBase = New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        Dim Connection As Data.Common.DbConnection = DB.CreateDBConnection
        Connection.Open()

        Dim RD As Data.Common.DbDataReader
        Dim FormatosPS As New PS_BaseDatos.clsFormato
        ' GenerarFecha turns each picker value into a date literal for the company's database
        ' provider. BETWEEN includes both ends, and the results are ordered by folio.
        RD = DB.ExecuteReader("SELECT tblLiquidaciones.FOL_LIQ " & _
                              "FROM tblLiquidaciones " & _
                              "WHERE tblLiquidaciones.FEC_LIQ BETWEEN " & FormatosPS.GenerarFecha(FechaInicial.Value, MainVentaRuta.Company.ProviderDB) & " AND " & _
                              FormatosPS.GenerarFecha(FechaFinal.Value, MainVentaRuta.Company.ProviderDB) & " " & _
                              "ORDER BY tblLiquidaciones.FOL_LIQ", Connection)

        While RD.Read
            FolioLiquidacion.Items.Add(RD.Item("FOL_LIQ").ToString)
        End While

        RD.Close()
        Connection.Close()

        FolioLiquidacion.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The report is chosen by the first checked option, in this order: sales by route,
    ''' liquidations, visits, loads. Any other choice falls to the seller auxiliary report. Each
    ''' branch copies the dates, the selected seller and vehicle codes (empty when the blank item is
    ''' selected) and the names of the checked route nodes, then calls Preview.
    ''' </summary>
    Private Sub ExecuteConsulta()
        Dim Reporte As Pacific.ConsultaVentasPorRuta
        Dim Rn As TreeNode
        If VentasPorRuta.Checked Then
            Reporte = New Pacific.ConsultaVentasPorRuta(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            Reporte.FechaInicial = FechaInicial.Value
            Reporte.FechaFinal = FechaFinal.Value
            ' When neither the detailed nor the summary button is checked, the report type is
            ' Global.
            If TipoDetallado.Checked Then
                Reporte.Type = TypeReport.Detallado
            ElseIf TipoResumido.Checked Then
                Reporte.Type = TypeReport.Resumido
            Else
                Reporte.Type = TypeReport.[Global]
            End If
            Dim OItem As Pacific.ItemData = Vendedores.Items(Vendedores.SelectedIndex)
            Reporte.Vendedor = OItem.CodeItem
            OItem = Vehiculos.Items(Vehiculos.SelectedIndex)
            Reporte.Vehiculo = OItem.CodeItem
            For Each Rn In Rutas.Nodes(0).Nodes
                If Rn.Checked Then Reporte.AddRuta(Rn.Name)
            Next
            Reporte.Preview()
        ElseIf Liquidaciones.Checked Then
            Dim ReporteLiq As Pacific.ConsultaLiquidaciones
            ReporteLiq = New Pacific.ConsultaLiquidaciones(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            ReporteLiq.FechaInicial = FechaInicial.Value
            ReporteLiq.FechaFinal = FechaFinal.Value
            Dim OItem As Pacific.ItemData = Vendedores.Items(Vendedores.SelectedIndex)
            ReporteLiq.Vendedor = OItem.CodeItem
            OItem = Vehiculos.Items(Vehiculos.SelectedIndex)
            ReporteLiq.Vehiculo = OItem.CodeItem
            For Each Rn In Rutas.Nodes(0).Nodes
                If Rn.Checked Then ReporteLiq.AddRuta(Rn.Name)
            Next
            ReporteLiq.Preview()
        ElseIf RelacionVisitas.Checked Then
            Dim Reporte2 As Pacific.ConsultaRelacionVisitas
            Reporte2 = New Pacific.ConsultaRelacionVisitas(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            Reporte2.FechaInicial = FechaInicial.Value
            Reporte2.FechaFinal = FechaFinal.Value
            ' An empty Text means the blank folio entry is selected.
            Reporte2.FolioLiquidacion = FolioLiquidacion.Text
            Dim OItem As Pacific.ItemData = Vendedores.Items(Vendedores.SelectedIndex)
            Reporte2.Vendedor = OItem.CodeItem
            OItem = Vehiculos.Items(Vehiculos.SelectedIndex)
            Reporte2.Vehiculo = OItem.CodeItem
            For Each Rn In Rutas.Nodes(0).Nodes
                If Rn.Checked Then Reporte2.AddRuta(Rn.Name)
            Next
            Reporte2.Preview()
        ElseIf RelacionCargas.Checked Then
            Dim Reporte3 As Pacific.ConsultaRelacionCargas
            Reporte3 = New Pacific.ConsultaRelacionCargas(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            Reporte3.FechaInicial = FechaInicial.Value
            Reporte3.FechaFinal = FechaFinal.Value
            Reporte3.FolioLiquidacion = FolioLiquidacion.Text
            Dim OItem As Pacific.ItemData = Vendedores.Items(Vendedores.SelectedIndex)
            Reporte3.Vendedor = OItem.CodeItem
            OItem = Vehiculos.Items(Vehiculos.SelectedIndex)
            Reporte3.Vehiculo = OItem.CodeItem
            For Each Rn In Rutas.Nodes(0).Nodes
                If Rn.Checked Then Reporte3.AddRuta(Rn.Name)
            Next
            Reporte3.Preview()
        Else
            ' This report takes only the dates and the seller, which are the filters that
            ' VentasPorRuta_CheckedChanged leaves enabled for it.
            Dim Reporte2 As Pacific.ConsultaAuxiliarVendedores
            Reporte2 = New Pacific.ConsultaAuxiliarVendedores(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
            Reporte2.FechaInicial = FechaInicial.Value
            Reporte2.FechaFinal = FechaFinal.Value
            Dim OItem As Pacific.ItemData = Vendedores.Items(Vendedores.SelectedIndex)
            Reporte2.Vendedor = OItem.CodeItem
            OItem = Vehiculos.Items(Vehiculos.SelectedIndex)
            Reporte2.Preview()
        End If
    End Sub

    Private Sub ConsultaDeLiquidaciones_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Keys are ignored while the form is disabled.
        If Not Enabled Then Exit Sub
        ' Each key is sent through FunctionsBar_ItemClicked with args built for the matching tool
        ' item, so the keyboard and toolbar share one path: F10 previews, F1 opens help, Escape
        ' closes the form.
        Dim MyEventArgsHelp As New ToolStripItemClickedEventArgs(FunctionHelp)
        Dim MyEventArgsPreview As New ToolStripItemClickedEventArgs(FunctionPreview)
        Dim MyEventArgsEscape As New ToolStripItemClickedEventArgs(FunctionEscape)
        Select Case e.KeyCode
            Case Keys.F10
                FunctionsBar_ItemClicked(FunctionsBar, MyEventArgsPreview)
            Case Keys.F1
                FunctionsBar_ItemClicked(FunctionsBar, MyEventArgsHelp)
            Case Keys.Escape
                FunctionsBar_ItemClicked(FunctionsBar, MyEventArgsEscape)
        End Select
    End Sub

    Private Sub ConsultaDeLiquidaciones_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()
    End Sub

    Private Sub FunctionsBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim Tool As ToolStripItem
        Tool = e.ClickedItem
        ' Tools are matched by their Name string, so renaming a tool item in the designer silently
        ' disconnects it here.
        Select Case Tool.Name
            Case "FunctionPreview"
                ExecuteConsulta()
            Case "FunctionHelp"
                VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select
    End Sub

    Private Sub VerAyuda()
        ' The manual is read from the Ayuda folder under the startup path and opened by the
        ' shell's default handler for PDF files. Process.Start throws if the file cannot be found.
        Dim archivo As String = Application.StartupPath & "\Ayuda\" & "PS_VRLManual.pdf"
        Process.Start(archivo)
    End Sub

    ''' <summary>
    ''' One handler serves all five option buttons, and the controls it enables match what
    ''' ExecuteConsulta reads for each report. Tipo is enabled only for sales by route.
    ''' FolioLiquidacion is enabled only for visits and loads, which also reload the folio list.
    ''' Switching options raises CheckedChanged on both the old and the new button, but each run
    ''' reads the current state, so the result is the same.
    ''' </summary>
    Private Sub VentasPorRuta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles VentasPorRuta.CheckedChanged, Liquidaciones.CheckedChanged, RelacionVisitas.CheckedChanged, AuxiliarVendedores.CheckedChanged, RelacionCargas.CheckedChanged
        If VentasPorRuta.Checked Then
            Rutas.Enabled = True
            Tipo.Enabled = True
            Vendedores.Enabled = True
            Vehiculos.Enabled = True
            FolioLiquidacion.Enabled = False
        ElseIf Liquidaciones.Checked Then
            Rutas.Enabled = True
            Tipo.Enabled = False
            Vendedores.Enabled = True
            Vehiculos.Enabled = True
            FolioLiquidacion.Enabled = False
        ElseIf RelacionVisitas.Checked Then
            GetFoliosLiquidacion()
            Rutas.Enabled = True
            Tipo.Enabled = False
            Vendedores.Enabled = True
            Vehiculos.Enabled = True
            FolioLiquidacion.Enabled = True
        ElseIf RelacionCargas.Checked Then
            GetFoliosLiquidacion()
            Rutas.Enabled = True
            Tipo.Enabled = False
            Vendedores.Enabled = True
            Vehiculos.Enabled = True
            FolioLiquidacion.Enabled = True
        Else
            Rutas.Enabled = False
            Tipo.Enabled = False
            Vehiculos.Enabled = False
            Vendedores.Enabled = True
            FolioLiquidacion.Enabled = False
        End If
    End Sub
End Class

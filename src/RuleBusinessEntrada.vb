' Loads the enterprise list into a combo box and picks the working database connection for the
' enterprise set as default in the INI file.
Imports System.Data.Common

Public Class RuleBusinessEntrada
#Region "Load Enterprise"
    ''' <summary>
    ''' Lists tblEmpresas rows with MOTORDEDATOS=4, ordered by NUM_EMP, showing NOM_COM with NUM_EMP
    ''' as the item code. NUM_EMP is converted through Int32 to its plain integer text so it can
    ''' equal the INI value.
    ''' </summary>
    Public Sub ListItemEnterprises(ByRef ListEnterprises As ComboBox, ByVal companiesDBConnection As String)
        Dim oDatBase As New Pacific.DataBase(Application.StartupPath, companiesDBConnection, companiesDBConnection)
        Dim oConnection As DbConnection = oDatBase.CreateDBConnectionDelfin(Application.StartupPath, companiesDBConnection)
        oConnection.Open()
        ListEnterprises.Items.Clear()
        Dim ReadEnterprise As DbDataReader = oDatBase.ExecuteReader("SELECT NUM_EMP,NOM_COM FROM tblEmpresas WHERE MOTORDEDATOS=4 ORDER BY NUM_EMP;", oConnection)
        Do While ReadEnterprise.Read
            ListEnterprises.Items.Add(New Pacific.ItemData(ReadEnterprise.GetString(1), Convert.ToString(Convert.ToInt32(ReadEnterprise("NUM_EMP")))))
        Loop
        Dim oFiles As New Files
        Dim CompanyDefault As String = Pacific.FunctionStatic.ReadIni("VARIOS", "EMPRESA", Application.StartupPath)
        Dim Index As Int16 = 0
        ' SelectedIndex moves on every pass, so the combo stops on the matching enterprise, or on
        ' the last item when none matches the INI EMPRESA value.
        For Index = 0 To ListEnterprises.Items.Count - 1
            ListEnterprises.SelectedIndex = Index
            Dim DataItem As Pacific.ItemData = CType(ListEnterprises.Items.Item(ListEnterprises.SelectedIndex), Pacific.ItemData)
            If DataItem.CodeItem = CompanyDefault Then
                ' For the match, its CONEXION becomes MainVentaRuta.ConnectionString; without a
                ' CONEXION row the connection is closed and the method returns, leaving that
                ' string unchanged.
                ReadEnterprise = oDatBase.ExecuteReader("SELECT CONEXION FROM tblEmpresas WHERE NUM_EMP=" & DataItem.CodeItem & ";", oConnection)
                If Not ReadEnterprise.HasRows Then oConnection.Close() : Exit Sub
                ReadEnterprise.Read()
                MainVentaRuta.ConnectionString = ReadEnterprise("CONEXION").ToString
                Exit For
            End If
        Next Index
        oConnection.Close()
    End Sub
#End Region
End Class

' Stand-in for the maker's Pacific library: the data access door, on MariaDB through MySqlConnector.
' A Jet connection string (Delfin.mdb) is replaced by [DELFIN] CONEXION of VentaRuta.ini.
Imports MySqlConnector

Namespace Pacific
    Public Class DataBase
        Private ReadOnly _connectionString As String
        Private ReadOnly _provider As Byte = 4

        Public Sub New(ByVal path As String, ByVal companyId As Short, ByVal companiesDB As String)
            Using conn As DbConnection = CreateDBConnectionDelfin(path, companiesDB)
                Dim cmd As DbCommand = conn.CreateCommand()
                cmd.CommandText = "SELECT CONEXION, MOTORDEDATOS FROM tblEmpresas WHERE NUM_EMP=@id"
                AddParameter(cmd, "@id", companyId)
                conn.Open()
                Using dr As DbDataReader = cmd.ExecuteReader()
                    If dr.Read() Then
                        _connectionString = Convert.ToString(dr("CONEXION"))
                        _provider = Convert.ToByte(dr("MOTORDEDATOS"))
                    End If
                End Using
            End Using
        End Sub

        Public Sub New(ByVal path As String, ByVal connectionString As String, ByVal companiesDB As String)
            _connectionString = DelfinOrSelf(path, connectionString)
        End Sub

        Public ReadOnly Property ConnectionString() As String
            Get
                Return _connectionString
            End Get
        End Property

        Public ReadOnly Property ProviderNumber() As Byte
            Get
                Return _provider
            End Get
        End Property

        Private Shared Function DelfinOrSelf(ByVal path As String, ByVal connection As String) As String
            If connection IsNot Nothing AndAlso connection.IndexOf("Jet.OLEDB", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Return FunctionStatic.ReadIni("DELFIN", "CONEXION", path)
            End If
            Return connection
        End Function

        Private Shared Sub AddParameter(ByVal cmd As DbCommand, ByVal name As String, ByVal value As Object)
            Dim p As DbParameter = cmd.CreateParameter()
            p.ParameterName = name
            p.Value = If(value, DBNull.Value)
            cmd.Parameters.Add(p)
        End Sub

        Public Function CreateDBConnection() As DbConnection
            Return New MySqlConnection(_connectionString)
        End Function

        Public Function CreateDBConnectionDelfin(ByVal startupPath As String, ByVal connection As String) As DbConnection
            Return New MySqlConnection(DelfinOrSelf(startupPath, connection))
        End Function

        ''' <summary>Reads every row into a table, so no reader holds the connection.</summary>
        Public Function ExecuteReader(ByVal sql As String, ByVal conn As DbConnection) As DbDataReader
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandText = sql
            Return Fill(cmd).CreateDataReader()
        End Function

        Private Shared Function Fill(ByVal cmd As DbCommand) As DataTable
            If cmd.Connection.State <> ConnectionState.Open Then cmd.Connection.Open()
            Dim table As New DataTable()
            Using dr As DbDataReader = cmd.ExecuteReader()
                table.Load(dr)
            End Using
            Return table
        End Function

        Public Function ExecuteCommand(ByVal sql As String) As DbCommand
            Using conn As DbConnection = CreateDBConnection()
                Return ExecuteCommand(sql, conn)
            End Using
        End Function

        Public Function ExecuteCommand(ByVal sql As String, ByVal conn As DbConnection) As DbCommand
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandText = sql
            If conn.State <> ConnectionState.Open Then conn.Open()
            cmd.ExecuteNonQuery()
            Return cmd
        End Function

        Public Function FillDataset(ByVal sql As String) As DataSet
            Dim ds As New DataSet()
            Using conn As DbConnection = CreateDBConnection()
                Dim cmd As DbCommand = conn.CreateCommand()
                cmd.CommandText = sql
                ds.Tables.Add(Fill(cmd))
            End Using
            Return ds
        End Function

        ''' <summary>The rows of sql, its values given as @p0, @p1...</summary>
        Public Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using conn As DbConnection = CreateDBConnection()
                Return Fill(Command(conn, sql, values))
            End Using
        End Function

        ''' <summary>Runs sql with its values given as @p0, @p1...; returns the rows affected.</summary>
        Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using conn As DbConnection = CreateDBConnection()
                Return Command(conn, sql, values).ExecuteNonQuery()
            End Using
        End Function

        ''' <summary>A command on conn (opened when closed), its values given as @p0, @p1...</summary>
        Private Shared Function Command(ByVal conn As DbConnection, ByVal sql As String, ByVal ParamArray values() As Object) As DbCommand
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                AddParameter(cmd, "@p" & i, values(i))
            Next
            If conn.State <> ConnectionState.Open Then conn.Open()
            Return cmd
        End Function
    End Class
End Namespace

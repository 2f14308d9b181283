' Holds the program's shared session state and its entry point. main shows the Entrada form, and
' the public fields carry the user, cash box and active company between forms.
' RefreshActiveEnterprise reads one company row from Delfin.mdb in the startup folder into
' Company, then test-opens that company's own connection. RecorrerControles needs Company.Id,
' Company.CompaniesDBConnection and CodUser set first, and it enables or hides menu entries for
' the user from tblMenusVR. ValidaCaracter flags single quotes in a form's top-level text boxes.
Option Strict Off
Option Explicit On 

Imports Pacific


Module MainVentaRuta
    ''' <summary>
    ''' Number masks with thousands separators: 1234.5 becomes "1,234.50" with MSK01 and
    ''' "1,234.5000" with MSK02.
    ''' </summary>
    Public Const MSK01 As String = "#,##0.00"
    Public Const MSK02 As String = "#,##0.0000"
    Public CodUser As String
    Public iNumOpcion As Integer
    Public bUsuariOk As Boolean

    Public sUsuAut As String
    Public sUsuReg As String

    ''' <summary>
    ''' Typed as Object, and Nothing when the variable is not set.
    ''' </summary>
    Public SystemRoot As Object = System.Environment.GetEnvironmentVariable("SystemRoot")
    Public CodCaja As Short ' Cadena de codigo de caja a la que esta conectado
    Public CodigoCajero As String 'Cadena con los datos del cajero que avre la caja
    Public ConnectionString As String = ""

    Public Enum ErrorCaracter
        NoHayError = 0
        EXISTEERROR = 1
    End Enum

    Public Structure ActiveCompany
        Public Name As String
        Public CommercialName As String
        Public ProviderDB As Byte
        Public ConnectionString As String
        Public Id As Short
        Public CompaniesDBConnection As String
        Public ConexionDependencia As String
    End Structure
    ''' <summary>
    ''' A Structure, so assigning Company to another variable copies the values rather than sharing
    ''' them.
    ''' </summary>
    Public Company As ActiveCompany

    <STAThread()> _
    Public Sub main()
        System.Windows.Forms.Application.EnableVisualStyles()
        System.Windows.Forms.Application.Run(New Entrada())
    End Sub

    ''' <summary>
    ''' Only top-level items and their direct drop-down children are checked, and deeper submenus
    ''' are left as they are. Each top-level item opens its own connection. An item with a matching
    ''' row is enabled, but its Visible is not set. When a top-level item has no row, its children
    ''' are not queried.
    ''' </summary>
    Public Sub RecorrerControles(ByVal Menu As System.Windows.Forms.MenuStrip)
        Dim MenuItem As System.Windows.Forms.ToolStripMenuItem
        Dim i As Short
        Dim cnConexion As System.Data.Common.DbConnection
        Dim rstRegistros, rstRegistros2 As System.Data.Common.DbDataReader
        Dim db As DataBase

        For Each MenuItem In Menu.Items

            If MenuItem.Name <> "ToolStripMenuItem1" Then


                db = New Pacific.DataBase(System.Windows.Forms.Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
                cnConexion = Nothing
                cnConexion = db.CreateDBConnection
                cnConexion.Open()
                ' Apostrophes are doubled so names match literally, for example O'Neil is sent as
                ' O''Neil.
                rstRegistros = db.ExecuteReader("SELECT NOMBRE_OPCION FROM tblMenusVR WHERE NOMBRE_OPCION='" & Replace(MenuItem.Name, "'", "''") & "' AND COD_USUARIO='" & Replace(CodUser, "'", "''") & "';", cnConexion)
                If rstRegistros.HasRows Then
                    rstRegistros.Read()
                    MenuItem.Enabled = True

                    For i = 0 To MenuItem.DropDownItems.Count - 1
                        rstRegistros2 = db.ExecuteReader("SELECT NOMBRE_OPCION FROM tblMenusVR WHERE NOMBRE_OPCION='" & Replace(MenuItem.DropDownItems(i).Name, "'", "''") & "' AND COD_USUARIO='" & Replace(CodUser, "'", "''") & "';", cnConexion)
                        If rstRegistros2.HasRows Then
                            rstRegistros2.Read()
                            MenuItem.DropDownItems(i).Enabled = True
                            MenuItem.DropDownItems(i).Visible = True
                        Else
                            MenuItem.DropDownItems(i).Enabled = False
                            MenuItem.DropDownItems(i).Visible = False
                        End If
                        rstRegistros2.Close()
                    Next
                Else
                    MenuItem.Enabled = False
                    MenuItem.Visible = False
                End If
                rstRegistros.Close()
                cnConexion.Close()
            Else
                MenuItem.Enabled = True
                MenuItem.Visible = True
            End If

        Next

    End Sub

    ''' <summary>
    ''' If no row has NumberEnterprise, Company keeps its earlier values.
    ''' </summary>
    Public Sub RefreshActiveEnterprise(ByVal NumberEnterprise As Int16)
        Dim cnConexion, cnConexion2 As System.Data.Common.DbConnection
        Dim rstRegistros As System.Data.Common.DbDataReader
        ' Captured before Company is overwritten so the earlier company can be read again if the
        ' new connection fails.
        Dim previousEnterprise As Short = Company.Id
        Dim CompDBConnection As String
        Dim db As DataBase
        ' Set while the previous company is reloaded after a failed connection, so it is reloaded once.
        Static reloading As Boolean
        cnConexion2 = Nothing
        cnConexion = Nothing
        CompDBConnection = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & System.Windows.Forms.Application.StartupPath & "\Delfin.mdb"
        db = New Pacific.DataBase(System.Windows.Forms.Application.StartupPath, CompDBConnection, CompDBConnection)
        cnConexion2 = db.CreateDBConnectionDelfin(System.Windows.Forms.Application.StartupPath, CompDBConnection)
        cnConexion2.Open()
        rstRegistros = db.ExecuteReader("SELECT NUM_EMP,NOM_EMP, NOM_COM, MOTORDEDATOS,CONEXION,CONX_DP FROM tblEmpresas WHERE NUM_EMP=" & NumberEnterprise & ";", cnConexion2)
        If rstRegistros.HasRows Then
            rstRegistros.Read()
            ' Option Strict Off lets these reader values convert implicitly. A DBNull here would
            ' throw, while CONX_DP goes through Convert.ToString and becomes an empty string.
            Company.Name = rstRegistros("NOM_EMP")
            Company.CommercialName = rstRegistros("NOM_COM")
            Company.ConnectionString = rstRegistros("CONEXION")
            Company.ProviderDB = rstRegistros("MOTORDEDATOS")
            Company.Id = rstRegistros("NUM_EMP")
            Company.CompaniesDBConnection = CompDBConnection
            Company.ConexionDependencia = Convert.ToString(rstRegistros("CONX_DP"))
            Try
                ' By this point Company already holds the new row. Example: switching from 1 to 2
                ' when 2 cannot connect shows the message and reloads company 1. If company 1
                ' fails too, the recursion stops and Company keeps company 1's values.
                db = New Pacific.DataBase(System.Windows.Forms.Application.StartupPath, Company.Id, CompDBConnection)
                cnConexion = db.CreateDBConnection()
                ' When no connection object is returned, nothing is opened and the new company is
                ' kept untested.
                If Not cnConexion Is Nothing Then
                    cnConexion.Open()
                End If
            Catch
                MessageBox.Show("Error de conexión")
                If Not reloading Then
                    reloading = True
                    RefreshActiveEnterprise(previousEnterprise)
                    reloading = False
                End If
            End Try
        End If
        rstRegistros.Close()
        cnConexion2.Close()
        ' The test connection is closed only if it actually opened.
        If Not cnConexion Is Nothing AndAlso cnConexion.State = ConnectionState.Open Then
            cnConexion.Close()
        End If
        db = Nothing
    End Sub

    ''' <summary>
    ''' Only the form's direct controls are checked, so text boxes inside panels or group boxes are
    ''' skipped. The type name must be exactly "TextBox", so subclasses are not checked either.
    ''' </summary>
    Public Function ValidaCaracter(ByVal Formulario As System.Windows.Forms.Form) As ErrorCaracter
        Dim i, ncntErrores As Integer
        Dim cCajaT As System.Windows.Forms.TextBox
        Dim frm As Form
        ncntErrores = ErrorCaracter.NoHayError
        frm = Formulario
        For i = 0 To frm.Controls.Count - 1
            If frm.Controls(i).GetType().Name = "TextBox" Then
                cCajaT = CType(frm.Controls(i), System.Windows.Forms.TextBox)
                ' Chr(39) is the single quote.
                If InStr(cCajaT.Text, Chr(39)) > 0 Then
                    MessageBox.Show("Caracter incorrecto en:" & vbCrLf & "Texto: " & cCajaT.Text & vbCrLf & "Posición: " & InStr(cCajaT.Text, Chr(39)) & vbCrLf & "Nombre Interno: " & cCajaT.Name & vbCrLf & "Form: " & frm.Name, frm.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    frm.Controls(i).Focus()
                    ' InStr is 1-based. For "ab'c" it returns 3, so SelectionStart is 2 and the
                    ' selection covers just the quote.
                    cCajaT.SelectionStart = InStr(cCajaT.Text, Chr(39)) - 1
                    cCajaT.SelectionLength = 1
                    ' The result is EXISTEERROR no matter how many boxes fail, and the last failing box
                    ' keeps the focus.
                    ncntErrores = ErrorCaracter.EXISTEERROR
                End If
            End If
        Next
        frm = Nothing
        ValidaCaracter = ncntErrores
    End Function

End Module

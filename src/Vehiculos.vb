' Keeps the rows of tblCamiones for the current company, one truck per code: it looks a truck up
' by code, saves it as an insert or an update, deletes it, searches for it and opens a help file.
' Function keys and toolbar clicks both go through FunctionsBar_ItemClicked, which calls the
' worker methods. Grabar, Delete and VerDatos each build their own DataBase object and open their
' own connection, and they close it before returning. After a save or a delete, Iniciar clears the
' fields so the form is ready for the next code.
Imports Pacific

Public Class Vehiculos

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf Vehiculos_Load
    End Sub

    ''' <summary>
    ''' Turns each function key into a click on a toolbar item by building
    ''' ToolStripItemClickedEventArgs around the real items. The keyboard and the mouse then share
    ''' one code path, and the guards in FunctionsBar_ItemClicked apply to both.
    ''' </summary>
    Private Sub Vehiculos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim _New As _
     New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionNew)
        Dim _Delete As _
         New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionDelete)
        Dim _Search As _
         New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionSearch)
        Dim _Update As _
         New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionUpdate)
        Dim _Help As _
         New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionHelp)
        Dim _Exit As _
         New System.Windows.Forms.ToolStripItemClickedEventArgs(FunctionEscape)
        Select Case e.KeyCode
            Case Keys.F2
                FunctionsBar_ItemClicked(FunctionsBar, _New)
            Case Keys.F3
                FunctionsBar_ItemClicked(FunctionsBar, _Delete)
            Case Keys.F6
                FunctionsBar_ItemClicked(FunctionsBar, _Search)
            ' F10 saves and then clears the form. The clear runs even when Code is empty and
            ' nothing was saved.
            Case Keys.F10
                FunctionsBar_ItemClicked(FunctionsBar, _Update)
                FunctionsBar_ItemClicked(FunctionsBar, _New)
            Case Keys.F1
                FunctionsBar_ItemClicked(FunctionsBar, _Help)
            Case Keys.Escape
                FunctionsBar_ItemClicked(FunctionsBar, _Exit)
        End Select
    End Sub

    Private Sub Vehiculos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Character 39 is the single quote, so it is blocked at the keyboard. The SQL in this form
        ' also doubles quotes with Replace.
        If e.KeyChar = Convert.ToChar(39) Then
            Beep()
            e.Handled = True
        ElseIf e.KeyChar = Convert.ToChar(Keys.Enter) Then
            SendKeys.Send("{Tab}")
            e.Handled = True
        End If
    End Sub

    Private Sub Vehiculos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Chooses the action by the item's Name. Renaming a toolbar item in the designer would break
    ''' both the clicks and the keyboard shortcuts.
    ''' </summary>
    Private Sub FunctionsBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim itm As ToolStripItem
        itm = e.ClickedItem
        Select Case itm.Name
            Case "FunctionNew" : Iniciar()
            ' Delete runs only when a code has been entered.
            Case "FunctionDelete" : If Code.Text.Length = 0 Then Exit Sub Else Delete()
            ' The company id and connection are read from MainVentaRuta.Company. The chosen code
            ' is read from PrincipalField right after Show returns, and it is then loaded through
            ' VerDatos.
            Case "FunctionSearch" : Dim show As SearchTable = New SearchCamiones(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
                '-------------------MOSTRAR LA TABLA DE BUSQUEDA-----------------------'
                show.Show()
                '----------------RETORNO EL CAMPO DESEADO CODIGO(PRIMER CAMPO)---------'
                Dim camion As String = show.PrincipalField
                '----------------MOSTRAR LOS DATOS DEL CAMPO OBTENIDO-----------------'
                VerDatos(camion)
            ' A save needs a non-empty code, which is the row key NUM_CAM.
            Case "FunctionUpdate" : If Code.Text.Length > 0 Then Grabar()
            Case "FunctionHelp" : VerAyuda()
            Case "FunctionEscape" : Me.Close()
        End Select
    End Sub

    Private Sub VerAyuda()
        Dim ruta As String
        ' The manual is looked up in the Ayuda folder under the executable's folder. Process.Start
        ' opens it with the program the shell has registered for PDF files.
        ruta = Application.StartupPath & "\Ayuda\" & "PS_VRLManual.pdf"
        Process.Start(ruta)
    End Sub

    ''' <summary>
    ''' Decides between insert and update by first querying whether NUM_CAM already exists. Every
    ''' text value is embedded with its single quotes doubled, so a value such as O'Brien is written
    ''' as 'O''Brien' inside the SQL literal.
    ''' </summary>
    Private Sub Grabar()
        Dim mConnection As Data.Common.DbConnection
        Cursor.Current = Cursors.AppStarting
        '-----------------INICIO DE OBJETOS PARA CONEXIONES A DATOS-----------'
        Dim mDB As New DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        '-----------------ABRO LA CONEXION A DATOS----------------------'
        mConnection = mDB.CreateDBConnection
        ' The connection has to be open before ExecuteReader can use it for the existence check.
        mConnection.Open()
        '-----------------VERIFICO SI ES NUEVO O UPDATE-------------------'
        Dim mDBR As Data.Common.DbDataReader = mDB.ExecuteReader("SELECT NUM_CAM FROM tblCamiones WHERE NUM_CAM='" & Replace(Me.Code.Text, "'", "''") & "';", mConnection)
        '-----------------EJECUTO LA LECTURA-----------------------------'
        If mDBR.HasRows Then
            '-----------------PARA LA OPCION DE ACTUALIZAR------------------'
            '1-----------------PREGUNTO SI EXISTE EN TABLA-------------------'
            Dim answ As Integer = MessageBox.Show(ReadIni("MENSAJE", "MSG01", Application.StartupPath), ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            '2-----------------ASIGNO RESPUESTA LOGICO-----------------------'
            If (answ = DialogResult.Yes) Then
                '3-----------------EXISTE ENTONCES ACTUALIZO---------------------'
                mDBR.Close()
                ' An update changes only the six fields on this form. The other columns of the row
                ' keep their current values.
                mDB.ExecuteCommand("UPDATE tblCamiones SET DES_CAM='" & Replace(Me.Description.Text, "'", "''") & "',PLA_CAM='" & Replace(Me.Placas.Text, "'", "''") & "',NUM_ECO='" & Replace(Me.Numero.Text, "'", "''") & "',RES_CAM='" & Replace(Me.Responsable.Text, "'", "''") & "',CAR_MAX=" & Convert.ToDecimal(Me.CargaMaxima.CtlText) & " WHERE NUM_CAM='" & Replace(Me.Code.Text, "'", "''") & "';")
            Else
                mDBR.Close()
                mConnection.Close()
            End If
        Else
            '-----------------SINO EXISTE ENTONCES INSERTO------------------'
            mDBR.Close()
            ' A new row gets values for the six form fields, 0 for MODELO, and empty strings for
            ' the other sixteen listed columns.
            mDB.ExecuteCommand("INSERT INTO tblCamiones (NUM_CAM,DES_CAM,PLA_CAM,NUM_ECO,RES_CAM,CAR_MAX,MODELO,TIPO_PERMSCT,PERMISO_SCT,CONFIG_SAT,RFC_PROP,NOM_PROP,RESIDENCIA,CALLE,NUM_EXT,NUM_INT,CP,COLONIA,LOCALIDAD,MUNICIPIO,ESTADO,ASEGURADORA,POLIZA) VALUES ('" & Replace(Me.Code.Text, "'", "''") & "','" & Replace(Me.Description.Text, "'", "''") & "','" & Replace(Me.Placas.Text, "'", "''") & "','" & Replace(Me.Numero.Text, "'", "''") & "','" & Replace(Me.Responsable.Text, "'", "''") & "'," & Convert.ToDecimal(Me.CargaMaxima.CtlText) & ",0,'','','','','','','','','','','','','','','','');")
        End If
        mConnection.Close()
        ' After a save the form is cleared for the next entry, and the wait cursor set at the
        ' start is then restored.
        Iniciar()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Like Grabar, it first checks that the code exists and then asks for confirmation, using
    ''' message MSG02 instead of MSG01. If the row is missing, nothing is deleted.
    ''' </summary>
    Private Sub Delete()
        Dim mConnection As Data.Common.DbConnection
        '-----------------INICIO DE OBJETOS PARA CONEXIONES A DATOS-----------'
        Dim mDB As New DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        '-----------------ABRO LA CONEXION A DATOS----------------------'
        mConnection = mDB.CreateDBConnection
        mConnection.Open()
        ' The reader is opened only to check whether a row exists. Its columns are never read.
        Dim mDBR As Data.Common.DbDataReader = mDB.ExecuteReader("SELECT NUM_CAM FROM tblCamiones WHERE NUM_CAM='" & Replace(Me.Code.Text, "'", "''") & "';", mConnection)
        '-----------------EJECUTO LA LECTURA-----------------------------'
        If mDBR.HasRows Then
            '-----------------PARA LA OPCION DE ELIMINAR------------------'
            '1-----------------PREGUNTO SI EXISTE EN TABLA-------------------'
            Dim answ As Integer = MessageBox.Show(ReadIni("MENSAJE", "MSG02", Application.StartupPath), ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            '2-----------------ASIGNO RESPUESTA LOGICO-----------------------'
            If (answ = DialogResult.Yes) Then
                '3-----------------EXISTE ENTONCES ELIMINO---------------------'
                mDB.ExecuteCommand("DELETE FROM tblCamiones WHERE NUM_CAM='" & Replace(Me.Code.Text, "'", "''") & "';")
                '4-----------------CIERRO EL LECTOR Y LA CONEXION----------------'
                mDBR.Close()
                mConnection.Close()
            Else
                mDBR.Close()
                mConnection.Close()
            End If
        Else
            '-----------------SINO EXISTE ENTONCES NO HACE NADA------------------'
            mDBR.Close()
            mConnection.Close()
        End If
        ' The form is cleared on every path, including when the user answers No or when the code
        ' was not found.
        Iniciar()
    End Sub

    ''' <summary>
    ''' Sets every field back to empty, with the load at 0, and puts focus on Code so a new code can
    ''' be typed.
    ''' </summary>
    Private Sub Iniciar()
        Code.Text = ""
        Description.Text = ""
        Placas.Text = ""
        Numero.Text = ""
        Responsable.Text = ""
        CargaMaxima.CtlText = 0
        Code.Focus()
    End Sub

    Private Sub Code_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Code.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        ' Comparing the ASCII value with Keys.Enter (13) catches the carriage return that the
        ' Enter key produces.
        If KeyAscii = Keys.Enter Then
            VerDatos(Code.Text)
        End If
    End Sub

    ''' <summary>
    ''' Loads the record as soon as focus leaves a non-empty code. Typing an existing code therefore
    ''' fills the other fields before the user edits them.
    ''' </summary>
    Private Sub Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Code.Leave
        If Code.Text.Length > 0 Then VerDatos(Code.Text)
    End Sub

    ''' <summary>
    ''' Fills the fields from the first matching row. If no row matches, the fields keep what the
    ''' user typed. For example, a new code "T01" keeps the typed data, and Grabar later inserts it.
    ''' </summary>
    Private Sub VerDatos(ByVal Codigo As String)
        Dim mConnection As Data.Common.DbConnection
        '-----------------INICIO DE OBJETOS PARA CONEXIONES A DATOS-----------'
        Dim mDB As New DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        '-----------------ABRO LA CONEXION A DATOS----------------------'
        mConnection = mDB.CreateDBConnection
        mConnection.Open()
        Dim mDBR As Data.Common.DbDataReader = mDB.ExecuteReader("SELECT NUM_CAM, DES_CAM, PLA_CAM, NUM_ECO, RES_CAM, CAR_MAX FROM tblCamiones WHERE NUM_CAM='" & Replace(Codigo, "'", "''") & "';", mConnection)
        If mDBR.HasRows Then
            '-----------------LECTURA DE DATOS-------------'
            mDBR.Read()
            ' NUM_CAM is copied back into Code, so the field shows the code exactly as it is
            ' stored.
            Me.Code.Text = mDBR("NUM_CAM")
            Me.Description.Text = mDBR("DES_CAM")
            Me.Placas.Text = mDBR("PLA_CAM")
            Me.Numero.Text = mDBR("NUM_ECO")
            Me.Responsable.Text = mDBR("RES_CAM")
            Me.CargaMaxima.CtlText = mDBR("CAR_MAX")
        End If
        '-----------------CIERRO EL LECTOR Y LA CONEXION----------------'
        mDBR.Close()
        ' The reader is closed before the connection, on both the found and not-found paths.
        mConnection.Close()
    End Sub

End Class

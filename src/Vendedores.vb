' A Windows form that keeps two catalogs on two tabs: salespeople in tblVendedores on tab 0, and
' salesperson types in tblTipoVendedor on the other tab. Function keys are turned into toolbar
' clicks. FunctionsBar_ItemClicked then picks the load, save, delete, reset or help routine from
' the button name and the selected tab. Each database routine opens its own connection through
' Pacific.DataBase, reads with data readers on it, writes with ExecuteCommand, and closes the
' connection before it returns. Text values are concatenated into SQL after SqlTexto doubles their
' apostrophes, and numeric ones after Val. A status change to 2, or a deletion, is refused while
' the salesperson still has rows in tblRenMesas or tblVentaEnEspera.
Imports Pacific

Public Class Vendedores
#Region "DECLARACION DE VARIABLES"

#End Region

    Public Sub New()
        InitializeComponent()
        ' Load is attached here by hand rather than through a Handles clause, so Vendedores_Load
        ' runs when the form first loads.
        AddHandler Load, AddressOf Vendedores_Load
    End Sub

    ''' <summary>
    ''' Fills the salesperson tab from the row whose COD_VEN equals Codigo. When no row exists,
    ''' every control keeps its current value, so a code typed by hand can still be saved as a new
    ''' record by Grabar.
    ''' </summary>
    Private Sub DatosVen(ByVal Codigo As String)
        Dim ConDB As Common.DbConnection
        Dim DB As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        ConDB = DB.CreateDBConnection()
        ConDB.Open()

        'Comprobamos que exista el punto de partida
        Dim Reader As System.Data.Common.DbDataReader
        Dim VLong As Integer

        ' The code is quoted as a SQL literal after SqlTexto doubles any apostrophe in it.
        Reader = DB.ExecuteReader("SELECT * FROM tblVendedores WHERE COD_VEN='" & SqlTexto(Codigo) & "';", ConDB)
        If Reader.HasRows Then
            Reader.Read()
            Me.Code.Text = Reader("COD_VEN")
            Me.Nombre.Text = Reader("NOM_VEN")
            Me.Direccion.Text = Reader("DIR_VEN")
            Me.Telefono.Text = Reader("TEL_VEN")

            ' DBNull.ToString gives an empty string, so a null NUM_CAM is handled the same as an
            ' empty one and clears the vehicle selector.
            If Reader("NUM_CAM").ToString.Length > 0 Then
                Dim I As Int16 = 0
                ' Walks the list by setting ListIndex and comparing the selector's Codigo.
                ' Example: with three vehicles and NUM_CAM matching the second, index 0 is tried
                ' and reset to -1, then index 1 matches and the loop exits with it selected.
                For I = 0 To (Me.Vehiculos.ListCount - 1)
                    Me.Vehiculos.ListIndex = I
                    If Me.Vehiculos.Codigo = Reader("NUM_CAM") Then
                        Exit For
                    Else
                        ' Each miss resets the selector, so a code that is in no list item leaves
                        ' it at -1 with blank code and description, not on the last item tried.
                        Me.Vehiculos.ListIndex = -1
                        Me.Vehiculos.Codigo = ""
                        Me.Vehiculos.Descripcion = ""
                    End If
                Next
            Else
                Me.Vehiculos.Codigo = ""
                Me.Vehiculos.Descripcion = ""
            End If

            'Para la ruta
            If Reader("COD_RUTA").ToString.Length > 0 Then
                Dim I As Int16 = 0
                For I = 0 To (Me.Rutas.ListCount - 1)
                    Me.Rutas.ListIndex = I
                    If Me.Rutas.Codigo = Reader("COD_RUTA") Then
                        Exit For
                    Else
                        Me.Rutas.ListIndex = -1
                        Me.Rutas.Codigo = ""
                        Me.Rutas.Descripcion = ""
                    End If
                Next
            Else
                Me.Rutas.Codigo = ""
                Me.Rutas.Descripcion = ""
            End If

            Me.Tipos.Buscar(Reader("COD_TIP"))
            Me.Comision.CtlText = Reader("COM_VEN")


            'INICIALIZA COMBOBOX ESTATUS
            For VLong = 0 To Me.Estatus.Items.Count - 1
                Dim D_Item As ItemData = Me.Estatus.Items(VLong)
                If D_Item.CodeItem = Reader("COD_STS") Then
                    Me.Estatus.SelectedIndex = VLong
                    Exit For
                End If
            Next
        End If
        Reader.Close()
        ConDB.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Maps function keys onto the toolbar handler by building click arguments for the matching
    ''' items, so a shortcut behaves exactly like the button. F2 is New, F3 Delete, F6 Search, F10
    ''' Save, F1 Help and Escape Close.
    ''' </summary>
    Private Sub Vendedores_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim HelpToolStrip As New ToolStripItemClickedEventArgs(FunctionHelp)
        Dim NewToolStrip As New ToolStripItemClickedEventArgs(FunctionNew)
        Dim DeleteToolStrip As New ToolStripItemClickedEventArgs(FunctionDelete)
        Dim SearchToolStrip As New ToolStripItemClickedEventArgs(FunctionSearch)
        Dim UpdateToolStrip As New ToolStripItemClickedEventArgs(FunctionUpdate)
        Dim EscapeToolStrip As New ToolStripItemClickedEventArgs(FunctionEscape)

        Select Case e.KeyCode
            Case Keys.F2 : FunctionsBar_ItemClicked(Me.FunctionsBar, NewToolStrip) ' NUEVO
            Case Keys.F3 : FunctionsBar_ItemClicked(Me.FunctionsBar, DeleteToolStrip) ' ELIMINAR
            Case Keys.F6 : FunctionsBar_ItemClicked(Me.FunctionsBar, SearchToolStrip)
            ' F10 saves and then runs New, which resets the current tab. New still runs when the
            ' save was refused or cancelled, so the entered values are cleared.
            Case Keys.F10
                FunctionsBar_ItemClicked(Me.FunctionsBar, UpdateToolStrip) ' GRABAR
                FunctionsBar_ItemClicked(Me.FunctionsBar, NewToolStrip)
            Case Keys.F1 : FunctionsBar_ItemClicked(Me.FunctionsBar, HelpToolStrip) ' AYUDA
            Case Keys.Escape : FunctionsBar_ItemClicked(Me.FunctionsBar, EscapeToolStrip) ' SALIR
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' The apostrophe, Chr(39), is swallowed with a beep. Enter is turned into TAB to move to the
    ''' next control, except in Code, Descripcion and Comision, where Enter does not move on to the
    ''' next field this way.
    ''' </summary>
    Private Sub Vendedores_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Chr(39) Then
            Beep()
            e.Handled = True ' CONTROL TECLAS
        ElseIf e.KeyChar = Convert.ToChar(Keys.Enter) And Not Me.Code.Focused And Not Me.Descripcion.Focused And Not _
            Me.Comision.Focused Then
            SendKeys.Send("{TAB}")
            e.Handled = True
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Closing disposes the form, so a new instance is needed to show it again.
    ''' </summary>
    Private Sub Vendedores_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Puts focus on the first input of the chosen tab: Code for salespeople, Descripcion for
    ''' types.
    ''' </summary>
    Private Sub Tab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tab.Click
        Select Case Tab.SelectedIndex
            Case 0
                Me.Code.Focus()
            Case Else
                Me.Descripcion.Focus()
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name string, so the toolbar items must carry exactly these
    ''' names. The selected tab decides whether the salesperson or the type routines run.
    ''' </summary>
    Private Sub FunctionsBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        'Hacemos una intancia al control "ItemClickEventArgs"
        Dim Buttonps As ToolStripItem = e.ClickedItem
        ' This local variable hides the Tab control inside this method; the control itself is
        ' reached as Me.Tab.
        Dim Tab As Integer = Me.Tab.SelectedIndex
        'Ahora validamos
        Select Case Buttonps.Name
            Case "FunctionNew"
                If Tab = 0 Then
                    Iniciar() 'Iniciar
                Else
                    IniTipVen()
                End If
            Case "FunctionDelete"
                Delete()
            Case "FunctionSearch"
                If Me.Tab.SelectedIndex = 0 Then
                    ' PrincipalField is read as soon as Show returns and is passed straight to the
                    ' loader for the current tab.
                    Dim Search As New Pacific.SearchCatalogoVendedores(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
                    Search.Show()
                    DatosVen(Search.PrincipalField) 'Mostramos los datos
                Else
                    Dim Search As New Pacific.SearchVendedores(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
                    Search.Show()
                    DatosTipVen(Search.PrincipalField)
                End If
            Case "FunctionUpdate" 'Guardamos el registro
                If Me.Tab.SelectedIndex = 0 Then
                    Grabar()
                Else
                    GrabaTipVen()
                End If
            Case "FunctionHelp"
                VerAyuda()
            ' Close raises FormClosing, which disposes the form.
            Case "FunctionEscape" : Me.Close()
        End Select
        Exit Sub
    End Sub

    ''' <summary>
    ''' Opens the manual in the Ayuda folder under the startup path, using the program associated
    ''' with PDF files.
    ''' </summary>
    Private Sub VerAyuda()
        Dim Ubicacion As String
        Ubicacion = Application.StartupPath + "\Ayuda\PS_VRLManual.pdf"
        Process.Start(Ubicacion)
    End Sub

    'Si la captura es correcta entonces se procede a grabar el registro
    Private Sub Grabar()
        ' True when the status change is blocked by pending movements. When it is set, the update
        ' is skipped and the form is not cleared. Nothing at all happens when Code is empty.
        Dim Bandera As Boolean
        'PROCEDIMIENTO PARA GRABAR LOS DATOS
        If Me.Code.Text.Length > 0 Then
            Dim CodEstatus As Integer
            Dim D_Item As ItemData
            ' Estatus must have a selected item. Items(-1) throws, so the combo must never be left
            ' unselected when a save starts.
            D_Item = Estatus.Items(Estatus.SelectedIndex)
            CodEstatus = CInt(D_Item.CodeItem)

            Dim ConDB As Common.DbConnection
            Dim DB As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
            ConDB = DB.CreateDBConnection()
            ConDB.Open()

            Dim Reader As Common.DbDataReader = DB.ExecuteReader("SELECT COD_VEN,COD_STS" & _
                                                " FROM tblVendedores WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';", ConDB)

            If Reader.HasRows Then
                Reader.Read()
                ' Only a move into status 2 from a different stored status is checked. Example:
                ' stored 1, chosen 2, with one tblVentaEnEspera row for this code, sets Bandera,
                ' shows the warning and keeps the row unchanged. Saving a record that is already
                ' at 2 skips the check.
                If CodEstatus = 2 And Reader("COD_STS") <> 2 Then
                    Dim Readers As Common.DbDataReader
                    Readers = DB.ExecuteReader("SELECT VENDEDOR FROM tblRenMesas WHERE VENDEDOR='" & SqlTexto(Me.Code.Text) & "';", ConDB)
                    If Readers.HasRows Then
                        Bandera = True
                    End If
                    Readers.Close()

                    Readers = DB.ExecuteReader("SELECT VEN_CAJ FROM tblVentaEnEspera WHERE VEN_CAJ='" & SqlTexto(Me.Code.Text) & "';", ConDB)
                    If Readers.HasRows Then
                        Bandera = True
                    End If
                    Readers.Close()
                    Readers = Nothing
                End If

                If Not Bandera Then
                    'Mensaje de confirmación
                    If MessageBox.Show(FunctionStatic.ReadIni("MENSAJE", "MSG01", Application.StartupPath), "Información", _
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        ' An existing salesperson is updated only after the confirmation from
                        ' MSG01. Val keeps the leading number of the type and commission text and
                        ' turns text with no number into 0, so Val("12.5%") stores 12.5.
                        DB.ExecuteCommand("UPDATE tblVendedores SET NOM_VEN='" & SqlTexto(Me.Nombre.Text) & "',DIR_VEN='" & SqlTexto(Me.Direccion.Text) & _
                                          "',TEL_VEN='" & SqlTexto(Me.Telefono.Text) & "',NUM_CAM='" & SqlTexto(Me.Vehiculos.Codigo) & "',COD_RUTA='" & _
                                          SqlTexto(Me.Rutas.Codigo) & "',COD_TIP=" & Val(Me.Tipos.Codigo) & ",COM_VEN=" & _
                                          Val(Me.Comision.CtlText) & ",COD_STS=" & CodEstatus & " WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';")
                    End If
                Else
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("El vendedor tiene movimientos pendientes de cerrar. No es posible cambiar su estatus", _
                                    "Vendedores", _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Warning)
                End If
            Else
                ' A code not yet in the table is inserted without asking. PASS_VEN and COD_USU are
                ' written as empty strings.
                DB.ExecuteCommand("INSERT INTO tblVendedores (COD_VEN,NOM_VEN,DIR_VEN,TEL_VEN,NUM_CAM,COD_RUTA,COD_TIP,COM_VEN,PASS_VEN,COD_STS,COD_USU) VALUES ('" & SqlTexto(Me.Code.Text) & _
                                  "','" & SqlTexto(Me.Nombre.Text) & "','" & SqlTexto(Me.Direccion.Text) & _
                                  "','" & SqlTexto(Me.Telefono.Text) & "','" & SqlTexto(Me.Vehiculos.Codigo) & "','" & SqlTexto(Me.Rutas.Codigo) & "'," & _
                                  Val(Me.Tipos.Codigo) & "," & _
                                  Val(Me.Comision.CtlText) & ",''," & _
                                  CodEstatus & ",'');")
            End If

            Reader.Close()
            If ConDB.State = System.Data.ConnectionState.Open Then ConDB.Close()
            ' A save refused for pending movements leaves the entered data on screen, so the user
            ' can see what was rejected.
            If Not Bandera Then Iniciar()
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Clears the salesperson tab for a new entry. It selects the first Estatus item so that Grabar
    ''' always finds a selected status.
    ''' </summary>
    Private Sub Iniciar()
        'INICIALIZAMOS LOS CAMPOS
        Me.Code.Text = ""
        Me.Nombre.Text = ""
        Me.Direccion.Text = ""
        Me.Telefono.Text = ""
        Me.Comision.CtlText = 0
        Me.Estatus.SelectedIndex = 0
        Me.Vehiculos.Codigo = ""
        Me.Vehiculos.Descripcion = ""
        Me.Rutas.Codigo = ""
        Me.Rutas.Descripcion = ""
        Me.Tipos.Rellena()
        Me.Code.Focus()
    End Sub

    ''' <summary>
    ''' Fills the type tab from tblTipoVendedor. The code goes through Val, so text with no leading
    ''' number looks up type 0. When no row exists, the fields stay as they are.
    ''' </summary>
    Private Sub DatosTipVen(ByVal Codigo As String)
        'Obtenemos los datos del Folio
        Dim ConDB As Common.DbConnection
        Dim DB As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        ConDB = DB.CreateDBConnection()
        ConDB.Open()
        Dim Reader As System.Data.Common.DbDataReader = DB.ExecuteReader("SELECT COD_TIP,DES_TIP" & _
                                                                         " FROM tblTipoVendedor WHERE COD_TIP=" & Val(Codigo) & ";", ConDB)
        If Reader.HasRows Then
            Reader.Read()
            Me.TipoVendedor.Text = Reader("COD_TIP")
            Me.Descripcion.Text = Reader("DES_TIP")
        End If
        Reader.Close()
        ConDB.Close()
        Exit Sub
    End Sub

    'Si la captura es correcta entonces se procede a grabar el registro
    Private Sub GrabaTipVen()
        'PROCEDIMIENTO PARA GRABAR LOS DATOS
        Dim ConDB As Common.DbConnection
        ' Saves the type keyed by Val(TipoVendedor.Text). An existing key is updated after the
        ' MSG01 confirmation; a new key is inserted without asking. IniTipVen then proposes the
        ' next free code.
        Dim DB As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        ConDB = DB.CreateDBConnection()
        ConDB.Open()

        'Comprobamos que exista el punto de partida
        Dim Reader As Common.DbDataReader = DB.ExecuteReader("SELECT COD_TIP" & _
                                                            " FROM tblTipoVendedor WHERE COD_TIP=" & Val(Me.TipoVendedor.Text) & ";", ConDB)
        If Reader.HasRows Then
            If MessageBox.Show(FunctionStatic.ReadIni("MENSAJE", "MSG01", Application.StartupPath), "Información", _
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                DB.ExecuteCommand("UPDATE tblTipoVendedor SET DES_TIP='" & SqlTexto(Me.Descripcion.Text) & "' WHERE COD_TIP=" & Val(Me.TipoVendedor.Text) & ";")
            End If
        Else
            'De lo contrario lo damos de alta
            DB.ExecuteCommand("INSERT INTO tblTipoVendedor (COD_TIP,DES_TIP) VALUES (" & Val(Me.TipoVendedor.Text) & ",'" & SqlTexto(Me.Descripcion.Text) & "');")
        End If
        Reader.Close()
        If ConDB.State = System.Data.ConnectionState.Open Then ConDB.Close()
        IniTipVen()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Proposes the next type code as the highest COD_TIP plus one, or 1 when the table is empty.
    ''' Example: stored codes 1, 2 and 5 give 6. It also clears Descripcion for the new entry.
    ''' </summary>
    Private Sub IniTipVen()
        Dim ConDB As Common.DbConnection
        Dim DB As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        ConDB = DB.CreateDBConnection()
        ConDB.Open()

        'Crear  folio  consecutivo
        Dim Reader As System.Data.Common.DbDataReader
        ' The descending order makes the first row read the current maximum, so the rest of the
        ' rows are never read.
        Reader = DB.ExecuteReader("SELECT COD_TIP FROM tblTipoVendedor ORDER BY COD_TIP DESC;", ConDB)
        If Reader.HasRows Then
            Reader.Read()
            Me.TipoVendedor.Text = Reader("COD_TIP") + 1
        Else
            'Iniciamos
            Me.TipoVendedor.Text = 1
        End If
        Reader.Close()
        Reader = Nothing
        ConDB.Close()

        'Iniciar los datos
        Me.Descripcion.Text = ""
        Me.Tipos.Rellena()
        'Enfocamos el primer campo
        Me.Descripcion.Focus()
        Exit Sub
    End Sub

    ''' <summary>
    ''' On tab 0 it deletes the salesperson in Code; on the other tab it deletes the type in
    ''' TipoVendedor. Each deletion is asked about first and is refused while movements are pending.
    ''' </summary>
    Private Sub Delete()
        'Creamos nuestra conexión
        Dim ConDB As Common.DbConnection
        Dim DB As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        ConDB = DB.CreateDBConnection()
        Dim Bandera As Boolean
        ' Starts as Nothing because the reserved-code path never opens a reader.
        Dim Reader As System.Data.Common.DbDataReader = Nothing
        Dim Readers As System.Data.Common.DbDataReader
        'Abrimos  conexión y comprobamos que exista el punto de partida
        ConDB.Open()
        If Me.Tab.SelectedIndex = 0 Then
            ' The code PISO cannot be deleted. Trim makes the check also catch PISO typed with
            ' surrounding spaces. This path skips Iniciar, so the record stays on screen.
            If Me.Code.Text.Trim = "PISO" Then
                MessageBox.Show("Registro reservado. No es posible eliminarlo", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                Cursor.Current = Cursors.AppStarting
                'CONSULTAMOS EL CODIGO SELECCIONADO 
                Reader = DB.ExecuteReader("SELECT COD_VEN FROM tblVendedores WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';", ConDB)
                If Reader.HasRows Then
                    ' The same pending-movement tables that block a status change in Grabar also
                    ' block deletion here.
                    Readers = DB.ExecuteReader("SELECT VENDEDOR FROM tblRenMesas WHERE VENDEDOR='" & SqlTexto(Me.Code.Text) & "';", ConDB)
                    If Readers.HasRows Then
                        Bandera = True
                    End If
                    Readers.Close()

                    Readers = DB.ExecuteReader("SELECT VEN_CAJ FROM tblVentaEnEspera WHERE VEN_CAJ='" & SqlTexto(Me.Code.Text) & "';", ConDB)
                    If Readers.HasRows Then
                        Bandera = True
                    End If
                    Readers.Close()

                    If Not Bandera Then
                        ' Rows in tblRenVentas decide which confirmation is shown. With no sales,
                        ' the generic MSG02 question is asked. With sales, a warning whose default
                        ' button is No explains that those sales will lose their salesperson.
                        Readers = DB.ExecuteReader("SELECT COD_VEN FROM tblRenVentas WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';", ConDB)
                        Cursor.Current = Cursors.Default
                        If Not Readers.HasRows Then
                            'Preguntamos si realmente desea eliminar el registro
                            If MessageBox.Show(FunctionStatic.ReadIni("MENSAJE", "MSG02", Application.StartupPath), _
                                               FunctionStatic.ReadIni("MENSAJE", "MSG07", Application.StartupPath), _
                                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                                'CADA UNO DE LOS SERVIDORES TIENEN UN CODIGO DE VENDEDOR 
                                Cursor.Current = Cursors.AppStarting
                                ' The salesperson's orders are reassigned to the code BORR before
                                ' the catalog row is deleted.
                                DB.ExecuteCommand("UPDATE tblEncPedidos SET COD_VEN='BORR' WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';")
                                DB.ExecuteCommand("DELETE FROM tblVendedores WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';")
                            End If
                        Else
                            If MessageBox.Show("El registro será eliminado del catálogo. Los movimientos que haya registrado" & vbCrLf & _
                                               "quedarán sin identificación de vendedor. ¿Deseas eliminarlo?", "Vendedores", _
                                               MessageBoxButtons.YesNo, (MessageBoxIcon.Question), MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                                Cursor.Current = Cursors.AppStarting
                                ' When sales exist, both the sales lines and the orders are moved
                                ' to BORR, then the row is deleted.
                                DB.ExecuteCommand("UPDATE tblRenVentas SET COD_VEN='BORR' WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';")
                                DB.ExecuteCommand("UPDATE tblEncPedidos SET COD_VEN='BORR' WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';")
                                DB.ExecuteCommand("DELETE FROM tblVendedores WHERE COD_VEN='" & SqlTexto(Me.Code.Text) & "';")
                            End If
                        End If
                        Readers.Close()
                    Else
                        Cursor.Current = Cursors.Default
                        MessageBox.Show("El vendedor tiene movimientos pendientes de cerrar. No es posible eliminar registro", "Vendedores", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
                ' The form is reset after every attempt on a non-reserved code, even when nothing
                ' was found or the user declined.
                Reader.Close()
                Cursor.Current = Cursors.Default
                Iniciar()
                If ConDB.State = System.Data.ConnectionState.Open Then ConDB.Close()
            End If
        Else
            ' Type deletion does not check whether any salesperson still uses the type. After it,
            ' IniTipVen proposes the next code.
            Reader = DB.ExecuteReader("SELECT COD_TIP FROM tblTipoVendedor WHERE COD_TIP=" & Val(Me.TipoVendedor.Text) & ";", ConDB)
            If Reader.HasRows Then
                If MessageBox.Show(FunctionStatic.ReadIni("MENSAJE", "MSG02", Application.StartupPath), _
                                   FunctionStatic.ReadIni("MENSAJE", "MSG07", Application.StartupPath), _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    DB.ExecuteCommand("DELETE FROM tblTipoVendedor WHERE COD_TIP=" & Val(Me.TipoVendedor.Text) & ";")
                End If
            End If
            Reader.Close()
            Reader = Nothing
            IniTipVen()
        End If
        ' Also closes the connection on the reserved-code and type paths, which skip the close
        ' inside the salesperson branch.
        If ConDB.State = System.Data.ConnectionState.Open Then ConDB.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Enter in Code loads that salesperson, or leaves the other fields as they are when none
    ''' exists, and then moves on to Nombre.
    ''' </summary>
    Private Sub Code_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Code.KeyPress
        'Validamos si presiona la tecla enter
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            DatosVen(Me.Code.Text) 'Mostramos los datos
            Me.Nombre.Focus()
            e.Handled = True
        End If
        Exit Sub
    End Sub

    Private Sub Comision_KeyPressEvent(ByVal sender As Object, ByVal e As Axdlf_Controles.__Texto_KeyPressEvent) Handles Comision.KeyPressEvent
        ' Setting keyAscii to 0 discards the Enter key and focus returns to Code.
        If e.keyAscii = Keys.Enter Then
            Me.Code.Focus()
            e.keyAscii = 0
        End If
        Exit Sub
    End Sub

    'Duplica las comillas simples de un texto que se inserta en una sentencia SQL
    Private Function SqlTexto(ByVal Valor As String) As String
        ' Doubles apostrophes so the value can sit inside a quoted SQL literal. Example: O'Brien
        ' becomes O''Brien, which the database reads back as O'Brien. Numeric values are not
        ' passed through here; they go through Val instead.
        Return Replace(Valor, "'", "''")
    End Function

End Class

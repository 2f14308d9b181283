''' <summary>
''' Maintains user rows in tblUsuarios from a form: a user is loaded by code, saved as an insert or
''' an update, or marked deleted with ESTATUS 9. Each database step builds its own Pacific.DataBase
''' from the startup path and MainVentaRuta.Company, opens a connection, runs SQL built by
''' concatenation, and closes it again. Text values go through TextoSQL, and passwords are stored
''' with clsRegistros.Encriptar and shown with Desencriptar. After a save, CopiaMenu fills the
''' user's six per-module menu tables from the profile's template rows, and then Iniciar clears the
''' form. Function keys and toolbar clicks both end up in FunctionsBar_ItemClicked.
''' </summary>
Public Class Usuarios

    ''' <summary>
    ''' InitializeComponent runs first, so the controls exist before the Load handler is attached
    ''' and before any handler touches them.
    ''' </summary>
    Public Sub New()

        InitializeComponent()
        AddHandler Load, AddressOf Usuarios_Load

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit between '...' in the concatenated SQL, and
    ''' turns Nothing into an empty string. Example: O'Neil becomes O''Neil. Every text value placed
    ''' in a quoted literal in this class goes through here.
    ''' </summary>
    Private Function TextoSQL(ByVal Valor As String) As String

        If Valor Is Nothing Then Return ""
        Return Valor.Replace("'", "''")

    End Function

    ''' <summary>
    ''' Fills the form from the user row whose COD_USU equals Codigo. When no row matches, the
    ''' controls keep what was typed, so a new code can be entered and then saved as an insert. It
    ''' is called when Code loses focus, when Enter is pressed in Code, and from the search action.
    ''' </summary>
    Private Sub VerDatos(ByVal Codigo As String)

        Dim cRegistros As New PSRegistros.clsRegistros
        Dim CnnBDatos As Data.Common.DbConnection
        Dim BDatos As New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        CnnBDatos = BDatos.CreateDBConnection
        CnnBDatos.Open()

        Dim RdBDatos As Data.Common.DbDataReader
        RdBDatos = BDatos.ExecuteReader("SELECT COD_USU, NOM_USU, PASS1_USU, PASS2_USU, MAX_DES, COM_USU,TIP_USU " & _
                                        "FROM tblUsuarios WHERE COD_USU='" & TextoSQL(Codigo) & "';", CnnBDatos)

        ' HasRows followed by a single Read means only the first matching row is shown.
        If RdBDatos.HasRows = True Then

            RdBDatos.Read()
            Code.Text = RdBDatos("COD_USU")
            Nombre.Text = RdBDatos("NOM_USU")
            ' Passwords are stored encrypted, so they are decrypted here and encrypted again in
            ' Grabar. The round trip depends on both methods coming from the same clsRegistros.
            Passw1.Text = cRegistros.Desencriptar(CStr(RdBDatos("PASS1_USU")))
            Passw2.Text = cRegistros.Desencriptar(CStr(RdBDatos("PASS2_USU")))
            Descuento.Text = CStr(RdBDatos("MAX_DES"))
            Comision.Text = CStr(RdBDatos("COM_USU"))
            ' The stored profile code is handed to TipoUsuario.Buscar. Grabar later compares
            ' TipoUsuario.Codigo with the stored TIP_USU to detect a profile change.
            TipoUsuario.Buscar(CStr(RdBDatos("TIP_USU")))

        End If

        ' The reader is closed before its connection.
        RdBDatos.Close()
        CnnBDatos.Close()

    End Sub

    ''' <summary>
    ''' Builds a click-args object for each toolbar item and feeds it to the toolbar handler, so
    ''' each key does exactly what the button does. That includes the Enabled checks. Example: F10
    ''' becomes a FunctionUpdate click, which calls Grabar only while FunctionUpdate is enabled.
    ''' Other keys fall through with no effect.
    ''' </summary>
    Private Sub Usuarios_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Dim HelpB As New ToolStripItemClickedEventArgs(FunctionHelp)
        Dim NewB As New ToolStripItemClickedEventArgs(FunctionNew)
        Dim DeleteB As New ToolStripItemClickedEventArgs(FunctionDelete)
        Dim SearchB As New ToolStripItemClickedEventArgs(FunctionSearch)
        Dim UpdateB As New ToolStripItemClickedEventArgs(FunctionUpdate)
        Dim EscapeB As New ToolStripItemClickedEventArgs(FunctionEscape)

        Select Case e.KeyCode
            Case Keys.F2 : FunctionsBar_ItemClicked(FunctionsBar, NewB)
            Case Keys.F3 : FunctionsBar_ItemClicked(FunctionsBar, DeleteB)
            Case Keys.F6 : FunctionsBar_ItemClicked(FunctionsBar, SearchB)
            Case Keys.F10 : FunctionsBar_ItemClicked(FunctionsBar, UpdateB)
            Case Keys.F1 : FunctionsBar_ItemClicked(FunctionsBar, HelpB)
            Case Keys.Escape : FunctionsBar_ItemClicked(FunctionsBar, EscapeB)
        End Select

    End Sub

    ''' <summary>
    ''' This is a form-level key filter. An apostrophe (Chr 39) is refused with a beep. Enter is
    ''' turned into a Tab so focus moves to the next control, and the Enter itself is swallowed.
    ''' </summary>
    Private Sub Usuarios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        If e.KeyChar = Chr(39) Then
            Beep()
            e.Handled = True
        ElseIf e.KeyChar = Convert.ToChar(Keys.Enter) Then
            SendKeys.Send("{tab}")
            e.Handled = True
        End If

    End Sub

    Private Sub Usuarios_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.Dispose()

    End Sub

    ''' <summary>
    ''' Dispatches on the item's Name string, so the toolbar items must keep exactly these names.
    ''' Delete and save also check Enabled, which lets the form turn them off for both clicks and
    ''' keys.
    ''' </summary>
    Private Sub FunctionsBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked

        Dim ToolItem As ToolStripItem = e.ClickedItem
        Select Case ToolItem.Name
            Case "FunctionNew"
                Iniciar()
            Case "FunctionDelete"
                If FunctionDelete.Enabled = True Then Delete()
            Case "FunctionSearch"
                Dim BuscarP As New Pacific.SearchUsuarios(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
                BuscarP.Show()
                VerDatos(BuscarP.PrincipalField)
            Case "FunctionUpdate"
                If FunctionUpdate.Enabled = True Then Grabar()
            Case "FunctionHelp"
                VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select

    End Sub

    ''' <summary>
    ''' Opens the PDF manual in the Ayuda folder under the startup path with the program the shell
    ''' associates with it.
    ''' </summary>
    Private Sub VerAyuda()

        Dim DirAyuda As String = Application.StartupPath + "\Ayuda\PS_VRLManual.pdf"
        Process.Start(DirAyuda)

    End Sub


    ''' <summary>
    ''' Saves the form as a user. A blank code exits silently, and both password boxes must contain
    ''' more than whitespace. If the code exists, the row is updated after a confirmation; otherwise
    ''' a row is inserted. bCambioPerfil becomes True only when an existing user's stored TIP_USU
    ''' differs from the selected profile. CopiaMenu receives it so it knows to rebuild all menus.
    ''' Iniciar runs last, after the menus are copied.
    ''' </summary>
    Private Sub Grabar()
        Dim bCambioPerfil As Boolean

        Dim CnnBDatos As Data.Common.DbConnection
        Dim RdBDatos As Data.Common.DbDataReader
        Dim cRegistros As New PSRegistros.clsRegistros

        ' A blank code is ignored with no message.
        If Code.Text.Trim.Length = 0 Then Exit Sub

        If Passw1.Text.Trim.Length = 0 Then
            Passw1.Focus()
            MessageBox.Show("Teclee el password...", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Passw2.Text.Trim.Length = 0 Then
            Passw2.Focus()
            MessageBox.Show("Teclee el password...", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim BDatos As New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        CnnBDatos = BDatos.CreateDBConnection
        CnnBDatos.Open()

        RdBDatos = BDatos.ExecuteReader("SELECT COD_USU,TIP_USU FROM tblUsuarios WHERE COD_USU='" & TextoSQL(Code.Text) & "';", CnnBDatos)

        If RdBDatos.HasRows = True Then

            RdBDatos.Read()

            ' Example: stored TIP_USU 2 and selected profile 3 set bCambioPerfil and show the
            ' profile-change prompt. Answering No closes the reader and connection and leaves
            ' without writing anything.
            If RdBDatos("TIP_USU") <> TipoUsuario.Codigo Then

                bCambioPerfil = True

                If MessageBox.Show("El perfil del usuario es distinto, sus menús serán actualizados de acuerdo al perfil seleccionado. ¿Deseas continuar?", _
                                   "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    RdBDatos.Close()
                    If CnnBDatos.State = ConnectionState.Open Then CnnBDatos.Close()
                    Exit Sub
                End If

            End If

            ' Both UPDATE statements are identical. A profile change is confirmed by the prompt
            ' above, while an ordinary edit asks the MSG01 question read from the ini file.
            If bCambioPerfil = True Then
                ' TIP_USU goes through Val, so Val("3") gives 3 and text with no leading digits
                ' gives 0. MAX_DES goes through Convert.ToDecimal, which throws on non-numeric
                ' text; Descuento_Validating and Iniciar keep the box numeric.
                BDatos.ExecuteCommand("UPDATE tblUsuarios SET NOM_USU='" & TextoSQL(Me.Nombre.Text) & _
                                      "',PASS1_USU='" & TextoSQL(cRegistros.Encriptar(Me.Passw1.Text)) & _
                                      "',PASS2_USU='" & TextoSQL(cRegistros.Encriptar(Me.Passw2.Text)) & _
                                      "',COM_USU='" & TextoSQL(Comision.Text) & _
                                      "',TIP_USU=" & Val(Me.TipoUsuario.Codigo) & _
                                      ",MAX_DES=" & Convert.ToDecimal(Me.Descuento.Text) & _
                                      " WHERE COD_USU='" & TextoSQL(Me.Code.Text) & "';")
            Else
                If MessageBox.Show(Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG01", Application.StartupPath), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    BDatos.ExecuteCommand("UPDATE tblUsuarios SET NOM_USU='" & TextoSQL(Me.Nombre.Text) & _
                                          "',PASS1_USU='" & TextoSQL(cRegistros.Encriptar(Me.Passw1.Text)) & _
                                          "',PASS2_USU='" & TextoSQL(cRegistros.Encriptar(Me.Passw2.Text)) & _
                                          "',COM_USU='" & TextoSQL(Comision.Text) & _
                                          "',TIP_USU=" & Val(Me.TipoUsuario.Codigo) & _
                                          ",MAX_DES=" & Convert.ToDecimal(Me.Descuento.Text) & _
                                          " WHERE COD_USU='" & TextoSQL(Me.Code.Text) & "';")
                Else
                    ' Answering No to the edit confirmation leaves the row untouched and also
                    ' skips the menu copy and the clearing of the form.
                    RdBDatos.Close()
                    If CnnBDatos.State = ConnectionState.Open Then CnnBDatos.Close()
                    Exit Sub
                End If
            End If

        Else
            ' New users start with ESTATUS 0. Delete later sets 9 to mark them deleted.
            BDatos.ExecuteCommand("INSERT INTO tblUsuarios (COD_USU,ESTATUS,NOM_USU,PASS1_USU,PASS2_USU,COM_USU,TIP_USU,MAX_DES) VALUES (" & _
                                  "'" & TextoSQL(Me.Code.Text) & _
                                  "',0,'" & TextoSQL(Me.Nombre.Text) & _
                                  "','" & TextoSQL(cRegistros.Encriptar(Me.Passw1.Text)) & _
                                  "','" & TextoSQL(cRegistros.Encriptar(Me.Passw2.Text)) & _
                                  "'," & Val(Comision.Text) & _
                                  "," & Val(Me.TipoUsuario.Codigo) & _
                                  "," & Convert.ToDecimal(Me.Descuento.Text) & ");")
        End If

        ' The reader is closed here for both the update path and the insert path; the early exits
        ' above close it themselves.
        RdBDatos.Close()

        If CnnBDatos.State = ConnectionState.Open Then CnnBDatos.Close()

        'Copiar el menú automáticamente 
        CopiaMenu(bCambioPerfil)

        ' Runs after CopiaMenu, because CopiaMenu reads Code.Text and TipoUsuario, which must
        ' still hold the saved user.
        Iniciar()

    End Sub

    ''' <summary>
    ''' Clears the text boxes, sets discount and commission to "0" so they pass the numeric checks,
    ''' and moves focus to Code. TipoUsuario is not reset, so the previous profile stays selected.
    ''' </summary>
    Private Sub Iniciar()

        Code.Text = ""
        Nombre.Text = ""
        Passw1.Text = ""
        Passw2.Text = ""
        Descuento.Text = CStr(0)
        Comision.Text = CStr(0)
        Code.Focus()

    End Sub

    ''' <summary>
    ''' Leaving Code loads the matching user into the form.
    ''' </summary>
    Private Sub Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Code.Leave

        VerDatos(Code.Text)

    End Sub

    ''' <summary>
    ''' Rejects a keystroke when the text with the key appended is not numeric. Example: "12" plus
    ''' "a" gives "12a", so the key beeps and is dropped. Backspace is always allowed. The check
    ''' appends at the end whatever the caret position is.
    ''' </summary>
    Private Sub Comision_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Comision.KeyPress

        If e.KeyChar <> Convert.ToChar(Keys.Back) Then
            If Not IsNumeric(Comision.Text & e.KeyChar) Then
                Beep()
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Catches values the keystroke filter lets through, such as pasted text or an empty box.
    ''' IsNumeric("") is False, so an empty box becomes "0".
    ''' </summary>
    Private Sub Comision_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Comision.Validating

        If IsNumeric(Comision.Text) = False Then Comision.Text = CStr(0)

    End Sub

    ''' <summary>
    ''' Same keystroke filter as Comision_KeyPress, applied to the discount box.
    ''' </summary>
    Private Sub Descuento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Descuento.KeyPress

        If e.KeyChar <> Convert.ToChar(Keys.Back) Then
            If Not IsNumeric(Descuento.Text & e.KeyChar) Then
                Beep()
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same fallback as for Comision. It matters more here because Grabar passes this text to
    ''' Convert.ToDecimal.
    ''' </summary>
    Private Sub Descuento_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Descuento.Validating

        If IsNumeric(Descuento.Text) = False Then Descuento.Text = CStr(0)

    End Sub

    ''' <summary>
    ''' Copies menu template rows from tblPlantillaMenus for the selected profile into six per-user
    ''' tables, chosen by MODULO_EDICION: VR 40, PV 10, FF 11, CP 20, GT 30 and ED 50. On a profile
    ''' change, the user's rows in all six tables are deleted first, so all six are rebuilt.
    ''' Otherwise VR is rebuilt only if the user agrees or has none. The other five tables are
    ''' filled only when they are empty for the user and are never replaced.
    ''' </summary>
    Private Sub CopiaMenu(ByVal bCambioPerfil As Boolean)

        Dim CnnBDatos As Data.Common.DbConnection = Nothing
        Dim RdBDatos As Data.Common.DbDataReader = Nothing
        Dim BDatos As New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)


        CnnBDatos = BDatos.CreateDBConnection
        CnnBDatos.Open()

        ' Both values are read from the form at call time. This is why Grabar calls this method
        ' before Iniciar clears the form.
        Dim CodigoUsuario As String = Code.Text
        ' A profile code with no leading digits becomes 0, and the template queries then look for
        ' COD_PERFIL 0.
        Dim CodigoPerfil As Integer = CInt(Val(TipoUsuario.Codigo))
        ' These DialogResult values act as per-table flags; Yes means "fill this table". bDtos is
        ' the flag for tblMenusVR.
        Dim bDtos, bPV, bCP, bFF, bGT, bED As Windows.Forms.DialogResult

        ' Because all six tables are emptied here, the presence checks below find no rows, and
        ' every flag ends up Yes.
        If bCambioPerfil = True Then

            CnnBDatos.Close()
            BDatos.ExecuteCommand("DELETE FROM tblMenusPV WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
            CnnBDatos.Close()
            BDatos.ExecuteCommand("DELETE FROM tblMenusFF WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
            CnnBDatos.Close()
            BDatos.ExecuteCommand("DELETE FROM tblMenusCP WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
            CnnBDatos.Close()
            BDatos.ExecuteCommand("DELETE FROM tblMenusGT WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
            CnnBDatos.Close()
            BDatos.ExecuteCommand("DELETE FROM tblMenusVR WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
            CnnBDatos.Close()
            BDatos.ExecuteCommand("DELETE FROM tblMenusED WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
            CnnBDatos.Close()
            bDtos = Windows.Forms.DialogResult.Yes
        Else
            ' Only the VR table asks the user before replacing existing rows.
            RdBDatos = BDatos.ExecuteReader("SELECT COD_USUARIO FROM tblMenusVR WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
            If RdBDatos.HasRows = True Then
                ' Answering No keeps the existing VR rows and skips the VR fill below.
                bDtos = MessageBox.Show("El usuario ya tiene un menú asignado en Liquidaciones, ¿Deseas generar uno nuevo?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If bDtos = Windows.Forms.DialogResult.Yes Then
                    CnnBDatos.Close()
                    BDatos.ExecuteCommand("DELETE FROM tblMenusVR WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
                End If
            Else
                bDtos = Windows.Forms.DialogResult.Yes
            End If
            RdBDatos.Close()

        End If

        ' The connection is reopened for the presence checks that follow.
        If CnnBDatos.State = ConnectionState.Closed Then CnnBDatos.Open()

        ' Yes only when the user has no PV rows; existing rows are kept as they are. The next four
        ' checks apply the same rule to FF, CP, GT and ED.
        RdBDatos = BDatos.ExecuteReader("SELECT COD_USUARIO FROM tblMenusPV WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
        If RdBDatos.HasRows = True Then
            bPV = Windows.Forms.DialogResult.No
        Else
            bPV = Windows.Forms.DialogResult.Yes
        End If
        RdBDatos.Close()

        RdBDatos = BDatos.ExecuteReader("SELECT COD_USUARIO FROM tblMenusFF WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
        If RdBDatos.HasRows = True Then
            bFF = Windows.Forms.DialogResult.No
        Else
            bFF = Windows.Forms.DialogResult.Yes
        End If
        RdBDatos.Close()

        RdBDatos = BDatos.ExecuteReader("SELECT COD_USUARIO FROM tblMenusCP WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
        If RdBDatos.HasRows = True Then
            bCP = Windows.Forms.DialogResult.No
        Else
            bCP = Windows.Forms.DialogResult.Yes
        End If
        RdBDatos.Close()

        RdBDatos = BDatos.ExecuteReader("SELECT COD_USUARIO FROM tblMenusGT WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
        If RdBDatos.HasRows = True Then
            bGT = Windows.Forms.DialogResult.No
        Else
            bGT = Windows.Forms.DialogResult.Yes
        End If
        RdBDatos.Close()

        RdBDatos = BDatos.ExecuteReader("SELECT COD_USUARIO FROM tblMenusED WHERE COD_USUARIO='" & TextoSQL(CodigoUsuario) & "';", CnnBDatos)
        If RdBDatos.HasRows = True Then
            bED = Windows.Forms.DialogResult.No
        Else
            bED = Windows.Forms.DialogResult.Yes
        End If
        RdBDatos.Close()

        CnnBDatos.Close()

        If bDtos = Windows.Forms.DialogResult.Yes Then

            If CnnBDatos.State = ConnectionState.Closed Then CnnBDatos.Open()
            ' Reads the VR template, module 40, for the profile in ORDEN_MENU order. Each template
            ' row is copied with the same order and option name. Example: template rows (1,'A')
            ' and (2,'B') for profile 3 become two tblMenusVR rows for this user with those
            ' values.
            Dim DSMenusVR As DataSet = BDatos.FillDataset("SELECT ORDEN_MENU,NOMBRE_OPCION " & _
                                                          "FROM tblPlantillaMenus " & _
                                                          "WHERE COD_PERFIL=" & CodigoPerfil & _
                                                          " AND MODULO_EDICION = 40 ORDER BY ORDEN_MENU;")

            For Each Row As DataRow In DSMenusVR.Tables(0).Rows
                CnnBDatos.Close()
                ' ORDEN_MENU is concatenated unquoted as a number, and NOMBRE_OPCION is quoted
                ' after passing through TextoSQL.
                BDatos.ExecuteCommand("INSERT INTO tblMenusVR (COD_USUARIO,ORDEN_MENU,NOMBRE_OPCION) VALUES (" & _
                                      "'" & TextoSQL(CodigoUsuario) & "'," & _
                                      Row("ORDEN_MENU") & ",'" + _
                                      TextoSQL(Row("NOMBRE_OPCION").ToString()) + "');", CnnBDatos)
            Next


        End If

        ' PV takes the module 10 template rows.
        If bPV = Windows.Forms.DialogResult.Yes Then

            If CnnBDatos.State = ConnectionState.Closed Then CnnBDatos.Open()
            Dim DSMenusPV As DataSet = BDatos.FillDataset("SELECT ORDEN_MENU,NOMBRE_OPCION " & _
                                                          "FROM tblPlantillaMenus " & _
                                                          "WHERE COD_PERFIL=" & CodigoPerfil & " AND MODULO_EDICION=10 ORDER BY ORDEN_MENU;")
            For Each Row As DataRow In DSMenusPV.Tables(0).Rows
                CnnBDatos.Close()
                BDatos.ExecuteCommand("INSERT INTO tblMenusPV (COD_USUARIO,ORDEN_MENU,NOMBRE_OPCION) VALUES (" & _
                                      "'" & TextoSQL(CodigoUsuario) & "'," & _
                                      Row("ORDEN_MENU") & ",'" + _
                                      TextoSQL(Row("NOMBRE_OPCION").ToString()) + "');", CnnBDatos)
            Next

        End If


        ' FF takes the module 11 template rows.
        If bFF = Windows.Forms.DialogResult.Yes Then

            If CnnBDatos.State = ConnectionState.Closed Then CnnBDatos.Open()
            Dim DSMenusFF As DataSet = BDatos.FillDataset("SELECT ORDEN_MENU,NOMBRE_OPCION " & _
                                                          "FROM tblPlantillaMenus " & _
                                                          "WHERE COD_PERFIL=" & CodigoPerfil & " AND MODULO_EDICION=11 ORDER BY ORDEN_MENU;")
            For Each Row As DataRow In DSMenusFF.Tables(0).Rows

                CnnBDatos.Close()
                BDatos.ExecuteCommand("INSERT INTO tblMenusFF (COD_USUARIO,ORDEN_MENU,NOMBRE_OPCION) VALUES (" & _
                                      "'" & TextoSQL(CodigoUsuario) & "'," & _
                                      Row("ORDEN_MENU") & ",'" + _
                                      TextoSQL(Row("NOMBRE_OPCION").ToString()) + "');", CnnBDatos)

            Next

        End If


        ' CP takes the module 20 template rows.
        If bCP = Windows.Forms.DialogResult.Yes Then

            If CnnBDatos.State = ConnectionState.Closed Then CnnBDatos.Open()
            Dim DSMenusCP As DataSet = BDatos.FillDataset("SELECT ORDEN_MENU,NOMBRE_OPCION " & _
                                                          "FROM tblPlantillaMenus " & _
                                                          "WHERE COD_PERFIL=" & CodigoPerfil & " AND MODULO_EDICION=20 ORDER BY ORDEN_MENU;")
            For Each Row As DataRow In DSMenusCP.Tables(0).Rows
                CnnBDatos.Close()
                BDatos.ExecuteCommand("INSERT INTO tblMenusCP (COD_USUARIO,ORDEN_MENU,NOMBRE_OPCION) VALUES (" & _
                                      "'" & TextoSQL(CodigoUsuario) & "'," & _
                                      Row("ORDEN_MENU") & ",'" + _
                                      TextoSQL(Row("NOMBRE_OPCION").ToString()) + "');", CnnBDatos)
            Next

        End If

        ' GT takes the module 30 template rows.
        If bGT = Windows.Forms.DialogResult.Yes Then

            If CnnBDatos.State = ConnectionState.Closed Then CnnBDatos.Open()
            Dim DSMenusGT As DataSet = BDatos.FillDataset("SELECT ORDEN_MENU,NOMBRE_OPCION " & _
                                                          "FROM tblPlantillaMenus " & _
                                                          "WHERE COD_PERFIL=" & CodigoPerfil & " AND MODULO_EDICION=30 ORDER BY ORDEN_MENU;")
            For Each Row As DataRow In DSMenusGT.Tables(0).Rows
                CnnBDatos.Close()
                BDatos.ExecuteCommand("INSERT INTO tblMenusGT (COD_USUARIO,ORDEN_MENU,NOMBRE_OPCION) VALUES (" & _
                                      "'" & TextoSQL(CodigoUsuario) & "'," & _
                                      Row("ORDEN_MENU") & ",'" + _
                                      TextoSQL(Row("NOMBRE_OPCION").ToString()) + "');", CnnBDatos)
            Next

        End If

        ' ED takes the module 50 template rows.
        If bED = Windows.Forms.DialogResult.Yes Then

            If CnnBDatos.State = ConnectionState.Closed Then CnnBDatos.Open()
            Dim DSMenusED As DataSet = BDatos.FillDataset("SELECT ORDEN_MENU,NOMBRE_OPCION " & _
                                                          "FROM tblPlantillaMenus " & _
                                                          "WHERE COD_PERFIL=" & CodigoPerfil & " AND MODULO_EDICION=50 ORDER BY ORDEN_MENU;")
            For Each Row As DataRow In DSMenusED.Tables(0).Rows
                CnnBDatos.Close()
                BDatos.ExecuteCommand("INSERT INTO tblMenusED (COD_USUARIO,ORDEN_MENU,NOMBRE_OPCION) VALUES (" & _
                                      "'" & TextoSQL(CodigoUsuario) & "'," & _
                                      Row("ORDEN_MENU") & ",'" + _
                                      TextoSQL(Row("NOMBRE_OPCION").ToString()) + "');", CnnBDatos)
            Next

        End If

        ' Closes the connection and drops the reference once every table has been handled.
        CnnBDatos.Close()
        CnnBDatos = Nothing

    End Sub

    ''' <summary>
    ''' Marks the user deleted by setting ESTATUS to 9 instead of removing the row, so the menu
    ''' tables are left as they are. A user already at 9 gets the MSG04 notice; otherwise the MSG03
    ''' question must be answered Yes. An unknown code does nothing. The form is cleared in every
    ''' case.
    ''' </summary>
    Private Sub Delete()

        Dim RsBDatos As Data.Common.DbDataReader
        Dim CnnBDatos As Data.Common.DbConnection
        Dim BDatos As New Pacific.DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)

        CnnBDatos = BDatos.CreateDBConnection
        CnnBDatos.Open()

        RsBDatos = BDatos.ExecuteReader("SELECT COD_USU,ESTATUS FROM tblUsuarios WHERE COD_USU='" & TextoSQL(Me.Code.Text) & "';", CnnBDatos)

        If RsBDatos.HasRows = True Then
            RsBDatos.Read()

            ' 9 is the deleted status written by the UPDATE below.
            If RsBDatos("Estatus") = 9 Then
                MessageBox.Show(Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG04", Application.StartupPath), "Usuario", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ElseIf MessageBox.Show(Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG03", Application.StartupPath), "Borrar", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                BDatos.ExecuteCommand("UPDATE tblUsuarios SET ESTATUS=9 WHERE COD_USU='" & TextoSQL(Code.Text) & "';")
            End If


        End If

        RsBDatos.Close()
        If CnnBDatos.State = ConnectionState.Open Then CnnBDatos.Close()

        Iniciar()

    End Sub

    ''' <summary>
    ''' Enter in Code loads the user right away instead of waiting for Leave.
    ''' </summary>
    Private Sub Code_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Code.KeyPress

        If e.KeyChar = Convert.ToChar(Keys.Enter) Then VerDatos(Code.Text)

    End Sub

End Class

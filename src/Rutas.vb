' Maintains route records in tblRutas from a form: typing or searching a route code loads its row,
' saving inserts or updates it, and deleting asks for confirmation first. Each database method
' builds its own DataBase helper from the startup path and the current company, opens a
' connection, and closes it at the end. Before writing, ValidaFolios checks the prefix and the
' folio lengths and that no other route already uses the prefix. Each folio is stored as a
' one-digit document kind, then the prefix, then the seven-digit number, and loading strips those
' three leading characters off again. Function keys reuse the toolbar handler, and saving or
' deleting ends by resetting the form through Iniciar.
Imports System.Data.Common
Imports Pacific
Public Class Rutas

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf Rutas_Load
    End Sub

    ''' <summary>
    ''' Doubles every single quote so a value stays inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; every query in this form passes user text through it.
    ''' </summary>
    Private Shared Function SqlTexto(ByVal valor As String) As String
        Return Replace(valor, "'", "''")
    End Function

    ''' <summary>
    ''' Clears the form for a new route; each folio starts at 0000001, which already meets the
    ''' seven-digit rule in ValidaFolios, while the empty prefix does not.
    ''' </summary>
    Private Sub Iniciar()

        Code.Clear()
        Description.Clear()
        PorCar.CtlText = 0
        Prefijo.Text = ""
        PrefijoVentas.Text = ""
        PrefijoPedidos.Text = ""
        PrefijoPagos.Text = ""
        PrefijoDevoluciones.Text = ""
        PrefijoIntercambios.Text = ""
        Ventas.Text = "0000001"
        Pedidos.Text = "0000001"
        Pagos.Text = "0000001"
        Devoluciones.Text = "0000001"
        Intercambios.Text = "0000001"
        Code.Focus()

    End Sub

    ''' <summary>
    ''' Dispatches on the item's Name, so Rutas_KeyDown can reach the same actions by passing event
    ''' args built from the toolbar items.
    ''' </summary>
    Private Sub FunctionsBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked

        Dim toolStripItem As ToolStripItem = e.ClickedItem
        Dim valor As String
        Dim Buscar As Pacific.SearchRutas

        Select Case toolStripItem.Name

            Case Is = "FunctionNew"
                Iniciar()

            Case Is = "FunctionDelete"

                ' Delete and Update need a route code, because both look the route up by it.
                If Me.Code.Text.Length = 0 Then Exit Sub
                Delete()

            Case Is = "FunctionSearch"

                ' The value read from PrincipalField after Show is loaded through VerDatos; if it
                ' matches no row, the fields keep their current contents.
                Buscar = New Pacific.SearchRutas(Application.StartupPath, VentaRuta.MainVentaRuta.Company.Id, VentaRuta.MainVentaRuta.Company.CompaniesDBConnection)
                Buscar.Show()
                valor = Buscar.PrincipalField
                VerDatos(valor)

            Case Is = "FunctionUpdate"

                If Me.Code.Text.Length > 0 Then
                    Grabar()
                End If

            Case Is = "FunctionHelp"
                VerAyuda()

            Case Is = "FunctionEscape"
                Me.Close()

        End Select

    End Sub

    Private Sub VerAyuda()
        Dim File As String
        File = Application.StartupPath & "\Ayuda\PS_VRLManual.pdf"
        Process.Start(File)
    End Sub

    Private Sub Rutas_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Each argument wraps the toolbar item whose Name the dispatcher matches, so a key and a
        ' button run the same branch.
        Dim FHelp As New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.FunctionHelp)
        Dim FNew As New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.FunctionNew)
        Dim FDelete As New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.FunctionDelete)
        Dim FSearch As New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.FunctionSearch)
        Dim FSave As New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.FunctionUpdate)
        Dim FEscape As New System.Windows.Forms.ToolStripItemClickedEventArgs(Me.FunctionEscape)

        Select Case e.KeyCode

            Case Is = Keys.F2
                FunctionsBar_ItemClicked(FunctionsBar, FNew)


            Case Is = Keys.F3
                FunctionsBar_ItemClicked(FunctionsBar, FDelete)

            Case Is = Keys.F6
                FunctionsBar_ItemClicked(FunctionsBar, FSearch)

            Case Is = Keys.F10
                ' F10 saves and then runs New; Grabar already calls Iniciar when it writes, but if
                ' validation stops the save, this second call still clears the form.
                FunctionsBar_ItemClicked(FunctionsBar, FSave)
                FunctionsBar_ItemClicked(FunctionsBar, FNew)


            Case Is = Keys.F1
                FunctionsBar_ItemClicked(FunctionsBar, FHelp)

            Case Is = Keys.Escape
                FunctionsBar_ItemClicked(FunctionsBar, FEscape)

        End Select

    End Sub

    Private Sub Rutas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(39) is the single quote; blocking it here keeps it out of the text that is joined
        ' into SQL strings.
        If e.KeyChar = Chr(39) Then
            Beep()
            e.Handled = True
        ElseIf e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Turns Enter into a Tab so Enter moves to the next field.
            SendKeys.Send("{Tab}")
            e.Handled = True
        End If

    End Sub

    Private Sub Rutas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Loads one route by code into the form; with no matching row nothing is changed.
    ''' </summary>
    Private Sub VerDatos(ByVal Codigo As String)

        Dim oDBEditor As DataBase
        Dim dbReader As DbDataReader
        Dim cnn As DbConnection

        oDBEditor = New DataBase(Application.StartupPath, _
                          VentaRuta.MainVentaRuta.Company.Id, _
                          VentaRuta.MainVentaRuta.Company.CompaniesDBConnection)

        cnn = oDBEditor.CreateDBConnection
        cnn.Open()

        dbReader = oDBEditor.ExecuteReader("SELECT COD_RUTA, DES_RUTA, POR_CAR, " & _
                    "PREFIJO, FOL_VTA, FOL_PED, FOL_PAG, FOL_DEV, FOL_CAM FROM tblRutas " & _
                    "WHERE COD_RUTA='" & SqlTexto(Codigo) & "';", cnn)

        If dbReader.HasRows Then

            dbReader.Read()
            Me.Code.Text = dbReader.Item("COD_RUTA")
            Me.Description.Text = dbReader.Item("DES_RUTA")
            Me.PorCar.CtlText = dbReader.Item("POR_CAR")
            Me.Prefijo.Text = "" & dbReader.Item("PREFIJO")
            ' Stored folios are one kind digit, two prefix characters and the number, so
            ' Substring(3) keeps only the number, e.g. 1AB0000001 gives 0000001. A stored value
            ' must have at least three characters. Empty columns leave the field as it was.
            If dbReader.Item("FOL_VTA").ToString.Length > 0 Then Me.Ventas.Text = "" & dbReader.Item("FOL_VTA").ToString.Substring(3)
            If dbReader.Item("FOL_PED").ToString.Length > 0 Then Me.Pedidos.Text = "" & dbReader.Item("FOL_PED").ToString.Substring(3)
            If dbReader.Item("FOL_PAG").ToString.Length > 0 Then Me.Pagos.Text = "" & dbReader.Item("FOL_PAG").ToString.Substring(3)
            If dbReader.Item("FOL_DEV").ToString.Length > 0 Then Me.Devoluciones.Text = "" & dbReader.Item("FOL_DEV").ToString.Substring(3)
            If dbReader.Item("FOL_CAM").ToString.Length > 0 Then Me.Intercambios.Text = "" & dbReader.Item("FOL_CAM").ToString.Substring(3)

        End If

        dbReader.Close()
        cnn.Close()

    End Sub

    Private Sub Code_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Code.KeyPress

        Dim TeclaPresionada As Integer
        TeclaPresionada = Asc(e.KeyChar)
        ' Enter in the code box loads the route at once; leaving the box with a code also loads
        ' it.
        If TeclaPresionada = Keys.Enter Then VerDatos(Me.Code.Text)

    End Sub

    Private Sub Code_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Code.Leave
        If Me.Code.Text.Length > 0 Then VerDatos(Me.Code.Text)
    End Sub

    ''' <summary>
    ''' Saves the route: a non-empty message from ValidaFolios stops the save, an existing code is
    ''' updated only after the user confirms, and a new code is inserted without asking.
    ''' </summary>
    Private Sub Grabar()

        Dim Mensaje As String = ValidaFolios()

        If Mensaje.Length > 0 Then
            MessageBox.Show(Mensaje, "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim oDBEditor As DataBase
        Dim dbReader As DbDataReader
        Dim Cnn As DbConnection

        oDBEditor = New DataBase(Application.StartupPath, _
                          VentaRuta.MainVentaRuta.Company.Id, _
                          VentaRuta.MainVentaRuta.Company.CompaniesDBConnection)

        Cnn = Nothing
        Cnn = oDBEditor.CreateDBConnection
        ' One connection serves the existence check; the insert or update goes through
        ' ExecuteCommand after the reader is closed.
        Cnn.Open()

        dbReader = oDBEditor.ExecuteReader("SELECT COD_RUTA FROM tblRutas " & _
                        "WHERE COD_RUTA='" & SqlTexto(Me.Code.Text) & "';", Cnn)

        If dbReader.HasRows Then

            dbReader.Read()

            ' The confirmation text comes from the MENSAJE section, key MSG01, of the ini file
            ' under the startup path.
            If MessageBox.Show(FunctionStatic.ReadIni("MENSAJE", "MSG01", Application.StartupPath), "Información", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.Dialogresult.Yes Then

                dbReader.Close()

                ' Rebuilds every folio as kind digit + prefix + number: 1 sales, 2 orders, 3
                ' payments, 4 returns, 5 exchanges. For example, prefix AB and sales 0000001 give
                ' 1AB0000001. Val turns the charge field into a number, so text that is not
                ' numeric is written as 0.
                oDBEditor.ExecuteCommand("UPDATE tblRutas SET COD_RUTA='" & SqlTexto(Me.Code.Text) & "',DES_RUTA='" & SqlTexto(Me.Description.Text) & "'," & _
                "POR_CAR=" & Val(PorCar.CtlText) & ", FOL_PED='2" & SqlTexto(Prefijo.Text) & SqlTexto(Pedidos.Text) & "', FOL_VTA='1" & SqlTexto(Prefijo.Text) & SqlTexto(Ventas.Text) & "', " & _
                "FOL_DEV='4" & SqlTexto(Prefijo.Text) & SqlTexto(Devoluciones.Text) & "', FOL_CAM='5" & SqlTexto(Prefijo.Text) & SqlTexto(Intercambios.Text) & "', " & _
                "FOL_PAG='3" & SqlTexto(Prefijo.Text) & SqlTexto(Pagos.Text) & "', PREFIJO='" & SqlTexto(Prefijo.Text) & "' WHERE COD_RUTA='" & SqlTexto(Me.Code.Text) & "';")

            End If

        Else

            dbReader.Close()
            ' Uses the same folio layout and kind digits as the update so VerDatos can read either
            ' one back.
            oDBEditor.ExecuteCommand("INSERT INTO tblRutas (COD_RUTA,DES_RUTA,POR_CAR, FOL_PED, FOL_VTA, FOL_DEV, FOL_CAM, FOL_PAG, PREFIJO) " & _
            "VALUES ('" & SqlTexto(Me.Code.Text) & "','" & SqlTexto(Me.Description.Text) & "'," & Val(Me.PorCar.CtlText) & ", '2" & SqlTexto(Prefijo.Text) & SqlTexto(Pedidos.Text) & "', '1" & SqlTexto(Prefijo.Text) & SqlTexto(Ventas.Text) & "', " & _
            "'4" & SqlTexto(Prefijo.Text) & SqlTexto(Devoluciones.Text) & "', '5" & SqlTexto(Prefijo.Text) & SqlTexto(Intercambios.Text) & "', '3" & SqlTexto(Prefijo.Text) & SqlTexto(Pagos.Text) & "','" & SqlTexto(Prefijo.Text) & "');")

        End If
        dbReader.Close()
        Cnn.Close()
        ' The form is reset even when the user declines the update, so unsaved edits are lost.
        Iniciar()

    End Sub

    ''' <summary>
    ''' Deletes the route in Code after a Yes on a dialog whose text and title come from MSG02 and
    ''' MSG07 in the ini file, then clears the form whatever the outcome.
    ''' </summary>
    Private Sub Delete()

        Dim oDBEditor As DataBase
        Dim dbReader As DbDataReader
        Dim Cnn As DbConnection

        oDBEditor = New DataBase(Application.StartupPath, _
                          VentaRuta.MainVentaRuta.Company.Id, _
                          VentaRuta.MainVentaRuta.Company.CompaniesDBConnection)

        Cnn = oDBEditor.CreateDBConnection
        Cnn.Open()

        dbReader = oDBEditor.ExecuteReader("SELECT COD_RUTA FROM tblRutas " & _
                      "WHERE COD_RUTA='" & SqlTexto(Me.Code.Text) & "';", Cnn)

        If dbReader.HasRows Then

            dbReader.Read()

            If MessageBox.Show(FunctionStatic.ReadIni("MENSAJE", "MSG02", Application.StartupPath), FunctionStatic.ReadIni("MENSAJE", "MSG07", Application.StartupPath), _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.Dialogresult.Yes Then

                dbReader.Close()
                oDBEditor.ExecuteCommand("DELETE FROM tblRutas WHERE COD_RUTA='" & SqlTexto(Me.Code.Text) & "';")

            End If

        Else

            dbReader.Close()
            Cnn.Close()

        End If
        dbReader.Close()
        Cnn.Close()

        Iniciar()

    End Sub

    ''' <summary>
    ''' Returns an empty string when the route may be saved, otherwise the first problem found:
    ''' prefix too short, a folio under seven digits, or another route's prefix conflict.
    ''' </summary>
    Private Function ValidaFolios() As String

        Dim oDBEditor As DataBase
        Dim dbReader As DbDataReader
        Dim Cnn As DbConnection
        Dim msg As String = ""
        oDBEditor = New DataBase(Application.StartupPath, _
                          VentaRuta.MainVentaRuta.Company.Id, _
                          VentaRuta.MainVentaRuta.Company.CompaniesDBConnection)

        Cnn = oDBEditor.CreateDBConnection
        Cnn.Open()

        ' Only a minimum length is checked here; a prefix of two characters is what VerDatos
        ' expects when it strips three leading characters.
        If Prefijo.Text.Length < 2 Then
            msg = "El prefijo debe ser de 2 dígitos"
        ElseIf Ventas.Text.Length < 7 Or Pedidos.Text.Length < 7 Or Pagos.Text.Length < 7 _
            Or Devoluciones.Text.Length < 7 Or Intercambios.Text.Length < 7 Then
            msg = "Los folios para la ruta deben ser de 7 dígitos"
        End If

        ' The database is queried only after the length checks pass.
        If msg.Length = 0 Then

            ' Excludes the route's own code so re-saving a route with its unchanged prefix does
            ' not count as a clash.
            dbReader = oDBEditor.ExecuteReader("SELECT DES_RUTA FROM tblRutas " & _
                                            "WHERE COD_RUTA<>'" & SqlTexto(Me.Code.Text) & "' AND PREFIJO='" & SqlTexto(Me.Prefijo.Text) & "';", Cnn)
            If dbReader.HasRows Then
                dbReader.Read()
                ' Names the first other route found holding the prefix, e.g. "Centro ya tiene
                ' asignado el prefijo AB".
                msg = dbReader.GetString(0) & " ya tiene asignado el prefijo " & Me.Prefijo.Text
            End If
        End If

        Cnn.Close()
        Return msg

    End Function

    Private Sub Ventas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Ventas.KeyPress
        ' Any key that FunctionStatic.NumericInt rejects is swallowed, so this folio box only
        ' takes the characters it allows; the four handlers below do the same.
        If Not FunctionStatic.NumericInt(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub Pedidos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Pedidos.KeyPress
        If Not FunctionStatic.NumericInt(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub Pagos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Pagos.KeyPress
        If Not FunctionStatic.NumericInt(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub Devoluciones_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Devoluciones.KeyPress
        If Not FunctionStatic.NumericInt(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub Intercambios_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Intercambios.KeyPress
        If Not FunctionStatic.NumericInt(e.KeyChar) Then e.Handled = True
    End Sub

    Private Sub Prefijo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Prefijo.KeyPress
        ' The prefix box keeps only characters that FunctionStatic.OnlyText accepts.
        If Not FunctionStatic.OnlyText(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Copies the prefix into the five fields shown next to each folio, so the user sees the full
    ''' folio that Grabar will store.
    ''' </summary>
    Private Sub Prefijo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Prefijo.TextChanged
        Me.PrefijoVentas.Text = Me.Prefijo.Text
        Me.PrefijoPedidos.Text = Me.Prefijo.Text
        Me.PrefijoPagos.Text = Me.Prefijo.Text
        Me.PrefijoDevoluciones.Text = Me.Prefijo.Text
        Me.PrefijoIntercambios.Text = Me.Prefijo.Text
    End Sub
End Class

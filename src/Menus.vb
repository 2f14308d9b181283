' Lets an administrator edit the per-user menu permissions stored in tblMenusVR for the current
' company. On load, FillControls fills the Usuarios list, and each selection runs LeeMenu to build
' a two-level tree: top-level rows have TIPO_MENU 0, and their children are the rows whose
' TIPO_MENU equals the parent's COD_MENU. Checking a node writes ENABLE_MENU and VISIBLE_MENU
' back. When the edited user is the logged-in one, the matching item on MainMenu's strip changes
' at once. The function bar, F1, F3 and Escape delete the user's menu rows, open the help PDF or
' close the form.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.Common
Imports Pacific
Public Class Menus

    Private Sub FillControls()
        Dim db As DataBase
        Dim conn As DbConnection
        Dim dr As DbDataReader
        db = New DataBase(Application.StartupPath, MainVentaRuta.Company.Id, MainVentaRuta.Company.CompaniesDBConnection)
        conn = db.CreateDBConnection()
        conn.Open()
        Usuarios.Items.Clear()
        ' Users coded DEPURADO are left out, and the list is sorted by name. Each entry is built
        ' from the name and then the code.
        dr = db.ExecuteReader("SELECT COD_USU,NOM_USU FROM tblUsuarios WHERE (COD_USU<>'DEPURADO') ORDER BY NOM_USU", conn)
        While dr.Read()
            Usuarios.Items.Add(New ItemData(dr.GetString(1), dr.GetString(0)))
        End While
        dr.Close()
        conn.Close()

        ' After Clear the index is -1, so setting 0 raises SelectedIndexChanged and loads the
        ' first user's tree at once. With no users nothing is selected and LeeMenu does not run.
        If Usuarios.Items.Count > 0 Then
            Usuarios.SelectedIndex = 0
        End If
    End Sub
    Private Sub Menus_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillControls()
    End Sub
    Private Sub Usuarios_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Usuarios.SelectedIndexChanged
        ' The wait cursor covers only the synchronous reload in LeeMenu.
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting
        Call LeeMenu()
        Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub LeeMenu()
        Dim db As DataBase
        Dim conn As DbConnection
        Dim dr As DbDataReader
        Dim NewNode As TreeNode = Nothing
        Dim Grupo As String = ""
        Dim Subgrupo As String = ""
        Dim itemData As ItemData
        Dim TipoM As Short = 0
        Dim COMAND As String = ""
        Me.Menues.Nodes.Clear()
        ' Needs a selected user. Items(-1) would throw, so this must only run after FillControls
        ' has selected an entry.
        itemData = CType(Usuarios.Items(Usuarios.SelectedIndex), ItemData)

        db = New DataBase(Application.StartupPath, MainVentaRuta.Company.ConnectionString, MainVentaRuta.Company.CompaniesDBConnection)
        conn = db.CreateDBConnectionDelfin(Application.StartupPath, MainVentaRuta.Company.CompaniesDBConnection)
        conn.Open()

        ' The user code has its quotes doubled before it goes into the SQL text. Rows come in
        ' COD_MENU order, which fixes the order of the top-level nodes.
        dr = db.ExecuteReader("SELECT NAME_MENU, COD_MENU, CAPTION_MENU, ENABLE_MENU FROM tblMenusVR WHERE COD_USU='" & Replace(itemData.CodeItem, "'", "''") & "' AND NUM_EMPRESA=" & MainVentaRuta.Company.Id & " AND TIPO_MENU= 0 ORDER BY COD_MENU", conn)
        While dr.Read()
            Grupo = dr("NAME_MENU").ToString()
            TipoM = Convert.ToInt16(dr("COD_MENU"))
            ' NAME_MENU is the node key. The lookups below and the Name read in Menues_AfterCheck
            ' both rely on that key.
            Menues.Nodes.Add(Grupo, dr("CAPTION_MENU").ToString())
            ' Setting Checked in code raises AfterCheck with Action Unknown. Menues_AfterCheck
            ' ignores that action, so loading never writes back to the table.
            Menues.Nodes(Grupo).Checked = Convert.ToBoolean(dr("ENABLE_MENU"))
            ' Children are matched by parent code. For example, a top-level row with COD_MENU 3
            ' gets every row of this user and company with TIPO_MENU 3. The inner reader runs on
            ' the same connection while the outer reader is still open.
            COMAND = "SELECT NAME_MENU, CAPTION_MENU, ENABLE_MENU FROM tblMenusVR WHERE TIPO_MENU=" & TipoM & " AND COD_USU='" & Replace(itemData.CodeItem, "'", "''") & "' AND NUM_EMPRESA=" & MainVentaRuta.Company.Id & ";"
            Dim dr1 As DbDataReader = db.ExecuteReader(COMAND, conn)
            While dr1.Read()
                Subgrupo = dr1("NAME_MENU").ToString()
                NewNode = Menues.Nodes(Grupo)
                NewNode.Nodes.Add(Subgrupo, dr1("CAPTION_MENU").ToString())
                NewNode.Nodes(Subgrupo).Checked = Convert.ToBoolean(dr1("ENABLE_MENU"))
            End While
            dr1.Close()
        End While
        dr.Close()
        conn.Close()
    End Sub

    Private Sub Menues_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Menues.AfterCheck
        Dim itemData As ItemData
        Dim Node As String = ""
        Dim NodeChecked As Boolean = False
        ' Only checks made by the user are saved. Programmatic changes during LeeMenu arrive as
        ' Unknown and are skipped.
        If e.Action <> TreeViewAction.Unknown Then
            itemData = CType(Usuarios.Items(Usuarios.SelectedIndex), ItemData)
            Node = e.Node.Name
            NodeChecked = e.Node.Checked

            Dim db As New DataBase(Application.StartupPath, MainVentaRuta.Company.ConnectionString, MainVentaRuta.Company.CompaniesDBConnection)
            Dim conn As DbConnection = db.CreateDBConnectionDelfin(Application.StartupPath, MainVentaRuta.Company.CompaniesDBConnection)
            conn.Open()
            ' The updates go through a second connection so the reader open on conn is left alone.
            Dim Conn2 As DbConnection = db.CreateDBConnectionDelfin(Application.StartupPath, MainVentaRuta.Company.CompaniesDBConnection)
            Dim dr As DbDataReader = db.ExecuteReader("SELECT NAME_MENU,COD_MENU FROM tblMenusVR WHERE NAME_MENU='" & Replace(Node, "'", "''") & "' AND COD_USU='" & Replace(itemData.CodeItem, "'", "''") & "' AND NUM_EMPRESA=" & MainVentaRuta.Company.Id & ";", conn)
            ' If no row matches the node's name for this user and company, nothing is written.
            If dr.HasRows Then
                dr.Read()
                ' With Ocultar clear, ENABLE_MENU follows the check (-1 for checked, 0 for
                ' unchecked) and the item is made visible. With Ocultar set, the item is disabled
                ' and hidden whatever the check state.
                If Not Ocultar.Checked Then
                    db.ExecuteCommand("UPDATE tblMenusVR SET ENABLE_MENU=" & IIf(NodeChecked, -1, 0) & " ,VISIBLE_MENU=-1 WHERE NAME_MENU='" & Replace(Node, "'", "''") & "' AND COD_USU='" & Replace(itemData.CodeItem, "'", "''") & "' AND NUM_EMPRESA=" & MainVentaRuta.Company.Id & ";", Conn2)
                    ' The menu strip changes live only when the user being edited is the logged-in
                    ' user. Other users only get database changes.
                    If itemData.CodeItem = MainVentaRuta.CodUser Then
                        ' Codes 52 to 54 are skipped here. For example, 51 and 55 update the
                        ' strip, but 53 does not.
                        If (dr("COD_MENU") < 52) Or (dr("COD_MENU") > 54) Then
                            ' The search covers top-level items by name and then one level of
                            ' their drop-down items.
                            For Each Tool As ToolStripMenuItem In MainMenu.MenuStrip1.Items
                                If Node = Tool.Name Then
                                    MainMenu.MenuStrip1.Items.Item(Node).Enabled = NodeChecked
                                    MainMenu.MenuStrip1.Items.Item(Node).Visible = True
                                    Exit For
                                Else
                                    If Tool.DropDownItems.Count > 0 Then
                                        Dim x1 As Short = 0
                                        For x1 = 0 To Tool.DropDownItems.Count - 1
                                            If Tool.DropDownItems(x1).Name = Node Then
                                                Tool.DropDownItems(x1).Enabled = NodeChecked
                                                Tool.DropDownItems(x1).Visible = True
                                                ' This leaves only the inner loop, so the outer loop
                                                ' goes on scanning the remaining top-level items.
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    End If
                Else
                    db.ExecuteCommand("UPDATE tblMenusVR SET ENABLE_MENU=0,VISIBLE_MENU=0 WHERE NAME_MENU='" & Replace(Node, "'", "''") & "' AND COD_USU='" & Replace(itemData.CodeItem, "'", "''") & "' AND NUM_EMPRESA=" & MainVentaRuta.Company.Id & ";", Conn2)
                    If itemData.CodeItem = MainVentaRuta.CodUser Then
                        ' In the hiding branch only code 53 is skipped. Codes 52 and 54 are hidden
                        ' here even though the enabling branch leaves them alone.
                        If (dr("COD_MENU") <= 52) Or (dr("COD_MENU") >= 54) Then
                            For Each Tool As ToolStripMenuItem In MainMenu.MenuStrip1.Items
                                If Node = Tool.Name Then
                                    MainMenu.MenuStrip1.Items.Item(Node).Enabled = False
                                    MainMenu.MenuStrip1.Items.Item(Node).Visible = False
                                    Exit For
                                Else
                                    If Tool.DropDownItems.Count > 0 Then
                                        Dim x1 As Short = 0
                                        For x1 = 0 To Tool.DropDownItems.Count - 1
                                            If Tool.DropDownItems(x1).Name = Node Then
                                                Tool.DropDownItems(x1).Enabled = False
                                                Tool.DropDownItems(x1).Visible = False
                                                Exit For
                                            End If
                                        Next
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If

            End If

            conn.Close()
        End If
    End Sub

    Private Sub FunctionsBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim item As ToolStripItem
        Dim db As DataBase
        Dim conn As DbConnection
        Dim itemData As ItemData

        item = e.ClickedItem
        Select Case item.Name
            Case "FunctionDelete"
                ' No is the default button, so pressing Enter does not delete.
                If MessageBox.Show("¿Deseas borrar el menú al usuario?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
                itemData = CType(Usuarios.Items(Usuarios.SelectedIndex), ItemData)
                ' The SIST user's menu can never be deleted from here.
                If itemData.CodeItem = "SIST" Then
                    MessageBox.Show("Menú no se puede borrar", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If


                db = New DataBase(Application.StartupPath, MainVentaRuta.Company.ConnectionString, MainVentaRuta.Company.CompaniesDBConnection)
                conn = db.CreateDBConnectionDelfin(Application.StartupPath, MainVentaRuta.Company.CompaniesDBConnection)

                ' Only the user's rows in the current company are removed. The reload then shows an
                ' empty tree for it.
                Call db.ExecuteCommand("DELETE FROM tblMenusVR WHERE COD_USU='" & Replace(itemData.CodeItem, "'", "''") & "' AND NUM_EMPRESA=" & MainVentaRuta.Company.Id & ";", conn)
                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.AppStarting
                ' Reloading keeps the tree in step with the table after the delete.
                Call LeeMenu()
                Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Case "FunctionHelp"
                Call VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select
    End Sub
    Private Sub VerAyuda()
        ' The manual is expected in an Ayuda folder under the application's startup directory.
        ' Process.Start opens it with the program associated with PDF files.
        Dim file As String = Application.StartupPath & "\Ayuda\PS_VRLManual.pdf"
        Process.Start(file)
    End Sub
    Private Sub Menus_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing while closing releases the form, so a new instance is needed to show it again.
        Me.Dispose()
    End Sub
    Private Sub Menus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If Me.Enabled Then
            ' Each key builds the same click arguments the toolbar would send, so F3, F1 and
            ' Escape share the button logic. That includes the delete confirmation.
            Dim Esc As New ToolStripItemClickedEventArgs(FunctionEscape)
            Dim Ayuda As New ToolStripItemClickedEventArgs(FunctionHelp)
            Dim Borrar As New ToolStripItemClickedEventArgs(FunctionDelete)
            Select Case e.KeyCode
                Case Keys.F3
                    Call FunctionsBar_ItemClicked(FunctionsBar, Borrar)
                Case Keys.F1
                    Call FunctionsBar_ItemClicked(FunctionsBar, Ayuda)
                Case Keys.Escape
                    Call FunctionsBar_ItemClicked(FunctionsBar, Esc)
            End Select
        End If

    End Sub
End Class

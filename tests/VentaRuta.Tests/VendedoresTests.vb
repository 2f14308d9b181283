''' <summary>Vendedores, Usuarios and Menús.</summary>
Public Class VendedoresTests

    ''' <summary>
    ''' Replaces the seller with one named "VENDEDOR code"; values are positional and status, 1
    ''' unless given, is the tenth column.
    ''' </summary>
    Private Shared Sub Seller(ByVal code As String, Optional ByVal estatus As Integer = 1)
        Sql("DELETE FROM tblVendedores WHERE COD_VEN=@p0", code)
        Sql("INSERT INTO tblVendedores VALUES (@p0,@p1,'','','','',1,0,'',@p2,'')", code, "VENDEDOR " & code, estatus)
    End Sub

    ''' <summary>
    ''' The text of a message key from the INI's MENSAJE section, as the program shows it.
    ''' </summary>
    Private Shared Function Msg(ByVal key As String) As String
        Return Ini("MENSAJE", key)
    End Function

    <Test>
    Public Sub SellerIsInsertedLoadedUpdatedAndSearched()
        ' Clears and recreates the trucks, route and seller type that the form's selectors must
        ' find.
        Sql("DELETE FROM tblVendedores WHERE COD_VEN IN ('V1','V9')")
        Sql("DELETE FROM tblCamiones WHERE NUM_CAM IN ('C1','C2')")
        Sql("INSERT INTO tblCamiones (NUM_CAM,DES_CAM) VALUES ('C1','CAMION UNO'),('C2','CAMION DOS')")
        Sql("DELETE FROM tblRutas WHERE COD_RUTA='R1'")
        Sql("INSERT INTO tblRutas (COD_RUTA,DES_RUTA) VALUES ('R1','RUTA UNO')")
        Sql("DELETE FROM tblTipoVendedor WHERE COD_TIP=71")
        Sql("INSERT INTO tblTipoVendedor VALUES (71,'TIPO 71')")
        Dim menu As MainMenu = Login()
        ' After the body, Drive answers Yes to the first dialog and the seller search with Pick,
        ' and returns what was shown.
        Dim shown As String() = Drive(Of Vendedores)(menu.mnuConVen,
            Sub(f)
                f.Code.Text = "V1" : f.Nombre.Text = "JUAN" : f.Direccion.Text = "CALLE 1" : f.Telefono.Text = "555"
                f.Vehiculos.Codigo = "C1" : f.Rutas.Codigo = "R1" : f.Tipos.Codigo = "71" : f.Comision.CtlText = "5"
                ' F10 on a new code saves without asking; the empty code shows the form was reset
                ' after saving.
                Key(f, Keys.F10)
                Assert.AreEqual("", f.Code.Text)
                ' CONCAT_WS skips NULLs, so the trailing "|" proves PASS_VEN is saved as an empty
                ' string; "5" is stored as 5.00 and COD_STS as 1.
                Assert.AreEqual("JUAN|CALLE 1|555|C1|R1|71|5.00|1|", Sql("SELECT CONCAT_WS('|',NOM_VEN,DIR_VEN,TEL_VEN,NUM_CAM,COD_RUTA,COD_TIP,COM_VEN,COD_STS,PASS_VEN) FROM tblVendedores WHERE COD_VEN='V1'"))
                f.Code.Text = "V1"
                ' Enter on the code loads the saved seller, with the truck's description looked
                ' up; status 1 shows as ACTIVO.
                Key(f.Code, Keys.Enter)
                Assert.AreEqual({"JUAN", "C1", "CAMION UNO", "R1", "71", "ACTIVO"}, {f.Nombre.Text, f.Vehiculos.Codigo, f.Vehiculos.Descripcion, f.Rutas.Codigo, f.Tipos.Codigo, f.Estatus.Text})
                Assert.AreEqual(5, Val(f.Comision.CtlText))
                f.Nombre.Text = "JUAN PEREZ" : f.Vehiculos.Codigo = "C2"
                ' Saving an existing code asks MSG01 first, answered Yes.
                Key(f, Keys.F10)
                Assert.AreEqual("JUAN PEREZ|C2", Sql("SELECT CONCAT(NOM_VEN,'|',NUM_CAM) FROM tblVendedores WHERE COD_VEN='V1'"))
                ' F6 opens the seller search, answered by Pick with the updated name, and loads
                ' the picked row.
                Key(f, Keys.F6)
                Assert.AreEqual({"V1", "JUAN PEREZ", "C2"}, {f.Code.Text, f.Nombre.Text, f.Vehiculos.Codigo})
                ' F2 clears the form, so the next save has no vehicle and no route.
                Key(f, Keys.F2)
                f.Code.Text = "V9" : f.Nombre.Text = "ANA"
                Key(f, Keys.F10)
                ' "|" means both columns hold empty strings; two NULLs would give an empty result.
                Assert.AreEqual("|", Sql("SELECT CONCAT_WS('|',NUM_CAM,COD_RUTA) FROM tblVendedores WHERE COD_VEN='V9'"), "F2 clears the vehicle and the route")
            End Sub, DialogResult.Yes, Pick("JUAN PEREZ"))
        ' The search window has no message text, so its entry is only its caption.
        Assert.AreEqual({"Información: " & Msg("MSG01"), "Vendedores: "}, shown)
        menu.Hide()
    End Sub

    <Test>
    Public Sub StatusTwoIsRefusedWhileTheSellerHasPendingRows()
        Seller("V2")
        Sql("DELETE FROM tblRenMesas WHERE VENDEDOR='V2'")
        Sql("DELETE FROM tblVentaEnEspera WHERE VEN_CAJ='V2'")
        Sql("INSERT INTO tblRenMesas VALUES ('V2')")
        Dim menu As MainMenu = Login()
        Dim toBaja As Action(Of Vendedores) = Sub(f)
                                                  f.Code.Text = "V2"
                                                  Key(f.Code, Keys.Enter)
                                                  ' Index 1 of the status list; after the final
                                                  ' accepted save COD_STS reads 2.
                                                  f.Estatus.SelectedIndex = 1
                                                  Key(f, Keys.F10)
                                              End Sub
        Dim refused As String = "Vendedores: El vendedor tiene movimientos pendientes de cerrar. No es posible cambiar su estatus"
        Dim shown As String() = Drive(Of Vendedores)(menu.mnuConVen,
            Sub(f)
                toBaja(f)
                ' The refusal leaves the status at 1.
                Assert.AreEqual(1, Sql("SELECT COD_STS FROM tblVendedores WHERE COD_VEN='V2'"))
                Sql("DELETE FROM tblRenMesas WHERE VENDEDOR='V2'")
                ' A held sale in tblVentaEnEspera also counts as pending.
                Sql("INSERT INTO tblVentaEnEspera VALUES (1,'V2')")
                toBaja(f)
                Assert.AreEqual(1, Sql("SELECT COD_STS FROM tblVendedores WHERE COD_VEN='V2'"))
                Sql("DELETE FROM tblVentaEnEspera WHERE VEN_CAJ='V2'")
                ' With nothing pending, the change asks MSG01 and, answered Yes, is saved.
                toBaja(f)
            End Sub, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
        Assert.AreEqual({refused, refused, "Información: " & Msg("MSG01")}, shown)
        Assert.AreEqual(2, Sql("SELECT COD_STS FROM tblVendedores WHERE COD_VEN='V2'"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub DeleteAsksByItsSalesMovesThemToBorrAndKeepsReservedAndPending()
        For Each code As String In {"V3", "V4", "V5", "PISO"}
            Seller(code)
        Next
        Sql("DELETE FROM tblEncPedidos WHERE COD_VEN IN ('V3','V4','BORR')")
        Sql("DELETE FROM tblRenVentas WHERE COD_VEN IN ('V4','BORR')")
        Sql("DELETE FROM tblRenMesas WHERE VENDEDOR='V5'")
        ' V3 has an order only, V4 an order and a sale, V5 a pending row, and PISO nothing.
        Sql("INSERT INTO tblEncPedidos VALUES ('V3'),('V4')")
        Sql("INSERT INTO tblRenVentas VALUES ('V4')")
        Sql("INSERT INTO tblRenMesas VALUES ('V5')")
        Dim menu As MainMenu = Login()
        Dim shown As String() = Drive(Of Vendedores)(menu.mnuConVen,
            Sub(f)
                ' F3 on each code in turn, answered Yes, Yes, OK, OK.
                For Each code As String In {"V3", "V4", "PISO", "V5"}
                    f.Code.Text = code
                    Key(f, Keys.F3)
                Next
            End Sub, DialogResult.Yes, DialogResult.Yes, DialogResult.OK, DialogResult.OK)
        ' V3 gets the plain MSG02 question, V4 the warning about its sales, PISO a reserved-record
        ' refusal and V5 a pending-rows refusal.
        Assert.AreEqual({Msg("MSG07") & ": " & Msg("MSG02"),
                         "Vendedores: El registro será eliminado del catálogo. Los movimientos que haya registrado" & vbCrLf & "quedarán sin identificación de vendedor. ¿Deseas eliminarlo?",
                         "Información: Registro reservado. No es posible eliminarlo",
                         "Vendedores: El vendedor tiene movimientos pendientes de cerrar. No es posible eliminar registro"}, shown)
        Assert.AreEqual("PISO,V5", Sql("SELECT GROUP_CONCAT(COD_VEN ORDER BY COD_VEN) FROM tblVendedores WHERE COD_VEN IN ('V3','V4','V5','PISO')"))
        ' Deleting a seller reassigns its orders and sales to BORR: two orders from V3 and V4, one
        ' sale from V4.
        Assert.AreEqual(2, Sql("SELECT COUNT(*) FROM tblEncPedidos WHERE COD_VEN='BORR'"))
        Assert.AreEqual(1, Sql("SELECT COUNT(*) FROM tblRenVentas WHERE COD_VEN='BORR'"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub SellerTypesProposeTheNextCodeAndAreSavedSearchedAndDeleted()
        Dim menu As MainMenu = Login()
        Dim code As Integer = 0
        Dim shown As String() = Drive(Of Vendedores)(menu.mnuConVen,
            Sub(f)
                ' The second tab holds seller types; on opening it proposes the next free code.
                f.Tab.SelectedIndex = 1
                ' One more than the highest existing type, or 1 on an empty table.
                code = CInt(Sql("SELECT COALESCE(MAX(COD_TIP),0)+1 FROM tblTipoVendedor"))
                Assert.AreEqual(CStr(code), f.TipoVendedor.Text)
                f.Descripcion.Text = "MAYOREO"
                Key(f, Keys.F10)
                Assert.AreEqual("MAYOREO", Sql("SELECT DES_TIP FROM tblTipoVendedor WHERE COD_TIP=@p0", code))
                ' After a save the form proposes the following code and clears the description.
                Assert.AreEqual({CStr(code + 1), ""}, {f.TipoVendedor.Text, f.Descripcion.Text})
                ' The seller tab's type selector finds the new type by code.
                f.Tipos.Buscar(code)
                Assert.AreEqual("MAYOREO", f.Tipos.Descripcion)
                ' F6 opens the type search, answered by Pick("MAYOREO").
                Key(f, Keys.F6)
                Assert.AreEqual({CStr(code), "MAYOREO"}, {f.TipoVendedor.Text, f.Descripcion.Text})
                f.Descripcion.Text = "MEDIO MAYOREO"
                ' Updating an existing type asks MSG01, answered Yes.
                Key(f, Keys.F10)
                Assert.AreEqual("MEDIO MAYOREO", Sql("SELECT DES_TIP FROM tblTipoVendedor WHERE COD_TIP=@p0", code))
                f.TipoVendedor.Text = CStr(code)
                ' Delete asks the MSG02 question under the MSG07 caption, answered Yes, and
                ' removes the row.
                Key(f, Keys.F3)
            End Sub, Pick("MAYOREO"), DialogResult.Yes, DialogResult.Yes)
        Assert.AreEqual({"Tipos de vendedor: ", "Información: " & Msg("MSG01"), Msg("MSG07") & ": " & Msg("MSG02")}, shown)
        Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblTipoVendedor WHERE COD_TIP=@p0", code))
        menu.Hide()
    End Sub

    ''' <summary>A profile with one template option per module given, named OPC{module}_{profile}.</summary>
    Private Shared Sub Profile(ByVal code As Integer, ByVal ParamArray modules() As Integer)
        ' Clears the profile and its template first, so a profile can be rebuilt with other
        ' modules.
        Sql("DELETE FROM tblPerfiles WHERE COD_PERFIL=@p0", code)
        Sql("DELETE FROM tblPlantillaMenus WHERE COD_PERFIL=@p0", code)
        Sql("INSERT INTO tblPerfiles VALUES (@p0,@p1)", code, "PERFIL " & code)
        For Each m As Integer In modules
            ' Each template row names its option after module and profile; Profile(81, 10) gives
            ' OPC10_81.
            Sql("INSERT INTO tblPlantillaMenus VALUES (@p0,@p1,1,@p2)", code, m, "OPC" & m & "_" & code)
        Next
    End Sub

    ''' <summary>
    ''' Suffixes of the six per-module menu tables that User clears and MenuRows reads.
    ''' </summary>
    Private Shared ReadOnly MenuTables As String() = {"VR", "PV", "FF", "CP", "GT", "ED"}

    ''' <summary>The user's options in each menu table, e.g. "VR:OPC40_81 PV: ...".</summary>
    Private Shared Function MenuRows(ByVal user As String) As String
        ' GROUP_CONCAT returns NULL for a user with no rows, which Convert.ToString turns into "",
        ' so empty tables read as "FF:".
        Return String.Join(" ", MenuTables.Select(Function(t) t & ":" & Convert.ToString(Sql("SELECT GROUP_CONCAT(NOMBRE_OPCION ORDER BY NOMBRE_OPCION) FROM tblMenus" & t & " WHERE COD_USUARIO=@p0", user))))
    End Function

    Private Shared Sub User(ByVal code As String, ByVal perfil As Integer)
        Sql("DELETE FROM tblUsuarios WHERE COD_USU=@p0", code)
        For Each t As String In MenuTables
            Sql("DELETE FROM tblMenus" & t & " WHERE COD_USUARIO=@p0", code)
        Next
        Dim r As New PSRegistros.clsRegistros()
        ' Status 0, passwords "uno" and "dos" encrypted, '3' as commission, the profile, and 10 as
        ' maximum discount; a load shows them as "3" and "10.00".
        Sql("INSERT INTO tblUsuarios VALUES (@p0,0,@p1,@p2,@p3,'3',@p4,10)", code, "USUARIO " & code, r.Encriptar("uno"), r.Encriptar("dos"), perfil)
    End Sub

    <Test>
    Public Sub NewUserNeedsBothPasswordsAndGetsItsProfileMenus()
        Profile(81, 10, 11, 20, 30, 40, 50)
        User("U1", 81)
        ' Drops the user row again, leaving U1 a new code with no menu rows in any table.
        Sql("DELETE FROM tblUsuarios WHERE COD_USU='U1'")
        Dim menu As MainMenu = Login()
        Dim fill As Action(Of Usuarios, String, String) = Sub(f, p1, p2)
                                                             f.Code.Text = "U1" : f.Nombre.Text = "ANA" : f.Passw1.Text = p1 : f.Passw2.Text = p2
                                                             f.Comision.Text = "4" : f.Descuento.Text = "2.5" : f.TipoUsuario.Codigo = "81"
                                                             Key(f, Keys.F10)
                                                         End Sub
        Dim shown As String() = Drive(Of Usuarios)(menu.mnuSisUsuarios,
            Sub(f)
                ' With the first password empty, F10 shows the password message and keeps the
                ' fields.
                fill(f, "", "dos")
                Assert.AreEqual("U1 ANA", f.Code.Text & " " & f.Nombre.Text, "a refused F10 keeps what was typed")
                fill(f, "uno", "")
                ' Nothing is saved while either password is empty.
                Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblUsuarios WHERE COD_USU='U1'"))
                fill(f, "uno", "dos")
                ' With both passwords the new user is saved without asking and the form clears.
                Assert.AreEqual("", f.Code.Text)
            End Sub, DialogResult.OK, DialogResult.OK)
        Assert.AreEqual({"Información: Teclee el password...", "Información: Teclee el password..."}, shown)
        Dim r As New PSRegistros.clsRegistros()
        ' "4" is stored as 4 and "2.5" as 2.50; the profile code goes to TIP_USU.
        Assert.AreEqual("0|ANA|" & r.Encriptar("uno") & "|" & r.Encriptar("dos") & "|4|81|2.50",
                        Sql("SELECT CONCAT_WS('|',ESTATUS,NOM_USU,PASS1_USU,PASS2_USU,COM_USU,TIP_USU,MAX_DES) FROM tblUsuarios WHERE COD_USU='U1'"))
        ' A new user gets every template row of its profile, each in its module's table: 40 in VR,
        ' 10 in PV, 11 in FF, 20 in CP, 30 in GT and 50 in ED.
        Assert.AreEqual("VR:OPC40_81 PV:OPC10_81 FF:OPC11_81 CP:OPC20_81 GT:OPC30_81 ED:OPC50_81", MenuRows("U1"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub UserIsLoadedOnLeavingTheCodeAndUpdatedWithTheMenuQuestion()
        Profile(81, 10, 40)
        User("U2", 81)
        Sql("INSERT INTO tblMenusVR VALUES ('U2',1,'PROPIO')")
        Dim menu As MainMenu = Login()
        Dim shown As String() = Drive(Of Usuarios)(menu.mnuSisUsuarios,
            Sub(f)
                f.Code.Text = "U2"
                ' Leaving the code field, not Enter, loads the user.
                Raise(f.Code, "OnLeave", EventArgs.Empty)
                Assert.AreEqual({"USUARIO U2", "uno", "dos", "10.00", "3", "81"}, {f.Nombre.Text, f.Passw1.Text, f.Passw2.Text, f.Descuento.Text, f.Comision.Text, f.TipoUsuario.Codigo})
                f.Nombre.Text = "BETO"
                ' Saving asks MSG01; the first answer, No, leaves the name unchanged.
                Key(f, Keys.F10)
                Assert.AreEqual("USUARIO U2", Sql("SELECT NOM_USU FROM tblUsuarios WHERE COD_USU='U2'"))
                f.Code.Text = "U2"
                Raise(f.Code, "OnLeave", EventArgs.Empty)
                f.Nombre.Text = "BETO"
                ' This time MSG01 is answered Yes, then the question about the existing VR menu is
                ' answered No.
                Key(f, Keys.F10)
                ' The declined question keeps PROPIO in VR, while PV, empty before, got the
                ' profile's row without asking.
                Assert.AreEqual("VR:PROPIO PV:OPC10_81 FF: CP: GT: ED:", MenuRows("U2"))
                f.Code.Text = "U2"
                Raise(f.Code, "OnLeave", EventArgs.Empty)
                ' Unchanged fields still go through MSG01 and the question, both Yes, which
                ' replaces PROPIO with OPC40_81.
                Key(f, Keys.F10)
            End Sub, DialogResult.No, DialogResult.Yes, DialogResult.No, DialogResult.Yes, DialogResult.Yes)
        Dim question As String = "Información: El usuario ya tiene un menú asignado en Liquidaciones, ¿Deseas generar uno nuevo?"
        Assert.AreEqual({"Información: " & Msg("MSG01"), "Información: " & Msg("MSG01"), question, "Información: " & Msg("MSG01"), question}, shown)
        Assert.AreEqual("BETO", Sql("SELECT NOM_USU FROM tblUsuarios WHERE COD_USU='U2'"))
        Assert.AreEqual("VR:OPC40_81 PV:OPC10_81 FF: CP: GT: ED:", MenuRows("U2"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub ProfileChangeAsksAndRebuildsEveryModuleMenu()
        Profile(81, 10, 40)
        Profile(82, 10, 11, 20, 30, 40, 50)
        User("U3", 81)
        ' Own rows in VR and PV, so a profile change must replace rows the user already has.
        Sql("INSERT INTO tblMenusVR VALUES ('U3',1,'PROPIO')")
        Sql("INSERT INTO tblMenusPV VALUES ('U3',1,'PROPIO')")
        Dim menu As MainMenu = Login()
        Dim toProfile82 As Action(Of Usuarios) = Sub(f)
                                                     f.Code.Text = "U3"
                                                     Raise(f.Code, "OnLeave", EventArgs.Empty)
                                                     ' A profile other than the stored one makes F10 ask
                                                     ' the profile question.
                                                     f.TipoUsuario.Codigo = "82"
                                                     Key(f, Keys.F10)
                                                 End Sub
        Dim shown As String() = Drive(Of Usuarios)(menu.mnuSisUsuarios,
            Sub(f)
                toProfile82(f)
                ' Answering No keeps profile 81 and every own menu row.
                Assert.AreEqual(81, Sql("SELECT TIP_USU FROM tblUsuarios WHERE COD_USU='U3'"))
                Assert.AreEqual("VR:PROPIO PV:PROPIO FF: CP: GT: ED:", MenuRows("U3"))
                ' Answered Yes, TIP_USU becomes 82 and all six tables are rebuilt from profile
                ' 82's template.
                toProfile82(f)
            End Sub, DialogResult.No, DialogResult.Yes)
        Dim question As String = "Información: El perfil del usuario es distinto, sus menús serán actualizados de acuerdo al perfil seleccionado. ¿Deseas continuar?"
        ' The profile question is the only dialog shown; no MSG01 follows it.
        Assert.AreEqual({question, question}, shown)
        Assert.AreEqual(82, Sql("SELECT TIP_USU FROM tblUsuarios WHERE COD_USU='U3'"))
        Assert.AreEqual("VR:OPC40_82 PV:OPC10_82 FF:OPC11_82 CP:OPC20_82 GT:OPC30_82 ED:OPC50_82", MenuRows("U3"))
        menu.Hide()
    End Sub

    <Test>
    Public Sub DeleteMarksTheUserAsDroppedOnceAndSearchLoadsIt()
        Profile(81)
        User("U4", 81)
        Sql("UPDATE tblUsuarios SET NOM_USU='ZOILA' WHERE COD_USU='U4'")
        Dim menu As MainMenu = Login()
        Dim shown As String() = Drive(Of Usuarios)(menu.mnuSisUsuarios,
            Sub(f)
                ' F6 opens the user search, answered by Pick with the changed name; the loaded
                ' password shows decrypted as "uno".
                Key(f, Keys.F6)
                Assert.AreEqual({"U4", "ZOILA", "uno"}, {f.Code.Text, f.Nombre.Text, f.Passw1.Text})
                Key(f, Keys.F3)
                ' Deleting asks MSG03 under "Borrar" and marks the user with status 9 instead of
                ' removing the row.
                Assert.AreEqual(9, Sql("SELECT ESTATUS FROM tblUsuarios WHERE COD_USU='U4'"))
                f.Code.Text = "U4"
                ' A second delete of the same user is refused with MSG04 under "Usuario".
                Key(f, Keys.F3)
            End Sub, Pick("ZOILA"), DialogResult.Yes, DialogResult.OK)
        Assert.AreEqual({"Usuarios: ", "Borrar: " & Msg("MSG03"), "Usuario: " & Msg("MSG04")}, shown)
        menu.Hide()
    End Sub

    ''' <summary>A user who may log in and open Personalizar › Vendedores and Sistema › Menús, with that tree in Delfin
    ''' for company 1 (mnuConVen disabled) and one row for company 2.</summary>
    Private Shared Sub MenuUser(ByVal code As String)
        ' The company-database rows let the user open the two screens; the Delfin rows are the
        ' tree the Menus screen edits.
        User(code, 81)
        DelfinSql("DELETE FROM tblMenusVR WHERE COD_USU=@p0", code)
        For Each m As String In {"mnuCon", "mnuConVen", "mnuSis", "mnuSisMnu"}
            Sql("INSERT INTO tblMenusVR VALUES (@p0,1,@p1)", code, m)
        Next
        ' Each Delfin row holds user, company, menu name, code, text and parent code, with the
        ' enable and visible flags last, which Flags reads back, -1 for yes and 0 for no;
        ' mnuConVen sits under 40 and starts at 0,-1.
        DelfinSql("INSERT INTO tblMenusVR VALUES (@p0,1,'mnuCon','40','Personalizar',0,-1,-1),(@p0,1,'mnuConVen','43','Vendedores',40,0,-1)," &
                  "(@p0,1,'mnuSis','51','Sistema',0,-1,-1),(@p0,1,'mnuSisMnu','53','Menús',51,-1,-1),(@p0,2,'mnuAlm','30','Almacén',0,-1,-1)", code)
    End Sub

    ''' <summary>A private control of the form, by name.</summary>
    Private Shared Function Part(Of C As Control)(ByVal f As Form, ByVal name As String) As C
        ' Searches nested containers too; Single throws unless exactly one control has the name.
        Return CType(f.Controls.Find(name, True).Single(), C)
    End Function

    Private Shared Sub SelectUser(ByVal f As Menus, ByVal code As String)
        ' The index of the item whose CodeItem is the code, or -1 when none matches.
        Part(Of ComboBox)(f, "Usuarios").SelectedIndex = Part(Of ComboBox)(f, "Usuarios").Items.Cast(Of Pacific.ItemData)().ToList().FindIndex(Function(i) i.CodeItem = code)
    End Sub

    Private Shared Sub Tick(ByVal f As Menus, ByVal name As String, ByVal value As Boolean)
        Dim node As TreeNode = Part(Of TreeView)(f, "Menues").Nodes.Find(name, True).Single()
        node.Checked = value
        ' Raises AfterCheck with ByMouse, as a click would, after the node's Checked is set.
        Raise(Part(Of TreeView)(f, "Menues"), "OnAfterCheck", New TreeViewEventArgs(node, TreeViewAction.ByMouse))
    End Sub

    Private Shared Function Flags(ByVal user As String, ByVal name As String) As String
        ' Returns "" when the row is missing.
        Return Convert.ToString(DelfinSql("SELECT CONCAT(ENABLE_MENU,',',VISIBLE_MENU) FROM tblMenusVR WHERE COD_USU=@p0 AND NAME_MENU=@p1", user, name))
    End Function

    <Test>
    Public Sub MenusShowsTheUsersTreeAndTicksWriteItAndTheOpenMenu()
        Profile(81)
        MenuUser("MNU")
        MenuUser("OTRO")
        ' Logs in as MNU with "uno", so the open main menu is the one whose items the ticks
        ' change.
        Dim menu As MainMenu = Login("MNU", "uno")
        Dim items As String() = Nothing, tree As String = ""
        Drive(Of Menus)(menu.mnuSisMnu,
            Sub(f)
                items = Part(Of ComboBox)(f, "Usuarios").Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToArray()
                SelectUser(f, "MNU")
                ' Each top node as its text, + or - for its check, then its children in
                ' parentheses.
                tree = String.Join(" ", Part(Of TreeView)(f, "Menues").Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & If(n.Checked, "+", "-") & "(" &
                                   String.Join(",", n.Nodes.Cast(Of TreeNode)().Select(Function(c) c.Text & If(c.Checked, "+", "-"))) & ")"))
                Tick(f, "mnuConVen", True)
                ' Ticking writes -1,-1 in Delfin and enables the item in the open main menu at
                ' once.
                Assert.AreEqual("-1,-1", Flags("MNU", "mnuConVen"))
                Assert.IsTrue(menu.mnuConVen.Enabled)
                Tick(f, "mnuConVen", False)
                Assert.AreEqual("0,-1", Flags("MNU", "mnuConVen"))
                Assert.IsFalse(menu.mnuConVen.Enabled)
                ' With Ocultar checked, ticking writes 0,0 and makes the open item unavailable.
                Part(Of CheckBox)(f, "Ocultar").Checked = True
                Tick(f, "mnuConVen", True)
                Assert.AreEqual("0,0", Flags("MNU", "mnuConVen"))
                Assert.IsFalse(menu.mnuConVen.Available)
                ' After OTRO is selected, unticking mnuCon with Ocultar still checked writes 0,0
                ' to OTRO's row and leaves MNU's open mnuCon alone.
                SelectUser(f, "OTRO")
                Tick(f, "mnuCon", False)
                Assert.AreEqual("0,0", Flags("OTRO", "mnuCon"))
            End Sub)
        CollectionAssert.IsSubsetOf({"USUARIO MNU", "USUARIO OTRO", "SISTEMA"}, items)
        ' Company 2's row is not part of company 1's tree.
        Assert.AreEqual("Personalizar+(Vendedores-) Sistema+(Menús+)", tree)
        Assert.IsTrue(menu.mnuCon.Available And menu.mnuCon.Enabled)
        menu.Hide()
    End Sub

    <Test>
    Public Sub MenusDeleteDropsTheUsersRowsInTheCompanyButNotSists()
        Profile(81)
        MenuUser("MNU")
        ' SIST's row count beforehand, to check that its menu survives.
        Dim sist As Object = DelfinSql("SELECT COUNT(*) FROM tblMenusVR WHERE COD_USU='SIST'")
        Dim menu As MainMenu = Login()
        Dim nodes As Integer = -1
        Dim shown As String() = Drive(Of Menus)(menu.mnuSisMnu,
            Sub(f)
                SelectUser(f, "MNU")
                Key(f, Keys.F3)
                ' The first F3 was answered No, so all five rows remain.
                Assert.AreEqual(5, DelfinSql("SELECT COUNT(*) FROM tblMenusVR WHERE COD_USU='MNU'"))
                Key(f, Keys.F3)
                ' The second F3 was answered Yes; the tree is then empty.
                nodes = Part(Of TreeView)(f, "Menues").Nodes.Count
                SelectUser(f, "SIST")
                ' For SIST the question is asked and answered Yes, then the delete is refused with
                ' "Menú no se puede borrar".
                Key(f, Keys.F3)
            End Sub, DialogResult.No, DialogResult.Yes, DialogResult.Yes, DialogResult.OK)
        Dim question As String = "Información: ¿Deseas borrar el menú al usuario?"
        Assert.AreEqual({question, question, question, "Información: Menú no se puede borrar"}, shown)
        ' Only the company 2 row is left for MNU.
        Assert.AreEqual("2", DelfinSql("SELECT GROUP_CONCAT(NUM_EMPRESA) FROM tblMenusVR WHERE COD_USU='MNU'"), "company 2's row stays")
        Assert.AreEqual(0, nodes)
        Assert.AreEqual(sist, DelfinSql("SELECT COUNT(*) FROM tblMenusVR WHERE COD_USU='SIST'"))
        menu.Hide()
    End Sub
End Class

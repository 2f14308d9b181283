''' <summary>The catalogues Vehículos, Rutas and Reporte de visitas.</summary>
Public Class CatalogosTests

    Private Shared Function Box(ByVal f As Form, ByVal name As String) As TextBox
        ' Find with True also searches child containers. Indexing (0) throws if no control has
        ' that name.
        Return CType(f.Controls.Find(name, True)(0), TextBox)
    End Function

    ''' <summary>Types a code and leaves the box for Description.</summary>
    Private Shared Sub TypeCode(ByVal f As Form, ByVal code As String)
        ' Moving focus to Description makes the code box's leave handling run, and DoEvents lets
        ' those focus events finish before the checks.
        Box(f, "Code").Focus()
        Type(Box(f, "Code"), code)
        Box(f, "Description").Focus()
        Application.DoEvents()
    End Sub

    ''' <summary>The catalogue cycle shared by the three forms, on code with description column des: F10 inserts (fill sets
    ''' the other fields), leaving the code loads the row (loaded checks the other fields), F10 asks MSG01 (No keeps the
    ''' row, Yes updates it), F2 clears, F6 searches and loads, F3 deletes after MSG02, an empty code makes F10/F3 do nothing; no connection is left open.</summary>
    Private Shared Sub Cycle(Of T As Form)(ByVal item As Func(Of MainMenu, ToolStripItem), ByVal table As String, ByVal key As String,
                                           ByVal des As String, ByVal code As String, ByVal fill As Action(Of T), ByVal loaded As Action(Of T))
        ' Removing the code first makes the first F10 an insert, with no question.
        Sql("DELETE FROM " & table & " WHERE " & key & "=@p0", code)
        Dim stored As Func(Of Object) = Function() Sql("SELECT " & des & " FROM " & table & " WHERE " & key & "=@p0", code)
        Dim menu As MainMenu = Login()
        Dim shown As String() = Drive(Of T)(
            item(menu),
            Sub(f)
                Dim description As TextBox = Box(f, "Description")
                Type(Box(f, "Code"), code)
                description.Text = "UNO"
                fill(f)
                ' A new code is inserted without a question, and the form clears, as the empty
                ' Code and Description show.
                Ui.Key(f, Keys.F10)
                ' The session count after the first save is the baseline for the final check.
                Dim open As Long = Sessions()
                Assert.AreEqual("UNO", stored())
                Assert.AreEqual("", Box(f, "Code").Text & description.Text)
                TypeCode(f, code)
                Assert.AreEqual("UNO", description.Text)
                loaded(f)
                description.Text = "DOS"
                ' This F10 asks MSG01 and the No keeps UNO. The next F10 gets Yes and stores DOS.
                Ui.Key(f, Keys.F10)
                Assert.AreEqual("UNO", stored())
                TypeCode(f, code)
                description.Text = "DOS"
                Ui.Key(f, Keys.F10)
                Assert.AreEqual("DOS", stored())
                TypeCode(f, code)
                Ui.Key(f, Keys.F2)
                Assert.AreEqual("", Box(f, "Code").Text & description.Text)
                ' F6 is answered by Pick(code), and the row is loaded back.
                Ui.Key(f, Keys.F6)
                Assert.AreEqual(code & "DOS", Box(f, "Code").Text & description.Text)
                ' F3 asks MSG02, and the final Yes deletes the row.
                Ui.Key(f, Keys.F3)
                Assert.IsNull(stored())
                ' After the delete the code box is empty, so F10 and F3 with only a description
                ' save and delete nothing.
                description.Text = "VACIO"
                Ui.Key(f, Keys.F10)
                Ui.Key(f, Keys.F3)
                Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM " & table & " WHERE " & des & "='VACIO'"))
                Assert.AreEqual(open, Sessions(), "the saves and the delete leave no connection open")
            End Sub,
            DialogResult.No, DialogResult.Yes, Pick(code), DialogResult.Yes)
        menu.Hide()
        Assert.AreEqual(4, shown.Length, String.Join("|", shown))
        StringAssert.EndsWith(": " & Ini("MENSAJE", "MSG01"), shown(0))
        StringAssert.EndsWith(": " & Ini("MENSAJE", "MSG01"), shown(1))
        StringAssert.EndsWith(": " & Ini("MENSAJE", "MSG02"), shown(3))
    End Sub

    <Test>
    Public Sub VehiculosCycle()
        Cycle(Of Vehiculos)(Function(m) m.mnuConVeh, "tblCamiones", "NUM_CAM", "DES_CAM", "T1",
            Sub(f)
                ' CtlText is given 1500.5 and shows it back as 1500.50.
                f.Placas.Text = "ABC123" : f.Numero.Text = "E7" : f.Responsable.Text = "JUAN" : f.CargaMaxima.CtlText = "1500.5"
            End Sub,
            Sub(f)
                Assert.AreEqual({"ABC123", "E7", "JUAN", "1500.50"}, {f.Placas.Text, f.Numero.Text, f.Responsable.Text, f.CargaMaxima.CtlText})
            End Sub)
    End Sub

    <Test>
    Public Sub RutasCycleWithFolioLayout()
        Cycle(Of Rutas)(Function(m) m.mnuConRut, "tblRutas", "COD_RUTA", "DES_RUTA", "R1",
            Sub(f)
                f.PorCar.CtlText = "12.5" : f.Prefijo.Text = "AB" : f.Ventas.Text = "0000123" : f.Intercambios.Text = "0000045"
            End Sub,
            Sub(f)
                ' Each stored folio is a digit from 1 to 5, then the prefix, then seven digits:
                ' Ventas 0000123 becomes 1AB0000123, Intercambios 0000045 becomes 5AB0000045, and
                ' the folios left unset start at 0000001.
                Assert.AreEqual("12.50 AB 1AB0000123 2AB0000001 3AB0000001 4AB0000001 5AB0000045",
                                Sql("SELECT CONCAT_WS(' ',POR_CAR,PREFIJO,FOL_VTA,FOL_PED,FOL_PAG,FOL_DEV,FOL_CAM) FROM tblRutas WHERE COD_RUTA='R1'"))
                Assert.AreEqual({"12.50", "AB", "AB", "0000123", "0000001", "0000045"},
                                {f.PorCar.CtlText, f.Prefijo.Text, f.PrefijoVentas.Text, f.Ventas.Text, f.Pagos.Text, f.Intercambios.Text})
            End Sub)
    End Sub

    <Test>
    Public Sub ReporteVisitasCycle()
        Cycle(Of ReporteVisitas)(Function(m) m.mnuConRep, "tblRepVisitas", "COD_REP", "DES_REP", "V1", Sub(f) Return, Sub(f) Return)
    End Sub

    <Test>
    Public Sub RutasRefusesBadPrefixesAndFoliosAndFiltersKeys()
        Sql("DELETE FROM tblRutas WHERE COD_RUTA IN ('R2','R9')")
        ' R9 already holds prefix CD, so R2 must not take it.
        Sql("INSERT INTO tblRutas VALUES ('R9','RUTA NUEVE',0,'CD','1CD0000001','2CD0000001','3CD0000001','4CD0000001','5CD0000001')")
        Dim menu As MainMenu = Login()
        Dim shown As String() = Drive(Of Rutas)(
            menu.mnuConRut,
            Sub(f)
                Dim fill = Sub(prefijo As String, ventas As String)
                               Type(f.Code, "R2") : f.Description.Text = "RUTA DOS"
                               Type(f.Prefijo, prefijo)
                               f.Ventas.Text = "" : Type(f.Ventas, ventas)
                           End Sub
                ' Typing C1D keeps only the letters, CD, and the prefix is copied into the Ventas
                ' and Intercambios prefix boxes.
                Type(f.Prefijo, "C1D")
                Assert.AreEqual({"CD", "CD", "CD"}, {f.Prefijo.Text, f.PrefijoVentas.Text, f.PrefijoIntercambios.Text})
                f.Prefijo.Text = ""
                ' A one-letter prefix is refused with the two-character message.
                fill("C", "0000002")
                Ui.Key(f, Keys.F10)
                ' The folio box drops the letter, leaving "123", and three digits are refused with
                ' the seven-digit message.
                fill("CE", "12a3")
                Assert.AreEqual("123", f.Ventas.Text)
                Ui.Key(f, Keys.F10)
                ' A well-formed CD is refused only because R9 uses it, so R2 is never stored.
                fill("CD", "0000002")
                Ui.Key(f, Keys.F10)
                Assert.AreEqual(0, Sql("SELECT COUNT(*) FROM tblRutas WHERE COD_RUTA='R2'"))
                ' Loading R9 and pressing F10 asks MSG01, and the Yes saves the row with its
                ' description unchanged.
                TypeCode(f, "R9")
                Ui.Key(f, Keys.F10)
                Assert.AreEqual("RUTA NUEVE", Sql("SELECT DES_RUTA FROM tblRutas WHERE COD_RUTA='R9'"))
            End Sub,
            DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.Yes)
        menu.Hide()
        Assert.AreEqual({"Información: El prefijo debe ser de 2 dígitos", "Información: Los folios para la ruta deben ser de 7 dígitos",
                         "Información: RUTA NUEVE ya tiene asignado el prefijo CD", "Información: " & Ini("MENSAJE", "MSG01")}, shown)
    End Sub
End Class

' Lets the user pick a cash register, a closing type (virtual, partial or final) and a date, shows
' the register's current shift and the next closing folio, and runs the closing on F10 or the save
' button. The save path hands the work to clsAuxiliarDeCaja. When bArqueo is 1, it first collects
' a cash count, then saves the count under the closing's folio and prints it. FolioDelCorte calls
' TipoCorte first because TipoCorte fills the shared sIdent prefix that the folio starts with.
' HacerCorte is an older in-form version that writes the closing straight to tblCortes, tblAuxCaja
' and tblCajas.
Imports System.Data.Common
Public Class Cortes
    Private objPSLicencias As New PSRegistros.clsRegistros
    ''' <summary>
    ''' One-letter folio prefix ("V", "P" or "F"), written only by TipoCorte; if no option is
    ''' checked it keeps its previous value.
    ''' </summary>
    Private sIdent As String
    ''' <summary>
    ''' When this is 1, the save path opens the cash-count form before closing; the value is also
    ''' passed to HacerCorte and GrabarArqueo.
    ''' </summary>
    Public bArqueo As Byte

    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf Cortes_Load
    End Sub

    ''' <summary>
    ''' Shows the selected register's shift number (TUR_CAJ) in Turno; if the register has no row,
    ''' Turno keeps whatever it showed before.
    ''' </summary>
    Private Sub Cajas_ClickEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cajas.ClickEvent
        Dim cn As DbConnection
        Dim dr As DbDataReader
        Dim db As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)

        cn = db.CreateDBConnection
        cn.Open()
        ' The register code is placed unquoted, so COD_CAJ is compared as a number and the code
        ' must be numeric for the query to run.
        dr = db.ExecuteReader("SELECT TUR_CAJ FROM tblCajas WHERE COD_CAJ=" & Cajas.Codigo & ";", cn)
        If dr.HasRows Then
            dr.Read()
            Turno.Text = dr("TUR_CAJ").ToString
        End If
        dr.Close()
        dr = Nothing
        cn.Close()
    End Sub

    ''' <summary>
    ''' The folio encodes the date and the count of closings on that date, so it must be rebuilt
    ''' whenever the date changes.
    ''' </summary>
    Private Sub Fecha_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fecha.ValueChanged
        Folio.Text = FolioDelCorte()
    End Sub

    Private Sub Cortes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The form is disabled while a closing runs, so shortcut keys are ignored until it
        ' finishes.
        If Not Me.Enabled Then Exit Sub

        ' Builds click arguments that carry the real toolbar items, so each key runs exactly the
        ' same branch as clicking that item.
        Dim help As New ToolStripItemClickedEventArgs(FunctionHelp)
        Dim grabar As New ToolStripItemClickedEventArgs(FunctionUpdate)
        Dim salir As New ToolStripItemClickedEventArgs(FunctionEscape)

        Select Case e.KeyCode
            Case Keys.F10 'Grabar
                FunctionsBar_ItemClicked(FunctionsBar, grabar)
            Case Keys.F1 'Ayuda
                FunctionsBar_ItemClicked(FunctionsBar, help)
            Case Keys.Escape ' Salir
                FunctionsBar_ItemClicked(FunctionsBar, salir)
        End Select
    End Sub

    Private Sub Cortes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Apostrophes are swallowed because the queries here are built by concatenating text, and
        ' a single quote would end a quoted literal.
        If e.KeyChar = "'"c Then
            e.Handled = True
        End If
    End Sub

    Private Sub Cortes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        objPSLicencias = Nothing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Changing the closing type changes both the folio letter and the per-type count, so the folio
    ''' is rebuilt.
    ''' </summary>
    Private Sub Final_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Final.Click
        Folio.Text = FolioDelCorte()
    End Sub

    Private Sub Parcial_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Parcial.Click
        Folio.Text = FolioDelCorte()
    End Sub

    Private Sub Virtual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Virtual.Click
        Folio.Text = FolioDelCorte()
    End Sub

    ''' <summary>
    ''' Dispatches on the item's Name string; keyboard shortcuts reach here through the same path by
    ''' passing the toolbar items themselves.
    ''' </summary>
    Private Sub FunctionsBar_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim Boton As ToolStripItem = e.ClickedItem

        Select Case Boton.Name
            Case "FunctionUpdate"
                If FunctionUpdate.Enabled Then
                    ' With no register chosen this exits before the form is disabled, so nothing
                    ' has to be restored.
                    If Cajas.Codigo.Length = 0 Then Exit Sub
                    ' Disabled so a second closing can't start before this one ends. It is
                    ' re-enabled when this branch ends, also on an error.
                    Me.Enabled = False
                    Try

                    'clsFrmArqueo
                    Dim RutaManual As Object
                    ' This manual path goes only to the cash-count form; the help key opens a
                    ' different file.
                    RutaManual = Application.StartupPath & "\Ayuda\PS_PVManual.pdf"
                    If bArqueo = 1 Then
                        Dim objFrmArqueo As New PS_FormasVB.clsFrmArqueo
                        ' The entered count is read from ArrayArqueo after Show returns, and the
                        ' form object is released right after.
                        objFrmArqueo.Show(Company.ConnectionString, RutaManual)
                        Dim ArqueoArray As Array
                        ArqueoArray = objFrmArqueo.ArrayArqueo
                        objFrmArqueo = Nothing
                        ' An empty first cell of the two-dimensional count array means no count
                        ' was entered, and then no closing is made at all.
                        If Convert.ToString(ArqueoArray(0, 0)) <> "" Then
                            Dim objCorte As New PS_FuncionesVB.clsAuxiliarDeCaja
                            Dim DesgloseArray As Array
                            Dim FolioCorte As String
                            objCorte.Initialize(Company.ConnectionString)
                            objCorte.TipoCorte = TipoCorte()
                            ' The code must convert to a 16-bit unsigned number (0 to 65535); if
                            ' it doesn't, the conversion throws, and the Finally block still
                            ' re-enables the form.
                            objCorte.CodigoCaja = CUInt(Convert.ToUInt16(Cajas.Codigo))
                            ' HacerCorte returns True only when the closing was made; the count is
                            ' saved and printed only in that case.
                            Dim bActualizaPara As Boolean = objCorte.HacerCorte(bArqueo, Fecha.Value, Company.ProviderDB, CodUser, sUsuReg, If(Detallada.Checked, PS_FuncionesVB.Impresion.Detallada, PS_FuncionesVB.Impresion.Resumida), Application.StartupPath, False)
                            If bActualizaPara = True Then

                                ' The breakdown and folio exist only after HacerCorte, and both
                                ' are needed to save and print the count.
                                DesgloseArray = objCorte.ArrayDesgloseCorte
                                FolioCorte = objCorte.FolioCorte

                                'Grabar arreglo de moneda de arqueo
                                objCorte.GrabarArqueo(bArqueo, ArqueoArray, sUsuReg, FolioCorte)

                                'Imprimir ticket_arqueo
                                Dim objTicket As New PS_FuncionesVB.clsTicket
                                objTicket.ImprimeArqueo(Company.ConnectionString, Company.ProviderDB, Cajas.Descripcion, Application.StartupPath, ArqueoArray, DesgloseArray, CodUser, sUsuReg, FolioCorte)
                                objTicket = Nothing

                                ' The folio just used now counts for this date and type, so this
                                ' shows the next one.
                                Folio.Text = objCorte.FolioDelCorte(Fecha.Value, Company.ProviderDB, TipoCorte)
                            End If
                            objCorte = Nothing
                        End If
                    Else
                        ' Without a cash count the same closing runs, but nothing is saved or
                        ' printed for a count.
                        Dim objCorte As New PS_FuncionesVB.clsAuxiliarDeCaja
                        Dim DesgloseArray As Array
                        Dim FolioCorte As String
                        objCorte.Initialize(Company.ConnectionString)
                        objCorte.TipoCorte = TipoCorte()
                        objCorte.CodigoCaja = CUInt(Convert.ToUInt16(Cajas.Codigo))
                        Dim bActualizaPara As Boolean = objCorte.HacerCorte(bArqueo, Fecha.Value, Company.ProviderDB, CodUser, sUsuReg, If(Detallada.Checked, PS_FuncionesVB.Impresion.Detallada, PS_FuncionesVB.Impresion.Resumida), Application.StartupPath, False)
                        If bActualizaPara Then
                            Folio.Text = objCorte.FolioDelCorte(Fecha.Value, Company.ProviderDB, TipoCorte)
                        End If
                        objCorte = Nothing
                    End If
                    Finally
                        Me.Enabled = True
                    End Try
                End If
            Case "FunctionHelp"
                VerAyuda()
            Case "FunctionEscape"
                Me.Close()
        End Select
    End Sub

    Private Sub VerAyuda()
        ' Process.Start on a document path opens it with the program the system associates with
        ' PDF files.
        Dim Path As String = Application.StartupPath & "\Ayuda\" & "PS_VRLManual.pdf"
        Process.Start(Path)
    End Sub

    'PROCEDIMIENTO OBSOLETO
    Private Sub HacerCorte()
        ' Stays False until a closing row is inserted under an unused folio, which ends the retry
        ' loop.
        Dim bNoImprimir As Boolean
        Dim bTerminado As Boolean
        Dim iTurno As Integer
        Dim bHayMovimientos As Boolean
        Dim dr As DbDataReader
        Dim cn As DbConnection
        Dim Total As Decimal
        Dim db As Pacific.DataBase
        Dim dsMovimientos, dsCaja As DataSet
        Dim ev As EventArgs
        Dim objFormato As PS_BaseDatos.clsFormato
        Dim Tipo As Byte
        Dim NumMov As Short
        Dim drCaja As DbDataReader
        Dim Sucursal, FolioCorte As String
        Dim sSQL As String = ""
        Dim NombreUsuario As String = ""

        Cursor.Current = Cursors.AppStarting
        Tipo = TipoCorte()
        db = New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        cn = db.CreateDBConnection
        drCaja = Nothing
        cn.Open()
        ' Partial and final closings are refused while the register has sales on hold in
        ' tblVentaEnEspera; virtual closings skip this check.
        If Tipo > 1 Then
            drCaja = db.ExecuteReader("SELECT NUM_CAJ FROM tblVentaEnEspera WHERE NUM_CAJ=" & Cajas.Codigo & ";", cn)
            If drCaja.HasRows Then
                MessageBox.Show("No es posible hacer corte a la caja seleccionada" & vbCrLf & "Tiene ventas en espera", "Cortes", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                drCaja.Close()
                drCaja = Nothing
                cn.Close()
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
            drCaja.Close()
            drCaja = Nothing
        End If

        ' IMP_GRAFICA = 1 turns on the breakdown printout at the end; bNoImprimir holds the
        ' opposite of it.
        dsCaja = db.FillDataset("SELECT IMP_GRAFICA,USO_CAJ,TUR_CAJ FROM tblCajas WHERE COD_CAJ=" & Cajas.Codigo & ";")
        Dim objDesglose As PS_FuncionesVB.clsDesgloseMonedas
        Dim rowCaja As DataRow
        Dim cmd As DbCommand
        Dim rowMov As DataRow
        For Each rowCaja In dsCaja.Tables(0).Rows
            If rowCaja("IMP_GRAFICA") = 1 Then
                bNoImprimir = False
            Else
                bNoImprimir = True
            End If
            ' For partial and final closings, USO_CAJ = -1 locks the register. It is set back to 0
            ' when there are no movements or after the closing message.
            If Tipo > 1 Then
                ' If another closing already holds the lock, this stops with only the connection
                ' closed and no data changed.
                If CBool(rowCaja("USO_CAJ")) Then
                    MessageBox.Show("La caja está en uso", Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    cn.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                db.ExecuteCommand("UPDATE tblCajas SET USO_CAJ=-1 WHERE COD_CAJ=" & Cajas.Codigo & ";")
            End If
            ' With one row per register code, iTurno is that register's shift, and it is stored
            ' with the closing.
            iTurno = CInt(rowCaja("TUR_CAJ"))
        Next

        objFormato = New PS_BaseDatos.clsFormato
        ' Virtual and partial closings take the movements with no partial folio yet; final
        ' closings take those with no final folio. In each case only movements up to and including
        ' the chosen date are taken.
        Select Case Tipo
            Case 1
                sSQL = "SELECT NUM_MOV,COD_FRP,FOL_VIR,FOL_PAR,FOL_FIN,COD_CON,IMP_MBA,TIP_CAM,IMP_CAR,COD_SUCU FROM tblAuxCaja WHERE ((FOL_PAR IS NULL OR FOL_PAR='') AND FEC_DOC<=" & objFormato.GenerarFecha(Fecha.Value, db.ProviderNumber) & " AND COD_CAJ=" & Cajas.Codigo & ");"
            Case 2
                sSQL = "SELECT NUM_MOV,COD_FRP,FOL_VIR,FOL_PAR,FOL_FIN,COD_CON,IMP_MBA,TIP_CAM,IMP_CAR,COD_SUCU FROM tblAuxCaja WHERE ((FOL_PAR IS NULL OR FOL_PAR='') AND FEC_DOC<=" & objFormato.GenerarFecha(Fecha.Value, db.ProviderNumber) & " AND COD_CAJ=" & Cajas.Codigo & ");"
            Case 3
                sSQL = "SELECT NUM_MOV,COD_FRP,FOL_VIR,FOL_PAR,FOL_FIN,COD_CON,IMP_MBA,TIP_CAM,IMP_CAR,COD_SUCU FROM tblAuxCaja WHERE ((FOL_FIN IS NULL OR FOL_FIN='') AND FEC_DOC<=" & objFormato.GenerarFecha(Fecha.Value, db.ProviderNumber) & " AND COD_CAJ=" & Cajas.Codigo & ");"
        End Select

        FolioCorte = FolioDelCorte()
        bHayMovimientos = False
        Total = 0
        dsMovimientos = db.FillDataset(sSQL)
        If dsMovimientos.Tables(0).Rows.Count > 0 Then
            bHayMovimientos = True
            ' If the candidate folio already exists in tblCortes, a new one is computed and tried
            ' again. If the insert fails, ErrorInsertar clears bTerminado and Resume Next comes
            ' back here, so the loop tries once more.
            Do While Not bTerminado
                If cn.State = ConnectionState.Closed Then cn.Open()
                dr = db.ExecuteReader("SELECT FOL_COR FROM tblCortes WHERE FOL_COR='" & FolioCorte & "';", cn)
                If dr.HasRows Then
                    FolioCorte = FolioDelCorte()
                    Folio.Text = FolioCorte
                Else
                    On Error GoTo ErrorInsertar
                    bTerminado = True
                    ' IMP_COR starts at 0 and is filled after the loop once the total is known.
                    cmd = db.ExecuteCommand("INSERT INTO tblCortes (COD_CAJ,HORA_COR,FECHA_COR,COD_USU,TIP_COR,IMP_COR,FOL_COR,TUR_COR,USU_AUT,COD_SUCU) VALUES (" & Cajas.Codigo & "," & objFormato.GenerarHora(CDate(DateTime.Now.ToLongTimeString), db.ProviderNumber) & "," & objFormato.GenerarFecha(Fecha.Value, db.ProviderNumber) & ",'" & CodUser & "'," & Tipo & ",0,'" & FolioCorte & "'," & iTurno & ",'" & sUsuReg & "','');")
                    On Error GoTo 0
                End If
                dr.Close()
                dr = Nothing
            Loop

            Sucursal = ""
            ' Each movement is stamped with this folio at its own level and every lower level.
            ' Virtual sets FOL_VIR. Partial fills a blank FOL_VIR and sets FOL_PAR. Final fills a
            ' blank FOL_PAR and sets FOL_FIN.
            For Each rowMov In dsMovimientos.Tables(0).Rows
                NumMov = CShort(rowMov("NUM_MOV"))
                ' Only the last row's branch ends up written to the closing after the loop.
                Sucursal = CStr(rowMov("COD_SUCU"))
                Select Case Tipo
                    Case 1
                        db.ExecuteCommand("UPDATE tblAuxCaja SET FOL_VIR='" & FolioCorte & "' WHERE NUM_MOV=" & CInt(NumMov) & ";")
                    Case 2
                        ' Null is tested first so that the empty-string comparison only ever sees
                        ' a real value.
                        If IsDBNull(rowMov("FOL_VIR")) Then
                            db.ExecuteCommand("UPDATE tblAuxCaja SET FOL_VIR='" & FolioCorte & "' WHERE NUM_MOV=" & CInt(NumMov) & ";")
                        ElseIf rowMov("FOL_VIR") = "" Then
                            db.ExecuteCommand("UPDATE tblAuxCaja SET FOL_VIR='" & FolioCorte & "' WHERE NUM_MOV=" & CInt(NumMov) & ";")
                        End If
                        db.ExecuteCommand("UPDATE tblAuxCaja SET FOL_PAR='" & FolioCorte & "' WHERE NUM_MOV=" & CInt(NumMov) & ";")
                    Case 3
                        If IsDBNull(rowMov("FOL_PAR")) Then
                            db.ExecuteCommand("UPDATE tblAuxCaja SET FOL_PAR='" & FolioCorte & "' WHERE NUM_MOV=" & CInt(NumMov) & ";")
                        ElseIf rowMov("FOL_PAR") = "" Then
                            db.ExecuteCommand("UPDATE tblAuxCaja SET FOL_PAR='" & FolioCorte & "' WHERE NUM_MOV=" & CInt(NumMov) & ";")
                        End If
                        db.ExecuteCommand("UPDATE tblAuxCaja SET FOL_FIN='" & FolioCorte & "' WHERE NUM_MOV=" & CInt(NumMov) & ";")
                End Select
                ' Movements with COD_FRP 5 are left out of the total. Each other movement adds
                ' IMP_MBA + TIP_CAM × IMP_CAR, and RCAJ movements subtract it. For example, 100 +
                ' 20 × 5 adds 200, or takes 200 away for RCAJ.
                If rowMov("COD_FRP") <> 5 Then
                    If rowMov("COD_CON") = "RCAJ" Then
                        Total = Total - (rowMov("IMP_MBA") + rowMov("TIP_CAM") * rowMov("IMP_CAR"))
                    Else
                        Total = Total + (rowMov("IMP_MBA") + rowMov("TIP_CAM") * rowMov("IMP_CAR"))
                    End If
                End If
            Next
            ' The closing row was inserted with IMP_COR 0; here it gets the real total and the
            ' branch of the last movement read.
            db.ExecuteCommand("UPDATE tblCortes SET IMP_COR=" & Total & ",COD_SUCU='" & Sucursal & "' WHERE (COD_CAJ=" & Cajas.Codigo & ") AND (FOL_COR='" & FolioCorte & "');")
        End If

        ' With no movements no closing row was inserted; the register lock is released and the
        ' method ends here.
        If Not bHayMovimientos Then
            MessageBox.Show(Pacific.FunctionStatic.ReadIni("CORTES", "COR03", Application.StartupPath), Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            db.ExecuteCommand("UPDATE tblCajas SET USO_CAJ=0 WHERE COD_CAJ=" & Val(Cajas.Codigo) & ";")
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' A partial closing advances the register's shift by one, and a final closing resets it to
        ' 1.
        If Tipo = 2 Or Tipo = 3 Then
            IncTurno(TipoCorte())
        End If

        If cn.State = ConnectionState.Closed Then cn.Open()
        ' The shift is read again after IncTurno so the message shows the next shift.
        drCaja = db.ExecuteReader("SELECT TUR_CAJ FROM tblCajas WHERE COD_CAJ=" & Cajas.Codigo & ";", cn)
        If drCaja.HasRows Then
            iTurno = CInt(drCaja("TUR_CAJ"))
        End If
        drCaja.Close()
        drCaja = Nothing

        MessageBox.Show("Corte Generado" & vbCrLf & "Total del Corte: " & Format(Total, "#,##0.00") & vbCrLf & "Siguiente Turno: " & iTurno, Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG07", Application.StartupPath), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        ' Releases the lock taken at the start, but only after the closing message has been
        ' dismissed.
        If Tipo > 1 Then
            db.ExecuteCommand("UPDATE tblCajas SET USO_CAJ=0 WHERE COD_CAJ=" & Val(Cajas.Codigo) & ";")
        End If

        If cn.State = ConnectionState.Closed Then cn.Open()
        ' The user's name is only for the printed breakdown; if the user has no row it stays
        ' empty.
        dr = db.ExecuteReader("SELECT NOM_USU FROM tblUsuarios WHERE COD_USU='" & sUsuReg & "';", cn)
        If dr.HasRows Then
            NombreUsuario = CStr(dr("NOM_USU"))
        End If
        dr.Close()
        dr = Nothing

        objDesglose = New PS_FuncionesVB.clsDesgloseMonedas
        ' Detailed or summary breakdown, following the same checkbox the new save path uses.
        If Not bNoImprimir Then
            If Detallada.Checked Then
                objDesglose.VerDesgloseMonedasDet(db.ConnectionString, FolioCorte, CShort(Cajas.Codigo), Cajas.Descripcion, NombreUsuario, Application.StartupPath, "", False)
            Else
                objDesglose.VerDesgloseMonedas(db.ConnectionString, FolioCorte, Cajas.Descripcion, NombreUsuario, Application.StartupPath)
            End If
        End If
        Cursor.Current = Cursors.Default
        ev = New EventArgs
        ' Refreshes the shift display and the folio so the form reflects the state after the
        ' closing.
        Cajas_ClickEvent(Cajas, ev)
        Folio.Text = FolioDelCorte()
        Exit Sub

' Reached only from a failed insert; clearing bTerminado makes the folio loop try again.
ErrorInsertar:
        bTerminado = False
        Resume Next
    End Sub

    ''' <summary>
    ''' Changes the shift only if the register exists: type 2 adds one, type 3 resets to 1, and any
    ''' other type leaves it unchanged.
    ''' </summary>
    Private Sub IncTurno(ByVal iTipCor As Byte)
        Dim cn As DbConnection
        Dim dr As DbDataReader
        Dim db As New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)

        cn = db.CreateDBConnection
        cn.Open()
        dr = db.ExecuteReader("SELECT COD_CAJ FROM tblCajas WHERE COD_CAJ=" & Cajas.Codigo & ";", cn)
        If dr.HasRows Then
            If iTipCor = 2 Then
                db.ExecuteCommand("UPDATE tblCajas SET TUR_CAJ=TUR_CAJ+1 WHERE COD_CAJ=" & Val(Cajas.Codigo) & ";")
            ElseIf iTipCor = 3 Then
                db.ExecuteCommand("UPDATE tblCajas SET TUR_CAJ=1 WHERE COD_CAJ=" & Val(Cajas.Codigo) & ";")
            End If
        End If
        dr.Close()
        If cn.State = ConnectionState.Open Then cn.Close()
    End Sub

    ''' <summary>
    ''' Returns 1, 2 or 3 for virtual, partial or final and sets sIdent to match. If no option is
    ''' checked it returns 0 and leaves sIdent as it was.
    ''' </summary>
    Private Function TipoCorte() As Byte
        If Virtual.Checked Then
            TipoCorte = 1
            sIdent = "V"
        ElseIf Parcial.Checked Then
            TipoCorte = 2
            sIdent = "P"
        ElseIf Final.Checked Then
            TipoCorte = 3
            sIdent = "F"
        End If
    End Function

    'CORRECCION AL FOLIO DEL CORTE
    Private Function FolioDelCorte() As String
        Dim cn As DbConnection
        Dim db As Pacific.DataBase
        TipoCorte() ' sets sIdent for the current type before it is read
        ' Mid takes characters 3 and 4 of the four-digit year, which are its last two digits.
        Dim Identificador As String = sIdent & Mid(Year(Fecha.Value), 3, 2)
        Dim Mes, Dia, Siguiente As String
        Dim objFormato As PS_BaseDatos.clsFormato
        Dim dr As DbDataReader

        Mes = Month(Fecha.Value)
        ' Month and day are zero-padded to two digits, so 3 becomes "03".
        If Len(Mes) = 1 Then Mes = "0" & Mes
        Dia = Fecha.Value.Day.ToString
        If Len(Dia) = 1 Then Dia = "0" & Dia

        db = New Pacific.DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        cn = db.CreateDBConnection
        cn.Open()
        objFormato = New PS_BaseDatos.clsFormato

        ' Counts the closings of this type on this date across all registers; the next sequence
        ' number is that count plus one. A COUNT query returns one row, so the Else branch is only
        ' a fallback.
        dr = db.ExecuteReader("SELECT COUNT(COD_CAJ) FROM tblCortes WHERE FECHA_COR=" & objFormato.GenerarFecha(Fecha.Value, db.ProviderNumber) & " AND TIP_COR=" & TipoCorte() & ";", cn)
        If dr.HasRows Then
            dr.Read()
            Siguiente = dr(0) + 1
        Else
            Siguiente = "1"
        End If
        dr.Close()
        dr = Nothing
        cn.Close()

        ' A four-character sequence means the count reached 1000 or more, and then an empty folio
        ' is returned.
        If Siguiente.Length = 4 Then
            FolioDelCorte = ""
            Exit Function
        Else
            ' "00#" pads to three digits: 7 becomes "007" and 42 becomes "042".
            Siguiente = Format(Val(Siguiente), "00#")
            FolioDelCorte = Identificador & Mes & Dia & Siguiente
        End If
    End Function

End Class

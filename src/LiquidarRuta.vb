' Runs the settlement of a sales route's load: a folio typed in or picked from a search is loaded
' from tblLiquidaciones, and the form's text boxes are filled with the seller's previous balance,
' the load amount, returns, credit sales, collections and the amount still to settle. The
' PagoLiquidacion singleton collects the payments, and its total drives Recibido and Faltante.
' Closing goes through Liquidador, records seller credits, lowers SALDO, prints a ticket,
' optionally previews a report, and then resets the payment control and this form. The amount text
' boxes act as shared state between methods: values are written as raw decimals, read back with
' Convert.ToDecimal, and formatted with MSK01 last.
Imports Pacific

Public Class LiquidarRuta

    ''' <summary>
    ''' Mask for every amount shown or printed: thousands grouping and two decimals, so 1234.5
    ''' becomes 1,234.50 under a culture that uses comma grouping.
    ''' </summary>
    Private Const MSK01 As String = "#,##0.00"
    Private Const MSK02 As String = "#,##0.0000"
    ''' <summary>
    ''' Path to licencias.xml, set in Load; VerificarCaja checks it together with CodCaja before a
    ''' liquidation may be closed.
    ''' </summary>
    Dim sRutaXml As String
    Dim objPSLicencias As New PSRegistros.clsRegistros


    ''' <summary>
    ''' FillControls runs first, so the form opens in the empty "new" state. KeyPreview lets the
    ''' form's KeyDown see the function keys even when a child control has focus.
    ''' </summary>
    Private Sub LiquidarRuta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FillControls()
        sRutaXml = Application.StartupPath + "\\licencias.xml"
        Me.KeyPreview = True
    End Sub

    Private Sub LiquidarRuta_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Draws two blue separators. The first is at a fixed y of 100; the second is 25 pixels
        ' below Label15's top. Both run from a label's left edge to the right edge of
        ' ListVehiculos, so moving those controls moves the lines.
        e.Graphics.DrawLine(Pens.Blue, Me.label3.Left, 100, Me.ListVehiculos.Left + Me.ListVehiculos.Width, 100)
        e.Graphics.DrawLine(Pens.Blue, Me.Label15.Left, Me.Label15.Top + 25, Me.ListVehiculos.Left + Me.ListVehiculos.Width, Me.Label15.Top + 25)
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; Nothing is
    ''' returned unchanged.
    ''' </summary>
    Private Function SqlText(ByVal valor As String) As String
        If valor Is Nothing Then
            Return valor
        End If
        Return valor.Replace("'", "''")
    End Function
 
    ''' <summary>
    ''' Puts the form back into its initial state. It runs at load, for FunctionNew, and at the end
    ''' of CerrarLiquidacion.
    ''' </summary>
    Private Sub FillControls()

        Dim myFunctions As FunctionsLiquidacion = New FunctionsLiquidacion(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)


        Me.Folio.Text = ""
        Me.Folio.Enabled = True
        Me.Fecha.Format = DateTimePickerFormat.Short
        Me.Fecha.Value = Date.Today

        ' The lists are loaded here but disabled below, so the user cannot pick entries. Only
        ' LoadLiquidacion selects entries, by matching codes from the liquidation row.
        myFunctions.FillListCamionesDisponibles(Me.ListVehiculos)
        myFunctions.FillListRutas(Me.ListRutas)
        myFunctions.FillListVendedores(Me.ListVendedores, False)
        Me.ListVehiculos.Enabled = False
        Me.ListRutas.Enabled = False
        Me.ListVendedores.Enabled = False
        Me.Fecha.Enabled = False

        ' These actions stay off until LoadLiquidacion enables them according to the row's EN_RUTA
        ' value.
        Me.RecibirPago.Enabled = False
        Me.FunctionUpdate.Enabled = False
        Me.FunctionPrint.Enabled = False

        Me.SaldoAnterior.Text = "0.00"
        Me.EsteDocumento.Text = "0.00"
        Me.SaldoVendedor.Text = "0.00"

        Me.MercanciaDevuelta.Text = "0.00"
        Me.VentasCredito.Text = "0.00"
        Me.Cobranza.Text = "0.00"
        Me.PorLIquidar.Text = "0.00"

        Me.Recibido.Text = "0.00"
        Me.Faltante.Text = "0.00"

    End Sub

    ''' <summary>
    ''' Pressing Enter in the folio box loads that folio; other keys type normally.
    ''' </summary>
    Private Sub Folio_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Folio.KeyPress
        If (e.KeyChar = Convert.ToChar(Keys.Return)) Then
            Me.LoadLiquidacion(Me.Folio.Text)
        End If
    End Sub

    ''' <summary>
    ''' Opens one connection, reads the liquidation by folio and, for each row, fills the lists and
    ''' computes the amounts. If the folio has no rows, the loop is skipped and the form keeps
    ''' whatever it showed before.
    ''' </summary>
    Public Sub LoadLiquidacion(ByVal FolLiq As String)

        Dim db As DataBase = New DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
        Dim cn As Common.DbConnection
        cn = Nothing

        cn = db.CreateDBConnection()
        cn.Open()

        Dim ds As DataSet = db.FillDataset("SELECT tblLiquidaciones.FEC_LIQ, tblLiquidaciones.RUTA, tblLiquidaciones.COD_VEN, tblLiquidaciones.COD_VEH, tblLiquidaciones.IMPORTE, tblLiquidaciones.ALM_ENT, tblLiquidaciones.VTAS_CRED, tblLiquidaciones.COBRADO, tblLiquidaciones.EN_RUTA, tblLiquidaciones.SALDO FROM tblLiquidaciones WHERE tblLiquidaciones.FOL_LIQ='" + SqlText(FolLiq) + "';")
        Dim saldoAbonos As Decimal
        Dim SaldoFavor As Decimal
        Dim dr As Common.DbDataReader
        Dim dr_source As Common.DbDataReader
        Dim obj As PagoLiquidacion
        Dim j As Int16

        For Each r As DataRow In ds.Tables(0).Rows
            ' EN_RUTA 2 is the only state that allows taking payment and closing, and it locks the
            ' folio box. Any other value reverses all three settings.
            If r.Item("EN_RUTA") = 2 Then
                Me.RecibirPago.Enabled = True
                Me.FunctionUpdate.Enabled = True
                Me.Folio.Enabled = False
            Else
                Me.RecibirPago.Enabled = False
                Me.FunctionUpdate.Enabled = False
                Me.Folio.Enabled = True
            End If

            ' EN_RUTA 3 enables printing. Nothing in this method turns printing off again; only
            ' FillControls does.
            If r.Item("EN_RUTA") = 3 Then
                Me.FunctionPrint.Enabled = True
            End If

            Me.Fecha.Value = Convert.ToDateTime(r.Item("FEC_LIQ"))

            ' The route list is replaced by this liquidation's route alone. If tblRutas has no
            ' matching code, the list stays empty with no selection.
            Me.ListRutas.Items.Clear()
            dr = db.ExecuteReader("SELECT DES_RUTA FROM tblRutas WHERE COD_RUTA='" + SqlText(r.Item("RUTA").ToString) + "' ", cn)

            If (dr.HasRows) Then
                dr.Read()
                Me.ListRutas.Items.Add(New ItemData(dr.GetString(0), r.Item("RUTA").ToString))
                Me.ListRutas.SelectedIndex = 0
            End If

            Dim myFunctions As FunctionsLiquidacion = New FunctionsLiquidacion(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
            ' Reloads the seller list using this row's COD_VEN and then selects the entry whose
            ' CodeItem matches it.
            myFunctions.FillListVendedores(Me.ListVendedores, r.Item("COD_VEN").ToString)

            For j = 0 To Me.ListVendedores.Items.Count - 1
                Dim mItem As ItemData = DirectCast(Me.ListVendedores.Items.Item(j), ItemData)
                If (mItem.CodeItem = r.Item("COD_VEN").ToString) Then
                    Me.ListVendedores.SelectedIndex = j
                    Exit For
                End If
            Next j

            ' The vehicle list is not reloaded. The vehicle is searched only among those
            ' FillControls loaded, and the selection is unchanged if it is not found.
            For j = 0 To Me.ListVehiculos.Items.Count - 1
                Dim mItem As ItemData = DirectCast(Me.ListVehiculos.Items.Item(j), ItemData)
                If (mItem.CodeItem = r.Item("COD_VEH").ToString) Then
                    Me.ListVehiculos.SelectedIndex = j
                    Exit For
                End If
            Next j

            Me.Folio.Text = FolLiq
            SaldoFavor = 0
            saldoAbonos = 0

            ' Needs a seller to have been selected by the loop above; the balance queries below
            ' use its code.
            Dim mItemVen As ItemData = DirectCast(Me.ListVendedores.Items.Item(Me.ListVendedores.SelectedIndex), ItemData)
            ' Sum of this seller's CLIQ charges on all other folios. The current folio is excluded
            ' so its own amount is not counted twice.
            dr_source = db.ExecuteReader("SELECT SUM(tblMovVendedor.IMPORTE) AS SUMACARGOS FROM tblMovVendedor WHERE tblMovVendedor.FOL_LIQ<>'" + SqlText(FolLiq) + "' AND CON_GRL='CLIQ' AND COD_VEN='" + SqlText(mItemVen.CodeItem) + "';", cn)

            If (dr_source.HasRows) Then
                dr_source.Read()
                If (IsDBNull(dr_source.Item("SUMACARGOS"))) Then
                    SaldoFavor = 0.0
                Else
                    SaldoFavor = dr_source.Item("SUMACARGOS")
                End If
            End If

            ' Same sum for ALIQ credits on other folios. An empty SUM comes back as DBNull and
            ' counts as zero.
            dr_source = db.ExecuteReader("SELECT SUM(tblMovVendedor.IMPORTE) AS SUMAABONOS FROM tblMovVendedor WHERE tblMovVendedor.FOL_LIQ<>'" + SqlText(FolLiq) + "' AND CON_GRL='ALIQ' AND COD_VEN='" + SqlText(mItemVen.CodeItem) + "';", cn)
            If (dr_source.HasRows) Then

                dr_source.Read()
                If (IsDBNull(dr_source.Item("SUMAABONOS"))) Then
                    saldoAbonos = 0.0
                Else
                    saldoAbonos = dr_source.Item("SUMAABONOS")
                End If
            End If

            ' Previous balance is charges minus credits, and the seller's balance adds this load.
            ' For example, charges of 5,000 and credits of 3,200 give 1,800; adding an IMPORTE of
            ' 10,000 gives 11,800.
            Me.SaldoAnterior.Text = Convert.ToDecimal(SaldoFavor - saldoAbonos)
            Me.EsteDocumento.Text = Convert.ToDecimal(r.Item("IMPORTE"))
            Me.SaldoVendedor.Text = Convert.ToDecimal(Me.SaldoAnterior.Text) + Convert.ToDecimal(Me.EsteDocumento.Text)

            ' Returned merchandise is the sum of ALIQ movements with concept ERUT on this folio.
            dr_source = db.ExecuteReader("SELECT SUM(tblMovVendedor.IMPORTE) AS SUMAIMPORTE FROM tblMovVendedor WHERE FOL_LIQ='" + SqlText(FolLiq) + "' AND COD_CON='ERUT' AND CON_GRL='ALIQ';", cn)

            If (dr_source.HasRows) Then
                dr_source.Read()
                If (IsDBNull(dr_source.Item("SUMAIMPORTE"))) Then
                    Me.MercanciaDevuelta.Text = "0.00"
                Else
                    Me.MercanciaDevuelta.Text = dr_source.Item("SUMAIMPORTE")
                End If
            End If

            cn.Close()

            Me.VentasCredito.Text = Convert.ToDecimal(r.Item("VTAS_CRED"))
            Me.Cobranza.Text = Convert.ToDecimal(r.Item("COBRADO"))
            ' Amount to settle = load − returns − credit sales + collections, for example 10,000 −
            ' 500 − 2,000 + 1,200 = 8,700.
            Me.PorLIquidar.Text = Convert.ToDecimal(r.Item("IMPORTE")) - Convert.ToDecimal(Me.MercanciaDevuelta.Text) - Convert.ToDecimal(Me.VentasCredito.Text) + Convert.ToDecimal(Me.Cobranza.Text)


            obj = Nothing
            obj = PagoLiquidacion.Instance
            ' The received total comes from the shared payment singleton. Any payments entered
            ' earlier stay in it until CerrarLiquidacion resets that control.
            Me.Recibido.Text = obj.ControlPagoLiquidacion.GetTotal

            ' Faltante is derived and formatted at once. The other boxes are formatted only after
            ' every calculation that reads them back has run.
            Me.Faltante.Text = (Convert.ToDecimal(Me.PorLIquidar.Text) - Convert.ToDecimal(Me.Recibido.Text)).ToString(MSK01)

            Me.SaldoAnterior.Text = Convert.ToDecimal(Me.SaldoAnterior.Text).ToString(MSK01)
            Me.EsteDocumento.Text = Convert.ToDecimal(Me.EsteDocumento.Text).ToString(MSK01)
            Me.SaldoVendedor.Text = Convert.ToDecimal(Me.SaldoVendedor.Text).ToString(MSK01)

            Me.MercanciaDevuelta.Text = Convert.ToDecimal(Me.MercanciaDevuelta.Text).ToString(MSK01)
            Me.VentasCredito.Text = Convert.ToDecimal(Me.VentasCredito.Text).ToString(MSK01)
            Me.Cobranza.Text = Convert.ToDecimal(Me.Cobranza.Text).ToString(MSK01)
            Me.PorLIquidar.Text = Convert.ToDecimal(Me.PorLIquidar.Text).ToString(MSK01)

            Me.Recibido.Text = Convert.ToDecimal(Me.Recibido.Text).ToString(MSK01)

           
        Next r
        cn.Close()
    End Sub

    ''' <summary>
    ''' Asks for confirmation on every close, including Escape and FunctionEscape. On Yes, the box's
    ''' USO_CAJ flag is set to 0 and the form is disposed; on No, the close is cancelled.
    ''' </summary>
    Private Sub LiquidarRuta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If MessageBox.Show("¿Deseas salir?", "Liquidación", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim db As DataBase = New DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
            db.ExecuteCommand("UPDATE tblCajas SET USO_CAJ=0 WHERE COD_CAJ=" & CodCaja & ";")
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Shows the payment dialog with the pending amount as its caption text, then reads its total
    ''' back. Faltante = PorLiquidar − Recibido, so 8,700 − 8,500 = 200.00; it goes negative when
    ''' more is received than owed.
    ''' </summary>
    Private Sub RecibirPago_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecibirPago.Click

        Dim obj As PagoLiquidacion
        obj = Nothing
        obj = PagoLiquidacion.Instance
        obj.ControlPagoLiquidacion.SetPorLiquidar = "Por Liquidar :" + Me.PorLIquidar.Text
        obj.ShowDialog()
        ' Mono leaves this form disabled when the modal payment window ends by hiding itself.
        Me.Enabled = True
        Me.Recibido.Text = obj.ControlPagoLiquidacion.GetTotal
        Me.Faltante.Text = Convert.ToDecimal(Me.PorLIquidar.Text) - Convert.ToDecimal(Me.Recibido.Text)


        Me.Recibido.Text = Convert.ToDecimal(Me.Recibido.Text).ToString(MSK01)
        Me.Faltante.Text = Convert.ToDecimal(Me.Faltante.Text).ToString(MSK01)
    End Sub

    ''' <summary>
    ''' Proceeds only while FunctionUpdate is enabled (EN_RUTA 2) and the user confirms. Returns
    ''' True after closing and resetting the form, and False otherwise. F10 reaches this method even
    ''' when the toolbar item is disabled, so the Enabled test is what guards it.
    ''' </summary>
    Public Function CerrarLiquidacion() As Boolean

        If (Me.FunctionUpdate.Enabled = True AndAlso MessageBox.Show("Deseas cerrar la liquidación", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes) Then
            Dim obj As PagoLiquidacion
            obj = Nothing
            obj = PagoLiquidacion.Instance

            Dim objLiq As Liquidador = New Liquidador(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)

            Dim dgview As DataGridView
            dgview = obj.ControlPagoLiquidacion.GetFormasPago

            ' The amount passed excludes collections: with 8,500 received and 1,200 collected,
            ' 7,300 is sent along with the payment-forms grid.
            objLiq.CierraLiquidacion(Me.Folio.Text, Convert.ToDecimal(Me.Recibido.Text) - Convert.ToDecimal(Me.Cobranza.Text), dgview, 1, CodUser)

            'si se recibio algún pago del efectivo.
            If (Convert.ToDecimal(Me.Recibido.Text) > 0) Then
                ' A received total above zero is credited to the seller under concept ERUT, for
                ' the full received amount.
                Dim tipo1 As String = "ERUT"
                Dim itemVen As ItemData
                itemVen = DirectCast(Me.ListVendedores.Items(Me.ListVendedores.SelectedIndex), ItemData)
                objLiq.GeneraAbonoVendedor(itemVen.CodeItem, Me.Folio.Text, Convert.ToDecimal(Me.Recibido.Text), tipo1)
            End If

            ' Credit sales are also credited to the seller, and the liquidation's SALDO is reduced
            ' by the same amount.
            If (Convert.ToDecimal(Me.VentasCredito.Text) > 0) Then
                Dim tipo As String = "ERUT"

                Dim itemVen As ItemData
                itemVen = DirectCast(Me.ListVendedores.Items(Me.ListVendedores.SelectedIndex), ItemData)

                objLiq.GeneraAbonoVendedor(itemVen.CodeItem, Me.Folio.Text, Convert.ToDecimal(Me.VentasCredito.Text), tipo)


                Dim dbn As DataBase = New DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
                dbn.ExecuteCommand("UPDATE tblLiquidaciones SET SALDO=SALDO - " & Convert.ToDecimal(Me.VentasCredito.Text) & " WHERE FOL_LIQ='" & SqlText(Folio.Text) & "' ")
            End If

            ' Must run before FillControls below, because the ticket reads the folio, the list
            ' selections and the amount boxes from the form.
            PrintDocument()

            If (MessageBox.Show("¿Deseas imprimir el reporte?", "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes) Then
                Dim reporte As ReporteLiquidacion = New ReporteLiquidacion(Application.StartupPath, Folio.Text, Company.Id, Company.CompaniesDBConnection)
                reporte.Preview()
            End If

            ' Resets the payment control and then the form, so the next folio starts with no
            ' payments and zero totals.
            obj.ControlPagoLiquidacion.FillControls(Application.StartupPath, Company.Id)
            Me.FillControls()
            Return True

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Dispatches toolbar actions by item name. KeyDown also calls it with args it builds itself,
    ''' so each case runs whether or not the item is enabled.
    ''' </summary>
    Private Sub FunctionsBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles FunctionsBar.ItemClicked
        Dim ToolItem As ToolStripItem = e.ClickedItem

        Select Case ToolItem.Name

            Case "FunctionNew"
                Call FillControls()
                Exit Select

            Case "FunctionSearch"
                Dim objSearch As SearchDocumentoLiquidaciones = New SearchDocumentoLiquidaciones(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
                objSearch.Show()
                Call LoadLiquidacion(objSearch.PrincipalField)
                Exit Select


            Case "FunctionUpdate"
                ' Closing happens only when VerificarCaja accepts the license file and the current
                ' box code.
                If objPSLicencias.VerificarCaja(sRutaXml, CodCaja) Then
                    Call CerrarLiquidacion()
                End If
                Exit Select


            Case "FunctionPrint"
                ' The report is previewed only for a folio exactly 10 characters long; any other
                ' length does nothing.
                If (Me.Folio.Text.Length = 10) Then
                    Dim reporte As ReporteLiquidacion = New ReporteLiquidacion(Application.StartupPath, Me.Folio.Text, Company.Id, Company.CompaniesDBConnection)
                    reporte.Preview()
                End If

                Exit Select


            Case "FunctionHelp"
                VerAyuda()
                Exit Select

            Case "FunctionEscape"
                Me.Close()
                Exit Select
        End Select
    End Sub

    Private Sub VerAyuda()

        ' Opens the PDF manual in the Ayuda folder with whatever program the system associates
        ' with the file.
        Dim path As String = Application.StartupPath + "\Ayuda\PS_VRLManual.pdf"
        Process.Start(path)

    End Sub

    ''' <summary>
    ''' Maps F2 to new, F4 to search, F10 to close, F1 to help and Escape to exit. There is no key
    ''' for printing. This works through the KeyPreview setting made in Load.
    ''' </summary>
    Private Sub LiquidarRuta_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim FunctionHelpCLick As ToolStripItemClickedEventArgs = New ToolStripItemClickedEventArgs(Me.FunctionHelp)
        Dim FunctionNewCLick As ToolStripItemClickedEventArgs = New ToolStripItemClickedEventArgs(Me.FunctionNew)
        Dim FunctionSearchClick As ToolStripItemClickedEventArgs = New ToolStripItemClickedEventArgs(Me.FunctionSearch)
        Dim FunctionUpdateCLick As ToolStripItemClickedEventArgs = New ToolStripItemClickedEventArgs(Me.FunctionUpdate)
        Dim FunctionEscapeCLick As ToolStripItemClickedEventArgs = New ToolStripItemClickedEventArgs(Me.FunctionEscape)
        Select Case e.KeyCode
            Case Keys.F2
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionNewCLick)
                Exit Select
            Case Keys.F4
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionSearchClick)
                Exit Select
            Case Keys.F10
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionUpdateCLick)
                Exit Select
            Case Keys.F1
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionHelpCLick)
                Exit Select
            Case Keys.Escape
                FunctionsBar_ItemClicked(Me.FunctionsBar, FunctionEscapeCLick)
        End Select

    End Sub


    ''' <summary>
    ''' Builds and prints the settlement ticket: company block, folio, date and time, cashier, route
    ''' and seller, six right-aligned amounts, and signature lines. Any exception stops the printing
    ''' and shows one generic message.
    ''' </summary>
    Private Sub PrintDocument()
        Try
            Dim db As DataBase = New DataBase(Application.StartupPath, Company.Id, Company.CompaniesDBConnection)
            Dim cn As Common.DbConnection
            cn = db.CreateDBConnection()
            cn.Open()

            Dim miprinter As Printer = New Printer(Application.StartupPath)
            Dim ticket As TicketLiquidacion = New TicketLiquidacion(Application.StartupPath, miprinter)
            Dim linea1 As String
            Dim linea2 As String
            Dim linea3 As String
            Dim linea4 As String
            Dim linea5 As String
            Dim tipocambio As String
            Dim fol_liq As String = Folio.Text
            Dim Fec1 As Date = Me.Fecha.Value
            Dim vendedor As String
            Dim vehiculo As String
            Dim aruta As String
            Dim nom_cajero As String
            Dim Faltante As String

            Dim dr As Common.DbDataReader

            ' LEFT JOINs keep the company row even without a matching city or state, in which case
            ' those names come back empty.
            dr = db.ExecuteReader("SELECT NOM_EMP, DIR1_EMP,EXT_EMP,INT_EMP,COL_EMP,CP_EMP, NOM_CID, NOM_EST, RFC1_EMP FROM (tblEmpresa LEFT JOIN tblCiudad ON tblEmpresa.COD_CD=tblCiudad.COD_CID) LEFT JOIN tblEstado ON tblEmpresa.COD_EDO=tblEstado.COD_EST", cn)
            Dim dirfiscal, Ciudad, rfc1 As String
            If (dr.HasRows) Then
                dr.Read()
                ticket.AddDatoEmpresa(dr.Item("NOM_EMP").ToString)


                ' Each address part is appended with its prefix only when it is non-empty. With an
                ' empty interior number, the address reads street, #Ext. value, neighborhood, then
                ' CP value.
                dirfiscal = dr.Item("DIR1_EMP").ToString
                If (dr.Item("EXT_EMP").ToString.Length > 0) Then
                    dirfiscal = dirfiscal + " " + "#Ext. " + dr.Item("EXT_EMP").ToString
                End If

                If (dr.Item("INT_EMP").ToString.Length > 0) Then
                    dirfiscal = dirfiscal + " " + "#Int. " + dr.Item("INT_EMP").ToString
                End If

                If (dr.Item("COL_EMP").ToString.Length > 0) Then
                    dirfiscal = dirfiscal + " " + dr.Item("COL_EMP").ToString
                End If

                If (dr.Item("CP_EMP").ToString.Length > 0) Then
                    dirfiscal = dirfiscal + " " + "CP " + dr.Item("CP_EMP").ToString
                End If

                ticket.AddDatoEmpresa(dirfiscal)

                ' Prints "city, state" when a city exists, otherwise the state alone.
                Ciudad = dr.Item("NOM_CID").ToString
                If (Ciudad.Length > 0) Then
                    ticket.AddDatoEmpresa(Ciudad + ", " + dr.Item("NOM_EST").ToString)
                Else
                    ticket.AddDatoEmpresa(dr.Item("NOM_EST").ToString)
                End If

                ticket.AddDatoEmpresa(dr.Item("RFC1_EMP").ToString)
            End If

            ticket.AddHeaderLine("")
            ticket.AddHeaderLine("     LIQUIDACION DE RUTA")
            ticket.AddHeaderLine("     Folio: " + fol_liq)
            ticket.AddHeaderLine("     Fecha: " + Fec1.ToShortDateString + "   " + Date.Now.ToShortTimeString)
            Dim mItem As ItemData
            'Cajero
            nom_cajero = ""
            ' The cashier comes from MainVentaRuta.CodigoCajero. The name is cut to 25 characters
            ' so it fits on the ticket line.
            dr = db.ExecuteReader("SELECT NOM_USU FROM tblUsuarios WHERE COD_USU='" + SqlText(MainVentaRuta.CodigoCajero) + "'", cn)
            If (dr.HasRows) Then
                dr.Read()
                nom_cajero = dr.Item("NOM_USU").ToString
            End If
            dr.Close()
            If (nom_cajero.Length > 25) Then
                nom_cajero = nom_cajero.Substring(0, 25)
            End If

            ticket.AddHeaderLine("     Cajero: " + nom_cajero)

            ' The route and seller names come from the selected list items, so each list must have
            ' a selection.
            mItem = DirectCast(Me.ListRutas.Items.Item(Me.ListRutas.SelectedIndex), ItemData)
            aruta = mItem.Name
            ticket.AddHeaderLine("     Ruta: " + aruta)

            mItem = DirectCast(Me.ListVendedores.Items.Item(Me.ListVendedores.SelectedIndex), ItemData)
            vendedor = mItem.Name
            ticket.AddHeaderLine("     " + vendedor)

            ticket.AddHeaderLine("")

            ticket.AddHeaderLine("----------------------------------------")
            ' Each label is 28 characters and each amount is left-padded to 12, making 40 to match
            ' the dashed rule. For example, 1,234.50 has 8 characters and gets 4 spaces. Amounts
            ' longer than 12 characters are not padded and push past the width.
            linea1 = Convert.ToDecimal(Me.EsteDocumento.Text).ToString(MSK01)
            If (linea1.Length < 12) Then
                Dim spaces As String = New String(" "c, 12 - linea1.Length)
                linea1 = spaces + linea1
            End If
            ticket.Detalles.Add("Importe de la Carga:        " + linea1)

            linea2 = Convert.ToDecimal(Me.MercanciaDevuelta.Text).ToString(MSK01)
            If (linea2.Length < 12) Then
                Dim spaces As String = New String(" "c, 12 - linea2.Length)
                linea2 = spaces + linea2
            End If
            ticket.Detalles.Add("(-) Devoluciones:           " + linea2)

            linea3 = Convert.ToDecimal(Me.VentasCredito.Text).ToString(MSK01)
            If (linea3.Length < 12) Then
                Dim spaces As String = New String(" "c, 12 - linea3.Length)
                linea3 = spaces + linea3
            End If
            ticket.Detalles.Add("(-) Ventas a Crédito:       " + linea3)


            linea4 = Convert.ToDecimal(Me.Cobranza.Text).ToString(MSK01)
            If (linea4.Length < 12) Then
                Dim spaces As String = New String(" "c, 12 - linea4.Length)
                linea4 = spaces + linea4
            End If
            ticket.Detalles.Add("(+) Cobranza:               " + linea4)

            linea5 = Convert.ToDecimal(Me.Recibido.Text).ToString(MSK01)
            If (linea5.Length < 12) Then
                Dim spaces As String = New String(" "c, 12 - linea5.Length)
                linea5 = spaces + linea5
            End If
            ticket.Detalles.Add("(-) Entregado:              " + linea5)


            ' This local Faltante hides the form's Faltante text box, so the box is reached
            ' through Me.Faltante.
            Faltante = Convert.ToDecimal(Me.Faltante.Text).ToString(MSK01)
            If (Faltante.Length < 12) Then
                Dim spaces As String = New String(" "c, 12 - Faltante.Length)
                Faltante = spaces + Faltante
            End If
            ticket.Detalles.Add("Faltante:                   " + Faltante)

            ticket.AddFooterLine("----------------------------------------")

            ticket.AddFooterLine("")
            ticket.AddFooterLine("")
            ' Two signature blanks, with the seller on the left and the cashier on the right.
            ticket.AddFooterLine("-------------------  -------------------")
            ticket.AddFooterLine("      Vendedor               Cajero     ")
            ticket.AddFooterLine("      Entrega                Recibe     ")

            ticket.Print()
            cn.Close()
        Catch
            MessageBox.Show("Error al tratar de imprimir el ticket", "Información", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


End Class

' Stand-in for the maker's PS_FuncionesVB library: the cash cut of a box (the steps Cortes' obsolete HacerCorte spells out).
Namespace PS_FuncionesVB

    Public Class clsAuxiliarDeCaja
        Private _conexion As String
        Private _tipo As Byte
        Private _caja As UInteger
        Private _folio As String = ""

        Public Sub Initialize(ByVal connectionString As String)
            _conexion = connectionString
        End Sub

        ''' <summary>1 virtual, 2 partial, 3 final.</summary>
        Public WriteOnly Property TipoCorte As Byte
            Set(ByVal value As Byte)
                _tipo = value
            End Set
        End Property

        Public WriteOnly Property CodigoCaja As UInteger
            Set(ByVal value As UInteger)
                _caja = value
            End Set
        End Property

        ''' <summary>Cuts the box's movements up to fecha not yet cut at this level: refuses a partial or final cut of a
        ''' box with sales on hold or in use, stamps the movements with the folio, records the cut and its total,
        ''' advances (partial) or resets (final) the shift. False when no cut was made.</summary>
        Public Function HacerCorte(ByVal arqueo As Byte, ByVal fecha As Date, ByVal providerDB As Byte, ByVal codigoUsuario As String, ByVal usuarioRegistro As String, ByVal impresion As Impresion, ByVal startupPath As String, ByVal opcion As Boolean) As Boolean
            Dim titulo As String = Pacific.FunctionStatic.ReadIni("MENSAJE", "MSG07", startupPath)
            If _tipo > 1 AndAlso Datos.Tabla(_conexion, "SELECT NUM_CAJ FROM tblVentaEnEspera WHERE NUM_CAJ=@p0", _caja).Rows.Count > 0 Then
                MessageBox.Show("No es posible hacer corte a la caja seleccionada" & vbCrLf & "Tiene ventas en espera", "Cortes", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            Dim caja As DataRow = Datos.Tabla(_conexion, "SELECT USO_CAJ,TUR_CAJ FROM tblCajas WHERE COD_CAJ=@p0", _caja).Rows(0)
            If _tipo > 1 Then
                If CInt(caja("USO_CAJ")) <> 0 Then
                    MessageBox.Show("La caja está en uso", titulo, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Return False
                End If
                Datos.Ejecuta(_conexion, "UPDATE tblCajas SET USO_CAJ=-1 WHERE COD_CAJ=@p0", _caja)
            End If

            ' Virtual and partial cuts take the movements without a partial folio, a final one those without a final folio.
            Dim nivel As String = If(_tipo = 3, "FOL_FIN", "FOL_PAR")
            Dim movimientos As DataTable = Datos.Tabla(_conexion, "SELECT NUM_MOV,COD_FRP,COD_CON,IMP_MBA,TIP_CAM,IMP_CAR,COD_SUCU FROM tblAuxCaja WHERE (" & nivel & " IS NULL OR " & nivel & "='') AND FEC_DOC<=@p0 AND COD_CAJ=@p1", fecha.Date, _caja)
            If movimientos.Rows.Count = 0 Then
                MessageBox.Show(Pacific.FunctionStatic.ReadIni("CORTES", "COR03", startupPath), titulo, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Datos.Ejecuta(_conexion, "UPDATE tblCajas SET USO_CAJ=0 WHERE COD_CAJ=@p0", _caja)
                Return False
            End If

            ' Each movement gets the folio of this level and of every lower level it had not passed.
            Dim sello As String = {"", "FOL_VIR=@p0", "FOL_VIR=COALESCE(NULLIF(FOL_VIR,''),@p0),FOL_PAR=@p0", "FOL_PAR=COALESCE(NULLIF(FOL_PAR,''),@p0),FOL_FIN=@p0"}(_tipo)
            _folio = FolioDelCorte(fecha, providerDB, _tipo)
            Dim total As Decimal = 0
            Dim sucursal As String = ""
            For Each m As DataRow In movimientos.Rows
                Datos.Ejecuta(_conexion, "UPDATE tblAuxCaja SET " & sello & " WHERE NUM_MOV=@p1", _folio, m("NUM_MOV"))
                sucursal = CStr(m("COD_SUCU"))
                ' Payment form 5 does not count; a cash withdrawal (RCAJ) subtracts.
                If CInt(m("COD_FRP")) <> 5 Then total += If(CStr(m("COD_CON")) = "RCAJ", -1, 1) * (m("IMP_MBA") + m("TIP_CAM") * m("IMP_CAR"))
            Next
            Datos.Ejecuta(_conexion, "INSERT INTO tblCortes (COD_CAJ,HORA_COR,FECHA_COR,COD_USU,TIP_COR,IMP_COR,FOL_COR,TUR_COR,USU_AUT,COD_SUCU) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)",
                          _caja, DateTime.Now.TimeOfDay, fecha.Date, codigoUsuario, _tipo, total, _folio, caja("TUR_CAJ"), usuarioRegistro, sucursal)

            If _tipo = 2 Then Datos.Ejecuta(_conexion, "UPDATE tblCajas SET TUR_CAJ=TUR_CAJ+1 WHERE COD_CAJ=@p0", _caja)
            If _tipo = 3 Then Datos.Ejecuta(_conexion, "UPDATE tblCajas SET TUR_CAJ=1 WHERE COD_CAJ=@p0", _caja)
            Dim turno As Object = Datos.Tabla(_conexion, "SELECT TUR_CAJ FROM tblCajas WHERE COD_CAJ=@p0", _caja).Rows(0)(0)
            MessageBox.Show("Corte Generado" & vbCrLf & "Total del Corte: " & Format(total, "#,##0.00") & vbCrLf & "Siguiente Turno: " & turno, titulo, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            If _tipo > 1 Then Datos.Ejecuta(_conexion, "UPDATE tblCajas SET USO_CAJ=0 WHERE COD_CAJ=@p0", _caja)
            Return True
        End Function

        ''' <summary>The last cut's totals by payment form: (i, 0) the form, (i, 1) its total.</summary>
        Public ReadOnly Property ArrayDesgloseCorte As System.Array
            Get
                Dim desglose As DataTable = Datos.Desglose(_conexion, _folio)
                Dim arreglo(desglose.Rows.Count - 1, 1) As Object
                For i As Integer = 0 To desglose.Rows.Count - 1
                    arreglo(i, 0) = desglose.Rows(i)(0)
                    arreglo(i, 1) = desglose.Rows(i)(1)
                Next
                Return arreglo
            End Get
        End Property

        Public ReadOnly Property FolioCorte As String
            Get
                Return _folio
            End Get
        End Property

        ''' <summary>Stores the count (clsFrmArqueo.ArrayArqueo: denomination, quantity, amount) under the cut's folio.</summary>
        Public Sub GrabarArqueo(ByVal arqueo As Byte, ByVal arrayArqueo As System.Array, ByVal usuarioRegistro As String, ByVal folioCorte As String)
            For i As Integer = 0 To arrayArqueo.GetUpperBound(0)
                Datos.Ejecuta(_conexion, "INSERT INTO tblArqueos (FOL_COR,DEN_ARQ,CAN_ARQ,IMP_ARQ,USU_REG) VALUES (@p0,@p1,@p2,@p3,@p4)",
                              folioCorte, arrayArqueo(i, 0), arrayArqueo(i, 1), arrayArqueo(i, 2), usuarioRegistro)
            Next
        End Sub

        ''' <summary>The next folio of the date and type: V, P or F, yymmdd, a 3-digit sequence; "" past 999.</summary>
        Public Function FolioDelCorte(ByVal fecha As Date, ByVal providerDB As Byte, ByVal tipoCorte As Byte) As String
            Dim siguiente As Long = CLng(Datos.Tabla(_conexion, "SELECT COUNT(*) FROM tblCortes WHERE FECHA_COR=@p0 AND TIP_COR=@p1", fecha.Date, tipoCorte).Rows(0)(0)) + 1
            If siguiente > 999 Then Return ""
            Return Mid("VPF", tipoCorte, 1) & fecha.ToString("yyMMdd", Globalization.CultureInfo.InvariantCulture) & siguiente.ToString("000")
        End Function
    End Class

    ''' <summary>Parameterized SQL (@p0, @p1...) on a company connection string.</summary>
    Friend Module Datos
        Friend Function Tabla(ByVal conexion As String, ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
            Return New Pacific.DataBase("", conexion, "").Rows(sql, valores)
        End Function

        Friend Sub Ejecuta(ByVal conexion As String, ByVal sql As String, ByVal ParamArray valores() As Object)
            Call New Pacific.DataBase("", conexion, "").Execute(sql, valores)
        End Sub

        ''' <summary>Totals by payment form (COD_FRP, TOTAL) of the movements stamped with a cut's folio (its letter names the level).</summary>
        Friend Function Desglose(ByVal conexion As String, ByVal folio As String) As DataTable
            Return Tabla(conexion, "SELECT COD_FRP,SUM(IF(COD_CON='RCAJ',-1,1)*(IMP_MBA+TIP_CAM*IMP_CAR)) AS TOTAL FROM tblAuxCaja WHERE " & Nivel(folio) & "=@p0 GROUP BY COD_FRP ORDER BY COD_FRP", folio)
        End Function

        ''' <summary>The tblAuxCaja column that holds a cut's folio, named by its letter.</summary>
        Friend Function Nivel(ByVal folio As String) As String
            Return "FOL_" & Choose(InStr("VPF", Left(folio, 1)), "VIR", "PAR", "FIN")
        End Function
    End Module

End Namespace

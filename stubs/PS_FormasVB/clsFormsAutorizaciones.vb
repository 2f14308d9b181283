' Stand-in for the maker's PS_FormasVB library: the sign-in prompts (a small modal dialog of user code and
' password, checked against tblUsuarios.PASS2_USU and the option's right in the company's tblMenusVR), and the
' cash-box prompt, which also picks a free cash box of the asked kind and marks it in use.

Namespace PS_FormasVB

    Public Class clsFormsAutorizaciones
        Private _exitosa As Boolean
        Private _usuario As String = ""
        Private _caja As Short

        ''' <summary>Asks for a user and password; authorized when the password is the user's and the user has menuName.</summary>
        Public Sub MostrarPasswordEntrada(ByVal connectionString As String, ByVal dependencia As Boolean, ByVal proyecto As PSProyectos, ByVal menuName As String)
            _exitosa = False
            Using form As Form = Dialogo("Autorización", Nothing)
                If form.ShowDialog() <> DialogResult.OK Then Return
                _exitosa = Autoriza(connectionString, form, menuName)
            End Using
        End Sub

        ''' <summary>Asks for a free cash box of the kind (combo "Caja") and its cashier's user and password; on
        ''' success the box is marked in use (USO_CAJ=1), Cajero is the user and CodigoCaja the box.</summary>
        Public Sub MostrarCajaPuntoDeVenta(ByVal startupPath As String, ByVal connectionString As String, ByVal providerDB As Byte, ByVal dependencia As Boolean, ByVal companyId As Short, ByVal proyecto As PSProyectos, ByVal tipoCaja As PSTiposDeCaja, ByVal menuName As String)
            _exitosa = False
            Dim cajas As New ComboBox() With {.Name = "Caja", .DropDownStyle = ComboBoxStyle.DropDownList}
            Dim db As New Pacific.DataBase("", connectionString, "")
            For Each caja As DataRow In db.Rows("SELECT COD_CAJ, DES_CAJ FROM tblCajas WHERE USO_CAJ=0 AND TIP_CAJ=@p0 ORDER BY COD_CAJ", CInt(tipoCaja)).Rows
                cajas.Items.Add(New Pacific.ItemData(caja(1).ToString(), caja(0).ToString()))
            Next
            If cajas.Items.Count = 0 Then
                cajas.Dispose()
                MessageBox.Show("No hay ninguna caja libre", "Caja", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            cajas.SelectedIndex = 0
            Using form As Form = Dialogo("Caja", cajas)
                If form.ShowDialog() <> DialogResult.OK OrElse Not Autoriza(connectionString, form, menuName) Then Return
                _caja = CShort(CType(cajas.SelectedItem, Pacific.ItemData).CodeItem)
                _exitosa = db.Execute("UPDATE tblCajas SET USO_CAJ=1 WHERE COD_CAJ=@p0 AND USO_CAJ=0", _caja) = 1
            End Using
        End Sub

        ''' <summary>The modal prompt: an optional control on top, then TextBoxes "Usuario" and "Password" and Button "Aceptar".</summary>
        Private Shared Function Dialogo(ByVal titulo As String, ByVal arriba As Control) As Form
            Dim form As New Form(), usuario As New TextBox(), password As New TextBox(), aceptar As New Button(), cancelar As New Button()
            Dim y As Integer = If(arriba Is Nothing, 0, 30)
            form.Text = titulo
            form.FormBorderStyle = FormBorderStyle.FixedDialog
            form.StartPosition = FormStartPosition.CenterParent
            form.ClientSize = New Size(260, 110 + y)
            If arriba IsNot Nothing Then
                arriba.SetBounds(10, 10, 240, 20)
                form.Controls.Add(arriba)
            End If
            usuario.Name = "Usuario"
            usuario.SetBounds(10, 10 + y, 240, 20)
            password.Name = "Password"
            password.SetBounds(10, 40 + y, 240, 20)
            password.PasswordChar = "*"c
            aceptar.Name = "Aceptar"
            aceptar.Text = "Aceptar"
            aceptar.SetBounds(90, 75 + y, 75, 25)
            aceptar.DialogResult = DialogResult.OK
            cancelar.Text = "Cancelar"
            cancelar.SetBounds(175, 75 + y, 75, 25)
            cancelar.DialogResult = DialogResult.Cancel
            form.Controls.AddRange(New Control() {usuario, password, aceptar, cancelar})
            form.AcceptButton = aceptar
            form.CancelButton = cancelar
            Return form
        End Function

        ''' <summary>True when the dialog's password is its user's and the user has menuName.</summary>
        Private Function Autoriza(ByVal connectionString As String, ByVal form As Form, ByVal menuName As String) As Boolean
            _usuario = form.Controls("Usuario").Text
            Dim stored As DataRowCollection = New Pacific.DataBase("", connectionString, "").Rows("SELECT U.PASS2_USU FROM tblUsuarios U JOIN tblMenusVR M ON M.COD_USUARIO=U.COD_USU WHERE U.COD_USU=@p0 AND M.NOMBRE_OPCION=@p1", _usuario, menuName).Rows
            Return stored.Count > 0 AndAlso New PSRegistros.clsRegistros().Desencriptar(stored(0)(0)) = form.Controls("Password").Text
        End Function

        Public ReadOnly Property AutorizacionExitosa As Boolean
            Get
                Return _exitosa
            End Get
        End Property

        Public ReadOnly Property UsuarioAutoriza As String
            Get
                Return _usuario
            End Get
        End Property

        Public ReadOnly Property Cajero As String
            Get
                Return _usuario
            End Get
        End Property

        Public ReadOnly Property CodigoCaja As Short
            Get
                Return _caja
            End Get
        End Property
    End Class

End Namespace

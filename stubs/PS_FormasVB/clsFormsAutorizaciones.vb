' Stand-in for the maker's PS_FormasVB library: the sign-in prompts (a small modal dialog of user code and
' password, checked against tblUsuarios.PASS2_USU and the option's right in the company's tblMenusVR).
Namespace PS_FormasVB

    Public Class clsFormsAutorizaciones
        Private _exitosa As Boolean
        Private _usuario As String = ""

        ''' <summary>Asks for a user and password; authorized when the password is the user's and the user has menuName.</summary>
        Public Sub MostrarPasswordEntrada(ByVal connectionString As String, ByVal dependencia As Boolean, ByVal proyecto As PSProyectos, ByVal menuName As String)
            _exitosa = False
            Using form As New Form(), usuario As New TextBox(), password As New TextBox(), aceptar As New Button(), cancelar As New Button()
                form.Text = "Autorización"
                form.FormBorderStyle = FormBorderStyle.FixedDialog
                form.StartPosition = FormStartPosition.CenterParent
                form.ClientSize = New Size(260, 110)
                usuario.Name = "Usuario"
                usuario.SetBounds(10, 10, 240, 20)
                password.Name = "Password"
                password.SetBounds(10, 40, 240, 20)
                password.PasswordChar = "*"c
                aceptar.Name = "Aceptar"
                aceptar.Text = "Aceptar"
                aceptar.SetBounds(90, 75, 75, 25)
                aceptar.DialogResult = DialogResult.OK
                cancelar.Text = "Cancelar"
                cancelar.SetBounds(175, 75, 75, 25)
                cancelar.DialogResult = DialogResult.Cancel
                form.Controls.AddRange(New Control() {usuario, password, aceptar, cancelar})
                form.AcceptButton = aceptar
                form.CancelButton = cancelar
                If form.ShowDialog() <> DialogResult.OK Then Return
                _usuario = usuario.Text
                Using conn As New MySqlConnector.MySqlConnection(connectionString)
                    Dim cmd As New MySqlConnector.MySqlCommand("SELECT U.PASS2_USU FROM tblUsuarios U JOIN tblMenusVR M ON M.COD_USUARIO=U.COD_USU WHERE U.COD_USU=@usu AND M.NOMBRE_OPCION=@menu", conn)
                    cmd.Parameters.AddWithValue("@usu", _usuario)
                    cmd.Parameters.AddWithValue("@menu", menuName)
                    conn.Open()
                    Dim stored As Object = cmd.ExecuteScalar()
                    _exitosa = stored IsNot Nothing AndAlso New PSRegistros.clsRegistros().Desencriptar(stored) = password.Text
                End Using
            End Using
        End Sub

        Public Sub MostrarCajaPuntoDeVenta(ByVal startupPath As String, ByVal connectionString As String, ByVal providerDB As Byte, ByVal dependencia As Boolean, ByVal companyId As Short, ByVal proyecto As PSProyectos, ByVal tipoCaja As PSTiposDeCaja, ByVal menuName As String)
            Throw New NotImplementedException("clsFormsAutorizaciones.MostrarCajaPuntoDeVenta")
        End Sub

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
                Throw New NotImplementedException("clsFormsAutorizaciones.Cajero")
            End Get
        End Property

        Public ReadOnly Property CodigoCaja As Short
            Get
                Throw New NotImplementedException("clsFormsAutorizaciones.CodigoCaja")
            End Get
        End Property
    End Class

End Namespace

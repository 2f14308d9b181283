' Stand-in for the maker's PS_FormasVB library: authorization prompts.
Namespace PS_FormasVB

    Public Class clsFormsAutorizaciones
        Public Sub MostrarPasswordEntrada(ByVal connectionString As String, ByVal dependencia As Boolean, ByVal proyecto As PSProyectos, ByVal menuName As String)
            Throw New NotImplementedException("clsFormsAutorizaciones.MostrarPasswordEntrada")
        End Sub

        Public Sub MostrarCajaPuntoDeVenta(ByVal startupPath As String, ByVal connectionString As String, ByVal providerDB As Byte, ByVal dependencia As Boolean, ByVal companyId As Short, ByVal proyecto As PSProyectos, ByVal tipoCaja As PSTiposDeCaja, ByVal menuName As String)
            Throw New NotImplementedException("clsFormsAutorizaciones.MostrarCajaPuntoDeVenta")
        End Sub

        Public ReadOnly Property AutorizacionExitosa As Boolean
            Get
                Throw New NotImplementedException("clsFormsAutorizaciones.AutorizacionExitosa")
            End Get
        End Property

        Public ReadOnly Property UsuarioAutoriza As String
            Get
                Throw New NotImplementedException("clsFormsAutorizaciones.UsuarioAutoriza")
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

' Stand-in for the maker's PS_BaseDatos library: SQL date and time literals.
Namespace PS_BaseDatos

    Public Class clsFormato
        Public Function GenerarFecha(ByVal fecha As Date, ByVal provider As Byte) As String
            Throw New NotImplementedException("clsFormato.GenerarFecha")
        End Function

        Public Function GenerarHora(ByVal hora As Date, ByVal provider As Byte) As String
            Throw New NotImplementedException("clsFormato.GenerarHora")
        End Function
    End Class

End Namespace

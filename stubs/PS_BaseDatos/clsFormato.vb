' Stand-in for the maker's PS_BaseDatos library: SQL date and time literals.
Namespace PS_BaseDatos

    Public Class clsFormato
        ''' <summary>The date as a literal of the provider (4: MySQL/MariaDB, the only one listed).</summary>
        Public Function GenerarFecha(ByVal fecha As Date, ByVal provider As Byte) As String
            Return Literal(fecha, "yyyy-MM-dd", provider)
        End Function

        Public Function GenerarHora(ByVal hora As Date, ByVal provider As Byte) As String
            Return Literal(hora, "HH:mm:ss", provider)
        End Function

        Private Shared Function Literal(ByVal value As Date, ByVal format As String, ByVal provider As Byte) As String
            If provider <> 4 Then Throw New NotSupportedException("clsFormato: provider " & provider)
            Return "'" & value.ToString(format, Globalization.CultureInfo.InvariantCulture) & "'"
        End Function
    End Class

End Namespace

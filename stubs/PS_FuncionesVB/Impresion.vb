' Stand-in for the maker's PS_FuncionesVB library: print detail level.
Namespace PS_FuncionesVB

    Public Enum Impresion
        Detallada
        Resumida
    End Enum

End Namespace

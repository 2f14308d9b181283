' Stand-in for the maker's PS_FormasVB library: project ids.
Namespace PS_FormasVB

    Public Enum PSProyectos
        Liquidaciones
    End Enum

End Namespace

' Stand-in for the maker's PS_FormasVB library: cash-box kinds.
Namespace PS_FormasVB

    Public Enum PSTiposDeCaja
        LIQUIDACION_ENTREGA
    End Enum

End Namespace

' Stand-in for the maker's PS_FormasVB library: cash-box kinds (tblCajas.TIP_CAJ).
Namespace PS_FormasVB

    Public Enum PSTiposDeCaja
        LIQUIDACION_ENTREGA = 1
    End Enum

End Namespace

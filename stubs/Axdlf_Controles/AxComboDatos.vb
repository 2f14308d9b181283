' Stand-in for the maker's Axdlf_Controles ActiveX wrappers: the data combo, which works as AxComboLista does.
Namespace Axdlf_Controles

    Public Class AxComboDatos
        Inherits AxComboLista
    End Class

End Namespace

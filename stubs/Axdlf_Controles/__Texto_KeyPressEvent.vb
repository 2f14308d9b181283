' Stand-in for the maker's Axdlf_Controles ActiveX wrappers: key press event data of AxTexto.
Namespace Axdlf_Controles

    Public Class __Texto_KeyPressEvent
        Inherits EventArgs

        Public keyAscii As Short
    End Class

End Namespace

' Stand-in for the maker's Axdlf_Controles ActiveX wrappers: text box.
Namespace Axdlf_Controles

    Public Class AxTexto
        Inherits System.Windows.Forms.UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event KeyPressEvent(ByVal sender As Object, ByVal e As __Texto_KeyPressEvent)

        ' Placeholder until the catalogues issue's AxTexto merges (take that version).
        Public Property CtlText As String = ""
    End Class

End Namespace

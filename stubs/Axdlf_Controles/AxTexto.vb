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

        Public Property CtlText As String
            Get
                Throw New NotImplementedException("AxTexto.CtlText")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("AxTexto.CtlText")
            End Set
        End Property
    End Class

End Namespace

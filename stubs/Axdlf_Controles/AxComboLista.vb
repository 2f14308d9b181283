' Stand-in for the maker's Axdlf_Controles ActiveX wrappers: fixed-list combo.
Namespace Axdlf_Controles

    Public Class AxComboLista
        Inherits System.Windows.Forms.UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public Event ClickEvent As EventHandler

        Public ReadOnly Property Codigo As String
            Get
                Throw New NotImplementedException("AxComboLista.Codigo")
            End Get
        End Property

        Public ReadOnly Property Descripcion As String
            Get
                Throw New NotImplementedException("AxComboLista.Descripcion")
            End Get
        End Property

        Public Sub Buscar(ByVal codigo As Object)
            Throw New NotImplementedException("AxComboLista.Buscar")
        End Sub

        Public Sub Rellena()
            Throw New NotImplementedException("AxComboLista.Rellena")
        End Sub
    End Class

End Namespace

' Stand-in for the maker's Axdlf_Controles ActiveX wrappers: data-bound combo.
Namespace Axdlf_Controles

    Public Class AxComboDatos
        Inherits System.Windows.Forms.UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Public ReadOnly Property ListCount As Integer
            Get
                Throw New NotImplementedException("AxComboDatos.ListCount")
            End Get
        End Property

        Public WriteOnly Property ListIndex As Integer
            Set(ByVal value As Integer)
                Throw New NotImplementedException("AxComboDatos.ListIndex")
            End Set
        End Property

        Public Property Codigo As String
            Get
                Throw New NotImplementedException("AxComboDatos.Codigo")
            End Get
            Set(ByVal value As String)
                Throw New NotImplementedException("AxComboDatos.Codigo")
            End Set
        End Property

        Public WriteOnly Property Descripcion As String
            Set(ByVal value As String)
                Throw New NotImplementedException("AxComboDatos.Descripcion")
            End Set
        End Property
    End Class

End Namespace

' Stand-in for the maker's Axdlf_Controles ActiveX wrappers: text box.
Namespace Axdlf_Controles

    Public Class AxTexto
        Inherits System.Windows.Forms.UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private WithEvents Texto As New TextBox With {.Dock = DockStyle.Fill}
        ''' <summary>
        ''' OcxState is only stored here and never read, whereas an AxHost-based wrapper restores
        ''' the ActiveX control's saved properties from it.
        ''' </summary>
        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub New()
            Controls.Add(Texto)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>Raised for each key typed; a keyAscii set to 0 discards the key, another value replaces it.</summary>
        Public Event KeyPressEvent(ByVal sender As Object, ByVal e As __Texto_KeyPressEvent)

        Private Sub Texto_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Texto.KeyPress
            Dim args As New __Texto_KeyPressEvent With {.keyAscii = CShort(AscW(e.KeyChar))}
            RaiseEvent KeyPressEvent(Me, args)
            If args.keyAscii = 0 Then e.Handled = True Else e.KeyChar = ChrW(args.keyAscii)
        End Sub

        Public Property CtlText As String
            Get
                Return Texto.Text
            End Get
            Set(ByVal value As String)
                Texto.Text = value
            End Set
        End Property
    End Class

End Namespace

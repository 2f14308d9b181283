' Stand-in for the maker's Axdlf_Controles ActiveX wrappers: the combo boxes of (code, description) items.
' The list the lost OcxState held is handed over by the form (ConnectionString and Query, code first) and read by Rellena().
Namespace Axdlf_Controles

    Public Class AxComboLista
        Inherits System.Windows.Forms.UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private WithEvents Lista As New ComboBox With {.Dock = DockStyle.Fill, .DropDownStyle = ComboBoxStyle.DropDownList}
        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property ConnectionString As String
        Public Property Query As String

        Public Event ClickEvent As EventHandler

        Public Sub New()
            Controls.Add(Lista)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>(Re)reads the list from Query.</summary>
        Public Sub Rellena()
            Lista.Items.Clear()
            For Each row As DataRow In New Pacific.DataBase("", ConnectionString, "").Rows(Query).Rows
                Lista.Items.Add(New Pacific.ItemData(Convert.ToString(row(1)), Convert.ToString(row(0))))
            Next
        End Sub

        ''' <summary>Selects the item of that code (none when no item has it).</summary>
        Public Sub Buscar(ByVal codigo As Object)
            Lista.SelectedIndex = -1
            For i As Integer = 0 To Lista.Items.Count - 1
                If CType(Lista.Items(i), Pacific.ItemData).CodeItem = Convert.ToString(codigo) Then Lista.SelectedIndex = i
            Next
        End Sub

        Public ReadOnly Property ListCount As Integer
            Get
                Return Lista.Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return Lista.SelectedIndex
            End Get
            Set(ByVal value As Integer)
                Lista.SelectedIndex = value
            End Set
        End Property

        ''' <summary>The current item's code; "" when none. Setting it selects that code.</summary>
        Public Property Codigo As String
            Get
                Return If(Lista.SelectedItem Is Nothing, "", CType(Lista.SelectedItem, Pacific.ItemData).CodeItem)
            End Get
            Set(ByVal value As String)
                Buscar(value)
            End Set
        End Property

        ''' <summary>The current item's description; setting it shows that text when no item is selected.</summary>
        Public Property Descripcion As String
            Get
                Return If(Lista.SelectedItem Is Nothing, "", Lista.SelectedItem.ToString())
            End Get
            Set(ByVal value As String)
                If Lista.SelectedItem Is Nothing Then Lista.Text = value
            End Set
        End Property

        Private Sub Lista_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles Lista.SelectionChangeCommitted
            RaiseEvent ClickEvent(Me, e)
        End Sub
    End Class

End Namespace

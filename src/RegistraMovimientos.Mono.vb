' Mono's DataGridView inserts a cell assigned through DataGrid.Item(column, row) = cell instead of replacing the cell
' there, so the row's later cells move one place on (the price lands out of its column). This drops the replaced cell,
' as .NET does, for the unit cells the screen replaces.
Partial Class RegistraMovimientos
    Private Sub DataGrid_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles DataGrid.RowsAdded
        For i As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            AddHandler DataGrid.Rows(i).Cells.CollectionChanged, AddressOf CellReplaced
        Next
    End Sub

    Private Sub CellReplaced(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        Dim cells As DataGridViewCellCollection = CType(sender, DataGridViewCellCollection)
        If e.Action = System.ComponentModel.CollectionChangeAction.Add AndAlso cells.Count > DataGrid.Columns.Count Then
            cells.RemoveAt(cells.IndexOf(CType(e.Element, DataGridViewCell)) + 1)
        End If
    End Sub

    ' Mono draws no text whose line does not fit the label: the total's bold Arial line (Liberation Sans, setup.sh) needs 17 px.
    Private Sub TotalFits(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Total.Height = 17
    End Sub
End Class

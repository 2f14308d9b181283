' Stand-in for the maker's PS_FormasVB library: the cash-count dialog (a quantity per denomination, its amounts and the total).
Namespace PS_FormasVB

    Public Class clsFrmArqueo
        Private Shared ReadOnly Denominaciones() As Decimal = {1000D, 500D, 200D, 100D, 50D, 20D, 10D, 5D, 2D, 1D, 0.5D}
        Private _arqueo(0, 2) As Object

        ''' <summary>Shows the modal count (DataGridView "Grid", column "Cantidad"; Label "Total"). Accepted, ArrayArqueo holds
        ''' (denomination, quantity, amount) per denomination; cancelled, its (0, 0) is empty.</summary>
        Public Sub Show(ByVal connectionString As String, ByVal rutaManual As Object)
            ReDim _arqueo(0, 2)
            Using form As New Form With {.Text = "Arqueo de caja", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(330, 380)},
                  grid As New DataGridView With {.Name = "Grid", .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False},
                  total As New Label With {.Name = "Total", .Text = "0.00", .TextAlign = ContentAlignment.MiddleRight},
                  aceptar As New Button With {.Name = "Aceptar", .Text = "Aceptar", .DialogResult = DialogResult.OK},
                  cancelar As New Button With {.Text = "Cancelar", .DialogResult = DialogResult.Cancel}
                grid.SetBounds(10, 10, 310, 290)
                total.SetBounds(170, 305, 150, 25)
                aceptar.SetBounds(160, 340, 75, 28)
                cancelar.SetBounds(245, 340, 75, 28)
                grid.Columns.Add("Denominacion", "Denominación")
                grid.Columns.Add("Cantidad", "Cantidad")
                grid.Columns.Add("Importe", "Importe")
                grid.Columns("Denominacion").ReadOnly = True
                grid.Columns("Importe").ReadOnly = True
                For Each d As Decimal In Denominaciones
                    grid.Rows.Add(d, 0, 0D)
                Next
                AddHandler grid.CellValueChanged,
                    Sub(s, e)
                        If e.ColumnIndex <> 1 Then Return
                        Dim fila As DataGridViewRow = grid.Rows(e.RowIndex)
                        fila.Cells(2).Value = fila.Cells(0).Value * Cantidad(fila)
                        Dim suma As Decimal = 0
                        For Each r As DataGridViewRow In grid.Rows
                            suma += r.Cells(2).Value
                        Next
                        total.Text = Format(suma, "#,##0.00")
                    End Sub
                form.Controls.AddRange(New Control() {grid, total, aceptar, cancelar})
                form.AcceptButton = aceptar
                form.CancelButton = cancelar
                If form.ShowDialog() <> DialogResult.OK Then Return
                grid.EndEdit()
                ReDim _arqueo(grid.Rows.Count - 1, 2)
                For i As Integer = 0 To grid.Rows.Count - 1
                    _arqueo(i, 0) = grid.Rows(i).Cells(0).Value
                    _arqueo(i, 1) = Cantidad(grid.Rows(i))
                    _arqueo(i, 2) = grid.Rows(i).Cells(2).Value
                Next
            End Using
        End Sub

        Private Shared Function Cantidad(ByVal fila As DataGridViewRow) As Integer
            Return CInt(Val(Convert.ToString(fila.Cells(1).Value)))
        End Function

        Public ReadOnly Property ArrayArqueo As System.Array
            Get
                Return _arqueo
            End Get
        End Property
    End Class

End Namespace

Namespace Controles

    ''' <summary>Registro de carga: creates a settlement (EN_RUTA 0) with the goods to load, or edits a registered one.</summary>
    Public Class ControlRegistraCarga
        Inherits ControlCarga

        Public Sub New()
            MyBase.New(False)
        End Sub

        Public Function UpdateLiquidacion() As Boolean
            Return GuardarCarga()
        End Function

        ''' <summary>Drops the rows of the selected cells (not while a cell is being typed in).</summary>
        Public Sub DeleteRows()
            If Grid.IsCurrentCellInEditMode Then Return
            For Each row As DataGridViewRow In Grid.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) c.OwningRow).Distinct().ToList()
                If Not row.IsNewRow Then Grid.Rows.Remove(row)
            Next
            ShowTotal()
        End Sub
    End Class

End Namespace

Namespace Controles

    Public Class ControlPagoLiquidacion
        Inherits UserControl

        Public Sub FillControls(ByVal startupPath As String, ByVal companyId As Short)
            Throw New NotImplementedException("ControlPagoLiquidacion.FillControls")
        End Sub

        Public Function GetTotal() As Decimal
            Throw New NotImplementedException("ControlPagoLiquidacion.GetTotal")
        End Function

        Public WriteOnly Property SetPorLiquidar As String
            Set(ByVal value As String)
                Throw New NotImplementedException("ControlPagoLiquidacion.SetPorLiquidar")
            End Set
        End Property

        Public Function GetFormasPago() As DataGridView
            Throw New NotImplementedException("ControlPagoLiquidacion.GetFormasPago")
        End Function
    End Class

End Namespace

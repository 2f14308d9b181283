Namespace Controles

    Public Class ControlRegistraCarga
        Inherits UserControl

        Public Sub FillControl(ByVal startupPath As String, ByVal codigoUsuario As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ControlRegistraCarga.FillControl")
        End Sub

        Public Sub LoadLiquidacion(ByVal folio As String)
            Throw New NotImplementedException("ControlRegistraCarga.LoadLiquidacion")
        End Sub

        Public Sub SearchArticulos()
            Throw New NotImplementedException("ControlRegistraCarga.SearchArticulos")
        End Sub

        Public Function UpdateLiquidacion() As Boolean
            Throw New NotImplementedException("ControlRegistraCarga.UpdateLiquidacion")
        End Function

        Public Sub DeleteRows()
            Throw New NotImplementedException("ControlRegistraCarga.DeleteRows")
        End Sub
    End Class

End Namespace

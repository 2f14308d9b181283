Namespace Controles

    Public Class ControlCargaCamion
        Inherits UserControl

        Public Sub FillControl(ByVal startupPath As String, ByVal codigoUsuario As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ControlCargaCamion.FillControl")
        End Sub

        Public Sub DeleteLiquidacion()
            Throw New NotImplementedException("ControlCargaCamion.DeleteLiquidacion")
        End Sub

        Public Sub LoadLiquidacion(ByVal folio As String)
            Throw New NotImplementedException("ControlCargaCamion.LoadLiquidacion")
        End Sub

        Public Sub SearchClientes()
            Throw New NotImplementedException("ControlCargaCamion.SearchClientes")
        End Sub

        Public Sub SearchArticulos()
            Throw New NotImplementedException("ControlCargaCamion.SearchArticulos")
        End Sub

        Public Function UpdateSalidaRuta() As Boolean
            Throw New NotImplementedException("ControlCargaCamion.UpdateSalidaRuta")
        End Function
    End Class

End Namespace

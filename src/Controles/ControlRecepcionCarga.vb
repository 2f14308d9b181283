Namespace Controles

    Public Class ControlRecepcionCarga
        Inherits UserControl

        Public Sub FillControl(ByVal startupPath As String, ByVal codigoUsuario As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ControlRecepcionCarga.FillControl")
        End Sub

        Public Sub LoadLiquidacion(ByVal folio As String)
            Throw New NotImplementedException("ControlRecepcionCarga.LoadLiquidacion")
        End Sub

        Public Sub ConfirmarRecepcion()
            Throw New NotImplementedException("ControlRecepcionCarga.ConfirmarRecepcion")
        End Sub
    End Class

End Namespace

Namespace Controles

    Public Class ControlParametros
        Inherits UserControl

        Public Sub FillList(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            Throw New NotImplementedException("ControlParametros.FillList")
        End Sub

        Public Sub UpdateList()
            Throw New NotImplementedException("ControlParametros.UpdateList")
        End Sub
    End Class

End Namespace

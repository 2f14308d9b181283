Namespace Controles

    ''' <summary>The route-sales settings of [VTA EN RUTA] in VentaRuta.ini, listed for editing.</summary>
    Public Class ControlParametros
        Inherits UserControl

        ''' <summary>
        ''' Shows the keys in Claves with their values from section [VTA EN RUTA] and writes any
        ''' edits back. FillList remembers the folder and must run before UpdateList, which writes
        ''' every row back under its key.
        ''' </summary>
        Private Shared ReadOnly Claves() As String = {"PATHXML", "TIPOVEND", "CODARTIC"}
        Friend ReadOnly Lista As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}
        Private carpeta As String

        Public Sub New()
            Lista.Columns.Add("Parametro", "Parámetro")
            Lista.Columns.Add("Valor", "Valor")
            Lista.Columns(0).ReadOnly = True
            Lista.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            Controls.Add(Lista)
        End Sub

        Public Sub FillList(ByVal startupPath As String, ByVal companyId As Short, ByVal companiesDB As String)
            carpeta = startupPath
            Lista.Rows.Clear()
            For Each clave As String In Claves
                Lista.Rows.Add(clave, ReadIni("VTA EN RUTA", clave, carpeta))
            Next
        End Sub

        Public Sub UpdateList()
            ' Commits the cell being typed in, so its last edit is written too.
            Lista.EndEdit()
            For Each row As DataGridViewRow In Lista.Rows
                ' Every row is written, changed or not. An empty cell is written as "" because
                ' Convert.ToString(Nothing) gives "".
                WriteIni("VTA EN RUTA", row.Cells(0).Value, Convert.ToString(row.Cells(1).Value), carpeta)
            Next
        End Sub
    End Class

End Namespace

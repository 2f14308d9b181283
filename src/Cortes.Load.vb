Partial Class Cortes
    ''' <summary>The cash boxes in Cajas, today's date and the folio of the checked type for it.</summary>
    Private Sub Cortes_Load(ByVal sender As Object, ByVal e As EventArgs)
        Cajas.ConnectionString = Company.ConnectionString
        Cajas.Query = "SELECT COD_CAJ, DES_CAJ FROM tblCajas ORDER BY COD_CAJ"
        Cajas.Rellena()
        Fecha.Value = Date.Today
        Folio.Text = FolioDelCorte()
    End Sub
End Class

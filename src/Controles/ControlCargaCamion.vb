Namespace Controles

    ''' <summary>Carga de camión: a registered settlement's goods as they really went on the truck, valued for a customer;
    ''' saving sends it on route (EN_RUTA 1).</summary>
    Public Class ControlCargaCamion
        Inherits ControlCarga

        Public Sub New()
            MyBase.New(True)
        End Sub

        ''' <summary>F3: deletes the registered settlement on screen, after its question.</summary>
        Public Sub DeleteLiquidacion()
            If Estado <> 0 Then
                MessageBox.Show("Busca (F4) la liquidación registrada que deseas eliminar.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If MessageBox.Show(ReadIni("MENSAJE", "MSG02", startupPath), "Información", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            db.Execute("DELETE FROM tblCargas WHERE FOL_LIQ=@p0", Folio.Text)
            db.Execute("DELETE FROM tblLiquidaciones WHERE FOL_LIQ=@p0 AND EN_RUTA=0", Folio.Text)
            FillControl(startupPath, codigoUsuario, companyId, companiesDB)
        End Sub

        ''' <summary>F6: the customer whose prices value the load.</summary>
        Public Sub SearchClientes()
            Dim search As New Pacific.SearchClientes(startupPath, companyId, companiesDB)
            search.Show()
            If search.PrincipalField.Length = 0 Then Return
            SetCliente(search.PrincipalField)
            PriceAll()
        End Sub

        ''' <summary>F10: saves the goods, posts the load as the seller's charge (CLIQ), sets EN_RUTA 1 and writes the
        ''' settlement file PATHXML\&lt;FOL_LIQ&gt;.Xml.</summary>
        Public Function UpdateSalidaRuta() As Boolean
            If Estado <> 0 Then
                MessageBox.Show("Busca (F4) la liquidación registrada que sale a ruta.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False
            End If
            If Not GuardarCarga() Then Return False
            db.Execute("INSERT INTO tblMovVendedor (COD_VEN, FOL_LIQ, FEC_MOV, CON_GRL, COD_CON, IMPORTE) SELECT COD_VEN, FOL_LIQ, NOW(), 'CLIQ', 'SRUT', IMPORTE FROM tblLiquidaciones WHERE FOL_LIQ=@p0", Folio.Text)
            db.Execute("UPDATE tblLiquidaciones SET EN_RUTA=1, ALM_ENT=@p1 WHERE FOL_LIQ=@p0", Folio.Text, codigoUsuario)
            Dim archivo As New GlobalContainer With {.LiquidationFolio = Folio.Text}
            archivo.AddLiquidationFolio()
            archivo.SaveFile(ReadIni("VTA EN RUTA", "PATHXML", startupPath) & "\")
            Estado = 1
            Return True
        End Function
    End Class

End Namespace

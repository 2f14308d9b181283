Namespace Controles

    ''' <summary>The payments of a settlement: one row per payment form (tblFormasPago) with the amount received in it.</summary>
    Public Class ControlPagoLiquidacion
        Inherits UserControl

        ''' <summary>
        ''' Shows one editable amount per payment form and adds those amounts up. FillControls must
        ''' run first to list the forms; the user then types amounts in IMPORTE, and GetTotal sums
        ''' them. The PorLiquidar label shows whatever text the owner sets through SetPorLiquidar,
        ''' and GetFormasPago hands out the grid itself to callers that read its rows.
        ''' </summary>
        Private ReadOnly PorLiquidar As New Label() With {.Name = "PorLiquidar", .AutoSize = True, .Location = New Point(20, 25)}
        ''' <summary>
        ''' The user can neither add nor delete rows, so the grid holds exactly the listed payment
        ''' forms.
        ''' </summary>
        Private ReadOnly FormasPago As New DataGridView() With {.Name = "FormasPago", .Location = New Point(20, 60), .Size = New Size(830, 380),
            .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False}

        Public Sub New()
            FormasPago.Columns.Add("COD_FRP", "Clave")
            FormasPago.Columns.Add("DES_FRP", "Forma de pago")
            FormasPago.Columns.Add("IMPORTE", "Importe")
            ' The code and description columns are read-only, leaving IMPORTE as the only column
            ' the user can edit.
            FormasPago.Columns("COD_FRP").ReadOnly = True
            FormasPago.Columns("DES_FRP").ReadOnly = True
            FormasPago.Columns("DES_FRP").Width = 400
            ' With a Decimal ValueType, typed amounts are parsed to Decimal and shown with two
            ' decimals.
            FormasPago.Columns("IMPORTE").ValueType = GetType(Decimal)
            FormasPago.Columns("IMPORTE").DefaultCellStyle.Format = "#,##0.00"
            Controls.Add(PorLiquidar)
            Controls.Add(FormasPago)
        End Sub

        ''' <summary>Lists the company's payment forms, each with 0.00.</summary>
        Public Sub FillControls(ByVal startupPath As String, ByVal companyId As Short)
            ' The connection is built from Company.CompaniesDBConnection, not from a string passed
            ' in by the caller.
            Dim db As New DataBase(startupPath, companyId, Company.CompaniesDBConnection)
            FormasPago.Rows.Clear()
            For Each r As DataRow In db.FillDataset("SELECT COD_FRP, DES_FRP FROM tblFormasPago ORDER BY COD_FRP").Tables(0).Rows
                ' Each form starts at 0D, so an untouched row adds zero to the total.
                FormasPago.Rows.Add(r("COD_FRP"), r("DES_FRP"), 0D)
            Next
        End Sub

        ''' <summary>The sum received in every payment form.</summary>
        Public Function GetTotal() As Decimal
            Dim total As Decimal = 0
            For Each row As DataGridViewRow In FormasPago.Rows
                ' A cleared cell holds Nothing or DBNull and is skipped instead of being
                ' converted.
                If Not IsDBNull(row.Cells("IMPORTE").Value) AndAlso row.Cells("IMPORTE").Value IsNot Nothing Then total += Convert.ToDecimal(row.Cells("IMPORTE").Value)
            Next
            Return total
        End Function

        Public WriteOnly Property SetPorLiquidar As String
            Set(ByVal value As String)
                PorLiquidar.Text = value
            End Set
        End Property

        ''' <summary>The grid of payment forms: columns COD_FRP, DES_FRP and IMPORTE.</summary>
        Public Function GetFormasPago() As DataGridView
            Return FormasPago
        End Function
    End Class

End Namespace

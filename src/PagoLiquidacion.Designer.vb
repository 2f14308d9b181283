<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PagoLiquidacion
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PagoLiquidacion))
        Me.Regresar = New System.Windows.Forms.Button()
        Me.Borrar = New System.Windows.Forms.Button()
        Me.ControlPagoLiquidacion = New Controles.ControlPagoLiquidacion()
        Me.SuspendLayout()
        '
        'Regresar
        '
        Me.Regresar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Regresar.Location = New System.Drawing.Point(340, 469)
        Me.Regresar.Margin = New System.Windows.Forms.Padding(4)
        Me.Regresar.Name = "Regresar"
        Me.Regresar.Size = New System.Drawing.Size(159, 38)
        Me.Regresar.TabIndex = 22
        Me.Regresar.Text = "&Regresar"
        Me.Regresar.UseVisualStyleBackColor = True
        '
        'Borrar
        '
        Me.Borrar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Borrar.Location = New System.Drawing.Point(106, 469)
        Me.Borrar.Margin = New System.Windows.Forms.Padding(4)
        Me.Borrar.Name = "Borrar"
        Me.Borrar.Size = New System.Drawing.Size(159, 38)
        Me.Borrar.TabIndex = 21
        Me.Borrar.Text = "&Borrar"
        Me.Borrar.UseVisualStyleBackColor = True
        '
        'ControlPagoLiquidacion
        '
        Me.ControlPagoLiquidacion.Location = New System.Drawing.Point(0, -9)
        Me.ControlPagoLiquidacion.Margin = New System.Windows.Forms.Padding(4)
        Me.ControlPagoLiquidacion.Name = "ControlPagoLiquidacion"
        Me.ControlPagoLiquidacion.Size = New System.Drawing.Size(955, 590)
        Me.ControlPagoLiquidacion.TabIndex = 0
        '
        'PagoLiquidacion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.AliceBlue
        Me.ClientSize = New System.Drawing.Size(873, 520)
        Me.Controls.Add(Me.Regresar)
        Me.Controls.Add(Me.Borrar)
        Me.Controls.Add(Me.ControlPagoLiquidacion)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PagoLiquidacion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PAGO DE LIQUIDACIONES"
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Regresar As System.Windows.Forms.Button
    Private WithEvents Borrar As System.Windows.Forms.Button
    Public WithEvents ControlPagoLiquidacion As Controles.ControlPagoLiquidacion
End Class

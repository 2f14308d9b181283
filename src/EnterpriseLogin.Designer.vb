<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EnterpriseLogin
  Inherits System.Windows.Forms.Form

  'Form reemplaza a Dispose para limpiar la lista de componentes.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Requerido por el Diseñador de Windows Forms
  Private components As System.ComponentModel.IContainer

  'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
  'Se puede modificar usando el Diseñador de Windows Forms.  
  'No lo modifique con el editor de código.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EnterpriseLogin))
    Me.ListEnterprises = New System.Windows.Forms.ListView
    Me.Number = New System.Windows.Forms.ColumnHeader
    Me.NameEnterprise = New System.Windows.Forms.ColumnHeader
    Me.SuspendLayout()
    '
    'ListEnterprises
    '
    Me.ListEnterprises.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Number, Me.NameEnterprise})
    Me.ListEnterprises.FullRowSelect = True
    Me.ListEnterprises.Location = New System.Drawing.Point(16, 18)
    Me.ListEnterprises.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.ListEnterprises.MultiSelect = False
    Me.ListEnterprises.Name = "ListEnterprises"
    Me.ListEnterprises.Size = New System.Drawing.Size(604, 271)
    Me.ListEnterprises.TabIndex = 0
    Me.ListEnterprises.UseCompatibleStateImageBehavior = False
    Me.ListEnterprises.View = System.Windows.Forms.View.Details
    '
    'Number
    '
    Me.Number.Text = "#"
    Me.Number.Width = 50
    '
    'NameEnterprise
    '
    Me.NameEnterprise.Text = "Nombre"
    Me.NameEnterprise.Width = 400
    '
    'EnterpriseLogin
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.AliceBlue
    Me.ClientSize = New System.Drawing.Size(637, 308)
    Me.Controls.Add(Me.ListEnterprises)
    Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "EnterpriseLogin"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "ABRIR EMPRESA"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ListEnterprises As System.Windows.Forms.ListView
  Friend WithEvents Number As System.Windows.Forms.ColumnHeader
  Friend WithEvents NameEnterprise As System.Windows.Forms.ColumnHeader
End Class

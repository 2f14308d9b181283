<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Entrada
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Entrada))
        Me.Label8 = New System.Windows.Forms.Label
        Me.PacificPage = New System.Windows.Forms.LinkLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Cancel = New System.Windows.Forms.Button
        Me.Accept = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Pass = New System.Windows.Forms.TextBox
        Me.User = New System.Windows.Forms.TextBox
        Me.Enterprises = New System.Windows.Forms.ComboBox
        Me.lblRazonSocial = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Calibri", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(22, 468)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(500, 39)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "VENTA EN RUTA Y LIQUIDACIONES v."
        '
        'PacificPage
        '
        Me.PacificPage.ActiveLinkColor = System.Drawing.Color.MidnightBlue
        Me.PacificPage.AutoSize = True
        Me.PacificPage.BackColor = System.Drawing.Color.Transparent
        Me.PacificPage.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PacificPage.ForeColor = System.Drawing.Color.MidnightBlue
        Me.PacificPage.LinkColor = System.Drawing.Color.AliceBlue
        Me.PacificPage.Location = New System.Drawing.Point(775, 260)
        Me.PacificPage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.PacificPage.Name = "PacificPage"
        Me.PacificPage.Size = New System.Drawing.Size(174, 19)
        Me.PacificPage.TabIndex = 6
        Me.PacificPage.TabStop = True
        Me.PacificPage.Text = "www.vendorsite.example"
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.AliceBlue
        Me.Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Cancel.Image = My.Resources.Resources.Salir321
        Me.Cancel.Location = New System.Drawing.Point(0, 0)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(70, 70)
        Me.Cancel.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.Cancel, "Cancelar")
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'Accept
        '
        Me.Accept.BackColor = System.Drawing.Color.AliceBlue
        Me.Accept.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Accept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Accept.Image = My.Resources.Resources.Llave32x32
        Me.Accept.Location = New System.Drawing.Point(481, 354)
        Me.Accept.Margin = New System.Windows.Forms.Padding(4)
        Me.Accept.Name = "Accept"
        Me.Accept.Size = New System.Drawing.Size(70, 70)
        Me.Accept.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.Accept, "Aceptar")
        Me.Accept.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.AliceBlue
        Me.Label3.Font = New System.Drawing.Font("Calibri", 19.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(255, 355)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 32)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "[Contraseña]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.AliceBlue
        Me.Label2.Font = New System.Drawing.Font("Calibri", 19.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(35, 355)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 32)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "[Usuario]"
        '
        'Pass
        '
        Me.Pass.BackColor = System.Drawing.Color.AliceBlue
        Me.Pass.Font = New System.Drawing.Font("Calibri", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pass.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Pass.Location = New System.Drawing.Point(252, 352)
        Me.Pass.Margin = New System.Windows.Forms.Padding(4)
        Me.Pass.MaxLength = 10
        Me.Pass.Name = "Pass"
        Me.Pass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Pass.Size = New System.Drawing.Size(174, 42)
        Me.Pass.TabIndex = 8
        '
        'User
        '
        Me.User.BackColor = System.Drawing.Color.AliceBlue
        Me.User.Font = New System.Drawing.Font("Calibri", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.User.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.User.Location = New System.Drawing.Point(29, 352)
        Me.User.Margin = New System.Windows.Forms.Padding(4)
        Me.User.MaxLength = 10
        Me.User.Name = "User"
        Me.User.Size = New System.Drawing.Size(174, 42)
        Me.User.TabIndex = 7
        '
        'Enterprises
        '
        Me.Enterprises.BackColor = System.Drawing.Color.AliceBlue
        Me.Enterprises.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Enterprises.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Enterprises.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.Enterprises.FormattingEnabled = True
        Me.Enterprises.Location = New System.Drawing.Point(29, 280)
        Me.Enterprises.Margin = New System.Windows.Forms.Padding(4)
        Me.Enterprises.Name = "Enterprises"
        Me.Enterprises.Size = New System.Drawing.Size(522, 37)
        Me.Enterprises.TabIndex = 14
        '
        'lblRazonSocial
        '
        Me.lblRazonSocial.BackColor = System.Drawing.Color.Transparent
        Me.lblRazonSocial.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRazonSocial.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.lblRazonSocial.Location = New System.Drawing.Point(22, 217)
        Me.lblRazonSocial.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRazonSocial.Name = "lblRazonSocial"
        Me.lblRazonSocial.Size = New System.Drawing.Size(529, 59)
        Me.lblRazonSocial.TabIndex = 23
        Me.lblRazonSocial.Text = "Razón social"
        '
        'Entrada
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(959, 538)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.User)
        Me.Controls.Add(Me.lblRazonSocial)
        Me.Controls.Add(Me.Enterprises)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.Accept)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Pass)
        Me.Controls.Add(Me.PacificPage)
        Me.Controls.Add(Me.Label8)
        Me.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Entrada"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Entrada"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PacificPage As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Accept As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Pass As System.Windows.Forms.TextBox
    Friend WithEvents User As System.Windows.Forms.TextBox
    Friend WithEvents Enterprises As System.Windows.Forms.ComboBox
    Friend WithEvents lblRazonSocial As System.Windows.Forms.Label
End Class

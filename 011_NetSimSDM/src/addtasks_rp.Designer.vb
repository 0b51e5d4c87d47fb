<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class addtasks_rp
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Label13 = New System.Windows.Forms.Label
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.Label14 = New System.Windows.Forms.Label
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.SecretPass = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Banner = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.DomainName = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Hostname = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Black
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.Panel9)
        Me.Panel5.Controls.Add(Me.Panel10)
        Me.Panel5.Location = New System.Drawing.Point(3, 37)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(575, 541)
        Me.Panel5.TabIndex = 16
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.White
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Location = New System.Drawing.Point(289, 1)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel8.Size = New System.Drawing.Size(285, 21)
        Me.Panel8.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Location = New System.Drawing.Point(1, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(284, 20)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "Item Value"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.White
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Location = New System.Drawing.Point(1, 1)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel9.Size = New System.Drawing.Size(287, 21)
        Me.Panel9.TabIndex = 1
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Location = New System.Drawing.Point(1, 1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(286, 20)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "Item Name"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.White
        Me.Panel10.Controls.Add(Me.SecretPass)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.Banner)
        Me.Panel10.Controls.Add(Me.Label7)
        Me.Panel10.Controls.Add(Me.DomainName)
        Me.Panel10.Controls.Add(Me.Label5)
        Me.Panel10.Controls.Add(Me.Hostname)
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Location = New System.Drawing.Point(1, 23)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(573, 516)
        Me.Panel10.TabIndex = 0
        '
        'SecretPass
        '
        Me.SecretPass.BackColor = System.Drawing.Color.White
        Me.SecretPass.Location = New System.Drawing.Point(287, 50)
        Me.SecretPass.Name = "SecretPass"
        Me.SecretPass.Padding = New System.Windows.Forms.Padding(1)
        Me.SecretPass.Size = New System.Drawing.Size(287, 15)
        Me.SecretPass.TabIndex = 7
        Me.SecretPass.Text = "VALUE"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(1, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Padding = New System.Windows.Forms.Padding(1)
        Me.Label9.Size = New System.Drawing.Size(287, 15)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "Enable Secret Password"
        '
        'Banner
        '
        Me.Banner.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Banner.Location = New System.Drawing.Point(287, 34)
        Me.Banner.Name = "Banner"
        Me.Banner.Padding = New System.Windows.Forms.Padding(1)
        Me.Banner.Size = New System.Drawing.Size(287, 15)
        Me.Banner.TabIndex = 5
        Me.Banner.Text = "VALUE"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(1, 34)
        Me.Label7.Name = "Label7"
        Me.Label7.Padding = New System.Windows.Forms.Padding(1)
        Me.Label7.Size = New System.Drawing.Size(287, 15)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Banner"
        '
        'DomainName
        '
        Me.DomainName.BackColor = System.Drawing.Color.White
        Me.DomainName.Location = New System.Drawing.Point(287, 18)
        Me.DomainName.Name = "DomainName"
        Me.DomainName.Padding = New System.Windows.Forms.Padding(1)
        Me.DomainName.Size = New System.Drawing.Size(287, 15)
        Me.DomainName.TabIndex = 3
        Me.DomainName.Text = "VALUE"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(1, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Padding = New System.Windows.Forms.Padding(1)
        Me.Label5.Size = New System.Drawing.Size(287, 15)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Domain Name"
        '
        'Hostname
        '
        Me.Hostname.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Hostname.Location = New System.Drawing.Point(287, 2)
        Me.Hostname.Name = "Hostname"
        Me.Hostname.Padding = New System.Windows.Forms.Padding(1)
        Me.Hostname.Size = New System.Drawing.Size(287, 15)
        Me.Hostname.TabIndex = 1
        Me.Hostname.Text = "VALUE"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(1, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Padding = New System.Windows.Forms.Padding(1)
        Me.Label2.Size = New System.Drawing.Size(287, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Hostname"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(508, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 23)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Edit..."
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 15)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Device Properties"
        '
        'addtasks_rp
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Name = "addtasks_rp"
        Me.Size = New System.Drawing.Size(586, 585)
        Me.Panel5.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Banner As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DomainName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Hostname As System.Windows.Forms.Label
    Friend WithEvents SecretPass As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class

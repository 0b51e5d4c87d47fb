<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProxyControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpbxProxy = New System.Windows.Forms.GroupBox
        Me.grpbxHttpProxy = New System.Windows.Forms.GroupBox
        Me.chkEditProxy = New System.Windows.Forms.CheckBox
        Me.lblHttpProxyDomain = New System.Windows.Forms.Label
        Me.lblHttpProxyPassword = New System.Windows.Forms.Label
        Me.lblHttpProxyUsername = New System.Windows.Forms.Label
        Me.lblHttpProxyAddress = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.radManualProxy = New System.Windows.Forms.RadioButton
        Me.radAutoProxy = New System.Windows.Forms.RadioButton
        Me.radDirectConnection = New System.Windows.Forms.RadioButton
        Me.lblHttp = New System.Windows.Forms.Label
        Me.grpbxProxy.SuspendLayout()
        Me.grpbxHttpProxy.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpbxProxy
        '
        Me.grpbxProxy.Controls.Add(Me.grpbxHttpProxy)
        Me.grpbxProxy.Controls.Add(Me.radManualProxy)
        Me.grpbxProxy.Controls.Add(Me.radAutoProxy)
        Me.grpbxProxy.Controls.Add(Me.radDirectConnection)
        Me.grpbxProxy.Location = New System.Drawing.Point(1, -1)
        Me.grpbxProxy.Name = "grpbxProxy"
        Me.grpbxProxy.Size = New System.Drawing.Size(396, 249)
        Me.grpbxProxy.TabIndex = 4
        Me.grpbxProxy.TabStop = False
        Me.grpbxProxy.Text = "Proxy Settings"
        '
        'grpbxHttpProxy
        '
        Me.grpbxHttpProxy.Controls.Add(Me.lblHttp)
        Me.grpbxHttpProxy.Controls.Add(Me.chkEditProxy)
        Me.grpbxHttpProxy.Controls.Add(Me.lblHttpProxyDomain)
        Me.grpbxHttpProxy.Controls.Add(Me.lblHttpProxyPassword)
        Me.grpbxHttpProxy.Controls.Add(Me.lblHttpProxyUsername)
        Me.grpbxHttpProxy.Controls.Add(Me.lblHttpProxyAddress)
        Me.grpbxHttpProxy.Controls.Add(Me.TextBox4)
        Me.grpbxHttpProxy.Controls.Add(Me.TextBox3)
        Me.grpbxHttpProxy.Controls.Add(Me.TextBox2)
        Me.grpbxHttpProxy.Controls.Add(Me.TextBox1)
        Me.grpbxHttpProxy.Location = New System.Drawing.Point(6, 89)
        Me.grpbxHttpProxy.Name = "grpbxHttpProxy"
        Me.grpbxHttpProxy.Size = New System.Drawing.Size(384, 156)
        Me.grpbxHttpProxy.TabIndex = 3
        Me.grpbxHttpProxy.TabStop = False
        Me.grpbxHttpProxy.Text = "HTTP Proxy Settings"
        '
        'chkEditProxy
        '
        Me.chkEditProxy.AutoSize = True
        Me.chkEditProxy.Enabled = False
        Me.chkEditProxy.Location = New System.Drawing.Point(9, 17)
        Me.chkEditProxy.Name = "chkEditProxy"
        Me.chkEditProxy.Size = New System.Drawing.Size(44, 17)
        Me.chkEditProxy.TabIndex = 8
        Me.chkEditProxy.Text = "Edit"
        Me.chkEditProxy.UseVisualStyleBackColor = True
        '
        'lblHttpProxyDomain
        '
        Me.lblHttpProxyDomain.AutoSize = True
        Me.lblHttpProxyDomain.Location = New System.Drawing.Point(19, 139)
        Me.lblHttpProxyDomain.Name = "lblHttpProxyDomain"
        Me.lblHttpProxyDomain.Size = New System.Drawing.Size(101, 13)
        Me.lblHttpProxyDomain.TabIndex = 7
        Me.lblHttpProxyDomain.Text = "Domain (if required):"
        '
        'lblHttpProxyPassword
        '
        Me.lblHttpProxyPassword.AutoSize = True
        Me.lblHttpProxyPassword.Location = New System.Drawing.Point(9, 113)
        Me.lblHttpProxyPassword.Name = "lblHttpProxyPassword"
        Me.lblHttpProxyPassword.Size = New System.Drawing.Size(111, 13)
        Me.lblHttpProxyPassword.TabIndex = 6
        Me.lblHttpProxyPassword.Text = "Password (if required):"
        '
        'lblHttpProxyUsername
        '
        Me.lblHttpProxyUsername.AutoSize = True
        Me.lblHttpProxyUsername.Location = New System.Drawing.Point(7, 87)
        Me.lblHttpProxyUsername.Name = "lblHttpProxyUsername"
        Me.lblHttpProxyUsername.Size = New System.Drawing.Size(113, 13)
        Me.lblHttpProxyUsername.TabIndex = 5
        Me.lblHttpProxyUsername.Text = "Username (if required):"
        '
        'lblHttpProxyAddress
        '
        Me.lblHttpProxyAddress.AutoSize = True
        Me.lblHttpProxyAddress.Location = New System.Drawing.Point(6, 38)
        Me.lblHttpProxyAddress.Name = "lblHttpProxyAddress"
        Me.lblHttpProxyAddress.Size = New System.Drawing.Size(281, 13)
        Me.lblHttpProxyAddress.TabIndex = 4
        Me.lblHttpProxyAddress.Text = "Proxy Server Address (example: http://my.proxy.server:80)"
        '
        'TextBox4
        '
        Me.TextBox4.Enabled = False
        Me.TextBox4.Location = New System.Drawing.Point(126, 132)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(252, 20)
        Me.TextBox4.TabIndex = 3
        '
        'TextBox3
        '
        Me.TextBox3.Enabled = False
        Me.TextBox3.Location = New System.Drawing.Point(126, 106)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(252, 20)
        Me.TextBox3.TabIndex = 2
        Me.TextBox3.UseSystemPasswordChar = True
        '
        'TextBox2
        '
        Me.TextBox2.Enabled = False
        Me.TextBox2.Location = New System.Drawing.Point(126, 80)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(252, 20)
        Me.TextBox2.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Enabled = False
        Me.TextBox1.Location = New System.Drawing.Point(55, 54)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(323, 20)
        Me.TextBox1.TabIndex = 0
        '
        'radManualProxy
        '
        Me.radManualProxy.AutoSize = True
        Me.radManualProxy.Location = New System.Drawing.Point(16, 66)
        Me.radManualProxy.Name = "radManualProxy"
        Me.radManualProxy.Size = New System.Drawing.Size(154, 17)
        Me.radManualProxy.TabIndex = 2
        Me.radManualProxy.TabStop = True
        Me.radManualProxy.Text = "Manual Proxy Configuration"
        Me.radManualProxy.UseVisualStyleBackColor = True
        '
        'radAutoProxy
        '
        Me.radAutoProxy.AutoSize = True
        Me.radAutoProxy.Location = New System.Drawing.Point(16, 43)
        Me.radAutoProxy.Name = "radAutoProxy"
        Me.radAutoProxy.Size = New System.Drawing.Size(150, 17)
        Me.radAutoProxy.TabIndex = 1
        Me.radAutoProxy.TabStop = True
        Me.radAutoProxy.Text = "Auto-detect Proxy Settings"
        Me.radAutoProxy.UseVisualStyleBackColor = True
        '
        'radDirectConnection
        '
        Me.radDirectConnection.AutoSize = True
        Me.radDirectConnection.Location = New System.Drawing.Point(16, 20)
        Me.radDirectConnection.Name = "radDirectConnection"
        Me.radDirectConnection.Size = New System.Drawing.Size(179, 17)
        Me.radDirectConnection.TabIndex = 0
        Me.radDirectConnection.TabStop = True
        Me.radDirectConnection.Text = "Direct Connection to the Internet"
        Me.radDirectConnection.UseVisualStyleBackColor = True
        '
        'lblHttp
        '
        Me.lblHttp.AutoSize = True
        Me.lblHttp.Location = New System.Drawing.Point(14, 58)
        Me.lblHttp.Name = "lblHttp"
        Me.lblHttp.Size = New System.Drawing.Size(38, 13)
        Me.lblHttp.TabIndex = 9
        Me.lblHttp.Text = "http://"
        '
        'ProxyControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpbxProxy)
        Me.Name = "ProxyControl"
        Me.Size = New System.Drawing.Size(400, 249)
        Me.grpbxProxy.ResumeLayout(False)
        Me.grpbxProxy.PerformLayout()
        Me.grpbxHttpProxy.ResumeLayout(False)
        Me.grpbxHttpProxy.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpbxProxy As System.Windows.Forms.GroupBox
    Friend WithEvents grpbxHttpProxy As System.Windows.Forms.GroupBox
    Friend WithEvents lblHttpProxyDomain As System.Windows.Forms.Label
    Friend WithEvents lblHttpProxyPassword As System.Windows.Forms.Label
    Friend WithEvents lblHttpProxyUsername As System.Windows.Forms.Label
    Friend WithEvents lblHttpProxyAddress As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents radManualProxy As System.Windows.Forms.RadioButton
    Friend WithEvents radAutoProxy As System.Windows.Forms.RadioButton
    Friend WithEvents radDirectConnection As System.Windows.Forms.RadioButton
    Friend WithEvents chkEditProxy As System.Windows.Forms.CheckBox
    Friend WithEvents lblHttp As System.Windows.Forms.Label

End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationCredentials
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
        Me.grpBoxActivationCredentials = New System.Windows.Forms.GroupBox()
        Me.lblCredentialActivationKey = New System.Windows.Forms.Label()
        Me.txtCredentialActivationKey = New System.Windows.Forms.TextBox()
        Me.lblCredentialPassword = New System.Windows.Forms.Label()
        Me.lblCredentialUsername = New System.Windows.Forms.Label()
        Me.txtCredentialPassword = New System.Windows.Forms.TextBox()
        Me.txtCredentialUsername = New System.Windows.Forms.TextBox()
        Me.chkEditCredentials = New System.Windows.Forms.CheckBox()
        Me.grpBoxActivationCredentials.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpBoxActivationCredentials
        '
        Me.grpBoxActivationCredentials.Controls.Add(Me.lblCredentialActivationKey)
        Me.grpBoxActivationCredentials.Controls.Add(Me.txtCredentialActivationKey)
        Me.grpBoxActivationCredentials.Controls.Add(Me.lblCredentialPassword)
        Me.grpBoxActivationCredentials.Controls.Add(Me.lblCredentialUsername)
        Me.grpBoxActivationCredentials.Controls.Add(Me.txtCredentialPassword)
        Me.grpBoxActivationCredentials.Controls.Add(Me.txtCredentialUsername)
        Me.grpBoxActivationCredentials.Controls.Add(Me.chkEditCredentials)
        Me.grpBoxActivationCredentials.Location = New System.Drawing.Point(5, 8)
        Me.grpBoxActivationCredentials.Name = "grpBoxActivationCredentials"
        Me.grpBoxActivationCredentials.Size = New System.Drawing.Size(386, 232)
        Me.grpBoxActivationCredentials.TabIndex = 0
        Me.grpBoxActivationCredentials.TabStop = False
        Me.grpBoxActivationCredentials.Text = "Selnero.com Credentials"
        '
        'lblCredentialActivationKey
        '
        Me.lblCredentialActivationKey.AutoSize = True
        Me.lblCredentialActivationKey.Location = New System.Drawing.Point(18, 152)
        Me.lblCredentialActivationKey.Name = "lblCredentialActivationKey"
        Me.lblCredentialActivationKey.Size = New System.Drawing.Size(78, 13)
        Me.lblCredentialActivationKey.TabIndex = 12
        Me.lblCredentialActivationKey.Text = "Activation Key:"
        '
        'txtCredentialActivationKey
        '
        Me.txtCredentialActivationKey.Enabled = False
        Me.txtCredentialActivationKey.Location = New System.Drawing.Point(117, 145)
        Me.txtCredentialActivationKey.Name = "txtCredentialActivationKey"
        Me.txtCredentialActivationKey.ReadOnly = True
        Me.txtCredentialActivationKey.Size = New System.Drawing.Size(252, 20)
        Me.txtCredentialActivationKey.TabIndex = 11
        '
        'lblCredentialPassword
        '
        Me.lblCredentialPassword.AutoSize = True
        Me.lblCredentialPassword.Location = New System.Drawing.Point(40, 126)
        Me.lblCredentialPassword.Name = "lblCredentialPassword"
        Me.lblCredentialPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblCredentialPassword.TabIndex = 10
        Me.lblCredentialPassword.Text = "Password:"
        '
        'lblCredentialUsername
        '
        Me.lblCredentialUsername.AutoSize = True
        Me.lblCredentialUsername.Location = New System.Drawing.Point(20, 100)
        Me.lblCredentialUsername.Name = "lblCredentialUsername"
        Me.lblCredentialUsername.Size = New System.Drawing.Size(76, 13)
        Me.lblCredentialUsername.TabIndex = 9
        Me.lblCredentialUsername.Text = "Email Address:"
        '
        'txtCredentialPassword
        '
        Me.txtCredentialPassword.Enabled = False
        Me.txtCredentialPassword.Location = New System.Drawing.Point(117, 119)
        Me.txtCredentialPassword.Name = "txtCredentialPassword"
        Me.txtCredentialPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtCredentialPassword.ReadOnly = True
        Me.txtCredentialPassword.Size = New System.Drawing.Size(252, 20)
        Me.txtCredentialPassword.TabIndex = 8
        Me.txtCredentialPassword.UseSystemPasswordChar = True
        '
        'txtCredentialUsername
        '
        Me.txtCredentialUsername.Enabled = False
        Me.txtCredentialUsername.Location = New System.Drawing.Point(117, 93)
        Me.txtCredentialUsername.Name = "txtCredentialUsername"
        Me.txtCredentialUsername.ReadOnly = True
        Me.txtCredentialUsername.Size = New System.Drawing.Size(253, 20)
        Me.txtCredentialUsername.TabIndex = 7
        '
        'chkEditCredentials
        '
        Me.chkEditCredentials.AutoSize = True
        Me.chkEditCredentials.Location = New System.Drawing.Point(21, 19)
        Me.chkEditCredentials.Name = "chkEditCredentials"
        Me.chkEditCredentials.Size = New System.Drawing.Size(99, 17)
        Me.chkEditCredentials.TabIndex = 0
        Me.chkEditCredentials.Text = "Edit Credentials"
        Me.chkEditCredentials.UseVisualStyleBackColor = True
        '
        'ActivationCredentials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpBoxActivationCredentials)
        Me.Name = "ActivationCredentials"
        Me.Size = New System.Drawing.Size(396, 249)
        Me.grpBoxActivationCredentials.ResumeLayout(False)
        Me.grpBoxActivationCredentials.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpBoxActivationCredentials As System.Windows.Forms.GroupBox
    Friend WithEvents chkEditCredentials As System.Windows.Forms.CheckBox
    Friend WithEvents lblCredentialActivationKey As System.Windows.Forms.Label
    Friend WithEvents txtCredentialActivationKey As System.Windows.Forms.TextBox
    Friend WithEvents lblCredentialPassword As System.Windows.Forms.Label
    Friend WithEvents lblCredentialUsername As System.Windows.Forms.Label
    Friend WithEvents txtCredentialPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtCredentialUsername As System.Windows.Forms.TextBox
End Class

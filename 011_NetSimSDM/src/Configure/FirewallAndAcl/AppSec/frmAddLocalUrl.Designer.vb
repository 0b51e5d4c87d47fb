Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddLocalUrl
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.lblDomainName = New System.Windows.Forms.Label
        Me.txtDomainName = New System.Windows.Forms.TextBox
        Me.radPermit = New System.Windows.Forms.RadioButton
        Me.radDeny = New System.Windows.Forms.RadioButton
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblDomainName
        '
        Me.lblDomainName.AutoSize = True
        Me.lblDomainName.Location = New System.Drawing.Point(12, 18)
        Me.lblDomainName.Name = "lblDomainName"
        Me.lblDomainName.Size = New System.Drawing.Size(86, 15)
        Me.lblDomainName.TabIndex = 0
        Me.lblDomainName.Text = "Domain Name:"
        '
        'txtDomainName
        '
        Me.txtDomainName.Location = New System.Drawing.Point(110, 15)
        Me.txtDomainName.Name = "txtDomainName"
        Me.txtDomainName.Size = New System.Drawing.Size(220, 21)
        Me.txtDomainName.TabIndex = 1
        '
        'radPermit
        '
        Me.radPermit.AutoSize = True
        Me.radPermit.Checked = True
        Me.radPermit.Location = New System.Drawing.Point(110, 48)
        Me.radPermit.Name = "radPermit"
        Me.radPermit.Size = New System.Drawing.Size(60, 19)
        Me.radPermit.TabIndex = 2
        Me.radPermit.TabStop = True
        Me.radPermit.Text = "Permit"
        Me.radPermit.UseVisualStyleBackColor = True
        '
        'radDeny
        '
        Me.radDeny.AutoSize = True
        Me.radDeny.Location = New System.Drawing.Point(190, 48)
        Me.radDeny.Name = "radDeny"
        Me.radDeny.Size = New System.Drawing.Size(52, 19)
        Me.radDeny.TabIndex = 3
        Me.radDeny.Text = "Deny"
        Me.radDeny.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(60, 85)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(145, 85)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(230, 85)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 6
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmAddLocalUrl
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(350, 120)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.radDeny)
        Me.Controls.Add(Me.radPermit)
        Me.Controls.Add(Me.txtDomainName)
        Me.Controls.Add(Me.lblDomainName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddLocalUrl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Local URL"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDomainName As System.Windows.Forms.Label
    Friend WithEvents txtDomainName As System.Windows.Forms.TextBox
    Friend WithEvents radPermit As System.Windows.Forms.RadioButton
    Friend WithEvents radDeny As System.Windows.Forms.RadioButton
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class
End Namespace

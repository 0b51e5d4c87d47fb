Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInspectionRuleEdit_ResetAndSecureLogin
    Inherits NetSimSDM.Configure.FirewallAndAcl.AppSec.frmInspectionRuleEdit

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblReset = New System.Windows.Forms.Label
        Me.lblSecureLogin = New System.Windows.Forms.Label
        Me.chkReset = New System.Windows.Forms.CheckBox
        Me.chkSecureLogin = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(12, 12)
        '
        'lblReset
        '
        Me.lblReset.AutoSize = True
        Me.lblReset.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReset.Location = New System.Drawing.Point(30, 137)
        Me.lblReset.Name = "lblReset"
        Me.lblReset.Size = New System.Drawing.Size(43, 15)
        Me.lblReset.TabIndex = 10
        Me.lblReset.Text = "Reset:"
        '
        'lblSecureLogin
        '
        Me.lblSecureLogin.AutoSize = True
        Me.lblSecureLogin.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSecureLogin.Location = New System.Drawing.Point(30, 162)
        Me.lblSecureLogin.Name = "lblSecureLogin"
        Me.lblSecureLogin.Size = New System.Drawing.Size(83, 15)
        Me.lblSecureLogin.TabIndex = 11
        Me.lblSecureLogin.Text = "Secure Login:"
        '
        'chkReset
        '
        Me.chkReset.AutoSize = True
        Me.chkReset.Location = New System.Drawing.Point(198, 138)
        Me.chkReset.Name = "chkReset"
        Me.chkReset.Size = New System.Drawing.Size(15, 14)
        Me.chkReset.TabIndex = 12
        Me.chkReset.UseVisualStyleBackColor = True
        '
        'chkSecureLogin
        '
        Me.chkSecureLogin.AutoSize = True
        Me.chkSecureLogin.Location = New System.Drawing.Point(198, 163)
        Me.chkSecureLogin.Name = "chkSecureLogin"
        Me.chkSecureLogin.Size = New System.Drawing.Size(15, 14)
        Me.chkSecureLogin.TabIndex = 13
        Me.chkSecureLogin.UseVisualStyleBackColor = True
        '
        'frmInspectionRuleEdit_ResetAndSecureLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(379, 261)
        Me.Controls.Add(Me.lblSecureLogin)
        Me.Controls.Add(Me.chkSecureLogin)
        Me.Controls.Add(Me.lblReset)
        Me.Controls.Add(Me.chkReset)
        Me.Name = "frmInspectionRuleEdit_ResetAndSecureLogin"
        Me.Controls.SetChildIndex(Me.UserControl_SunkenTable1, 0)
        Me.Controls.SetChildIndex(Me.chkReset, 0)
        Me.Controls.SetChildIndex(Me.lblReset, 0)
        Me.Controls.SetChildIndex(Me.chkSecureLogin, 0)
        Me.Controls.SetChildIndex(Me.lblSecureLogin, 0)
        Me.Controls.SetChildIndex(Me.btnOK, 0)
        Me.Controls.SetChildIndex(Me.btnCancel, 0)
        Me.Controls.SetChildIndex(Me.btnHelp, 0)
        Me.Controls.SetChildIndex(Me.lblAlert, 0)
        Me.Controls.SetChildIndex(Me.lblTimeout, 0)
        Me.Controls.SetChildIndex(Me.lblAudit, 0)
        Me.Controls.SetChildIndex(Me.cmbAlert, 0)
        Me.Controls.SetChildIndex(Me.cmbAudit, 0)
        Me.Controls.SetChildIndex(Me.txtTimeout, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblReset As System.Windows.Forms.Label
    Friend WithEvents lblSecureLogin As System.Windows.Forms.Label
    Friend WithEvents chkReset As System.Windows.Forms.CheckBox
    Friend WithEvents chkSecureLogin As System.Windows.Forms.CheckBox
End Class
End Namespace

Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddFilterServer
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
        Me.lblPortNumber = New System.Windows.Forms.Label
        Me.lblIPAddress = New System.Windows.Forms.Label
        Me.lblRetransmissionCount = New System.Windows.Forms.Label
        Me.lblDirection = New System.Windows.Forms.Label
        Me.txtIPAddress = New System.Windows.Forms.TextBox
        Me.cmbDirection = New System.Windows.Forms.ComboBox
        Me.txtPortNumber = New System.Windows.Forms.TextBox
        Me.txtRetransmissionCount = New System.Windows.Forms.TextBox
        Me.txtRetransmissionTimeout = New System.Windows.Forms.TextBox
        Me.lblRetransmissionTimeout = New System.Windows.Forms.Label
        Me.lblSeconds = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPortNumber
        '
        Me.lblPortNumber.AutoSize = True
        Me.lblPortNumber.Location = New System.Drawing.Point(12, 87)
        Me.lblPortNumber.Name = "lblPortNumber"
        Me.lblPortNumber.Size = New System.Drawing.Size(80, 15)
        Me.lblPortNumber.TabIndex = 0
        Me.lblPortNumber.Text = "Port Number:"
        '
        'lblIPAddress
        '
        Me.lblIPAddress.AutoSize = True
        Me.lblIPAddress.Location = New System.Drawing.Point(12, 9)
        Me.lblIPAddress.Name = "lblIPAddress"
        Me.lblIPAddress.Size = New System.Drawing.Size(131, 15)
        Me.lblIPAddress.TabIndex = 1
        Me.lblIPAddress.Text = "IP address/Hostname:"
        '
        'lblRetransmissionCount
        '
        Me.lblRetransmissionCount.AutoSize = True
        Me.lblRetransmissionCount.Location = New System.Drawing.Point(12, 124)
        Me.lblRetransmissionCount.Name = "lblRetransmissionCount"
        Me.lblRetransmissionCount.Size = New System.Drawing.Size(135, 15)
        Me.lblRetransmissionCount.TabIndex = 2
        Me.lblRetransmissionCount.Text = "Retransmission Count:"
        '
        'lblDirection
        '
        Me.lblDirection.AutoSize = True
        Me.lblDirection.Location = New System.Drawing.Point(12, 45)
        Me.lblDirection.Name = "lblDirection"
        Me.lblDirection.Size = New System.Drawing.Size(59, 15)
        Me.lblDirection.TabIndex = 3
        Me.lblDirection.Text = "Direction:"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(165, 6)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(139, 21)
        Me.txtIPAddress.TabIndex = 4
        '
        'cmbDirection
        '
        Me.cmbDirection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDirection.FormattingEnabled = True
        Me.cmbDirection.Items.AddRange(New Object() {"inside", "outside"})
        Me.cmbDirection.Location = New System.Drawing.Point(165, 42)
        Me.cmbDirection.Name = "cmbDirection"
        Me.cmbDirection.Size = New System.Drawing.Size(139, 23)
        Me.cmbDirection.TabIndex = 5
        '
        'txtPortNumber
        '
        Me.txtPortNumber.Location = New System.Drawing.Point(165, 84)
        Me.txtPortNumber.Name = "txtPortNumber"
        Me.txtPortNumber.Size = New System.Drawing.Size(139, 21)
        Me.txtPortNumber.TabIndex = 6
        Me.txtPortNumber.Text = "4005"
        '
        'txtRetransmissionCount
        '
        Me.txtRetransmissionCount.Location = New System.Drawing.Point(165, 121)
        Me.txtRetransmissionCount.Name = "txtRetransmissionCount"
        Me.txtRetransmissionCount.Size = New System.Drawing.Size(139, 21)
        Me.txtRetransmissionCount.TabIndex = 7
        Me.txtRetransmissionCount.Text = "2"
        '
        'txtRetransmissionTimeout
        '
        Me.txtRetransmissionTimeout.Location = New System.Drawing.Point(165, 160)
        Me.txtRetransmissionTimeout.Name = "txtRetransmissionTimeout"
        Me.txtRetransmissionTimeout.Size = New System.Drawing.Size(139, 21)
        Me.txtRetransmissionTimeout.TabIndex = 8
        Me.txtRetransmissionTimeout.Text = "5"
        '
        'lblRetransmissionTimeout
        '
        Me.lblRetransmissionTimeout.AutoSize = True
        Me.lblRetransmissionTimeout.Location = New System.Drawing.Point(12, 163)
        Me.lblRetransmissionTimeout.Name = "lblRetransmissionTimeout"
        Me.lblRetransmissionTimeout.Size = New System.Drawing.Size(147, 15)
        Me.lblRetransmissionTimeout.TabIndex = 9
        Me.lblRetransmissionTimeout.Text = "Retransmission Timeout:"
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.Location = New System.Drawing.Point(310, 163)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(28, 15)
        Me.lblSeconds.TabIndex = 10
        Me.lblSeconds.Text = "Sec"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(54, 193)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 11
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(135, 193)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(216, 193)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 13
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmAppSecAddFilterServer
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(345, 219)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblSeconds)
        Me.Controls.Add(Me.lblRetransmissionTimeout)
        Me.Controls.Add(Me.txtRetransmissionTimeout)
        Me.Controls.Add(Me.txtRetransmissionCount)
        Me.Controls.Add(Me.txtPortNumber)
        Me.Controls.Add(Me.cmbDirection)
        Me.Controls.Add(Me.txtIPAddress)
        Me.Controls.Add(Me.lblDirection)
        Me.Controls.Add(Me.lblRetransmissionCount)
        Me.Controls.Add(Me.lblIPAddress)
        Me.Controls.Add(Me.lblPortNumber)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(353, 246)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(353, 246)
        Me.Name = "frmAppSecAddFilterServer"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPortNumber As System.Windows.Forms.Label
    Friend WithEvents lblIPAddress As System.Windows.Forms.Label
    Friend WithEvents lblRetransmissionCount As System.Windows.Forms.Label
    Friend WithEvents lblDirection As System.Windows.Forms.Label
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents cmbDirection As System.Windows.Forms.ComboBox
    Friend WithEvents txtPortNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtRetransmissionCount As System.Windows.Forms.TextBox
    Friend WithEvents txtRetransmissionTimeout As System.Windows.Forms.TextBox
    Friend WithEvents lblRetransmissionTimeout As System.Windows.Forms.Label
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
End Namespace

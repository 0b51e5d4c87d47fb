Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInspectionRuleEdit_Rpc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInspectionRuleEdit_Rpc))
        Me.UserControl_SunkenTable_AddRPC = New UserControl_SunkenTable
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.lblAlert = New System.Windows.Forms.Label
        Me.lblTimeout = New System.Windows.Forms.Label
        Me.lblAudit = New System.Windows.Forms.Label
        Me.lblProgramNumber = New System.Windows.Forms.Label
        Me.cmbAlert = New System.Windows.Forms.ComboBox
        Me.cmbAudit = New System.Windows.Forms.ComboBox
        Me.txtTimeout = New System.Windows.Forms.TextBox
        Me.txtProgramNumber = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'UserControl_SunkenTable_AddRPC
        '
        Me.UserControl_SunkenTable_AddRPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_AddRPC.Location = New System.Drawing.Point(12, 12)
        Me.UserControl_SunkenTable_AddRPC.Name = "UserControl_SunkenTable_AddRPC"
        Me.UserControl_SunkenTable_AddRPC.Size = New System.Drawing.Size(354, 207)
        Me.UserControl_SunkenTable_AddRPC.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(56, 230)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(87, 27)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(149, 230)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(87, 27)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(242, 230)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(87, 27)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'lblAlert
        '
        Me.lblAlert.AutoSize = True
        Me.lblAlert.Location = New System.Drawing.Point(34, 44)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(34, 15)
        Me.lblAlert.TabIndex = 4
        Me.lblAlert.Text = "Alert:"
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.Location = New System.Drawing.Point(34, 104)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(55, 15)
        Me.lblTimeout.TabIndex = 5
        Me.lblTimeout.Text = "Timeout:"
        '
        'lblAudit
        '
        Me.lblAudit.AutoSize = True
        Me.lblAudit.Location = New System.Drawing.Point(34, 74)
        Me.lblAudit.Name = "lblAudit"
        Me.lblAudit.Size = New System.Drawing.Size(37, 15)
        Me.lblAudit.TabIndex = 6
        Me.lblAudit.Text = "Audit:"
        '
        'lblProgramNumber
        '
        Me.lblProgramNumber.AutoSize = True
        Me.lblProgramNumber.Location = New System.Drawing.Point(34, 159)
        Me.lblProgramNumber.Name = "lblProgramNumber"
        Me.lblProgramNumber.Size = New System.Drawing.Size(132, 15)
        Me.lblProgramNumber.TabIndex = 7
        Me.lblProgramNumber.Text = "RPC program number:"
        '
        'cmbAlert
        '
        Me.cmbAlert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlert.FormattingEnabled = True
        Me.cmbAlert.Items.AddRange(New Object() {"default", "on", "off"})
        Me.cmbAlert.Location = New System.Drawing.Point(190, 41)
        Me.cmbAlert.Name = "cmbAlert"
        Me.cmbAlert.Size = New System.Drawing.Size(159, 23)
        Me.cmbAlert.TabIndex = 8
        '
        'cmbAudit
        '
        Me.cmbAudit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudit.FormattingEnabled = True
        Me.cmbAudit.Items.AddRange(New Object() {"default", "on", "off"})
        Me.cmbAudit.Location = New System.Drawing.Point(190, 70)
        Me.cmbAudit.Name = "cmbAudit"
        Me.cmbAudit.Size = New System.Drawing.Size(159, 23)
        Me.cmbAudit.TabIndex = 9
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(190, 101)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(159, 21)
        Me.txtTimeout.TabIndex = 10
        '
        'txtProgramNumber
        '
        Me.txtProgramNumber.Location = New System.Drawing.Point(190, 156)
        Me.txtProgramNumber.Name = "txtProgramNumber"
        Me.txtProgramNumber.Size = New System.Drawing.Size(159, 21)
        Me.txtProgramNumber.TabIndex = 11
        '
        'frmInspectionRuleEdit_Rpc
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(378, 264)
        Me.Controls.Add(Me.txtProgramNumber)
        Me.Controls.Add(Me.txtTimeout)
        Me.Controls.Add(Me.cmbAudit)
        Me.Controls.Add(Me.cmbAlert)
        Me.Controls.Add(Me.lblProgramNumber)
        Me.Controls.Add(Me.lblAudit)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.lblAlert)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.UserControl_SunkenTable_AddRPC)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(386, 291)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(386, 291)
        Me.Name = "frmInspectionRuleEdit_Rpc"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Inspection Rule"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents UserControl_SunkenTable_AddRPC As UserControl_SunkenTable
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents lblAlert As System.Windows.Forms.Label
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents lblAudit As System.Windows.Forms.Label
    Friend WithEvents lblProgramNumber As System.Windows.Forms.Label
    Friend WithEvents cmbAlert As System.Windows.Forms.ComboBox
    Friend WithEvents cmbAudit As System.Windows.Forms.ComboBox
    Friend WithEvents txtTimeout As System.Windows.Forms.TextBox
    Friend WithEvents txtProgramNumber As System.Windows.Forms.TextBox
End Class
End Namespace

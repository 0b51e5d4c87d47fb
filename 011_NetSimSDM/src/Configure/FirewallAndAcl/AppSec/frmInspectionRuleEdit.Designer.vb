Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInspectionRuleEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInspectionRuleEdit))
        Me.UserControl_SunkenTable1 = New UserControl_SunkenTable
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.lblAlert = New System.Windows.Forms.Label
        Me.lblTimeout = New System.Windows.Forms.Label
        Me.lblAudit = New System.Windows.Forms.Label
        Me.cmbAlert = New System.Windows.Forms.ComboBox
        Me.cmbAudit = New System.Windows.Forms.ComboBox
        Me.txtTimeout = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(12, 8)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(355, 197)
        Me.UserControl_SunkenTable1.TabIndex = 0
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(73, 226)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(154, 226)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Location = New System.Drawing.Point(235, 226)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 3
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'lblAlert
        '
        Me.lblAlert.AutoSize = True
        Me.lblAlert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlert.Location = New System.Drawing.Point(30, 24)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(34, 15)
        Me.lblAlert.TabIndex = 4
        Me.lblAlert.Text = "Alert:"
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeout.Location = New System.Drawing.Point(30, 82)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(55, 15)
        Me.lblTimeout.TabIndex = 5
        Me.lblTimeout.Text = "Timeout:"
        '
        'lblAudit
        '
        Me.lblAudit.AutoSize = True
        Me.lblAudit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAudit.Location = New System.Drawing.Point(30, 53)
        Me.lblAudit.Name = "lblAudit"
        Me.lblAudit.Size = New System.Drawing.Size(37, 15)
        Me.lblAudit.TabIndex = 6
        Me.lblAudit.Text = "Audit:"
        '
        'cmbAlert
        '
        Me.cmbAlert.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAlert.FormattingEnabled = True
        Me.cmbAlert.Items.AddRange(New Object() {"default", "on", "off"})
        Me.cmbAlert.Location = New System.Drawing.Point(198, 21)
        Me.cmbAlert.Name = "cmbAlert"
        Me.cmbAlert.Size = New System.Drawing.Size(142, 23)
        Me.cmbAlert.TabIndex = 7
        '
        'cmbAudit
        '
        Me.cmbAudit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAudit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAudit.FormattingEnabled = True
        Me.cmbAudit.Items.AddRange(New Object() {"default", "on", "off"})
        Me.cmbAudit.Location = New System.Drawing.Point(198, 50)
        Me.cmbAudit.Name = "cmbAudit"
        Me.cmbAudit.Size = New System.Drawing.Size(142, 23)
        Me.cmbAudit.TabIndex = 8
        '
        'txtTimeout
        '
        Me.txtTimeout.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeout.Location = New System.Drawing.Point(198, 79)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(142, 21)
        Me.txtTimeout.TabIndex = 9
        '
        'frmInspectionRuleEdit
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(379, 261)
        Me.Controls.Add(Me.txtTimeout)
        Me.Controls.Add(Me.cmbAudit)
        Me.Controls.Add(Me.cmbAlert)
        Me.Controls.Add(Me.lblAudit)
        Me.Controls.Add(Me.lblTimeout)
        Me.Controls.Add(Me.lblAlert)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(387, 288)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(387, 288)
        Me.Name = "frmInspectionRuleEdit"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Inspection Rule"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents UserControl_SunkenTable1 As UserControl_SunkenTable
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents btnCancel As System.Windows.Forms.Button
    Public WithEvents btnHelp As System.Windows.Forms.Button
    Public WithEvents lblAlert As System.Windows.Forms.Label
    Public WithEvents lblTimeout As System.Windows.Forms.Label
    Public WithEvents lblAudit As System.Windows.Forms.Label
    Public WithEvents cmbAlert As System.Windows.Forms.ComboBox
    Public WithEvents cmbAudit As System.Windows.Forms.ComboBox
    Public WithEvents txtTimeout As System.Windows.Forms.TextBox
End Class
End Namespace

Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAppSec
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
        Me.components = New System.ComponentModel.Container
        Me.lblPolicyName = New System.Windows.Forms.Label
        Me.boxPolicies = New System.Windows.Forms.ComboBox
        Me.btnAction = New System.Windows.Forms.Button
        Me.cmsAction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.btnAssociate = New System.Windows.Forms.Button
        Me.btnGlobalSettings = New System.Windows.Forms.Button
        Me.btnApplyChanges = New System.Windows.Forms.Button
        Me.btnDiscardChanges = New System.Windows.Forms.Button
        Me.pnlAppSecurity = New System.Windows.Forms.Panel
        Me.cmsAction.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblPolicyName
        '
        Me.lblPolicyName.AutoSize = True
        Me.lblPolicyName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPolicyName.Location = New System.Drawing.Point(21, 22)
        Me.lblPolicyName.Name = "lblPolicyName"
        Me.lblPolicyName.Size = New System.Drawing.Size(82, 15)
        Me.lblPolicyName.TabIndex = 0
        Me.lblPolicyName.Text = "Policy Name: "
        '
        'boxPolicies
        '
        Me.boxPolicies.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxPolicies.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxPolicies.FormattingEnabled = True
        Me.boxPolicies.Location = New System.Drawing.Point(109, 16)
        Me.boxPolicies.Name = "boxPolicies"
        Me.boxPolicies.Size = New System.Drawing.Size(170, 23)
        Me.boxPolicies.TabIndex = 1
        '
        'btnAction
        '
        Me.btnAction.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.appsec_addwitharrow
        Me.btnAction.ContextMenuStrip = Me.cmsAction
        Me.btnAction.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAction.Location = New System.Drawing.Point(285, 16)
        Me.btnAction.Name = "btnAction"
        Me.btnAction.Size = New System.Drawing.Size(64, 22)
        Me.btnAction.TabIndex = 2
        Me.btnAction.UseVisualStyleBackColor = True
        '
        'cmsAction
        '
        Me.cmsAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem, Me.DeleteToolStripMenuItem, Me.CloneToolStripMenuItem})
        Me.cmsAction.Name = "cmsAction"
        Me.cmsAction.Size = New System.Drawing.Size(125, 70)
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.AddToolStripMenuItem.Text = "Add..."
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete"
        '
        'CloneToolStripMenuItem
        '
        Me.CloneToolStripMenuItem.Name = "CloneToolStripMenuItem"
        Me.CloneToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.CloneToolStripMenuItem.Text = "Clone..."
        '
        'btnAssociate
        '
        Me.btnAssociate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAssociate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAssociate.Location = New System.Drawing.Point(532, 15)
        Me.btnAssociate.Name = "btnAssociate"
        Me.btnAssociate.Size = New System.Drawing.Size(75, 23)
        Me.btnAssociate.TabIndex = 3
        Me.btnAssociate.Text = "Associate..."
        Me.btnAssociate.UseVisualStyleBackColor = True
        '
        'btnGlobalSettings
        '
        Me.btnGlobalSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGlobalSettings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGlobalSettings.Location = New System.Drawing.Point(613, 15)
        Me.btnGlobalSettings.Name = "btnGlobalSettings"
        Me.btnGlobalSettings.Size = New System.Drawing.Size(111, 23)
        Me.btnGlobalSettings.TabIndex = 4
        Me.btnGlobalSettings.Text = "Global Settings..."
        Me.btnGlobalSettings.UseVisualStyleBackColor = True
        '
        'btnApplyChanges
        '
        Me.btnApplyChanges.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnApplyChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyChanges.Location = New System.Drawing.Point(273, 515)
        Me.btnApplyChanges.Name = "btnApplyChanges"
        Me.btnApplyChanges.Size = New System.Drawing.Size(99, 23)
        Me.btnApplyChanges.TabIndex = 5
        Me.btnApplyChanges.Text = "Apply Changes"
        Me.btnApplyChanges.UseVisualStyleBackColor = True
        '
        'btnDiscardChanges
        '
        Me.btnDiscardChanges.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnDiscardChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiscardChanges.Location = New System.Drawing.Point(378, 515)
        Me.btnDiscardChanges.Name = "btnDiscardChanges"
        Me.btnDiscardChanges.Size = New System.Drawing.Size(112, 23)
        Me.btnDiscardChanges.TabIndex = 6
        Me.btnDiscardChanges.Text = "Discard Changes"
        Me.btnDiscardChanges.UseVisualStyleBackColor = True
        '
        'pnlAppSecurity
        '
        Me.pnlAppSecurity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlAppSecurity.Location = New System.Drawing.Point(3, 44)
        Me.pnlAppSecurity.Name = "pnlAppSecurity"
        Me.pnlAppSecurity.Size = New System.Drawing.Size(747, 466)
        Me.pnlAppSecurity.TabIndex = 7
        '
        'firewallandacl_appsec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.btnGlobalSettings)
        Me.Controls.Add(Me.btnDiscardChanges)
        Me.Controls.Add(Me.pnlAppSecurity)
        Me.Controls.Add(Me.btnApplyChanges)
        Me.Controls.Add(Me.btnAssociate)
        Me.Controls.Add(Me.boxPolicies)
        Me.Controls.Add(Me.lblPolicyName)
        Me.Controls.Add(Me.btnAction)
        Me.Name = "firewallandacl_appsec"
        Me.Size = New System.Drawing.Size(753, 545)
        Me.cmsAction.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPolicyName As System.Windows.Forms.Label
    Friend WithEvents boxPolicies As System.Windows.Forms.ComboBox
    Friend WithEvents btnAction As System.Windows.Forms.Button
    Friend WithEvents btnAssociate As System.Windows.Forms.Button
    Friend WithEvents btnGlobalSettings As System.Windows.Forms.Button
    Friend WithEvents btnApplyChanges As System.Windows.Forms.Button
    Friend WithEvents btnDiscardChanges As System.Windows.Forms.Button
    Friend WithEvents pnlAppSecurity As System.Windows.Forms.Panel
    Friend WithEvents cmsAction As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloneToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace

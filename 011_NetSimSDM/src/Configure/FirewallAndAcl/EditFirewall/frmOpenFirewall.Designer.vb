Namespace Configure.FirewallAndAcl.EditFirewall
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpenFirewall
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpenFirewall))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblTitle = New System.Windows.Forms.Label
        Me.txtExplanation = New System.Windows.Forms.TextBox
        Me.grpModifyFirewall = New System.Windows.Forms.GroupBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtInstructions = New System.Windows.Forms.TextBox
        Me.dgvModifyFirewall = New System.Windows.Forms.DataGridView
        Me.clmInterface = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmFirewall = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmAction = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.btnDetails = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.grpModifyFirewall.SuspendLayout()
        CType(Me.dgvModifyFirewall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(9, 19)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(84, 15)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Open Firewall"
        '
        'txtExplanation
        '
        Me.txtExplanation.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.txtExplanation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtExplanation.Location = New System.Drawing.Point(12, 37)
        Me.txtExplanation.Multiline = True
        Me.txtExplanation.Name = "txtExplanation"
        Me.txtExplanation.Size = New System.Drawing.Size(502, 68)
        Me.txtExplanation.TabIndex = 1
        Me.txtExplanation.Text = resources.GetString("txtExplanation.Text")
        '
        'grpModifyFirewall
        '
        Me.grpModifyFirewall.Controls.Add(Me.TextBox1)
        Me.grpModifyFirewall.Controls.Add(Me.txtInstructions)
        Me.grpModifyFirewall.Controls.Add(Me.dgvModifyFirewall)
        Me.grpModifyFirewall.Controls.Add(Me.btnDetails)
        Me.grpModifyFirewall.Location = New System.Drawing.Point(12, 127)
        Me.grpModifyFirewall.Name = "grpModifyFirewall"
        Me.grpModifyFirewall.Size = New System.Drawing.Size(502, 316)
        Me.grpModifyFirewall.TabIndex = 2
        Me.grpModifyFirewall.TabStop = False
        Me.grpModifyFirewall.Text = "Modify Firewall"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(6, 82)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(490, 62)
        Me.TextBox1.TabIndex = 3
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'txtInstructions
        '
        Me.txtInstructions.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.txtInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInstructions.Location = New System.Drawing.Point(6, 20)
        Me.txtInstructions.Multiline = True
        Me.txtInstructions.Name = "txtInstructions"
        Me.txtInstructions.Size = New System.Drawing.Size(490, 56)
        Me.txtInstructions.TabIndex = 2
        Me.txtInstructions.Text = resources.GetString("txtInstructions.Text")
        '
        'dgvModifyFirewall
        '
        Me.dgvModifyFirewall.AllowUserToAddRows = False
        Me.dgvModifyFirewall.AllowUserToDeleteRows = False
        Me.dgvModifyFirewall.AllowUserToResizeRows = False
        Me.dgvModifyFirewall.BackgroundColor = System.Drawing.SystemColors.Window
        Me.dgvModifyFirewall.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvModifyFirewall.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmInterface, Me.clmFirewall, Me.clmAction})
        Me.dgvModifyFirewall.EnableHeadersVisualStyles = False
        Me.dgvModifyFirewall.Location = New System.Drawing.Point(6, 169)
        Me.dgvModifyFirewall.MultiSelect = False
        Me.dgvModifyFirewall.Name = "dgvModifyFirewall"
        Me.dgvModifyFirewall.RowHeadersVisible = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgvModifyFirewall.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvModifyFirewall.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvModifyFirewall.Size = New System.Drawing.Size(409, 131)
        Me.dgvModifyFirewall.TabIndex = 1
        '
        'clmInterface
        '
        Me.clmInterface.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmInterface.HeaderText = "Interface"
        Me.clmInterface.Name = "clmInterface"
        '
        'clmFirewall
        '
        Me.clmFirewall.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmFirewall.HeaderText = "Firewall"
        Me.clmFirewall.Name = "clmFirewall"
        '
        'clmAction
        '
        Me.clmAction.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmAction.HeaderText = "Action"
        Me.clmAction.Name = "clmAction"
        '
        'btnDetails
        '
        Me.btnDetails.Location = New System.Drawing.Point(421, 169)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(75, 23)
        Me.btnDetails.TabIndex = 0
        Me.btnDetails.Text = "Details..."
        Me.btnDetails.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(143, 449)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(234, 449)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(326, 449)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmOpenFirewall
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(526, 481)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpModifyFirewall)
        Me.Controls.Add(Me.txtExplanation)
        Me.Controls.Add(Me.lblTitle)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOpenFirewall"
        Me.ShowIcon = False
        Me.Text = "Open Firewall"
        Me.grpModifyFirewall.ResumeLayout(False)
        Me.grpModifyFirewall.PerformLayout()
        CType(Me.dgvModifyFirewall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents txtExplanation As System.Windows.Forms.TextBox
    Friend WithEvents grpModifyFirewall As System.Windows.Forms.GroupBox
    Friend WithEvents dgvModifyFirewall As System.Windows.Forms.DataGridView
    Friend WithEvents btnDetails As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents clmInterface As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmFirewall As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmAction As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents txtInstructions As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
End Namespace

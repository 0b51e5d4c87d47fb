Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssociate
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtInstructions = New System.Windows.Forms.TextBox()
        Me.dgvAssociate = New System.Windows.Forms.DataGridView()
        Me.clmInterface = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmInbound = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.clmOutbound = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable()
        CType(Me.dgvAssociate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(98, 445)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(213, 445)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(326, 445)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 2
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'txtInstructions
        '
        Me.txtInstructions.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtInstructions.Location = New System.Drawing.Point(33, 26)
        Me.txtInstructions.Multiline = True
        Me.txtInstructions.Name = "txtInstructions"
        Me.txtInstructions.ReadOnly = True
        Me.txtInstructions.Size = New System.Drawing.Size(425, 34)
        Me.txtInstructions.TabIndex = 4
        Me.txtInstructions.TabStop = False
        Me.txtInstructions.Text = "Select interfaces and the directions (inbound or outbound) for applying the appl" & _
            "ication security policy."
        '
        'dgvAssociate
        '
        Me.dgvAssociate.AllowUserToAddRows = False
        Me.dgvAssociate.AllowUserToDeleteRows = False
        Me.dgvAssociate.AllowUserToResizeColumns = False
        Me.dgvAssociate.AllowUserToResizeRows = False
        Me.dgvAssociate.BackgroundColor = System.Drawing.Color.White
        Me.dgvAssociate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAssociate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmInterface, Me.clmInbound, Me.clmOutbound})
        Me.dgvAssociate.EnableHeadersVisualStyles = False
        Me.dgvAssociate.Location = New System.Drawing.Point(24, 66)
        Me.dgvAssociate.MultiSelect = False
        Me.dgvAssociate.Name = "dgvAssociate"
        Me.dgvAssociate.RowHeadersVisible = False
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgvAssociate.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvAssociate.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAssociate.Size = New System.Drawing.Size(445, 351)
        Me.dgvAssociate.TabIndex = 5
        '
        'clmInterface
        '
        Me.clmInterface.DataPropertyName = "Name"
        Me.clmInterface.FillWeight = 266.4975!
        Me.clmInterface.HeaderText = "Interface"
        Me.clmInterface.MinimumWidth = 175
        Me.clmInterface.Name = "clmInterface"
        Me.clmInterface.ReadOnly = True
        Me.clmInterface.Width = 175
        '
        'clmInbound
        '
        Me.clmInbound.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmInbound.FalseValue = ""
        Me.clmInbound.FillWeight = 16.75127!
        Me.clmInbound.HeaderText = "Inbound"
        Me.clmInbound.Name = "clmInbound"
        '
        'clmOutbound
        '
        Me.clmOutbound.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmOutbound.FalseValue = ""
        Me.clmOutbound.FillWeight = 16.75127!
        Me.clmOutbound.HeaderText = "Outbound"
        Me.clmOutbound.Name = "clmOutbound"
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(12, 12)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(470, 417)
        Me.UserControl_SunkenTable1.TabIndex = 3
        '
        'frmAssociate
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(494, 480)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvAssociate)
        Me.Controls.Add(Me.txtInstructions)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaximumSize = New System.Drawing.Size(502, 507)
        Me.MinimumSize = New System.Drawing.Size(502, 507)
        Me.Name = "frmAssociate"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Associate with an Interface"
        CType(Me.dgvAssociate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents txtInstructions As System.Windows.Forms.TextBox
    Friend WithEvents dgvAssociate As System.Windows.Forms.DataGridView
    Friend WithEvents clmInterface As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmInbound As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmOutbound As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
End Namespace

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddAclRule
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
        Me.components = New System.ComponentModel.Container
        Me.lblName = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblType = New System.Windows.Forms.Label
        Me.cmbType = New System.Windows.Forms.ComboBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.lblEntries = New System.Windows.Forms.Label
        Me.dgvEntries = New System.Windows.Forms.DataGridView
        Me.clmAction = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmSource = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmSourceWildcard = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmDestination = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmDestinationWildcard = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmProtocol = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmDescription = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bindEntries = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnAdd = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnAssociate = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        CType(Me.dgvEntries, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindEntries, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(12, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(90, 15)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "Name/Number:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(110, 12)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(150, 21)
        Me.txtName.TabIndex = 1
        '
        'lblType
        '
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(290, 15)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(36, 15)
        Me.lblType.TabIndex = 2
        Me.lblType.Text = "Type:"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.Items.AddRange(New Object() {"Standard Rule", "Extended Rule"})
        Me.cmbType.Location = New System.Drawing.Point(340, 12)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(150, 23)
        Me.cmbType.TabIndex = 3
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Location = New System.Drawing.Point(12, 48)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(72, 15)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Description:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(110, 45)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(380, 21)
        Me.txtDescription.TabIndex = 5
        '
        'lblEntries
        '
        Me.lblEntries.AutoSize = True
        Me.lblEntries.Location = New System.Drawing.Point(12, 80)
        Me.lblEntries.Name = "lblEntries"
        Me.lblEntries.Size = New System.Drawing.Size(75, 15)
        Me.lblEntries.TabIndex = 6
        Me.lblEntries.Text = "Rule Entries"
        '
        'dgvEntries
        '
        Me.dgvEntries.AllowUserToAddRows = False
        Me.dgvEntries.AllowUserToDeleteRows = False
        Me.dgvEntries.AutoGenerateColumns = False
        Me.dgvEntries.BackgroundColor = System.Drawing.Color.White
        Me.dgvEntries.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmAction, Me.clmSource, Me.clmSourceWildcard, Me.clmDestination, Me.clmDestinationWildcard, Me.clmProtocol, Me.clmDescription})
        Me.dgvEntries.DataSource = Me.bindEntries
        Me.dgvEntries.Location = New System.Drawing.Point(12, 100)
        Me.dgvEntries.MultiSelect = False
        Me.dgvEntries.Name = "dgvEntries"
        Me.dgvEntries.ReadOnly = True
        Me.dgvEntries.RowHeadersVisible = False
        Me.dgvEntries.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvEntries.Size = New System.Drawing.Size(560, 220)
        Me.dgvEntries.TabIndex = 7
        '
        'clmAction
        '
        Me.clmAction.DataPropertyName = "HandlePacket"
        Me.clmAction.HeaderText = "Action"
        Me.clmAction.Name = "clmAction"
        Me.clmAction.Width = 60
        '
        'clmSource
        '
        Me.clmSource.DataPropertyName = "SourceIP"
        Me.clmSource.HeaderText = "Source"
        Me.clmSource.Name = "clmSource"
        Me.clmSource.Width = 90
        '
        'clmSourceWildcard
        '
        Me.clmSourceWildcard.DataPropertyName = "SourceWildcard"
        Me.clmSourceWildcard.HeaderText = "Wildcard"
        Me.clmSourceWildcard.Name = "clmSourceWildcard"
        Me.clmSourceWildcard.Width = 80
        '
        'clmDestination
        '
        Me.clmDestination.DataPropertyName = "DestinationIP"
        Me.clmDestination.HeaderText = "Destination"
        Me.clmDestination.Name = "clmDestination"
        Me.clmDestination.Width = 90
        '
        'clmDestinationWildcard
        '
        Me.clmDestinationWildcard.DataPropertyName = "DestinationWildcard"
        Me.clmDestinationWildcard.HeaderText = "Wildcard"
        Me.clmDestinationWildcard.Name = "clmDestinationWildcard"
        Me.clmDestinationWildcard.Width = 80
        '
        'clmProtocol
        '
        Me.clmProtocol.DataPropertyName = "Protocol"
        Me.clmProtocol.HeaderText = "Service"
        Me.clmProtocol.Name = "clmProtocol"
        Me.clmProtocol.Width = 80
        '
        'clmDescription
        '
        Me.clmDescription.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmDescription.DataPropertyName = "Description"
        Me.clmDescription.HeaderText = "Description"
        Me.clmDescription.Name = "clmDescription"
        '
        'bindEntries
        '
        Me.bindEntries.DataSource = GetType(SDMClasses.AccessListLine)
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(12, 328)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(75, 23)
        Me.btnAdd.TabIndex = 8
        Me.btnAdd.Text = "Add..."
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(93, 328)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 9
        Me.btnEdit.Text = "Edit..."
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(174, 328)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 10
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAssociate
        '
        Me.btnAssociate.Location = New System.Drawing.Point(472, 328)
        Me.btnAssociate.Name = "btnAssociate"
        Me.btnAssociate.Size = New System.Drawing.Size(100, 23)
        Me.btnAssociate.TabIndex = 11
        Me.btnAssociate.Text = "Associate..."
        Me.btnAssociate.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(170, 370)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(255, 370)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 13
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(340, 370)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 14
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'frmAddAclRule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(584, 405)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAssociate)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.dgvEntries)
        Me.Controls.Add(Me.lblEntries)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.lblName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddAclRule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add a Rule"
        CType(Me.dgvEntries, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindEntries, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents lblEntries As System.Windows.Forms.Label
    Friend WithEvents dgvEntries As System.Windows.Forms.DataGridView
    Friend WithEvents clmAction As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmSource As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmSourceWildcard As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmDestination As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmDestinationWildcard As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmProtocol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmDescription As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents bindEntries As System.Windows.Forms.BindingSource
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnAssociate As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
End Class

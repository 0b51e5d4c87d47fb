Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportUrlList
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
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
    Me.lblDescription = New System.Windows.Forms.Label
    Me.btnSelect = New System.Windows.Forms.Button
    Me.splitMain = New System.Windows.Forms.SplitContainer
    Me.btnHelp = New System.Windows.Forms.Button
    Me.btnCancel = New System.Windows.Forms.Button
    Me.btnReplace = New System.Windows.Forms.Button
    Me.btnAppend = New System.Windows.Forms.Button
    Me.dgvURLList = New System.Windows.Forms.DataGridView
    Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.ActionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
    Me.clmImport = New System.Windows.Forms.DataGridViewCheckBoxColumn
    Me.bindUrlList = New System.Windows.Forms.BindingSource(Me.components)
    Me.splitMain.Panel1.SuspendLayout()
    Me.splitMain.Panel2.SuspendLayout()
    Me.splitMain.SuspendLayout()
    CType(Me.dgvURLList, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.bindUrlList, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lblDescription
    '
    Me.lblDescription.AutoSize = True
    Me.lblDescription.Location = New System.Drawing.Point(12, 11)
    Me.lblDescription.Name = "lblDescription"
    Me.lblDescription.Size = New System.Drawing.Size(266, 15)
    Me.lblDescription.TabIndex = 0
    Me.lblDescription.Text = "Choose the black and white list for URL filtering"
    '
    'btnSelect
    '
    Me.btnSelect.Location = New System.Drawing.Point(287, 7)
    Me.btnSelect.Name = "btnSelect"
    Me.btnSelect.Size = New System.Drawing.Size(107, 23)
    Me.btnSelect.TabIndex = 1
    Me.btnSelect.Text = "Select All"
    Me.btnSelect.UseVisualStyleBackColor = True
    '
    'splitMain
    '
    Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
    Me.splitMain.Location = New System.Drawing.Point(0, 0)
    Me.splitMain.Name = "splitMain"
    Me.splitMain.Orientation = System.Windows.Forms.Orientation.Horizontal
    '
    'splitMain.Panel1
    '
    Me.splitMain.Panel1.Controls.Add(Me.btnSelect)
    Me.splitMain.Panel1.Controls.Add(Me.lblDescription)
    '
    'splitMain.Panel2
    '
    Me.splitMain.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
    Me.splitMain.Panel2.Controls.Add(Me.btnHelp)
    Me.splitMain.Panel2.Controls.Add(Me.btnCancel)
    Me.splitMain.Panel2.Controls.Add(Me.btnReplace)
    Me.splitMain.Panel2.Controls.Add(Me.btnAppend)
    Me.splitMain.Panel2.Controls.Add(Me.dgvURLList)
    Me.splitMain.Size = New System.Drawing.Size(406, 480)
    Me.splitMain.SplitterDistance = 36
    Me.splitMain.TabIndex = 2
    '
    'btnHelp
    '
    Me.btnHelp.Location = New System.Drawing.Point(287, 405)
    Me.btnHelp.Name = "btnHelp"
    Me.btnHelp.Size = New System.Drawing.Size(75, 23)
    Me.btnHelp.TabIndex = 4
    Me.btnHelp.Text = "Help"
    Me.btnHelp.UseVisualStyleBackColor = True
    '
    'btnCancel
    '
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.Location = New System.Drawing.Point(206, 405)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 3
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = True
    '
    'btnReplace
    '
    Me.btnReplace.Location = New System.Drawing.Point(125, 405)
    Me.btnReplace.Name = "btnReplace"
    Me.btnReplace.Size = New System.Drawing.Size(75, 23)
    Me.btnReplace.TabIndex = 2
    Me.btnReplace.Text = "Replace"
    Me.btnReplace.UseVisualStyleBackColor = True
    '
    'btnAppend
    '
    Me.btnAppend.Location = New System.Drawing.Point(44, 405)
    Me.btnAppend.Name = "btnAppend"
    Me.btnAppend.Size = New System.Drawing.Size(75, 23)
    Me.btnAppend.TabIndex = 1
    Me.btnAppend.Text = "Append"
    Me.btnAppend.UseVisualStyleBackColor = True
    '
    'dgvURLList
    '
    Me.dgvURLList.AllowUserToAddRows = False
    Me.dgvURLList.AllowUserToDeleteRows = False
    Me.dgvURLList.AllowUserToResizeRows = False
    Me.dgvURLList.AutoGenerateColumns = False
    Me.dgvURLList.BackgroundColor = System.Drawing.Color.White
    Me.dgvURLList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvURLList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.ActionDataGridViewTextBoxColumn, Me.clmImport})
    Me.dgvURLList.DataSource = Me.bindUrlList
    Me.dgvURLList.Dock = System.Windows.Forms.DockStyle.Top
    Me.dgvURLList.Location = New System.Drawing.Point(0, 0)
    Me.dgvURLList.Name = "dgvURLList"
    Me.dgvURLList.RowHeadersVisible = False
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.CadetBlue
    Me.dgvURLList.RowsDefaultCellStyle = DataGridViewCellStyle2
    Me.dgvURLList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.dgvURLList.Size = New System.Drawing.Size(406, 399)
    Me.dgvURLList.TabIndex = 0
    '
    'NameDataGridViewTextBoxColumn
    '
    Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
    Me.NameDataGridViewTextBoxColumn.HeaderText = "Domain Name"
    Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
    '
    'ActionDataGridViewTextBoxColumn
    '
    Me.ActionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.ActionDataGridViewTextBoxColumn.DataPropertyName = "Action"
    Me.ActionDataGridViewTextBoxColumn.HeaderText = "Action"
    Me.ActionDataGridViewTextBoxColumn.Name = "ActionDataGridViewTextBoxColumn"
    '
    'clmImport
    '
    Me.clmImport.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
    Me.clmImport.FalseValue = False
    Me.clmImport.HeaderText = "Import"
    Me.clmImport.Name = "clmImport"
    Me.clmImport.TrueValue = True
    '
    'bindUrlList
    '
    Me.bindUrlList.DataSource = GetType(SDMClasses.AppSec.Application)
    '
    'frmImportUrlList
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.btnCancel
    Me.ClientSize = New System.Drawing.Size(406, 480)
    Me.ControlBox = False
    Me.Controls.Add(Me.splitMain)
    Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.MaximumSize = New System.Drawing.Size(414, 507)
    Me.MinimumSize = New System.Drawing.Size(414, 507)
    Me.Name = "frmImportUrlList"
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.Text = "Import URL List"
    Me.splitMain.Panel1.ResumeLayout(False)
    Me.splitMain.Panel1.PerformLayout()
    Me.splitMain.Panel2.ResumeLayout(False)
    Me.splitMain.ResumeLayout(False)
    CType(Me.dgvURLList, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.bindUrlList, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents lblDescription As System.Windows.Forms.Label
  Friend WithEvents btnSelect As System.Windows.Forms.Button
  Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
  Friend WithEvents dgvURLList As System.Windows.Forms.DataGridView
  Friend WithEvents btnHelp As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnReplace As System.Windows.Forms.Button
  Friend WithEvents btnAppend As System.Windows.Forms.Button
  Friend WithEvents bindUrlList As System.Windows.Forms.BindingSource
  Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents ActionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents clmImport As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
End Namespace

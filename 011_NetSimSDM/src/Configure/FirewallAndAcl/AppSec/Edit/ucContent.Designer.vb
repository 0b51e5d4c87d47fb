Namespace Configure.FirewallAndAcl.AppSec.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucContent
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.splitMain = New System.Windows.Forms.SplitContainer
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.splitDGV = New System.Windows.Forms.SplitContainer
        Me.lblConfigureTransferEncoding = New System.Windows.Forms.Label
        Me.cmbContentType = New System.Windows.Forms.ComboBox
        Me.cmbContentLength = New System.Windows.Forms.ComboBox
        Me.lblMaximum = New System.Windows.Forms.Label
        Me.lblMinimum = New System.Windows.Forms.Label
        Me.txtMaximum = New System.Windows.Forms.TextBox
        Me.txtMinimum = New System.Windows.Forms.TextBox
        Me.chkContentLengthAlarm = New System.Windows.Forms.CheckBox
        Me.chkContentTypeAlarm = New System.Windows.Forms.CheckBox
        Me.chkContentLength = New System.Windows.Forms.CheckBox
        Me.chkSetAlarm = New System.Windows.Forms.CheckBox
        Me.chkResponseRequest = New System.Windows.Forms.CheckBox
        Me.chkContentType = New System.Windows.Forms.CheckBox
        Me.dgvTransferEncoding = New System.Windows.Forms.DataGridView
        Me.IsCheckedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ActionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.AlertDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.clmAlarm = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bindContentOptions = New System.Windows.Forms.BindingSource(Me.components)
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Panel3.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.splitDGV.Panel1.SuspendLayout()
        Me.splitDGV.Panel2.SuspendLayout()
        Me.splitDGV.SuspendLayout()
        CType(Me.dgvTransferEncoding, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindContentOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.picIcon)
        Me.Panel3.Controls.Add(Me.lblDescription)
        Me.Panel3.Controls.Add(Me.lblTitle)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(530, 45)
        Me.Panel3.TabIndex = 1
        '
        'picIcon
        '
        Me.picIcon.Image = Global.NetSimSDM.My.Resources.Resources.access_rule_icon
        Me.picIcon.Location = New System.Drawing.Point(7, 5)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(23, 22)
        Me.picIcon.TabIndex = 3
        Me.picIcon.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(3, 27)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(151, 14)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Choose the items to configure"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(34, 6)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(131, 15)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "HTTP Content Options"
        '
        'splitMain
        '
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.IsSplitterFixed = True
        Me.splitMain.Location = New System.Drawing.Point(0, 0)
        Me.splitMain.Name = "splitMain"
        Me.splitMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.Panel3)
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.Panel4)
        Me.splitMain.Size = New System.Drawing.Size(530, 455)
        Me.splitMain.SplitterDistance = 45
        Me.splitMain.TabIndex = 6
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DarkGray
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel4.Size = New System.Drawing.Size(530, 406)
        Me.Panel4.TabIndex = 6
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel5.Size = New System.Drawing.Size(529, 405)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.splitDGV)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(528, 404)
        Me.Panel6.TabIndex = 0
        '
        'splitDGV
        '
        Me.splitDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitDGV.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitDGV.IsSplitterFixed = True
        Me.splitDGV.Location = New System.Drawing.Point(0, 0)
        Me.splitDGV.Name = "splitDGV"
        Me.splitDGV.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitDGV.Panel1
        '
        Me.splitDGV.Panel1.Controls.Add(Me.lblConfigureTransferEncoding)
        Me.splitDGV.Panel1.Controls.Add(Me.cmbContentType)
        Me.splitDGV.Panel1.Controls.Add(Me.cmbContentLength)
        Me.splitDGV.Panel1.Controls.Add(Me.lblMaximum)
        Me.splitDGV.Panel1.Controls.Add(Me.lblMinimum)
        Me.splitDGV.Panel1.Controls.Add(Me.txtMaximum)
        Me.splitDGV.Panel1.Controls.Add(Me.txtMinimum)
        Me.splitDGV.Panel1.Controls.Add(Me.chkContentLengthAlarm)
        Me.splitDGV.Panel1.Controls.Add(Me.chkContentTypeAlarm)
        Me.splitDGV.Panel1.Controls.Add(Me.chkContentLength)
        Me.splitDGV.Panel1.Controls.Add(Me.chkSetAlarm)
        Me.splitDGV.Panel1.Controls.Add(Me.chkResponseRequest)
        Me.splitDGV.Panel1.Controls.Add(Me.chkContentType)
        '
        'splitDGV.Panel2
        '
        Me.splitDGV.Panel2.Controls.Add(Me.dgvTransferEncoding)
        Me.splitDGV.Size = New System.Drawing.Size(528, 404)
        Me.splitDGV.SplitterDistance = 196
        Me.splitDGV.SplitterWidth = 1
        Me.splitDGV.TabIndex = 16
        '
        'lblConfigureTransferEncoding
        '
        Me.lblConfigureTransferEncoding.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblConfigureTransferEncoding.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigureTransferEncoding.Location = New System.Drawing.Point(-1, 172)
        Me.lblConfigureTransferEncoding.Margin = New System.Windows.Forms.Padding(0)
        Me.lblConfigureTransferEncoding.Name = "lblConfigureTransferEncoding"
        Me.lblConfigureTransferEncoding.Size = New System.Drawing.Size(529, 26)
        Me.lblConfigureTransferEncoding.TabIndex = 16
        Me.lblConfigureTransferEncoding.Text = "Configure Transfer Encoding"
        Me.lblConfigureTransferEncoding.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbContentType
        '
        Me.cmbContentType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbContentType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContentType.Enabled = False
        Me.cmbContentType.FormattingEnabled = True
        Me.cmbContentType.Items.AddRange(New Object() {"Permit", "Block"})
        Me.cmbContentType.Location = New System.Drawing.Point(329, 7)
        Me.cmbContentType.Name = "cmbContentType"
        Me.cmbContentType.Size = New System.Drawing.Size(121, 23)
        Me.cmbContentType.TabIndex = 27
        '
        'cmbContentLength
        '
        Me.cmbContentLength.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbContentLength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbContentLength.Enabled = False
        Me.cmbContentLength.FormattingEnabled = True
        Me.cmbContentLength.Items.AddRange(New Object() {"Permit", "Block"})
        Me.cmbContentLength.Location = New System.Drawing.Point(329, 90)
        Me.cmbContentLength.Name = "cmbContentLength"
        Me.cmbContentLength.Size = New System.Drawing.Size(121, 23)
        Me.cmbContentLength.TabIndex = 26
        '
        'lblMaximum
        '
        Me.lblMaximum.AutoSize = True
        Me.lblMaximum.Enabled = False
        Me.lblMaximum.Location = New System.Drawing.Point(33, 145)
        Me.lblMaximum.Name = "lblMaximum"
        Me.lblMaximum.Size = New System.Drawing.Size(104, 15)
        Me.lblMaximum.TabIndex = 25
        Me.lblMaximum.Text = "Maximum Length:"
        '
        'lblMinimum
        '
        Me.lblMinimum.AutoSize = True
        Me.lblMinimum.Enabled = False
        Me.lblMinimum.Location = New System.Drawing.Point(33, 117)
        Me.lblMinimum.Name = "lblMinimum"
        Me.lblMinimum.Size = New System.Drawing.Size(102, 15)
        Me.lblMinimum.TabIndex = 24
        Me.lblMinimum.Text = "Minimum Length:"
        '
        'txtMaximum
        '
        Me.txtMaximum.Enabled = False
        Me.txtMaximum.Location = New System.Drawing.Point(141, 142)
        Me.txtMaximum.Name = "txtMaximum"
        Me.txtMaximum.Size = New System.Drawing.Size(100, 21)
        Me.txtMaximum.TabIndex = 23
        '
        'txtMinimum
        '
        Me.txtMinimum.Enabled = False
        Me.txtMinimum.Location = New System.Drawing.Point(141, 114)
        Me.txtMinimum.Name = "txtMinimum"
        Me.txtMinimum.Size = New System.Drawing.Size(100, 21)
        Me.txtMinimum.TabIndex = 22
        '
        'chkContentLengthAlarm
        '
        Me.chkContentLengthAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkContentLengthAlarm.AutoSize = True
        Me.chkContentLengthAlarm.Enabled = False
        Me.chkContentLengthAlarm.Location = New System.Drawing.Point(456, 92)
        Me.chkContentLengthAlarm.Name = "chkContentLengthAlarm"
        Me.chkContentLengthAlarm.Size = New System.Drawing.Size(58, 19)
        Me.chkContentLengthAlarm.TabIndex = 21
        Me.chkContentLengthAlarm.Text = "Alarm"
        Me.chkContentLengthAlarm.UseVisualStyleBackColor = True
        '
        'chkContentTypeAlarm
        '
        Me.chkContentTypeAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkContentTypeAlarm.AutoSize = True
        Me.chkContentTypeAlarm.Enabled = False
        Me.chkContentTypeAlarm.Location = New System.Drawing.Point(456, 9)
        Me.chkContentTypeAlarm.Name = "chkContentTypeAlarm"
        Me.chkContentTypeAlarm.Size = New System.Drawing.Size(58, 19)
        Me.chkContentTypeAlarm.TabIndex = 20
        Me.chkContentTypeAlarm.Text = "Alarm"
        Me.chkContentTypeAlarm.UseVisualStyleBackColor = True
        '
        'chkContentLength
        '
        Me.chkContentLength.AutoSize = True
        Me.chkContentLength.Location = New System.Drawing.Point(9, 94)
        Me.chkContentLength.Name = "chkContentLength"
        Me.chkContentLength.Size = New System.Drawing.Size(131, 19)
        Me.chkContentLength.TabIndex = 19
        Me.chkContentLength.Text = "Set Content Length"
        Me.chkContentLength.UseVisualStyleBackColor = True
        '
        'chkSetAlarm
        '
        Me.chkSetAlarm.AutoSize = True
        Me.chkSetAlarm.Enabled = False
        Me.chkSetAlarm.Location = New System.Drawing.Point(23, 57)
        Me.chkSetAlarm.Name = "chkSetAlarm"
        Me.chkSetAlarm.Size = New System.Drawing.Size(181, 19)
        Me.chkSetAlarm.TabIndex = 18
        Me.chkSetAlarm.Text = "Set alarm for unknown types"
        Me.chkSetAlarm.UseVisualStyleBackColor = True
        '
        'chkResponseRequest
        '
        Me.chkResponseRequest.AutoSize = True
        Me.chkResponseRequest.Enabled = False
        Me.chkResponseRequest.Location = New System.Drawing.Point(23, 32)
        Me.chkResponseRequest.Name = "chkResponseRequest"
        Me.chkResponseRequest.Size = New System.Drawing.Size(184, 19)
        Me.chkResponseRequest.TabIndex = 17
        Me.chkResponseRequest.Text = "Match response with request"
        Me.chkResponseRequest.UseVisualStyleBackColor = True
        '
        'chkContentType
        '
        Me.chkContentType.AutoSize = True
        Me.chkContentType.Location = New System.Drawing.Point(8, 9)
        Me.chkContentType.Name = "chkContentType"
        Me.chkContentType.Size = New System.Drawing.Size(130, 19)
        Me.chkContentType.TabIndex = 16
        Me.chkContentType.Text = "Verify Content Type"
        Me.chkContentType.UseVisualStyleBackColor = True
        '
        'dgvTransferEncoding
        '
        Me.dgvTransferEncoding.AllowUserToAddRows = False
        Me.dgvTransferEncoding.AllowUserToDeleteRows = False
        Me.dgvTransferEncoding.AllowUserToResizeColumns = False
        Me.dgvTransferEncoding.AllowUserToResizeRows = False
        Me.dgvTransferEncoding.AutoGenerateColumns = False
        Me.dgvTransferEncoding.BackgroundColor = System.Drawing.Color.White
        Me.dgvTransferEncoding.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvTransferEncoding.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvTransferEncoding.ColumnHeadersVisible = False
        Me.dgvTransferEncoding.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IsCheckedDataGridViewCheckBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.ActionDataGridViewTextBoxColumn, Me.AlertDataGridViewTextBoxColumn, Me.clmAlarm})
        Me.dgvTransferEncoding.DataSource = Me.bindContentOptions
        Me.dgvTransferEncoding.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvTransferEncoding.EnableHeadersVisualStyles = False
        Me.dgvTransferEncoding.Location = New System.Drawing.Point(0, 0)
        Me.dgvTransferEncoding.Name = "dgvTransferEncoding"
        Me.dgvTransferEncoding.RowHeadersVisible = False
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvTransferEncoding.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvTransferEncoding.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvTransferEncoding.Size = New System.Drawing.Size(528, 207)
        Me.dgvTransferEncoding.TabIndex = 0
        '
        'IsCheckedDataGridViewCheckBoxColumn
        '
        Me.IsCheckedDataGridViewCheckBoxColumn.DataPropertyName = "IsChecked"
        Me.IsCheckedDataGridViewCheckBoxColumn.HeaderText = "IsChecked"
        Me.IsCheckedDataGridViewCheckBoxColumn.MinimumWidth = 30
        Me.IsCheckedDataGridViewCheckBoxColumn.Name = "IsCheckedDataGridViewCheckBoxColumn"
        Me.IsCheckedDataGridViewCheckBoxColumn.Width = 30
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.MinimumWidth = 150
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        '
        'ActionDataGridViewTextBoxColumn
        '
        Me.ActionDataGridViewTextBoxColumn.DataPropertyName = "Action"
        Me.ActionDataGridViewTextBoxColumn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ActionDataGridViewTextBoxColumn.HeaderText = "Action"
        Me.ActionDataGridViewTextBoxColumn.Items.AddRange(New Object() {"permit", "block"})
        Me.ActionDataGridViewTextBoxColumn.MinimumWidth = 75
        Me.ActionDataGridViewTextBoxColumn.Name = "ActionDataGridViewTextBoxColumn"
        Me.ActionDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ActionDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ActionDataGridViewTextBoxColumn.Width = 75
        '
        'AlertDataGridViewTextBoxColumn
        '
        Me.AlertDataGridViewTextBoxColumn.DataPropertyName = "Alert"
        Me.AlertDataGridViewTextBoxColumn.FalseValue = "default"
        Me.AlertDataGridViewTextBoxColumn.HeaderText = "Alert"
        Me.AlertDataGridViewTextBoxColumn.IndeterminateValue = ""
        Me.AlertDataGridViewTextBoxColumn.MinimumWidth = 30
        Me.AlertDataGridViewTextBoxColumn.Name = "AlertDataGridViewTextBoxColumn"
        Me.AlertDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AlertDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.AlertDataGridViewTextBoxColumn.TrueValue = "on"
        Me.AlertDataGridViewTextBoxColumn.Width = 30
        '
        'clmAlarm
        '
        Me.clmAlarm.HeaderText = "Alarm"
        Me.clmAlarm.MinimumWidth = 75
        Me.clmAlarm.Name = "clmAlarm"
        Me.clmAlarm.ReadOnly = True
        Me.clmAlarm.Width = 75
        '
        'bindContentOptions
        '
        Me.bindContentOptions.DataSource = GetType(SDMClasses.AppSec.Application)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 191)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 49.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 41.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(563, 267)
        Me.TableLayoutPanel1.TabIndex = 14
        '
        'ucContent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucContent"
        Me.Size = New System.Drawing.Size(530, 455)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        Me.splitMain.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.splitDGV.Panel1.ResumeLayout(False)
        Me.splitDGV.Panel1.PerformLayout()
        Me.splitDGV.Panel2.ResumeLayout(False)
        Me.splitDGV.ResumeLayout(False)
        CType(Me.dgvTransferEncoding, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindContentOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents splitDGV As System.Windows.Forms.SplitContainer
    Friend WithEvents cmbContentType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbContentLength As System.Windows.Forms.ComboBox
    Friend WithEvents lblMaximum As System.Windows.Forms.Label
    Friend WithEvents lblMinimum As System.Windows.Forms.Label
    Friend WithEvents txtMaximum As System.Windows.Forms.TextBox
    Friend WithEvents txtMinimum As System.Windows.Forms.TextBox
    Friend WithEvents chkContentLengthAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents chkContentTypeAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents chkContentLength As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents chkResponseRequest As System.Windows.Forms.CheckBox
    Friend WithEvents chkContentType As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents dgvTransferEncoding As System.Windows.Forms.DataGridView
    Friend WithEvents lblConfigureTransferEncoding As System.Windows.Forms.Label
    Friend WithEvents bindContentOptions As System.Windows.Forms.BindingSource
    Friend WithEvents IsCheckedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AlertDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmAlarm As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace

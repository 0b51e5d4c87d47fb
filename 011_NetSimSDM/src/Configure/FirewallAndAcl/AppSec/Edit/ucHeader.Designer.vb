Namespace Configure.FirewallAndAcl.AppSec.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHeader
    Inherits System.Windows.Forms.UserControl

    'UserControl1 overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.splitMain = New System.Windows.Forms.SplitContainer
        Me.splitSub = New System.Windows.Forms.SplitContainer
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.splitLabels = New System.Windows.Forms.SplitContainer
        Me.lblConfigExtRequestMethod = New System.Windows.Forms.Label
        Me.lblConfigRfcRequestMethod = New System.Windows.Forms.Label
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.chkAlarm = New System.Windows.Forms.CheckBox
        Me.cmbAction = New System.Windows.Forms.ComboBox
        Me.lblResponseHeaderLength = New System.Windows.Forms.Label
        Me.lblBytes1 = New System.Windows.Forms.Label
        Me.txtRequestHeaderLength = New System.Windows.Forms.TextBox
        Me.txtResponseHeaderLength = New System.Windows.Forms.TextBox
        Me.lblBytes2 = New System.Windows.Forms.Label
        Me.lblRequestHeaderLength = New System.Windows.Forms.Label
        Me.chkSetMaximumHeaderLength = New System.Windows.Forms.CheckBox
        Me.splitDGV = New System.Windows.Forms.SplitContainer
        Me.dgvExt = New System.Windows.Forms.DataGridView
        Me.IsCheckedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ActionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.AlertDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.clmAlarm = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bindHeaderOptionsEXT = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgvRfc = New System.Windows.Forms.DataGridView
        Me.IsCheckedDataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.NameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ActionDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.AlertDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.clmAlarmLabelRFC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.bindHeaderOptionsRFC = New System.Windows.Forms.BindingSource(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.splitSub.Panel1.SuspendLayout()
        Me.splitSub.Panel2.SuspendLayout()
        Me.splitSub.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.splitLabels.Panel1.SuspendLayout()
        Me.splitLabels.Panel2.SuspendLayout()
        Me.splitLabels.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.splitDGV.Panel1.SuspendLayout()
        Me.splitDGV.Panel2.SuspendLayout()
        Me.splitDGV.SuspendLayout()
        CType(Me.dgvExt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindHeaderOptionsEXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRfc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindHeaderOptionsRFC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(530, 41)
        Me.Panel1.TabIndex = 21
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel2.Size = New System.Drawing.Size(529, 40)
        Me.Panel2.TabIndex = 0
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
        Me.Panel3.Size = New System.Drawing.Size(528, 39)
        Me.Panel3.TabIndex = 0
        '
        'picIcon
        '
        Me.picIcon.Image = Global.NetSimSDM.My.Resources.Resources.access_rule_icon
        Me.picIcon.Location = New System.Drawing.Point(6, 4)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(20, 19)
        Me.picIcon.TabIndex = 3
        Me.picIcon.TabStop = False
        '
        'lblDescription
        '
        Me.lblDescription.AutoSize = True
        Me.lblDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(3, 23)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(151, 14)
        Me.lblDescription.TabIndex = 4
        Me.lblDescription.Text = "Choose the items to configure"
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(29, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(128, 15)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "HTTP Header Options"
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
        Me.splitMain.Panel1.Controls.Add(Me.Panel1)
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.splitSub)
        Me.splitMain.Size = New System.Drawing.Size(530, 455)
        Me.splitMain.SplitterDistance = 45
        Me.splitMain.TabIndex = 22
        '
        'splitSub
        '
        Me.splitSub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitSub.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitSub.IsSplitterFixed = True
        Me.splitSub.Location = New System.Drawing.Point(0, 0)
        Me.splitSub.Name = "splitSub"
        Me.splitSub.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitSub.Panel1
        '
        Me.splitSub.Panel1.Controls.Add(Me.Panel4)
        '
        'splitSub.Panel2
        '
        Me.splitSub.Panel2.Controls.Add(Me.splitDGV)
        Me.splitSub.Size = New System.Drawing.Size(530, 406)
        Me.splitSub.SplitterDistance = 120
        Me.splitSub.SplitterWidth = 1
        Me.splitSub.TabIndex = 0
        Me.splitSub.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DarkGray
        Me.Panel4.Controls.Add(Me.splitLabels)
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel4.Size = New System.Drawing.Size(530, 120)
        Me.Panel4.TabIndex = 22
        '
        'splitLabels
        '
        Me.splitLabels.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splitLabels.IsSplitterFixed = True
        Me.splitLabels.Location = New System.Drawing.Point(0, 103)
        Me.splitLabels.Name = "splitLabels"
        '
        'splitLabels.Panel1
        '
        Me.splitLabels.Panel1.Controls.Add(Me.lblConfigExtRequestMethod)
        '
        'splitLabels.Panel2
        '
        Me.splitLabels.Panel2.Controls.Add(Me.lblConfigRfcRequestMethod)
        Me.splitLabels.Size = New System.Drawing.Size(530, 19)
        Me.splitLabels.SplitterDistance = 264
        Me.splitLabels.SplitterWidth = 1
        Me.splitLabels.TabIndex = 1
        '
        'lblConfigExtRequestMethod
        '
        Me.lblConfigExtRequestMethod.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigExtRequestMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblConfigExtRequestMethod.Location = New System.Drawing.Point(0, 0)
        Me.lblConfigExtRequestMethod.Margin = New System.Windows.Forms.Padding(0)
        Me.lblConfigExtRequestMethod.Name = "lblConfigExtRequestMethod"
        Me.lblConfigExtRequestMethod.Size = New System.Drawing.Size(264, 19)
        Me.lblConfigExtRequestMethod.TabIndex = 11
        Me.lblConfigExtRequestMethod.Text = "Configure Extension Request Method"
        Me.lblConfigExtRequestMethod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblConfigRfcRequestMethod
        '
        Me.lblConfigRfcRequestMethod.BackColor = System.Drawing.SystemColors.Control
        Me.lblConfigRfcRequestMethod.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblConfigRfcRequestMethod.Location = New System.Drawing.Point(0, 0)
        Me.lblConfigRfcRequestMethod.Margin = New System.Windows.Forms.Padding(0)
        Me.lblConfigRfcRequestMethod.Name = "lblConfigRfcRequestMethod"
        Me.lblConfigRfcRequestMethod.Size = New System.Drawing.Size(265, 19)
        Me.lblConfigRfcRequestMethod.TabIndex = 12
        Me.lblConfigRfcRequestMethod.Text = "Configure RFC Request Method"
        Me.lblConfigRfcRequestMethod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel5.Controls.Add(Me.Panel6)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(1, 1)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel5.Size = New System.Drawing.Size(529, 119)
        Me.Panel5.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.White
        Me.Panel6.Controls.Add(Me.chkAlarm)
        Me.Panel6.Controls.Add(Me.cmbAction)
        Me.Panel6.Controls.Add(Me.lblResponseHeaderLength)
        Me.Panel6.Controls.Add(Me.lblBytes1)
        Me.Panel6.Controls.Add(Me.txtRequestHeaderLength)
        Me.Panel6.Controls.Add(Me.txtResponseHeaderLength)
        Me.Panel6.Controls.Add(Me.lblBytes2)
        Me.Panel6.Controls.Add(Me.lblRequestHeaderLength)
        Me.Panel6.Controls.Add(Me.chkSetMaximumHeaderLength)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(528, 118)
        Me.Panel6.TabIndex = 0
        '
        'chkAlarm
        '
        Me.chkAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAlarm.AutoSize = True
        Me.chkAlarm.Enabled = False
        Me.chkAlarm.Location = New System.Drawing.Point(449, 8)
        Me.chkAlarm.Name = "chkAlarm"
        Me.chkAlarm.Size = New System.Drawing.Size(58, 19)
        Me.chkAlarm.TabIndex = 8
        Me.chkAlarm.Text = "Alarm"
        Me.chkAlarm.UseVisualStyleBackColor = True
        '
        'cmbAction
        '
        Me.cmbAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAction.Enabled = False
        Me.cmbAction.FormattingEnabled = True
        Me.cmbAction.Items.AddRange(New Object() {"Permit", "Block"})
        Me.cmbAction.Location = New System.Drawing.Point(344, 4)
        Me.cmbAction.Name = "cmbAction"
        Me.cmbAction.Size = New System.Drawing.Size(99, 23)
        Me.cmbAction.TabIndex = 7
        '
        'lblResponseHeaderLength
        '
        Me.lblResponseHeaderLength.AutoSize = True
        Me.lblResponseHeaderLength.Enabled = False
        Me.lblResponseHeaderLength.Location = New System.Drawing.Point(29, 68)
        Me.lblResponseHeaderLength.Name = "lblResponseHeaderLength"
        Me.lblResponseHeaderLength.Size = New System.Drawing.Size(153, 15)
        Me.lblResponseHeaderLength.TabIndex = 6
        Me.lblResponseHeaderLength.Text = "Response Header Length:"
        '
        'lblBytes1
        '
        Me.lblBytes1.AutoSize = True
        Me.lblBytes1.Enabled = False
        Me.lblBytes1.Location = New System.Drawing.Point(294, 39)
        Me.lblBytes1.Name = "lblBytes1"
        Me.lblBytes1.Size = New System.Drawing.Size(37, 15)
        Me.lblBytes1.TabIndex = 5
        Me.lblBytes1.Text = "Bytes"
        '
        'txtRequestHeaderLength
        '
        Me.txtRequestHeaderLength.Enabled = False
        Me.txtRequestHeaderLength.Location = New System.Drawing.Point(188, 36)
        Me.txtRequestHeaderLength.Name = "txtRequestHeaderLength"
        Me.txtRequestHeaderLength.Size = New System.Drawing.Size(100, 21)
        Me.txtRequestHeaderLength.TabIndex = 4
        '
        'txtResponseHeaderLength
        '
        Me.txtResponseHeaderLength.Enabled = False
        Me.txtResponseHeaderLength.Location = New System.Drawing.Point(188, 66)
        Me.txtResponseHeaderLength.Name = "txtResponseHeaderLength"
        Me.txtResponseHeaderLength.Size = New System.Drawing.Size(100, 21)
        Me.txtResponseHeaderLength.TabIndex = 3
        '
        'lblBytes2
        '
        Me.lblBytes2.AutoSize = True
        Me.lblBytes2.Enabled = False
        Me.lblBytes2.Location = New System.Drawing.Point(294, 68)
        Me.lblBytes2.Name = "lblBytes2"
        Me.lblBytes2.Size = New System.Drawing.Size(37, 15)
        Me.lblBytes2.TabIndex = 2
        Me.lblBytes2.Text = "Bytes"
        '
        'lblRequestHeaderLength
        '
        Me.lblRequestHeaderLength.AutoSize = True
        Me.lblRequestHeaderLength.Enabled = False
        Me.lblRequestHeaderLength.Location = New System.Drawing.Point(29, 39)
        Me.lblRequestHeaderLength.Name = "lblRequestHeaderLength"
        Me.lblRequestHeaderLength.Size = New System.Drawing.Size(142, 15)
        Me.lblRequestHeaderLength.TabIndex = 1
        Me.lblRequestHeaderLength.Text = "Request Header Length:"
        '
        'chkSetMaximumHeaderLength
        '
        Me.chkSetMaximumHeaderLength.AutoSize = True
        Me.chkSetMaximumHeaderLength.Location = New System.Drawing.Point(6, 8)
        Me.chkSetMaximumHeaderLength.Name = "chkSetMaximumHeaderLength"
        Me.chkSetMaximumHeaderLength.Size = New System.Drawing.Size(185, 19)
        Me.chkSetMaximumHeaderLength.TabIndex = 0
        Me.chkSetMaximumHeaderLength.Text = "Set Maximum Header Length"
        Me.chkSetMaximumHeaderLength.UseVisualStyleBackColor = True
        '
        'splitDGV
        '
        Me.splitDGV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitDGV.IsSplitterFixed = True
        Me.splitDGV.Location = New System.Drawing.Point(0, 0)
        Me.splitDGV.Name = "splitDGV"
        '
        'splitDGV.Panel1
        '
        Me.splitDGV.Panel1.Controls.Add(Me.dgvExt)
        '
        'splitDGV.Panel2
        '
        Me.splitDGV.Panel2.Controls.Add(Me.dgvRfc)
        Me.splitDGV.Size = New System.Drawing.Size(530, 285)
        Me.splitDGV.SplitterDistance = 264
        Me.splitDGV.SplitterWidth = 1
        Me.splitDGV.TabIndex = 0
        '
        'dgvExt
        '
        Me.dgvExt.AllowUserToAddRows = False
        Me.dgvExt.AllowUserToDeleteRows = False
        Me.dgvExt.AllowUserToResizeColumns = False
        Me.dgvExt.AllowUserToResizeRows = False
        Me.dgvExt.AutoGenerateColumns = False
        Me.dgvExt.BackgroundColor = System.Drawing.Color.White
        Me.dgvExt.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvExt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvExt.ColumnHeadersVisible = False
        Me.dgvExt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IsCheckedDataGridViewCheckBoxColumn, Me.NameDataGridViewTextBoxColumn, Me.ActionDataGridViewTextBoxColumn, Me.AlertDataGridViewTextBoxColumn, Me.clmAlarm})
        Me.dgvExt.DataSource = Me.bindHeaderOptionsEXT
        Me.dgvExt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvExt.EnableHeadersVisualStyles = False
        Me.dgvExt.Location = New System.Drawing.Point(0, 0)
        Me.dgvExt.MultiSelect = False
        Me.dgvExt.Name = "dgvExt"
        Me.dgvExt.RowHeadersVisible = False
        Me.dgvExt.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle1.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvExt.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvExt.RowTemplate.Height = 26
        Me.dgvExt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvExt.Size = New System.Drawing.Size(264, 285)
        Me.dgvExt.TabIndex = 0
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
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.MinimumWidth = 150
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.Width = 150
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
        Me.AlertDataGridViewTextBoxColumn.MinimumWidth = 30
        Me.AlertDataGridViewTextBoxColumn.Name = "AlertDataGridViewTextBoxColumn"
        Me.AlertDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AlertDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.AlertDataGridViewTextBoxColumn.TrueValue = "on"
        Me.AlertDataGridViewTextBoxColumn.Width = 30
        '
        'clmAlarm
        '
        Me.clmAlarm.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmAlarm.HeaderText = "Alarm"
        Me.clmAlarm.MinimumWidth = 75
        Me.clmAlarm.Name = "clmAlarm"
        Me.clmAlarm.ReadOnly = True
        '
        'bindHeaderOptionsEXT
        '
        Me.bindHeaderOptionsEXT.DataSource = GetType(SDMClasses.AppSec.Application)
        '
        'dgvRfc
        '
        Me.dgvRfc.AllowUserToAddRows = False
        Me.dgvRfc.AllowUserToDeleteRows = False
        Me.dgvRfc.AllowUserToResizeColumns = False
        Me.dgvRfc.AllowUserToResizeRows = False
        Me.dgvRfc.AutoGenerateColumns = False
        Me.dgvRfc.BackgroundColor = System.Drawing.Color.White
        Me.dgvRfc.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleHorizontal
        Me.dgvRfc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRfc.ColumnHeadersVisible = False
        Me.dgvRfc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IsCheckedDataGridViewCheckBoxColumn1, Me.NameDataGridViewTextBoxColumn1, Me.ActionDataGridViewTextBoxColumn1, Me.AlertDataGridViewTextBoxColumn1, Me.clmAlarmLabelRFC})
        Me.dgvRfc.DataSource = Me.bindHeaderOptionsRFC
        Me.dgvRfc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvRfc.EnableHeadersVisualStyles = False
        Me.dgvRfc.Location = New System.Drawing.Point(0, 0)
        Me.dgvRfc.MultiSelect = False
        Me.dgvRfc.Name = "dgvRfc"
        Me.dgvRfc.RowHeadersVisible = False
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(2)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvRfc.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRfc.RowTemplate.Height = 26
        Me.dgvRfc.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRfc.Size = New System.Drawing.Size(265, 285)
        Me.dgvRfc.TabIndex = 0
        '
        'IsCheckedDataGridViewCheckBoxColumn1
        '
        Me.IsCheckedDataGridViewCheckBoxColumn1.DataPropertyName = "IsChecked"
        Me.IsCheckedDataGridViewCheckBoxColumn1.FalseValue = "default"
        Me.IsCheckedDataGridViewCheckBoxColumn1.HeaderText = "IsChecked"
        Me.IsCheckedDataGridViewCheckBoxColumn1.MinimumWidth = 30
        Me.IsCheckedDataGridViewCheckBoxColumn1.Name = "IsCheckedDataGridViewCheckBoxColumn1"
        Me.IsCheckedDataGridViewCheckBoxColumn1.TrueValue = "on"
        Me.IsCheckedDataGridViewCheckBoxColumn1.Width = 30
        '
        'NameDataGridViewTextBoxColumn1
        '
        Me.NameDataGridViewTextBoxColumn1.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn1.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn1.MinimumWidth = 150
        Me.NameDataGridViewTextBoxColumn1.Name = "NameDataGridViewTextBoxColumn1"
        Me.NameDataGridViewTextBoxColumn1.Width = 150
        '
        'ActionDataGridViewTextBoxColumn1
        '
        Me.ActionDataGridViewTextBoxColumn1.DataPropertyName = "Action"
        Me.ActionDataGridViewTextBoxColumn1.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ActionDataGridViewTextBoxColumn1.HeaderText = "Action"
        Me.ActionDataGridViewTextBoxColumn1.Items.AddRange(New Object() {"permit", "block"})
        Me.ActionDataGridViewTextBoxColumn1.MinimumWidth = 75
        Me.ActionDataGridViewTextBoxColumn1.Name = "ActionDataGridViewTextBoxColumn1"
        Me.ActionDataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ActionDataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ActionDataGridViewTextBoxColumn1.Width = 75
        '
        'AlertDataGridViewTextBoxColumn1
        '
        Me.AlertDataGridViewTextBoxColumn1.DataPropertyName = "Alert"
        Me.AlertDataGridViewTextBoxColumn1.FalseValue = "default"
        Me.AlertDataGridViewTextBoxColumn1.HeaderText = "Alert"
        Me.AlertDataGridViewTextBoxColumn1.MinimumWidth = 30
        Me.AlertDataGridViewTextBoxColumn1.Name = "AlertDataGridViewTextBoxColumn1"
        Me.AlertDataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AlertDataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.AlertDataGridViewTextBoxColumn1.TrueValue = "on"
        Me.AlertDataGridViewTextBoxColumn1.Width = 30
        '
        'clmAlarmLabelRFC
        '
        Me.clmAlarmLabelRFC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmAlarmLabelRFC.HeaderText = "Alarm"
        Me.clmAlarmLabelRFC.MinimumWidth = 75
        Me.clmAlarmLabelRFC.Name = "clmAlarmLabelRFC"
        Me.clmAlarmLabelRFC.ReadOnly = True
        Me.clmAlarmLabelRFC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmAlarmLabelRFC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'bindHeaderOptionsRFC
        '
        Me.bindHeaderOptionsRFC.DataSource = GetType(SDMClasses.AppSec.Application)
        '
        'ucHeader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitMain)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "ucHeader"
        Me.Size = New System.Drawing.Size(530, 455)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        Me.splitMain.ResumeLayout(False)
        Me.splitSub.Panel1.ResumeLayout(False)
        Me.splitSub.Panel2.ResumeLayout(False)
        Me.splitSub.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.splitLabels.Panel1.ResumeLayout(False)
        Me.splitLabels.Panel2.ResumeLayout(False)
        Me.splitLabels.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.splitDGV.Panel1.ResumeLayout(False)
        Me.splitDGV.Panel2.ResumeLayout(False)
        Me.splitDGV.ResumeLayout(False)
        CType(Me.dgvExt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindHeaderOptionsEXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRfc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindHeaderOptionsRFC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents splitDGV As System.Windows.Forms.SplitContainer
    Friend WithEvents splitSub As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents chkAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAction As System.Windows.Forms.ComboBox
    Friend WithEvents lblResponseHeaderLength As System.Windows.Forms.Label
    Friend WithEvents lblBytes1 As System.Windows.Forms.Label
    Friend WithEvents txtRequestHeaderLength As System.Windows.Forms.TextBox
    Friend WithEvents txtResponseHeaderLength As System.Windows.Forms.TextBox
    Friend WithEvents lblBytes2 As System.Windows.Forms.Label
    Friend WithEvents lblRequestHeaderLength As System.Windows.Forms.Label
    Friend WithEvents chkSetMaximumHeaderLength As System.Windows.Forms.CheckBox
    Friend WithEvents dgvExt As System.Windows.Forms.DataGridView
    Friend WithEvents dgvRfc As System.Windows.Forms.DataGridView
    Friend WithEvents lblConfigRfcRequestMethod As System.Windows.Forms.Label
    Friend WithEvents lblConfigExtRequestMethod As System.Windows.Forms.Label
    Friend WithEvents splitLabels As System.Windows.Forms.SplitContainer
    Friend WithEvents bindHeaderOptionsEXT As System.Windows.Forms.BindingSource
    Friend WithEvents bindHeaderOptionsRFC As System.Windows.Forms.BindingSource
    Friend WithEvents IsCheckedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AlertDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmAlarm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsCheckedDataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ActionDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents AlertDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmAlarmLabelRFC As System.Windows.Forms.DataGridViewTextBoxColumn

End Class
End Namespace

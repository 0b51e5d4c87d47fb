<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class intprev_edit_sig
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.Button_Import = New System.Windows.Forms.Button
        Me.Button_SelectAll = New System.Windows.Forms.Button
        Me.Button_Add = New System.Windows.Forms.Button
        Me.Button_Edit = New System.Windows.Forms.Button
        Me.Button_Delete = New System.Windows.Forms.Button
        Me.Button_Enable = New System.Windows.Forms.Button
        Me.Button_Disable = New System.Windows.Forms.Button
        Me.Button_Details = New System.Windows.Forms.Button
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.HighToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.InformationalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MediumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Label1 = New System.Windows.Forms.Label
        Me.Button_UnDeleteAll = New System.Windows.Forms.Button
        Me.Button_UnDelete = New System.Windows.Forms.Button
        Me.Button_ExpandCollapse = New System.Windows.Forms.Button
        Me.Panel_Details = New System.Windows.Forms.Panel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox_Criteria = New System.Windows.Forms.ComboBox
        Me.ComboBox_ViewBy = New System.Windows.Forms.ComboBox
        Me.UserControl_SunkenTable3 = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable2 = New NetSimSDM.UserControl_SunkenTable
        Me.UserControl_SunkenTable1 = New NetSimSDM.UserControl_SunkenTable
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Details.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Enabled = False
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(155, 500)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(100, 23)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "Apply Changes"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.Button2.BackColor = System.Drawing.SystemColors.Control
        Me.Button2.Enabled = False
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(261, 500)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(96, 23)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "Discard Changes"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView2.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView2.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView2.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowTemplate.Height = 20
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(526, 324)
        Me.DataGridView2.TabIndex = 23
        '
        'Button_Import
        '
        Me.Button_Import.BackgroundImage = My.Resources.Resources.import_norm
        Me.Button_Import.Enabled = False
        Me.Button_Import.FlatAppearance.BorderSize = 0
        Me.Button_Import.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Import.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Import.Location = New System.Drawing.Point(10, 6)
        Me.Button_Import.Name = "Button_Import"
        Me.Button_Import.Size = New System.Drawing.Size(67, 24)
        Me.Button_Import.TabIndex = 24
        Me.Button_Import.UseVisualStyleBackColor = True
        '
        'Button_SelectAll
        '
        Me.Button_SelectAll.BackgroundImage = My.Resources.Resources.SelectAll_norm
        Me.Button_SelectAll.Enabled = False
        Me.Button_SelectAll.FlatAppearance.BorderSize = 0
        Me.Button_SelectAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_SelectAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_SelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SelectAll.Location = New System.Drawing.Point(10, 38)
        Me.Button_SelectAll.Name = "Button_SelectAll"
        Me.Button_SelectAll.Size = New System.Drawing.Size(71, 21)
        Me.Button_SelectAll.TabIndex = 25
        Me.Button_SelectAll.UseVisualStyleBackColor = True
        '
        'Button_Add
        '
        Me.Button_Add.BackgroundImage = My.Resources.Resources.intandcon_add_norm
        Me.Button_Add.Enabled = False
        Me.Button_Add.FlatAppearance.BorderSize = 0
        Me.Button_Add.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Add.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Add.Location = New System.Drawing.Point(91, 37)
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.Size = New System.Drawing.Size(57, 23)
        Me.Button_Add.TabIndex = 26
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'Button_Edit
        '
        Me.Button_Edit.BackgroundImage = My.Resources.Resources.intandcon_edit_norm
        Me.Button_Edit.FlatAppearance.BorderSize = 0
        Me.Button_Edit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Edit.Location = New System.Drawing.Point(154, 37)
        Me.Button_Edit.Name = "Button_Edit"
        Me.Button_Edit.Size = New System.Drawing.Size(49, 23)
        Me.Button_Edit.TabIndex = 27
        Me.Button_Edit.UseVisualStyleBackColor = True
        '
        'Button_Delete
        '
        Me.Button_Delete.BackgroundImage = My.Resources.Resources.intandcon_delete_norm
        Me.Button_Delete.Enabled = False
        Me.Button_Delete.FlatAppearance.BorderSize = 0
        Me.Button_Delete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Delete.Location = New System.Drawing.Point(209, 37)
        Me.Button_Delete.Name = "Button_Delete"
        Me.Button_Delete.Size = New System.Drawing.Size(62, 23)
        Me.Button_Delete.TabIndex = 28
        Me.Button_Delete.UseVisualStyleBackColor = True
        '
        'Button_Enable
        '
        Me.Button_Enable.BackgroundImage = My.Resources.Resources.intandcon_enable_norm
        Me.Button_Enable.Enabled = False
        Me.Button_Enable.FlatAppearance.BorderSize = 0
        Me.Button_Enable.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Enable.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Enable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Enable.Location = New System.Drawing.Point(277, 37)
        Me.Button_Enable.Name = "Button_Enable"
        Me.Button_Enable.Size = New System.Drawing.Size(61, 23)
        Me.Button_Enable.TabIndex = 29
        Me.Button_Enable.UseVisualStyleBackColor = True
        '
        'Button_Disable
        '
        Me.Button_Disable.BackgroundImage = My.Resources.Resources.intandcon_disable_norm
        Me.Button_Disable.Enabled = False
        Me.Button_Disable.FlatAppearance.BorderSize = 0
        Me.Button_Disable.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Disable.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Disable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Disable.Location = New System.Drawing.Point(344, 37)
        Me.Button_Disable.Name = "Button_Disable"
        Me.Button_Disable.Size = New System.Drawing.Size(61, 23)
        Me.Button_Disable.TabIndex = 30
        Me.Button_Disable.UseVisualStyleBackColor = True
        '
        'Button_Details
        '
        Me.Button_Details.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Details.BackgroundImage = My.Resources.Resources.intandcon_summary_norm
        Me.Button_Details.FlatAppearance.BorderSize = 0
        Me.Button_Details.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_Details.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_Details.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Details.Location = New System.Drawing.Point(449, 37)
        Me.Button_Details.Name = "Button_Details"
        Me.Button_Details.Size = New System.Drawing.Size(77, 23)
        Me.Button_Details.TabIndex = 31
        Me.Button_Details.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator1, Me.ToolStripMenuItem2, Me.ToolStripSeparator2, Me.ToolStripMenuItem3, Me.ToolStripSeparator3, Me.ToolStripMenuItem4})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.ShowItemToolTips = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(135, 110)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem1.Text = "Actions..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(131, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDown = Me.ContextMenuStrip2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem2.Text = "Set Severity To"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HighToolStripMenuItem, Me.InformationalToolStripMenuItem, Me.LowToolStripMenuItem, Me.MediumToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.OwnerItem = Me.ToolStripMenuItem2
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(122, 92)
        '
        'HighToolStripMenuItem
        '
        Me.HighToolStripMenuItem.Enabled = False
        Me.HighToolStripMenuItem.Name = "HighToolStripMenuItem"
        Me.HighToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.HighToolStripMenuItem.Text = "high"
        '
        'InformationalToolStripMenuItem
        '
        Me.InformationalToolStripMenuItem.Enabled = False
        Me.InformationalToolStripMenuItem.Name = "InformationalToolStripMenuItem"
        Me.InformationalToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.InformationalToolStripMenuItem.Text = "informational"
        '
        'LowToolStripMenuItem
        '
        Me.LowToolStripMenuItem.Enabled = False
        Me.LowToolStripMenuItem.Name = "LowToolStripMenuItem"
        Me.LowToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.LowToolStripMenuItem.Text = "low"
        '
        'MediumToolStripMenuItem
        '
        Me.MediumToolStripMenuItem.Enabled = False
        Me.MediumToolStripMenuItem.Name = "MediumToolStripMenuItem"
        Me.MediumToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.MediumToolStripMenuItem.Text = "medium"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(131, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Enabled = False
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem3.Text = "Restore Defaults"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(131, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Enabled = False
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripMenuItem4.Text = "NSDB Help"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.White
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Default
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.Location = New System.Drawing.Point(0, 32)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DataGridView1.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Teal
        Me.DataGridView1.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridView1.RowTemplate.Height = 20
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(526, 67)
        Me.DataGridView1.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Signatures marked for deletion:"
        '
        'Button_UnDeleteAll
        '
        Me.Button_UnDeleteAll.BackgroundImage = My.Resources.Resources.undeleteAll_norm
        Me.Button_UnDeleteAll.Enabled = False
        Me.Button_UnDeleteAll.FlatAppearance.BorderSize = 0
        Me.Button_UnDeleteAll.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_UnDeleteAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_UnDeleteAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_UnDeleteAll.Location = New System.Drawing.Point(186, 3)
        Me.Button_UnDeleteAll.Name = "Button_UnDeleteAll"
        Me.Button_UnDeleteAll.Size = New System.Drawing.Size(86, 24)
        Me.Button_UnDeleteAll.TabIndex = 35
        Me.Button_UnDeleteAll.UseVisualStyleBackColor = True
        '
        'Button_UnDelete
        '
        Me.Button_UnDelete.BackgroundImage = My.Resources.Resources.undelete_norm
        Me.Button_UnDelete.Enabled = False
        Me.Button_UnDelete.FlatAppearance.BorderSize = 0
        Me.Button_UnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_UnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_UnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_UnDelete.Location = New System.Drawing.Point(296, 3)
        Me.Button_UnDelete.Name = "Button_UnDelete"
        Me.Button_UnDelete.Size = New System.Drawing.Size(71, 24)
        Me.Button_UnDelete.TabIndex = 36
        Me.Button_UnDelete.UseVisualStyleBackColor = True
        '
        'Button_ExpandCollapse
        '
        Me.Button_ExpandCollapse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_ExpandCollapse.BackgroundImage = My.Resources.Resources.expandUp
        Me.Button_ExpandCollapse.FlatAppearance.BorderSize = 0
        Me.Button_ExpandCollapse.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button_ExpandCollapse.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_ExpandCollapse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ExpandCollapse.Location = New System.Drawing.Point(504, 9)
        Me.Button_ExpandCollapse.Name = "Button_ExpandCollapse"
        Me.Button_ExpandCollapse.Size = New System.Drawing.Size(15, 15)
        Me.Button_ExpandCollapse.TabIndex = 37
        Me.Button_ExpandCollapse.UseVisualStyleBackColor = True
        '
        'Panel_Details
        '
        Me.Panel_Details.Controls.Add(Me.Label1)
        Me.Panel_Details.Controls.Add(Me.Button_UnDeleteAll)
        Me.Panel_Details.Controls.Add(Me.Button_ExpandCollapse)
        Me.Panel_Details.Controls.Add(Me.DataGridView1)
        Me.Panel_Details.Controls.Add(Me.Button_UnDelete)
        Me.Panel_Details.Controls.Add(Me.UserControl_SunkenTable3)
        Me.Panel_Details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Details.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Details.Name = "Panel_Details"
        Me.Panel_Details.Size = New System.Drawing.Size(526, 103)
        Me.Panel_Details.TabIndex = 38
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 69)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.DataGridView2)
        Me.SplitContainer1.Panel1MinSize = 100
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel_Details)
        Me.SplitContainer1.Panel2MinSize = 100
        Me.SplitContainer1.Size = New System.Drawing.Size(526, 428)
        Me.SplitContainer1.SplitterDistance = 324
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 39
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(88, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "View by:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(249, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Criteria:"
        '
        'ComboBox_Criteria
        '
        Me.ComboBox_Criteria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Criteria.Enabled = False
        Me.ComboBox_Criteria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Criteria.FormattingEnabled = True
        Me.ComboBox_Criteria.Items.AddRange(New Object() {"-N/A-"})
        Me.ComboBox_Criteria.Location = New System.Drawing.Point(297, 9)
        Me.ComboBox_Criteria.Name = "ComboBox_Criteria"
        Me.ComboBox_Criteria.Size = New System.Drawing.Size(65, 21)
        Me.ComboBox_Criteria.TabIndex = 42
        '
        'ComboBox_ViewBy
        '
        Me.ComboBox_ViewBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ViewBy.Enabled = False
        Me.ComboBox_ViewBy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_ViewBy.FormattingEnabled = True
        Me.ComboBox_ViewBy.Items.AddRange(New Object() {"All Signatures"})
        Me.ComboBox_ViewBy.Location = New System.Drawing.Point(141, 9)
        Me.ComboBox_ViewBy.Name = "ComboBox_ViewBy"
        Me.ComboBox_ViewBy.Size = New System.Drawing.Size(102, 21)
        Me.ComboBox_ViewBy.TabIndex = 43
        '
        'UserControl_SunkenTable3
        '
        Me.UserControl_SunkenTable3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserControl_SunkenTable3.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable3.Location = New System.Drawing.Point(0, 1)
        Me.UserControl_SunkenTable3.Name = "UserControl_SunkenTable3"
        Me.UserControl_SunkenTable3.Size = New System.Drawing.Size(526, 30)
        Me.UserControl_SunkenTable3.TabIndex = 32
        '
        'UserControl_SunkenTable2
        '
        Me.UserControl_SunkenTable2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserControl_SunkenTable2.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable2.Location = New System.Drawing.Point(3, 33)
        Me.UserControl_SunkenTable2.Name = "UserControl_SunkenTable2"
        Me.UserControl_SunkenTable2.Size = New System.Drawing.Size(526, 30)
        Me.UserControl_SunkenTable2.TabIndex = 22
        '
        'UserControl_SunkenTable1
        '
        Me.UserControl_SunkenTable1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UserControl_SunkenTable1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable1.Location = New System.Drawing.Point(3, 3)
        Me.UserControl_SunkenTable1.Name = "UserControl_SunkenTable1"
        Me.UserControl_SunkenTable1.Size = New System.Drawing.Size(526, 30)
        Me.UserControl_SunkenTable1.TabIndex = 21
        '
        'intprev_edit_sig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.ComboBox_ViewBy)
        Me.Controls.Add(Me.ComboBox_Criteria)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Button_Details)
        Me.Controls.Add(Me.Button_Disable)
        Me.Controls.Add(Me.Button_Enable)
        Me.Controls.Add(Me.Button_Delete)
        Me.Controls.Add(Me.Button_Edit)
        Me.Controls.Add(Me.Button_Add)
        Me.Controls.Add(Me.Button_SelectAll)
        Me.Controls.Add(Me.Button_Import)
        Me.Controls.Add(Me.UserControl_SunkenTable2)
        Me.Controls.Add(Me.UserControl_SunkenTable1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "intprev_edit_sig"
        Me.Size = New System.Drawing.Size(532, 529)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Details.ResumeLayout(False)
        Me.Panel_Details.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents UserControl_SunkenTable1 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents UserControl_SunkenTable2 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button_Import As System.Windows.Forms.Button
    Friend WithEvents Button_SelectAll As System.Windows.Forms.Button
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents Button_Edit As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_Enable As System.Windows.Forms.Button
    Friend WithEvents Button_Disable As System.Windows.Forms.Button
    Friend WithEvents Button_Details As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents HighToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InformationalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MediumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserControl_SunkenTable3 As NetSimSDM.UserControl_SunkenTable
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_UnDeleteAll As System.Windows.Forms.Button
    Friend WithEvents Button_UnDelete As System.Windows.Forms.Button
    Friend WithEvents Button_ExpandCollapse As System.Windows.Forms.Button
    Friend WithEvents Panel_Details As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Criteria As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_ViewBy As System.Windows.Forms.ComboBox

End Class

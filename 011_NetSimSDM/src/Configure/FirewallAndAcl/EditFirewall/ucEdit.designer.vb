Namespace Configure.FirewallAndAcl.EditFirewall
Partial Class ucEdit
    Inherits System.Windows.Forms.UserControl

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btnServicesEdit = New System.Windows.Forms.Button()
        Me.btnServicesAdd = New System.Windows.Forms.Button()
        Me.btnServicesPaste = New System.Windows.Forms.Button()
        Me.btnServicesCopy = New System.Windows.Forms.Button()
        Me.tlpLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.splRadialSplit = New System.Windows.Forms.SplitContainer()
        Me.radReturningTraffic = New System.Windows.Forms.RadioButton()
        Me.radOriginatingTraffic = New System.Windows.Forms.RadioButton()
        Me.picOutboundTo = New System.Windows.Forms.PictureBox()
        Me.picInboundTo = New System.Windows.Forms.PictureBox()
        Me.picOutboundFrom = New System.Windows.Forms.PictureBox()
        Me.picInboundFrom = New System.Windows.Forms.PictureBox()
        Me.picRouter = New System.Windows.Forms.PictureBox()
        Me.lblFirewallStatus = New System.Windows.Forms.Label()
        Me.lblInterfaceTo = New System.Windows.Forms.Label()
        Me.lblInterfaceFrom = New System.Windows.Forms.Label()
        Me.picTrafficFlow = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btnViewOption = New System.Windows.Forms.Button()
        Me.btnTo = New System.Windows.Forms.Button()
        Me.boxTo = New System.Windows.Forms.ComboBox()
        Me.btnFrom = New System.Windows.Forms.Button()
        Me.boxFrom = New System.Windows.Forms.ComboBox()
        Me.btnGo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lblInspectionRuleName = New System.Windows.Forms.Label()
        Me.lblAccessRuleName = New System.Windows.Forms.Label()
        Me.lblAvailability = New System.Windows.Forms.Label()
        Me.lblFirewallFeatureAvailability = New System.Windows.Forms.Label()
        Me.lblInspectionRule = New System.Windows.Forms.Label()
        Me.picInspectionRuleIcon = New System.Windows.Forms.PictureBox()
        Me.picAccessRuleIcon = New System.Windows.Forms.PictureBox()
        Me.lblAccessRule = New System.Windows.Forms.Label()
        Me.splDGVLayout = New System.Windows.Forms.SplitContainer()
        Me.splDGVServices = New System.Windows.Forms.SplitContainer()
        Me.btnServicesCut = New System.Windows.Forms.Button()
        Me.boxServicesInterfaceList = New System.Windows.Forms.ComboBox()
        Me.btnApplyFirewall = New System.Windows.Forms.Button()
        Me.lblServices = New System.Windows.Forms.Label()
        Me.UserControl_SunkenTable_AccessLists = New UserControl_SunkenTable()
        Me.dgvServices = New System.Windows.Forms.DataGridView()
        Me.HandlePacketDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SourceIPDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DestinationIPDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProtocolDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmIcon = New System.Windows.Forms.DataGridViewImageColumn()
        Me.clmLog = New System.Windows.Forms.DataGridViewImageColumn()
        Me.OptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bindServices = New System.Windows.Forms.BindingSource(Me.components)
        Me.splDGVApplicationss = New System.Windows.Forms.SplitContainer()
        Me.btnApplicationsDelete = New System.Windows.Forms.Button()
        Me.btnApplicationsAdd = New System.Windows.Forms.Button()
        Me.btnApplicationsDetails = New System.Windows.Forms.Button()
        Me.btnApplicationsSummary = New System.Windows.Forms.Button()
        Me.btnApplicationsEdit = New System.Windows.Forms.Button()
        Me.btnGlobalSettings = New System.Windows.Forms.Button()
        Me.lblApplications = New System.Windows.Forms.Label()
        Me.UserControl_SunkenTable_Applications = New UserControl_SunkenTable()
        Me.splApplyDiscard = New System.Windows.Forms.SplitContainer()
        Me.dgvApplications = New System.Windows.Forms.DataGridView()
        Me.NameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlertDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AuditDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TimeoutDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DescriptionDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.bindAppSec = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnApplyChanges = New System.Windows.Forms.Button()
        Me.btnDiscardChanges = New System.Windows.Forms.Button()
        Me.cmsApplicationsAdd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddSDMDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HighSecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MediumSecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LowSecurityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsServicesAdd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertBeforeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertAfterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsServicesPaste = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PasteBeforeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteAfterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmsViewOption = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SwapFromAndToInterfaceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewAllACLsInTrafficFlowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tlpLayout.SuspendLayout()
        Me.splRadialSplit.Panel1.SuspendLayout()
        Me.splRadialSplit.Panel2.SuspendLayout()
        Me.splRadialSplit.SuspendLayout()
        CType(Me.picOutboundTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInboundTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOutboundFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picInboundFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRouter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picTrafficFlow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.picInspectionRuleIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAccessRuleIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splDGVLayout.Panel1.SuspendLayout()
        Me.splDGVLayout.Panel2.SuspendLayout()
        Me.splDGVLayout.SuspendLayout()
        Me.splDGVServices.Panel1.SuspendLayout()
        Me.splDGVServices.Panel2.SuspendLayout()
        Me.splDGVServices.SuspendLayout()
        CType(Me.dgvServices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindServices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splDGVApplicationss.Panel1.SuspendLayout()
        Me.splDGVApplicationss.Panel2.SuspendLayout()
        Me.splDGVApplicationss.SuspendLayout()
        Me.splApplyDiscard.Panel1.SuspendLayout()
        Me.splApplyDiscard.Panel2.SuspendLayout()
        Me.splApplyDiscard.SuspendLayout()
        CType(Me.dgvApplications, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bindAppSec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsApplicationsAdd.SuspendLayout()
        Me.cmsServicesAdd.SuspendLayout()
        Me.cmsServicesPaste.SuspendLayout()
        Me.cmsViewOption.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnServicesEdit
        '
        Me.btnServicesEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnServicesEdit.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.intandcon_edit_norm
        Me.btnServicesEdit.FlatAppearance.BorderSize = 0
        Me.btnServicesEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnServicesEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnServicesEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnServicesEdit.Location = New System.Drawing.Point(193, 7)
        Me.btnServicesEdit.Name = "btnServicesEdit"
        Me.btnServicesEdit.Size = New System.Drawing.Size(49, 22)
        Me.btnServicesEdit.TabIndex = 20
        Me.btnServicesEdit.UseVisualStyleBackColor = True
        '
        'btnServicesAdd
        '
        Me.btnServicesAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnServicesAdd.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.intandcon_add_norm
        Me.btnServicesAdd.FlatAppearance.BorderSize = 0
        Me.btnServicesAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnServicesAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnServicesAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnServicesAdd.Location = New System.Drawing.Point(130, 7)
        Me.btnServicesAdd.Name = "btnServicesAdd"
        Me.btnServicesAdd.Size = New System.Drawing.Size(57, 22)
        Me.btnServicesAdd.TabIndex = 19
        Me.btnServicesAdd.UseVisualStyleBackColor = True
        '
        'btnServicesPaste
        '
        Me.btnServicesPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnServicesPaste.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.firewallandacl_paste_down
        Me.btnServicesPaste.FlatAppearance.BorderSize = 0
        Me.btnServicesPaste.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnServicesPaste.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnServicesPaste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnServicesPaste.Location = New System.Drawing.Point(361, 6)
        Me.btnServicesPaste.Name = "btnServicesPaste"
        Me.btnServicesPaste.Size = New System.Drawing.Size(70, 22)
        Me.btnServicesPaste.TabIndex = 23
        Me.btnServicesPaste.UseVisualStyleBackColor = True
        '
        'btnServicesCopy
        '
        Me.btnServicesCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnServicesCopy.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.firewallandacl_copy_down
        Me.btnServicesCopy.FlatAppearance.BorderSize = 0
        Me.btnServicesCopy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnServicesCopy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnServicesCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnServicesCopy.Location = New System.Drawing.Point(299, 6)
        Me.btnServicesCopy.Name = "btnServicesCopy"
        Me.btnServicesCopy.Size = New System.Drawing.Size(56, 22)
        Me.btnServicesCopy.TabIndex = 22
        Me.btnServicesCopy.UseVisualStyleBackColor = True
        '
        'tlpLayout
        '
        Me.tlpLayout.ColumnCount = 1
        Me.tlpLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpLayout.Controls.Add(Me.splRadialSplit, 0, 1)
        Me.tlpLayout.Controls.Add(Me.Panel1, 0, 0)
        Me.tlpLayout.Controls.Add(Me.Panel6, 0, 2)
        Me.tlpLayout.Controls.Add(Me.splDGVLayout, 0, 3)
        Me.tlpLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlpLayout.Location = New System.Drawing.Point(0, 0)
        Me.tlpLayout.Margin = New System.Windows.Forms.Padding(1)
        Me.tlpLayout.Name = "tlpLayout"
        Me.tlpLayout.RowCount = 4
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 38.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 32.0!))
        Me.tlpLayout.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.tlpLayout.Size = New System.Drawing.Size(739, 569)
        Me.tlpLayout.TabIndex = 1
        '
        'splRadialSplit
        '
        Me.splRadialSplit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splRadialSplit.IsSplitterFixed = True
        Me.splRadialSplit.Location = New System.Drawing.Point(3, 41)
        Me.splRadialSplit.Name = "splRadialSplit"
        '
        'splRadialSplit.Panel1
        '
        Me.splRadialSplit.Panel1.Controls.Add(Me.radReturningTraffic)
        Me.splRadialSplit.Panel1.Controls.Add(Me.radOriginatingTraffic)
        '
        'splRadialSplit.Panel2
        '
        Me.splRadialSplit.Panel2.Controls.Add(Me.picOutboundTo)
        Me.splRadialSplit.Panel2.Controls.Add(Me.picInboundTo)
        Me.splRadialSplit.Panel2.Controls.Add(Me.picOutboundFrom)
        Me.splRadialSplit.Panel2.Controls.Add(Me.picInboundFrom)
        Me.splRadialSplit.Panel2.Controls.Add(Me.picRouter)
        Me.splRadialSplit.Panel2.Controls.Add(Me.lblFirewallStatus)
        Me.splRadialSplit.Panel2.Controls.Add(Me.lblInterfaceTo)
        Me.splRadialSplit.Panel2.Controls.Add(Me.lblInterfaceFrom)
        Me.splRadialSplit.Panel2.Controls.Add(Me.picTrafficFlow)
        Me.splRadialSplit.Size = New System.Drawing.Size(733, 112)
        Me.splRadialSplit.SplitterDistance = 171
        Me.splRadialSplit.TabIndex = 3
        Me.splRadialSplit.TabStop = False
        '
        'radReturningTraffic
        '
        Me.radReturningTraffic.AutoSize = True
        Me.radReturningTraffic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radReturningTraffic.Location = New System.Drawing.Point(27, 62)
        Me.radReturningTraffic.Name = "radReturningTraffic"
        Me.radReturningTraffic.Size = New System.Drawing.Size(111, 19)
        Me.radReturningTraffic.TabIndex = 10
        Me.radReturningTraffic.Text = "Returning traffic"
        Me.radReturningTraffic.UseVisualStyleBackColor = True
        '
        'radOriginatingTraffic
        '
        Me.radOriginatingTraffic.AutoSize = True
        Me.radOriginatingTraffic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radOriginatingTraffic.Location = New System.Drawing.Point(27, 38)
        Me.radOriginatingTraffic.Name = "radOriginatingTraffic"
        Me.radOriginatingTraffic.Size = New System.Drawing.Size(117, 19)
        Me.radOriginatingTraffic.TabIndex = 9
        Me.radOriginatingTraffic.Text = "Originating traffic"
        Me.radOriginatingTraffic.UseVisualStyleBackColor = True
        '
        'picOutboundTo
        '
        Me.picOutboundTo.BackColor = System.Drawing.Color.Transparent
        Me.picOutboundTo.Location = New System.Drawing.Point(270, 30)
        Me.picOutboundTo.Name = "picOutboundTo"
        Me.picOutboundTo.Size = New System.Drawing.Size(48, 28)
        Me.picOutboundTo.TabIndex = 34
        Me.picOutboundTo.TabStop = False
        Me.picOutboundTo.Visible = False
        '
        'picInboundTo
        '
        Me.picInboundTo.BackColor = System.Drawing.Color.Transparent
        Me.picInboundTo.Location = New System.Drawing.Point(322, 51)
        Me.picInboundTo.Name = "picInboundTo"
        Me.picInboundTo.Size = New System.Drawing.Size(46, 28)
        Me.picInboundTo.TabIndex = 33
        Me.picInboundTo.TabStop = False
        Me.picInboundTo.Visible = False
        '
        'picOutboundFrom
        '
        Me.picOutboundFrom.BackColor = System.Drawing.Color.Transparent
        Me.picOutboundFrom.Location = New System.Drawing.Point(170, 51)
        Me.picOutboundFrom.Name = "picOutboundFrom"
        Me.picOutboundFrom.Size = New System.Drawing.Size(45, 28)
        Me.picOutboundFrom.TabIndex = 33
        Me.picOutboundFrom.TabStop = False
        Me.picOutboundFrom.Visible = False
        '
        'picInboundFrom
        '
        Me.picInboundFrom.BackColor = System.Drawing.Color.Transparent
        Me.picInboundFrom.Location = New System.Drawing.Point(114, 30)
        Me.picInboundFrom.Name = "picInboundFrom"
        Me.picInboundFrom.Size = New System.Drawing.Size(48, 28)
        Me.picInboundFrom.TabIndex = 33
        Me.picInboundFrom.TabStop = False
        Me.picInboundFrom.Visible = False
        '
        'picRouter
        '
        Me.picRouter.BackColor = System.Drawing.Color.Transparent
        Me.picRouter.Image = Global.NetSimSDM.My.Resources.Resources.router_plain_originate
        Me.picRouter.Location = New System.Drawing.Point(212, 28)
        Me.picRouter.Name = "picRouter"
        Me.picRouter.Size = New System.Drawing.Size(60, 52)
        Me.picRouter.TabIndex = 33
        Me.picRouter.TabStop = False
        Me.picRouter.Tag = "normal"
        '
        'lblFirewallStatus
        '
        Me.lblFirewallStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.lblFirewallStatus.AutoSize = True
        Me.lblFirewallStatus.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirewallStatus.Location = New System.Drawing.Point(80, 93)
        Me.lblFirewallStatus.Name = "lblFirewallStatus"
        Me.lblFirewallStatus.Size = New System.Drawing.Size(358, 15)
        Me.lblFirewallStatus.TabIndex = 13
        Me.lblFirewallStatus.Text = "IOS Firewall : Inactive ( from FastEthernet0/0 to FastEthernet0/1 )"
        '
        'lblInterfaceTo
        '
        Me.lblInterfaceTo.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblInterfaceTo.AutoSize = True
        Me.lblInterfaceTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterfaceTo.Location = New System.Drawing.Point(288, 3)
        Me.lblInterfaceTo.Name = "lblInterfaceTo"
        Me.lblInterfaceTo.Size = New System.Drawing.Size(65, 15)
        Me.lblInterfaceTo.TabIndex = 12
        Me.lblInterfaceTo.Text = "Interface2"
        Me.lblInterfaceTo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInterfaceFrom
        '
        Me.lblInterfaceFrom.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblInterfaceFrom.AutoSize = True
        Me.lblInterfaceFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInterfaceFrom.Location = New System.Drawing.Point(133, 3)
        Me.lblInterfaceFrom.Name = "lblInterfaceFrom"
        Me.lblInterfaceFrom.Size = New System.Drawing.Size(65, 15)
        Me.lblInterfaceFrom.TabIndex = 11
        Me.lblInterfaceFrom.Text = "Interface1"
        Me.lblInterfaceFrom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picTrafficFlow
        '
        Me.picTrafficFlow.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.picTrafficFlow.Image = Global.NetSimSDM.My.Resources.Resources.originating_traffic
        Me.picTrafficFlow.Location = New System.Drawing.Point(3, 21)
        Me.picTrafficFlow.Name = "picTrafficFlow"
        Me.picTrafficFlow.Size = New System.Drawing.Size(493, 69)
        Me.picTrafficFlow.TabIndex = 21
        Me.picTrafficFlow.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(733, 32)
        Me.Panel1.TabIndex = 2
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel2.Size = New System.Drawing.Size(732, 31)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Panel3.Controls.Add(Me.btnViewOption)
        Me.Panel3.Controls.Add(Me.btnTo)
        Me.Panel3.Controls.Add(Me.boxTo)
        Me.Panel3.Controls.Add(Me.btnFrom)
        Me.Panel3.Controls.Add(Me.boxFrom)
        Me.Panel3.Controls.Add(Me.btnGo)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(731, 30)
        Me.Panel3.TabIndex = 0
        '
        'btnViewOption
        '
        Me.btnViewOption.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.button_view_option
        Me.btnViewOption.Location = New System.Drawing.Point(627, 3)
        Me.btnViewOption.Name = "btnViewOption"
        Me.btnViewOption.Size = New System.Drawing.Size(95, 23)
        Me.btnViewOption.TabIndex = 8
        Me.btnViewOption.UseVisualStyleBackColor = True
        '
        'btnTo
        '
        Me.btnTo.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.firewallandacl_edit_details_norm
        Me.btnTo.FlatAppearance.BorderSize = 0
        Me.btnTo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnTo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnTo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTo.Location = New System.Drawing.Point(515, 4)
        Me.btnTo.Name = "btnTo"
        Me.btnTo.Size = New System.Drawing.Size(26, 23)
        Me.btnTo.TabIndex = 6
        Me.btnTo.Tag = -1
        Me.btnTo.UseVisualStyleBackColor = True
        '
        'boxTo
        '
        Me.boxTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxTo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxTo.FormattingEnabled = True
        Me.boxTo.Location = New System.Drawing.Point(371, 5)
        Me.boxTo.MaxDropDownItems = 100
        Me.boxTo.Name = "boxTo"
        Me.boxTo.Size = New System.Drawing.Size(141, 23)
        Me.boxTo.TabIndex = 5
        '
        'btnFrom
        '
        Me.btnFrom.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.firewallandacl_edit_details_norm
        Me.btnFrom.FlatAppearance.BorderSize = 0
        Me.btnFrom.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnFrom.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnFrom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFrom.Location = New System.Drawing.Point(309, 4)
        Me.btnFrom.Name = "btnFrom"
        Me.btnFrom.Size = New System.Drawing.Size(26, 23)
        Me.btnFrom.TabIndex = 3
        Me.btnFrom.UseVisualStyleBackColor = True
        '
        'boxFrom
        '
        Me.boxFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxFrom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxFrom.FormattingEnabled = True
        Me.boxFrom.Location = New System.Drawing.Point(163, 5)
        Me.boxFrom.MaxDropDownItems = 100
        Me.boxFrom.Name = "boxFrom"
        Me.boxFrom.Size = New System.Drawing.Size(141, 23)
        Me.boxFrom.TabIndex = 2
        Me.boxFrom.Tag = -1
        '
        'btnGo
        '
        Me.btnGo.BackColor = System.Drawing.SystemColors.Control
        Me.btnGo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGo.Location = New System.Drawing.Point(547, 4)
        Me.btnGo.Name = "btnGo"
        Me.btnGo.Size = New System.Drawing.Size(38, 23)
        Me.btnGo.TabIndex = 7
        Me.btnGo.Text = "Go"
        Me.btnGo.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(341, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 15)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "To:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(118, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "From:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 15)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Select a direction"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.DimGray
        Me.Panel6.Controls.Add(Me.Panel4)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Location = New System.Drawing.Point(3, 159)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel6.Size = New System.Drawing.Size(733, 26)
        Me.Panel6.TabIndex = 24
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel4.Controls.Add(Me.Panel5)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(1, 1)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel4.Size = New System.Drawing.Size(732, 25)
        Me.Panel4.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gray
        Me.Panel5.Controls.Add(Me.lblInspectionRuleName)
        Me.Panel5.Controls.Add(Me.lblAccessRuleName)
        Me.Panel5.Controls.Add(Me.lblAvailability)
        Me.Panel5.Controls.Add(Me.lblFirewallFeatureAvailability)
        Me.Panel5.Controls.Add(Me.lblInspectionRule)
        Me.Panel5.Controls.Add(Me.picInspectionRuleIcon)
        Me.Panel5.Controls.Add(Me.picAccessRuleIcon)
        Me.Panel5.Controls.Add(Me.lblAccessRule)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(731, 24)
        Me.Panel5.TabIndex = 0
        '
        'lblInspectionRuleName
        '
        Me.lblInspectionRuleName.AutoSize = True
        Me.lblInspectionRuleName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInspectionRuleName.Location = New System.Drawing.Point(611, 4)
        Me.lblInspectionRuleName.Name = "lblInspectionRuleName"
        Me.lblInspectionRuleName.Size = New System.Drawing.Size(0, 15)
        Me.lblInspectionRuleName.TabIndex = 31
        '
        'lblAccessRuleName
        '
        Me.lblAccessRuleName.AutoSize = True
        Me.lblAccessRuleName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccessRuleName.Location = New System.Drawing.Point(379, 4)
        Me.lblAccessRuleName.Name = "lblAccessRuleName"
        Me.lblAccessRuleName.Size = New System.Drawing.Size(0, 15)
        Me.lblAccessRuleName.TabIndex = 30
        '
        'lblAvailability
        '
        Me.lblAvailability.AutoSize = True
        Me.lblAvailability.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvailability.Location = New System.Drawing.Point(171, 4)
        Me.lblAvailability.Name = "lblAvailability"
        Me.lblAvailability.Size = New System.Drawing.Size(56, 15)
        Me.lblAvailability.TabIndex = 15
        Me.lblAvailability.Text = "Available"
        '
        'lblFirewallFeatureAvailability
        '
        Me.lblFirewallFeatureAvailability.AutoSize = True
        Me.lblFirewallFeatureAvailability.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirewallFeatureAvailability.Location = New System.Drawing.Point(3, 4)
        Me.lblFirewallFeatureAvailability.Name = "lblFirewallFeatureAvailability"
        Me.lblFirewallFeatureAvailability.Size = New System.Drawing.Size(166, 15)
        Me.lblFirewallFeatureAvailability.TabIndex = 14
        Me.lblFirewallFeatureAvailability.Text = "Firewall Feature Availability: "
        '
        'lblInspectionRule
        '
        Me.lblInspectionRule.AutoSize = True
        Me.lblInspectionRule.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInspectionRule.Location = New System.Drawing.Point(512, 4)
        Me.lblInspectionRule.Name = "lblInspectionRule"
        Me.lblInspectionRule.Size = New System.Drawing.Size(100, 15)
        Me.lblInspectionRule.TabIndex = 17
        Me.lblInspectionRule.Text = "Inspection Rule: "
        '
        'picInspectionRuleIcon
        '
        Me.picInspectionRuleIcon.Image = Global.NetSimSDM.My.Resources.Resources.inspection_rule_icon
        Me.picInspectionRuleIcon.Location = New System.Drawing.Point(488, 2)
        Me.picInspectionRuleIcon.Name = "picInspectionRuleIcon"
        Me.picInspectionRuleIcon.Size = New System.Drawing.Size(21, 19)
        Me.picInspectionRuleIcon.TabIndex = 1
        Me.picInspectionRuleIcon.TabStop = False
        '
        'picAccessRuleIcon
        '
        Me.picAccessRuleIcon.Image = Global.NetSimSDM.My.Resources.Resources.access_rule_icon
        Me.picAccessRuleIcon.Location = New System.Drawing.Point(263, 2)
        Me.picAccessRuleIcon.Name = "picAccessRuleIcon"
        Me.picAccessRuleIcon.Size = New System.Drawing.Size(20, 19)
        Me.picAccessRuleIcon.TabIndex = 3
        Me.picAccessRuleIcon.TabStop = False
        '
        'lblAccessRule
        '
        Me.lblAccessRule.AutoSize = True
        Me.lblAccessRule.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAccessRule.Location = New System.Drawing.Point(289, 4)
        Me.lblAccessRule.Name = "lblAccessRule"
        Me.lblAccessRule.Size = New System.Drawing.Size(84, 15)
        Me.lblAccessRule.TabIndex = 16
        Me.lblAccessRule.Text = "Access Rule: "
        '
        'splDGVLayout
        '
        Me.splDGVLayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splDGVLayout.IsSplitterFixed = True
        Me.splDGVLayout.Location = New System.Drawing.Point(3, 191)
        Me.splDGVLayout.Name = "splDGVLayout"
        Me.splDGVLayout.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splDGVLayout.Panel1
        '
        Me.splDGVLayout.Panel1.Controls.Add(Me.splDGVServices)
        '
        'splDGVLayout.Panel2
        '
        Me.splDGVLayout.Panel2.Controls.Add(Me.splDGVApplicationss)
        Me.splDGVLayout.Size = New System.Drawing.Size(733, 375)
        Me.splDGVLayout.SplitterDistance = 140
        Me.splDGVLayout.TabIndex = 25
        Me.splDGVLayout.TabStop = False
        '
        'splDGVServices
        '
        Me.splDGVServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splDGVServices.IsSplitterFixed = True
        Me.splDGVServices.Location = New System.Drawing.Point(0, 0)
        Me.splDGVServices.Name = "splDGVServices"
        Me.splDGVServices.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splDGVServices.Panel1
        '
        Me.splDGVServices.Panel1.Controls.Add(Me.btnServicesEdit)
        Me.splDGVServices.Panel1.Controls.Add(Me.btnServicesAdd)
        Me.splDGVServices.Panel1.Controls.Add(Me.btnServicesPaste)
        Me.splDGVServices.Panel1.Controls.Add(Me.btnServicesCopy)
        Me.splDGVServices.Panel1.Controls.Add(Me.btnServicesCut)
        Me.splDGVServices.Panel1.Controls.Add(Me.boxServicesInterfaceList)
        Me.splDGVServices.Panel1.Controls.Add(Me.btnApplyFirewall)
        Me.splDGVServices.Panel1.Controls.Add(Me.lblServices)
        Me.splDGVServices.Panel1.Controls.Add(Me.UserControl_SunkenTable_AccessLists)
        '
        'splDGVServices.Panel2
        '
        Me.splDGVServices.Panel2.Controls.Add(Me.dgvServices)
        Me.splDGVServices.Size = New System.Drawing.Size(733, 140)
        Me.splDGVServices.SplitterDistance = 38
        Me.splDGVServices.TabIndex = 0
        Me.splDGVServices.TabStop = False
        '
        'btnServicesCut
        '
        Me.btnServicesCut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnServicesCut.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.firewallandacl_cut_down
        Me.btnServicesCut.FlatAppearance.BorderSize = 0
        Me.btnServicesCut.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnServicesCut.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnServicesCut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnServicesCut.Location = New System.Drawing.Point(247, 6)
        Me.btnServicesCut.Name = "btnServicesCut"
        Me.btnServicesCut.Size = New System.Drawing.Size(46, 22)
        Me.btnServicesCut.TabIndex = 21
        Me.btnServicesCut.UseVisualStyleBackColor = True
        '
        'boxServicesInterfaceList
        '
        Me.boxServicesInterfaceList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.boxServicesInterfaceList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.boxServicesInterfaceList.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.boxServicesInterfaceList.FormattingEnabled = True
        Me.boxServicesInterfaceList.Location = New System.Drawing.Point(438, 7)
        Me.boxServicesInterfaceList.Name = "boxServicesInterfaceList"
        Me.boxServicesInterfaceList.Size = New System.Drawing.Size(175, 23)
        Me.boxServicesInterfaceList.TabIndex = 24
        '
        'btnApplyFirewall
        '
        Me.btnApplyFirewall.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplyFirewall.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.apply_firewall_down
        Me.btnApplyFirewall.FlatAppearance.BorderSize = 0
        Me.btnApplyFirewall.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnApplyFirewall.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnApplyFirewall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplyFirewall.Location = New System.Drawing.Point(619, 10)
        Me.btnApplyFirewall.Name = "btnApplyFirewall"
        Me.btnApplyFirewall.Size = New System.Drawing.Size(104, 17)
        Me.btnApplyFirewall.TabIndex = 25
        Me.btnApplyFirewall.UseVisualStyleBackColor = True
        '
        'lblServices
        '
        Me.lblServices.AutoSize = True
        Me.lblServices.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServices.Location = New System.Drawing.Point(4, 11)
        Me.lblServices.Name = "lblServices"
        Me.lblServices.Size = New System.Drawing.Size(54, 15)
        Me.lblServices.TabIndex = 18
        Me.lblServices.Text = "Services"
        '
        'UserControl_SunkenTable_AccessLists
        '
        Me.UserControl_SunkenTable_AccessLists.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_AccessLists.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserControl_SunkenTable_AccessLists.Location = New System.Drawing.Point(0, 0)
        Me.UserControl_SunkenTable_AccessLists.Name = "UserControl_SunkenTable_AccessLists"
        Me.UserControl_SunkenTable_AccessLists.Size = New System.Drawing.Size(733, 35)
        Me.UserControl_SunkenTable_AccessLists.TabIndex = 38
        Me.UserControl_SunkenTable_AccessLists.TabStop = False
        '
        'dgvServices
        '
        Me.dgvServices.AllowUserToAddRows = False
        Me.dgvServices.AllowUserToDeleteRows = False
        Me.dgvServices.AllowUserToResizeRows = False
        Me.dgvServices.AutoGenerateColumns = False
        Me.dgvServices.BackgroundColor = System.Drawing.Color.White
        Me.dgvServices.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvServices.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvServices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvServices.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HandlePacketDataGridViewTextBoxColumn, Me.SourceIPDataGridViewTextBoxColumn, Me.DestinationIPDataGridViewTextBoxColumn, Me.ProtocolDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn, Me.clmIcon, Me.clmLog, Me.OptionDataGridViewTextBoxColumn})
        Me.dgvServices.DataSource = Me.bindServices
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvServices.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvServices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvServices.EnableHeadersVisualStyles = False
        Me.dgvServices.GridColor = System.Drawing.Color.White
        Me.dgvServices.Location = New System.Drawing.Point(0, 0)
        Me.dgvServices.MultiSelect = False
        Me.dgvServices.Name = "dgvServices"
        Me.dgvServices.ReadOnly = True
        Me.dgvServices.RowHeadersVisible = False
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.CadetBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.White
        Me.dgvServices.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvServices.RowTemplate.Height = 18
        Me.dgvServices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvServices.Size = New System.Drawing.Size(733, 98)
        Me.dgvServices.StandardTab = True
        Me.dgvServices.TabIndex = 26
        '
        'HandlePacketDataGridViewTextBoxColumn
        '
        Me.HandlePacketDataGridViewTextBoxColumn.DataPropertyName = "HandlePacket"
        Me.HandlePacketDataGridViewTextBoxColumn.HeaderText = "Action"
        Me.HandlePacketDataGridViewTextBoxColumn.Name = "HandlePacketDataGridViewTextBoxColumn"
        Me.HandlePacketDataGridViewTextBoxColumn.ReadOnly = True
        Me.HandlePacketDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SourceIPDataGridViewTextBoxColumn
        '
        Me.SourceIPDataGridViewTextBoxColumn.DataPropertyName = "SourceIP"
        Me.SourceIPDataGridViewTextBoxColumn.HeaderText = "Source"
        Me.SourceIPDataGridViewTextBoxColumn.MinimumWidth = 125
        Me.SourceIPDataGridViewTextBoxColumn.Name = "SourceIPDataGridViewTextBoxColumn"
        Me.SourceIPDataGridViewTextBoxColumn.ReadOnly = True
        Me.SourceIPDataGridViewTextBoxColumn.Width = 125
        '
        'DestinationIPDataGridViewTextBoxColumn
        '
        Me.DestinationIPDataGridViewTextBoxColumn.DataPropertyName = "DestinationIP"
        Me.DestinationIPDataGridViewTextBoxColumn.HeaderText = "Destination"
        Me.DestinationIPDataGridViewTextBoxColumn.MinimumWidth = 125
        Me.DestinationIPDataGridViewTextBoxColumn.Name = "DestinationIPDataGridViewTextBoxColumn"
        Me.DestinationIPDataGridViewTextBoxColumn.ReadOnly = True
        Me.DestinationIPDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DestinationIPDataGridViewTextBoxColumn.Width = 125
        '
        'ProtocolDataGridViewTextBoxColumn
        '
        Me.ProtocolDataGridViewTextBoxColumn.DataPropertyName = "Protocol"
        Me.ProtocolDataGridViewTextBoxColumn.HeaderText = "Service"
        Me.ProtocolDataGridViewTextBoxColumn.Name = "ProtocolDataGridViewTextBoxColumn"
        Me.ProtocolDataGridViewTextBoxColumn.ReadOnly = True
        Me.ProtocolDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.MinimumWidth = 250
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        '
        'clmIcon
        '
        Me.clmIcon.HeaderText = ""
        Me.clmIcon.MinimumWidth = 30
        Me.clmIcon.Name = "clmIcon"
        Me.clmIcon.ReadOnly = True
        Me.clmIcon.Width = 30
        '
        'clmLog
        '
        Me.clmLog.HeaderText = "Log"
        Me.clmLog.Name = "clmLog"
        Me.clmLog.ReadOnly = True
        Me.clmLog.Width = 50
        '
        'OptionDataGridViewTextBoxColumn
        '
        Me.OptionDataGridViewTextBoxColumn.HeaderText = "Option"
        Me.OptionDataGridViewTextBoxColumn.Name = "OptionDataGridViewTextBoxColumn"
        Me.OptionDataGridViewTextBoxColumn.ReadOnly = True
        Me.OptionDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'bindServices
        '
        Me.bindServices.DataSource = GetType(SDMClasses.AccessListLine)
        '
        'splDGVApplicationss
        '
        Me.splDGVApplicationss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splDGVApplicationss.IsSplitterFixed = True
        Me.splDGVApplicationss.Location = New System.Drawing.Point(0, 0)
        Me.splDGVApplicationss.Name = "splDGVApplicationss"
        Me.splDGVApplicationss.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splDGVApplicationss.Panel1
        '
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.btnApplicationsDelete)
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.btnApplicationsAdd)
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.btnApplicationsDetails)
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.btnApplicationsSummary)
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.btnApplicationsEdit)
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.btnGlobalSettings)
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.lblApplications)
        Me.splDGVApplicationss.Panel1.Controls.Add(Me.UserControl_SunkenTable_Applications)
        '
        'splDGVApplicationss.Panel2
        '
        Me.splDGVApplicationss.Panel2.Controls.Add(Me.splApplyDiscard)
        Me.splDGVApplicationss.Size = New System.Drawing.Size(733, 231)
        Me.splDGVApplicationss.SplitterDistance = 37
        Me.splDGVApplicationss.TabIndex = 0
        Me.splDGVApplicationss.TabStop = False
        '
        'btnApplicationsDelete
        '
        Me.btnApplicationsDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplicationsDelete.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.intandcon_delete_norm
        Me.btnApplicationsDelete.FlatAppearance.BorderSize = 0
        Me.btnApplicationsDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplicationsDelete.Location = New System.Drawing.Point(372, 8)
        Me.btnApplicationsDelete.Name = "btnApplicationsDelete"
        Me.btnApplicationsDelete.Size = New System.Drawing.Size(62, 23)
        Me.btnApplicationsDelete.TabIndex = 30
        Me.btnApplicationsDelete.UseVisualStyleBackColor = True
        '
        'btnApplicationsAdd
        '
        Me.btnApplicationsAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplicationsAdd.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.intandcon_add_norm
        Me.btnApplicationsAdd.FlatAppearance.BorderSize = 0
        Me.btnApplicationsAdd.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsAdd.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplicationsAdd.Location = New System.Drawing.Point(247, 8)
        Me.btnApplicationsAdd.Name = "btnApplicationsAdd"
        Me.btnApplicationsAdd.Size = New System.Drawing.Size(57, 22)
        Me.btnApplicationsAdd.TabIndex = 28
        Me.btnApplicationsAdd.UseVisualStyleBackColor = True
        '
        'btnApplicationsDetails
        '
        Me.btnApplicationsDetails.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplicationsDetails.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.intandcon_details_norm
        Me.btnApplicationsDetails.FlatAppearance.BorderSize = 0
        Me.btnApplicationsDetails.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsDetails.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsDetails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplicationsDetails.Location = New System.Drawing.Point(663, 8)
        Me.btnApplicationsDetails.Name = "btnApplicationsDetails"
        Me.btnApplicationsDetails.Size = New System.Drawing.Size(66, 23)
        Me.btnApplicationsDetails.TabIndex = 33
        Me.btnApplicationsDetails.UseVisualStyleBackColor = True
        '
        'btnApplicationsSummary
        '
        Me.btnApplicationsSummary.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplicationsSummary.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.intandcon_summary_down
        Me.btnApplicationsSummary.FlatAppearance.BorderSize = 0
        Me.btnApplicationsSummary.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsSummary.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsSummary.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplicationsSummary.Location = New System.Drawing.Point(580, 7)
        Me.btnApplicationsSummary.Name = "btnApplicationsSummary"
        Me.btnApplicationsSummary.Size = New System.Drawing.Size(77, 23)
        Me.btnApplicationsSummary.TabIndex = 32
        Me.btnApplicationsSummary.UseVisualStyleBackColor = True
        '
        'btnApplicationsEdit
        '
        Me.btnApplicationsEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApplicationsEdit.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.intandcon_edit_norm
        Me.btnApplicationsEdit.FlatAppearance.BorderSize = 0
        Me.btnApplicationsEdit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsEdit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnApplicationsEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplicationsEdit.Location = New System.Drawing.Point(310, 8)
        Me.btnApplicationsEdit.Name = "btnApplicationsEdit"
        Me.btnApplicationsEdit.Size = New System.Drawing.Size(49, 22)
        Me.btnApplicationsEdit.TabIndex = 29
        Me.btnApplicationsEdit.UseVisualStyleBackColor = True
        '
        'btnGlobalSettings
        '
        Me.btnGlobalSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGlobalSettings.BackgroundImage = Global.NetSimSDM.My.Resources.Resources.firewallandacl_globalsettings_down
        Me.btnGlobalSettings.FlatAppearance.BorderSize = 0
        Me.btnGlobalSettings.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnGlobalSettings.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnGlobalSettings.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGlobalSettings.Location = New System.Drawing.Point(446, 8)
        Me.btnGlobalSettings.Name = "btnGlobalSettings"
        Me.btnGlobalSettings.Size = New System.Drawing.Size(106, 22)
        Me.btnGlobalSettings.TabIndex = 31
        Me.btnGlobalSettings.UseVisualStyleBackColor = True
        '
        'lblApplications
        '
        Me.lblApplications.AutoSize = True
        Me.lblApplications.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblApplications.Location = New System.Drawing.Point(4, 12)
        Me.lblApplications.Name = "lblApplications"
        Me.lblApplications.Size = New System.Drawing.Size(74, 15)
        Me.lblApplications.TabIndex = 27
        Me.lblApplications.Text = "Applications"
        '
        'UserControl_SunkenTable_Applications
        '
        Me.UserControl_SunkenTable_Applications.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.UserControl_SunkenTable_Applications.Dock = System.Windows.Forms.DockStyle.Top
        Me.UserControl_SunkenTable_Applications.Location = New System.Drawing.Point(0, 0)
        Me.UserControl_SunkenTable_Applications.Name = "UserControl_SunkenTable_Applications"
        Me.UserControl_SunkenTable_Applications.Size = New System.Drawing.Size(733, 35)
        Me.UserControl_SunkenTable_Applications.TabIndex = 44
        Me.UserControl_SunkenTable_Applications.TabStop = False
        '
        'splApplyDiscard
        '
        Me.splApplyDiscard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splApplyDiscard.Location = New System.Drawing.Point(0, 0)
        Me.splApplyDiscard.Name = "splApplyDiscard"
        Me.splApplyDiscard.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splApplyDiscard.Panel1
        '
        Me.splApplyDiscard.Panel1.Controls.Add(Me.dgvApplications)
        '
        'splApplyDiscard.Panel2
        '
        Me.splApplyDiscard.Panel2.Controls.Add(Me.btnApplyChanges)
        Me.splApplyDiscard.Panel2.Controls.Add(Me.btnDiscardChanges)
        Me.splApplyDiscard.Size = New System.Drawing.Size(733, 190)
        Me.splApplyDiscard.SplitterDistance = 91
        Me.splApplyDiscard.TabIndex = 34
        Me.splApplyDiscard.TabStop = False
        '
        'dgvApplications
        '
        Me.dgvApplications.AllowUserToAddRows = False
        Me.dgvApplications.AllowUserToDeleteRows = False
        Me.dgvApplications.AllowUserToResizeRows = False
        Me.dgvApplications.AutoGenerateColumns = False
        Me.dgvApplications.BackgroundColor = System.Drawing.Color.White
        Me.dgvApplications.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvApplications.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvApplications.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvApplications.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameDataGridViewTextBoxColumn, Me.AlertDataGridViewTextBoxColumn, Me.AuditDataGridViewTextBoxColumn, Me.TimeoutDataGridViewTextBoxColumn, Me.DescriptionDataGridViewTextBoxColumn1})
        Me.dgvApplications.DataSource = Me.bindAppSec
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvApplications.DefaultCellStyle = DataGridViewCellStyle21
        Me.dgvApplications.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvApplications.Location = New System.Drawing.Point(0, 0)
        Me.dgvApplications.MultiSelect = False
        Me.dgvApplications.Name = "dgvApplications"
        Me.dgvApplications.ReadOnly = True
        Me.dgvApplications.RowHeadersVisible = False
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.CadetBlue
        Me.dgvApplications.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvApplications.RowTemplate.Height = 18
        Me.dgvApplications.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvApplications.Size = New System.Drawing.Size(733, 91)
        Me.dgvApplications.StandardTab = True
        Me.dgvApplications.TabIndex = 34
        '
        'NameDataGridViewTextBoxColumn
        '
        Me.NameDataGridViewTextBoxColumn.DataPropertyName = "Name"
        Me.NameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.NameDataGridViewTextBoxColumn.MinimumWidth = 200
        Me.NameDataGridViewTextBoxColumn.Name = "NameDataGridViewTextBoxColumn"
        Me.NameDataGridViewTextBoxColumn.ReadOnly = True
        Me.NameDataGridViewTextBoxColumn.Width = 200
        '
        'AlertDataGridViewTextBoxColumn
        '
        Me.AlertDataGridViewTextBoxColumn.DataPropertyName = "Alert"
        Me.AlertDataGridViewTextBoxColumn.HeaderText = "Alert"
        Me.AlertDataGridViewTextBoxColumn.Name = "AlertDataGridViewTextBoxColumn"
        Me.AlertDataGridViewTextBoxColumn.ReadOnly = True
        Me.AlertDataGridViewTextBoxColumn.Visible = False
        '
        'AuditDataGridViewTextBoxColumn
        '
        Me.AuditDataGridViewTextBoxColumn.DataPropertyName = "Audit"
        Me.AuditDataGridViewTextBoxColumn.HeaderText = "Audit"
        Me.AuditDataGridViewTextBoxColumn.Name = "AuditDataGridViewTextBoxColumn"
        Me.AuditDataGridViewTextBoxColumn.ReadOnly = True
        Me.AuditDataGridViewTextBoxColumn.Visible = False
        '
        'TimeoutDataGridViewTextBoxColumn
        '
        Me.TimeoutDataGridViewTextBoxColumn.DataPropertyName = "Timeout"
        Me.TimeoutDataGridViewTextBoxColumn.HeaderText = "Timeout"
        Me.TimeoutDataGridViewTextBoxColumn.Name = "TimeoutDataGridViewTextBoxColumn"
        Me.TimeoutDataGridViewTextBoxColumn.ReadOnly = True
        Me.TimeoutDataGridViewTextBoxColumn.Visible = False
        '
        'DescriptionDataGridViewTextBoxColumn1
        '
        Me.DescriptionDataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DescriptionDataGridViewTextBoxColumn1.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn1.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn1.MinimumWidth = 175
        Me.DescriptionDataGridViewTextBoxColumn1.Name = "DescriptionDataGridViewTextBoxColumn1"
        Me.DescriptionDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'bindAppSec
        '
        Me.bindAppSec.DataSource = GetType(SDMClasses.AppSec.Application)
        '
        'btnApplyChanges
        '
        Me.btnApplyChanges.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnApplyChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnApplyChanges.Location = New System.Drawing.Point(251, 2)
        Me.btnApplyChanges.Name = "btnApplyChanges"
        Me.btnApplyChanges.Size = New System.Drawing.Size(104, 23)
        Me.btnApplyChanges.TabIndex = 35
        Me.btnApplyChanges.Text = "Apply Changes"
        Me.btnApplyChanges.UseVisualStyleBackColor = True
        '
        'btnDiscardChanges
        '
        Me.btnDiscardChanges.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btnDiscardChanges.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDiscardChanges.Location = New System.Drawing.Point(361, 2)
        Me.btnDiscardChanges.Name = "btnDiscardChanges"
        Me.btnDiscardChanges.Size = New System.Drawing.Size(118, 23)
        Me.btnDiscardChanges.TabIndex = 36
        Me.btnDiscardChanges.Text = "Discard Changes"
        Me.btnDiscardChanges.UseVisualStyleBackColor = True
        '
        'cmsApplicationsAdd
        '
        Me.cmsApplicationsAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddSDMDefaultToolStripMenuItem, Me.AddToolStripMenuItem})
        Me.cmsApplicationsAdd.Name = "cmsApplicationsAdd"
        Me.cmsApplicationsAdd.Size = New System.Drawing.Size(167, 48)
        '
        'AddSDMDefaultToolStripMenuItem
        '
        Me.AddSDMDefaultToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HighSecurityToolStripMenuItem, Me.MediumSecurityToolStripMenuItem, Me.LowSecurityToolStripMenuItem})
        Me.AddSDMDefaultToolStripMenuItem.Name = "AddSDMDefaultToolStripMenuItem"
        Me.AddSDMDefaultToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddSDMDefaultToolStripMenuItem.Text = "Add SDM Default"
        '
        'HighSecurityToolStripMenuItem
        '
        Me.HighSecurityToolStripMenuItem.Name = "HighSecurityToolStripMenuItem"
        Me.HighSecurityToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.HighSecurityToolStripMenuItem.Text = "High Security"
        '
        'MediumSecurityToolStripMenuItem
        '
        Me.MediumSecurityToolStripMenuItem.Name = "MediumSecurityToolStripMenuItem"
        Me.MediumSecurityToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.MediumSecurityToolStripMenuItem.Text = "Medium Security"
        '
        'LowSecurityToolStripMenuItem
        '
        Me.LowSecurityToolStripMenuItem.Name = "LowSecurityToolStripMenuItem"
        Me.LowSecurityToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.LowSecurityToolStripMenuItem.Text = "Low Security"
        '
        'AddToolStripMenuItem
        '
        Me.AddToolStripMenuItem.Name = "AddToolStripMenuItem"
        Me.AddToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddToolStripMenuItem.Text = "Add..."
        '
        'cmsServicesAdd
        '
        Me.cmsServicesAdd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToolStripMenuItem1, Me.InsertBeforeToolStripMenuItem, Me.InsertAfterToolStripMenuItem})
        Me.cmsServicesAdd.Name = "cmsServicesAdd"
        Me.cmsServicesAdd.Size = New System.Drawing.Size(150, 70)
        '
        'AddToolStripMenuItem1
        '
        Me.AddToolStripMenuItem1.Name = "AddToolStripMenuItem1"
        Me.AddToolStripMenuItem1.Size = New System.Drawing.Size(149, 22)
        Me.AddToolStripMenuItem1.Text = "Add New..."
        '
        'InsertBeforeToolStripMenuItem
        '
        Me.InsertBeforeToolStripMenuItem.Name = "InsertBeforeToolStripMenuItem"
        Me.InsertBeforeToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.InsertBeforeToolStripMenuItem.Text = "Insert Before"
        '
        'InsertAfterToolStripMenuItem
        '
        Me.InsertAfterToolStripMenuItem.Name = "InsertAfterToolStripMenuItem"
        Me.InsertAfterToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.InsertAfterToolStripMenuItem.Text = "Insert After"
        '
        'cmsServicesPaste
        '
        Me.cmsServicesPaste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PasteBeforeToolStripMenuItem, Me.PasteAfterToolStripMenuItem})
        Me.cmsServicesPaste.Name = "cmsServicesPaste"
        Me.cmsServicesPaste.Size = New System.Drawing.Size(148, 48)
        '
        'PasteBeforeToolStripMenuItem
        '
        Me.PasteBeforeToolStripMenuItem.Name = "PasteBeforeToolStripMenuItem"
        Me.PasteBeforeToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.PasteBeforeToolStripMenuItem.Text = "Paste Before"
        '
        'PasteAfterToolStripMenuItem
        '
        Me.PasteAfterToolStripMenuItem.Name = "PasteAfterToolStripMenuItem"
        Me.PasteAfterToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.PasteAfterToolStripMenuItem.Text = "Paste After"
        '
        'cmsViewOption
        '
        Me.cmsViewOption.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SwapFromAndToInterfaceToolStripMenuItem, Me.ViewAllACLsInTrafficFlowToolStripMenuItem})
        Me.cmsViewOption.Name = "cmsViewOption"
        Me.cmsViewOption.Size = New System.Drawing.Size(226, 48)
        '
        'SwapFromAndToInterfaceToolStripMenuItem
        '
        Me.SwapFromAndToInterfaceToolStripMenuItem.Name = "SwapFromAndToInterfaceToolStripMenuItem"
        Me.SwapFromAndToInterfaceToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SwapFromAndToInterfaceToolStripMenuItem.Text = "Swap From and To interface"
        '
        'ViewAllACLsInTrafficFlowToolStripMenuItem
        '
        Me.ViewAllACLsInTrafficFlowToolStripMenuItem.Name = "ViewAllACLsInTrafficFlowToolStripMenuItem"
        Me.ViewAllACLsInTrafficFlowToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ViewAllACLsInTrafficFlowToolStripMenuItem.Text = "View all ACLs in traffic flow..."
        '
        'ucEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.tlpLayout)
        Me.Name = "ucEdit"
        Me.Size = New System.Drawing.Size(739, 569)
        Me.tlpLayout.ResumeLayout(False)
        Me.splRadialSplit.Panel1.ResumeLayout(False)
        Me.splRadialSplit.Panel1.PerformLayout()
        Me.splRadialSplit.Panel2.ResumeLayout(False)
        Me.splRadialSplit.Panel2.PerformLayout()
        Me.splRadialSplit.ResumeLayout(False)
        CType(Me.picOutboundTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInboundTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOutboundFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picInboundFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRouter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picTrafficFlow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        CType(Me.picInspectionRuleIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAccessRuleIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splDGVLayout.Panel1.ResumeLayout(False)
        Me.splDGVLayout.Panel2.ResumeLayout(False)
        Me.splDGVLayout.ResumeLayout(False)
        Me.splDGVServices.Panel1.ResumeLayout(False)
        Me.splDGVServices.Panel1.PerformLayout()
        Me.splDGVServices.Panel2.ResumeLayout(False)
        Me.splDGVServices.ResumeLayout(False)
        CType(Me.dgvServices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindServices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splDGVApplicationss.Panel1.ResumeLayout(False)
        Me.splDGVApplicationss.Panel1.PerformLayout()
        Me.splDGVApplicationss.Panel2.ResumeLayout(False)
        Me.splDGVApplicationss.ResumeLayout(False)
        Me.splApplyDiscard.Panel1.ResumeLayout(False)
        Me.splApplyDiscard.Panel2.ResumeLayout(False)
        Me.splApplyDiscard.ResumeLayout(False)
        CType(Me.dgvApplications, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bindAppSec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsApplicationsAdd.ResumeLayout(False)
        Me.cmsServicesAdd.ResumeLayout(False)
        Me.cmsServicesPaste.ResumeLayout(False)
        Me.cmsViewOption.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace

Namespace Configure.FirewallAndAcl.AppSec.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucHttp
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
        Me.lblDescription = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.picIcon = New System.Windows.Forms.PictureBox
        Me.lblTitle = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.splitMain = New System.Windows.Forms.SplitContainer
        Me.txtTimeout = New System.Windows.Forms.TextBox
        Me.txtMaximumURILength = New System.Windows.Forms.TextBox
        Me.txtFilterACL = New System.Windows.Forms.TextBox
        Me.btnDotDotDot = New System.Windows.Forms.Button
        Me.cmbAuditTrail = New System.Windows.Forms.ComboBox
        Me.lblAuditTrail = New System.Windows.Forms.Label
        Me.lblSeconds = New System.Windows.Forms.Label
        Me.lblTimeout = New System.Windows.Forms.Label
        Me.lblBytes = New System.Windows.Forms.Label
        Me.lblMaxLength = New System.Windows.Forms.Label
        Me.chkMaximumURILengthAlarm = New System.Windows.Forms.CheckBox
        Me.cmbMaximumURILength = New System.Windows.Forms.ComboBox
        Me.chkTunnelingApplicationsAlarm = New System.Windows.Forms.CheckBox
        Me.cmbTunnelingApplications = New System.Windows.Forms.ComboBox
        Me.chkNoncompliantHttpTrafficAlarm = New System.Windows.Forms.CheckBox
        Me.cmbNoncompliantHTTPTraffic = New System.Windows.Forms.ComboBox
        Me.lblJavaBlockingFilterACL = New System.Windows.Forms.Label
        Me.chkHTTPSInspection = New System.Windows.Forms.CheckBox
        Me.chkTimeoutValue = New System.Windows.Forms.CheckBox
        Me.chkHTTPInspection = New System.Windows.Forms.CheckBox
        Me.chkNoncompliantHTTPTraffic = New System.Windows.Forms.CheckBox
        Me.chkTunnelingApplications = New System.Windows.Forms.CheckBox
        Me.chkURILength = New System.Windows.Forms.CheckBox
        Me.dgvEmail = New System.Windows.Forms.DataGridView
        Me.cmsDotDotDot = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectAnExistingRuleACLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CreateANewRuleACLAndSelectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoneClearRuleAssociationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsDotDotDot.SuspendLayout()
        Me.SuspendLayout()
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
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.Panel3)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Padding = New System.Windows.Forms.Padding(0, 0, 1, 1)
        Me.Panel2.Size = New System.Drawing.Size(529, 44)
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
        Me.Panel3.Size = New System.Drawing.Size(528, 43)
        Me.Panel3.TabIndex = 0
        '
        'picIcon
        '
        Me.picIcon.Image = My.Resources.Resources.access_rule_icon
        Me.picIcon.Location = New System.Drawing.Point(6, 4)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(20, 19)
        Me.picIcon.TabIndex = 3
        Me.picIcon.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(29, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(37, 15)
        Me.lblTitle.TabIndex = 3
        Me.lblTitle.Text = "HTTP"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DarkGray
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Padding = New System.Windows.Forms.Padding(1, 1, 0, 0)
        Me.Panel1.Size = New System.Drawing.Size(530, 45)
        Me.Panel1.TabIndex = 20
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
        Me.splitMain.Panel2.Controls.Add(Me.txtTimeout)
        Me.splitMain.Panel2.Controls.Add(Me.txtMaximumURILength)
        Me.splitMain.Panel2.Controls.Add(Me.txtFilterACL)
        Me.splitMain.Panel2.Controls.Add(Me.btnDotDotDot)
        Me.splitMain.Panel2.Controls.Add(Me.cmbAuditTrail)
        Me.splitMain.Panel2.Controls.Add(Me.lblAuditTrail)
        Me.splitMain.Panel2.Controls.Add(Me.lblSeconds)
        Me.splitMain.Panel2.Controls.Add(Me.lblTimeout)
        Me.splitMain.Panel2.Controls.Add(Me.lblBytes)
        Me.splitMain.Panel2.Controls.Add(Me.lblMaxLength)
        Me.splitMain.Panel2.Controls.Add(Me.chkMaximumURILengthAlarm)
        Me.splitMain.Panel2.Controls.Add(Me.cmbMaximumURILength)
        Me.splitMain.Panel2.Controls.Add(Me.chkTunnelingApplicationsAlarm)
        Me.splitMain.Panel2.Controls.Add(Me.cmbTunnelingApplications)
        Me.splitMain.Panel2.Controls.Add(Me.chkNoncompliantHttpTrafficAlarm)
        Me.splitMain.Panel2.Controls.Add(Me.cmbNoncompliantHTTPTraffic)
        Me.splitMain.Panel2.Controls.Add(Me.lblJavaBlockingFilterACL)
        Me.splitMain.Panel2.Controls.Add(Me.chkHTTPSInspection)
        Me.splitMain.Panel2.Controls.Add(Me.chkTimeoutValue)
        Me.splitMain.Panel2.Controls.Add(Me.chkHTTPInspection)
        Me.splitMain.Panel2.Controls.Add(Me.chkNoncompliantHTTPTraffic)
        Me.splitMain.Panel2.Controls.Add(Me.chkTunnelingApplications)
        Me.splitMain.Panel2.Controls.Add(Me.chkURILength)
        Me.splitMain.Panel2.Controls.Add(Me.dgvEmail)
        Me.splitMain.Size = New System.Drawing.Size(530, 455)
        Me.splitMain.SplitterDistance = 45
        Me.splitMain.TabIndex = 21
        '
        'txtTimeout
        '
        Me.txtTimeout.Enabled = False
        Me.txtTimeout.Location = New System.Drawing.Point(130, 325)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(100, 20)
        Me.txtTimeout.TabIndex = 72
        '
        'txtMaximumURILength
        '
        Me.txtMaximumURILength.Enabled = False
        Me.txtMaximumURILength.Location = New System.Drawing.Point(133, 152)
        Me.txtMaximumURILength.Name = "txtMaximumURILength"
        Me.txtMaximumURILength.Size = New System.Drawing.Size(100, 20)
        Me.txtMaximumURILength.TabIndex = 71
        '
        'txtFilterACL
        '
        Me.txtFilterACL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFilterACL.Enabled = False
        Me.txtFilterACL.Location = New System.Drawing.Point(345, 219)
        Me.txtFilterACL.Name = "txtFilterACL"
        Me.txtFilterACL.Size = New System.Drawing.Size(45, 20)
        Me.txtFilterACL.TabIndex = 63
        '
        'btnDotDotDot
        '
        Me.btnDotDotDot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDotDotDot.BackgroundImage = My.Resources.Resources.appsec_general_dotswitharrow
        Me.btnDotDotDot.Enabled = False
        Me.btnDotDotDot.Location = New System.Drawing.Point(396, 216)
        Me.btnDotDotDot.Name = "btnDotDotDot"
        Me.btnDotDotDot.Size = New System.Drawing.Size(50, 25)
        Me.btnDotDotDot.TabIndex = 64
        Me.btnDotDotDot.UseVisualStyleBackColor = True
        '
        'cmbAuditTrail
        '
        Me.cmbAuditTrail.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAuditTrail.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAuditTrail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbAuditTrail.FormattingEnabled = True
        Me.cmbAuditTrail.Items.AddRange(New Object() {"On", "Off", "Default"})
        Me.cmbAuditTrail.Location = New System.Drawing.Point(345, 347)
        Me.cmbAuditTrail.Name = "cmbAuditTrail"
        Me.cmbAuditTrail.Size = New System.Drawing.Size(121, 23)
        Me.cmbAuditTrail.TabIndex = 70
        '
        'lblAuditTrail
        '
        Me.lblAuditTrail.AutoSize = True
        Me.lblAuditTrail.BackColor = System.Drawing.Color.White
        Me.lblAuditTrail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAuditTrail.Location = New System.Drawing.Point(4, 355)
        Me.lblAuditTrail.Name = "lblAuditTrail"
        Me.lblAuditTrail.Size = New System.Drawing.Size(99, 15)
        Me.lblAuditTrail.TabIndex = 69
        Me.lblAuditTrail.Text = "Enable audit trail"
        '
        'lblSeconds
        '
        Me.lblSeconds.AutoSize = True
        Me.lblSeconds.BackColor = System.Drawing.Color.White
        Me.lblSeconds.Enabled = False
        Me.lblSeconds.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeconds.Location = New System.Drawing.Point(236, 327)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(55, 15)
        Me.lblSeconds.TabIndex = 67
        Me.lblSeconds.Text = "seconds"
        '
        'lblTimeout
        '
        Me.lblTimeout.AutoSize = True
        Me.lblTimeout.BackColor = System.Drawing.Color.White
        Me.lblTimeout.Enabled = False
        Me.lblTimeout.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeout.Location = New System.Drawing.Point(30, 327)
        Me.lblTimeout.Name = "lblTimeout"
        Me.lblTimeout.Size = New System.Drawing.Size(52, 15)
        Me.lblTimeout.TabIndex = 66
        Me.lblTimeout.Text = "Timeout"
        '
        'lblBytes
        '
        Me.lblBytes.AutoSize = True
        Me.lblBytes.BackColor = System.Drawing.Color.White
        Me.lblBytes.Enabled = False
        Me.lblBytes.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBytes.Location = New System.Drawing.Point(239, 154)
        Me.lblBytes.Name = "lblBytes"
        Me.lblBytes.Size = New System.Drawing.Size(36, 15)
        Me.lblBytes.TabIndex = 61
        Me.lblBytes.Text = "bytes"
        '
        'lblMaxLength
        '
        Me.lblMaxLength.AutoSize = True
        Me.lblMaxLength.BackColor = System.Drawing.Color.White
        Me.lblMaxLength.Enabled = False
        Me.lblMaxLength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaxLength.Location = New System.Drawing.Point(30, 154)
        Me.lblMaxLength.Name = "lblMaxLength"
        Me.lblMaxLength.Size = New System.Drawing.Size(75, 15)
        Me.lblMaxLength.TabIndex = 60
        Me.lblMaxLength.Text = "Max. Length:"
        '
        'chkMaximumURILengthAlarm
        '
        Me.chkMaximumURILengthAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMaximumURILengthAlarm.AutoSize = True
        Me.chkMaximumURILengthAlarm.BackColor = System.Drawing.Color.White
        Me.chkMaximumURILengthAlarm.Enabled = False
        Me.chkMaximumURILengthAlarm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMaximumURILengthAlarm.Location = New System.Drawing.Point(452, 123)
        Me.chkMaximumURILengthAlarm.Name = "chkMaximumURILengthAlarm"
        Me.chkMaximumURILengthAlarm.Size = New System.Drawing.Size(58, 19)
        Me.chkMaximumURILengthAlarm.TabIndex = 59
        Me.chkMaximumURILengthAlarm.Text = "Alarm"
        Me.chkMaximumURILengthAlarm.UseVisualStyleBackColor = False
        '
        'cmbMaximumURILength
        '
        Me.cmbMaximumURILength.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbMaximumURILength.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaximumURILength.Enabled = False
        Me.cmbMaximumURILength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbMaximumURILength.FormattingEnabled = True
        Me.cmbMaximumURILength.Items.AddRange(New Object() {"Permit", "Block"})
        Me.cmbMaximumURILength.Location = New System.Drawing.Point(345, 119)
        Me.cmbMaximumURILength.Name = "cmbMaximumURILength"
        Me.cmbMaximumURILength.Size = New System.Drawing.Size(101, 23)
        Me.cmbMaximumURILength.TabIndex = 58
        '
        'chkTunnelingApplicationsAlarm
        '
        Me.chkTunnelingApplicationsAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTunnelingApplicationsAlarm.AutoSize = True
        Me.chkTunnelingApplicationsAlarm.BackColor = System.Drawing.Color.White
        Me.chkTunnelingApplicationsAlarm.Enabled = False
        Me.chkTunnelingApplicationsAlarm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTunnelingApplicationsAlarm.Location = New System.Drawing.Point(452, 67)
        Me.chkTunnelingApplicationsAlarm.Name = "chkTunnelingApplicationsAlarm"
        Me.chkTunnelingApplicationsAlarm.Size = New System.Drawing.Size(58, 19)
        Me.chkTunnelingApplicationsAlarm.TabIndex = 57
        Me.chkTunnelingApplicationsAlarm.Text = "Alarm"
        Me.chkTunnelingApplicationsAlarm.UseVisualStyleBackColor = False
        '
        'cmbTunnelingApplications
        '
        Me.cmbTunnelingApplications.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTunnelingApplications.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTunnelingApplications.Enabled = False
        Me.cmbTunnelingApplications.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTunnelingApplications.FormattingEnabled = True
        Me.cmbTunnelingApplications.Items.AddRange(New Object() {"Permit", "Block"})
        Me.cmbTunnelingApplications.Location = New System.Drawing.Point(345, 63)
        Me.cmbTunnelingApplications.Name = "cmbTunnelingApplications"
        Me.cmbTunnelingApplications.Size = New System.Drawing.Size(101, 23)
        Me.cmbTunnelingApplications.TabIndex = 56
        '
        'chkNoncompliantHttpTrafficAlarm
        '
        Me.chkNoncompliantHttpTrafficAlarm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkNoncompliantHttpTrafficAlarm.AutoSize = True
        Me.chkNoncompliantHttpTrafficAlarm.BackColor = System.Drawing.Color.White
        Me.chkNoncompliantHttpTrafficAlarm.Enabled = False
        Me.chkNoncompliantHttpTrafficAlarm.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoncompliantHttpTrafficAlarm.Location = New System.Drawing.Point(452, 14)
        Me.chkNoncompliantHttpTrafficAlarm.Name = "chkNoncompliantHttpTrafficAlarm"
        Me.chkNoncompliantHttpTrafficAlarm.Size = New System.Drawing.Size(58, 19)
        Me.chkNoncompliantHttpTrafficAlarm.TabIndex = 55
        Me.chkNoncompliantHttpTrafficAlarm.Text = "Alarm"
        Me.chkNoncompliantHttpTrafficAlarm.UseVisualStyleBackColor = False
        '
        'cmbNoncompliantHTTPTraffic
        '
        Me.cmbNoncompliantHTTPTraffic.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbNoncompliantHTTPTraffic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbNoncompliantHTTPTraffic.Enabled = False
        Me.cmbNoncompliantHTTPTraffic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbNoncompliantHTTPTraffic.FormattingEnabled = True
        Me.cmbNoncompliantHTTPTraffic.Items.AddRange(New Object() {"Permit", "Block"})
        Me.cmbNoncompliantHTTPTraffic.Location = New System.Drawing.Point(345, 10)
        Me.cmbNoncompliantHTTPTraffic.Name = "cmbNoncompliantHTTPTraffic"
        Me.cmbNoncompliantHTTPTraffic.Size = New System.Drawing.Size(101, 23)
        Me.cmbNoncompliantHTTPTraffic.TabIndex = 54
        '
        'lblJavaBlockingFilterACL
        '
        Me.lblJavaBlockingFilterACL.AutoSize = True
        Me.lblJavaBlockingFilterACL.BackColor = System.Drawing.Color.White
        Me.lblJavaBlockingFilterACL.Enabled = False
        Me.lblJavaBlockingFilterACL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJavaBlockingFilterACL.Location = New System.Drawing.Point(30, 221)
        Me.lblJavaBlockingFilterACL.Name = "lblJavaBlockingFilterACL"
        Me.lblJavaBlockingFilterACL.Size = New System.Drawing.Size(233, 15)
        Me.lblJavaBlockingFilterACL.TabIndex = 53
        Me.lblJavaBlockingFilterACL.Text = "Specify Java blocking filter ACL (optional):"
        '
        'chkHTTPSInspection
        '
        Me.chkHTTPSInspection.AutoSize = True
        Me.chkHTTPSInspection.BackColor = System.Drawing.Color.White
        Me.chkHTTPSInspection.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHTTPSInspection.Location = New System.Drawing.Point(7, 265)
        Me.chkHTTPSInspection.Name = "chkHTTPSInspection"
        Me.chkHTTPSInspection.Size = New System.Drawing.Size(167, 19)
        Me.chkHTTPSInspection.TabIndex = 52
        Me.chkHTTPSInspection.Text = "Enable HTTPS inspection"
        Me.chkHTTPSInspection.UseVisualStyleBackColor = False
        '
        'chkTimeoutValue
        '
        Me.chkTimeoutValue.AutoSize = True
        Me.chkTimeoutValue.BackColor = System.Drawing.Color.White
        Me.chkTimeoutValue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTimeoutValue.Location = New System.Drawing.Point(7, 305)
        Me.chkTimeoutValue.Name = "chkTimeoutValue"
        Me.chkTimeoutValue.Size = New System.Drawing.Size(120, 19)
        Me.chkTimeoutValue.TabIndex = 51
        Me.chkTimeoutValue.Text = "Set timeout value"
        Me.chkTimeoutValue.UseVisualStyleBackColor = False
        '
        'chkHTTPInspection
        '
        Me.chkHTTPInspection.AutoSize = True
        Me.chkHTTPInspection.BackColor = System.Drawing.Color.White
        Me.chkHTTPInspection.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHTTPInspection.Location = New System.Drawing.Point(7, 199)
        Me.chkHTTPInspection.Name = "chkHTTPInspection"
        Me.chkHTTPInspection.Size = New System.Drawing.Size(166, 19)
        Me.chkHTTPInspection.TabIndex = 50
        Me.chkHTTPInspection.Text = "Enabled HTTP inspection"
        Me.chkHTTPInspection.UseVisualStyleBackColor = False
        '
        'chkNoncompliantHTTPTraffic
        '
        Me.chkNoncompliantHTTPTraffic.AutoSize = True
        Me.chkNoncompliantHTTPTraffic.BackColor = System.Drawing.Color.White
        Me.chkNoncompliantHTTPTraffic.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNoncompliantHTTPTraffic.Location = New System.Drawing.Point(7, 14)
        Me.chkNoncompliantHTTPTraffic.Name = "chkNoncompliantHTTPTraffic"
        Me.chkNoncompliantHTTPTraffic.Size = New System.Drawing.Size(205, 19)
        Me.chkNoncompliantHTTPTraffic.TabIndex = 49
        Me.chkNoncompliantHTTPTraffic.Text = "Detect noncompliant HTTP traffic"
        Me.chkNoncompliantHTTPTraffic.UseVisualStyleBackColor = False
        '
        'chkTunnelingApplications
        '
        Me.chkTunnelingApplications.AutoSize = True
        Me.chkTunnelingApplications.BackColor = System.Drawing.Color.White
        Me.chkTunnelingApplications.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTunnelingApplications.Location = New System.Drawing.Point(7, 67)
        Me.chkTunnelingApplications.Name = "chkTunnelingApplications"
        Me.chkTunnelingApplications.Size = New System.Drawing.Size(185, 19)
        Me.chkTunnelingApplications.TabIndex = 48
        Me.chkTunnelingApplications.Text = "Detect tunneling applications"
        Me.chkTunnelingApplications.UseVisualStyleBackColor = False
        '
        'chkURILength
        '
        Me.chkURILength.AutoSize = True
        Me.chkURILength.BackColor = System.Drawing.Color.White
        Me.chkURILength.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkURILength.Location = New System.Drawing.Point(7, 121)
        Me.chkURILength.Name = "chkURILength"
        Me.chkURILength.Size = New System.Drawing.Size(223, 19)
        Me.chkURILength.TabIndex = 47
        Me.chkURILength.Text = "Set maximum URI length inspection"
        Me.chkURILength.UseVisualStyleBackColor = False
        '
        'dgvEmail
        '
        Me.dgvEmail.BackgroundColor = System.Drawing.Color.White
        Me.dgvEmail.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvEmail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvEmail.Location = New System.Drawing.Point(0, 0)
        Me.dgvEmail.Name = "dgvEmail"
        Me.dgvEmail.Size = New System.Drawing.Size(530, 406)
        Me.dgvEmail.TabIndex = 46
        '
        'cmsDotDotDot
        '
        Me.cmsDotDotDot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAnExistingRuleACLToolStripMenuItem, Me.CreateANewRuleACLAndSelectToolStripMenuItem, Me.NoneClearRuleAssociationToolStripMenuItem})
        Me.cmsDotDotDot.Name = "cmsDotDotDot"
        Me.cmsDotDotDot.Size = New System.Drawing.Size(263, 92)
        '
        'SelectAnExistingRuleACLToolStripMenuItem
        '
        Me.SelectAnExistingRuleACLToolStripMenuItem.Name = "SelectAnExistingRuleACLToolStripMenuItem"
        Me.SelectAnExistingRuleACLToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.SelectAnExistingRuleACLToolStripMenuItem.Text = "Select an existing rule (ACL)..."
        '
        'CreateANewRuleACLAndSelectToolStripMenuItem
        '
        Me.CreateANewRuleACLAndSelectToolStripMenuItem.Name = "CreateANewRuleACLAndSelectToolStripMenuItem"
        Me.CreateANewRuleACLAndSelectToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.CreateANewRuleACLAndSelectToolStripMenuItem.Text = "Create a new rule(ACL) and select..."
        '
        'NoneClearRuleAssociationToolStripMenuItem
        '
        Me.NoneClearRuleAssociationToolStripMenuItem.Name = "NoneClearRuleAssociationToolStripMenuItem"
        Me.NoneClearRuleAssociationToolStripMenuItem.Size = New System.Drawing.Size(262, 22)
        Me.NoneClearRuleAssociationToolStripMenuItem.Text = "None (Clear rule association)"
        '
        'ucHttp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitMain)
        Me.Name = "appsec_uc_http"
        Me.Size = New System.Drawing.Size(530, 455)
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        Me.splitMain.Panel2.PerformLayout()
        Me.splitMain.ResumeLayout(False)
        CType(Me.dgvEmail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsDotDotDot.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents cmbAuditTrail As System.Windows.Forms.ComboBox
    Friend WithEvents lblAuditTrail As System.Windows.Forms.Label
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents lblTimeout As System.Windows.Forms.Label
    Friend WithEvents btnDotDotDot As System.Windows.Forms.Button
    Friend WithEvents txtFilterACL As System.Windows.Forms.TextBox
    Friend WithEvents lblBytes As System.Windows.Forms.Label
    Friend WithEvents lblMaxLength As System.Windows.Forms.Label
    Friend WithEvents chkMaximumURILengthAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents cmbMaximumURILength As System.Windows.Forms.ComboBox
    Friend WithEvents chkTunnelingApplicationsAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTunnelingApplications As System.Windows.Forms.ComboBox
    Friend WithEvents chkNoncompliantHttpTrafficAlarm As System.Windows.Forms.CheckBox
    Friend WithEvents cmbNoncompliantHTTPTraffic As System.Windows.Forms.ComboBox
    Friend WithEvents lblJavaBlockingFilterACL As System.Windows.Forms.Label
    Friend WithEvents chkHTTPSInspection As System.Windows.Forms.CheckBox
    Friend WithEvents chkTimeoutValue As System.Windows.Forms.CheckBox
    Friend WithEvents chkHTTPInspection As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoncompliantHTTPTraffic As System.Windows.Forms.CheckBox
    Friend WithEvents chkTunnelingApplications As System.Windows.Forms.CheckBox
    Friend WithEvents chkURILength As System.Windows.Forms.CheckBox
    Friend WithEvents dgvEmail As System.Windows.Forms.DataGridView
    Friend WithEvents txtMaximumURILength As System.Windows.Forms.TextBox
    Friend WithEvents txtTimeout As System.Windows.Forms.TextBox
    Friend WithEvents cmsDotDotDot As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SelectAnExistingRuleACLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CreateANewRuleACLAndSelectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoneClearRuleAssociationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace

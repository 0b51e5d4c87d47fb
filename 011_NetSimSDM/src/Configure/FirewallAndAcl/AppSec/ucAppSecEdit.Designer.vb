Namespace Configure.FirewallAndAcl.AppSec
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucAppSecEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucAppSecEdit))
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("tcp")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("udp")
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3})
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("pptp")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("l2tp")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("gtpv0")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("gtpv1")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Tunneling", New System.Windows.Forms.TreeNode() {TreeNode5, TreeNode6, TreeNode7, TreeNode8})
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ddns-v3")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("dns")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("dnsix")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ldap-admin")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ldap")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ldaps")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("netbios-ns")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("wins")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Naming Services", New System.Windows.Forms.TreeNode() {TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17})
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("daytime")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ntp")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("time")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("timed")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Time Protocols", New System.Windows.Forms.TreeNode() {TreeNode19, TreeNode20, TreeNode21, TreeNode22})
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("bgp")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("hsrp")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("router")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Routing", New System.Windows.Forms.TreeNode() {TreeNode24, TreeNode25, TreeNode26})
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("icmp")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("fragment")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("snmp")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("snmptrap")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("syslog")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("syslog-conn")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Network Management", New System.Windows.Forms.TreeNode() {TreeNode28, TreeNode29, TreeNode30, TreeNode31, TreeNode32, TreeNode33})
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("tacacs")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("kerberos")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("radius")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("tacacs-ds")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ident")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ace-svr")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Authentication/Authorization", New System.Windows.Forms.TreeNode() {TreeNode35, TreeNode36, TreeNode37, TreeNode38, TreeNode39, TreeNode40})
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("bootpc")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("bootps")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("dhcp-failover")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("discard")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("echo")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("finger")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("gopher")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("igmpv3lite")
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ipx")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("pwdgen")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("rsvp_encap")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("rsvp_tunnel")
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("socks")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("vqp")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Miscellaneous", New System.Windows.Forms.TreeNode() {TreeNode42, TreeNode43, TreeNode44, TreeNode45, TreeNode46, TreeNode47, TreeNode48, TreeNode49, TreeNode50, TreeNode51, TreeNode52, TreeNode53, TreeNode54, TreeNode55})
        Dim TreeNode1010 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Network Services", New System.Windows.Forms.TreeNode() {TreeNode4, TreeNode9, TreeNode18, TreeNode23, TreeNode27, TreeNode34, TreeNode41})
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("microsoft-ds")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ms-cluster-net")
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ms-dotnetster")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ms-sna")
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ms-sql")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ms-sql-m")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("msexch-routing")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("netbios-dgm")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("netbios-ssn")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("r-winsock")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Microsoft", New System.Windows.Forms.TreeNode() {TreeNode57, TreeNode58, TreeNode59, TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64, TreeNode65, TreeNode66})
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("clp")
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cisco-net-mgmt")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cisco-sys")
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cisco-tna")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cisco-fna")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cisco-tdp")
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cisco-svcs")
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("stun")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("tr-rsrb")
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cisco", New System.Windows.Forms.TreeNode() {TreeNode68, TreeNode69, TreeNode70, TreeNode71, TreeNode72, TreeNode73, TreeNode74, TreeNode75, TreeNode76})
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("dbcontrol_agent")
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("giop")
        Dim TreeNode710 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("net8_cman")
        Dim TreeNode711 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("orasrv")
        Dim TreeNode712 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("oem_agent")
        Dim TreeNode713 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("oracle")
        Dim TreeNode714 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("oraclenames")
        Dim TreeNode715 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("oracle_em_vp")
        Dim TreeNode716 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("rdb_dbs_disp")
        Dim TreeNode717 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("rtc_pm_port")
        Dim TreeNode718 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ttc")
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Oracle", New System.Windows.Forms.TreeNode() {TreeNode78, TreeNode79, TreeNode710, TreeNode711, TreeNode712, TreeNode713, TreeNode714, TreeNode715, TreeNode716, TreeNode717, TreeNode718})
        Dim TreeNode720 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("citrix")
        Dim TreeNode721 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("citriximacclient")
        Dim TreeNode722 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ica")
        Dim TreeNode723 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("icabrowser")
        Dim TreeNode719 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Citrix", New System.Windows.Forms.TreeNode() {TreeNode720, TreeNode721, TreeNode722, TreeNode723})
        Dim TreeNode725 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cddbp")
        Dim TreeNode726 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("dbase")
        Dim TreeNode727 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("mysql")
        Dim TreeNode728 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("sqlsrv")
        Dim TreeNode729 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("sqlserv")
        Dim TreeNode730 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("sqlnet")
        Dim TreeNode724 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Database", New System.Windows.Forms.TreeNode() {TreeNode725, TreeNode726, TreeNode727, TreeNode728, TreeNode729, TreeNode730})
        Dim TreeNode732 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ftp")
        Dim TreeNode733 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ftps")
        Dim TreeNode734 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("kermit")
        Dim TreeNode735 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("uucp")
        Dim TreeNode736 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("tftp")
        Dim TreeNode737 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("nfs")
        Dim TreeNode731 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("File Transfer", New System.Windows.Forms.TreeNode() {TreeNode732, TreeNode733, TreeNode734, TreeNode735, TreeNode736, TreeNode737})
        Dim TreeNode739 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("exec")
        Dim TreeNode740 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("telnet")
        Dim TreeNode741 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("telnets")
        Dim TreeNode742 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("rtelnet")
        Dim TreeNode743 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("login")
        Dim TreeNode744 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("rcmd")
        Dim TreeNode745 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ssh")
        Dim TreeNode746 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("shell")
        Dim TreeNode747 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("sshell")
        Dim TreeNode748 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("pcanywheredata")
        Dim TreeNode749 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("pcanywherestat")
        Dim TreeNode750 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("x11")
        Dim TreeNode751 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("xdmcp")
        Dim TreeNode738 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Remote Access", New System.Windows.Forms.TreeNode() {TreeNode739, TreeNode740, TreeNode741, TreeNode742, TreeNode743, TreeNode744, TreeNode745, TreeNode746, TreeNode747, TreeNode748, TreeNode749, TreeNode750, TreeNode751})
        Dim TreeNode753 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("entrust-svcs")
        Dim TreeNode754 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("n2h2server")
        Dim TreeNode755 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("realsecure")
        Dim TreeNode752 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Security Server", New System.Windows.Forms.TreeNode() {TreeNode753, TreeNode754, TreeNode755})
        Dim TreeNode757 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("creativeserver")
        Dim TreeNode758 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("creativepartnr")
        Dim TreeNode759 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cifs")
        Dim TreeNode760 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("fcip_port")
        Dim TreeNode761 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("hp_alarm_mgr")
        Dim TreeNode762 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("hp_collector")
        Dim TreeNode763 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("hp_managed_node")
        Dim TreeNode764 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("irc")
        Dim TreeNode765 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("irc_serv")
        Dim TreeNode766 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ircs")
        Dim TreeNode767 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ircu")
        Dim TreeNode768 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ipass")
        Dim TreeNode769 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("netstat")
        Dim TreeNode770 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("nntp")
        Dim TreeNode771 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("tarantella")
        Dim TreeNode772 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("iscsi_target")
        Dim TreeNode773 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("iscsi")
        Dim TreeNode774 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("sms")
        Dim TreeNode775 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("webster")
        Dim TreeNode776 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("who")
        Dim TreeNode756 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Others", New System.Windows.Forms.TreeNode() {TreeNode757, TreeNode758, TreeNode759, TreeNode760, TreeNode761, TreeNode762, TreeNode763, TreeNode764, TreeNode765, TreeNode766, TreeNode767, TreeNode768, TreeNode769, TreeNode770, TreeNode771, TreeNode772, TreeNode773, TreeNode774, TreeNode775, TreeNode776})
        Dim TreeNode77_0 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Applications", New System.Windows.Forms.TreeNode() {TreeNode56, TreeNode67, TreeNode77, TreeNode719, TreeNode724, TreeNode731, TreeNode738, TreeNode752, TreeNode756})
        Dim TreeNode778 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("h323")
        Dim TreeNode779 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("h323callsigalt")
        Dim TreeNode780 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("h323gatestat")
        Dim TreeNode781 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("skinny")
        Dim TreeNode782 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("sip-tls")
        Dim TreeNode783 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("sip")
        Dim TreeNode777 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Voice", New System.Windows.Forms.TreeNode() {TreeNode778, TreeNode779, TreeNode780, TreeNode781, TreeNode782, TreeNode783})
        Dim TreeNode785 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("appleqtc")
        Dim TreeNode786 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("cuseeme")
        Dim TreeNode787 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("netshow")
        Dim TreeNode788 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("realaudio")
        Dim TreeNode789 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("rtsp")
        Dim TreeNode790 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("streamworks")
        Dim TreeNode791 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("vdolive")
        Dim TreeNode784 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Multimedia", New System.Windows.Forms.TreeNode() {TreeNode785, TreeNode786, TreeNode787, TreeNode788, TreeNode789, TreeNode790, TreeNode791})
        Dim TreeNode793 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("gdoi")
        Dim TreeNode794 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("isakmp")
        Dim TreeNode795 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ipsec-msft")
        Dim TreeNode796 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ssp")
        Dim TreeNode792 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IPSec/VPN", New System.Windows.Forms.TreeNode() {TreeNode793, TreeNode794, TreeNode795, TreeNode796})
        Dim TreeNode798 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("802-11-iapp")
        Dim TreeNode797 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Wireless", New System.Windows.Forms.TreeNode() {TreeNode798})
        Dim TreeNode799 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("User Defined")
        Dim TreeNode0 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Root", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode1010, TreeNode77_0, TreeNode777, TreeNode784, TreeNode792, TreeNode797, TreeNode799})
        Me.pnlEdit = New System.Windows.Forms.Panel
        Me.imglstTreeviewIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.splitMain = New System.Windows.Forms.SplitContainer
        Me.trvApplications = New System.Windows.Forms.TreeView
        Me.btnApplications = New System.Windows.Forms.Button
        Me.btnContentOptions = New System.Windows.Forms.Button
        Me.btnHeaderOptions = New System.Windows.Forms.Button
        Me.btnHTTP = New System.Windows.Forms.Button
        Me.btnURLFilterServers = New System.Windows.Forms.Button
        Me.btnURLFiltering = New System.Windows.Forms.Button
        Me.btnP2P = New System.Windows.Forms.Button
        Me.btnIM = New System.Windows.Forms.Button
        Me.btnEmail = New System.Windows.Forms.Button
        Me.splitMain.Panel1.SuspendLayout()
        Me.splitMain.Panel2.SuspendLayout()
        Me.splitMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlEdit
        '
        Me.pnlEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlEdit.Location = New System.Drawing.Point(0, 0)
        Me.pnlEdit.Name = "pnlEdit"
        Me.pnlEdit.Size = New System.Drawing.Size(543, 465)
        Me.pnlEdit.TabIndex = 10
        '
        'imglstTreeviewIcons
        '
        Me.imglstTreeviewIcons.ImageStream = CType(resources.GetObject("imglstTreeviewIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imglstTreeviewIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.imglstTreeviewIcons.Images.SetKeyName(0, "appsec_applications_folderclosed.PNG")
        Me.imglstTreeviewIcons.Images.SetKeyName(1, "appsec_applications_folderopen.PNG")
        '
        'splitMain
        '
        Me.splitMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.splitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splitMain.Location = New System.Drawing.Point(0, 0)
        Me.splitMain.Name = "splitMain"
        '
        'splitMain.Panel1
        '
        Me.splitMain.Panel1.Controls.Add(Me.trvApplications)
        Me.splitMain.Panel1.Controls.Add(Me.btnApplications)
        Me.splitMain.Panel1.Controls.Add(Me.btnContentOptions)
        Me.splitMain.Panel1.Controls.Add(Me.btnHeaderOptions)
        Me.splitMain.Panel1.Controls.Add(Me.btnHTTP)
        Me.splitMain.Panel1.Controls.Add(Me.btnURLFilterServers)
        Me.splitMain.Panel1.Controls.Add(Me.btnURLFiltering)
        Me.splitMain.Panel1.Controls.Add(Me.btnP2P)
        Me.splitMain.Panel1.Controls.Add(Me.btnIM)
        Me.splitMain.Panel1.Controls.Add(Me.btnEmail)
        '
        'splitMain.Panel2
        '
        Me.splitMain.Panel2.Controls.Add(Me.pnlEdit)
        Me.splitMain.Size = New System.Drawing.Size(747, 465)
        Me.splitMain.SplitterDistance = 200
        Me.splitMain.TabIndex = 0
        '
        'trvApplications
        '
        Me.trvApplications.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.trvApplications.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trvApplications.CheckBoxes = True
        Me.trvApplications.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.trvApplications.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.trvApplications.ImageIndex = 0
        Me.trvApplications.ImageList = Me.imglstTreeviewIcons
        Me.trvApplications.Location = New System.Drawing.Point(0, 207)
        Me.trvApplications.Name = "trvApplications"
        TreeNode2.Name = "tcp"
        TreeNode2.Text = "tcp"
        TreeNode3.Name = "udp"
        TreeNode3.Text = "udp"
        TreeNode1.Name = "General"
        TreeNode1.Text = "General"
        TreeNode5.Name = "pptp"
        TreeNode5.Text = "pptp"
        TreeNode6.Name = "l2tp"
        TreeNode6.Text = "l2tp"
        TreeNode7.Name = "gtpv0"
        TreeNode7.Text = "gtpv0"
        TreeNode8.Name = "gtpv1"
        TreeNode8.Text = "gtpv1"
        TreeNode4.Name = "Tunneling"
        TreeNode4.Text = "Tunneling"
        TreeNode10.Name = "ddns-v3"
        TreeNode10.Text = "ddns-v3"
        TreeNode11.Name = "dns"
        TreeNode11.Text = "dns"
        TreeNode12.Name = "dnsix"
        TreeNode12.Text = "dnsix"
        TreeNode13.Name = "ldap-admin"
        TreeNode13.Text = "ldap-admin"
        TreeNode14.Name = "ldap"
        TreeNode14.Text = "ldap"
        TreeNode15.Name = "ldaps"
        TreeNode15.Text = "ldaps"
        TreeNode16.Name = "netbios-ns"
        TreeNode16.Text = "netbios-ns"
        TreeNode17.Name = "wins"
        TreeNode17.Text = "wins"
        TreeNode9.Name = "NamingServices"
        TreeNode9.Text = "Naming Services"
        TreeNode19.Name = "daytime"
        TreeNode19.Text = "daytime"
        TreeNode20.Name = "ntp"
        TreeNode20.Text = "ntp"
        TreeNode21.Name = "time"
        TreeNode21.Text = "time"
        TreeNode22.Name = "timed"
        TreeNode22.Text = "timed"
        TreeNode18.Name = "TimeProtocols"
        TreeNode18.Text = "Time Protocols"
        TreeNode24.Name = "bgp"
        TreeNode24.Text = "bgp"
        TreeNode25.Name = "hsrp"
        TreeNode25.Text = "hsrp"
        TreeNode26.Name = "router"
        TreeNode26.Text = "router"
        TreeNode23.Name = "Routing"
        TreeNode23.Text = "Routing"
        TreeNode28.Name = "icmp"
        TreeNode28.Text = "icmp"
        TreeNode29.Name = "fragment"
        TreeNode29.Text = "fragment"
        TreeNode30.Name = "snmp"
        TreeNode30.Text = "snmp"
        TreeNode31.Name = "snmptrap"
        TreeNode31.Text = "snmptrap"
        TreeNode32.Name = "syslog"
        TreeNode32.Text = "syslog"
        TreeNode33.Name = "syslog-conn"
        TreeNode33.Text = "syslog-conn"
        TreeNode27.Name = "NetworkManagement"
        TreeNode27.Text = "Network Management"
        TreeNode35.Name = "tacacs"
        TreeNode35.Text = "tacacs"
        TreeNode36.Name = "kerberos"
        TreeNode36.Text = "kerberos"
        TreeNode37.Name = "radius"
        TreeNode37.Text = "radius"
        TreeNode38.Name = "tacacs-ds"
        TreeNode38.Text = "tacacs-ds"
        TreeNode39.Name = "ident"
        TreeNode39.Text = "ident"
        TreeNode40.Name = "ace-svr"
        TreeNode40.Text = "ace-svr"
        TreeNode34.Name = "AuthenticationAuthorization"
        TreeNode34.Text = "Authentication/Authorization"
        TreeNode42.Name = "bootpc"
        TreeNode42.Text = "bootpc"
        TreeNode43.Name = "bootps"
        TreeNode43.Text = "bootps"
        TreeNode44.Name = "dhcp-failover"
        TreeNode44.Text = "dhcp-failover"
        TreeNode45.Name = "discard"
        TreeNode45.Text = "discard"
        TreeNode46.Name = "echo"
        TreeNode46.Text = "echo"
        TreeNode47.Name = "finger"
        TreeNode47.Text = "finger"
        TreeNode48.Name = "gopher"
        TreeNode48.Text = "gopher"
        TreeNode49.Name = "igmpv3lite"
        TreeNode49.Text = "igmpv3lite"
        TreeNode50.Name = "ipx"
        TreeNode50.Text = "ipx"
        TreeNode51.Name = "pwdgen"
        TreeNode51.Text = "pwdgen"
        TreeNode52.Name = "rsvp_encap"
        TreeNode52.Text = "rsvp_encap"
        TreeNode53.Name = "rsvp_tunnel"
        TreeNode53.Text = "rsvp_tunnel"
        TreeNode54.Name = "socks"
        TreeNode54.Text = "socks"
        TreeNode55.Name = "vqp"
        TreeNode55.Text = "vqp"
        TreeNode41.Name = "Miscellaneous"
        TreeNode41.Text = "Miscellaneous"
        TreeNode1010.Name = "NetworkServices"
        TreeNode1010.Text = "Network Services"
        TreeNode57.Name = "microsoft-ds"
        TreeNode57.Text = "microsoft-ds"
        TreeNode58.Name = "ms-cluster-net"
        TreeNode58.Text = "ms-cluster-net"
        TreeNode59.Name = "ms-dotnetster"
        TreeNode59.Text = "ms-dotnetster"
        TreeNode60.Name = "ms-sna"
        TreeNode60.Text = "ms-sna"
        TreeNode61.Name = "ms-sql"
        TreeNode61.Text = "ms-sql"
        TreeNode62.Name = "ms-sql-m"
        TreeNode62.Text = "ms-sql-m"
        TreeNode63.Name = "msexch-routing"
        TreeNode63.Text = "msexch-routing"
        TreeNode64.Name = "netbios-dgm"
        TreeNode64.Text = "netbios-dgm"
        TreeNode65.Name = "netbios-ssn"
        TreeNode65.Text = "netbios-ssn"
        TreeNode66.Name = "r-winsock"
        TreeNode66.Text = "r-winsock"
        TreeNode56.Name = "Microsoft"
        TreeNode56.Text = "Microsoft"
        TreeNode68.Name = "clp"
        TreeNode68.Text = "clp"
        TreeNode69.Name = "cisco-net-mgmt"
        TreeNode69.Text = "cisco-net-mgmt"
        TreeNode70.Name = "cisco-sys"
        TreeNode70.Text = "cisco-sys"
        TreeNode71.Name = "cisco-tna"
        TreeNode71.Text = "cisco-tna"
        TreeNode72.Name = "cisco-fna"
        TreeNode72.Text = "cisco-fna"
        TreeNode73.Name = "cisco-tdp"
        TreeNode73.Text = "cisco-tdp"
        TreeNode74.Name = "cisco-svcs"
        TreeNode74.Text = "cisco-svcs"
        TreeNode75.Name = "stun"
        TreeNode75.Text = "stun"
        TreeNode76.Name = "tr-rsrb"
        TreeNode76.Text = "tr-rsrb"
        TreeNode67.Name = "Cisco"
        TreeNode67.Text = "Cisco"
        TreeNode78.Name = "dbcontrol_agent"
        TreeNode78.Text = "dbcontrol_agent"
        TreeNode79.Name = "giop"
        TreeNode79.Text = "giop"
        TreeNode710.Name = "net8_cman"
        TreeNode710.Text = "net8_cman"
        TreeNode711.Name = "orasrv"
        TreeNode711.Text = "orasrv"
        TreeNode712.Name = "oem_agent"
        TreeNode712.Text = "oem_agent"
        TreeNode713.Name = "oracle"
        TreeNode713.Text = "oracle"
        TreeNode714.Name = "oraclenames"
        TreeNode714.Text = "oraclenames"
        TreeNode715.Name = "oracle_em_vp"
        TreeNode715.Text = "oracle_em_vp"
        TreeNode716.Name = "rdb_dbs_disp"
        TreeNode716.Text = "rdb_dbs_disp"
        TreeNode717.Name = "rtc_pm_port"
        TreeNode717.Text = "rtc_pm_port"
        TreeNode718.Name = "ttc"
        TreeNode718.Text = "ttc"
        TreeNode77.Name = "Oracle"
        TreeNode77.Text = "Oracle"
        TreeNode720.Name = "citrix"
        TreeNode720.Text = "citrix"
        TreeNode721.Name = "citriximacclient"
        TreeNode721.Text = "citriximacclient"
        TreeNode722.Name = "ica"
        TreeNode722.Text = "ica"
        TreeNode723.Name = "icabrowser"
        TreeNode723.Text = "icabrowser"
        TreeNode719.Name = "Citrix"
        TreeNode719.Text = "Citrix"
        TreeNode725.Name = "cddbp"
        TreeNode725.Text = "cddbp"
        TreeNode726.Name = "dbase"
        TreeNode726.Text = "dbase"
        TreeNode727.Name = "mysql"
        TreeNode727.Text = "mysql"
        TreeNode728.Name = "sqlsrv"
        TreeNode728.Text = "sqlsrv"
        TreeNode729.Name = "sqlserv"
        TreeNode729.Text = "sqlserv"
        TreeNode730.Name = "sqlnet"
        TreeNode730.Text = "sqlnet"
        TreeNode724.Name = "Database"
        TreeNode724.Text = "Database"
        TreeNode732.Name = "ftp"
        TreeNode732.Text = "ftp"
        TreeNode733.Name = "ftps"
        TreeNode733.Text = "ftps"
        TreeNode734.Name = "kermit"
        TreeNode734.Text = "kermit"
        TreeNode735.Name = "uucp"
        TreeNode735.Text = "uucp"
        TreeNode736.Name = "tftp"
        TreeNode736.Text = "tftp"
        TreeNode737.Name = "nfs"
        TreeNode737.Text = "nfs"
        TreeNode731.Name = "FileTransfer"
        TreeNode731.Text = "File Transfer"
        TreeNode739.Name = "exec"
        TreeNode739.Text = "exec"
        TreeNode740.Name = "telnet"
        TreeNode740.Text = "telnet"
        TreeNode741.Name = "telnets"
        TreeNode741.Text = "telnets"
        TreeNode742.Name = "rtelnet"
        TreeNode742.Text = "rtelnet"
        TreeNode743.Name = "login"
        TreeNode743.Text = "login"
        TreeNode744.Name = "rcmd"
        TreeNode744.Text = "rcmd"
        TreeNode745.Name = "ssh"
        TreeNode745.Text = "ssh"
        TreeNode746.Name = "shell"
        TreeNode746.Text = "shell"
        TreeNode747.Name = "sshell"
        TreeNode747.Text = "sshell"
        TreeNode748.Name = "pcanywheredata"
        TreeNode748.Text = "pcanywheredata"
        TreeNode749.Name = "pcanywherestat"
        TreeNode749.Text = "pcanywherestat"
        TreeNode750.Name = "x11"
        TreeNode750.Text = "x11"
        TreeNode751.Name = "xdmcp"
        TreeNode751.Text = "xdmcp"
        TreeNode738.Name = "RemoteAccess"
        TreeNode738.Text = "Remote Access"
        TreeNode753.Name = "entrust-svcs"
        TreeNode753.Text = "entrust-svcs"
        TreeNode754.Name = "n2h2server"
        TreeNode754.Text = "n2h2server"
        TreeNode755.Name = "realsecure"
        TreeNode755.Text = "realsecure"
        TreeNode752.Name = "SecurityServer"
        TreeNode752.Text = "Security Server"
        TreeNode757.Name = "creativeserver"
        TreeNode757.Text = "creativeserver"
        TreeNode758.Name = "creativepartnr"
        TreeNode758.Text = "creativepartnr"
        TreeNode759.Name = "cifs"
        TreeNode759.Text = "cifs"
        TreeNode760.Name = "fcip_port"
        TreeNode760.Text = "fcip_port"
        TreeNode761.Name = "hp_alarm_mgr"
        TreeNode761.Text = "hp_alarm_mgr"
        TreeNode762.Name = "hp_collector"
        TreeNode762.Text = "hp_collector"
        TreeNode763.Name = "hp_managed_node"
        TreeNode763.Text = "hp_managed_node"
        TreeNode764.Name = "irc"
        TreeNode764.Text = "irc"
        TreeNode765.Name = "irc_serv"
        TreeNode765.Text = "irc_serv"
        TreeNode766.Name = "ircs"
        TreeNode766.Text = "ircs"
        TreeNode767.Name = "ircu"
        TreeNode767.Text = "ircu"
        TreeNode768.Name = "ipass"
        TreeNode768.Text = "ipass"
        TreeNode769.Name = "netstat"
        TreeNode769.Text = "netstat"
        TreeNode770.Name = "nntp"
        TreeNode770.Text = "nntp"
        TreeNode771.Name = "tarantella"
        TreeNode771.Text = "tarantella"
        TreeNode772.Name = "iscsi_target"
        TreeNode772.Text = "iscsi_target"
        TreeNode773.Name = "iscsi"
        TreeNode773.Text = "iscsi"
        TreeNode774.Name = "sms"
        TreeNode774.Text = "sms"
        TreeNode775.Name = "webster"
        TreeNode775.Text = "webster"
        TreeNode776.Name = "who"
        TreeNode776.Text = "who"
        TreeNode756.Name = "Others"
        TreeNode756.Text = "Others"
        TreeNode77_0.Name = "Applications"
        TreeNode77_0.Text = "Applications"
        TreeNode778.Name = "h323"
        TreeNode778.Text = "h323"
        TreeNode779.Name = "h323callsigalt"
        TreeNode779.Text = "h323callsigalt"
        TreeNode780.Name = "h323gatestat"
        TreeNode780.Text = "h323gatestat"
        TreeNode781.Name = "skinny"
        TreeNode781.Text = "skinny"
        TreeNode782.Name = "sip-tls"
        TreeNode782.Text = "sip-tls"
        TreeNode783.Name = "sip"
        TreeNode783.Text = "sip"
        TreeNode777.Name = "Voice"
        TreeNode777.Text = "Voice"
        TreeNode785.Name = "appleqtc"
        TreeNode785.Text = "appleqtc"
        TreeNode786.Name = "cuseeme"
        TreeNode786.Text = "cuseeme"
        TreeNode787.Name = "netshow"
        TreeNode787.Text = "netshow"
        TreeNode788.Name = "realaudio"
        TreeNode788.Text = "realaudio"
        TreeNode789.Name = "rtsp"
        TreeNode789.Text = "rtsp"
        TreeNode790.Name = "streamworks"
        TreeNode790.Text = "streamworks"
        TreeNode791.Name = "vdolive"
        TreeNode791.Text = "vdolive"
        TreeNode784.Name = "Multimedia"
        TreeNode784.Text = "Multimedia"
        TreeNode793.Name = "gdoi"
        TreeNode793.Text = "gdoi"
        TreeNode794.Name = "isakmp"
        TreeNode794.Text = "isakmp"
        TreeNode795.Name = "ipsec-msft"
        TreeNode795.Text = "ipsec-msft"
        TreeNode796.Name = "ssp"
        TreeNode796.Text = "ssp"
        TreeNode792.Name = "IPSec/VPN"
        TreeNode792.Text = "IPSec/VPN"
        TreeNode798.Name = "802-11-iapp"
        TreeNode798.Text = "802-11-iapp"
        TreeNode797.Name = "Wireless"
        TreeNode797.Text = "Wireless"
        TreeNode799.Name = "UserDefined"
        TreeNode799.Text = "User Defined"
        TreeNode0.Name = "Root"
        TreeNode0.Text = "Root"
        Me.trvApplications.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode0})
        Me.trvApplications.SelectedImageIndex = 0
        Me.trvApplications.Size = New System.Drawing.Size(200, 258)
        Me.trvApplications.TabIndex = 21
        Me.trvApplications.Visible = False
        '
        'btnApplications
        '
        Me.btnApplications.BackgroundImage = My.Resources.Resources.appsec_applications_up
        Me.btnApplications.FlatAppearance.BorderSize = 0
        Me.btnApplications.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApplications.Location = New System.Drawing.Point(0, 184)
        Me.btnApplications.Name = "btnApplications"
        Me.btnApplications.Size = New System.Drawing.Size(200, 24)
        Me.btnApplications.TabIndex = 20
        Me.btnApplications.UseVisualStyleBackColor = True
        '
        'btnContentOptions
        '
        Me.btnContentOptions.BackgroundImage = My.Resources.Resources.appsec_content_up
        Me.btnContentOptions.FlatAppearance.BorderSize = 0
        Me.btnContentOptions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnContentOptions.Location = New System.Drawing.Point(0, 161)
        Me.btnContentOptions.Name = "btnContentOptions"
        Me.btnContentOptions.Size = New System.Drawing.Size(200, 24)
        Me.btnContentOptions.TabIndex = 19
        Me.btnContentOptions.UseVisualStyleBackColor = True
        '
        'btnHeaderOptions
        '
        Me.btnHeaderOptions.BackgroundImage = My.Resources.Resources.appsec_header_up
        Me.btnHeaderOptions.FlatAppearance.BorderSize = 0
        Me.btnHeaderOptions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHeaderOptions.Location = New System.Drawing.Point(0, 138)
        Me.btnHeaderOptions.Name = "btnHeaderOptions"
        Me.btnHeaderOptions.Size = New System.Drawing.Size(200, 24)
        Me.btnHeaderOptions.TabIndex = 18
        Me.btnHeaderOptions.UseVisualStyleBackColor = True
        '
        'btnHTTP
        '
        Me.btnHTTP.BackgroundImage = My.Resources.Resources.appsec_http_up
        Me.btnHTTP.FlatAppearance.BorderSize = 0
        Me.btnHTTP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnHTTP.Location = New System.Drawing.Point(0, 115)
        Me.btnHTTP.Name = "btnHTTP"
        Me.btnHTTP.Size = New System.Drawing.Size(200, 24)
        Me.btnHTTP.TabIndex = 17
        Me.btnHTTP.UseVisualStyleBackColor = True
        '
        'btnURLFilterServers
        '
        Me.btnURLFilterServers.BackgroundImage = My.Resources.Resources.appsec_url_filter_servers_up
        Me.btnURLFilterServers.FlatAppearance.BorderSize = 0
        Me.btnURLFilterServers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnURLFilterServers.Location = New System.Drawing.Point(0, 92)
        Me.btnURLFilterServers.Name = "btnURLFilterServers"
        Me.btnURLFilterServers.Size = New System.Drawing.Size(200, 24)
        Me.btnURLFilterServers.TabIndex = 16
        Me.btnURLFilterServers.UseVisualStyleBackColor = True
        '
        'btnURLFiltering
        '
        Me.btnURLFiltering.BackgroundImage = My.Resources.Resources.appsec_url_filtering_up
        Me.btnURLFiltering.FlatAppearance.BorderSize = 0
        Me.btnURLFiltering.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnURLFiltering.Location = New System.Drawing.Point(0, 69)
        Me.btnURLFiltering.Name = "btnURLFiltering"
        Me.btnURLFiltering.Size = New System.Drawing.Size(200, 24)
        Me.btnURLFiltering.TabIndex = 15
        Me.btnURLFiltering.UseVisualStyleBackColor = True
        '
        'btnP2P
        '
        Me.btnP2P.BackgroundImage = My.Resources.Resources.appsec_p2p_up
        Me.btnP2P.FlatAppearance.BorderSize = 0
        Me.btnP2P.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnP2P.Location = New System.Drawing.Point(0, 46)
        Me.btnP2P.Name = "btnP2P"
        Me.btnP2P.Size = New System.Drawing.Size(200, 24)
        Me.btnP2P.TabIndex = 14
        Me.btnP2P.UseVisualStyleBackColor = True
        '
        'btnIM
        '
        Me.btnIM.BackgroundImage = My.Resources.Resources.appsec_im_up
        Me.btnIM.FlatAppearance.BorderSize = 0
        Me.btnIM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIM.Location = New System.Drawing.Point(0, 23)
        Me.btnIM.Name = "btnIM"
        Me.btnIM.Size = New System.Drawing.Size(200, 24)
        Me.btnIM.TabIndex = 13
        Me.btnIM.UseVisualStyleBackColor = True
        '
        'btnEmail
        '
        Me.btnEmail.BackgroundImage = My.Resources.Resources.appsec_email_down
        Me.btnEmail.FlatAppearance.BorderSize = 0
        Me.btnEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmail.Location = New System.Drawing.Point(0, 0)
        Me.btnEmail.Name = "btnEmail"
        Me.btnEmail.Size = New System.Drawing.Size(200, 24)
        Me.btnEmail.TabIndex = 12
        Me.btnEmail.UseVisualStyleBackColor = True
        '
        'ucAppSecEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.splitMain)
        Me.Name = "ucAppSecEdit"
        Me.Size = New System.Drawing.Size(747, 465)
        Me.splitMain.Panel1.ResumeLayout(False)
        Me.splitMain.Panel2.ResumeLayout(False)
        Me.splitMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlEdit As System.Windows.Forms.Panel
    Friend WithEvents imglstTreeviewIcons As System.Windows.Forms.ImageList
    Friend WithEvents splitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents trvApplications As System.Windows.Forms.TreeView
    Friend WithEvents btnApplications As System.Windows.Forms.Button
    Friend WithEvents btnContentOptions As System.Windows.Forms.Button
    Friend WithEvents btnHeaderOptions As System.Windows.Forms.Button
    Friend WithEvents btnHTTP As System.Windows.Forms.Button
    Friend WithEvents btnURLFilterServers As System.Windows.Forms.Button
    Friend WithEvents btnURLFiltering As System.Windows.Forms.Button
    Friend WithEvents btnP2P As System.Windows.Forms.Button
    Friend WithEvents btnIM As System.Windows.Forms.Button
    Friend WithEvents btnEmail As System.Windows.Forms.Button

End Class
End Namespace

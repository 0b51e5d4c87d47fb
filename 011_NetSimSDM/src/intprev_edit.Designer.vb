<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class intprev_edit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(intprev_edit))
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General UNIX")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Linux")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("RedHat")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Gentoo")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Mandrake")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SuSE")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Linux", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Solaris")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HP-UX")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AIX")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IRIX")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("UNIX", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode7, TreeNode8, TreeNode9, TreeNode10, TreeNode11})
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Windows")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Windows NT/2K/XP")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("WinNT")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Windows NT/2K/XP", New System.Windows.Forms.TreeNode() {TreeNode14, TreeNode15})
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Windows", New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode16})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IOS")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General OS")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Netware")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MacOS")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OS", New System.Windows.Forms.TreeNode() {TreeNode12, TreeNode17, TreeNode18, TreeNode19, TreeNode20, TreeNode21})
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Command Execution")
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Attack")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Informational")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("File Access")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Code Execution")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Policy Violation")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IDS Evasion")
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Attack", New System.Windows.Forms.TreeNode() {TreeNode23, TreeNode24, TreeNode25, TreeNode26, TreeNode27, TreeNode28, TreeNode29})
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Service")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SQL")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("FTP")
        Dim TreeNode34 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HTTP")
        Dim TreeNode35 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Ident")
        Dim TreeNode36 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NNTP")
        Dim TreeNode37 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("LPR")
        Dim TreeNode38 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NETBIOS/SMB")
        Dim TreeNode39 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("NTP")
        Dim TreeNode40 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("R-Services")
        Dim TreeNode41 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("RPC")
        Dim TreeNode42 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SNMP")
        Dim TreeNode43 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SSH")
        Dim TreeNode44 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Telnet")
        Dim TreeNode45 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SOCKS")
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TFTP")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("HTTPS")
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MSRPC")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Other Services", New System.Windows.Forms.TreeNode() {TreeNode31, TreeNode32, TreeNode33, TreeNode34, TreeNode35, TreeNode36, TreeNode37, TreeNode38, TreeNode39, TreeNode40, TreeNode41, TreeNode42, TreeNode43, TreeNode44, TreeNode45, TreeNode46, TreeNode47, TreeNode48})
        Dim TreeNode50 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ICMP Floods")
        Dim TreeNode51 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TCP Floods")
        Dim TreeNode52 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("UDP Floods")
        Dim TreeNode53 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DoS", New System.Windows.Forms.TreeNode() {TreeNode50, TreeNode51, TreeNode52})
        Dim TreeNode54 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ICMP Host Sweeps")
        Dim TreeNode55 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("UDP Port Sweeps")
        Dim TreeNode56 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TCP Port Sweeps")
        Dim TreeNode57 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TCP/UDP Combo Sweeps")
        Dim TreeNode58 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Reconnaissance", New System.Windows.Forms.TreeNode() {TreeNode54, TreeNode55, TreeNode56, TreeNode57})
        Dim TreeNode59 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ARP")
        Dim TreeNode60 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General IP")
        Dim TreeNode61 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("TCP")
        Dim TreeNode62 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("UDP")
        Dim TreeNode63 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IP Fragment")
        Dim TreeNode64 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ICMP")
        Dim TreeNode65 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IP V6")
        Dim TreeNode66 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IP", New System.Windows.Forms.TreeNode() {TreeNode60, TreeNode61, TreeNode62, TreeNode63, TreeNode64, TreeNode65})
        Dim TreeNode67 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General Protocol")
        Dim TreeNode68 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("L2/L3/L4 Protocol", New System.Windows.Forms.TreeNode() {TreeNode59, TreeNode66, TreeNode67})
        Dim TreeNode69 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Yahoo")
        Dim TreeNode70 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("AOL")
        Dim TreeNode71 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("MSN")
        Dim TreeNode72 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Sametime")
        Dim TreeNode73 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Jabber")
        Dim TreeNode74 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Instant Messaging", New System.Windows.Forms.TreeNode() {TreeNode69, TreeNode70, TreeNode71, TreeNode72, TreeNode73})
        Dim TreeNode75 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("All-Adware/Spyware")
        Dim TreeNode76 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Adware/Spyware", New System.Windows.Forms.TreeNode() {TreeNode75})
        Dim TreeNode77 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("All-Virus/Worms/Trojans")
        Dim TreeNode78 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Viruses/Worms/Trojans", New System.Windows.Forms.TreeNode() {TreeNode77})
        Dim TreeNode79 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("All-DDoS")
        Dim TreeNode80 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DDoS", New System.Windows.Forms.TreeNode() {TreeNode79})
        Dim TreeNode81 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DNS")
        Dim TreeNode82 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Finger")
        Dim TreeNode83 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("DHCP")
        Dim TreeNode84 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("BGP")
        Dim TreeNode85 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Network Services", New System.Windows.Forms.TreeNode() {TreeNode81, TreeNode82, TreeNode83, TreeNode84})
        Dim TreeNode86 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Internet Information")
        Dim TreeNode87 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Apache")
        Dim TreeNode88 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Web Server", New System.Windows.Forms.TreeNode() {TreeNode86, TreeNode87})
        Dim TreeNode89 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Bittorrent")
        Dim TreeNode90 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("eDonkey")
        Dim TreeNode91 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Kazaa")
        Dim TreeNode92 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("P2P", New System.Windows.Forms.TreeNode() {TreeNode89, TreeNode90, TreeNode91})
        Dim TreeNode93 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IMAP")
        Dim TreeNode94 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("POP")
        Dim TreeNode95 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SMTP")
        Dim TreeNode96 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Email", New System.Windows.Forms.TreeNode() {TreeNode93, TreeNode94, TreeNode95})
        Dim TreeNode97 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Basic")
        Dim TreeNode98 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Advanced")
        Dim TreeNode99 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IOS IPS", New System.Windows.Forms.TreeNode() {TreeNode97, TreeNode98})
        Dim TreeNode100 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Past Releases")
        Dim TreeNode101 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Releases", New System.Windows.Forms.TreeNode() {TreeNode100})
        Dim TreeNode102 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("All Categories", New System.Windows.Forms.TreeNode() {TreeNode22, TreeNode30, TreeNode49, TreeNode53, TreeNode58, TreeNode68, TreeNode74, TreeNode76, TreeNode78, TreeNode80, TreeNode85, TreeNode88, TreeNode92, TreeNode96, TreeNode99, TreeNode101})
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'Button3
        '
        Me.Button3.BackgroundImage = My.Resources.intprev_edit_sig_up
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(8, 54)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(200, 24)
        Me.Button3.TabIndex = 3
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.intprev_edit_global_up
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(8, 31)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(200, 24)
        Me.Button2.TabIndex = 2
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.intprev_edit_ipsbtn_down
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(8, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(200, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(214, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(532, 529)
        Me.Panel1.TabIndex = 4
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(8, 78)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.ImageKey = "BlankTreeNode.gif"
        TreeNode1.Name = "Node12"
        TreeNode1.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode1.Text = "General UNIX"
        TreeNode2.ImageKey = "BlankTreeNode.gif"
        TreeNode2.Name = "Node_GeneralLinux"
        TreeNode2.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode2.Text = "General Linux"
        TreeNode3.ImageKey = "BlankTreeNode.gif"
        TreeNode3.Name = "Node_RedHat"
        TreeNode3.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode3.Text = "RedHat"
        TreeNode4.ImageKey = "BlankTreeNode.gif"
        TreeNode4.Name = "Node_Gentoo"
        TreeNode4.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode4.Text = "Gentoo"
        TreeNode5.ImageKey = "BlankTreeNode.gif"
        TreeNode5.Name = "Node_Mandrake"
        TreeNode5.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode5.Text = "Mandrake"
        TreeNode6.ImageKey = "BlankTreeNode.gif"
        TreeNode6.Name = "Node_SuSE"
        TreeNode6.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode6.Text = "SuSE"
        TreeNode7.ForeColor = System.Drawing.Color.Black
        TreeNode7.Name = "Node14"
        TreeNode7.Text = "Linux"
        TreeNode8.ImageKey = "BlankTreeNode.gif"
        TreeNode8.Name = "Node_Solaris"
        TreeNode8.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode8.Text = "Solaris"
        TreeNode9.ImageKey = "BlankTreeNode.gif"
        TreeNode9.Name = "Node_HPUX"
        TreeNode9.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode9.Text = "HP-UX"
        TreeNode10.ImageKey = "BlankTreeNode.gif"
        TreeNode10.Name = "Node_Aix"
        TreeNode10.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode10.Text = "AIX"
        TreeNode11.ImageKey = "BlankTreeNode.gif"
        TreeNode11.Name = "Node_Irix"
        TreeNode11.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode11.Text = "IRIX"
        TreeNode12.Name = "Node10"
        TreeNode12.Text = "UNIX"
        TreeNode13.ImageKey = "BlankTreeNode.gif"
        TreeNode13.Name = "Node_GeneralWindows"
        TreeNode13.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode13.Text = "General Windows"
        TreeNode14.ImageKey = "BlankTreeNode.gif"
        TreeNode14.Name = "Node_GeneralWindowsNT2KXP"
        TreeNode14.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode14.Text = "General Windows NT/2K/XP"
        TreeNode15.ImageKey = "BlankTreeNode.gif"
        TreeNode15.Name = "Node_WinNT"
        TreeNode15.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode15.Text = "WinNT"
        TreeNode16.Name = "Node_WindowsNT2kXP"
        TreeNode16.Text = "Windows NT/2K/XP"
        TreeNode17.ForeColor = System.Drawing.Color.Black
        TreeNode17.Name = "Node11"
        TreeNode17.Text = "Windows"
        TreeNode18.ForeColor = System.Drawing.Color.Black
        TreeNode18.ImageKey = "BlankTreeNode.gif"
        TreeNode18.Name = "Node16"
        TreeNode18.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode18.Text = "IOS"
        TreeNode19.ForeColor = System.Drawing.Color.Black
        TreeNode19.ImageKey = "BlankTreeNode.gif"
        TreeNode19.Name = "Node17"
        TreeNode19.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode19.Text = "General OS"
        TreeNode20.ForeColor = System.Drawing.Color.Black
        TreeNode20.ImageKey = "BlankTreeNode.gif"
        TreeNode20.Name = "Node18"
        TreeNode20.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode20.Text = "Netware"
        TreeNode21.ForeColor = System.Drawing.Color.Black
        TreeNode21.ImageKey = "BlankTreeNode.gif"
        TreeNode21.Name = "Node19"
        TreeNode21.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode21.Text = "MacOS"
        TreeNode22.Name = "Node1"
        TreeNode22.Text = "OS"
        TreeNode23.ImageKey = "BlankTreeNode.gif"
        TreeNode23.Name = "Node_CommandExec"
        TreeNode23.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode23.Text = "Command Execution"
        TreeNode24.ImageKey = "BlankTreeNode.gif"
        TreeNode24.Name = "Node_GeneralAttack"
        TreeNode24.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode24.Text = "General Attack"
        TreeNode25.ImageKey = "BlankTreeNode.gif"
        TreeNode25.Name = "Node_Informational"
        TreeNode25.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode25.Text = "Informational"
        TreeNode26.ImageKey = "BlankTreeNode.gif"
        TreeNode26.Name = "Node_FileAccess"
        TreeNode26.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode26.Text = "File Access"
        TreeNode27.ImageKey = "BlankTreeNode.gif"
        TreeNode27.Name = "Node_CodeExecution"
        TreeNode27.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode27.Text = "Code Execution"
        TreeNode28.ImageKey = "BlankTreeNode.gif"
        TreeNode28.Name = "Node_PolicyViolation"
        TreeNode28.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode28.Text = "Policy Violation"
        TreeNode29.ImageKey = "BlankTreeNode.gif"
        TreeNode29.Name = "Node_IDSEvasion"
        TreeNode29.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode29.Text = "IDS Evasion"
        TreeNode30.ForeColor = System.Drawing.Color.Black
        TreeNode30.Name = "Node_Attack"
        TreeNode30.Text = "Attack"
        TreeNode31.ImageKey = "BlankTreeNode.gif"
        TreeNode31.Name = "Node_GeneralServices"
        TreeNode31.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode31.Text = "General Service"
        TreeNode32.ImageKey = "BlankTreeNode.gif"
        TreeNode32.Name = "Node_Sql"
        TreeNode32.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode32.Text = "SQL"
        TreeNode33.ImageKey = "BlankTreeNode.gif"
        TreeNode33.Name = "Node_Ftp"
        TreeNode33.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode33.Text = "FTP"
        TreeNode34.ImageKey = "BlankTreeNode.gif"
        TreeNode34.Name = "Node_Http"
        TreeNode34.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode34.Text = "HTTP"
        TreeNode35.ImageKey = "BlankTreeNode.gif"
        TreeNode35.Name = "Node_Ident"
        TreeNode35.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode35.Text = "Ident"
        TreeNode36.ImageKey = "BlankTreeNode.gif"
        TreeNode36.Name = "Node_Nntp"
        TreeNode36.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode36.Text = "NNTP"
        TreeNode37.ImageKey = "BlankTreeNode.gif"
        TreeNode37.Name = "Node_LPR"
        TreeNode37.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode37.Text = "LPR"
        TreeNode38.ImageKey = "BlankTreeNode.gif"
        TreeNode38.Name = "Node_NetbiosSmb"
        TreeNode38.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode38.Text = "NETBIOS/SMB"
        TreeNode39.ImageKey = "BlankTreeNode.gif"
        TreeNode39.Name = "Node_NTP"
        TreeNode39.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode39.Text = "NTP"
        TreeNode40.ImageKey = "BlankTreeNode.gif"
        TreeNode40.Name = "Node_RServices"
        TreeNode40.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode40.Text = "R-Services"
        TreeNode41.ImageKey = "BlankTreeNode.gif"
        TreeNode41.Name = "Node_RPC"
        TreeNode41.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode41.Text = "RPC"
        TreeNode42.ImageKey = "BlankTreeNode.gif"
        TreeNode42.Name = "Node_SNMP"
        TreeNode42.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode42.Text = "SNMP"
        TreeNode43.ImageKey = "BlankTreeNode.gif"
        TreeNode43.Name = "Node_SSH"
        TreeNode43.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode43.Text = "SSH"
        TreeNode44.ImageKey = "BlankTreeNode.gif"
        TreeNode44.Name = "Node_Telnet"
        TreeNode44.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode44.Text = "Telnet"
        TreeNode45.ImageKey = "BlankTreeNode.gif"
        TreeNode45.Name = "Node_Socks"
        TreeNode45.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode45.Text = "SOCKS"
        TreeNode46.ImageKey = "BlankTreeNode.gif"
        TreeNode46.Name = "Node_TFTP"
        TreeNode46.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode46.Text = "TFTP"
        TreeNode47.ImageKey = "BlankTreeNode.gif"
        TreeNode47.Name = "Node_HTTPS"
        TreeNode47.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode47.Text = "HTTPS"
        TreeNode48.ImageKey = "BlankTreeNode.gif"
        TreeNode48.Name = "Node_MSRPC"
        TreeNode48.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode48.Text = "MSRPC"
        TreeNode49.ForeColor = System.Drawing.Color.Black
        TreeNode49.Name = "Node_OtherServices"
        TreeNode49.Text = "Other Services"
        TreeNode50.ImageKey = "BlankTreeNode.gif"
        TreeNode50.Name = "Node_ICMPFloods"
        TreeNode50.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode50.Text = "ICMP Floods"
        TreeNode51.ImageKey = "BlankTreeNode.gif"
        TreeNode51.Name = "Node_TCPFloods"
        TreeNode51.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode51.Text = "TCP Floods"
        TreeNode52.ImageKey = "BlankTreeNode.gif"
        TreeNode52.Name = "Node_UDPFloods"
        TreeNode52.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode52.Text = "UDP Floods"
        TreeNode53.Name = "Node_DoS"
        TreeNode53.Text = "DoS"
        TreeNode54.ImageKey = "BlankTreeNode.gif"
        TreeNode54.Name = "Node_ICMPHostSweeps"
        TreeNode54.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode54.Text = "ICMP Host Sweeps"
        TreeNode55.ImageKey = "BlankTreeNode.gif"
        TreeNode55.Name = "Node_UDPPortSweep"
        TreeNode55.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode55.Text = "UDP Port Sweeps"
        TreeNode56.ImageKey = "BlankTreeNode.gif"
        TreeNode56.Name = "Node_TCPPortSweeps"
        TreeNode56.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode56.Text = "TCP Port Sweeps"
        TreeNode57.ImageKey = "BlankTreeNode.gif"
        TreeNode57.Name = "Node_TCPUDP"
        TreeNode57.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode57.Text = "TCP/UDP Combo Sweeps"
        TreeNode58.Name = "Node_Reconnaissance"
        TreeNode58.Text = "Reconnaissance"
        TreeNode59.ImageKey = "BlankTreeNode.gif"
        TreeNode59.Name = "Node_ARP"
        TreeNode59.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode59.Text = "ARP"
        TreeNode60.ImageKey = "BlankTreeNode.gif"
        TreeNode60.Name = "Node_GeneralIP"
        TreeNode60.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode60.Text = "General IP"
        TreeNode61.ImageKey = "BlankTreeNode.gif"
        TreeNode61.Name = "Node_TCP"
        TreeNode61.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode61.Text = "TCP"
        TreeNode62.ImageKey = "BlankTreeNode.gif"
        TreeNode62.Name = "Node_UDP"
        TreeNode62.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode62.Text = "UDP"
        TreeNode63.ImageKey = "BlankTreeNode.gif"
        TreeNode63.Name = "Node_IPFragment"
        TreeNode63.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode63.Text = "IP Fragment"
        TreeNode64.ImageKey = "BlankTreeNode.gif"
        TreeNode64.Name = "Node_ICMP"
        TreeNode64.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode64.Text = "ICMP"
        TreeNode65.ImageKey = "BlankTreeNode.gif"
        TreeNode65.Name = "Node_IPV6"
        TreeNode65.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode65.Text = "IP V6"
        TreeNode66.Name = "Node_IP"
        TreeNode66.Text = "IP"
        TreeNode67.ImageKey = "BlankTreeNode.gif"
        TreeNode67.Name = "Node_GeneralProtocol"
        TreeNode67.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode67.Text = "General Protocol"
        TreeNode68.ForeColor = System.Drawing.Color.Black
        TreeNode68.Name = "Node4"
        TreeNode68.Text = "L2/L3/L4 Protocol"
        TreeNode69.ImageKey = "BlankTreeNode.gif"
        TreeNode69.Name = "Node_Yahoo"
        TreeNode69.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode69.Text = "Yahoo"
        TreeNode70.ImageKey = "BlankTreeNode.gif"
        TreeNode70.Name = "Node_AOL"
        TreeNode70.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode70.Text = "AOL"
        TreeNode71.ImageKey = "BlankTreeNode.gif"
        TreeNode71.Name = "Node_MSN"
        TreeNode71.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode71.Text = "MSN"
        TreeNode72.ImageKey = "BlankTreeNode.gif"
        TreeNode72.Name = "Node_Sametime"
        TreeNode72.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode72.Text = "Sametime"
        TreeNode73.ImageKey = "BlankTreeNode.gif"
        TreeNode73.Name = "Node_Jabber"
        TreeNode73.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode73.Text = "Jabber"
        TreeNode74.Name = "Node_InstantMessaging"
        TreeNode74.Text = "Instant Messaging"
        TreeNode75.ImageKey = "BlankTreeNode.gif"
        TreeNode75.Name = "Node_AllAdwareSpyware"
        TreeNode75.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode75.Text = "All-Adware/Spyware"
        TreeNode76.Name = "Node_AdwareSpyware"
        TreeNode76.Text = "Adware/Spyware"
        TreeNode77.ImageKey = "BlankTreeNode.gif"
        TreeNode77.Name = "Node_AllVirusWormsTrojans"
        TreeNode77.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode77.Text = "All-Virus/Worms/Trojans"
        TreeNode78.Name = "Node_VirusesWormsTrojans"
        TreeNode78.Text = "Viruses/Worms/Trojans"
        TreeNode79.ImageKey = "BlankTreeNode.gif"
        TreeNode79.Name = "Node_AllDDoS"
        TreeNode79.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode79.Text = "All-DDoS"
        TreeNode80.Name = "Node_DDoS"
        TreeNode80.Text = "DDoS"
        TreeNode81.ImageKey = "BlankTreeNode.gif"
        TreeNode81.Name = "Node_DNS"
        TreeNode81.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode81.Text = "DNS"
        TreeNode82.ImageKey = "BlankTreeNode.gif"
        TreeNode82.Name = "Node_Finger"
        TreeNode82.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode82.Text = "Finger"
        TreeNode83.ImageKey = "BlankTreeNode.gif"
        TreeNode83.Name = "Node_DHCP"
        TreeNode83.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode83.Text = "DHCP"
        TreeNode84.ImageKey = "BlankTreeNode.gif"
        TreeNode84.Name = "Node_BGP"
        TreeNode84.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode84.Text = "BGP"
        TreeNode85.Name = "Node_NetworkServices"
        TreeNode85.Text = "Network Services"
        TreeNode86.ImageKey = "BlankTreeNode.gif"
        TreeNode86.Name = "Node_InternetInfo"
        TreeNode86.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode86.Text = "Internet Information"
        TreeNode87.ImageKey = "BlankTreeNode.gif"
        TreeNode87.Name = "Node_Apache"
        TreeNode87.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode87.Text = "Apache"
        TreeNode88.Name = "Node_WebServer"
        TreeNode88.Text = "Web Server"
        TreeNode89.ImageKey = "BlankTreeNode.gif"
        TreeNode89.Name = "Node_Bittorrent"
        TreeNode89.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode89.Text = "Bittorrent"
        TreeNode90.ImageKey = "BlankTreeNode.gif"
        TreeNode90.Name = "Node_eDonkey"
        TreeNode90.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode90.Text = "eDonkey"
        TreeNode91.ImageKey = "BlankTreeNode.gif"
        TreeNode91.Name = "Node_Kazaa"
        TreeNode91.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode91.Text = "Kazaa"
        TreeNode92.Name = "Node_P2P"
        TreeNode92.Text = "P2P"
        TreeNode93.ImageKey = "BlankTreeNode.gif"
        TreeNode93.Name = "Node_IMAP"
        TreeNode93.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode93.Text = "IMAP"
        TreeNode94.ImageKey = "BlankTreeNode.gif"
        TreeNode94.Name = "Node_POP"
        TreeNode94.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode94.Text = "POP"
        TreeNode95.ImageKey = "BlankTreeNode.gif"
        TreeNode95.Name = "Node_SMTP"
        TreeNode95.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode95.Text = "SMTP"
        TreeNode96.Name = "Node_Email"
        TreeNode96.Text = "Email"
        TreeNode97.ImageKey = "BlankTreeNode.gif"
        TreeNode97.Name = "Node_Basic"
        TreeNode97.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode97.Text = "Basic"
        TreeNode98.ImageKey = "BlankTreeNode.gif"
        TreeNode98.Name = "Node_Advanced"
        TreeNode98.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode98.Text = "Advanced"
        TreeNode99.Name = "Node_IOSIPS"
        TreeNode99.Text = "IOS IPS"
        TreeNode100.ImageKey = "BlankTreeNode.gif"
        TreeNode100.Name = "Node_PastReleases"
        TreeNode100.SelectedImageKey = "BlankTreeNode.gif"
        TreeNode100.Text = "Past Releases"
        TreeNode101.ForeColor = System.Drawing.Color.Black
        TreeNode101.Name = "Node_Releases"
        TreeNode101.Text = "Releases"
        TreeNode102.Name = "Node0"
        TreeNode102.Text = "All Categories"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode102})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(200, 459)
        Me.TreeView1.TabIndex = 5
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "FolderTreeImage.gif")
        Me.ImageList1.Images.SetKeyName(1, "BlankTreeNode.gif")
        '
        'intprev_edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Name = "intprev_edit"
        Me.Size = New System.Drawing.Size(757, 547)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class

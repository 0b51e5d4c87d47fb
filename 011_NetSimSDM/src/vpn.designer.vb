<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vpn
    Inherits BaseTask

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
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Site-to-Site VPN")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Easy VPN Remote")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Easy VPN Server")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dynamic Mulitpoint VPN")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("SSL VPN")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IPSec Policies (Crypto Map Sets)")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Dynamic Crypto Map Sets")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IPSec Profiles")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Transform Sets")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IPSec Rules(ACLs)")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IPSec", New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode7, TreeNode8, TreeNode9, TreeNode10})
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IKE Policies")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Pre-shared Keys")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IKE Profiles")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IKE", New System.Windows.Forms.TreeNode() {TreeNode12, TreeNode13, TreeNode14})
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Group Policies")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Browser Proxy settings")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Easy VPN Server", New System.Windows.Forms.TreeNode() {TreeNode16, TreeNode17})
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Public Key Infrastructure")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("VPN Keys Encryption")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("VPN Components", New System.Windows.Forms.TreeNode() {TreeNode11, TreeNode15, TreeNode18, TreeNode19, TreeNode20})
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("VPN", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5, TreeNode21})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(vpn))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabPanel = New System.Windows.Forms.Panel
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(212, Byte), Integer), CType(CType(208, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TabPanel)
        Me.Panel1.Controls.Add(Me.TreeView1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 20)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(781, 596)
        Me.Panel1.TabIndex = 2
        '
        'TabPanel
        '
        Me.TabPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabPanel.Location = New System.Drawing.Point(197, 9)
        Me.TabPanel.Name = "TabPanel"
        Me.TabPanel.Size = New System.Drawing.Size(578, 581)
        Me.TabPanel.TabIndex = 1
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(4, 5)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.ImageKey = "vpn-locked.gif"
        TreeNode1.Name = "Node1"
        TreeNode1.SelectedImageKey = "vpn-locked.gif"
        TreeNode1.Text = "Site-to-Site VPN"
        TreeNode2.ForeColor = System.Drawing.Color.Silver
        TreeNode2.ImageKey = "vpn-locked.gif"
        TreeNode2.Name = "Node2"
        TreeNode2.SelectedImageKey = "vpn-locked.gif"
        TreeNode2.Text = "Easy VPN Remote"
        TreeNode3.ImageKey = "vpn-locked.gif"
        TreeNode3.Name = "Node3"
        TreeNode3.SelectedImageKey = "vpn-locked.gif"
        TreeNode3.Text = "Easy VPN Server"
        TreeNode4.ForeColor = System.Drawing.Color.Silver
        TreeNode4.ImageKey = "vpn-locked.gif"
        TreeNode4.Name = "Node5"
        TreeNode4.SelectedImageKey = "vpn-locked.gif"
        TreeNode4.Text = "Dynamic Mulitpoint VPN"
        TreeNode5.ForeColor = System.Drawing.Color.Silver
        TreeNode5.Name = "Node_SSLVPN"
        TreeNode5.SelectedImageKey = "folder-locked.gif"
        TreeNode5.Text = "SSL VPN"
        TreeNode6.ImageKey = "vpn-ip.gif"
        TreeNode6.Name = "Node_IPSecPolicies"
        TreeNode6.SelectedImageKey = "vpn-ip.gif"
        TreeNode6.Text = "IPSec Policies (Crypto Map Sets)"
        TreeNode7.ForeColor = System.Drawing.Color.Silver
        TreeNode7.ImageKey = "vpn-ip.gif"
        TreeNode7.Name = "Node_DynamicMaps"
        TreeNode7.SelectedImageKey = "vpn-ip.gif"
        TreeNode7.Text = "Dynamic Crypto Map Sets"
        TreeNode8.ForeColor = System.Drawing.Color.Silver
        TreeNode8.ImageKey = "vpn-ip.gif"
        TreeNode8.Name = "Node_IPSecProfiles"
        TreeNode8.SelectedImageKey = "vpn-ip.gif"
        TreeNode8.Text = "IPSec Profiles"
        TreeNode9.ImageKey = "transformsets.gif"
        TreeNode9.Name = "Node_TransformSets"
        TreeNode9.SelectedImageKey = "transformsets.gif"
        TreeNode9.Text = "Transform Sets"
        TreeNode10.ImageKey = "ipsec-rules.gif"
        TreeNode10.Name = "Node_IPSecRules"
        TreeNode10.SelectedImageKey = "ipsec-rules.gif"
        TreeNode10.Text = "IPSec Rules(ACLs)"
        TreeNode11.ImageKey = "folder-locked.gif"
        TreeNode11.Name = "Node_IPSec"
        TreeNode11.SelectedImageKey = "folder-locked.gif"
        TreeNode11.Text = "IPSec"
        TreeNode12.ImageKey = "vpn-key.gif"
        TreeNode12.Name = "Node_IKEPolicies"
        TreeNode12.SelectedImageKey = "vpn-key.gif"
        TreeNode12.Text = "IKE Policies"
        TreeNode13.ImageKey = "pre-shared-keys.gif"
        TreeNode13.Name = "Node_PreSharedKeys"
        TreeNode13.SelectedImageKey = "pre-shared-keys.gif"
        TreeNode13.Text = "Pre-shared Keys"
        TreeNode14.ForeColor = System.Drawing.Color.Silver
        TreeNode14.ImageKey = "vpn-key.gif"
        TreeNode14.Name = "Node_IKEProfiles"
        TreeNode14.SelectedImageKey = "vpn-key.gif"
        TreeNode14.Text = "IKE Profiles"
        TreeNode15.ImageKey = "folder-locked.gif"
        TreeNode15.Name = "Node_IKE"
        TreeNode15.SelectedImageKey = "folder-locked.gif"
        TreeNode15.Text = "IKE"
        TreeNode16.ForeColor = System.Drawing.Color.Silver
        TreeNode16.ImageKey = "vpn-ip.gif"
        TreeNode16.Name = "Node_GroupPolicies"
        TreeNode16.SelectedImageKey = "vpn-ip.gif"
        TreeNode16.Text = "Group Policies"
        TreeNode17.ForeColor = System.Drawing.Color.Silver
        TreeNode17.ImageKey = "vpn-ip.gif"
        TreeNode17.Name = "Node_BrowserSettings"
        TreeNode17.SelectedImageKey = "vpn-ip.gif"
        TreeNode17.Text = "Browser Proxy settings"
        TreeNode18.ImageKey = "folder-locked.gif"
        TreeNode18.Name = "Node_EasyVPNServer"
        TreeNode18.SelectedImageKey = "folder-locked.gif"
        TreeNode18.Text = "Easy VPN Server"
        TreeNode19.ForeColor = System.Drawing.Color.Silver
        TreeNode19.ImageKey = "folder-locked.gif"
        TreeNode19.Name = "Node_PublicKey"
        TreeNode19.SelectedImageKey = "folder-locked.gif"
        TreeNode19.Text = "Public Key Infrastructure"
        TreeNode20.ForeColor = System.Drawing.Color.Silver
        TreeNode20.ImageKey = "pre-shared-keys.gif"
        TreeNode20.Name = "Node_VPNKeys"
        TreeNode20.SelectedImageKey = "pre-shared-keys.gif"
        TreeNode20.Text = "VPN Keys Encryption"
        TreeNode21.Name = "Node_VPNComponents"
        TreeNode21.SelectedImageKey = "folder-locked.gif"
        TreeNode21.Text = "VPN Components"
        TreeNode22.ImageKey = "folder-locked.gif"
        TreeNode22.Name = "VPN_Node"
        TreeNode22.SelectedImageKey = "folder-locked.gif"
        TreeNode22.Text = "VPN"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode22})
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.Size = New System.Drawing.Size(187, 588)
        Me.TreeView1.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "folder-locked.gif")
        Me.ImageList1.Images.SetKeyName(1, "ipsec-rules.gif")
        Me.ImageList1.Images.SetKeyName(2, "packages.gif")
        Me.ImageList1.Images.SetKeyName(3, "pre-shared-keys.gif")
        Me.ImageList1.Images.SetKeyName(4, "sslgateway.gif")
        Me.ImageList1.Images.SetKeyName(5, "transformsets.gif")
        Me.ImageList1.Images.SetKeyName(6, "vpn-ip.gif")
        Me.ImageList1.Images.SetKeyName(7, "vpn-key.gif")
        Me.ImageList1.Images.SetKeyName(8, "vpn-locked.gif")
        '
        'vpn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel1)
        Me.Name = "vpn"
        Me.Controls.SetChildIndex(Me.Panel1, 0)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
        Me.TreeView1.Nodes("VPN_Node").Expand()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents TabPanel As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class

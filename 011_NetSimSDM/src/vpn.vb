''' <summary>
''' Hosts the VPN section. On load it registers eight VPN pages with MySearchTree under the "vpn"
''' group with display titles, sets the section picture and label, collects the same pages into
''' MyUserControls, adds them to TabPanel and shows the home page. After that, selecting a node in
''' TreeView1 picks the page whose title matches the node text and passes it, with the full list, to
''' LoadControl, so currentvpnUC holds the page last chosen. RefreshAll forwards a refresh to the
''' Easy VPN Server and site-to-site pages.
''' </summary>
Public Class vpn

    ''' <summary>
    ''' Each page is created once along with the form and then reused. The tree handler only changes
    ''' which instance is current.
    ''' </summary>
    Public vpnhomeUC As New vpn_home
    Public vpns2sUC As New vpn_site2site_home
    Public vpnezserverUC As New vpn_easyvpnserver_home
    Public vpntransformsets As New vpn_transformset
    Public vpnikepolicies As New vpn_ikepolicy
    Public vpnikekeys As New vpn_ikekeys
    Public vpnipsecrules As New vpn_ipsecrules
    Public vpnipsecpolicies As New vpn_ipsecpolicies

    Dim currentvpnUC As UserControl
    Dim MyUserControls As New List(Of UserControl)

    Private Sub intandcon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        With Me.TabPanel

            'MySearchTree adds
            MySearchTree.addNode(vpnhomeUC, "vpnhomeUC", "vpn", "Design Guide")
            MySearchTree.addNode(vpns2sUC, "vpns2sUC", "vpn", "Site-to-Site VPN")
            MySearchTree.addNode(vpnezserverUC, "vpnezserverUC", "vpn", "Easy VPN Server")
            MySearchTree.addNode(vpntransformsets, "vpntransformsets", "vpn", "Transform Set")
            MySearchTree.addNode(vpnikepolicies, "vpnikepolicies", "vpn", "IKE Policies")
            MySearchTree.addNode(vpnikekeys, "vpnikekeys", "vpn", "Pre-shared Keys")
            MySearchTree.addNode(vpnipsecrules, "vpnipsecrules", "vpn", "IPSec Rules")
            MySearchTree.addNode(vpnipsecpolicies, "vpnipsecpolicies", "vpn", "IPSec Policies")

            Me.TaskPicture.Image = My.Resources.vpnsm
            Me.TaskLabel.Text = "VPN"

            ' The list follows the same order as the registrations above. It must be filled before
            ' AddNewControls and LoadControl run, because both of them take it.
            MyUserControls.Add(vpnhomeUC)
            MyUserControls.Add(vpns2sUC)
            MyUserControls.Add(vpnezserverUC)
            MyUserControls.Add(vpntransformsets)
            MyUserControls.Add(vpnikepolicies)
            MyUserControls.Add(vpnikekeys)
            MyUserControls.Add(vpnipsecrules)
            MyUserControls.Add(vpnipsecpolicies)

            AddNewControls(MyUserControls, Me.TabPanel, 197, 9)

            ' The home page is the one shown first.
            currentvpnUC = vpnhomeUC
            LoadControl(currentvpnUC, MyUserControls)
        End With

    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect

        ' Matching uses the exact node text. A node whose text fits none of these cases leaves
        ' currentvpnUC on the previous page, and that page is then loaded again.
        If e.Node.Text = "Site-to-Site VPN" Then
            currentvpnUC = vpns2sUC
        ElseIf e.Node.Text = "Easy VPN Server" Then
            currentvpnUC = vpnezserverUC
        ElseIf e.Node.Text = "VPN" Then
            currentvpnUC = vpnhomeUC
        ElseIf e.Node.Text = "Transform Sets" Then
            currentvpnUC = vpntransformsets
        ElseIf e.Node.Text = "IKE Policies" Then
            currentvpnUC = vpnikepolicies
        ElseIf e.Node.Text = "Pre-shared Keys" Then
            currentvpnUC = vpnikekeys
        ElseIf e.Node.Text = "IPSec Rules(ACLs)" Then
            currentvpnUC = vpnipsecrules
        ElseIf e.Node.Text = "IPSec Policies (Crypto Map Sets)" Then
            currentvpnUC = vpnipsecpolicies
        End If

        LoadControl(currentvpnUC, MyUserControls)

    End Sub

    Public Sub RefreshAll()

        ' Only these two pages are refreshed. The other pages keep whatever they already show.
        vpnezserverUC.RefreshAll()
        vpns2sUC.RefreshAll()

    End Sub

End Class

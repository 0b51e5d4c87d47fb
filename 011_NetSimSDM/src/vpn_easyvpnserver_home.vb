''' <summary>
''' The Easy VPN Server page: Create and Edit buttons over the two pages they show, like
''' vpn_site2site_home.
''' </summary>
Public Class vpn_easyvpnserver_home
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Both sub-pages are created with this page and share Panel6. The buttons decide which one
    ''' shows.
    ''' </summary>
    Public createezvpnUC As New vpn_easyvpnserver_create
    Public editezvpnUC As New vpn_easyvpnserver_edit
    Friend WithEvents createezvpnBTN As New Button
    Friend WithEvents editezvpnBTN As New Button
    Friend Panel6 As New Panel

    Public Sub New()
        Name = "vpn_easyvpnserver_home"
        BackColor = Color.FromArgb(212, 208, 200)
        Size = New Size(580, 583)
        ' The buttons are flat and have no border, so their background images give the pressed or
        ' normal look.
        For Each button As Button In New Button() {createezvpnBTN, editezvpnBTN}
            button.FlatStyle = FlatStyle.Flat
            button.FlatAppearance.BorderSize = 0
            Controls.Add(button)
        Next
        createezvpnBTN.SetBounds(3, 3, 144, 23)
        ' The Create button starts in its "down" image, matching createezvpnUC, which is brought
        ' to the front on Load.
        createezvpnBTN.BackgroundImage = My.Resources.vpn_createezserver_down
        createezvpnBTN.Text = "Create Easy VPN Server"
        editezvpnBTN.SetBounds(147, 3, 144, 23)
        editezvpnBTN.BackgroundImage = My.Resources.vpn_editezserver_norm
        editezvpnBTN.Text = "Edit Easy VPN Server"
        Panel6.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Panel6.SetBounds(3, 26, 570, 553)
        Controls.Add(Panel6)
    End Sub

    Private Sub vpn_easyvpnserver_home_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Registers both sub-pages in MySearchTree under the parent key "vpnezserverUC".
        MySearchTree.addNode(createezvpnUC, "createezvpnUC", "vpnezserverUC", "Create Easy VPN Server")
        MySearchTree.addNode(editezvpnUC, "editezvpnUC", "vpnezserverUC", "Edit Easy VPN Server")

        ' Both pages are stacked at (0, 0) in Panel6. BringToFront makes the create page the
        ' visible one.
        AddNewControl(createezvpnUC, Panel6, 0, 0)
        AddNewControl(editezvpnUC, Panel6, 0, 0)
        createezvpnUC.BringToFront()
    End Sub

    Private Sub ezvpn_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles createezvpnBTN.Click, editezvpnBTN.Click
        ' Hides both pages, swaps the down and norm images, then calls LoadControl for the page
        ' that matches the button. Any sender other than createezvpnBTN takes the edit branch.
        createezvpnUC.Visible = False
        editezvpnUC.Visible = False
        If sender Is createezvpnBTN Then
            createezvpnBTN.BackgroundImage = My.Resources.vpn_createezserver_down
            editezvpnBTN.BackgroundImage = My.Resources.vpn_editezserver_norm
            LoadControl(createezvpnUC)
        Else
            createezvpnBTN.BackgroundImage = My.Resources.vpn_createezserver_norm
            editezvpnBTN.BackgroundImage = My.Resources.vpn_editezserver_down
            LoadControl(editezvpnUC)
        End If
    End Sub

    ''' <summary>
    ''' Passes the refresh to both sub-pages, including the hidden one.
    ''' </summary>
    Public Sub RefreshAll()
        createezvpnUC.RefreshAll()
        editezvpnUC.RefreshAll()
    End Sub

End Class

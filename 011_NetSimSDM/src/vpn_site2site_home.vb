''' <summary>
''' Keeps the create and edit site-to-site VPN user controls in Panel6 and switches between them. On
''' load it registers both with MySearchTree, adds both to the panel and puts the create control in
''' front. A click on either button hides both controls, picks one, swaps the button images to show
''' which is pressed, and hands the choice to LoadControl. RefreshAll is passed on only to the edit
''' control.
''' </summary>
Public Class vpn_site2site_home
    Public creates2svpnUC As New vpn_site2site_create
    Public edits2svpnUC As New vpn_site2site_edit
    Private currents2svpnUC As UserControl
    Private Sub vpnconfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'THIS IS THE PANEL6
        Dim LoadInPanelX As Panel = Me.Panel6

        MySearchTree.addNode(creates2svpnUC, "creates2svpnUC", "vpns2sUC", "Create Site to Site VPN")
        MySearchTree.addNode(edits2svpnUC, "edits2svpnUC", "vpns2sUC", "Edit site to Site VPN")

        AddNewControl(creates2svpnUC, LoadInPanelX, 0, 0)
        AddNewControl(edits2svpnUC, LoadInPanelX, 0, 0)
        creates2svpnUC.BringToFront()
    End Sub

    Public Sub vpns2s_MouseClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles creates2svpnBTN.Click, edits2svpnBTN.Click
        'Activates or loads a control to a given Panel depending on the clicked button

        creates2svpnUC.Visible = False
        ' Both are hidden before the choice so that the control from an earlier click does not
        ' stay visible.
        edits2svpnUC.Visible = False

        Dim myButton As Button = CType(sender, Button)
        If myButton.Equals(creates2svpnBTN) Then
            currents2svpnUC = creates2svpnUC
            creates2svpnBTN.BackgroundImage = My.Resources.vpn_creates2s_down
            edits2svpnBTN.BackgroundImage = My.Resources.vpn_edits2s_norm

        Else
            ' Any sender other than the create button falls here, so the edit control is chosen.
            currents2svpnUC = edits2svpnUC
            creates2svpnBTN.BackgroundImage = My.Resources.vpn_creates2s_norm
            edits2svpnBTN.BackgroundImage = My.Resources.vpn_edits2s_down
        End If

        LoadControl(currents2svpnUC)

    End Sub
    Sub RefreshAll()
        edits2svpnUC.RefreshAll()
    End Sub


End Class

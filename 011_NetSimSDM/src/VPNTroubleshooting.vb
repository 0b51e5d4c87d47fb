Imports SDMClasses

''' <summary>
''' Tests a site-to-site VPN against the router's configuration, like GenerateMirror shows its
''' mirror: each activity, its result, and what to do when it fails.
''' </summary>
Public Class VPNTroubleshooting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three columns: the activity, Successful or Failed, and the recommended action, which is
    ''' filled only for failures.
    ''' </summary>
    Friend ListView_Results As New ListView
    ''' <summary>
    ''' Closes the window; Ok_Button_Click handles its click.
    ''' </summary>
    Friend WithEvents Ok_Button As New Button

    Public Sub New()
        Text = "VPN Troubleshooting"
        Icon = My.Resources.netsim
        ClientSize = New Size(640, 300)
        ListView_Results.View = View.Details
        ListView_Results.FullRowSelect = True
        ' Fixed bounds leave room for the Close button below the list.
        ListView_Results.SetBounds(8, 8, 624, 250)
        ListView_Results.Columns.Add("Activity", 230)
        ListView_Results.Columns.Add("Status", 70)
        ListView_Results.Columns.Add("Recommended Action", 320)
        Ok_Button.Text = "Close"
        Ok_Button.SetBounds(557, 267, 75, 23)
        Controls.AddRange(New Control() {ListView_Results, Ok_Button})
    End Sub

    ''' <summary>
    ''' Runs all six checks every time, whatever an earlier one returned, and adds one row per check
    ''' in this order.
    ''' </summary>
    Public Sub LoadForm(ByVal theVPN As CryptoStaticMap)
        Text = "VPN Troubleshooting - " & theVPN.Name
        ListView_Results.Items.Clear()
        Dim anInterface As InterfaceZ = SDMRouter.GetInterface(theVPN.TheInterface)
        ' AndAlso stops at a missing interface, so its status is never read; otherwise both line
        ' and protocol status must be "up", in any letter case.
        AddResult("Interface " & theVPN.TheInterface & " is up", anInterface IsNot Nothing AndAlso LCase(anInterface.LineStatus) = "up" AndAlso LCase(anInterface.ProtocolStatus) = "up", _
            "Bring the interface up in Interfaces and Connections.")
        AddResult("Peer " & theVPN.Peer & " has a valid address", SDMClasses.IPAddress.IsIPValid(theVPN.Peer), "Set the peer's IP address in the VPN.")
        ' Passes if the router has any IKE policy at all, or if the VPN names its own.
        AddResult("An IKE policy is configured", SDMRouter.Crypto.IKEPolicies.Count > 0 OrElse theVPN.IKEPolicy IsNot Nothing, "Add an IKE policy under VPN Components > IKE Policies.")
        ' The key is looked up by the peer's address among the router's keys; no match fails the
        ' check.
        AddResult("Pre-shared key for the peer", IKEKey.GetKeyByAddress(theVPN.Peer, SDMRouter.Crypto.IKEKeys) IsNot Nothing, _
            "Add a key for " & theVPN.Peer & " under VPN Components > Pre-shared Keys.")
        ' Passes with either a transform set object or non-empty transform set text.
        AddResult("Transform set", theVPN.TransformSet IsNot Nothing OrElse Not String.IsNullOrEmpty(theVPN.TransformSetText), "Add a transform set to the VPN.")
        AddResult("IPSec rule for the protected traffic", theVPN.MatchAddress IsNot Nothing, "Add an IPSec rule (ACL) for the traffic to protect.")
        Me.ShowDialog()
    End Sub

    ''' <summary>
    ''' A passing row leaves the action column empty, while a failing row shows "Failed" with the
    ''' action.
    ''' </summary>
    Private Sub AddResult(ByVal activity As String, ByVal passed As Boolean, ByVal action As String)
        Dim row As ListViewItem = ListView_Results.Items.Add(activity)
        row.SubItems.Add(If(passed, "Successful", "Failed"))
        row.SubItems.Add(If(passed, "", action))
    End Sub

    Private Sub Ok_Button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Ok_Button.Click
        Me.Close()
    End Sub

End Class

Imports SDMClasses

''' <summary>
''' Shows one interface of the router: its address, status and the access rules and inspection
''' rules applied to it in each direction.
''' </summary>
Public Class Interface_Details
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Two columns, the item name and its value; LoadInterfaceDetails fills one row per item.
    ''' </summary>
    Friend ListView_Details As New ListView

    Public Sub New()
        Text = "Interface Details"
        Icon = My.Resources.netsim
        ClientSize = New Size(420, 230)
        ListView_Details.View = View.Details
        ListView_Details.Dock = DockStyle.Fill
        ListView_Details.Columns.Add("Item", 170)
        ListView_Details.Columns.Add("Value", 230)
        Controls.Add(ListView_Details)
    End Sub

    Public Sub LoadInterfaceDetails(ByVal interfaceName As String)
        ' The interface is looked up by name on the shared SDMRouter at the moment the form loads,
        ' so it shows the router as last received.
        Dim theInterface As InterfaceZ = SDMRouter.GetInterface(interfaceName)
        Text = "Interface Details - " & interfaceName
        ' Cleared so that loading another interface does not add to the previous rows.
        ListView_Details.Items.Clear()
        ListView_Details.Items.Add("IP Address").SubItems.Add(theInterface.IPAddress.IP & " / " & theInterface.IPAddress.SubnetMask)
        ' Line status comes first and protocol status second, joined by " / ".
        ListView_Details.Items.Add("Status").SubItems.Add(theInterface.LineStatus & " / " & theInterface.ProtocolStatus)
        ' Each rule row shows only the name of the rule applied in that direction.
        ListView_Details.Items.Add("Access Rule Inbound").SubItems.Add(theInterface.AccessRuleIn.Name)
        ListView_Details.Items.Add("Access Rule Outbound").SubItems.Add(theInterface.AccessRuleOut.Name)
        ListView_Details.Items.Add("Inspection Rule Inbound").SubItems.Add(theInterface.AppSecPolicyIn.Name)
        ListView_Details.Items.Add("Inspection Rule Outbound").SubItems.Add(theInterface.AppSecPolicyOut.Name)
        ' Modal, so the caller waits until the window is closed.
        Me.ShowDialog()
    End Sub

End Class

Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports NUnit.Framework
Imports NetSimSDM
Imports SDMClasses

''' <summary>
''' The VPN task's jobs through its own pages, with the SimulatorHost stand-in on a free loopback
''' port and the commands delivered without the preview. Each modal dialog is answered by the
''' next queued action, which a timer posts to the dialog once it shows.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class VpnTests
    ''' <summary>
    ''' Temporary folder holding this fixture's router.txt; teardown deletes it.
    ''' </summary>
    Private _dir As String
    ''' <summary>
    ''' A plain form hosts the vpn page, because this fixture creates no Main.
    ''' </summary>
    Private _host As New Form
    Private _page As vpn
    ''' <summary>
    ''' FIFO of pairs (form type name, action). Only the head is ever matched, so actions must be
    ''' queued in the order their forms open, including forms opened inside an earlier action.
    ''' </summary>
    Private _actions As New Queue(Of KeyValuePair(Of String, Action(Of Form)))
    ''' <summary>
    ''' A UI-thread timer, so it keeps ticking inside modal dialog loops.
    ''' </summary>
    Private WithEvents _ticker As New System.Windows.Forms.Timer With {.Interval = 100}

    <OneTimeSetUp>
    Public Sub StartHostAndVpnPage()
        _dir = StartSimulator(New String() {"hostname R1", "interface FastEthernet0/0 192.168.1.1 255.255.255.0 up up", _
            "interface Serial0/0 10.0.0.1 255.255.255.252 up up"})
        ' Commands go straight to the host with no Delivery dialog; the wizard and cancel tests
        ' turn the preview on and back off around their clicks.
        NetSimSDM.My.Settings.Preferences_Preview = False
        Main.DataGateway = New IPCGateway
        ' Fills SDMRouter from this fixture's router file; the tests then read and change that
        ' model directly.
        Main.DataGateway.LoadRouter()
        _page = New vpn
        _host.ClientSize = New Drawing.Size(781, 616)
        _host.Controls.Add(_page)
        MySearchTree.addNode(_page, "vpn", "root", "VPN")
        _host.Show()
        _ticker.Start()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseAll()
        _ticker.Stop()
        _host.Close()
        ' Restores the preview setting the other fixture's tests rely on.
        NetSimSDM.My.Settings.Preferences_Preview = True
        Main.DataGateway = New IPCGateway
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>Queues an action for the next shown form whose type has this name.</summary>
    Private Sub OnForm(ByVal typeName As String, ByVal action As Action(Of Form))
        _actions.Enqueue(New KeyValuePair(Of String, Action(Of Form))(typeName, action))
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _ticker.Tick
        ' Nothing queued, so the tick does nothing.
        If _actions.Count = 0 Then Return
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Only the head of the queue is compared, by the type's simple name, against visible
            ' forms.
            If f.Visible AndAlso f.GetType().Name = _actions.Peek().Key Then
                ' Dequeued before posting, so later ticks move on to the next action instead of
                ' posting this one again.
                Dim action As Action(Of Form) = _actions.Dequeue().Value
                ' Posted through the form's BeginInvoke, so the action runs in the dialog's modal
                ' loop after the Tick has returned; with no matching form the action simply waits
                ' for a later tick.
                f.BeginInvoke(New MethodInvoker(Sub() action(f)))
                Return
            End If
        Next
    End Sub

    Private Sub AcceptStatus()
        OnForm("DeliveryStatus", Sub(f)
                                     Dim ok As Button = CType(f, DeliveryStatus).Button1
                                     ' Spins the message loop until the status dialog enables OK,
                                     ' which it does once the delivery has finished.
                                     While Not ok.Enabled
                                         Application.DoEvents()
                                     End While
                                     ok.PerformClick()
                                 End Sub)
    End Sub

    ''' <summary>Opens a page the way a user does, by its node in the VPN tree.</summary>
    Private Sub SelectNode(ByVal text As String, Optional ByVal nodes As TreeNodeCollection = Nothing)
        ' With no collection given, the search starts at the top-level nodes and recurses
        ' depth-first; selecting the node opens its page.
        For Each node As TreeNode In If(nodes, _page.TreeView1.Nodes)
            If node.Text = text Then _page.TreeView1.SelectedNode = node : Return
            SelectNode(text, node.Nodes)
        Next
    End Sub

    Private Function Sent() As String
        ' The commands are joined with LF, so the asserts can match multi-line blocks made of
        ' consecutive commands.
        Return String.Join(vbLf, Main.DataGateway.SentCommands)
    End Function

    ''' <summary>
    ''' The wizard runs with the preview, so it closes only once the delivery has returned. The
    ''' component pages, shown once before it, show the new VPN when shown again; it is then
    ''' deleted from Serial0/0 itself.
    ''' </summary>
    <Test>
    Public Sub TheWizardCreatesASiteToSiteVpnThatThePagesShowAndEditDeletes()
        ' Each component page is shown once here, before the wizard runs, so the checks below test
        ' that the pages pick up the new VPN when shown again.
        Dim components() As String = {"IPSec Policies (Crypto Map Sets)", "IPSec Rules(ACLs)", "IKE Policies", "Transform Sets", "Pre-shared Keys"}
        For Each node As String In components
            SelectNode(node)
        Next
        ' The wizard runs with the preview on, so a Delivery action is queued for it below.
        NetSimSDM.My.Settings.Preferences_Preview = True
        Dim page As s2svpn_traffic = Nothing
        Dim stayedOnConn As Boolean
        ' The whole wizard runs inside this one action. Each Button_Next replaces CurrentUC, and
        ' the modal dialogs opened from within the action are answered by the actions queued after
        ' it, in the same order.
        OnForm("s2svpn", Sub(f)
                             Dim w As s2svpn = CType(f, s2svpn)
                             w.Button_Next.PerformClick()
                             Dim conn As s2svpn_conn = CType(w.CurrentUC, s2svpn_conn)
                             conn.ComboBox_Interface.SelectedItem = "Serial0/0"
                             conn.TextBox_StaticIP.Text = "10.0.0.2"
                             conn.TextBox_Key.Text = "vpnkey"
                             ' The re-key deliberately differs from the key ("vpnkye"), so Next
                             ' must keep the wizard on this page; the message box it opens is
                             ' closed by the next queued action.
                             conn.TextBox_ReKey.Text = "vpnkye"
                             w.Button_Next.PerformClick()
                             stayedOnConn = w.CurrentUC Is conn
                             conn.TextBox_ReKey.Text = "vpnkey"
                             w.Button_Next.PerformClick()
                             Dim ike As s2svpn_ikeprop = CType(w.CurrentUC, s2svpn_ikeprop)
                             ike.Button_Add.PerformClick()
                             ' Selects the last row, the policy just added by the add_ike action
                             ' with AES_256.
                             ike.DgV_IKEPolicies1.DataGridView.CurrentCell = ike.DgV_IKEPolicies1.DataGridView.Rows(s2svpn.TempIKEs.Count - 1).Cells(0)
                             w.Button_Next.PerformClick()
                             Dim trans As s2svpn_trans = CType(w.CurrentUC, s2svpn_trans)
                             trans.Button_Add.PerformClick()
                             ' Selects the last row, the transform set TSW just added.
                             trans.DgV_TransformSets1.DataGridView.CurrentCell = trans.DgV_TransformSets1.DataGridView.Rows(s2svpn.TempTransformSets.Count - 1).Cells(0)
                             w.Button_Next.PerformClick()
                             page = CType(w.CurrentUC, s2svpn_traffic)
                             page.TextBox_SourceIP.Text = "192.168.1.0"
                             page.TextBox_SourceMask.Text = "255.255.255.0"
                             page.TextBox_DestinationIP.Text = "192.168.2.0"
                             page.TextBox_DestinationCIDR.Text = "24"
                             ' Finish opens Delivery and then DeliveryStatus, which the last two
                             ' queued actions answer.
                             w.Button_Finish.PerformClick()
                         End Sub)
        OnForm("MessageBoxForm", Sub(f) f.Close())
        OnForm("add_ike", Sub(f)
                              CType(f, add_ike).ComboBox_Encryption.SelectedItem = "AES_256"
                              CType(f, add_ike).Ok_Button.PerformClick()
                          End Sub)
        OnForm("add_transformset", Sub(f)
                                       CType(f, add_transformset).TextBox_Name.Text = "TSW"
                                       CType(f, add_transformset).Ok_Button.PerformClick()
                                   End Sub)
        OnForm("Delivery", Sub(f) CType(f, Delivery).Button1.PerformClick())
        AcceptStatus()
        SelectNode("Site-to-Site VPN")
        _page.vpns2sUC.creates2svpnBTN.PerformClick()
        ' Button1 opens the wizard, the first action in the queue; the click returns after the
        ' wizard closes, so the preview can be turned off again and the results asserted.
        _page.vpns2sUC.creates2svpnUC.Button1.PerformClick()
        NetSimSDM.My.Settings.Preferences_Preview = False

        Assert.IsTrue(stayedOnConn, "a mistyped key keeps the wizard on its page")
        Assert.AreEqual("255.255.255.0", page.TextBox_DestinationMask.Text)
        Dim made As CryptoStaticMap = SDMRouter.GetInterface("Serial0/0").CryptoMap
        Assert.AreEqual("AES_256", made.IKEPolicy.Encryption)
        ' AES_256 is sent as "encr aes 256" under the policy's own priority.
        StringAssert.Contains("crypto isakmp policy " & made.IKEPolicy.Priority & vbLf & " encr aes 256", Sent())
        ' Only the name was typed, so the set carries esp-3des esp-sha-hmac.
        StringAssert.Contains("crypto ipsec transform-set TSW esp-3des esp-sha-hmac", Sent())
        StringAssert.Contains("crypto isakmp key vpnkey address 10.0.0.2", Sent())
        StringAssert.Contains("permit ip 192.168.1.0 0.0.0.255 192.168.2.0 0.0.0.255", Sent())
        StringAssert.Contains("crypto map " & made.Name & " " & made.Sequence & " ipsec-isakmp" & vbLf & " description Tunnel to 10.0.0.2" & vbLf & _
            " set peer 10.0.0.2" & vbLf & " set transform-set TSW" & vbLf & " match address " & made.MatchAddress.Name, Sent())
        ' Any old map is removed from the interface before the new one is bound to it.
        StringAssert.Contains("interface Serial0/0" & vbLf & " no crypto map" & vbLf & " crypto map " & made.Name, Sent())
        Assert.IsTrue(SDMRouter.Crypto.CryptoStaticMaps.Exists(Function(m) m.Name = made.Name))

        SelectNode(components(0))
        CollectionAssert.Contains(Cells(_page.vpnipsecpolicies.DataGridView_StaticMaps, "Peers"), "10.0.0.2")
        CollectionAssert.Contains(Cells(_page.vpnipsecpolicies.DataGridView_StaticMaps, "IPSecRule"), made.MatchAddress.Name)
        SelectNode(components(1))
        Dim rules As DataGridView = _page.vpnipsecrules.DataGridView_IPSec
        ' Selecting the rule's row fills the lower grid with its entries; Source is shown as
        ' address/wildcard.
        rules.CurrentCell = rules.Rows(Cells(rules, "Name").IndexOf(made.MatchAddress.Name)).Cells(0)
        CollectionAssert.Contains(Cells(_page.vpnipsecrules.DataGridView_IPSecRules, "Source"), "192.168.1.0/0.0.0.255")
        SelectNode(components(2))
        CollectionAssert.Contains(Cells(_page.vpnikepolicies.DgV_IKEPolicies1.DataGridView, "Encryption"), "AES_256")
        SelectNode(components(3))
        CollectionAssert.Contains(Cells(_page.vpntransformsets.DgV_TransformSets1.DataGridView, "Name"), "TSW")
        SelectNode(components(4))
        CollectionAssert.Contains(Cells(_page.vpnikekeys.DgV_PreSharedKeys1.DataGridView_Keys, "PeerAddress"), "10.0.0.2")

        Dim edit As vpn_site2site_edit = _page.vpns2sUC.edits2svpnUC
        SelectNode("Site-to-Site VPN")
        _page.vpns2sUC.edits2svpnBTN.PerformClick()
        ' Grid rows follow the order of CryptoStaticMaps, so the list index picks the row.
        edit.DataGridView2.CurrentCell = edit.DataGridView2.Rows(SDMRouter.Crypto.CryptoStaticMaps.FindIndex(Function(m) m.Name = made.Name)).Cells(0)
        AcceptStatus()
        edit.Button_Delete.PerformClick()
        ' The delete commands are the last ones sent: the map is unbound on Serial0/0 and its
        ' entry is then removed by name and sequence.
        StringAssert.EndsWith("interface Serial0/0" & vbLf & " no crypto map " & made.Name & vbLf & " exit" & vbLf & "no crypto map " & made.Name & " " & made.Sequence, Sent())
        Assert.IsNull(SDMRouter.GetInterface("Serial0/0").CryptoMap)
    End Sub

    <Test>
    Public Sub ASiteToSiteVpnIsMirroredTestedAndDeleted()
        Dim source As InterfaceZ = SDMRouter.GetInterface("FastEthernet0/0")
        Dim gre As New Tunnel With {.TunnelSource = source}
        gre.TunnelDestination.SetIP("172.16.0.2")
        SDMRouter.Interfaces.Add(New InterfaceZ With {.Name = "Tunnel0", .Type = gre, .LineStatus = "up", .ProtocolStatus = "down"})
        Dim map As New CryptoStaticMap With {.Name = "SDM_CMAP_9", .Sequence = 9, .Peer = "172.16.0.2", .TheInterface = "Tunnel0", _
            .IKEPolicy = New IKEPolicy With {.Priority = 1, .Encryption = "3DES", .Hash = "SHA_1", .Authentication = "PRE_SHARE", .DHGroup = "group2"}, _
            .TransformSet = New TransformSet With {.Name = "TS9"}, .MatchAddress = New AccessList With {.Number = 109}}
        ' Map 8 is inserted at index 0 and map 9 is added last, so they take the first and last
        ' grid rows.
        SDMRouter.Crypto.CryptoStaticMaps.Insert(0, New CryptoStaticMap With {.Name = "SDM_CMAP_8", .Sequence = 8, .TheInterface = "Serial0/0", .MatchAddress = New AccessList With {.Number = 108}})
        SDMRouter.Crypto.CryptoStaticMaps.Add(map)
        SDMRouter.Crypto.IKEKeys.Add(New IKEKey With {.Key = "greKey", .IPAddress = "172.16.0.2"})
        Dim edit As vpn_site2site_edit = _page.vpns2sUC.edits2svpnUC
        SelectNode("Site-to-Site VPN")
        _page.vpns2sUC.edits2svpnBTN.PerformClick()
        ' The last row is map 9.
        edit.DataGridView2.CurrentCell = edit.DataGridView2.Rows(edit.DataGridView2.Rows.Count - 1).Cells(0)

        Dim mirror As String = Nothing
        OnForm("GenerateMirror", Sub(f)
                                     mirror = CType(f, GenerateMirror).TextBox1.Text
                                     f.Close()
                                 End Sub)
        edit.Button_Mirror.PerformClick()
        ' The mirror reverses the traffic: GRE from the peer to the tunnel source's address, and
        ' the key addressed to 192.168.1.1.
        StringAssert.Contains("permit gre host 172.16.0.2 host 192.168.1.1", mirror)
        StringAssert.Contains("crypto isakmp key greKey address 192.168.1.1", mirror)
        StringAssert.Contains(" set transform-set TS9", mirror)
        StringAssert.Contains("interface having IP address 172.16.0.2 that connects", mirror)

        Dim results As New List(Of String)
        OnForm("VPNTroubleshooting", Sub(f)
                                         For Each row As ListViewItem In CType(f, VPNTroubleshooting).ListView_Results.Items
                                             ' Each row is recorded as "status: check".
                                             results.Add(row.SubItems(1).Text & ": " & row.Text)
                                         Next
                                         f.Close()
                                     End Sub)
        edit.Button_Test.PerformClick()
        CollectionAssert.Contains(results, "Failed: Interface Tunnel0 is up")
        CollectionAssert.Contains(results, "Successful: Pre-shared key for the peer")

        ' A delete whose preview is cancelled leaves the policy listed and out of later deletes.
        NetSimSDM.My.Settings.Preferences_Preview = True
        ' Button2 cancels the delivery of the preview.
        OnForm("Delivery", Sub(f) CType(f, Delivery).Button2.PerformClick())
        ' Row 0 is map 8.
        edit.DataGridView2.CurrentCell = edit.DataGridView2.Rows(0).Cells(0)
        edit.Button_Delete.PerformClick()
        NetSimSDM.My.Settings.Preferences_Preview = False
        ' Equal counts show the cancelled delete left the map in both the model and the grid.
        Assert.AreEqual(SDMRouter.Crypto.CryptoStaticMaps.Count, edit.DataGridView2.Rows.Count)

        ' Commands sent before this point are skipped when checking what the next delete sends.
        Dim before As Integer = Main.DataGateway.SentCommands.Count
        edit.DataGridView2.CurrentCell = edit.DataGridView2.Rows(edit.DataGridView2.Rows.Count - 1).Cells(0)
        AcceptStatus()
        edit.Button_Delete.PerformClick()
        ' Deleting map 9 unbinds it from the tunnel's source interface FastEthernet0/0 as well as
        ' from Tunnel0.
        StringAssert.Contains("interface FastEthernet0/0" & vbLf & " no crypto map SDM_CMAP_9" & vbLf & " exit" & vbLf & "interface Tunnel0", Sent())
        StringAssert.Contains("no crypto map SDM_CMAP_9 9", Sent())
        ' Nothing from the cancelled delete of map 8 is sent with this one.
        StringAssert.DoesNotContain("SDM_CMAP_8", String.Join(vbLf, Main.DataGateway.SentCommands.Skip(before)))
        Assert.IsFalse(SDMRouter.Crypto.CryptoStaticMaps.Contains(map))
        Assert.AreEqual(SDMRouter.Crypto.CryptoStaticMaps.Count, edit.DataGridView2.Rows.Count)

        ' A second delete sends its own commands only.
        before = Main.DataGateway.SentCommands.Count
        edit.DataGridView2.CurrentCell = edit.DataGridView2.Rows(SDMRouter.Crypto.CryptoStaticMaps.FindIndex(Function(m) m.Name = "SDM_CMAP_8")).Cells(0)
        AcceptStatus()
        edit.Button_Delete.PerformClick()
        ' Exactly these four commands, in this order, and nothing left over from the earlier
        ' deletes.
        Assert.AreEqual(String.Join(vbLf, "interface Serial0/0", " no crypto map SDM_CMAP_8", " exit", "no crypto map SDM_CMAP_8 8"), _
                        String.Join(vbLf, Main.DataGateway.SentCommands.Skip(before)))
    End Sub

    <Test>
    Public Sub IkePoliciesTransformSetsAndKeysAreAddedAndEditedFromTheirPages()
        OnForm("add_ike", Sub(f)
                              ' Only the priority is set; the defaults give "encr 3des" and "hash
                              ' sha", as asserted below.
                              CType(f, add_ike).NumericUpDown_Priority.Value = 7
                              CType(f, add_ike).Ok_Button.PerformClick()
                          End Sub)
        AcceptStatus()
        SelectNode("IKE Policies")
        _page.vpnikepolicies.Button_Add.PerformClick()
        StringAssert.Contains("crypto isakmp policy 7" & vbLf & " encr 3des" & vbLf & " hash sha", Sent())
        Dim grid As DataGridView = _page.vpnikepolicies.DgV_IKEPolicies1.DataGridView
        ' The row is found through its index in IKEPolicies, so grid rows follow that list.
        grid.CurrentCell = grid.Rows(SDMRouter.Crypto.IKEPolicies.FindIndex(Function(p) p.Priority = 7)).Cells(0)
        OnForm("add_ike", Sub(f)
                              CType(f, add_ike).ComboBox_Hash.SelectedItem = "MD5"
                              CType(f, add_ike).Ok_Button.PerformClick()
                          End Sub)
        AcceptStatus()
        _page.vpnikepolicies.Button_Edit.PerformClick()
        ' The edit resends the whole policy with only the hash changed.
        StringAssert.Contains("crypto isakmp policy 7" & vbLf & " encr 3des" & vbLf & " hash md5", Sent())

        OnForm("add_transformset", Sub(f)
                                       CType(f, add_transformset).TextBox_Name.Text = "TS-AES"
                                       ' Only the encryption is chosen; the hash stays
                                       ' esp-sha-hmac.
                                       CType(f, add_transformset).ComboBox_Encryption.SelectedItem = "esp-aes 256"
                                       CType(f, add_transformset).Ok_Button.PerformClick()
                                   End Sub)
        AcceptStatus()
        SelectNode("Transform Sets")
        _page.vpntransformsets.Button_Add.PerformClick()
        StringAssert.Contains("crypto ipsec transform-set TS-AES esp-aes 256 esp-sha-hmac", Sent())
        Assert.IsTrue(SDMRouter.Crypto.TransformSets.Exists(Function(t) t.Name = "TS-AES"))

        ' A mistyped confirmation keeps the dialog open until it matches.
        OnForm("add_presharedkey", Sub(f)
                                       Dim k As add_presharedkey = CType(f, add_presharedkey)
                                       k.TextBox_Address.Text = "10.9.9.9"
                                       k.TextBox_Key.Text = "k9"
                                       k.TextBox_ReKey.Text = "k8"
                                       ' The mismatch opens a message box modally; the next queued
                                       ' action closes it, and this action then continues with the
                                       ' matching re-key.
                                       k.Ok_Button.PerformClick()
                                       k.TextBox_ReKey.Text = "k9"
                                       k.Ok_Button.PerformClick()
                                   End Sub)
        OnForm("MessageBoxForm", Sub(f) f.Close())
        AcceptStatus()
        SelectNode("Pre-shared Keys")
        _page.vpnikekeys.Button_Add.PerformClick()
        StringAssert.Contains("crypto isakmp key k9 address 10.9.9.9", Sent())
        Assert.AreEqual("k9", IKEKey.GetKeyByAddress("10.9.9.9", SDMRouter.Crypto.IKEKeys).Key)
    End Sub

    <Test>
    Public Sub AaaIsEnabledForEasyVpn()
        SelectNode("Easy VPN Server")
        ' Checks that the Easy VPN wizard's launch button is disabled, as its assert message says.
        Assert.IsFalse(_page.vpnezserverUC.createezvpnUC.Button1.Enabled, "the Easy VPN wizard stays off in this build")
        Dim aaa As New vpn_aaa_enabled
        AcceptStatus()
        ' Shown non-modally, so Button1 is clicked directly; only its status dialog goes through
        ' the queue.
        aaa.Show()
        aaa.Button1.PerformClick()
        StringAssert.Contains("aaa new-model", Sent())
        ' After the delivery the form hides itself.
        Assert.IsFalse(aaa.Visible)
    End Sub

End Class

Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports NUnit.Framework
Imports NetSimSDM
Imports SDMClasses

''' <summary>
''' The Interfaces and Connections, Quality of Service and Routing pages, placed in a window as
''' Main places them, with the router loaded through IPCGateway from the SimulatorHost stand-in.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class InterfacesQosRoutingTests
    Private _dir As String
    Private _window As New Form
    Private _panel As New Panel
    Private _intandcon As intandcon
    Private _qos As qosconfig
    Private _routing As routing
    ''' <summary>
    ''' Each entry pairs a matcher with a handler. Ticker_Tick tests only the front entry, so
    ''' handlers run strictly in the order OnDialog queued them. A dialog that fails the front
    ''' matcher is left alone, even if a later entry would match it.
    ''' </summary>
    Private _dialogs As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, and it keeps ticking inside a modal dialog's
    ''' message loop. Its tick therefore sees a dialog that PerformClick opened while the test's
    ''' call is still blocked.
    ''' </summary>
    Private WithEvents _ticker As New System.Windows.Forms.Timer With {.Interval = 100}

    <OneTimeSetUp>
    Public Sub LoadRouterAndPages()
        _dir = StartSimulator(New String() {"hostname R1",
            "interface FastEthernet0/0 192.168.1.1 255.255.255.0 up up", "interface FastEthernet0/1 10.1.1.1 255.255.255.0 up up",
            "qos P1 FastEthernet0/1 10.1.1.1", "class P1 Voice Real-Time priority 70 0 ef", "class P1 Signaling Real-Time bandwidth 5 0 cs3",
            "eigrp 1 192.168.1.0 0.0.0.255"})
        ' Pages of a window closed by an earlier fixture must not be refreshed.
        RefreshFuncList.Clear()
        Main.DataGateway = New IPCGateway
        ' The assertion stops the fixture here, before any page is built, if the router fails to
        ' load.
        Assert.IsTrue(Main.DataGateway.LoadRouter())

        _intandcon = New intandcon
        _qos = New qosconfig
        _routing = New routing
        ' Only the QoS and Routing pages are registered for refresh; the intandcon page is placed
        ' in the window but not added.
        RefreshFuncList.Add(AddressOf _qos.RefreshAll)
        RefreshFuncList.Add(AddressOf _routing.RefreshAll)
        _window.ClientSize = New Drawing.Size(781, 616)
        _window.Controls.Add(_panel)
        _panel.Dock = DockStyle.Fill
        ' All three pages go on the same panel at 0,0, and each test calls LoadControl for the
        ' page it uses.
        For Each page As BaseTask In New BaseTask() {_intandcon, _qos, _routing}
            AddNewControl(page, _panel, 0, 0)
        Next
        _window.Show()
        ' Lets the new window process its pending messages before the ticker starts and the tests
        ' run.
        Application.DoEvents()
        _ticker.Start()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseWindow()
        ' The ticker stops first, so no queued handler is posted against a closing window.
        _ticker.Stop()
        _window.Close()
        RefreshFuncList.Clear()
        ' The second argument makes the delete recursive, removing the directory StartSimulator
        ' returned along with everything in it.
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>Queues what to do with the next open dialog that matches.</summary>
    Private Sub OnDialog(ByVal matches As Func(Of Form, Boolean), ByVal handler As Action(Of Form))
        ' Nothing ever removes an entry that never matched. A handler queued in one test but never
        ' used stays at the front and holds back every later entry.
        _dialogs.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(matches, handler))
    End Sub

    ''' <summary>
    ''' A handler runs after the tick, as Mono's timer does not tick while a dialog that the
    ''' handler opens is up.
    ''' </summary>
    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _ticker.Tick
        ' The copy keeps the loop independent of forms that open or close while it runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Only visible forms are tested. The main window is also in OpenForms, so a matcher
            ' that could accept any form must exclude it, as the warning matcher does.
            If _dialogs.Count > 0 AndAlso f.Visible AndAlso _dialogs(0).Key(f) Then
                ' BeginInvoke posts the handler to run after this tick returns. The entry is
                ' removed at once, so the next tick cannot match the same form again before the
                ' handler closes it.
                _window.BeginInvoke(_dialogs(0).Value, f)
                _dialogs.RemoveAt(0)
                ' At most one dialog is handled per tick, so three queued handlers take at least
                ' three ticks of 100 ms.
                Return
            End If
        Next
    End Sub

    <Test>
    Public Sub AClickedInterfaceShowsItsDetails()
        LoadControl(_intandcon)
        _intandcon.Button_EditConnection.PerformClick()
        ' The click shows the edit page; DoEvents lets it finish before Find looks for it inside
        ' the intandcon page.
        Application.DoEvents()
        Dim edit As intandcon_edit = Find(Of intandcon_edit)(_intandcon)
        Dim list As DataGridView = edit.DgV_InterfaceList1.DataGridView_Interfaces
        CollectionAssert.AreEqual(New String() {"FastEthernet0/0", "FastEthernet0/1"}, Cells(list, 0))
        ' Before any click, the label already names the first interface in the list.
        Assert.AreEqual("Details about Interface: FastEthernet0/0", edit.Label_InterfaceName.Text)

        ' A click on a cell of the second row.
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(list, New Object() {New DataGridViewCellEventArgs(0, 1)})
        ' Row index 1 is FastEthernet0/1, so the label now follows the clicked row.
        Assert.AreEqual("Details about Interface: FastEthernet0/1", edit.Label_InterfaceName.Text)
        Dim details As DataGridView = edit.DgV_InterfaceDetails1.DataGridView_Details
        ' Column 0 holds item names and column 1 their values. Values are looked up by the
        ' position of their name, so no row order is assumed.
        Dim items As List(Of String) = Cells(details, 0)
        Assert.AreEqual("10.1.1.1", Cells(details, 1)(items.IndexOf("IP Address")))
        Assert.AreEqual("up", Cells(details, 1)(items.IndexOf("Protocol Status")))
        Assert.AreEqual("P1", Cells(details, 1)(items.IndexOf("QoS Policy")))
        Assert.IsFalse(edit.Button_ChangeStatus.Enabled)
    End Sub

    <Test>
    Public Sub EachConnectionKindShowsItsDescription()
        LoadControl(_intandcon)
        _intandcon.Button_CreateConnection.PerformClick()
        Application.DoEvents()
        Dim create As intandcon_create = Find(Of intandcon_create)(_intandcon)
        ' Setting Checked raises CheckedChanged, which rewrites Label_Information; each check
        ' matches only a fragment of the text.
        create.RadioButton_Serial.Checked = True
        StringAssert.Contains("serial interface for HDLC, PPP or Frame Relay", create.Label_Information.Text)
        create.RadioButton_PPPoE.Checked = True
        StringAssert.Contains("Ethernet WAN interface for PPPoE", create.Label_Information.Text)
        create.RadioButton_Lan.Checked = True
        StringAssert.Contains("Ethernet LAN interface", create.Label_Information.Text)
    End Sub

    <Test>
    Public Sub TheEditPageShowsThePoliciesAndTheirClassesAndTheCreatePageOpens()
        LoadControl(_qos)
        _qos.editpol.PerformClick()
        Application.DoEvents()
        ' The editpol and createpol buttons switch between the two user controls, leaving exactly
        ' one visible.
        Assert.IsTrue(_qos.editpolUC.Visible)
        Assert.IsFalse(_qos.createpolUC.Visible)
        CollectionAssert.AreEqual(New String() {"P1"}, Cells(_qos.editpolUC.QoSPoliciesDGV, 0))
        Dim details As DataGridView = _qos.editpolUC.PolicyDetailsDGV
        ' Cells also reads a column by name. The classes appear in the order the configuration
        ' defined them.
        CollectionAssert.AreEqual(New String() {"Voice", "Signaling"}, Cells(details, "Name"))
        CollectionAssert.AreEqual(New String() {"ef", "cs3"}, Cells(details, "DSCP"))
        ' Once the router has no policy, a refresh shows no classes.
        Dim policies As New List(Of PolicyMap)(SDMRouter.PolicyMap)
        SDMRouter.PolicyMap.Clear()
        Try
            _qos.editpolUC.RefreshData()
            Assert.AreEqual(0, details.Rows.Count)
        Finally
            ' The Finally block restores the policies even if the assertion fails, and refreshes
            ' so the grid shows Voice and Signaling again.
            SDMRouter.PolicyMap.AddRange(policies)
            _qos.editpolUC.RefreshData()
        End Try

        _qos.createpol.PerformClick()
        Assert.IsTrue(_qos.createpolUC.Visible)
        Assert.IsFalse(_qos.editpolUC.Visible)
        Assert.AreEqual("Create QoS Policy", _qos.createpolUC.Label1.Text)
    End Sub

    <Test>
    Public Sub NetworksAreAddedAndDeletedOnACloneThenAppliedToTheEigrpProcess()
        LoadControl(_routing)
        Application.DoEvents()
        Dim grid As DataGridView = _routing.RoutingNetworkUC1.DataGridView_Networks
        ' Column 1 is the wildcard and column 0 the network.
        CollectionAssert.AreEqual(New String() {"0.0.0.255"}, Cells(grid, 1))
        Dim warning As String = Nothing
        Dim isAddNetwork As Func(Of Form, Boolean) = Function(f) TypeOf f Is AddNetwork
        ' The three entries are consumed during one Button_Add click. The first fills in the
        ' out-of-range octet 300 and presses OK. The second closes the warning. The third changes
        ' only the network in the still-open dialog and presses OK, keeping wildcard 0.0.0.255.
        OnDialog(isAddNetwork, Sub(f)
                                   CType(f, AddNetwork).TextBox_Network.Text = "300.1.1.0"
                                   CType(f, AddNetwork).TextBox_Wildcard.Text = "0.0.0.255"
                                   CType(f, AddNetwork).Button_Ok.PerformClick()
                               End Sub)
        ' The warning is a message box of its own, and the dialog stays open behind it.
        OnDialog(Function(f) Not TypeOf f Is AddNetwork AndAlso f IsNot _window, Sub(f)
                                                                                   warning = f.Text
                                                                                   f.Close()
                                                                               End Sub)
        OnDialog(isAddNetwork, Sub(f)
                                   CType(f, AddNetwork).TextBox_Network.Text = "10.1.1.0"
                                   CType(f, AddNetwork).Button_Ok.PerformClick()
                               End Sub)
        ' PerformClick returns only once the AddNetwork dialog has closed, after the ticker has
        ' worked through all three entries inside the modal loop.
        _routing.RoutingNetworkUC1.Button_Add.PerformClick()
        ' The warning's caption is its Text.
        Assert.AreEqual("Warning", warning)
        ' Cancel leaves the list as it was.
        OnDialog(isAddNetwork, Sub(f) CType(f, AddNetwork).Button_Cancel.PerformClick())
        _routing.RoutingNetworkUC1.Button_Add.PerformClick()
        ' Only the second attempt added a row; the cancelled dialog added none.
        CollectionAssert.AreEqual(New String() {"192.168.1.0", "10.1.1.0"}, Cells(grid, 0))
        ' Selecting row 0 makes Delete act on 192.168.1.0.
        grid.CurrentCell = grid.Rows(0).Cells(0)
        _routing.RoutingNetworkUC1.Button_Delete.PerformClick()
        CollectionAssert.AreEqual(New String() {"10.1.1.0"}, Cells(grid, 0))
        Dim process As EIGRP = CType(SDMRouter.RoutingProtocols(0), EIGRP)
        ' The router's process still holds only its original network, because the page changed its
        ' own list.
        Assert.AreEqual(1, process.Networks.Count, "nothing reaches the router before Apply")

        OnDialog(Function(f) TypeOf f Is Delivery, Sub(f) CType(f, Delivery).Button1.PerformClick())
        ' Apply opens Delivery and then DeliveryStatus. The second matcher accepts the status form
        ' only once its Button1 is enabled, so ticks pass over it until then.
        OnDialog(Function(f) TypeOf f Is DeliveryStatus AndAlso CType(f, DeliveryStatus).Button1.Enabled, Sub(f) CType(f, DeliveryStatus).Button1.PerformClick())
        _routing.Button_Apply.PerformClick()
        ' The expected text is the tail of every command sent through the gateway, joined with LF.
        ' The added network comes before the removal of the deleted one.
        StringAssert.EndsWith(String.Join(vbLf, "router eigrp 1", " no auto-summary", " network 10.1.1.0 0.0.0.255", " no network 192.168.1.0 0.0.0.255", "exit"), String.Join(vbLf, Main.DataGateway.SentCommands))
        Assert.AreEqual("10.1.1.0", process.Networks.Single().IPAddress.Network)
        ' After Apply, both the router and the grid hold only 10.1.1.0.
        CollectionAssert.AreEqual(New String() {"10.1.1.0"}, Cells(grid, 0))
    End Sub

End Class

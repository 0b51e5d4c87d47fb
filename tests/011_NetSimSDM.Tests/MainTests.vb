Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports NUnit.Framework
Imports NetSimSDM

''' <summary>
''' Runs the program's jobs through its own forms with the SimulatorHost stand-in on a free
''' loopback port. Modal dialogs are answered by handlers that a timer runs inside their loop.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class MainTests
    ''' <summary>
    ''' Temporary folder from StartSimulator that holds router.txt and any file a test saves;
    ''' teardown deletes it with everything in it.
    ''' </summary>
    Private _dir As String
    ''' <summary>
    ''' The router.txt the host was started with; WriteRouter overwrites it so that the next Refresh
    ''' loads the new content.
    ''' </summary>
    Private _routerFile As String
    ''' <summary>
    ''' Console output is redirected here in setup, so the commands the host thread writes collect
    ''' in it; tests poll it with WaitFor.
    ''' </summary>
    Private _hostOutput As New StringWriter
    Private _main As Main
    ''' <summary>
    ''' Pending dialog handlers in the order their dialogs are expected to open; each try uses only
    ''' the first one, so handlers must be queued in that order.
    ''' </summary>
    Private _dialogs As New List(Of Func(Of Form, Boolean))
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it keeps firing while a modal dialog's
    ''' message loop runs; every 100 ms it lets the next queued handler look for its dialog.
    ''' </summary>
    Private WithEvents _ticker As New System.Windows.Forms.Timer With {.Interval = 100}

    <OneTimeSetUp>
    Public Sub StartHostAndMain()
        ' Redirected before the host starts, so nothing the host writes is missed, and
        ' synchronized because the host thread writes while the test thread reads.
        Console.SetOut(TextWriter.Synchronized(_hostOutput))
        ' StartSimulator also points the SimulatorPort setting at the new host, so this must run
        ' before the gateway below loads the router.
        _dir = StartSimulator(RouterLines("R1"))
        _routerFile = Path.Combine(_dir, "router.txt")
        ' Turns the preview on, so each delivery opens a Delivery dialog first; a test that turns
        ' it off restores it in a Finally block.
        Global.NetSimSDM.My.MySettings.Default.Preferences_Preview = True
        ' Other fixtures may have started Main's gateway on their own host and left their pages'
        ' refresh methods behind.
        RefreshFuncList.Clear()
        Main.DataGateway = New IPCGateway
        ' The router must load from this fixture's host; the Refresh test checks its interface,
        ' ACL and pool counts.
        Assert.IsTrue(Main.DataGateway.LoadRouter())
        _main = New Main
        _main.Show()
        ' Started last because a tick with queued handlers calls _main.BeginInvoke, which needs
        ' _main to exist.
        _ticker.Start()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseMain()
        ' Stopped first, so no posted answer runs against a closed Main.
        _ticker.Stop()
        ' Drops the refresh methods this fixture's pages registered, as setup does for other
        ' fixtures.
        RefreshFuncList.Clear()
        _main.Close()
        Directory.Delete(_dir, True)
    End Sub

    Private Sub WriteRouter(ByVal hostname As String)
        ' Changes only the file; the program sees the new hostname after the next Refresh reloads
        ' it.
        File.WriteAllLines(_routerFile, RouterLines(hostname))
    End Sub

    Private Shared Function RouterLines(ByVal hostname As String) As String()
        ' One router item per line: one interface, two ACLs (10 and 101) and one pool, which are
        ' the counts the Refresh test asserts.
        Return New String() {"hostname " & hostname, "domain lab.local", "secret cisco", "motd Hello",
            "interface FastEthernet0/0 192.168.1.1 255.255.255.0 up up", "acl 10 standard permit 192.168.1.0 0.0.0.255",
            "acl 101 extended deny tcp any any any any 23", "pool VPNPOOL 10.10.10.1 10.10.10.50"}
    End Function

    ''' <summary>Queues a handler for the next dialog of type T; it runs until it returns True.</summary>
    Private Sub OnDialog(Of T As Form)(ByVal handler As Func(Of T, Boolean))
        ' Forms of another type yield False without calling the handler, because AndAlso
        ' short-circuits. A handler that returns False also stays queued and is retried.
        _dialogs.Add(Function(f) TypeOf f Is T AndAlso handler(CType(f, T)))
    End Sub

    ''' <summary>
    ''' Mono runs no Tick of a timer whose Tick is still running, so the handler that opens the
    ''' next dialog runs from a posted call instead, and is taken off the list while it runs.
    ''' </summary>
    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _ticker.Tick
        ' Tick only posts AnswerDialog and returns, so the handler, which may open the next modal
        ' dialog, runs outside the Tick. At 100 ms several posts can queue, which is why
        ' AnswerDialog checks for an empty list.
        If _dialogs.Count > 0 Then _main.BeginInvoke(New MethodInvoker(AddressOf AnswerDialog))
    End Sub

    Private Sub AnswerDialog()
        If _dialogs.Count = 0 Then Return
        Dim handler As Func(Of Form, Boolean) = _dialogs(0)
        ' Taken off before it runs, because its clicks can open a nested modal dialog. While that
        ' dialog runs, ticks post AnswerDialog again, and those calls must find the next handler
        ' rather than this one.
        _dialogs.RemoveAt(0)
        ' A snapshot, because a handler may close or open forms while the loop runs.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' Hidden forms are skipped, and the first form the handler accepts ends the search.
            If f.Visible AndAlso handler(f) Then Return
        Next
        ' No visible form accepted it, so it goes back to the front to be tried on a later tick,
        ' and the order is kept.
        _dialogs.Insert(0, handler)
    End Sub

    Private Sub WaitFor(ByVal condition As Func(Of Boolean))
        ' The deadline is 20 seconds. DoEvents keeps the UI thread pumping, so posted answers and
        ' program updates run while the test waits.
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        While Not condition() AndAlso DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        ' The condition is checked once more after the loop, so a timeout fails the test with
        ' "timed out".
        Assert.IsTrue(condition(), "timed out")
    End Sub

    Private Sub ClickTool(ByVal text As String)
        ' First throws if no toolbar item has exactly this text.
        _main.ToolBar.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = text).PerformClick()
    End Sub

    Private Function DeliverAndClose() As Func(Of Delivery, Boolean)
        Return Function(d)
                   ' Button1 is the Delivery button these tests use to send the commands;
                   ' returning True at once removes the handler after one click.
                   d.Button1.PerformClick()
                   Return True
               End Function
    End Function

    Private Sub AcceptStatus()
        OnDialog(Of DeliveryStatus)(Function(s)
                                        ' Returns False while OK is disabled, so the handler stays
                                        ' at the front of the list and is retried each tick until
                                        ' the status dialog enables the button.
                                        If Not s.Button1.Enabled Then Return False
                                        s.Button1.PerformClick()
                                        Return True
                                    End Function)
    End Sub

    <Test>
    Public Sub StartShowsTheHostsRouterAndRefreshReloadsIt()
        ' Resets the file to R1, so the first wait does not depend on which tests ran before and
        ' renamed the router.
        WriteRouter("R1")
        ClickTool("Refresh")
        WaitFor(Function() _main.AddTasksPage.RP.Hostname.Text = "R1")
        ' One interface, two ACLs and one pool, all from RouterLines.
        Assert.AreEqual("FastEthernet0/0", GlobalFunctions.SDMRouter.Interfaces(0).Name)
        Assert.AreEqual(2, GlobalFunctions.SDMRouter.AccessLists.Count)
        Assert.AreEqual(1, GlobalFunctions.SDMRouter.LocalPools.Count)

        WriteRouter("R9")
        ClickTool("Refresh")
        WaitFor(Function() _main.AddTasksPage.RP.Hostname.Text = "R9")
    End Sub

    <Test>
    Public Sub RouterPropertiesAreDeliveredWithTheSecretMaskedInThePreview()
        Dim preview As String = Nothing
        OnDialog(Of DeviceProperties)(Function(dp)
                                          ' The sub-pages are located with Find, which takes the
                                          ' first control of that type inside the dialog; the
                                          ' password is typed twice to match its confirmation.
                                          Find(Of addtasks_device)(dp).txtHostname.Text = "R2"
                                          Find(Of addtasks_device)(dp).txtBanner.Text = "Welcome"
                                          Find(Of addtasks_pw)(dp).txtNewPassword.Text = "s3cret"
                                          Find(Of addtasks_pw)(dp).txtReNewPassword.Text = "s3cret"
                                          dp.Button1.PerformClick()
                                          Return True
                                      End Function)
        ' The preview text is captured before Button1 sends the commands.
        OnDialog(Of Delivery)(Function(d)
                                  preview = d.TextBox1.Text
                                  d.Button1.PerformClick()
                                  Return True
                              End Function)
        ' Queued third, because the dialogs open in the order DeviceProperties, Delivery,
        ' DeliveryStatus.
        AcceptStatus()
        ' Opens the chain of modal dialogs. The call returns only after all three handlers have
        ' closed them, so preview is already set when the asserts below run.
        _main.AddTasksPage.RP.Button1.PerformClick()
        StringAssert.Contains("hostname R2", preview)
        StringAssert.Contains("enable secret ********", preview)
        StringAssert.DoesNotContain("s3cret", preview)
        ' The host writes its output on its own thread, so the test waits; the host receives the
        ' secret in plain text while the preview showed it masked.
        WaitFor(Function() _hostOutput.ToString().Contains("enable secret s3cret"))
        StringAssert.Contains("banner motd ~Welcome~", _hostOutput.ToString())
        Assert.AreEqual("R2", _main.AddTasksPage.RP.Hostname.Text)

        ' Without the preview the commands go at once.
        Global.NetSimSDM.My.MySettings.Default.Preferences_Preview = False
        ' The Finally block turns the preview back on even if an assert fails, because the other
        ' tests expect it.
        Try
            ' With the preview off no Delivery dialog opens, so only the properties dialog and the
            ' status dialog are queued.
            OnDialog(Of DeviceProperties)(Function(dp)
                                              Find(Of addtasks_device)(dp).txtHostname.Text = "R3"
                                              dp.Button1.PerformClick()
                                              Return True
                                          End Function)
            AcceptStatus()
            _main.AddTasksPage.RP.Button1.PerformClick()
            WaitFor(Function() _hostOutput.ToString().Contains("hostname R3"))
            ' No password was typed, so the router keeps its secret.
            Assert.AreEqual("s3cret", GlobalFunctions.SDMRouter.EnableSecret)
        Finally
            Global.NetSimSDM.My.MySettings.Default.Preferences_Preview = True
        End Try
    End Sub

    <Test>
    Public Sub CommandsCanBeSavedToARouterFileInstead()
        ' Placed in _dir, so teardown deletes it.
        Dim target As String = Path.Combine(_dir, "saved.rtr")
        OnDialog(Of Delivery)(Function(d)
                                  ' Button3 opens the save dialog modally, so this click returns
                                  ' only after the next handler has saved the file; the Delivery
                                  ' dialog is then closed by hand.
                                  d.Button3.PerformClick()
                                  d.Close()
                                  Return True
                              End Function)
        ' Mono's save dialog is a form of its own: the file name is typed into it.
        _dialogs.Add(Function(f)
                             ' Added to the list directly, because the dialog is matched by its
                             ' type name and not by a type this project references.
                             If f.GetType().Name <> "DialogForm" Then Return False
                             ' The editable drop-down combo box is the file-name field; First
                             ' throws if the dialog has none.
                             Dim fileName As ComboBox = FindAll(Of ComboBox)(f).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                             fileName.Text = target
                             f.AcceptButton.PerformClick()
                             Return True
                         End Function)
        ' Calls ShowConfiguration directly with two command lines; the assert below shows that the
        ' [Key]…[/Key] marker is saved as the plain value and that each line ends with a newline.
        Call New Delivery().ShowConfiguration(Function() True, New List(Of String) From {"hostname R5", "enable secret [Key]pw[/Key]"})
        Assert.AreEqual("hostname R5" & Environment.NewLine & "enable secret pw" & Environment.NewLine, File.ReadAllText(target))
    End Sub

    <Test>
    Public Sub SearchFindsAPageByNameAndOpensIt()
        _main.SearchBox.Text = "pools"
        ClickTool("Search")
        Assert.AreEqual(1, _main.SearchResults.Items.Count)
        Assert.AreEqual("Additional Tasks > DHCP Pools", _main.SearchResults.GetItemText(_main.SearchResults.Items(0)))
        ' Selecting the result opens the page; child index 0 shows it was brought to the front of
        ' its parent.
        _main.SearchResults.SelectedIndex = 0
        Dim pools As addtasks_dhcppools = _main.AddTasksPage.DhcpPools
        Assert.AreEqual(0, pools.Parent.Controls.GetChildIndex(pools))
    End Sub

    <Test>
    Public Sub DhcpPoolsAreAddedAndShownWithTheirStatus()
        Dim pools As addtasks_dhcppools = _main.AddTasksPage.DhcpPools
        Dim warning As String = Nothing
        ' An invalid network address keeps the dialog open with a warning.
        OnDialog(Of AddDhcpPool)(Function(f)
                                     f.TextBox_PoolName.Text = "LAN"
                                     f.TextBox_PoolNetwork.Text = "300.1.1.0"
                                     f.Button_Ok.PerformClick()
                                     Return True
                                 End Function)
        OnDialog(Of frmWarningDialogOK2)(Function(w)
                                             warning = w.Message
                                             ' Closing only the warning returns control to the
                                             ' still-open AddDhcpPool dialog, which keeps the name
                                             ' LAN.
                                             w.Close()
                                             Return True
                                         End Function)
        OnDialog(Of AddDhcpPool)(Function(f)
                                     f.TextBox_PoolNetwork.Text = "192.168.5.0"
                                     f.TextBox_PoolMask.Text = "255.255.255.0"
                                     f.TextBox_StartingIP.Text = "192.168.5.10"
                                     ' The range .10 to .49 holds 49 − 10 + 1 = 40 addresses,
                                     ' which is the count the status dialog must show.
                                     f.TextBox_EndingIP.Text = "192.168.5.49"
                                     f.Button_Ok.PerformClick()
                                     Return True
                                 End Function)
        OnDialog(Of Delivery)(DeliverAndClose())
        AcceptStatus()
        ' One click runs the whole queued chain: the invalid pool, the warning, the valid pool,
        ' the delivery and the status.
        pools.Button_Add.PerformClick()
        Assert.AreEqual("Invalid IP Address.", warning)
        Assert.AreEqual("LAN", GlobalFunctions.SDMRouter.DhcpPools(0).Name)
        Assert.AreEqual("LAN", pools.DhcpPoolsDGV.Item(0, 0).Value)
        WaitFor(Function() _hostOutput.ToString().Contains("ip dhcp pool LAN"))

        Dim status As New List(Of String)
        OnDialog(Of DhcpPoolStatus)(Function(f)
                                        For Each item As ListViewItem In f.ListView_Status.Items
                                            ' Each row is recorded as "label=value", taken from
                                            ' the item text and its second subitem.
                                            status.Add(item.Text & "=" & item.SubItems(1).Text)
                                        Next
                                        f.Close()
                                        Return True
                                    End Function)
        pools.Button_PoolStatus.PerformClick()
        CollectionAssert.Contains(status, "Address Range=192.168.5.10 - 192.168.5.49")
        CollectionAssert.Contains(status, "Addresses in Range=40")
    End Sub

    <Test>
    Public Sub TheLoggingPageOpensFromTheAdditionalTasksTree()
        Dim tasks As addtasks = _main.AddTasksPage
        Dim tree As TreeView = tasks.TreeView1
        Dim logging As TreeNode = Nothing
        ' Looks at the top-level nodes and their direct children only; a later match replaces an
        ' earlier one.
        For Each node As TreeNode In tree.Nodes
            For Each child As TreeNode In node.Nodes
                If child.Text = "Logging" Then logging = child
            Next
            If node.Text = "Logging" Then logging = node
        Next
        ' Selecting the node is what opens the page, so its child index becomes 0.
        tree.SelectedNode = logging
        Assert.AreEqual(0, tasks.RPLogging.Parent.Controls.GetChildIndex(tasks.RPLogging))
        Assert.AreEqual("Logging", tasks.RPLogging.Label1.Text)
    End Sub

End Class

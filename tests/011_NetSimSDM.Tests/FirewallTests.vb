Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports NUnit.Framework
Imports NetSimSDM
Imports NetSimSDM.Configure.FirewallAndAcl
Imports NetSimSDM.Configure.FirewallAndAcl.AppSec
Imports NetSimSDM.Configure.FirewallAndAcl.EditFirewall

''' <summary>
''' The Firewall and ACL jobs through the pages' own code, with the SimulatorHost stand-in on a free
''' loopback port. Modal dialogs are answered by handlers that a timer runs inside their loop.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class FirewallTests
    ''' <summary>
    ''' Scratch folder that StartSimulator returns, deleted once after every test has run.
    ''' </summary>
    Private _dir As String
    ''' <summary>
    ''' Console output is captured here; WaitForHost polls it for the commands the host reports.
    ''' </summary>
    Private _hostOutput As New StringWriter
    ''' <summary>
    ''' Queue of dialog handlers, each returning True when it took a form; only the head is tried on
    ''' each tick, so handlers answer dialogs in the order they were queued.
    ''' </summary>
    Private _dialogs As New List(Of Func(Of Form, Boolean))
    ''' <summary>
    ''' A WinForms timer ticks every 100 ms on the UI thread, and its ticks also run inside modal
    ''' dialog loops, which is how dialogs get answered.
    ''' </summary>
    Private WithEvents _ticker As New System.Windows.Forms.Timer With {.Interval = 100}
    ''' <summary>
    ''' Visible form that hosts the page under test; a new one is made before each test.
    ''' </summary>
    Private _host As Form

    <OneTimeSetUp>
    Public Sub StartHost()
        ' The synchronized wrapper lets output be written while the test reads it.
        Console.SetOut(TextWriter.Synchronized(_hostOutput))
        _dir = StartSimulator(New String() {"hostname R1", "interface FastEthernet0/0 192.168.1.1 255.255.255.0 up up",
            "interface FastEthernet0/1 10.1.1.1 255.255.255.0 up up", "acl 10 standard permit 192.168.1.0 0.0.0.255"})
        ' Preview is switched on, so deliveries go through the Delivery dialog that Deliver reads
        ' and accepts.
        Global.NetSimSDM.My.MySettings.Default.Preferences_Preview = True
        ' The gateway is made once for the fixture; LoadRouter then reloads the router through it
        ' before each test.
        Main.DataGateway = New IPCGateway
        _ticker.Start()
    End Sub

    <SetUp>
    Public Sub LoadRouter()
        ' Handlers left over from an earlier test are dropped so they can't answer this test's
        ' dialogs.
        _dialogs.Clear()
        ' Each test starts from the router the host reports.
        Assert.IsTrue(Main.DataGateway.LoadRouter())
        _host = New Form With {.Size = New Drawing.Size(800, 650)}
        _host.Show()
    End Sub

    <TearDown>
    Public Sub CloseHost()
        _host.Close()
    End Sub

    <OneTimeTearDown>
    Public Sub StopTicker()
        _ticker.Stop()
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' Docks the control in the host form and pumps messages once, so pending layout and load
    ''' messages are handled before the test uses it.
    ''' </summary>
    Private Function Page(Of T As UserControl)(ByVal control As T) As T
        control.Dock = DockStyle.Fill
        _host.Controls.Add(control)
        Application.DoEvents()
        Return control
    End Function

    ''' <summary>
    ''' Queues a handler for the next visible dialog of type T that is ready. It is taken off the
    ''' queue before it runs, so a dialog it opens is answered by the next handler.
    ''' </summary>
    Private Sub OnDialog(Of T As Form)(ByVal handler As Action(Of T), Optional ByVal ready As Func(Of T, Boolean) = Nothing)
        ' The closure returns False for a form of another type or one not ready yet, so the tick
        ' goes on to the next open form.
        _dialogs.Add(Function(f)
                         If Not TypeOf f Is T OrElse (ready IsNot Nothing AndAlso Not ready(CType(f, T))) Then Return False
                         ' RemoveAt(0) drops this handler, which is the queue head because
                         ' Ticker_Tick only ever runs _dialogs(0).
                         _dialogs.RemoveAt(0)
                         ' Run outside the tick: Mono fires no tick while its handler is running.
                         f.BeginInvoke(New MethodInvoker(Sub() handler(CType(f, T))))
                         Return True
                     End Function)
    End Sub

    ''' <summary>
    ''' Shorthand for a handler that only clicks the button it picks from the dialog.
    ''' </summary>
    Private Sub Answer(Of T As Form)(ByVal button As Func(Of T, Button))
        OnDialog(Of T)(Sub(f) button(f).PerformClick())
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _ticker.Tick
        ' Only the head handler is tried, against a snapshot of the open forms, since the
        ' collection changes as dialogs open and close; the first visible form it takes ends the
        ' tick.
        If _dialogs.Count = 0 Then Return
        Dim handler As Func(Of Form, Boolean) = _dialogs(0)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso handler(f) Then Return
        Next
    End Sub

    ''' <summary>Delivers from the preview and accepts the status window; returns the preview.</summary>
    Private Function Deliver() As Func(Of String)
        ' preview is captured by the closure and filled when the Delivery dialog is answered; the
        ' returned function reads it after the click that started the delivery has returned.
        Dim preview As String = Nothing
        OnDialog(Of Delivery)(Sub(d)
                                  preview = d.TextBox1.Text
                                  d.Button1.PerformClick()
                              End Sub)
        ' The status window is answered only once its Button1 is enabled.
        OnDialog(Of DeliveryStatus)(Sub(st) st.Button1.PerformClick(), Function(st) st.Button1.Enabled)
        Return Function() preview
    End Function

    Private Sub WaitForHost(ByVal text As String)
        ' Pumps messages while polling the captured output for up to 20 seconds, then asserts, so
        ' a timeout fails with the output in the message.
        Dim until As DateTime = DateTime.Now.AddSeconds(20)
        While Not _hostOutput.ToString().Contains(text) AndAlso DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        StringAssert.Contains(text, _hostOutput.ToString())
    End Sub

    Private Function CreateFirewall(ByRef preview As Func(Of String)) As ucEdit
        ' The edit page is made first and handed to the create page, which is brought to the front
        ' so its controls are the ones shown.
        Dim edit As ucEdit = Page(New ucEdit)
        Dim create As CreateFirewall.ucCreate = Page(New CreateFirewall.ucCreate With {.EditPage = edit})
        create.BringToFront()
        create.boxInside.SelectedItem = "FastEthernet0/0"
        create.boxOutside.SelectedItem = "FastEthernet0/1"
        ' Handlers are queued before the click in the order the dialogs appear: the yes/no
        ' warning, then the delivery preview and status.
        Answer(Of frmWarningDialogYesNo)(Function(w) w.btnYes)
        preview = Deliver()
        create.btnCreate.PerformClick()
        Return edit
    End Function

    <Test>
    Public Sub CreateFirewallDeliversTheRulesForTheInterfacePair()
        Dim preview As Func(Of String) = Nothing
        CreateFirewall(preview)
        StringAssert.Contains("access-list 100 deny ip 10.1.1.0 0.0.0.255 any", preview())
        WaitForHost("ip access-group 101 in")
        StringAssert.Contains("ip inspect name sdm_in_100", _hostOutput.ToString())
        ' The inspect rule is also set on the inside interface in the in-memory router.
        Assert.AreEqual("sdm_in_100", GlobalFunctions.SDMRouter.GetInterface("FastEthernet0/0").AppSecPolicyIn.Name)
    End Sub

    <Test>
    Public Sub AnExistingRuleIsPreviewedThenMergedWithTheDefaultFirewall()
        Dim preview As Func(Of String) = Nothing
        Dim edit As ucEdit = CreateFirewall(preview)
        Dim previewed As Integer = 0
        ' Queued in the order the dialogs appear: the yes/no warning, a Preview choice, the rule
        ' preview, Merge, the rule dialog and then Replace.
        Answer(Of frmWarningDialogYesNo)(Function(w) w.btnYes)
        Answer(Of frmMergeReplacePreview)(Function(f) f.btnPreview)
        OnDialog(Of frmPreviewAccessRules)(Sub(f)
                                               previewed = f.cmbPreview.Items.Count
                                               f.btnClose.PerformClick()
                                           End Sub)
        Answer(Of frmMergeReplacePreview)(Function(f) f.btnMerge)
        Answer(Of frmAddAclRule)(Function(f) f.btnOK)
        Answer(Of frmMergeReplacePreview)(Function(f) f.btnReplace)
        preview = Deliver()
        edit.CreateFirewall("FastEthernet0/0", "FastEthernet0/1")
        Assert.AreEqual(3, previewed)
        Assert.AreEqual(8, GlobalFunctions.SDMRouter.GetInterface("FastEthernet0/0").AccessRuleIn.ACLLines.Count)
        Assert.AreEqual(10, GlobalFunctions.SDMRouter.GetInterface("FastEthernet0/1").AccessRuleIn.ACLLines.Count)
        ' The delivered commands remove access list 100 after the Replace choice.
        StringAssert.Contains("no access-list 100", preview())
    End Sub
    <Test>
    Public Sub AclEntriesAreAddedEditedCutCopiedPastedAndApplied()
        Dim edit As ucEdit = Page(New ucEdit)
        ' Choosing returning traffic makes FastEthernet0/1 inbound the list the grid shows.
        edit.radReturningTraffic.Checked = True
        Assert.AreEqual("FastEthernet0/1 - inbound", edit.boxServicesInterfaceList.Text)
        OnDialog(Of frmAddExtendedEntryRule)(Sub(f)
                                                 f.cmbAction.SelectedItem = "Permit"
                                                 f.btnOK.PerformClick()
                                             End Sub)
        ' Add from the context menu opens the extended entry dialog queued above, which sets
        ' Permit.
        Pick(edit.cmsServicesAdd, "AddToolStripMenuItem1")
        edit.dgvServices.CurrentCell = edit.dgvServices.Rows(0).Cells("HandlePacketDataGridViewTextBoxColumn")
        edit.btnServicesCopy.PerformClick()
        ' Copy and then Paste After duplicate the selected row, giving 2 rows.
        Pick(edit.cmsServicesPaste, "PasteAfterToolStripMenuItem")
        Assert.AreEqual(2, edit.dgvServices.RowCount)
        OnDialog(Of frmAddExtendedEntryRule)(Sub(f)
                                                 f.cmbAction.SelectedItem = "Deny"
                                                 f.btnOK.PerformClick()
                                             End Sub)
        ' Edit opens the same dialog on the current row and sets it to Deny.
        edit.btnServicesEdit.PerformClick()
        edit.dgvServices.CurrentCell = edit.dgvServices.Rows(0).Cells("HandlePacketDataGridViewTextBoxColumn")
        edit.btnServicesCut.PerformClick()
        Pick(edit.cmsServicesPaste, "PasteBeforeToolStripMenuItem")
        ' After Cut and Paste Before the grid reads deny then permit, the order delivered below.
        Assert.AreEqual("permit", edit.dgvServices.Rows(1).Cells("HandlePacketDataGridViewTextBoxColumn").Value)
        Dim preview As Func(Of String) = Deliver()
        edit.btnApplyChanges.PerformClick()
        ' The entries go out as the extended list sdm_default, one indented line per entry in grid
        ' order.
        StringAssert.Contains("ip access-list extended sdm_default" & vbCrLf & " deny ip any any" & vbCrLf & " permit ip any any", preview())
        WaitForHost("ip access-group sdm_default in")
    End Sub

    <Test>
    Public Sub StandardAndExtendedRulesAreBuiltAndAnInvalidAddressIsRefused()
        Dim warning As String = Nothing
        Dim entry As Action(Of String) = Sub(address) OnDialog(Of frmAddStandardRuleEntry)(Sub(f)
                                                                                               f.cmbSource.SelectedItem = "A Network"
                                                                                               f.ucSourceNetwork.txtIPAddress.Text = address
                                                                                               f.ucSourceNetwork.cmbWildcardMask.Text = "0.0.0.255"
                                                                                               f.btnOK.PerformClick()
                                                                                           End Sub)
        ' The test shows this dialog itself, so its handler runs inside ShowDialog's loop.
        Dim dlg As New frmAddAclRule(Nothing)
        dlg.cmbType.SelectedItem = "Standard Rule"
        dlg.txtName.Text = "20"
        OnDialog(Of frmAddAclRule)(Sub(f)
                                       ' The first address has an octet of 300; the warning
                                       ' handler is queued after the entry handler so it answers
                                       ' the refusal that follows, and the second, valid entry is
                                       ' added after it.
                                       entry("192.168.300.0")
                                       OnDialog(Of frmWarningDialogOK)(Sub(w)
                                                                          warning = w.Message
                                                                          w.Close()
                                                                      End Sub)
                                       f.btnAdd.PerformClick()
                                       entry("192.168.30.0")
                                       f.btnAdd.PerformClick()
                                       f.btnOK.PerformClick()
                                   End Sub)
        Assert.AreEqual(DialogResult.OK, dlg.ShowDialog())
        StringAssert.StartsWith("Invalid IP address", warning)
        Dim acl As SDMClasses.AccessList = dlg.createACL()
        ' Standard list 20 becomes a single access-list line; the refused entry left nothing
        ' behind.
        CollectionAssert.AreEqual(New String() {"access-list 20 permit 192.168.30.0 0.0.0.255"}, acl.GetCommands(acl).ToArray())

        dlg = New frmAddAclRule(Nothing)
        dlg.txtName.Text = "web_in"
        OnDialog(Of frmAddAclRule)(Sub(f)
                                       ' With the type left unchanged, an entry confirmed with its
                                       ' defaults gives deny ip any any inside ip access-list
                                       ' extended web_in ... exit.
                                       Answer(Of frmAddExtendedEntryRule)(Function(e) e.btnOK)
                                       f.btnAdd.PerformClick()
                                       f.btnOK.PerformClick()
                                   End Sub)
        Assert.AreEqual(DialogResult.OK, dlg.ShowDialog())
        acl = dlg.createACL()
        CollectionAssert.AreEqual(New String() {"ip access-list extended web_in", " deny ip any any", "exit"}, acl.GetCommands(acl).ToArray())
    End Sub

    <Test>
    Public Sub GlobalTimeoutsAreEditedAndAppliedAndInterfaceDetailsShown()
        Dim edit As ucEdit = Page(New ucEdit)
        OnDialog(Of frmGlobalTimeouts)(Sub(f)
                                           ' The property grid edits the GlobalTimeouts object in
                                           ' place, so closing keeps TcpSynwaitTime at 20 for
                                           ' Apply to deliver.
                                           CType(f.pgTimeouts.SelectedObject, SDMClasses.GlobalTimeouts).TcpSynwaitTime = 20
                                           f.btnClose.PerformClick()
                                       End Sub)
        edit.btnGlobalSettings.PerformClick()
        Dim details As New List(Of String)
        ' Each detail row is captured as label=value; btnTo shows the details of FastEthernet0/1,
        ' the interface with 10.1.1.1.
        OnDialog(Of Interface_Details)(Sub(f)
                                           For Each item As ListViewItem In f.ListView_Details.Items
                                               details.Add(item.Text & "=" & item.SubItems(1).Text)
                                           Next
                                           f.Close()
                                       End Sub)
        edit.btnTo.PerformClick()
        CollectionAssert.Contains(details, "IP Address=10.1.1.1 / 255.255.255.0")
        ' The preview text isn't needed here, but the delivery dialogs still have to be answered.
        Deliver()
        edit.btnApplyChanges.PerformClick()
        WaitForHost("ip inspect tcp synwait-time 20")
    End Sub

    <Test>
    Public Sub ApplicationSecurityPoliciesAreEditedAssociatedAndApplied()
        Dim appSec As ucAppSec = Page(New ucAppSec)
        ' Queues the name dialog and, when an edit action is given, the container dialog whose
        ' ucAppSecEdit it hands to that action before clicking OK.
        Dim addPolicy As Action(Of String, Action(Of ucAppSecEdit)) =
            Sub(name, edit)
                OnDialog(Of frmPolicyName)(Sub(f)
                                               f.txtPolicyName.Text = name
                                               f.btnOK.PerformClick()
                                           End Sub)
                If edit IsNot Nothing Then OnDialog(Of frmAppSecEditContainer)(Sub(f)
                                                                                 edit(Find(Of ucAppSecEdit)(f))
                                                                                 f.btnOK.PerformClick()
                                                                             End Sub)
            End Sub
        addPolicy("web", Sub(uc)
                             ' Row 2 of the e-mail grid is selected so Edit opens the max-data
                             ' dialog for it, which sets 500.
                             uc.ucEmail.dgvEmail.CurrentCell = uc.ucEmail.dgvEmail.Rows(2).Cells(0)
                             OnDialog(Of frmInspectionRuleEdit_MaxData)(Sub(f)
                                                                            f.txtMaxData.Text = "500"
                                                                            f.btnOK.PerformClick()
                                                                        End Sub)
                             uc.ucEmail.btnEdit.PerformClick()
                             uc.ucEmail.bindEmail(2).IsChecked = True
                             uc.ucIM.bindIM(0).IsChecked = True
                             uc.ucP2P.bindP2P(0).IsChecked = True
                             OnDialog(Of frmAddLocalUrl)(Sub(f)
                                                             f.txtDomainName.Text = "example.com"
                                                             f.radDeny.Checked = True
                                                             f.btnOK.PerformClick()
                                                         End Sub)
                             ' URL filtering is enabled first, then Add URL is answered with
                             ' example.com and deny.
                             uc.ucURLFiltering.chkEnableURLFiltering.Checked = True
                             uc.ucURLFiltering.btnAddURL.PerformClick()
                             uc.ucHTTP.CurrentPolicy.Http.EnableHttpInspection_IsChecked = True
                         End Sub)
        ' Picking Add raises the name dialog and then the edit dialog queued by addPolicy.
        Pick(appSec.cmsAction, "AddToolStripMenuItem")
        Dim web As SDMClasses.AppSec.Policy = appSec.m_workingRouter.AppSecPolicies("web")
        Assert.AreEqual("max-data(500)", web.Email.Protocols(2).Options)
        Assert.AreEqual("deny", web.UrlFiltering.UrlFiltering(0).Action)

        addPolicy("web2", Nothing)
        Pick(appSec.cmsAction, "CloneToolStripMenuItem")
        Assert.IsTrue(appSec.m_workingRouter.AppSecPolicies("web2").ValueEquals(web) OrElse appSec.m_workingRouter.AppSecPolicies("web2").Email.Protocols(2).IsChecked)
        Pick(appSec.cmsAction, "DeleteToolStripMenuItem")
        Assert.IsFalse(appSec.m_workingRouter.AppSecPolicies.ContainsKey("web2"))

        ' An unapplied-changes prompt is cancelled first, then the association dialog marks row 0
        ' inbound.
        Answer(Of frmUnappliedChanges)(Function(f) f.btnCancel)
        OnDialog(Of frmAssociate)(Sub(f)
                                      f.dgvAssociate.Rows(0).Cells("clmInbound").Value = True
                                      f.btnOK.PerformClick()
                                  End Sub)
        appSec.btnAssociate.PerformClick()
        Dim preview As Func(Of String) = Deliver()
        appSec.btnApplyChanges.PerformClick()
        ' The preview holds the smtp max-data 500 line and the deny exclusive-domain line set in
        ' the dialogs above.
        StringAssert.Contains("ip inspect name web smtp max-data 500", preview())
        StringAssert.Contains("ip urlfilter exclusive-domain deny example.com", preview())
        WaitForHost("ip inspect web in")
    End Sub

    <Test>
    Public Sub AssociatingAPolicyKeepsThePolicyOfALockedDirection()
        ' Both policies go straight into the router model, and FastEthernet0/1 inbound already
        ' uses other.
        For Each name As String In New String() {"other", "web"}
            Dim policy As New SDMClasses.AppSec.Policy With {.Name = name}
            policy.Initialize()
            GlobalFunctions.SDMRouter.AppSecPolicies.Add(name, policy)
        Next
        GlobalFunctions.SDMRouter.GetInterface("FastEthernet0/1").AppSecPolicyIn = GlobalFunctions.SDMRouter.AppSecPolicies("other")
        Dim appSec As ucAppSec = Page(New ucAppSec)
        ' Associating web inbound on row 0 sets FastEthernet0/0 and leaves FastEthernet0/1 on
        ' other.
        appSec.boxPolicies.SelectedItem = "web"
        OnDialog(Of frmAssociate)(Sub(f)
                                      f.dgvAssociate.Rows(0).Cells("clmInbound").Value = True
                                      f.btnOK.PerformClick()
                                  End Sub)
        appSec.btnAssociate.PerformClick()
        Assert.AreEqual("web", appSec.m_workingRouter.GetInterface("FastEthernet0/0").AppSecPolicyIn.Name)
        Assert.AreEqual("other", appSec.m_workingRouter.GetInterface("FastEthernet0/1").AppSecPolicyIn.Name)
    End Sub

    <Test>
    Public Sub AnImportedUrlListReplacesTheLocalList()
        Dim file As String = Path.Combine(_dir, "urls.txt")
        ' The file has a comment header, two domain/action lines and a blank line; only the two
        ' entries end up in the list.
        System.IO.File.WriteAllLines(file, New String() {"#Domain Name, Action", "a.com, permit", "b.com, deny", ""})
        Dim policy As New SDMClasses.AppSec.Policy
        policy.UrlFiltering.FilteringEnabled = True
        policy.UrlFiltering.UrlFiltering.Add(New SDMClasses.AppSec.Application With {.Name = "old.com", .Action = "deny"})
        Dim filtering As Edit.ucFiltering = Page(New Edit.ucFiltering With {.CurrentPolicy = policy})
        OnDialog(Of Form)(Sub(f)
                              ' The file name box and open button are private FileDialog fields,
                              ' reached by reflection to choose the file and confirm it.
                              Dim field As Func(Of String, Object) = Function(n) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(filtering.ofdImportURLList)
                              CType(field("fileNameComboBox"), ComboBox).Text = file
                              CType(field("openSaveButton"), Button).PerformClick()
                          End Sub, Function(f) f.GetType().Name = "DialogForm")
        ' Select and then Replace in the import dialog drop old.com.
        OnDialog(Of frmImportUrlList)(Sub(f)
                                          f.btnSelect.PerformClick()
                                          f.btnReplace.PerformClick()
                                      End Sub)
        filtering.chkEnableURLFiltering.Checked = True
        filtering.btnImportURL.PerformClick()
        CollectionAssert.AreEqual(New String() {"a.com", "b.com"}, policy.UrlFiltering.UrlFiltering.Select(Function(u) u.Name).ToArray())
    End Sub

    <Test>
    Public Sub EditingARouterWithOneInterfaceShowsTheWarningPage()
        ' Removing the second interface leaves one, so the firewall page shows ucEditWarning.
        GlobalFunctions.SDMRouter.Interfaces.RemoveAt(1)
        Dim firewall As ucMain = Page(New ucMain)
        firewall.Button2.PerformClick()
        Dim warning As ucEditWarning = Find(Of ucEditWarning)(firewall)
        Assert.IsNotNull(warning)
        Assert.IsTrue(warning.Visible)
    End Sub

    ''' <summary>Clicks a context menu item; Mono's PerformClick doesn't raise the menu's ItemClicked.</summary>
    Private Shared Sub Pick(ByVal menu As ContextMenuStrip, ByVal item As String)
        ' Calls ToolStrip's protected OnItemClicked by reflection with the named item, which
        ' raises ItemClicked as a real click would.
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(menu, New Object() {New ToolStripItemClickedEventArgs(menu.Items(item))})
    End Sub
End Class

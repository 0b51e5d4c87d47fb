Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports NUnit.Framework
Imports NetSimSDM
Imports SDMClasses

''' <summary>
''' The Intrusion Prevention task's jobs through its own pages, hosted as Main hosts them. Modal
''' dialogs are answered by a handler that a timer runs inside their loop.
''' </summary>
<TestFixture, Apartment(ApartmentState.STA)>
Public Class IpsTests
    Private _window As Form
    Private _task As intprev
    Private _edit As intprev_edit
    ''' <summary>
    ''' Only one handler is pending at a time. It runs synchronously inside the tick and is cleared
    ''' only when it returns True; a handler returning False stays and is tried on the next visible
    ''' form.
    ''' </summary>
    Private _dialog As Func(Of Form, Boolean)
    Private WithEvents _ticker As New System.Windows.Forms.Timer With {.Interval = 100}

    <OneTimeSetUp>
    Public Sub ShowTheTask()
        ' The extra interface is added to the shared global router before the task is built. The
        ' policies test expects it as the last row.
        GlobalFunctions.SDMRouter.Interfaces.Add(New InterfaceZ With {.Name = "FastEthernet0/9"})
        _window = New Form With {.ClientSize = New Drawing.Size(800, 640)}
        _task = New intprev With {.Dock = DockStyle.Fill}
        _window.Controls.Add(_task)
        _window.Show()
        ' Assumes intprev has already created its edit page among its child controls.
        _edit = FindAll(Of intprev_edit)(_task).First()
        _ticker.Start()
    End Sub

    <OneTimeTearDown>
    Public Sub CloseTheTask()
        _ticker.Stop()
        _window.Close()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _ticker.Tick
        If _dialog Is Nothing Then Return
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            ' The main window is skipped. The handler runs inside the active modal loop, so it can
            ' press a dialog's buttons and close it before the test's call returns.
            If f.Visible AndAlso f IsNot _window AndAlso _dialog(f) Then
                _dialog = Nothing
                Return
            End If
        Next
    End Sub

    ''' <summary>Shows the signatures of a category of the tree, found by its text.</summary>
    Private Function ShowCategory(ByVal text As String) As DataGridView
        ' The edit page and the view Button3 selects are reopened on each call, so this works
        ' whatever page an earlier test left shown.
        _task.Button_EditIPS.PerformClick()
        _edit.Button3.PerformClick()
        ' This is a breadth-first search from the roots that stops at the first node whose text
        ' matches. If no node matches, the queue empties and Peek throws
        ' InvalidOperationException.
        Dim nodes As New Queue(Of TreeNode)(_edit.TreeView1.Nodes.Cast(Of TreeNode))
        While nodes.Peek().Text <> text
            For Each child As TreeNode In nodes.Dequeue().Nodes
                nodes.Enqueue(child)
            Next
        End While
        ' Setting SelectedNode raises the tree's selection events; the grid returned afterwards
        ' shows that category.
        _edit.TreeView1.SelectedNode = nodes.Peek()
        Return _edit.Sig.DataGridView2
    End Function

    Private Shared Function NamesOf(ByVal grid As DataGridView) As List(Of String)
        ' Column 5 holds the signature name.
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(5).Value)).ToList()
    End Function

    ''' <summary>Clicks the grid's row of the named signature, as a user does.</summary>
    Private Function ClickSignature(ByVal grid As DataGridView, ByVal name As String) As ISignatureEngine
        Dim row As Integer = NamesOf(grid).IndexOf(name)
        ' With cutOverflow False the rectangle is the cell's full area in grid client coordinates;
        ' the click lands 2 pixels inside its top-left corner.
        Dim cell As Drawing.Rectangle = grid.GetCellDisplayRectangle(5, row, False)
        ' Invoking the protected OnMouseUp raises MouseUp with a left-button press at that point,
        ' as a real click would.
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(grid, New Object() {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)})
        ' The signature is taken from the list by name rather than from the grid, so the test can
        ' read what the dialogs changed on it.
        Return _edit.Sig.SigTreeData.SignatureList.First(Function(s) s.SigName = name)
    End Function

    <Test>
    Public Sub SignaturesAreBrowsedByCategoryAndAFieldIsEditedAndSaved()
        ' The resource's signatures are filed under the tree's first leaf category.
        CollectionAssert.AreEqual(New String() {"ICMP Echo Request", "ICMP Network Sweep", "TCP SYN/FIN Packet", "Half-open SYN Attack", "WWW cmd.exe Access", "WWW IIS Unicode Attack"},
                                  NamesOf(ShowCategory("General UNIX")))
        CollectionAssert.AreEqual(New String() {"Impossible IP packet"}, NamesOf(ShowCategory("Basic")))
        ' A parent category shows its children's signatures once each, sorted by Sig ID.
        Dim all As List(Of String) = NamesOf(ShowCategory("All Categories"))
        ' The root category gathers every category's signatures, eleven in all, each listed once.
        Assert.AreEqual(11, all.Count)
        Assert.AreEqual("Loose Src Rte", all(0))

        ' The cast to the concrete type gives access to SigVersion.
        Dim signature As AtomicL3IPSignature = CType(ClickSignature(ShowCategory("Basic"), "Impossible IP packet"), AtomicL3IPSignature)
        Dim locked As Boolean
        _dialog = Function(f)
                      Dim edit As Form_EditSignature = CType(f, Form_EditSignature)
                      Dim version As TextBox = FindAll(Of TextBox)(edit).First(Function(t) t.Name = "Control_SigVersion")
                      ' Records whether the version field starts locked; the assertion is made
                      ' after the dialog closes.
                      locked = Not version.Enabled
                      ' Its lock icon stands on the same row; a click unlocks the field.
                      Dim icon As PictureBox = FindAll(Of PictureBox)(edit.Panel_Edit).First(Function(p) p.Top = version.Top + 2)
                      GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(icon, New Object() {EventArgs.Empty})
                      version.Text = "3.0"
                      edit.Button_Ok.PerformClick()
                      Return True
                  End Function
        ' Button_Edit opens the dialog modally and returns once the handler has pressed OK.
        _edit.Sig.Button_Edit.PerformClick()
        Assert.IsTrue(locked)
        Assert.AreEqual("3.0", signature.SigVersion)
        ' OK writes the new version into the signature and marks it Changed.
        Assert.IsTrue(signature.Changed)
    End Sub

    <Test>
    Public Sub ASignatureIsGivenActionsAndItsDetailsShown()
        Dim grid As DataGridView = ShowCategory("General UNIX")
        Dim signature As ISignatureEngine = ClickSignature(grid, "ICMP Echo Request")
        _dialog = Function(f)
                      Dim actions As CheckedListBox = CType(f, AssignActions).CheckedListBox_Actions
                      ' The list's items are the enum values themselves, so IndexOf finds Deny by
                      ' value.
                      actions.SetItemChecked(actions.Items.IndexOf(ISignatureEngine.EventActionType.Deny), True)
                      CType(f, AssignActions).Button_Ok.PerformClick()
                      Return True
                  End Function
        ' ToolStripMenuItem1 opens AssignActions for the clicked signature.
        _edit.Sig.ToolStripMenuItem1.PerformClick()
        CollectionAssert.Contains(signature.EventAction, ISignatureEngine.EventActionType.Deny)
        Assert.IsTrue(signature.Changed)
        ' Column 6 shows the actions as text, updated once the dialog has closed.
        StringAssert.Contains("Deny", CStr(grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(5).Value) = "ICMP Echo Request").Cells(6).Value))

        ' The details pane starts hidden; the Details button shows and hides it.
        Assert.IsTrue(_edit.Sig.SplitContainer1.Panel2Collapsed)
        _edit.Sig.Button_Details.PerformClick()
        Assert.IsFalse(_edit.Sig.SplitContainer1.Panel2Collapsed)
        _edit.Sig.Button_Details.PerformClick()
        Assert.IsTrue(_edit.Sig.SplitContainer1.Panel2Collapsed)
    End Sub

    <Test>
    Public Sub ASignatureWithoutActionsOpensForEditing()
        Dim grid As DataGridView = ShowCategory("General UNIX")
        Dim signature As ISignatureEngine = ClickSignature(grid, "ICMP Network Sweep")
        _dialog = Function(f)
                      Dim actions As CheckedListBox = CType(f, AssignActions).CheckedListBox_Actions
                      ' Every item is unchecked, so no action is left.
                      For i As Integer = 0 To actions.Items.Count - 1
                          actions.SetItemChecked(i, False)
                      Next
                      CType(f, AssignActions).Button_Ok.PerformClick()
                      Return True
                  End Function
        _edit.Sig.ToolStripMenuItem1.PerformClick()
        ' The actions come back as an empty collection, not Nothing.
        CollectionAssert.IsEmpty(signature.EventAction)
        ClickSignature(grid, "ICMP Network Sweep")
        Dim shown As Boolean
        _dialog = Function(f)
                      shown = TypeOf f Is Form_EditSignature
                      ' If a different form appeared, the cast would throw inside the tick; shown
                      ' records which form it was.
                      CType(f, Form_EditSignature).Button_Cancel.PerformClick()
                      Return True
                  End Function
        _edit.Sig.Button_Edit.PerformClick()
        Assert.IsTrue(shown)
    End Sub

    <Test>
    Public Sub PoliciesAndGlobalSettingsShowTheRoutersDataAndTheWizardStaysShut()
        _task.Button_EditIPS.PerformClick()
        _edit.Button1.PerformClick()
        Dim policies As DataGridView = _edit.IPS.DataGridView2
        ' There is one policy row per router interface, ending with FastEthernet0/9 added at
        ' setup.
        Assert.AreEqual(GlobalFunctions.SDMRouter.Interfaces.Count, policies.Rows.Count)
        Assert.AreEqual("FastEthernet0/9", CStr(policies.Rows(policies.Rows.Count - 1).Cells("InterfaceName").Value))
        _edit.Button2.PerformClick()
        Assert.AreEqual("Syslog", CStr(_edit.Globals.DataGridView_IPSPolicies.Rows(0).Cells("ItemName").Value))

        _task.Button_CreateIPS.PerformClick()
        ' The create page's Button1 starts disabled, so its wizard cannot be opened.
        Assert.IsFalse(FindAll(Of intprev_create)(_task).First().Button1.Enabled)
    End Sub

End Class

' Edits application-security inspection policies on a private copy of the router and delivers the
' resulting configuration commands. Loading clones the shared SDMRouter into m_workingRouter,
' refills the policy list and shows either the editor or the warning control in pnlAppSecurity.
' Adding, cloning, deleting and associating policies change only the working copy. BuildOutput
' compares the working copy with SDMRouter to fill m_DeliveryCommands, and
' Delivery.ShowConfiguration receives those commands together with ChangeMyRouter, which copies
' the working router over SDMRouter. Reloading through the load handler or Reset reclones
' SDMRouter, so any unapplied edits are lost.
Imports SDMClasses

Namespace Configure.FirewallAndAcl.AppSec
Public Class ucAppSec
    Implements IDelivery

    ' ##################################################################################################################################
    ' ############  I D E L I V E R Y   E L E M E N T S  ###############################################################################
    Public m_workingRouter As SDMClasses.Router

    ''' <summary>
    ''' Only BuildOutput fills this list, and it clears it first, so each delivery carries only the
    ''' latest set of differences.
    ''' </summary>
    Private m_DeliveryCommands As List(Of String) = New List(Of String)
    ' ############  E N D   I D E L I V E R Y   E L E M E N T S  #######################################################################
    ' ##################################################################################################################################

    Private ucWarning As New ucAppSecWarning
    ''' <summary>
    ''' Both child controls are created once and reused for the life of this control; the load, add
    ''' and delete paths pick one of them with LoadControl.
    ''' </summary>
    Private ucEdit As New ucAppSecEdit

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        AddNewControl(ucEdit, pnlAppSecurity, 0, 0)

        ' Both controls sit at the same position in the same panel.
        AddNewControl(ucWarning, pnlAppSecurity, 0, 0)

    End Sub

    ''' <summary>
    ''' Apply, Discard and Reset also call this handler. Recloning SDMRouter here replaces
    ''' m_workingRouter and drops every change it held.
    ''' </summary>
    Private Sub firewallandacl_appsec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'this should be at the beginning of every panel on initial load
        m_workingRouter = SDMRouter.Clone

        'fill the policy list
        updatePolicyList()
        ' The list can be empty while the router still holds policies, because updatePolicyList
        ' hides names containing "default". In that case the warning control is shown.
        If boxPolicies.Items.Count > 0 Then
            boxPolicies.SelectedIndex = 0
            ucEdit.setPolicy(boxPolicies.SelectedItem.ToString, m_workingRouter)
            LoadControl(ucEdit)
        Else
            LoadControl(ucWarning)
        End If

    End Sub

    Private Sub btnApplyChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyChanges.Click
        'this should be at the beginning of every panel's btnApply form button
        If Not m_workingRouter.ValueEquals(SDMRouter) Then
            BuildOutput()
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, m_DeliveryCommands)
            ' If the two routers still differ after delivery, the panel reloads from SDMRouter and
            ' the working edits are dropped.
            If Not m_workingRouter.ValueEquals(SDMRouter) Then firewallandacl_appsec_Load(New Object, New System.EventArgs)
        End If
    End Sub

    Private Sub btnDiscardChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscardChanges.Click
        ' Confirmation is asked only when there is something to discard; otherwise the click does
        ' nothing.
        If Not m_workingRouter.ValueEquals(SDMRouter) Then
            Dim frmDisc As New frmWarningDialogYesNo("This will discard all changes you have made to Firewall Policies/ACLs. Are you sure?")
            frmDisc.Text = "SDM Confirmation Dialog"
            If frmDisc.ShowDialog = Windows.Forms.DialogResult.Yes Then
                firewallandacl_appsec_Load(New Object, New System.EventArgs)
            End If
        End If
    End Sub

    'form button
    Private Sub btnGlobalSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlobalSettings.Click
        ' The dialog receives the working router's timeouts object. BuildOutput diffs that object
        ' against SDMRouter's, so any edits made to it become commands.
        Dim frm As New frmGlobalTimeouts(m_workingRouter.TimeoutsAndThresholds)
        frm.ShowDialog()
    End Sub


    'context menu
    Private Sub btnAction_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnAction.MouseClick
        cmsAction.Show(e.Location)
    End Sub

    Private Sub cmsAction_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsAction.Opened
        ' The items at index 1 and 2 are switched off whenever the list is empty. The item at
        ' index 0 is never changed here.
        If boxPolicies.Items.Count = 0 Then
            cmsAction.Items(1).Enabled = False
            cmsAction.Items(2).Enabled = False
        Else
            cmsAction.Items(1).Enabled = True
            cmsAction.Items(2).Enabled = True
        End If

        ' This moves the menu to the pointer's screen position and overrides the location that was
        ' passed to Show.
        cmsAction.Left = Cursor.Position.X
        cmsAction.Top = Cursor.Position.Y
    End Sub

    Private Sub cmsAction_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsAction.ItemClicked
        ' The handler dispatches on the item's Name; an item with any other name does nothing.
        If e.ClickedItem.Name = "AddToolStripMenuItem" Then
            addPolicy()
        ElseIf e.ClickedItem.Name = "DeleteToolStripMenuItem" Then
            deletePolicy()

        ElseIf e.ClickedItem.Name = "CloneToolStripMenuItem" Then
            clonePolicy()
        End If
    End Sub

    Private Sub btnAssociate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssociate.Click
        ' Pending changes are applied or discarded before the dialog opens. A discard reloads the
        ' panel and the list first.
        If areChangesPending() Then ApplyOrDiscardChanges() 'applies or discards any changes on the current panel

        If boxPolicies.Items.Count > 0 Then

            Dim frm As New frmAssociate(m_workingRouter.AppSecPolicies.Item(boxPolicies.SelectedItem.ToString))

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                associatePolicy(frm)
            End If
        End If

    End Sub

    Private Sub boxPolicies_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles boxPolicies.SelectionChangeCommitted
        ' This overload takes the policy collection and a name, unlike the call in the load
        ' handler, which takes the name and the router.
        ucEdit.setPolicy(m_workingRouter.AppSecPolicies, boxPolicies.SelectedItem.ToString)
    End Sub

    ''' <summary>
    ''' The new policy is added to the working router before its edit dialog opens and is removed by
    ''' name if that dialog is not accepted. For example, naming a policy "p1" and then cancelling
    ''' leaves AppSecPolicies as it was before.
    ''' </summary>
    Private Sub addPolicy()
        Dim frm As New frmPolicyName
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim pname As String = frm.txtPolicyName.Text

            Dim policy As New SDMClasses.AppSec.Policy
            policy.Initialize()
            policy.Name = pname

            m_workingRouter.AppSecPolicies.Add(policy.Name, policy)

            Dim editFrm As New frmAppSecEditContainer(policy)
            If editFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
                'the policy was accepted, so refresh the list and show it
                updatePolicyList()
                boxPolicies.SelectedItem = pname
                ucEdit.setPolicy(m_workingRouter.AppSecPolicies, pname)
                LoadControl(ucEdit)
            Else
                m_workingRouter.AppSecPolicies.Remove(pname)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A checked, editable Inbound or Outbound cell sets that interface's policy for that direction
    ''' to form.Policy. Unchecked cells leave the interface as it is, so this method only attaches
    ''' policies and never detaches them.
    ''' </summary>
    Private Sub associatePolicy(ByVal form As frmAssociate)
        For Each row As DataGridViewRow In form.dgvAssociate.Rows
            ' Each check cell must hold a value, since Equals on a Nothing value throws. A direction
            ' that the dialog locked because it already has a policy keeps that policy.
            If row.Cells("clmInbound").Value.Equals(True) AndAlso Not row.Cells("clmInbound").ReadOnly Then
                m_workingRouter.GetInterface(row.Cells("clmInterface").Value.ToString).AppSecPolicyIn = form.Policy
            End If

            If row.Cells("clmOutbound").Value.Equals(True) AndAlso Not row.Cells("clmOutbound").ReadOnly Then
                m_workingRouter.GetInterface(row.Cells("clmInterface").Value.ToString).AppSecPolicyOut = form.Policy
            End If
        Next
    End Sub

    Private Sub deletePolicy()
        If boxPolicies.SelectedItem IsNot Nothing Then

            Dim policy As SDMClasses.AppSec.Policy = m_workingRouter.AppSecPolicies(boxPolicies.SelectedItem.ToString)
            ' Deletion is refused while any interface in the working copy uses this policy.
            If policy.isAssociated(m_workingRouter.Interfaces) Then
                Dim frm As New frmWarningDialogOK("Can not delete this inspection rule " & boxPolicies.SelectedItem.ToString & " since it is being used by an interface. To delete this rule, first go to Interfaces/Connections, then detach this inspection rule.")
                frm.ShowDialog()
            Else
                m_workingRouter.AppSecPolicies.Remove(boxPolicies.SelectedItem.ToString)
                updatePolicyList()
                If boxPolicies.Items.Count = 0 Then
                    LoadControl(ucWarning)
                Else
                    ' After a delete, the selection moves to the last listed policy.
                    boxPolicies.SelectedIndex = boxPolicies.Items.Count - 1
                    ucEdit.setPolicy(m_workingRouter.AppSecPolicies, boxPolicies.SelectedItem.ToString)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This relies on a selected policy; the menu disables two of its items when the list is empty.
    ''' The new policy gets the chosen name and the selected policy's contents, and it is added
    ''' without an edit dialog.
    ''' </summary>
    Private Sub clonePolicy()
        'go choose the policy name
        Dim nameForm As New frmPolicyName
        If nameForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim policyName As String = nameForm.txtPolicyName.Text

            Dim policy As New SDMClasses.AppSec.Policy
            policy.Initialize()
            policy.Name = policyName
            policy.CopyPolicy(m_workingRouter.AppSecPolicies(boxPolicies.SelectedItem.ToString))
            m_workingRouter.AppSecPolicies.Add(policyName, policy)

            updatePolicyList()
            ucEdit.setPolicy(m_workingRouter.AppSecPolicies, policyName)
            boxPolicies.SelectedItem = policyName
        End If
    End Sub

    ''' <summary>
    ''' Names are matched with a case-sensitive Contains. "default-app" is hidden, while "Default"
    ''' is listed. Hidden policies stay in the router and in the diffs, but they cannot be selected,
    ''' edited, cloned or deleted from this panel.
    ''' </summary>
    Private Sub updatePolicyList()
        boxPolicies.Items.Clear()
        For Each policy As SDMClasses.AppSec.Policy In m_workingRouter.AppSecPolicies.Values
            'name does not contain default then add it
            If Not policy.Name.Contains("default") Then
                boxPolicies.Items.Add(policy.Name)
            End If
        Next
    End Sub

    Public Function areChangesPending() As Boolean
        Return Not (m_workingRouter.ValueEquals(SDMRouter))
    End Function

    ''' <summary>
    ''' Returns False only after a discard, which also reloads the panel. Apply returns True, and so
    ''' does any other result, in which case the changes stay pending.
    ''' </summary>
    Public Function ApplyOrDiscardChanges() As Boolean
        Dim frm As New frmUnappliedChanges("There are changes to the configuration that have not been applied to the router." & vbNewLine & "Please select one of the following actions.")
        frm.ShowDialog()
        If frm.ButtonClicked = "apply" Then
            BuildOutput()
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, m_DeliveryCommands)
        ElseIf frm.ButtonClicked = "discard" Then
            Reset()
            Return False
        End If
        Return True
    End Function

    Public Sub Reset()
        firewallandacl_appsec_Load(New Object, New System.EventArgs)
    End Sub

    Public Function ChangeMyRouter() As Boolean Implements IDelivery.ChangeMyRouter
        ' SDMRouter receives a clone rather than the working object itself, so later edits to
        ' m_workingRouter do not reach it until the next delivery.
        SDMRouter = m_workingRouter.Clone
    End Function

    ''' <summary>
    ''' Commands are built in a fixed order: timeouts, then policy differences, then interface
    ''' bindings, so policy commands come before the bindings that name them. Any exception returns
    ''' False and may leave the list only partly filled.
    ''' </summary>
    Public Function BuildOutput() As Boolean Implements IDelivery.BuildOutput
        Try
            m_DeliveryCommands.Clear()
            m_DeliveryCommands.AddRange(m_workingRouter.TimeoutsAndThresholds.getDifferences(SDMRouter.TimeoutsAndThresholds))
            m_DeliveryCommands.AddRange(SDMClasses.AppSec.Policy.getDifferences(m_workingRouter.AppSecPolicies, SDMRouter.AppSecPolicies))
            m_DeliveryCommands.AddRange(EditFirewall.ucEdit.GetBindingCommands(m_workingRouter, SDMRouter))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub LoadRealData() Implements IDelivery.LoadRealData

    End Sub

End Class
End Namespace

' Edits a router's firewall: access lists (the services grid) and inspection policies (the
' applications grid) on a chosen pair of From and To interfaces. Every edit goes to
' m_workingRouter, a clone of SDMRouter. Apply has BuildOutput diff the working router against
' SDMRouter and passes the commands to Delivery.ShowConfiguration with ChangeMyRouter as the
' callback. Discard and Reset clone SDMRouter again. Most edits end by raising InterfacesChanged
' with the inbound and outbound interfaces so a listener can redraw. The copy, cut and paste
' handlers share m_cutLine, and the policy handlers share m_currentPolicy.
Imports NetSimSDM.Common
Imports NetSimSDM.Configure.FirewallAndAcl
Imports SDMClasses
Imports SDMClasses.AppSec.Policy
Imports System.Collections.Generic
Imports System.ComponentModel

Namespace Configure.FirewallAndAcl.EditFirewall

''' <summary>
'''In this part of ucEdit:
''' got some helper/extra methods
''' </summary>
''' <remarks></remarks>
Partial Public Class ucEdit
    Inherits System.Windows.Forms.UserControl
    Implements IDelivery

    ''' <summary>
    ''' One shared empty 16 by 16 image for the log column, shown on rows that are not logged in
    ''' place of the logging icon.
    ''' </summary>
    Private Shared ReadOnly s_blankLogImage As New Bitmap(16, 16)

    ''' <summary>
    ''' Leaving the details button restores a resting image. If its tag was "highlight" (details
    ''' view chosen), it keeps the pressed "down" look. Any other tag goes back to "norm", which
    ''' btnApplicationsDetails_Click then ignores because it acts only on "hover".
    ''' </summary>
    Private Sub btnApplicationsDetails_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsDetails.MouseLeave
        If btnApplicationsDetails.BackgroundImage.Tag Is "highlight" Then
            btnApplicationsDetails.BackgroundImage = My.Resources.intandcon_details_down
            btnApplicationsDetails.BackgroundImage.Tag = "down"
        Else
            btnApplicationsDetails.BackgroundImage = My.Resources.intandcon_details_norm
            btnApplicationsDetails.BackgroundImage.Tag = "norm"
        End If
    End Sub

    ''' <summary>
    ''' One handler serves both interface detail buttons; the sender is cast to Button to find which
    ''' one to repaint.
    ''' </summary>
    Private Sub InterfaceDetailsButtons_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrom.MouseEnter, btnTo.MouseEnter
        Dim btn As Button = CType(sender, Button)
        btn.BackgroundImage = My.Resources.firewallandacl_edit_details_hover
    End Sub

    Private Sub InterfaceDetailsButtons_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFrom.MouseLeave, btnTo.MouseLeave
        Dim btn As Button = CType(sender, Button)
        btn.BackgroundImage = My.Resources.firewallandacl_edit_details_norm
    End Sub

    ''' <summary>
    ''' The enter and leave pairs below each swap a button between its hover or "up" image and its
    ''' resting or "down" image, with no state kept between events.
    ''' </summary>
    Private Sub btnApplyFirewall_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyFirewall.MouseEnter
        btnApplyFirewall.BackgroundImage = My.Resources.apply_firewall_up
    End Sub

    Private Sub btnApplyFirewall_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyFirewall.MouseLeave
        btnApplyFirewall.BackgroundImage = My.Resources.apply_firewall_down
    End Sub

    Private Sub btnPaste_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesPaste.MouseEnter
        btnServicesPaste.BackgroundImage = My.Resources.firewallandacl_paste_up
    End Sub

    Private Sub btnPaste_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesPaste.MouseLeave
        btnServicesPaste.BackgroundImage = My.Resources.firewallandacl_paste_down
    End Sub

    Private Sub btnCopy_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesCopy.MouseEnter
        btnServicesCopy.BackgroundImage = My.Resources.firewallandacl_copy_up
    End Sub

    Private Sub btnCopy_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesCopy.MouseLeave
        btnServicesCopy.BackgroundImage = My.Resources.firewallandacl_copy_down
    End Sub

    Private Sub btnCut_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesCut.MouseEnter
        btnServicesCut.BackgroundImage = My.Resources.firewallandacl_cut_up
    End Sub

    Private Sub btnCut_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesCut.MouseLeave
        btnServicesCut.BackgroundImage = My.Resources.firewallandacl_cut_down
    End Sub

    Private Sub btnAdd_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesAdd.MouseEnter
        btnServicesAdd.BackgroundImage = My.Resources.intandcon_add_hover
    End Sub

    Private Sub btnAdd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesAdd.MouseLeave
        btnServicesAdd.BackgroundImage = My.Resources.intandcon_add_norm
    End Sub

    Private Sub btnEdit_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesEdit.MouseEnter
        btnServicesEdit.BackgroundImage = My.Resources.intandcon_edit_hover
    End Sub

    Private Sub btnEdit_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesEdit.MouseLeave
        btnServicesEdit.BackgroundImage = My.Resources.intandcon_edit_norm
    End Sub

    ''' <summary>
    ''' Called when the page loads. Sets up everything for the user.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub firewallandacl_edit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'set up all the inital data to get it ready for the default view.
        Reset()
    End Sub

    ''' <summary>
    ''' Called when the user wants to add an SDM default inspection policy.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub AddSDMDefaultToolStripMenuItem_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles AddSDMDefaultToolStripMenuItem.DropDownItemClicked
        ' The menu text picks one of the router's built-in policies by key. Text matching none of
        ' the three leaves m_currentPolicy as it was, so the copy below is then made from whatever
        ' policy was current. A missing key is rethrown, so none of the steps below run.
        Try
            Dim clickedItem As String = e.ClickedItem.Text

            If clickedItem = "High Security" Then
                m_currentPolicy = m_workingRouter.AppSecPolicies("default_high")
            ElseIf clickedItem = "Medium Security" Then
                m_currentPolicy = m_workingRouter.AppSecPolicies("default_medium")
            ElseIf clickedItem = "Low Security" Then
                m_currentPolicy = m_workingRouter.AppSecPolicies("default_low")
            End If
        Catch ex As KeyNotFoundException
            Throw ex
        End Try

        ' A separate Policy object receives the default's contents, so the renaming below lands on
        ' the new object and not on the entry stored under the default key.
        Dim defaultCopy As New SDMClasses.AppSec.Policy
        defaultCopy.CopyPolicy(m_currentPolicy)
        m_currentPolicy = defaultCopy

        ' With DEFAULT_POLICY_NUMBER at 3, the name is sdm_ins_in_3 and the counter moves to 4.
        ' The "Add..." menu draws from the same counter, so the two paths never reuse a number
        ' between them.
        m_currentPolicy.Name = "sdm_ins_in_" & DEFAULT_POLICY_NUMBER.ToString
        'increment our default policy number to prevent name clashes & make sure to add the new policy to our config.
        DEFAULT_POLICY_NUMBER += 1
        ' Registering the policy in AppSecPolicies is what lets BuildOutput's policy diff emit it
        ' along with its binding.
        m_workingRouter.AppSecPolicies.Add(m_currentPolicy.Name, m_currentPolicy)

        'do the binding stuff, now.
        m_workingRouter.GetInterface(boxFrom.SelectedItem.ToString).AppSecPolicyIn = m_currentPolicy

        'raise an event to let the diagram know it needs to be redrawn
        RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
    End Sub

    ''' <summary>
    ''' An empty policy list clears the inspection rule label. When the list still has rows, the
    ''' label is left as it was.
    ''' </summary>
    Private Sub bindAppSec_ListChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ListChangedEventArgs) Handles bindAppSec.ListChanged
        If bindAppSec.List.Count = 0 Then
            lblInspectionRuleName.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Switching between the inbound and outbound entries reloads the services grid for the current
    ''' traffic flow.
    ''' </summary>
    Private Sub boxServicesInterfaceList_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxServicesInterfaceList.SelectionChangeCommitted
        updateDgvServices(m_trafficFlow)
    End Sub

    ''' <summary>
    ''' e.Location is relative to the button; cmsApplicationsAdd_Opened then moves the menu to the
    ''' cursor's screen position.
    ''' </summary>
    Private Sub btnApplicationsAdd_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnApplicationsAdd.MouseClick
        cmsApplicationsAdd.Show(e.Location)
    End Sub

    Private Sub btnApplicationsDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsDelete.Click
        ' Nothing happens without a current row, because the removal index comes from it.
        If dgvApplications.CurrentRow IsNot Nothing Then
            ' Deleting the only row removes the whole policy: after confirmation, both directions
            ' on every interface are unbound, and then the row and the router's entry under that
            ' name go. With more rows, only the row goes, with no prompt. InterfacesChanged is
            ' raised either way, even after No.
            If dgvApplications.RowCount = 1 Then
                Dim warning As New frmWarningDialogYesNo("Are you sure you want to delete the selected rule (" & m_currentPolicy.Name & ")? The inspection rule will be automatically disassociated from any interface that is associated with it. Click Yes to confirm, No to quit.")
                If warning.ShowDialog() = DialogResult.Yes Then
                    For Each iface As InterfaceZ In m_workingRouter.Interfaces
                        ' The match is by value, so an interface holding a distinct Policy object
                        ' with the same contents is also unbound.
                        If iface.AppSecPolicyIn IsNot Nothing AndAlso iface.AppSecPolicyIn.ValueEquals(m_currentPolicy) Then
                            iface.AppSecPolicyIn = Nothing
                        End If
                        If iface.AppSecPolicyOut IsNot Nothing AndAlso iface.AppSecPolicyOut.ValueEquals(m_currentPolicy) Then
                            iface.AppSecPolicyOut = Nothing
                        End If
                    Next
                    bindAppSec.RemoveAt(dgvApplications.CurrentRow.Index)
                    m_workingRouter.AppSecPolicies.Remove(m_currentPolicy.Name)
                End If
            Else
                bindAppSec.RemoveAt(dgvApplications.CurrentRow.Index)
            End If
            RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
        End If
    End Sub

    Private Sub btnApplicationsDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsDetails.Click
        ' The details view shows the Alert, Audit and Timeout columns. It acts only when the tag
        ' is "hover", and it sets the summary button to "norm", so the two buttons behave as a
        ' pair where one is chosen.
        If btnApplicationsDetails.BackgroundImage.Tag Is "hover" Then
            btnApplicationsDetails.BackgroundImage = My.Resources.intandcon_details_down_highlight
            btnApplicationsDetails.BackgroundImage.Tag = "highlight"
            btnApplicationsSummary.BackgroundImage = My.Resources.intandcon_summary_norm
            btnApplicationsSummary.BackgroundImage.Tag = "norm"
            dgvApplications.Columns("AlertDataGridViewTextBoxColumn").Visible = True
            dgvApplications.Columns("AuditDataGridViewTextBoxColumn").Visible = True
            dgvApplications.Columns("TimeoutDataGridViewTextBoxColumn").Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs from the button and from a double-click on a grid cell. The edit works on a copy, so
    ''' Cancel leaves the router untouched. On OK the copy replaces the entry under the same name,
    ''' and every interface holding the old object (compared by reference) is moved to the copy.
    ''' Only the applications grid is refreshed; no InterfacesChanged is raised.
    ''' </summary>
    Private Sub btnApplicationEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsEdit.Click, dgvApplications.CellDoubleClick
        Dim editPolicy As New SDMClasses.AppSec.Policy
        editPolicy.CopyPolicy(m_currentPolicy)
        ' The name is set explicitly so that the copy goes back under the same AppSecPolicies key.
        editPolicy.Name = m_currentPolicy.Name
        Dim editForm As New NetSimSDM.Configure.FirewallAndAcl.AppSec.frmAppSecEditContainer(editPolicy)
        If editForm.ShowDialog() = DialogResult.OK Then
            m_workingRouter.AppSecPolicies(m_currentPolicy.Name) = editPolicy
            For Each iface As InterfaceZ In m_workingRouter.Interfaces
                If iface.AppSecPolicyIn Is m_currentPolicy Then iface.AppSecPolicyIn = editPolicy
                If iface.AppSecPolicyOut Is m_currentPolicy Then iface.AppSecPolicyOut = editPolicy
            Next
            m_currentPolicy = editPolicy
            updateDgvApplications()
        End If
    End Sub

    Private Sub btnApplicationsSummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplicationsSummary.Click
        ' Mirrors btnApplicationsDetails_Click: choosing the summary view hides the three detail
        ' columns and puts the details button back to "norm".
        If btnApplicationsSummary.BackgroundImage.Tag Is "hover" Then
            btnApplicationsSummary.BackgroundImage = My.Resources.intandcon_summary_down_highlight
            btnApplicationsSummary.BackgroundImage.Tag = "highlight"
            btnApplicationsDetails.BackgroundImage = My.Resources.intandcon_details_norm
            btnApplicationsDetails.BackgroundImage.Tag = "norm"
            dgvApplications.Columns("AlertDataGridViewTextBoxColumn").Visible = False
            dgvApplications.Columns("AuditDataGridViewTextBoxColumn").Visible = False
            dgvApplications.Columns("TimeoutDataGridViewTextBoxColumn").Visible = False
        End If
    End Sub

    Private Sub btnApplyChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyChanges.Click
        ' Nothing is built or shown when the working router already equals SDMRouter by value.
        If Not m_workingRouter.ValueEquals(SDMRouter) Then
            BuildOutput()
            ' ChangeMyRouter is the callback that makes SDMRouter a clone of the working router
            ' once the commands are delivered.
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, m_deliveryCommands)
            ' If the routers still differ after the dialog, ChangeMyRouter did not run. The
            ' pending edits are then dropped by cloning SDMRouter again, and the interfaces are
            ' reloaded.
            If Not m_workingRouter.ValueEquals(SDMRouter) Then
                m_workingRouter = SDMRouter.Clone()
                updateCurrentInterfaces()
            End If
        End If
    End Sub

    Private Sub btnApplyFirewall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApplyFirewall.Click
        Dim warning As frmWarningDialogYesNo
        ' The dialog text names the inside and outside interfaces. Both must already be loaded
        ' into m_inboundInterface and m_outboundInterface before this runs.
        warning = New frmWarningDialogYesNo("SDM will apply firewall configuration to the following interfaces:" & vbNewLine & vbNewLine & _
            "Inside (Trusted) Interface: " & m_inboundInterface.Name & vbNewLine & vbNewLine & _
            "*Apply inbound SDM default application security configuration." & vbNewLine & vbNewLine & _
            "*Apply inbound ACL (Anti-spoofing, broadcast, local loopback, etc.)." & vbNewLine & vbNewLine & vbNewLine & _
            "Outside (Untrusted) Interface: " & m_outboundInterface.Name & vbNewLine & vbNewLine & _
            "*Apply inbound access list to deny returning traffic." & vbNewLine & vbNewLine & _
            "Would you like to proceed?")
        warning.MaximumSize = New Size(500, 350)
        warning.Size = New Size(500, 350)
        If warning.ShowDialog() = DialogResult.Yes Then
            ' On Yes, the inside interface gets the inbound ACL, the outside interface gets the
            ' outbound ACL, and the inside interface's inbound inspection is set to the default
            ' policy. The diagram is then told to redraw.
            applyFirewall(m_inboundInterface, createFirewallInboundAcl())
            applyFirewall(m_outboundInterface, createFirewallOutboundAcl())
            m_inboundInterface.AppSecPolicyIn = createFirewallInboundAppSecPolicy()
            RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
        End If
    End Sub

    ''' <summary>
    ''' The Create Firewall page's job: the default firewall on the inside and outside interfaces
    ''' named, then Apply.
    ''' </summary>
    Friend Sub CreateFirewall(ByVal insideInterface As String, ByVal outsideInterface As String)
        ' Reset first discards any pending edits, so the commands built later hold only the
        ' default firewall. updateCurrentInterfaces must run after the two selections, because the
        ' firewall handler reads the interfaces it loads. If the user answers No to the firewall
        ' dialog, the apply step finds the routers equal and does nothing.
        Reset()
        boxFrom.SelectedItem = insideInterface
        boxTo.SelectedItem = outsideInterface
        updateCurrentInterfaces()
        btnApplyFirewall_Click(Me, EventArgs.Empty)
        btnApplyChanges_Click(Me, EventArgs.Empty)
    End Sub

    Private Sub btnDiscardChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiscardChanges.Click
        ' A confirmation is shown only when there is something to discard.
        If Not m_workingRouter.ValueEquals(SDMRouter) Then
            Dim warning As New frmWarningDialogYesNo("This will discard all changes you have made to Firewall Policies/ACLs. Are you sure?")
            warning.Text = "SDM Confirmation Dialog"
            If warning.ShowDialog() = DialogResult.Yes Then
                m_workingRouter = SDMRouter.Clone()
                updateCurrentInterfaces()
            End If
        End If
    End Sub

    Private Sub btnGlobalSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGlobalSettings.Click
        ' The dialog result is not checked. Only changes made through the passed
        ' TimeoutsAndThresholds object reach BuildOutput, which diffs it against SDMRouter's.
        Dim timeoutsForm As New frmGlobalTimeouts(m_workingRouter.TimeoutsAndThresholds)
        timeoutsForm.ShowDialog()
    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        ' Go is enabled only by FromAndTo_SelectionChangeCommitted, when two different interfaces
        ' are chosen.
        updateCurrentInterfaces()
    End Sub

    Private Sub btnServicesAdd_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnServicesAdd.MouseClick
        cmsServicesAdd.Show(e.Location)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SDMHelp()
    End Sub

    Private Sub btnServicesCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesCopy.Click
        ' Copy keeps a reference to the selected line in m_cutLine. Paste inserts clones of it, so
        ' the copied row itself is never inserted twice.
        m_cutLine = CType(bindServices.List(dgvServices.CurrentRow.Index), AccessListLine)
    End Sub

    Private Sub btnServicesCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesCut.Click
        ' Cutting the only row removes the whole access list. After confirmation, the list leaves
        ' the router and is unbound from the interface matching the "inbound" or "outbound" text
        ' of the selected entry. With more rows, the line is cut with no prompt. Both paths keep
        ' the line in m_cutLine for pasting.
        If dgvServices.RowCount = 1 Then
            Dim warning As New frmWarningDialogYesNo("Are you sure you want to delete this access rule (" & lblAccessRuleName.Text & ")? This access list will be disassociated from the current interface." & vbNewLine & vbNewLine & "Click Yes to confirm, No to quit.")
            If warning.ShowDialog() = DialogResult.Yes Then
                m_cutLine = CType(bindServices(dgvServices.CurrentRow.Index), AccessListLine)
                ' The removal goes through the underlying List, which bypasses the BindingSource's
                ' change notices. ResetBindings below is what refreshes the grid.
                bindServices.List.RemoveAt(dgvServices.CurrentRow.Index)
                If boxServicesInterfaceList.SelectedItem.ToString.Contains("inbound") Then
                    ' The access list is removed from the router by the interface's reference
                    ' before that reference is cleared, because Remove needs it.
                    m_workingRouter.AccessLists.Remove(m_inboundInterface.AccessRuleIn)
                    m_inboundInterface.AccessRuleIn = Nothing
                ElseIf boxServicesInterfaceList.SelectedItem.ToString.Contains("outbound") Then
                    m_workingRouter.AccessLists.Remove(m_outboundInterface.AccessRuleOut)
                    m_outboundInterface.AccessRuleOut = Nothing
                End If
            End If
        Else
            m_cutLine = CType(bindServices(dgvServices.CurrentRow.Index), AccessListLine)
            bindServices.List.RemoveAt(dgvServices.CurrentRow.Index)
        End If
        ' Runs on every path, including after No, so the grid always matches the list.
        bindServices.ResetBindings(False)
        RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
    End Sub

    Private Sub btnServicesEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServicesEdit.Click, dgvServices.CellDoubleClick
        ' The form receives the grid's current lines, and editRule loads the selected line into
        ' it.
        Dim ruleForm As New frmAddExtendedEntryRule(CType(bindServices.List, List(Of AccessListLine)))
        ruleForm.Text = "Edit an Extended Entry Rule"
        ruleForm.editRule(CType(bindServices.List(dgvServices.CurrentRow.Index), AccessListLine))
        If ruleForm.ShowDialog() = DialogResult.OK Then
            ' The index is saved first because RemoveAt moves the current row, so the edited rule
            ' goes back into the same position.
            Dim rowIndex As Integer = dgvServices.CurrentRow.Index
            bindServices.RemoveAt(dgvServices.CurrentRow.Index)
            bindServices.Insert(rowIndex, ruleForm.createRule())
        End If
    End Sub

    Private Sub btnServicesPaste_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnServicesPaste.MouseClick
        ' The paste menu opens only after something has been copied or cut.
        If m_cutLine IsNot Nothing Then
            cmsServicesPaste.Show(e.Location)
        End If
    End Sub

    Private Sub btnViewOption_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnViewOption.MouseClick
        cmsViewOption.Show(e.Location)
    End Sub

    Private Sub cmsApplicationsAdd_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsApplicationsAdd.ItemClicked
        ' The new policy is named and registered before editing, for example sdm_ins_5 with the
        ' counter moving to 6. On OK it is bound inbound on the inside interface. On Cancel it is
        ' removed again, but the counter stays at 6, so numbers can skip.
        If e.ClickedItem.Text = "Add..." Then
            Dim editForm As NetSimSDM.Configure.FirewallAndAcl.AppSec.frmAppSecEditContainer
            Dim newPolicy As New SDMClasses.AppSec.Policy
            newPolicy.Initialize()
            newPolicy.Name = "sdm_ins_" & DEFAULT_POLICY_NUMBER.ToString
            DEFAULT_POLICY_NUMBER += 1
            m_workingRouter.AppSecPolicies.Add(newPolicy.Name, newPolicy)
            editForm = New NetSimSDM.Configure.FirewallAndAcl.AppSec.frmAppSecEditContainer(newPolicy)
            If editForm.ShowDialog() = DialogResult.OK Then
                m_inboundInterface.AppSecPolicyIn = m_workingRouter.AppSecPolicies(newPolicy.Name)
                RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
            Else
                m_workingRouter.AppSecPolicies.Remove(newPolicy.Name)
            End If
        End If
    End Sub

    Private Sub cmsApplicationsAdd_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsApplicationsAdd.Opened
        ' Moves the menu to the cursor's screen position, overriding where Show placed it from
        ' button-relative coordinates. The other Opened handlers do the same.
        cmsApplicationsAdd.Left = Cursor.Position.X
        cmsApplicationsAdd.Top = Cursor.Position.Y
    End Sub

    Private Sub cmsServicesAdd_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsServicesAdd.ItemClicked
        Dim ruleForm As frmAddExtendedEntryRule
        ' The current rules are copied into a fresh List(Of AccessListLine) for the form, whatever
        ' type the bound list is.
        Dim currentRules As New List(Of AccessListLine)
        For Each rule As Object In bindServices.List
            currentRules.Add(CType(rule, AccessListLine))
        Next
        ruleForm = New frmAddExtendedEntryRule(currentRules)
        ' The rule is placed only after the form returns OK; Cancel changes nothing.
        If ruleForm.ShowDialog() = DialogResult.OK Then
            Select Case e.ClickedItem.Text
                ' "Add New..." puts a fresh list named sdm_default on the interface matching the
                ' selected entry, then rebinds the grid to its lines, so the new rule lands in
                ' that list. cmsServicesAdd_Opened allows it only when the grid is empty, so no
                ' list with lines gets replaced.
                Case "Add New..."
                    If boxServicesInterfaceList.SelectedItem.ToString.Contains("inbound") Then
                        m_inboundInterface.AccessRuleIn = New AccessList
                        m_inboundInterface.AccessRuleIn.ExtendedName = "sdm_default"
                        bindServices.DataSource = m_inboundInterface.AccessRuleIn.ACLLines
                    Else
                        m_outboundInterface.AccessRuleOut = New AccessList
                        m_outboundInterface.AccessRuleOut.ExtendedName = "sdm_default"
                        bindServices.DataSource = m_outboundInterface.AccessRuleOut.ACLLines
                    End If
                    bindServices.Add(ruleForm.createRule())
                Case "Insert Before"
                    ' For a current row at index 2, Insert Before puts the rule at 2 and Insert
                    ' After puts it at 3.
                    bindServices.Insert(dgvServices.CurrentRow.Index, ruleForm.createRule())
                Case "Insert After"
                    bindServices.Insert(dgvServices.CurrentRow.Index + 1, ruleForm.createRule())
                Case Else
                    Throw New Exception
            End Select
            RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
        End If
    End Sub

    Private Sub cmsServicesAdd_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsServicesAdd.Opened
        cmsServicesAdd.Left = Cursor.Position.X
        cmsServicesAdd.Top = Cursor.Position.Y
        ' With no rows, only Add is offered, because the inserts need a current row to measure
        ' from. With rows, only the inserts are offered.
        Select Case dgvServices.RowCount
            Case 0
                cmsServicesAdd.Items("AddToolStripMenuItem1").Enabled = True
                cmsServicesAdd.Items("InsertBeforeToolStripMenuItem").Enabled = False
                cmsServicesAdd.Items("InsertAfterToolStripMenuItem").Enabled = False
            Case Else
                cmsServicesAdd.Items("AddToolStripMenuItem1").Enabled = False
                cmsServicesAdd.Items("InsertBeforeToolStripMenuItem").Enabled = True
                cmsServicesAdd.Items("InsertAfterToolStripMenuItem").Enabled = True
        End Select
    End Sub

    Private Sub cmsServicesPaste_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsServicesPaste.Opened
        cmsServicesPaste.Left = Cursor.Position.X
        cmsServicesPaste.Top = Cursor.Position.Y
    End Sub

    Private Sub cmsServicesPaste_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsServicesPaste.ItemClicked
        ' An empty grid has no current row, so pasting does nothing and raises no event.
        If dgvServices.CurrentRow Is Nothing Then Exit Sub
        ' A copy of the held line goes in, so pasting it twice gives two separate entries.
        Select Case e.ClickedItem.Text
            Case "Paste Before"
                bindServices.Insert(dgvServices.CurrentRow.Index, m_cutLine.Clone())
            Case "Paste After"
                bindServices.Insert(dgvServices.CurrentRow.Index + 1, m_cutLine.Clone())
        End Select
        RaiseEvent InterfacesChanged(m_inboundInterface, m_outboundInterface)
    End Sub

    Private Sub cmsViewOption_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsViewOption.ItemClicked
        If e.ClickedItem.Text.Equals("Swap From and To interface") Then
            swapInterfaces()
        ElseIf e.ClickedItem.Text.Equals("View all ACLs in traffic flow...") Then
            ' The form gets both interfaces and the traffic flow's name in lower case, for example
            ' "originating".
            Dim aclForm As New frmAclTrafficFlow(m_inboundInterface, m_outboundInterface, m_trafficFlow.ToString.ToLower)
            aclForm.ShowDialog()
        End If
    End Sub

    Private Sub cmsViewOption_Opened(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsViewOption.Opened
        cmsViewOption.Left = Cursor.Position.X
        cmsViewOption.Top = Cursor.Position.Y
        ' The second menu item is enabled only when the inside interface has an inbound ACL and
        ' the outside interface has an outbound ACL.
        If m_inboundInterface.AccessRuleIn Is Nothing OrElse m_outboundInterface.AccessRuleOut Is Nothing Then
            cmsViewOption.Items(1).Enabled = False
        Else
            cmsViewOption.Items(1).Enabled = True
        End If
    End Sub

    Private Sub dgvApplications_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvApplications.CellFormatting
        ' Only the displayed text changes; the bound values stay as they are. Alert or audit
        ' values of "default" and a timeout of 0 show as blank cells.
        Select Case dgvApplications.Columns(e.ColumnIndex).Name
            Case "AlertDataGridViewTextBoxColumn", "AuditDataGridViewTextBoxColumn"
                If e.Value.Equals("default") Then
                    e.Value = ""
                End If
            Case "TimeoutDataGridViewTextBoxColumn"
                If e.Value.Equals(0) Then
                    e.Value = ""
                End If
        End Select
    End Sub

    Private Sub dgvApplications_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles dgvApplications.Paint
        ' Recomputed on every repaint, so the first two add-menu items follow the row count: they
        ' are enabled only while the grid is empty.
        If dgvApplications.RowCount = 0 Then
            cmsApplicationsAdd.Items(0).Enabled = True
            cmsApplicationsAdd.Items(1).Enabled = True
        Else
            cmsApplicationsAdd.Items(0).Enabled = False
            cmsApplicationsAdd.Items(1).Enabled = False
        End If
    End Sub

    Private Sub dgvServices_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvServices.CellFormatting
        Dim sourceLine, destinationLine As AccessListLine
        Select Case dgvServices.Columns(e.ColumnIndex).Name
            Case "clmIcon"
                ' Rows whose action is "permit" get the green check; every other action gets the
                ' red cross.
                If dgvServices.Rows(e.RowIndex).Cells("HandlePacketDataGridViewTextBoxColumn").Value.Equals("permit") Then
                    e.Value = My.Resources.firewallandacl_green_check
                Else
                    e.Value = My.Resources.firewallandacl_red_x
                End If
            Case "SourceIPDataGridViewTextBoxColumn"
                sourceLine = CType(bindServices.List(e.RowIndex), AccessListLine)
                If sourceLine.SourceWildcard <> "" Then
                    e.Value = sourceLine.SourceIP & "/" & sourceLine.SourceWildcard
                End If
            Case "DestinationIPDataGridViewTextBoxColumn"
                destinationLine = CType(bindServices.List(e.RowIndex), AccessListLine)
                If destinationLine.DestinationWildcard <> "" Then
                    e.Value = destinationLine.DestinationIP & "/" & destinationLine.DestinationWildcard
                End If
            Case "clmLog"
                Try
                    ' Entry 0 of the interface list reads the inbound ACL of the inside interface,
                    ' and entry 1 reads the outbound ACL of the outside interface. Any other index
                    ' sets nothing. If the ACL or the line is missing, the exception is caught and
                    ' the cell keeps its value.
                    Select Case boxServicesInterfaceList.SelectedIndex
                        Case 0
                            e.Value = IIf(m_inboundInterface.AccessRuleIn.ACLLines(e.RowIndex).IsLogged, My.Resources.firewallandacl_logging, s_blankLogImage)
                        Case 1
                            e.Value = IIf(m_outboundInterface.AccessRuleOut.ACLLines(e.RowIndex).IsLogged, My.Resources.firewallandacl_logging, s_blankLogImage)
                    End Select
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' Event that is raised when an item in the "From" combobox has been selected. It is also raised when an item in the "To" combobox has been selected.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FromAndTo_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles boxFrom.SelectionChangeCommitted, boxTo.SelectionChangeCommitted
        'if they choose 2 interfaces, the Go button is enabled.
        If boxFrom.SelectedIndex > 0 AndAlso boxTo.SelectedIndex > 0 AndAlso boxFrom.SelectedIndex <> boxTo.SelectedIndex Then
            'If they choose 2 interfaces, enable the Go button.
            btnGo.Enabled = True
        Else
            'otherwise disable the go button.
            btnGo.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Event that is raised when the user clicks the interface details button.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub InterfaceDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTo.Click, btnFrom.Click
        Dim interfaceButtonClicked As Button = CType(sender, Button)
        Dim interfaceForm As Interface_Details
        interfaceForm = New Interface_Details

        ' The clicked button's Name decides whether the From or the To selection is loaded into
        ' the details form.
        Select Case interfaceButtonClicked.Name
            Case "btnFrom"
                interfaceForm.LoadInterfaceDetails(boxFrom.SelectedItem.ToString)
            Case "btnTo"
                interfaceForm.LoadInterfaceDetails(boxTo.SelectedItem.ToString)
            Case Else
                'something's gone very wrong. we have a button whose name we don't know.
                Throw New Exception
        End Select
    End Sub

    Private Sub orderDgvServicesColumns()
        ' Turning off auto-generation keeps rebinding, as "Add New..." does, from adding columns.
        ' The order then fixed is icon, action, source, destination, protocol, log, option,
        ' description.
        Me.dgvServices.AutoGenerateColumns = False
        Me.dgvServices.Columns("clmIcon").DisplayIndex = 0
        Me.dgvServices.Columns("HandlePacketDataGridViewTextBoxColumn").DisplayIndex = 1
        Me.dgvServices.Columns("SourceIPDataGridViewTextBoxColumn").DisplayIndex = 2
        Me.dgvServices.Columns("DestinationIPDataGridViewTextBoxColumn").DisplayIndex = 3
        Me.dgvServices.Columns("ProtocolDataGridViewTextBoxColumn").DisplayIndex = 4
        Me.dgvServices.Columns("clmLog").DisplayIndex = 5
        Me.dgvServices.Columns("OptionDataGridViewTextBoxColumn").DisplayIndex = 6
        Me.dgvServices.Columns("DescriptionDataGridViewTextBoxColumn").DisplayIndex = 7
    End Sub

    ''' <summary>
    ''' This event is used to decide whether the firewall button is enabled.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub picRouter_Paint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRouter.Paint
        ' The firewall button is available only when the router picture is not tagged "brick" and
        ' the flow is not Returning. Checking on every paint keeps it in step with those two
        ' values.
        If Not picRouter.Tag.ToString = "brick" AndAlso m_trafficFlow <> ucEdit.TrafficFlow.Returning Then
            btnApplyFirewall.Enabled = True
        Else
            btnApplyFirewall.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' This event is called when the user checks one of the traffic flow radio buttons. It sets the traffic flow and updates the drawing.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TrafficFlow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radOriginatingTraffic.CheckedChanged, radReturningTraffic.CheckedChanged
        ' Whichever radio button is checked sets m_trafficFlow, and the interfaces are then
        ' reloaded for that flow.
        If radOriginatingTraffic.Checked Then
            m_trafficFlow = ucEdit.TrafficFlow.Originating
        ElseIf radReturningTraffic.Checked Then
            m_trafficFlow = ucEdit.TrafficFlow.Returning
        Else
            'throw new exception. must be traffic flow must be either returning or originating.
            Throw New ArgumentException("Traffic flow must be originating or returning. Neither option is currently checked.")
        End If

        updateCurrentInterfaces()
    End Sub

#Region "IDeliver"
    ''' <summary>
    ''' Returns False if the user chooses to discard the changes.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ApplyOrDiscardChanges() As Boolean
        'call the dialog when a page change is initiated.
        'if user chooses Apply, apply the changes.
        'if user chooses Discard, revert back to last applied state.
        'if user chooses Cancel, don't do either and cancel the page change that initialized this event call.
        Dim waVar As New frmUnappliedChanges("There are changes to the configuration that have not been applied to the router." & vbNewLine & "Please select one of the following actions.")
        ' Apply builds the commands and shows the delivery, then returns True. Discard resets and
        ' returns False. Any other button also returns True, with nothing changed, so the return
        ' value does not tell Apply apart from Cancel.
        waVar.ShowDialog()
        If waVar.ButtonClicked = "apply" Then
            BuildOutput()
            Delivery.ShowConfiguration(AddressOf ChangeMyRouter, m_deliveryCommands)
        ElseIf waVar.ButtonClicked = "discard" Then
            Reset()
            Return False
        End If
        Return True
    End Function

    Public Function areChangesPending() As Boolean
        ' The comparison is by value, so edits that were undone by hand count as no pending
        ' change.
        Return Not m_workingRouter.ValueEquals(SDMRouter)
    End Function

    ''' <summary>
    ''' Reset the page back to the original. If there are any applied changes, reset them, etc.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Reset()
        'reset any changes to the router and set everything back to original.
        m_workingRouter = SDMRouter.Clone()

        'Populate the From interface, To interface, and Traffic Flow
        populateFromAndTo(boxFrom, boxTo)
        ' Checking the radio button can raise TrafficFlow_CheckedChanged, which reloads the
        ' interfaces itself. The explicit call covers the case where it was already checked and no
        ' event fires.
        radOriginatingTraffic.Checked = True
        updateCurrentInterfaces()
    End Sub


    ''' <summary>
    ''' sets the working router to the master reference router
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ChangeMyRouter() As Boolean Implements IDelivery.ChangeMyRouter
        ' btnApplyChanges_Click compares the routers again after the dialog to learn whether this
        ' ran.
        SDMRouter = m_workingRouter.Clone
    End Function

    ''' <summary>
    ''' The commands that take SDMRouter to the working router: timeouts, access rules, inspection
    ''' rules, then their bindings on the interfaces. Rules that so far stand only on an interface
    ''' join the router's lists first, an unnamed rule under the next free number.
    ''' </summary>
    Public Function BuildOutput() As Boolean Implements IDelivery.BuildOutput
        Try
            ' Cleared first so that repeated calls don't pile up commands. If an exception occurs,
            ' the result is False, and the list may hold only part of the commands.
            m_deliveryCommands.Clear()
            For Each iface As InterfaceZ In m_workingRouter.Interfaces
                For Each acl As AccessList In New AccessList() {iface.AccessRuleIn, iface.AccessRuleOut}
                    ' Access lists with no lines are skipped, so they never enter the router's
                    ' lists.
                    If acl.ACLLines.Count > 0 Then
                        ' An unnamed list gets a number from GetNextACLNumber over the router's
                        ' current lists. Exists then decides between adding it and replacing the
                        ' existing entry with the interface's object, so the diff below sees the
                        ' interface's lines.
                        If acl.Name = "" Then acl.Number = AccessList.GetNextACLNumber(m_workingRouter.AccessLists)
                        Dim index As Integer = acl.Exists(m_workingRouter.AccessLists)
                        If index < 0 Then m_workingRouter.AccessLists.Add(acl) Else m_workingRouter.AccessLists(index) = acl
                    End If
                Next
                For Each policy As SDMClasses.AppSec.Policy In New SDMClasses.AppSec.Policy() {iface.AppSecPolicyIn, iface.AppSecPolicyOut}
                    ' Named policies overwrite the router's entry of the same name, so the object
                    ' the interface holds is the one that gets diffed.
                    If Not String.IsNullOrEmpty(policy.Name) Then m_workingRouter.AppSecPolicies(policy.Name) = policy
                Next
            Next
            ' Commands come in four groups: timeouts, access lists (through aTog), inspection
            ' policies, then interface bindings. The bindings therefore follow the rules they
            ' name.
            m_deliveryCommands.AddRange(m_workingRouter.TimeoutsAndThresholds.getDifferences(SDMRouter.TimeoutsAndThresholds))
            m_deliveryCommands.AddRange(aTog(New AccessList().GetCommands(m_workingRouter.AccessLists, SDMRouter.AccessLists)))
            m_deliveryCommands.AddRange(SDMClasses.AppSec.Policy.getDifferences(m_workingRouter.AppSecPolicies, SDMRouter.AppSecPolicies))
            m_deliveryCommands.AddRange(GetBindingCommands(m_workingRouter, SDMRouter))
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The "ip access-group" and "ip inspect" lines of each interface whose rules differ from the
    ''' same interface in oldRouter.
    ''' </summary>
    Friend Shared Function GetBindingCommands(ByVal newRouter As Router, ByVal oldRouter As Router) As List(Of String)
        Dim commands As New List(Of String)
        ' Only interfaces in the new router are visited. A name missing from the old router gets a
        ' blank InterfaceZ, so every rule it holds counts as newly bound.
        For Each iface As InterfaceZ In newRouter.Interfaces
            Dim oldIface As InterfaceZ = oldRouter.GetInterface(iface.Name)
            If oldIface Is Nothing Then oldIface = New InterfaceZ
            Dim lines As New List(Of String)
            addBinding(lines, "ip access-group {0} in", iface.AccessRuleIn.Name, oldIface.AccessRuleIn.Name)
            addBinding(lines, "ip access-group {0} out", iface.AccessRuleOut.Name, oldIface.AccessRuleOut.Name)
            addBinding(lines, "ip inspect {0} in", policyName(iface.AppSecPolicyIn), policyName(oldIface.AppSecPolicyIn))
            addBinding(lines, "ip inspect {0} out", policyName(iface.AppSecPolicyOut), policyName(oldIface.AppSecPolicyOut))
            ' An interface block is written only when at least one binding changed. For example,
            ' an inbound ACL moving from 101 to 102 on an interface gives "interface" plus its
            ' name, " no ip access-group 101 in", " ip access-group 102 in", "exit".
            If lines.Count > 0 Then
                commands.Add("interface " & iface.Name)
                commands.AddRange(lines)
                commands.Add("exit")
            End If
        Next
        Return commands
    End Function

    Private Shared Sub addBinding(ByVal lines As List(Of String), ByVal command As String, ByVal newName As String, ByVal oldName As String)
        ' Equal names give no lines. Otherwise the old binding is undone when it had a name, and
        ' the new one is written when it has one. Old "" and new "sdm_ins_2" give only " ip
        ' inspect sdm_ins_2 in". Old "x" and new "" give only " no ip inspect x in". The leading
        ' space indents the lines under their interface.
        If newName = oldName Then Exit Sub
        If oldName <> "" Then lines.Add(" no " & String.Format(command, oldName))
        If newName <> "" Then lines.Add(" " & String.Format(command, newName))
    End Sub

    Private Shared Function policyName(ByVal policy As SDMClasses.AppSec.Policy) As String
        ' Nothing, a policy equal by value to a fresh Policy, or a policy with no name all read as
        ' "", so GetBindingCommands treats them as no binding.
        If policy Is Nothing OrElse policy.ValueEquals(New SDMClasses.AppSec.Policy) OrElse policy.Name Is Nothing Then Return ""
        Return policy.Name
    End Function

#End Region

#Region "IDeliver Stubs"
    Private Sub LoadRealData() Implements IDelivery.LoadRealData

    End Sub

#End Region
End Class
End Namespace

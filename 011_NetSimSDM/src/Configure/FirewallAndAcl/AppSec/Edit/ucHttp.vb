' Edits the HTTP inspection settings of an application-security policy. On every repaint the Paint
' handler copies each value from CurrentPolicy.Http into the checkboxes, combo boxes and text
' boxes. Each control's own handler writes its value back to that same object, so the policy is
' the shared state and the display follows it. Checkbox handlers also enable or disable the
' controls that depend on them. The inspection filter ACL is chosen from a context menu that picks
' an existing access list, creates and registers a new standard one, or clears the association.
Option Strict On
Imports NetSimSDM.GlobalFunctions

Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucHttp

    ''' <summary>
    ''' Starts as a new Policy so the control has an object to read and write before a caller
    ''' assigns one.
    ''' </summary>
    Private _CurrentPolicy As New SDMClasses.AppSec.Policy
    ''' <summary>
    ''' The setter does not repaint, so a newly assigned policy shows only on the next Paint.
    ''' </summary>
    Public Property CurrentPolicy() As SDMClasses.AppSec.Policy
        Get
            Return _CurrentPolicy
        End Get
        Set(ByVal value As SDMClasses.AppSec.Policy)
            _CurrentPolicy = value
        End Set
    End Property

    ''' <summary>
    ''' Paint runs often, so it pushes the model into the controls each time. Setting Checked raises
    ''' CheckedChanged only when the value differs, and those handlers write the same value back and
    ''' refresh enabled states. Setting SelectedItem in code does not raise
    ''' SelectionChangeCommitted, so the combo handlers are not triggered here.
    ''' </summary>
    Private Sub appsec_uc_http_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        With CurrentPolicy.Http
            chkNoncompliantHTTPTraffic.Checked = .DetectNoncompliantTraffic_IsChecked
            cmbNoncompliantHTTPTraffic.SelectedItem = .DetectNoncompliantTraffic_Action
            chkNoncompliantHttpTrafficAlarm.Checked = .DetectNoncompliantTraffic_IsAlarmed
            chkTunnelingApplications.Checked = .DetectTunnelingApps_IsChecked
            cmbTunnelingApplications.SelectedItem = .DetectTunnelingApps_Action
            chkTunnelingApplicationsAlarm.Checked = .DetectTunnelingApps_IsAlarmed
            chkURILength.Checked = .MaxUriLengthInspection_IsChecked
            cmbMaximumURILength.SelectedItem = .MaxUriLengthInspection_Action
            chkMaximumURILengthAlarm.Checked = .MaxUriLengthInspection_IsAlarmed
            ' Values are stored only on Leave, so overwriting a focused box would revert the
            ' user's half-typed entry whenever the control repaints.
            If Not txtMaximumURILength.Focused Then txtMaximumURILength.Text = CStr(.MaxUriLengthInspection_MaxLength)
            chkHTTPInspection.Checked = .EnableHttpInspection_IsChecked
            ' The ACL is Nothing when no rule is associated, including after HTTP inspection is
            ' unchecked, so the box is shown empty.
            If .EnableHttpInspection_ACL Is Nothing Then
                txtFilterACL.Text = ""
            Else
                txtFilterACL.Text = .EnableHttpInspection_ACL.Name
            End If
            chkHTTPSInspection.Checked = .HTTPSInspectionIsChecked
            chkTimeoutValue.Checked = .SetTimeoutValue_IsChecked
            If Not txtTimeout.Focused Then txtTimeout.Text = CStr(.SetTimeoutValue_TimeoutValue)
            cmbAuditTrail.SelectedItem = .EnableAuditTrail
        End With
    End Sub

    Private Sub btnDotDotDot_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnDotDotDot.MouseClick
        ' Opened moves the menu to the cursor's screen position, so the point passed here matters
        ' only until then.
        cmsDotDotDot.Show(e.Location)
    End Sub

    ''' <summary>
    ''' Items are told apart by their exact display text, so renaming a menu item stops its branch
    ''' from running.
    ''' </summary>
    Private Sub cmsDotDotDot_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsDotDotDot.ItemClicked
        If e.ClickedItem.Text = "Select an existing rule (ACL)..." Then
            Dim NewDialog As New frmSelectRule()
            If NewDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The grid row index is used directly as an index into SDMRouter.AccessLists, so
                ' the dialog must list the access lists in that order, one row each. For example,
                ' picking the third row (index 2) selects AccessLists(2).
                CurrentPolicy.Http.EnableHttpInspection_ACL = SDMRouter.AccessLists(NewDialog.dgvCategory.CurrentRow.Index)
                txtFilterACL.Text = CurrentPolicy.Http.EnableHttpInspection_ACL.Name
            End If
        ElseIf e.ClickedItem.Text = "Create a new rule(ACL) and select..." Then
            Dim NewDialog As New frmAddAclRule(Nothing)
            ' The type is fixed to a standard rule here, which matches the "standard" ACLType set
            ' on the new list below.
            NewDialog.cmbType.SelectedItem = "Standard Rule"
            NewDialog.cmbType.Enabled = False
            If NewDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim newAcl As New SDMClasses.AccessList
                newAcl.ACLLines = NewDialog.getAccessLines()
                ' The name box must hold a whole number, because CInt raises an exception for
                ' other text.
                newAcl.Number = CInt(NewDialog.txtName.Text)
                newAcl.Description = NewDialog.txtDescription.Text
                newAcl.ACLType = "standard"
                ' Adding the list to the router's shared collection makes it available to later
                ' selections and to the name lookup in chkHTTPInspection_CheckedChanged.
                SDMRouter.AccessLists.Add(newAcl)
                CurrentPolicy.Http.EnableHttpInspection_ACL = newAcl
                txtFilterACL.Text = CurrentPolicy.Http.EnableHttpInspection_ACL.Name
            End If
        ElseIf e.ClickedItem.Text = "None (Clear rule association)" Then
            CurrentPolicy.Http.EnableHttpInspection_ACL = Nothing
            txtFilterACL.Text = ""
        End If
    End Sub

    Private Sub cmsDotDotDot_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsDotDotDot.Opened
        ' Cursor.Position is in screen coordinates, which Left and Top of a context menu also use.
        cmsDotDotDot.Left = Cursor.Position.X
        cmsDotDotDot.Top = Cursor.Position.Y
    End Sub

    Private Sub chkNoncompliantHTTPTraffic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoncompliantHTTPTraffic.CheckedChanged
        ' The action combo and alarm box only have effect while detection is on, so they follow
        ' this checkbox.
        If chkNoncompliantHTTPTraffic.Checked Then
            cmbNoncompliantHTTPTraffic.Enabled = True
            chkNoncompliantHttpTrafficAlarm.Enabled = True
        Else
            cmbNoncompliantHTTPTraffic.Enabled = False
            chkNoncompliantHttpTrafficAlarm.Enabled = False
        End If
        CurrentPolicy.Http.DetectNoncompliantTraffic_IsChecked = chkNoncompliantHTTPTraffic.Checked
    End Sub

    Private Sub chkTunnelingApplications_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTunnelingApplications.CheckedChanged
        If chkTunnelingApplications.Checked Then
            cmbTunnelingApplications.Enabled = True
            chkTunnelingApplicationsAlarm.Enabled = True
        Else
            cmbTunnelingApplications.Enabled = False
            chkTunnelingApplicationsAlarm.Enabled = False
        End If
        CurrentPolicy.Http.DetectTunnelingApps_IsChecked = chkTunnelingApplications.Checked
    End Sub

    Private Sub chkURILength_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkURILength.CheckedChanged
        ' The label and length box are disabled together with the action controls so the whole
        ' option greys out as one group.
        If chkURILength.Checked Then
            cmbMaximumURILength.Enabled = True
            chkMaximumURILengthAlarm.Enabled = True
            lblBytes.Enabled = True
            lblMaxLength.Enabled = True
            txtMaximumURILength.Enabled = True
        Else
            cmbMaximumURILength.Enabled = False
            chkMaximumURILengthAlarm.Enabled = False
            lblBytes.Enabled = False
            lblMaxLength.Enabled = False
            txtMaximumURILength.Enabled = False
        End If
        CurrentPolicy.Http.MaxUriLengthInspection_IsChecked = chkURILength.Checked
    End Sub

    Private Sub chkHTTPInspection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHTTPInspection.CheckedChanged
        If chkHTTPInspection.Checked Then
            lblJavaBlockingFilterACL.Enabled = True
            txtFilterACL.Enabled = True
            btnDotDotDot.Enabled = True
            ' When inspection is turned back on, the association is restored by matching the name
            ' still shown in the text box. If several lists share that name the last one wins, and
            ' if none matches the current association stays as it is.
            For Each acl As SDMClasses.AccessList In SDMRouter.AccessLists
                If acl.Name = txtFilterACL.Text Then
                    CurrentPolicy.Http.EnableHttpInspection_ACL = acl
                End If
            Next
        Else
            lblJavaBlockingFilterACL.Enabled = False
            txtFilterACL.Enabled = False
            btnDotDotDot.Enabled = False
            ' The text box keeps the name even though the association is cleared, which lets the
            ' lookup above restore it when the box is checked again.
            CurrentPolicy.Http.EnableHttpInspection_ACL = Nothing
        End If
        CurrentPolicy.Http.EnableHttpInspection_IsChecked = chkHTTPInspection.Checked
    End Sub

    Private Sub chkTimeoutValue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTimeoutValue.CheckedChanged
        If chkTimeoutValue.Checked Then
            lblTimeout.Enabled = True
            lblSeconds.Enabled = True
            txtTimeout.Enabled = True
        Else
            lblTimeout.Enabled = False
            lblSeconds.Enabled = False
            txtTimeout.Enabled = False
        End If
        CurrentPolicy.Http.SetTimeoutValue_IsChecked = chkTimeoutValue.Checked
    End Sub

    Private Sub cmbNoncompliantHTTPTraffic_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbNoncompliantHTTPTraffic.SelectionChangeCommitted
        ' SelectionChangeCommitted fires only for a user's choice, so SelectedItem holds an item
        ' here and the stored action is that item's text.
        CurrentPolicy.Http.DetectNoncompliantTraffic_Action = cmbNoncompliantHTTPTraffic.SelectedItem.ToString
    End Sub

    Private Sub chkNoncompliantHttpTrafficAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoncompliantHttpTrafficAlarm.CheckedChanged
        CurrentPolicy.Http.DetectNoncompliantTraffic_IsAlarmed = chkNoncompliantHttpTrafficAlarm.Checked
    End Sub

    Private Sub cmbTunnelingApplications_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbTunnelingApplications.SelectionChangeCommitted
        CurrentPolicy.Http.DetectTunnelingApps_Action = cmbTunnelingApplications.SelectedItem.ToString
    End Sub

    Private Sub chkTunnelingApplicationsAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTunnelingApplicationsAlarm.CheckedChanged
        CurrentPolicy.Http.DetectTunnelingApps_IsAlarmed = chkTunnelingApplicationsAlarm.Checked
    End Sub

    Private Sub cmbMaximumURILength_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMaximumURILength.SelectionChangeCommitted
        CurrentPolicy.Http.MaxUriLengthInspection_Action = cmbMaximumURILength.SelectedItem.ToString
    End Sub

    Private Sub chkMaximumURILengthAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMaximumURILengthAlarm.CheckedChanged
        CurrentPolicy.Http.MaxUriLengthInspection_IsAlarmed = chkMaximumURILengthAlarm.Checked
    End Sub

    Private Sub txtMaximumURILength_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaximumURILength.KeyPress
        ' Only digits and control keys such as Backspace get through. Char.IsNumber also accepts
        ' non-ASCII numeric characters, and such text fails TryParse on Leave, leaving the stored
        ' value unchanged.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtMaximumURILength_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMaximumURILength.Leave
        ' The value is stored only when focus leaves. Empty text or a value beyond the Integer
        ' range, e.g. "3000000000", is not stored.
        Dim maxLength As Integer
        If Integer.TryParse(txtMaximumURILength.Text, maxLength) Then CurrentPolicy.Http.MaxUriLengthInspection_MaxLength = maxLength
    End Sub

    Private Sub chkHTTPSInspection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHTTPSInspection.CheckedChanged
        ' Unlike the other checkboxes, this option has no dependent controls to enable or disable.
        CurrentPolicy.Http.HTTPSInspectionIsChecked = chkHTTPSInspection.Checked
    End Sub

    Private Sub txtTimeout_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTimeout.KeyPress
        ' Same key filter as the URI length box, so the timeout box accepts only digits and
        ' control keys.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtTimeout_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTimeout.Leave
        ' Same rules as the URI length: the value is stored on leave, and empty or out-of-range
        ' text is not stored.
        Dim timeoutValue As Integer
        If Integer.TryParse(txtTimeout.Text, timeoutValue) Then CurrentPolicy.Http.SetTimeoutValue_TimeoutValue = timeoutValue
    End Sub

    Private Sub cmbAuditTrail_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAuditTrail.SelectionChangeCommitted
        ' The audit trail setting is stored as the chosen item's text, the same form that Paint
        ' assigns back to SelectedItem.
        CurrentPolicy.Http.EnableAuditTrail = cmbAuditTrail.SelectedItem.ToString
    End Sub
End Class
End Namespace

' Edits the header options of an application-security policy held in CurrentPolicy. Load copies
' the maximum-header-length settings into the controls, and the event handlers write the checkbox,
' action and alarm choices back into the same policy object. Toggling the main checkbox enables or
' disables the length controls and binds the two grids to the policy's extension and RFC header
' option lists. The grids show a "default" action as "Permit" and label every alarm cell "Alarm".
' The length boxes accept only numeric and control keys.
Imports SDMClasses

Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucHeader

    ''' <summary>
    ''' Load reads this policy, so a caller must assign it before the control loads for its values
    ''' to appear.
    ''' </summary>
    Public Property CurrentPolicy As New SDMClasses.AppSec.Policy

    Private Sub appsec_uc_header_Load(sender As Object, e As EventArgs) Handles Me.Load
        'default setting
        cmbAction.SelectedItem = "Permit"
        ' "Permit" is set before the Try so the combo still has a choice if reading the policy
        ' throws.
        Try
            ' Changing Checked here raises CheckedChanged, which enables the controls and binds
            ' the grids.
            chkSetMaximumHeaderLength.Checked = Me.CurrentPolicy.HeaderOptions.SetMaxHeaderLength.IsChecked
            cmbAction.SelectedItem = Me.CurrentPolicy.HeaderOptions.SetMaxHeaderLength.Action
            chkAlarm.Checked = Me.CurrentPolicy.HeaderOptions.SetMaxHeaderLength.IsAlarmed
            ' A length of zero shows as an empty box, so 0 gives "" while 1024 gives "1024".
            If CStr(CurrentPolicy.HeaderOptions.SetMaxHeaderLength.RequestHeaderLength).Equals("0") Then
                txtRequestHeaderLength.Text = ""
            Else
                txtRequestHeaderLength.Text = CStr(CurrentPolicy.HeaderOptions.SetMaxHeaderLength.RequestHeaderLength)
            End If
            If CStr(CurrentPolicy.HeaderOptions.SetMaxHeaderLength.ResponseHeaderLength).Equals("0") Then
                txtResponseHeaderLength.Text = ""
            Else
                txtResponseHeaderLength.Text = CStr(CurrentPolicy.HeaderOptions.SetMaxHeaderLength.ResponseHeaderLength)
            End If

        Catch ex As Exception
            ' Any exception is shown to the user, and controls not yet filled keep their earlier
            ' values.
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub chkSetMaximumHeaderLength_CheckedChanged(sender As Object, e As EventArgs) Handles chkSetMaximumHeaderLength.CheckedChanged
        If chkSetMaximumHeaderLength.Checked Then
            cmbAction.Enabled = True
            chkAlarm.Enabled = True
            lblBytes1.Enabled = True
            lblBytes2.Enabled = True
            lblRequestHeaderLength.Enabled = True
            lblResponseHeaderLength.Enabled = True
            txtRequestHeaderLength.Enabled = True
            txtResponseHeaderLength.Enabled = True
        Else
            cmbAction.Enabled = False
            chkAlarm.Enabled = False
            lblBytes1.Enabled = False
            lblBytes2.Enabled = False
            lblRequestHeaderLength.Enabled = False
            lblResponseHeaderLength.Enabled = False
            txtRequestHeaderLength.Enabled = False
            txtResponseHeaderLength.Enabled = False
        End If

        ' Both grids are rebound on every toggle, so they track the current policy's lists.
        bindHeaderOptionsEXT.DataSource = Me.CurrentPolicy.HeaderOptions.HttpHeaderOptionEXT
        bindHeaderOptionsRFC.DataSource = Me.CurrentPolicy.HeaderOptions.HttpHeaderOptionRFC
        'synchronize the selected choice
        CurrentPolicy.HeaderOptions.SetMaxHeaderLength.IsChecked = chkSetMaximumHeaderLength.Checked
    End Sub

    Private Sub dgvExt_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvExt.CellFormatting

        If dgvExt.Columns(e.ColumnIndex).Name = "ActionDataGridViewTextBoxColumn" Then

            ' Comparing from the literal side also works when the cell value is Nothing, which
            ' simply does not match.
            If "default".Equals(e.Value) Then
                e.Value = "Permit"
            End If

        ElseIf dgvExt.Columns(e.ColumnIndex).Name = "clmAlarm" Then
            ' Every alarm cell shows the same label, whatever the underlying value.
            e.Value = "Alarm"
        End If
    End Sub
    Private Sub dgvRfc_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvRfc.CellFormatting

        If dgvRfc.Columns(e.ColumnIndex).Name = "ActionDataGridViewTextBoxColumn1" Then

            If "default".Equals(e.Value) Then
                e.Value = "Permit"
            End If

        ElseIf dgvRfc.Columns(e.ColumnIndex).Name = "clmAlarmLabelRFC" Then
            e.Value = "Alarm"
        End If
    End Sub

    ''' <summary>
    ''' SelectionChangeCommitted fires only on user selection, not on the assignments in Load.
    ''' </summary>
    Private Sub cmbAction_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles cmbAction.SelectionChangeCommitted
        'synchronize the selected choice
        CurrentPolicy.HeaderOptions.SetMaxHeaderLength.Action = cmbAction.SelectedItem.ToString
    End Sub

    Private Sub chkAlarm_CheckedChanged(sender As Object, e As EventArgs) Handles chkAlarm.CheckedChanged
        'synchronize the selected choice
        CurrentPolicy.HeaderOptions.SetMaxHeaderLength.IsAlarmed = chkAlarm.Checked
    End Sub
    Private Sub txtRequestHeaderLength_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtRequestHeaderLength.KeyPress
        ' Control characters pass so Backspace still works, and Char.IsNumber accepts any Unicode
        ' numeric character, not only 0-9.
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtResponseHeaderLength_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtResponseHeaderLength.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

End Class
End Namespace

' Edits the content-type and content-length checks of one policy in a WinForms user control, with
' the policy held in CurrentPolicy as the only shared state. Paint copies the policy's
' ContentOptions into the controls each time the control is drawn. The change handlers then write
' single control values back into the same ContentOptions. Load runs before the first paint, so
' its "Permit" defaults are replaced by the policy's stored actions as soon as the control is
' painted.
Imports SDMClasses.AppSec

Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucContent

#Region "Properties"

    ''' <summary>
    ''' Starts as a new Policy, so Paint and the handlers have an object to read and write before a
    ''' caller assigns one.
    ''' </summary>
    Private _CurrentPolicy As New Policy
    Public Property CurrentPolicy() As Policy
        Get
            Return _CurrentPolicy
        End Get
        Set(ByVal value As Policy)
            _CurrentPolicy = value
        End Set
    End Property
#End Region

#Region "UI Event Handlers"

    Private Sub appsec_uc_content_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbContentLength.SelectedItem = "Permit"
        cmbContentType.SelectedItem = "Permit"
    End Sub
    ''' <summary>
    ''' Setting Checked here raises the CheckedChanged handlers, which write the same value back and
    ''' update which controls are enabled. Setting SelectedItem in code does not raise
    ''' SelectionChangeCommitted, so the combo boxes are not written back from here.
    ''' </summary>
    Private Sub appsec_uc_content_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        With CurrentPolicy.ContentOptions

            chkContentType.Checked = .VerifyContentType.IsChecked
            cmbContentType.SelectedItem = .VerifyContentType.Action
            chkContentTypeAlarm.Checked = .VerifyContentType.IsAlarmed
            chkResponseRequest.Checked = .VerifyContentType.MatchResponseWithRequest
            chkSetAlarm.Checked = .VerifyContentType.SetAlarmForUnknownTypes

            chkContentLength.Checked = .SetContentLength.IsChecked
            cmbContentLength.SelectedItem = .SetContentLength.Action
            chkContentLengthAlarm.Checked = .SetContentLength.IsAlarmed
            ' A focused text box is skipped so that a repaint does not overwrite digits the user
            ' is typing before Leave stores them.
            If Not txtMinimum.Focused Then txtMinimum.Text = CStr(.SetContentLength.MinimumLength)
            If Not txtMaximum.Focused Then txtMaximum.Text = CStr(.SetContentLength.MaximumLength)

        End With
    End Sub
    ''' <summary>
    ''' Turns the dependent content-type controls on or off together with the check box, then stores
    ''' the flag.
    ''' </summary>
    Private Sub chkContentType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContentType.CheckedChanged
        If chkContentType.Checked = True Then
            cmbContentType.Enabled = True
            chkContentTypeAlarm.Enabled = True
            chkSetAlarm.Enabled = True
            chkResponseRequest.Enabled = True
        Else
            cmbContentType.Enabled = False
            chkContentTypeAlarm.Enabled = False
            chkSetAlarm.Enabled = False
            chkResponseRequest.Enabled = False
        End If

        CurrentPolicy.ContentOptions.VerifyContentType.IsChecked = chkContentType.Checked
    End Sub
    Private Sub chkResponseRequest_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkResponseRequest.CheckedChanged
        CurrentPolicy.ContentOptions.VerifyContentType.MatchResponseWithRequest = chkResponseRequest.Checked
    End Sub
    Private Sub chkSetAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSetAlarm.CheckedChanged
        CurrentPolicy.ContentOptions.VerifyContentType.SetAlarmForUnknownTypes = chkSetAlarm.Checked
    End Sub
    ''' <summary>
    ''' SelectionChangeCommitted fires only on a user choice, so the stored Action changes only when
    ''' the user picks an item.
    ''' </summary>
    Private Sub cmbContentType_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContentType.SelectionChangeCommitted
        CurrentPolicy.ContentOptions.VerifyContentType.Action = cmbContentType.SelectedItem.ToString
    End Sub
    Private Sub chkContentTypeAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContentTypeAlarm.CheckedChanged
        CurrentPolicy.ContentOptions.VerifyContentType.IsAlarmed = chkContentTypeAlarm.Checked
    End Sub
    Private Sub chkContentLength_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContentLength.CheckedChanged
        If chkContentLength.Checked = True Then
            txtMaximum.Enabled = True
            txtMinimum.Enabled = True
            lblMinimum.Enabled = True
            lblMaximum.Enabled = True
            cmbContentLength.Enabled = True
            chkContentLengthAlarm.Enabled = True
        Else
            txtMaximum.Enabled = False
            txtMinimum.Enabled = False
            lblMinimum.Enabled = False
            lblMaximum.Enabled = False
            cmbContentLength.Enabled = False
            chkContentLengthAlarm.Enabled = False
        End If

        CurrentPolicy.ContentOptions.SetContentLength.IsChecked = chkContentLength.Checked
    End Sub
    ''' <summary>
    ''' Rejects keys that are neither numeric nor control characters; control keys such as Backspace
    ''' still pass. Pasted text is not filtered here, so Leave still parses the text.
    ''' </summary>
    Private Sub txtMinimum_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinimum.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the value only when the text parses. For example, "120" sets MinimumLength to 120,
    ''' while empty text or "99999999999" (too large for Integer) leaves the old value, which the
    ''' next Paint puts back in the box.
    ''' </summary>
    Private Sub txtMinimum_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMinimum.Leave
        Dim length As Integer
        If Integer.TryParse(txtMinimum.Text, length) Then
            CurrentPolicy.ContentOptions.SetContentLength.MinimumLength = length
        End If
    End Sub
    Private Sub txtMaximum_KeyPressed(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaximum.KeyPress
        If Not Char.IsNumber(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Follows the same parse rule as txtMinimum_Leave. Nothing here compares the maximum with the
    ''' minimum.
    ''' </summary>
    Private Sub txtMaximum_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMaximum.Leave
        Dim length As Integer
        If Integer.TryParse(txtMaximum.Text, length) Then
            CurrentPolicy.ContentOptions.SetContentLength.MaximumLength = length
        End If
    End Sub
    Private Sub cmbContentLength_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContentLength.SelectionChangeCommitted
        CurrentPolicy.ContentOptions.SetContentLength.Action = cmbContentLength.SelectedItem.ToString
    End Sub
    Private Sub chkContentLengthAlarm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkContentLengthAlarm.CheckedChanged
        CurrentPolicy.ContentOptions.SetContentLength.IsAlarmed = chkContentLengthAlarm.Checked
    End Sub
    ''' <summary>
    ''' Changes only how cells are shown, not the bound data. A stored action of "default" is
    ''' displayed as "Permit".
    ''' </summary>
    Private Sub dgvTransferEncoding_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvTransferEncoding.CellFormatting
        Select Case dgvTransferEncoding.Columns(e.ColumnIndex).Name
            Case "ActionDataGridViewTextBoxColumn"
                If e.Value.Equals("default") Then
                    e.Value = "Permit"
                End If
            ' Every cell in the alarm column shows the text "Alarm", whatever its bound value is.
            Case "clmAlarm"
                e.Value = "Alarm"
        End Select

    End Sub

#End Region

End Class
End Namespace

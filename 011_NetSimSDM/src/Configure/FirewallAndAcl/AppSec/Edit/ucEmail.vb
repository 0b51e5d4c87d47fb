Namespace Configure.FirewallAndAcl.AppSec.Edit
''' <summary>
''' The e-mail protocols of a policy, bound through bindEmail to Policy.Email.Protocols. Edit opens
''' the inspection rule editor that fits the protocol's options.
''' </summary>
Public Class ucEmail

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click, dgvEmail.CellDoubleClick
        If dgvEmail.CurrentRow Is Nothing Then Exit Sub
        Dim row As DataGridViewRow = dgvEmail.CurrentRow
        ' smtp and esmtp take a max-data option, imap and pop3 reset and secure-login; every
        ' other protocol gets the generic editor. The row is written back only on OK.
        Dim frm As frmInspectionRuleEdit
        Select Case row.Cells("NameDataGridViewTextBoxColumn").Value.ToString
            Case "smtp", "esmtp"
                frm = New frmInspectionRuleEdit_MaxData(row)
            Case "imap", "pop3"
                frm = New frmInspectionRuleEdit_ResetAndSecureLogin(row)
            Case Else
                frm = New frmInspectionRuleEdit(row)
        End Select
        If frm.ShowDialog() = DialogResult.OK Then
            frm.saveChanges(row)
            bindEmail.ResetBindings(False)
        End If
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Blanks "default" Alert and Audit values and a zero Timeout, as the applications page does.
    ''' </summary>
    Private Sub dgvEmail_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvEmail.CellFormatting
        Select Case dgvEmail.Columns(e.ColumnIndex).Name
            Case "AlertDataGridViewTextBoxColumn", "AuditDataGridViewTextBoxColumn"
                If "default".Equals(e.Value) Then e.Value = ""
            Case "TimeoutDataGridViewTextBoxColumn"
                If e.Value IsNot Nothing AndAlso e.Value.Equals(0) Then e.Value = ""
        End Select
    End Sub
End Class
End Namespace

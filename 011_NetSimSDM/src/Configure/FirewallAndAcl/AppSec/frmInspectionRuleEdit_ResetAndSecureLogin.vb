' Edits an inspection rule's alert, audit and timeout, plus two on/off options, reset and
' secure-login, that share the row's options text. The row constructor ticks each box when its
' keyword appears in that text. saveChanges rebuilds the text from the two boxes, so each flag is
' written back in the same "name(true)" form it is read from.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmInspectionRuleEdit_ResetAndSecureLogin


    Public Sub New()
        InitializeComponent()
        Me.cmbAudit.SelectedItem = "default"
        Me.cmbAlert.SelectedItem = "default"
    End Sub
    Public Sub New(ByRef dgvRowToEdit As DataGridViewRow)
        InitializeComponent()

        If dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value IsNot Nothing Then
            Me.cmbAlert.SelectedItem = dgvRowToEdit.Cells("AlertDataGridViewTextBoxColumn").Value.ToString()
        End If
        If dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value IsNot Nothing Then
            Me.cmbAudit.SelectedItem = dgvRowToEdit.Cells("AuditDataGridViewTextBoxColumn").Value.ToString()
        End If

        ' A stored timeout of 0 shows as an empty box, which saveChanges turns back into 0.
        If dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.Equals(0) Then
            Me.txtTimeout.Text = ""
        Else
            Me.txtTimeout.Text = dgvRowToEdit.Cells("TimeoutDataGridViewTextBoxColumn").Value.ToString()
        End If


        ' Only the keyword is tested, not the value inside its parentheses, and each flag is
        ' checked separately, so both can be set from one options string.
        If dgvRowToEdit.Cells("OptionsDataGridViewTextBoxColumn").Value.ToString.Contains("reset") Then
            Me.chkReset.Checked = True
        Else
            Me.chkReset.Checked = False
        End If

        If dgvRowToEdit.Cells("OptionsDataGridViewTextBoxColumn").Value.ToString.Contains("secure-login") Then
            Me.chkSecureLogin.Checked = True
        Else
            Me.chkSecureLogin.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Alert and audit must have a selected item here, because ToString is called on it directly.
    ''' </summary>
    Public Overrides Sub saveChanges(ByRef row As System.Windows.Forms.DataGridViewRow)
        With row
            .Cells("AlertDataGridViewTextBoxColumn").Value = Me.cmbAlert.SelectedItem.ToString
            .Cells("AuditDataGridViewTextBoxColumn").Value = Me.cmbAudit.SelectedItem.ToString
            If Me.txtTimeout.Text = "" Then
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = 0
            Else
                .Cells("TimeoutDataGridViewTextBoxColumn").Value = Me.txtTimeout.Text
            End If

            ' The four checkbox combinations map to four fixed strings, and reset is written
            ' before secure-login when both are set; with neither set the options cell becomes
            ' empty.
            If Me.chkReset.Checked = True AndAlso Me.chkSecureLogin.Checked = True Then
                .Cells("OptionsDataGridViewTextBoxColumn").Value = "reset(true) secure-login(true)"
            ElseIf Me.chkReset.Checked = True Then
                .Cells("OptionsDataGridViewTextBoxColumn").Value = "reset(true)"
            ElseIf Me.chkSecureLogin.Checked = True Then
                .Cells("OptionsDataGridViewTextBoxColumn").Value = "secure-login(true)"
            Else
                .Cells("OptionsDataGridViewTextBoxColumn").Value = ""
            End If

        End With

    End Sub
End Class
End Namespace

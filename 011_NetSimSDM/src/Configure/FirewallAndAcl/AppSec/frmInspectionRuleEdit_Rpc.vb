' Modal dialog for an RPC inspection rule: the constructor preselects "default" for alert and
' audit, and OK closes the dialog only when the program number is a number within 1 to 4294967295.
' Cancel closes without checks.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmInspectionRuleEdit_Rpc

#Region "Public Sub New(), btnOK_Click, btnCancel_Click, btnHelp_Click"
    Public Sub New()
        InitializeComponent()
        cmbAlert.SelectedItem = "default"
        cmbAudit.SelectedItem = "default"
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Blank or non-numeric text is rejected before conversion; returning without setting
        ' DialogResult keeps the dialog open for correction.
        If txtProgramNumber.Text = "" Or Not IsNumeric(txtProgramNumber.Text) Then
            Dim SDMErrorMessage As New frmWarningDialogOK("Invalid RPC program number value. Valid range is [1-4294967295].")
            SDMErrorMessage.ShowDialog()
            Exit Sub
        Else
            Dim nInspectRuleProtNumber As Long
            Try
                ' Values too large for Long throw OverflowException and become 0 so the range
                ' check rejects them; IsNumeric also accepts decimals, which CLng rounds, so "0.4"
                ' becomes 0 and fails.
                nInspectRuleProtNumber = CLng(Me.txtProgramNumber.Text)
            Catch ex As System.OverflowException
                nInspectRuleProtNumber = 0
            End Try
            ' The upper bound is the largest unsigned 32-bit value, so for example 4294967296
            ' converts to Long but is still rejected here.
            If nInspectRuleProtNumber < 1 Or nInspectRuleProtNumber > 4294967295 Then
                Dim SDMErrorMessage As New frmWarningDialogOK("Invalid RPC program number value. Valid range is [1-4294967295].")
                SDMErrorMessage.ShowDialog()
                Exit Sub
            End If
        End If
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        SDMHelp()
    End Sub

#End Region


End Class
End Namespace

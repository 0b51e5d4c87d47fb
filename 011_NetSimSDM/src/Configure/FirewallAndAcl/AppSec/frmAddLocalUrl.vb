Namespace Configure.FirewallAndAcl.AppSec
''' <summary>
''' Adds or edits one entry of the local URL list: a domain name and whether it is permitted or
''' denied.
''' </summary>
Public Class frmAddLocalUrl

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtDomainName.Text.Trim = "" Then
            Dim myErrorDialog As New frmWarningDialogOK("Enter the domain name.")
            myErrorDialog.ShowDialog()
            Exit Sub
        End If
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        GlobalFunctions.SDMHelp()
    End Sub
End Class
End Namespace

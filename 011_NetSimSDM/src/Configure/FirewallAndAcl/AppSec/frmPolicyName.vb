' Modal dialog that collects a new inspection rule name and accepts it only if it is non-empty,
' contains none of the characters ! ? \ ;, and differs from the Name of every policy in
' SDMRouter.AppSecPolicies. Each failed check shows one warning and leaves the dialog open; Cancel
' closes without checks.
Namespace Configure.FirewallAndAcl.AppSec
Public Class frmPolicyName

#Region "Public New(), btnCancel_Click, btnOK_Click"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The text box MaxLength caps the name at 16 characters, so only an empty name and the
        ' characters are checked here.
        Dim str As String = Me.txtPolicyName.Text
        If str.Length = 0 Then
            Dim SDMEmptyMessage As New frmWarningDialogOK("Inspection rule name must not be empty.")
            SDMEmptyMessage.ShowDialog()
            Exit Sub
        End If
        ' The first forbidden character found ends the scan with a single warning, for example
        ' "web;1" fails at the semicolon.
        For Each c As Char In str
            If c = "!"c OrElse c = "?"c OrElse c = "\"c OrElse c = ";"c Then
                Dim SDMErrorMessage As New frmWarningDialogOK("Inspection rule name must not have ""!?\;"" and have length less than or equal to 16 characters.")
                SDMErrorMessage.ShowDialog()
                Exit Sub
            End If
        Next

        ' Duplicates are looked for only after the character checks pass, by comparing the typed
        ' name with every stored policy name.
        For Each policy As SDMClasses.AppSec.Policy In SDMRouter.AppSecPolicies.Values
            If Me.txtPolicyName.Text = policy.Name Then
                Dim SDMErrorMessage As New frmWarningDialogOK("Inspection rule name already exists, please specify a different name.")
                SDMErrorMessage.ShowDialog()
                Exit Sub
            End If
        Next

        Me.DialogResult = DialogResult.OK
    End Sub

#End Region

End Class
End Namespace

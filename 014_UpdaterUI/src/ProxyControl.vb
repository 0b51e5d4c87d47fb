' Edits manual proxy settings: the manual-proxy radio button enables four text boxes and the edit
' checkbox, which toggles the boxes' read-only state.
Imports System.Windows.Forms
Public Class ProxyControl

    Private Sub grpbxProxy_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpbxProxy.Enter

    End Sub

    Private Sub chkEditProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEditProxy.CheckedChanged
        Call ChangeControlEditValue()
    End Sub
    Private Sub ChangeControlEditValue()
        ' Inverts ReadOnly rather than setting it from the checkbox, so the boxes follow the
        ' checkbox only if their starting state matches it.
        TextBox1.ReadOnly = Not (TextBox1.ReadOnly)
        TextBox2.ReadOnly = Not (TextBox2.ReadOnly)
        TextBox3.ReadOnly = Not (TextBox3.ReadOnly)
        TextBox4.ReadOnly = Not (TextBox4.ReadOnly)

    End Sub

    Private Sub radManualProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radManualProxy.CheckedChanged
        ' Unchecking disables the boxes but leaves their ReadOnly state as last toggled.
        TextBox1.Enabled = radManualProxy.Checked
        TextBox2.Enabled = radManualProxy.Checked
        TextBox3.Enabled = radManualProxy.Checked
        TextBox4.Enabled = radManualProxy.Checked
        chkEditProxy.Enabled = radManualProxy.Checked
    End Sub

End Class

''' <summary>
''' Lets the user switch the three credential text boxes between viewing and editing: each change of
''' the edit check box's state flips their read-only and enabled flags.
''' </summary>
Public Class ActivationCredentials


    Private Sub chkEditCredentials_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEditCredentials.CheckStateChanged
        ChangeControlEditState()
    End Sub

    Private Sub ChangeControlEditState()
        ' Each flag is inverted rather than set from the check box, so the boxes track the check
        ' box only while their starting state matches its starting state.
        txtCredentialUsername.ReadOnly = Not (txtCredentialUsername.ReadOnly)
        txtCredentialPassword.ReadOnly = Not (txtCredentialPassword.ReadOnly)
        txtCredentialActivationKey.ReadOnly = Not (txtCredentialActivationKey.ReadOnly)

        txtCredentialUsername.Enabled = Not (txtCredentialUsername.Enabled)
        txtCredentialPassword.Enabled = Not (txtCredentialPassword.Enabled)
        txtCredentialActivationKey.Enabled = Not (txtCredentialActivationKey.Enabled)
    End Sub

    Private Sub chkEditCredentials_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEditCredentials.CheckedChanged

    End Sub
End Class

' Shows the router's IKE policies in a grid, rebinding and refreshing it on load and whenever the
' control becomes visible; RefreshAll is also registered so outside callers can redraw it.
Imports NetSimSDM.GlobalFunctions
Imports System.Windows.Forms

Public Class vpn_ikepolicy
    Inherits System.Windows.Forms.UserControl


    Private Sub vpn_ikepolicy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DgV_IKEPolicies1.IKEPolicyCollection = SDMRouter.Crypto.IKEPolicies
        DgV_IKEPolicies1.ForWizard = False
        RefreshAll()

        RefreshFuncList.Add(AddressOf RefreshAll)
    End Sub

    Private Sub vpn_ikepolicy_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            ' Rebinding before the refresh means a policy collection replaced while the control
            ' was hidden is shown, not the old one.
            DgV_IKEPolicies1.IKEPolicyCollection = SDMRouter.Crypto.IKEPolicies
            RefreshAll()
        End If
    End Sub

    Sub RefreshAll()
        If Me.InvokeRequired = True Then
            ' Calls from a non-UI thread rerun this method on the control's own thread through
            ' Invoke.
            Me.Invoke(New RefreshFuncType(AddressOf RefreshAll))
        Else
            DgV_IKEPolicies1.RefreshDataSource()
        End If
    End Sub


End Class

Imports NetSimSDM.GlobalFunctions
Imports System.Windows.Forms

Public Class vpn_ikekeys
    Inherits System.Windows.Forms.UserControl


    Private Sub vpn_ikekeys_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Set before the first refresh, because the designer leaves the key list as Nothing until
        ' this point.
        DgV_PreSharedKeys1.PreSharedKeyList = SDMRouter.Crypto.IKEKeys
        RefreshAll()
    End Sub

    Private Sub vpn_ikekeys_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Each time the control is shown, the grid is re-bound to the current
        ' SDMRouter.Crypto.IKEKeys before refreshing, so it shows that collection rather than an
        ' earlier one.
        If Me.Visible Then
            DgV_PreSharedKeys1.PreSharedKeyList = SDMRouter.Crypto.IKEKeys
            RefreshAll()
        End If
    End Sub

    Private Sub RefreshAll()
        ' A call from another thread is passed synchronously to the control's UI thread and
        ' re-enters this method, where InvokeRequired is then False.
        If Me.InvokeRequired = True Then
            Me.Invoke(New RefreshFuncType(AddressOf RefreshAll))
        Else
            DgV_PreSharedKeys1.RefreshSource()
        End If
    End Sub
End Class

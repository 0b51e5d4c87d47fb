''' <summary>
''' Shows the router's crypto transform sets in a grid, rebinding and refreshing it on load and each
''' time the control becomes visible; on load RefreshAll is also added to RefreshFuncList.
''' </summary>
Public Class vpn_transformset

    Private Sub vpn_transformset_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DgV_TransformSets1.TSetCollection = SDMRouter.Crypto.TransformSets
        RefreshAll()
        RefreshFuncList.Add(New RefreshFuncType(AddressOf RefreshAll))
    End Sub
    Private Sub vpn_transformset_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible Then
            DgV_TransformSets1.TSetCollection = SDMRouter.Crypto.TransformSets
            RefreshAll()
        End If
    End Sub
    Sub RefreshAll()
        If Me.InvokeRequired Then
            ' A call from another thread is run again on the UI thread through Invoke, because
            ' WinForms controls may only be touched there.
            Me.Invoke(New RefreshFuncType(AddressOf RefreshAll))
        Else
            DgV_TransformSets1.RefreshDataSource()
        End If
    End Sub
End Class

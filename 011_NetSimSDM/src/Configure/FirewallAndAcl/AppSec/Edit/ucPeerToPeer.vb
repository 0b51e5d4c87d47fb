' Rewrites what the peer-to-peer grid displays as it formats each cell, without changing the bound
' data: name cells get resource text picked by row position, and an action of "default" is shown
' as "Permit".
Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucPeerToPeer

    Private Sub dgvP2P_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvP2P.CellFormatting

        If dgvP2P.Columns(e.ColumnIndex).Name = "NameDataGridViewTextBoxColumn" Then
            ' The name comes from the row index alone, so every row from index 3 onward shows the
            ' gnutella text.
            If e.RowIndex = 0 Then
                e.Value = My.Resources.appsec_p2p_bt
            ElseIf e.RowIndex = 1 Then
                e.Value = My.Resources.appsec_p2p_kazaa
            ElseIf e.RowIndex = 2 Then
                e.Value = My.Resources.appsec_p2p_edonkey
            Else
                e.Value = My.Resources.appsec_p2p_gnutella
            End If
        ElseIf dgvP2P.Columns(e.ColumnIndex).Name = "ActionDataGridViewTextBoxColumn" Then
            ' Only the displayed text changes; the stored value stays "default".
            If e.Value.Equals("default") Then
                e.Value = "Permit"
            End If
        End If

    End Sub

End Class
End Namespace

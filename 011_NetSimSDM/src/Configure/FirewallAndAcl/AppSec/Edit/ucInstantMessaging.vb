' Formats the instant-messaging grid at display time: each name cell gets a resource label chosen
' by row position, and an action of "default" shows as "Permit".
Imports SDMClasses.AppSec
Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucInstantMessaging

    Private Sub dgvIM_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvIM.CellFormatting
        If dgvIM.Columns(e.ColumnIndex).Name = "NameDataGridViewTextBoxColumn" Then
            ' Rows 0 and 1 get their own labels, and every later row gets the third.
            If e.RowIndex = 0 Then
                e.Value = My.Resources.appsec_im_yahoo
            ElseIf e.RowIndex = 1 Then
                e.Value = My.Resources.appsec_im_msn
            Else
                e.Value = My.Resources.appsec_im_aim
            End If
        End If
        If dgvIM.Columns(e.ColumnIndex).Name = "ActionDataGridViewTextBoxColumn" Then
            ' Only the displayed text changes; the bound value stays "default".
            If e.Value.Equals("default") Then
                e.Value = "Permit"
            End If
        End If
    End Sub
End Class
End Namespace

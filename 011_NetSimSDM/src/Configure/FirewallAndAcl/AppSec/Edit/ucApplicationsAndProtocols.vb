' A user control that lists a policy's inspected applications and protocols in a grid, shows
' placeholder values as blank cells, and opens an edit dialog chosen by the row's name. The Add
' button's caption decides whether it appends a user-defined protocol or an RPC entry to
' CurrentPolicy, and the grid's binding source is refreshed afterwards. CurrentPolicy must be set
' before Add is clicked, because both add paths write into its lists.
Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucApplicationsAndProtocols

#Region "PUBLIC PROPERTIES"
    Property CurrentPolicy As SDMClasses.AppSec.Policy
#End Region

#Region "CONTROL EVENTS"
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Me.dgvApplications.CurrentRow IsNot Nothing Then
            Me.editApplication(Me.dgvApplications.CurrentRow)
        End If
    End Sub

    Private Sub dgvApplications_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvApplications.CellFormatting
        ' Any exception, such as a null cell value reaching Equals, is swallowed, so that cell
        ' keeps its unformatted value.
        Try
            If Me.dgvApplications.Columns.Item(e.ColumnIndex).Name = "AlertDataGridViewTextBoxColumn" Then
                ' Only the displayed text changes; the bound value stays "default".
                If e.Value.Equals("default") Then
                    e.Value = ""
                End If
            ElseIf Me.dgvApplications.Columns.Item(e.ColumnIndex).Name = "AuditDataGridViewTextBoxColumn" Then
                If e.Value.Equals("default") Then
                    e.Value = ""
                End If
            ElseIf Me.dgvApplications.Columns.Item(e.ColumnIndex).Name = "TimeoutDataGridViewTextBoxColumn" Then
                ' Equals(0) matches only a boxed Integer zero, so a zero of another numeric type
                ' would still be shown.
                If e.Value.Equals(0) Then
                    e.Value = ""
                End If
            End If
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
#End Region

#Region "HELPER FUNCTIONS"
    Private Sub editApplication(ByRef row As DataGridViewRow)

        ' Rows named tcp, udp, icmp or h323 use the router-traffic dialog, fragment uses the
        ' fragment-maximum dialog, and any other name uses the general dialog; the row is updated
        ' only on OK.
        If row.Cells("NameDataGridViewTextBoxColumn").Value.Equals("tcp") = True Or _
            row.Cells("NameDataGridViewTextBoxColumn").Value.Equals("udp") = True Or _
            row.Cells("NameDataGridViewTextBoxColumn").Value.Equals("icmp") = True Or _
            row.Cells("NameDataGridViewTextBoxColumn").Value.Equals("h323") = True Then
            With New frmInspectionRuleEdit_RouterTraffic(row)
                If .ShowDialog() = DialogResult.OK Then
                    .saveChanges(row)
                End If
                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here.
                .Dispose()
            End With
        ElseIf row.Cells("NameDataGridViewTextBoxColumn").Value.Equals("fragment") = True Then
            With New frmInspectionRuleEdit_FragmentMaximum(row)
                If .ShowDialog() = DialogResult.OK Then
                    .saveChanges(row)
                End If
                .Dispose()
            End With
        Else
            With New frmInspectionRuleEdit(row)
                If .ShowDialog() = DialogResult.OK Then
                    .saveChanges(row)
                End If
                .Dispose()
            End With
        End If

    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' The caption must match exactly; any other text adds nothing, but the bindings are still
        ' reset.
        If Me.btnAdd.Text = "Add Custom Protocol" Then
            AddUserProtocol()
        ElseIf Me.btnAdd.Text = "Add More RPC Entries" Then
            AddRPCEntry()
        End If

        ' Resetting with True lets the grid pick up entries appended to the policy's lists.
        Me.srcDGVApplications.ResetBindings(True)
    End Sub

    Private Sub AddUserProtocol()
        Using frm As New frmAddPortMapEntry
        If frm.ShowDialog() = DialogResult.OK Then
            Dim newApp As New SDMClasses.AppSec.Application
            With newApp
                ' Typing "foo" gives the name "user-foo"; the "default" values and zero timeout
                ' show as blank cells in the grid.
                .Name = "user-" & frm.txtProtocol.Text
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
            End With
            Me.CurrentPolicy.ApplicationsAndProtocols.UserDefined.Add(newApp)
        End If
        End Using
    End Sub

    Private Sub AddRPCEntry()
        Using frm As New frmInspectionRuleEdit_Rpc
        If frm.ShowDialog() = DialogResult.OK Then
            Dim newApp As New SDMClasses.AppSec.Application
            With newApp
                .Name = "rpc"
                .Alert = frm.cmbAlert.SelectedItem.ToString
                .Audit = frm.cmbAudit.SelectedItem.ToString
                ' An empty timeout becomes 0; text that is not a number makes CInt throw.
                If frm.txtTimeout.Text = "" Then
                    .Timeout = 0
                Else
                    .Timeout = CInt(frm.txtTimeout.Text)
                End If
                ' A program number of 100003 gives "program-number(100003)".
                .Options = "program-number(" & frm.txtProgramNumber.Text & ")"
            End With
            ' RPC entries go into the RemoteAccess list, not UserDefined.
            Me.CurrentPolicy.ApplicationsAndProtocols.RemoteAccess.Add(newApp)
        End If
        End Using
    End Sub
#End Region

End Class
End Namespace

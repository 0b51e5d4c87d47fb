' Lists content-filter servers in a grid bound to bindFilterServers and lets the user add or edit
' them through frmAddFilterServer dialogs. The Add menu item picks the vendor, and the dialog
' caption carries that choice to AddFilterServer. AddFilterServer maps the caption to "n2h2" or
' "websense", builds a FilterServer from the text boxes and appends it to the binding source. Edit
' fills the dialog from the current row, locks the IP address and writes the changed values back
' into that row's cells.
Namespace Configure.FirewallAndAcl.AppSec.Edit
Public Class ucFilterServers
    Private Sub appsec_uc_filter_servers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Edit works on the current row, so it stays disabled until AddFilterServer adds the first
        ' server.
        If dgvFilterServers.RowCount = 0 Then btnEdit.Enabled = False
    End Sub

    Private Sub btnAdd_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles btnAdd.MouseClick
        ' e.Location is relative to the button, so cmsAdd_Opened moves the menu once it is shown.
        cmsAdd.Show(e.Location)
    End Sub

    Private Sub cmsAdd_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmsAdd.Opened
        ' Puts the open menu at the mouse pointer in screen coordinates.
        cmsAdd.Left = Cursor.Position.X
        cmsAdd.Top = Cursor.Position.Y
    End Sub

    Private Sub cmsAdd_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmsAdd.ItemClicked
        ' Cases match the item's display text, so renaming a menu item makes its case never match.
        Select Case e.ClickedItem.Text
            Case "Add Secure Computing..."
                Dim FilterToAdd As New frmAddFilterServer(dgvFilterServers)
                FilterToAdd.Text = "Add Secure Computing Server"
                If FilterToAdd.ShowDialog = Windows.Forms.DialogResult.OK Then AddFilterServer(FilterToAdd)
                FilterToAdd.Dispose()
            Case "Add Websense..."
                Dim FilterToAdd As New frmAddFilterServer(dgvFilterServers)
                FilterToAdd.Text = "Add Websense Server"
                ' Only Websense gets port 15868 filled in. The Secure Computing dialog keeps
                ' whatever port the form sets.
                FilterToAdd.txtPortNumber.Text = "15868"
                If FilterToAdd.ShowDialog = Windows.Forms.DialogResult.OK Then AddFilterServer(FilterToAdd)
                FilterToAdd.Dispose()
        End Select
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        EditFilterServer(dgvFilterServers.CurrentRow)
    End Sub

    ''' <summary>
    ''' Only the exact caption "Add Secure Computing Server" gives "n2h2", and any other caption
    ''' gives "websense". Captions set in cmsAdd_ItemClicked must stay in step with this check.
    ''' </summary>
    Private Sub AddFilterServer(ByRef frmFilterToAdd As frmAddFilterServer)
        Dim vendor As String
        If frmFilterToAdd.Text = "Add Secure Computing Server" Then
            vendor = "n2h2"
        Else
            vendor = "websense"
        End If

        With frmFilterToAdd
            Dim newFilterServer As New SDMClasses.AppSec.FilterServer
            newFilterServer.Vendor = vendor
            newFilterServer.IPAddress = .txtIPAddress.Text
            newFilterServer.Direction = .cmbDirection.SelectedItem.ToString
            ' CInt throws on non-numeric text such as "abc", while "15868" becomes 15868.
            newFilterServer.PortNumber = CInt(.txtPortNumber.Text)
            newFilterServer.RetransmissionCount = CInt(.txtRetransmissionCount.Text)
            newFilterServer.RetransmissionTimeout = CInt(.txtRetransmissionTimeout.Text)
            bindFilterServers.Add(newFilterServer)
        End With

        btnEdit.Enabled = True
    End Sub

    Private Sub EditFilterServer(ByRef FilterToEdit As DataGridViewRow)
        Try
            Dim FilterToAdd As New frmAddFilterServer(dgvFilterServers)

            ' The vendor only picks the caption. An edit never changes it.
            If FilterToEdit.Cells("VendorDataGridViewTextBoxColumn").Value.Equals("n2h2") Then
                FilterToAdd.Text = "Edit Secure Computing Server"
            Else
                FilterToAdd.Text = "Edit Websense Server"
            End If

            With FilterToAdd
                .txtIPAddress.Text = FilterToEdit.Cells("IPAddressDataGridViewTextBoxColumn").Value.ToString
                .txtPortNumber.Text = FilterToEdit.Cells("PortNumberDataGridViewTextBoxColumn").Value.ToString
                .txtRetransmissionCount.Text = FilterToEdit.Cells("RetransmissionCountDataGridViewTextBoxColumn").Value.ToString
                .txtRetransmissionTimeout.Text = FilterToEdit.Cells("RetransmissionTimeoutDataGridViewTextBoxColumn").Value.ToString
                .cmbDirection.SelectedItem = FilterToEdit.Cells("DirectionDataGridViewTextBoxColumn").Value.ToString

            End With

            ' The write-back below skips the IP cell, so the address stays as it was when added.
            FilterToAdd.txtIPAddress.Enabled = False


            FilterToAdd.ShowDialog()
            If FilterToAdd.DialogResult = Windows.Forms.DialogResult.OK Then
                With FilterToEdit
                    ' Cells receive the raw text-box strings, with no CInt conversion as in
                    ' AddFilterServer.
                    .Cells("PortNumberDataGridViewTextBoxColumn").Value = FilterToAdd.txtPortNumber.Text
                    .Cells("RetransmissionCountDataGridViewTextBoxColumn").Value = FilterToAdd.txtRetransmissionCount.Text
                    .Cells("RetransmissionTimeoutDataGridViewTextBoxColumn").Value = FilterToAdd.txtRetransmissionTimeout.Text
                    .Cells("DirectionDataGridViewTextBoxColumn").Value = FilterToAdd.cmbDirection.SelectedItem.ToString
                End With
            End If
            FilterToAdd.Dispose()
        Catch ex As Exception
            ' Any exception during the edit, such as a cell whose Value is Nothing, is shown as a
            ' message box instead of propagating.
            Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
End Namespace

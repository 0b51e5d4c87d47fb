Namespace Configure.FirewallAndAcl
''' <summary>
''' Edits the router's global timeouts and thresholds in place: the caller hands in the working
''' router's object, and Apply later delivers what differs from the live router.
''' </summary>
Public Class frmGlobalTimeouts
    Inherits System.Windows.Forms.Form

    Friend pgTimeouts As New PropertyGrid
    Friend WithEvents btnClose As New Button

    Public Sub New(ByVal timeouts As SDMClasses.GlobalTimeouts)
        Text = "Global Timeouts and Thresholds"
        Icon = My.Resources.netsim
        ClientSize = New Size(380, 340)
        StartPosition = FormStartPosition.CenterParent
        pgTimeouts.Dock = DockStyle.Top
        pgTimeouts.Height = 300
        pgTimeouts.ToolbarVisible = False
        pgTimeouts.SelectedObject = timeouts
        btnClose.Text = "Close"
        btnClose.Location = New Point(150, 308)
        Controls.Add(pgTimeouts)
        Controls.Add(btnClose)
        CancelButton = btnClose
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Close()
    End Sub
End Class
End Namespace

Namespace Configure.FirewallAndAcl.CreateFirewall
''' <summary>
''' The Create Firewall page: the user picks the inside (trusted) and outside (untrusted)
''' interfaces, and the edit page builds and applies the default firewall on that pair.
''' </summary>
Public Class ucCreate

    ''' <summary>
    ''' Set by ucMain; it holds the firewall rules and the delivery.
    ''' </summary>
    Friend EditPage As EditFirewall.ucEdit

    ''' <summary>
    ''' Refilled each time the page is shown, so the lists follow the router. Only addressed
    ''' interfaces are offered, as on the edit page.
    ''' </summary>
    Private Sub ucCreate_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged, Me.Load
        If Not Visible Then Exit Sub
        boxInside.Items.Clear()
        boxOutside.Items.Clear()
        For Each tmpInterface As SDMClasses.InterfaceZ In SDMRouter.Interfaces
            If tmpInterface.IPAddress.IP <> "0.0.0.0" AndAlso tmpInterface.IPAddress.IP <> "" Then
                boxInside.Items.Add(tmpInterface.Name)
                boxOutside.Items.Add(tmpInterface.Name)
            End If
        Next
    End Sub

    Private Sub btnCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreate.Click
        If boxInside.SelectedItem Is Nothing OrElse boxOutside.SelectedItem Is Nothing OrElse boxInside.SelectedItem.Equals(boxOutside.SelectedItem) Then
            Dim warning As New frmWarningDialogOK("Select two different interfaces: one inside (trusted) and one outside (untrusted).")
            warning.ShowDialog()
            Exit Sub
        End If
        EditPage.CreateFirewall(boxInside.SelectedItem.ToString, boxOutside.SelectedItem.ToString)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        SDMHelp()
    End Sub
End Class
End Namespace

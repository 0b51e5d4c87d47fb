' Fills the form's text boxes from SDMRouter's hostname, domain name, banner and secret when the
' form loads and again after the DeviceProperties dialog closes.
Imports NetSimSDM.GlobalFunctions
Imports SDMClasses
Public Class addtasks_rp

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' ShowDialog blocks until the dialog closes, so the refresh after it shows any values it
        ' changed.
        DeviceProperties.ShowDialog()
        RefreshData()
    End Sub

    Sub RefreshData()
        ' Controls may only be updated on the UI thread, so calls from other threads are re-run
        ' there and this call returns.
        If Me.InvokeRequired Then
            Me.Invoke(New RefreshFuncType(AddressOf RefreshData))
            Return
        End If
        If SDMRouter.Hostname <> Nothing Then
            Hostname.Text = SDMRouter.Hostname
        Else
            Hostname.Text = ""
        End If

        If SDMRouter.DomainName <> Nothing Then
            DomainName.Text = SDMRouter.DomainName
        Else
            DomainName.Text = ""
        End If

        If SDMRouter.MOTD <> Nothing Then
            Banner.Text = SDMRouter.MOTD
        Else
            Banner.Text = ""
        End If

        ' The secret is never shown, only masked to indicate that one is set.
        If SDMRouter.EnableSecret <> Nothing Then
            SecretPass.Text = "********"
        Else
            SecretPass.Text = ""
        End If
    End Sub

    Private Sub addtasks_rp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RefreshData()
    End Sub
End Class

Public Class intprev_create

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click 'must test on a router for ips

        Dim ips As Boolean = False

        ' ips is always False here, so both notices always show before the wizard.
        If ips = False Then 'displays this message if an ips router is needed for this wizard
            Dim message As String = "SDEE notification is not enabled. IPS will enable SDEE notification so it can receive SDEE messages."
            Call Form_Information.LoadForm(message)
            Call Form_Information.LoadForm("SDM will open a subscription with the router to get the SDEE events.")

        End If

        ' ShowDialog blocks until the wizard closes.
        My.Forms.IPS.ShowDialog() 'launches the wizard

    End Sub

    Private Sub intprev_create_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Release builds cannot open the wizard from this page.
        If GlobalFunctions.ReleaseBuild Then
            Button1.Enabled = False
        End If
    End Sub

End Class

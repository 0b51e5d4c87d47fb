''' <summary>
''' Launches the Easy VPN server wizard: load sets AAAEnabled and, in release builds, disables
''' Button1; a click opens ezvpnserver when AAAEnabled holds, else vpn_aaa_enabled.
''' </summary>
Public Class vpn_easyvpnserver_create
    Public AAAEnabled As Boolean
    Private Sub vpn_easyvpnserver_create_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Because load sets this True, the click reaches vpn_aaa_enabled only if other code clears
        ' it.
        AAAEnabled = True
        If GlobalFunctions.ReleaseBuild Then
            Button1.Enabled = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'disable easy vpn wizard shipping SDM 2.2. maximum complexity reached.
        If AAAEnabled Then
            ezvpnserver.ShowDialog()
        Else
            vpn_aaa_enabled.ShowDialog()
        End If
    End Sub

    Public Sub RefreshAll()

    End Sub
End Class

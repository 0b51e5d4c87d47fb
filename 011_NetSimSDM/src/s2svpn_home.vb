''' <summary>
''' The first page of the Site-to-Site VPN wizard (s2svpn): what the wizard will configure.
''' </summary>
Public Class s2svpn_home
    Inherits BaseWizard_Panel

    Public Sub New()
        Name = "s2svpn_home"
        Dim title As New Label
        title.Text = "Welcome to the Site-to-Site VPN Wizard"
        ' A bold 9 point title, set apart from the body text below it.
        title.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold)
        title.SetBounds(19, 9, 480, 20)
        Dim text As New Label
        text.Text = "This wizard configures a secure tunnel between this router and a peer device:" & vbCrLf & vbCrLf & _
            " - the interface of the VPN connection and the peer's address" & vbCrLf & _
            " - how the peers authenticate (pre-shared key)" & vbCrLf & _
            " - the IKE proposal" & vbCrLf & _
            " - the IPSec transform set" & vbCrLf & _
            " - the traffic to protect" & vbCrLf & vbCrLf & _
            "Click Next to begin."
        ' The page takes no input, so it writes nothing to s2svpn. The label is 200 pixels high to
        ' hold all nine lines.
        text.SetBounds(19, 43, 490, 200)
        Controls.Add(title)
        Controls.Add(text)
    End Sub

End Class

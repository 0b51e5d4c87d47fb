''' <summary>
''' The Create Site to Site VPN page: it launches the Site-to-Site VPN wizard (s2svpn).
''' </summary>
Public Class vpn_site2site_create
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents Button1 As New Button

    Public Sub New()
        Name = "vpn_site2site_create"
        BackColor = Color.FromArgb(212, 208, 200)
        Size = New Size(571, 488)
        Dim text As New Label
        text.Text = "SDM can guide you through Site to Site VPN configuration tasks. Click" & vbCrLf & "'Launch the selected task' to start."
        text.SetBounds(36, 28, 431, 30)
        Dim picture As New PictureBox
        picture.Image = My.Resources.vpn_create_sitetosite
        picture.SetBounds(74, 126, 200, 100)
        Dim useCase As New Label
        useCase.Text = "Use this option to create a VPN network connecting two routers. The wizard asks for the" & vbCrLf & _
            "interface and the peer, the authentication, the IKE proposal, the transform set and the" & vbCrLf & "traffic to protect."
        useCase.SetBounds(51, 335, 510, 60)
        Button1.Text = "Launch the selected task"
        Button1.FlatStyle = FlatStyle.Popup
        Button1.BackColor = SystemColors.Control
        Button1.SetBounds(315, 407, 171, 23)
        Controls.AddRange(New Control() {text, picture, useCase, Button1})
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A new wizard each time, as its pages keep their state and its Load reads the router.
        Using wizard As New s2svpn
            wizard.ShowDialog()
        End Using
    End Sub

End Class

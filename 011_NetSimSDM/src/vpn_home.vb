''' <summary>
''' The VPN task's first page, the design guide: which kind of VPN fits which need, and where in
''' the tree each one is configured.
''' </summary>
Public Class vpn_home
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        Name = "vpn_home"
        ' The same gray as the other VPN pages, so switching between them doesn't flash.
        BackColor = Color.FromArgb(212, 208, 200)
        Size = New Size(578, 581)
        Dim title As New Label
        title.Text = "VPN Design Guide"
        title.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold)
        title.SetBounds(20, 20, 500, 20)
        Dim picture As New PictureBox
        ' A 200 by 100 picture at (20, 50). The text below starts at y 170 so it clears the
        ' picture.
        picture.Image = My.Resources.intandcon_vpnhome_ldg
        picture.SetBounds(20, 50, 200, 100)
        Dim text As New Label
        ' Static text only. The page has no inputs and no handlers.
        text.Text = "A VPN protects the traffic between networks that it carries across an untrusted network." & vbCrLf & vbCrLf & _
            "Site-to-Site VPN: joins the network behind this router to the network behind a peer router." & vbCrLf & _
            "Select Site-to-Site VPN in the tree to create one with a wizard, or to edit, mirror and test" & vbCrLf & _
            "the existing ones." & vbCrLf & vbCrLf & _
            "Easy VPN Server: lets remote clients connect to this router." & vbCrLf & vbCrLf & _
            "VPN Components: the transform sets, IPSec rules and policies, IKE policies and pre-shared keys" & vbCrLf & _
            "that the VPNs use."
        text.SetBounds(20, 170, 540, 200)
        Controls.AddRange(New Control() {title, picture, text})
    End Sub

End Class

''' <summary>
''' The wizard's traffic page: the networks whose traffic the VPN protects, kept in s2svpn's
''' TrafficOriginates and TrafficDestination. Each mask has a prefix box and up/down arrows
''' (SubnetSelector).
''' </summary>
Public Class s2svpn_traffic
    Inherits BaseWizard_Panel

    Friend WithEvents TextBox_SourceIP As New TextBox
    Friend WithEvents TextBox_SourceMask As New TextBox
    ''' <summary>
    ''' The prefix boxes are not WithEvents and raise no Changed. The SubnetSelector built in
    ''' AddNetworkBox receives them instead.
    ''' </summary>
    Friend TextBox_SourceCIDR As New TextBox
    Friend WithEvents TextBox_DestinationIP As New TextBox
    Friend WithEvents TextBox_DestinationMask As New TextBox
    Friend TextBox_DestinationCIDR As New TextBox
    ''' <summary>
    ''' The selectors are kept in fields so that each one stays referenced for the life of the page.
    ''' </summary>
    Private SourceSelector As SubnetSelector
    Private DestinationSelector As SubnetSelector

    Public Sub New()
        Name = "s2svpn_traffic"
        Dim text As New Label
        text.Text = "IPSec traffic from the source network to the destination network is protected."
        text.SetBounds(19, 9, 490, 20)
        Controls.Add(text)
        SourceSelector = AddNetworkBox("Source: the network behind this router", TextBox_SourceIP, TextBox_SourceMask, TextBox_SourceCIDR, 40)
        ' Each group is 110 pixels high, so tops of 40 and 170 leave a 20 pixel gap between the
        ' source and destination groups.
        DestinationSelector = AddNetworkBox("Destination: the network behind the peer", TextBox_DestinationIP, TextBox_DestinationMask, TextBox_DestinationCIDR, 170)
    End Sub

    ''' <summary>
    ''' Builds one network group box and returns a SubnetSelector that ties the two arrow pictures
    ''' to the mask and prefix boxes. The arrows are 12 pixels square and stacked at y 63 and 76,
    ''' beside the prefix box.
    ''' </summary>
    Private Function AddNetworkBox(ByVal caption As String, ByVal ip As TextBox, ByVal mask As TextBox, ByVal cidr As TextBox, ByVal top As Integer) As SubnetSelector
        Dim box As New GroupBox
        box.Text = caption
        box.SetBounds(19, top, 480, 110)
        Dim ipLabel As New Label
        ipLabel.Text = "IP Address:"
        ipLabel.SetBounds(12, 28, 100, 20)
        ip.SetBounds(120, 25, 130, 21)
        Dim maskLabel As New Label
        maskLabel.Text = "Subnet Mask:"
        maskLabel.SetBounds(12, 68, 100, 20)
        mask.SetBounds(120, 65, 130, 21)
        cidr.SetBounds(270, 65, 30, 21)
        Dim up As New PictureBox
        up.Image = My.Resources.tinyup
        up.SetBounds(302, 63, 12, 12)
        Dim down As New PictureBox
        down.Image = My.Resources.tinydown
        down.SetBounds(302, 76, 12, 12)
        box.Controls.AddRange(New Control() {ipLabel, ip, maskLabel, mask, cidr, up, down})
        Controls.Add(box)
        Return New SubnetSelector(up, down, mask, cidr)
    End Function

    Private Sub s2svpn_traffic_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Changed(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Only the IP and mask boxes are handled. TextChanged also fires when code sets Text, so any
    ''' mask text the selector writes reaches this handler too.
    ''' </summary>
    Private Sub Changed(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_SourceIP.TextChanged, TextBox_SourceMask.TextChanged, _
            TextBox_DestinationIP.TextChanged, TextBox_DestinationMask.TextChanged
        ' Both fields get new IPAddress objects on every keystroke, replacing the old ones rather
        ' than changing them.
        s2svpn.TrafficOriginates = NetworkOf(TextBox_SourceIP.Text, TextBox_SourceMask.Text)
        s2svpn.TrafficDestination = NetworkOf(TextBox_DestinationIP.Text, TextBox_DestinationMask.Text)
    End Sub

    ''' <summary>
    ''' The text is passed to SetIP and SubnetMask without checks. Any validation is up to
    ''' SDMClasses.IPAddress.
    ''' </summary>
    Private Shared Function NetworkOf(ByVal ip As String, ByVal mask As String) As SDMClasses.IPAddress
        Dim network As New SDMClasses.IPAddress
        network.SetIP(ip)
        network.SubnetMask = mask
        Return network
    End Function

End Class

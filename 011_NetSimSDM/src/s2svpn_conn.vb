''' <summary>
''' The wizard's connection page: the interface of the VPN, the peer and how the peers
''' authenticate, kept in s2svpn's Shared fields as they are chosen.
''' </summary>
Public Class s2svpn_conn
    Inherits BaseWizard_Panel

    Friend WithEvents ComboBox_Interface As New ComboBox
    Friend WithEvents RadioButton_Static As New RadioButton
    Friend WithEvents RadioButton_Dynamic As New RadioButton
    Friend WithEvents TextBox_StaticIP As New TextBox
    Friend WithEvents RadioButton_PreShared As New RadioButton
    Friend WithEvents RadioButton_Digital As New RadioButton
    Friend WithEvents TextBox_Key As New TextBox
    Friend WithEvents TextBox_ReKey As New TextBox

    Public Sub New()
        Name = "s2svpn_conn"
        ComboBox_Interface.DropDownStyle = ComboBoxStyle.DropDownList
        RadioButton_Static.Text = "Peer with static IP address"
        RadioButton_Dynamic.Text = "Peer with dynamic IP address"
        RadioButton_PreShared.Text = "Pre-shared Keys"
        RadioButton_Digital.Text = "Digital Certificates"
        TextBox_Key.UseSystemPasswordChar = True
        TextBox_ReKey.UseSystemPasswordChar = True
        Dim peerBox As New GroupBox
        peerBox.Text = "Peer Identity"
        peerBox.SetBounds(19, 60, 480, 110)
        Dim authBox As New GroupBox
        authBox.Text = "Authentication"
        authBox.SetBounds(19, 180, 480, 140)
        Place(Me, "Select the interface for this VPN connection:", ComboBox_Interface, 19, 20)
        Place(peerBox, Nothing, RadioButton_Static, 12, 20)
        Place(peerBox, Nothing, RadioButton_Dynamic, 250, 20)
        Place(peerBox, "IP address of the remote peer:", TextBox_StaticIP, 12, 60)
        Place(authBox, Nothing, RadioButton_PreShared, 12, 20)
        Place(authBox, Nothing, RadioButton_Digital, 250, 20)
        Place(authBox, "Pre-shared Key:", TextBox_Key, 12, 60)
        Place(authBox, "Re-enter Key:", TextBox_ReKey, 12, 95)
        Controls.Add(peerBox)
        Controls.Add(authBox)
        ' Checking one button in each group here means Static and Pre-shared start selected, so
        ' the static IP box and both key boxes are enabled when Changed runs on Load.
        RadioButton_Static.Checked = True
        RadioButton_PreShared.Checked = True
    End Sub

    ''' <summary>
    ''' Lays out one field. When there is a caption, the label sits 3 pixels lower than the 21-high
    ''' field so their text lines up, and the field moves 240 pixels right. For example,
    ''' Place(authBox, "Pre-shared Key:", TextBox_Key, 12, 60) puts the label at (12, 63) and the
    ''' box at (252, 60).
    ''' </summary>
    Private Shared Sub Place(ByVal parent As Control, ByVal caption As String, ByVal field As Control, ByVal x As Integer, ByVal y As Integer)
        If caption IsNot Nothing Then
            Dim label As New Label
            label.Text = caption
            label.SetBounds(x, y + 3, 230, 20)
            parent.Controls.Add(label)
            x += 240
        End If
        field.SetBounds(x, y, 200, 21)
        parent.Controls.Add(field)
    End Sub

    Private Sub s2svpn_conn_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The interface names come from the router each time the page loads.
        ComboBox_Interface.Items.AddRange(SDMRouter.GetAllInterfacesNames.ToArray)
        ' The guard avoids setting SelectedIndex on an empty list. Selecting item 0 raises
        ' SelectedIndexChanged, which runs Changed.
        If ComboBox_Interface.Items.Count > 0 Then ComboBox_Interface.SelectedIndex = 0
        ' Changed is called directly so the s2svpn fields are written even when no event fired,
        ' for instance when the router reports no interfaces.
        Changed(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Every handled event rewrites all six s2svpn fields, whichever control raised it, so the
    ''' Shared state always matches the whole page. Only the Static and PreShared buttons are
    ''' handled. In each group the two buttons exclude each other, so choosing Dynamic or Digital
    ''' unchecks its partner, and that raises the partner's CheckedChanged.
    ''' </summary>
    Private Sub Changed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Interface.SelectedIndexChanged, _
            RadioButton_Static.CheckedChanged, RadioButton_PreShared.CheckedChanged, TextBox_StaticIP.TextChanged, TextBox_Key.TextChanged, TextBox_ReKey.TextChanged
        s2svpn.SelectedInterface = CStr(ComboBox_Interface.SelectedItem)
        s2svpn.PeerType = If(RadioButton_Static.Checked, "static", "dynamic")
        s2svpn.StaticIP = TextBox_StaticIP.Text
        s2svpn.AuthType = If(RadioButton_PreShared.Checked, "pre-shared", "digital")
        s2svpn.PreSharedKey = TextBox_Key.Text
        s2svpn.RePreSharedKey = TextBox_ReKey.Text
        ' Disabling a box keeps its text, so s2svpn still receives StaticIP or the keys after the
        ' user switches to dynamic or digital.
        TextBox_StaticIP.Enabled = RadioButton_Static.Checked
        TextBox_Key.Enabled = RadioButton_PreShared.Checked
        TextBox_ReKey.Enabled = RadioButton_PreShared.Checked
    End Sub

End Class

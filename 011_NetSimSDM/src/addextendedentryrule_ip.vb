''' <summary>
''' Lets the user set a rule's protocol in txtProtocol, either by typing it or by picking from a
''' services dialog that the constructor fills with protocol names and numbers. One dialog instance
''' lives with the form and is reused for every pick.
''' </summary>
Public Class addextendedentryrule_ip
    Private m_Services As New frmServicesBox

    Public ReadOnly Property Services() As frmServicesBox
        Get
            Return m_Services
        End Get
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Fill in list
        With Services.ServicesList.Items
            .Add("any")
            .Add("ahp (51)")
            .Add("eigrp (88)")
            .Add("esp (50)")
            .Add("gre (47)")
            .Add("icmp (1)")
            .Add("igmp (2)")
            .Add("ip (0)")
            .Add("ipinip (4)")
            .Add("nos (94)")
            .Add("ospf (89)")
            .Add("pcp (108)")
            .Add("pim (103)")
            .Add("tcp (6)")
            .Add("udp (17)")
        End With

    End Sub

    Private Sub addextendedentryrule_ip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Falls back to "any" only when the box is empty, so a protocol set before the form loads
        ' is kept.
        If txtProtocol.Text = "" Then txtProtocol.Text = "any"
    End Sub

    Private Sub btnDotDotDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDotDotDot.Click

        If Services.ShowDialog() = DialogResult.OK Then
            Dim str As String = Services.ServicesList.SelectedItem.ToString
            Dim strs() As String = str.Split(" "c)


            ' Keeps only the name: "tcp (6)" splits into "tcp" and "(6)".
            txtProtocol.Text = strs(0)
        End If


    End Sub

End Class

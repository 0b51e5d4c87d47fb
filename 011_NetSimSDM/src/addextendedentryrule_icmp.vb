''' <summary>
''' Lets the user pick an ICMP type for an extended access-list entry. The constructor fills a
''' services dialog with "any" and each ICMP type name followed by its number in parentheses. The
''' button copies the chosen name into txtProtocol, and Load sets that box to "any" when it is
''' empty.
''' </summary>
Public Class addextendedentryrule_icmp

    ''' <summary>
    ''' One dialog instance is created per form and reused for every button click, so its list is
    ''' filled only once, in the constructor.
    ''' </summary>
    Private m_Services As frmServicesBox = New frmServicesBox()
    Public ReadOnly Property Services() As frmServicesBox
        Get
            Return m_Services
        End Get
    End Property

    Public Sub New()
        MyBase.New()

        'This call is required by the Win Form Designer.
        InitializeComponent()
        With Services.ServicesList.Items
            .Add("any")

            'ICMP types
            .Add("alternate-address (6)")
            .Add("conversion-error (31)")
            .Add("echo (8)")
            .Add("echo-reply (0)")
            .Add("information-reply (16)")
            .Add("information-request (15)")
            .Add("mask-reply (18)")
            .Add("mask-request (17)")
            .Add("mobile-redirect (32)")
            .Add("parameter-problem (12)")
            .Add("redirect (5)")
            .Add("router-advertisement (9)")
            .Add("router-solicitation (10)")
            .Add("source-quench (4)")
            .Add("time-exceeded (11)")
            .Add("timestamp-reply (14)")
            .Add("timestamp-request (13)")
            .Add("traceroute (30)")
            .Add("unreachable (3)")

        End With
    End Sub

    Private Sub addextendedentryrule_icmp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only an empty box is defaulted, so text set before the form loads is kept.
        If txtProtocol.Text = "" Then
            txtProtocol.Text = "any"
        End If
    End Sub

    Private Sub btnDotDotDot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDotDotDot.Click

        If Services.ShowDialog() = DialogResult.OK Then
            Dim strServices As String = Services.ServicesList.SelectedItem.ToString
            ' Splitting on a space keeps only the name, for example "echo (8)" gives "echo", and
            ' "any" stays "any".
            Dim temp() As String = strServices.Split(CChar(" "))
            Me.txtProtocol.Text = temp(0)
        End If
    End Sub
End Class

''' <summary>
''' DeviceProperties' "Device" page: the hostname, domain name and login banner, kept in
''' DeviceProperties' Shared fields as they are typed.
''' </summary>
Public Class addtasks_device
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents txtHostname As New TextBox
    Friend WithEvents txtDomainName As New TextBox
    Friend WithEvents txtBanner As New TextBox

    ''' <summary>
    ''' Three rows, 32 pixels apart, start at 12, 44 and 76. The banner box is multiline and 120
    ''' pixels high, so it is the last row.
    ''' </summary>
    Public Sub New()
        Name = "addtasks_device"
        txtBanner.Multiline = True
        txtBanner.Height = 120
        Dim top As Integer = 12
        For Each field As KeyValuePair(Of String, TextBox) In New Dictionary(Of String, TextBox) From {{"Hostname:", txtHostname}, {"Domain Name:", txtDomainName}, {"Banner:", txtBanner}}
            Dim caption As New Label
            caption.Text = field.Key
            caption.Location = New Point(12, top + 3)
            caption.AutoSize = True
            field.Value.Location = New Point(110, top)
            field.Value.Width = 250
            Controls.Add(caption)
            Controls.Add(field.Value)
            top += 32
        Next
    End Sub

    ''' <summary>
    ''' Fills the boxes from the Shared fields, so the page shows what was typed on an earlier
    ''' visit. Setting Text raises TextChanged, which writes the same value back.
    ''' </summary>
    Private Sub addtasks_device_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtHostname.Text = DeviceProperties.HostName
        txtDomainName.Text = DeviceProperties.DeviceName
        txtBanner.Text = DeviceProperties.MessageOTDay
    End Sub

    ''' <summary>
    ''' Each keystroke is copied to the Shared field straight away; the page has no separate save
    ''' step.
    ''' </summary>
    Private Sub txtHostname_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtHostname.TextChanged
        DeviceProperties.HostName = txtHostname.Text
    End Sub

    Private Sub txtDomainName_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtDomainName.TextChanged
        ' The domain-name box is kept in DeviceProperties.DeviceName.
        DeviceProperties.DeviceName = txtDomainName.Text
    End Sub

    Private Sub txtBanner_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtBanner.TextChanged
        DeviceProperties.MessageOTDay = txtBanner.Text
    End Sub

End Class

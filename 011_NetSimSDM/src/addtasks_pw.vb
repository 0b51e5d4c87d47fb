''' <summary>
''' DeviceProperties' "Password" page: the new enable secret, typed twice, kept in
''' DeviceProperties' Shared fields as it is typed.
''' </summary>
Public Class addtasks_pw
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents txtNewPassword As New TextBox
    Friend WithEvents txtReNewPassword As New TextBox

    ''' <summary>
    ''' Two masked rows sit at 12 and 44. The label column is wider than on the Device page to fit
    ''' "Confirm Password:".
    ''' </summary>
    Public Sub New()
        Name = "addtasks_pw"
        Dim top As Integer = 12
        For Each field As KeyValuePair(Of String, TextBox) In New Dictionary(Of String, TextBox) From {{"New Password:", txtNewPassword}, {"Confirm Password:", txtReNewPassword}}
            Dim caption As New Label
            caption.Text = field.Key
            caption.Location = New Point(12, top + 3)
            caption.AutoSize = True
            field.Value.Location = New Point(130, top)
            field.Value.Width = 230
            field.Value.PasswordChar = "*"c
            Controls.Add(caption)
            Controls.Add(field.Value)
            top += 32
        Next
    End Sub

    ''' <summary>
    ''' Restores both boxes from the Shared fields, so the typed passwords survive leaving the page
    ''' and coming back.
    ''' </summary>
    Private Sub addtasks_pw_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        txtNewPassword.Text = DeviceProperties.NewPassword
        txtReNewPassword.Text = DeviceProperties.ReNewPassword
    End Sub

    ''' <summary>
    ''' Both entries are stored separately on every keystroke; this page does not compare them.
    ''' </summary>
    Private Sub txtNewPassword_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtNewPassword.TextChanged
        DeviceProperties.NewPassword = txtNewPassword.Text
    End Sub

    Private Sub txtReNewPassword_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtReNewPassword.TextChanged
        DeviceProperties.ReNewPassword = txtReNewPassword.Text
    End Sub

End Class

''' <summary>
''' Additional Tasks' Logging page, laid out like the Router Properties page. The router model
''' holds no logging settings, so it has none to list.
''' </summary>
Public Class addtasks_rp_logging
    Inherits System.Windows.Forms.UserControl

    Friend Label1 As New Label
    Friend Label2 As New Label

    Public Sub New()
        Name = "addtasks_rp_logging"
        BackColor = Color.FromArgb(212, 208, 200)
        Label1.Text = "Logging"
        Label1.Font = New Font("Microsoft Sans Serif", 9.0!, FontStyle.Bold)
        Label1.Location = New Point(3, 0)
        Label1.AutoSize = True
        Label2.Text = "No logging settings are configured on this router."
        Label2.Location = New Point(3, 37)
        Label2.AutoSize = True
        Controls.Add(Label1)
        Controls.Add(Label2)
    End Sub

End Class

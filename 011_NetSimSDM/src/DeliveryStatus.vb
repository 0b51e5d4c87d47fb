''' <summary>
''' Shows a modal status dialog after the commands are sent. LoadProgressBar stores the command
''' count and opens the form. On load, the form writes progress text, hands Button1 to SplashScreen1
''' and starts it. When SplashScreen1 raises ProgressFinished, a final delivered line is appended.
''' </summary>
Public Class DeliveryStatus

    Private NumberOfCommands As Integer

    Public Sub LoadProgressBar(ByVal numCommands As Integer)
        NumberOfCommands = numCommands
        Me.ShowDialog()
    End Sub

    Private Sub DeliveryStatus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Icon = My.Resources.netsim
        TextBox1.Text = "Preparing commands for delivery..."
        TextBox1.Text = TextBox1.Text & vbCrLf & "Submitting commands, please wait..."

        'Show the progress bar
        SplashScreen1.OkButton = Button1
        SplashScreen1.Start(10)
    End Sub

#Region "Button Click Events"

    'OK
    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

#End Region

#Region "Finish Delivery"
    Private Sub FinishDelivery()
        ' This line appends rather than overwrites, so the two lines written at load stay above
        ' it.
        TextBox1.Text = TextBox1.Text & vbCrLf & "Configuration delivered to router."
    End Sub
#End Region

#Region "Progress Finished"
    Private Sub SplashScreen1_ProgressFinished() Handles SplashScreen1.ProgressFinished
        FinishDelivery()
    End Sub
#End Region

End Class

''' <summary>
''' The delivery window's progress bar. Start(n) fills the bar in n steps, one every TickTime
''' milliseconds, with blocks BarWidth wide in BarColor; OkButton stays disabled until the bar is
''' full, and ProgressFinished is raised then.
''' </summary>
Public Class UserControl_ProgressBar
    Inherits System.Windows.Forms.UserControl

    Public Event ProgressFinished()

    Public Property BarColor As Color = Color.DarkBlue
    Public Property BarWidth As Integer = 25
    Public Property PanelHeight As Integer = 25
    Public Property PanelWidth As Integer = 391
    Public Property Steps As Integer = 10
    Public Property TickTime As Integer = 500
    Public Property OkButton As Button

    Private WithEvents Ticker As New System.Windows.Forms.Timer
    Private StepsDone As Integer

    Public Sub Start(ByVal numberOfSteps As Integer)
        Steps = numberOfSteps
        StepsDone = 0
        If OkButton IsNot Nothing Then OkButton.Enabled = False
        Ticker.Interval = TickTime
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        StepsDone += 1
        Invalidate()
        If StepsDone >= Steps Then
            Ticker.Stop()
            If OkButton IsNot Nothing Then OkButton.Enabled = True
            RaiseEvent ProgressFinished()
        End If
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim filled As Integer = PanelWidth * StepsDone \ Math.Max(Steps, 1)
        Using brush As New SolidBrush(BarColor)
            For x As Integer = 0 To filled - 1 Step BarWidth + 2
                e.Graphics.FillRectangle(brush, x, 0, Math.Min(BarWidth, filled - x), PanelHeight)
            Next
        End Using
    End Sub

End Class

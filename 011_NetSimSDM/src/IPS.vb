''' <summary>
''' The IPS rule wizard. Its launch button on intprev_create stays disabled while ReleaseBuild is
''' set, so it holds no pages.
''' </summary>
Public Class IPS
    Inherits BaseWizard

    Private Sub IPS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Panel2.BackgroundImage = My.Resources.IPSWizard
    End Sub

    Public Overrides ReadOnly Property ExitMessage() As String
        Get
            Return "IPS Rule"
        End Get
    End Property

End Class

''' <summary>
''' The Easy VPN Server wizard. Its launch button stays disabled while ReleaseBuild is set, so it
''' holds only its welcome page.
''' </summary>
Public Class ezvpnserver
    Inherits BaseWizard

    Dim home As New ezvpnserver_home

    Private Sub ezvpnserver_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Panel2.BackgroundImage = My.Resources.VPNWizard
        Me.MyUserControls.Add(home)
        NetSimSDM.GlobalFunctions.AddNewControls(Me.MyUserControls, Me.Panel_Wizard, 0, 0)
        Me.CurrentUC = home
        NetSimSDM.GlobalFunctions.LoadControl(Me.CurrentUC)
    End Sub

    Public Overrides ReadOnly Property ExitMessage() As String
        Get
            Return "Easy VPN Server"
        End Get
    End Property

End Class

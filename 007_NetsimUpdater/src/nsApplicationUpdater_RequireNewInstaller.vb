Partial Public Class nsApplicationUpdater
    ''' <summary>
    ''' Delegates the version decision to the ApplicationUpdates web client and forwards the
    ''' configured proxy only when one is set.
    ''' </summary>
    Public Function RequireNewInstaller(ByVal currentInstallerVersion As Long) As Boolean
        Dim AU As New applicationupdates.ApplicationUpdates
        If Proxy IsNot Nothing Then
            AU.Proxy = Proxy.Proxy
        End If
        Return AU.RequireNewInstaller(currentInstallerVersion)
    End Function
End Class

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Logging goes to Updates.log (u2.exe.config) before the updater window opens.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            log4net.Config.XmlConfigurator.Configure()
            Me.MainForm = Global.UpdaterUI.frmUpdates
        End Sub

    End Class

End Namespace

Imports System.ComponentModel

Partial Public Class nsApplicationUpdater

    ''' <summary>
    ''' The field is declared WithEvents, so assigning a new worker here attaches the DoWork handler
    ''' below. Progress reporting and cancellation are enabled on it.
    ''' </summary>
    Private Sub InitializeBackgroundWorkers()
        _CreateManifestWorker = New BackgroundWorker
        _CreateManifestWorker.WorkerReportsProgress = True
        _CreateManifestWorker.WorkerSupportsCancellation = True

    End Sub
    Private Sub _CreateManifestWorker_DoWork(ByVal sender As Object, _
  ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _
  _CreateManifestWorker.DoWork

    End Sub
End Class

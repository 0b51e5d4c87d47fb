Partial Public Class nsApplicationUpdater
    Public Sub New()
        ''set the default compare method to all to be safe
        Me.FileCompareMethod = _fileCompareMethodEnum.all
        'initialize the background workers
        InitializeBackgroundWorkers()

    End Sub

End Class

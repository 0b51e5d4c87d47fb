' A user control that shows a marquee progress bar while the application, lab and command-set
' updaters look for updates. The three updaters must be supplied, through the constructor or the
' properties, before a check starts. CheckForUpdates_Async runs the check on a BackgroundWorker
' and then raises CheckForUpdatesComplete with a status message. CheckForUpdates does the same
' work synchronously on the caller's thread. In the background path, a command-set failure is only
' logged, while a failure to build an update list is reported through the event.
Imports log4net

''' <summary>
''' A user control used to display a status to the user while it
''' checks if any updated files are available.
''' </summary>
Public Class CheckingForUpdates

    Private Shared ReadOnly log As ILog = LogManager.GetLogger(GetType(CheckingForUpdates))
    Private WithEvents _nsAppUpdater As NetsimUpdater.nsApplicationUpdater
    Private _nsLabUpdater As NetsimUpdater.nsLabUpdater
    Private _nsCommandUpdater As NetsimUpdater.nsCommandSetUpdater

    Private WithEvents worker As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' The message is "Operation cancelled by user.", the text of the exception that ended the
    ''' work, or "Operation complete.".
    ''' </summary>
    Event CheckForUpdatesComplete(message As String)

    Public Property ApplicationUpdater As NetsimUpdater.nsApplicationUpdater
        Get
            Return _nsAppUpdater
        End Get
        Set(value As NetsimUpdater.nsApplicationUpdater)
            _nsAppUpdater = value
        End Set
    End Property

    Public Property LabUpdater As NetsimUpdater.nsLabUpdater
        Get
            Return _nsLabUpdater
        End Get
        Set(value As NetsimUpdater.nsLabUpdater)
            _nsLabUpdater = value
        End Set
    End Property

    Public Property CommandUpdater As NetsimUpdater.nsCommandSetUpdater
        Get
            Return _nsCommandUpdater
        End Get
        Set(value As NetsimUpdater.nsCommandSetUpdater)
            _nsCommandUpdater = value
        End Set
    End Property

#Region "Constructors"
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        prgBarCheckForUpdates.Style = ProgressBarStyle.Marquee
        prgBarCheckForUpdates.MarqueeAnimationSpeed = 100
    End Sub

    ''' <summary>
    ''' Both check paths use all three updaters without testing for Nothing, so each must be
    ''' supplied here or through its property.
    ''' </summary>
    Sub New(ByRef ApplicationUpdater As NetsimUpdater.nsApplicationUpdater, ByRef LabUpdater As NetsimUpdater.nsLabUpdater, ByRef CommandUpdater As NetsimUpdater.nsCommandSetUpdater)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _nsAppUpdater = ApplicationUpdater
        _nsCommandUpdater = CommandUpdater
        _nsLabUpdater = LabUpdater
        prgBarCheckForUpdates.Style = ProgressBarStyle.Marquee
        prgBarCheckForUpdates.MarqueeAnimationSpeed = 100
    End Sub
#End Region

    Public Sub CheckForUpdates_Async()
        ' A call made while a check is still running is ignored, because RunWorkerAsync would
        ' throw on a busy worker.
        If worker.IsBusy = True Then Exit Sub

        Label1.Text = "Searching for any available updates..."

        worker.WorkerSupportsCancellation = True
        worker.WorkerReportsProgress = True

        worker.RunWorkerAsync()
    End Sub

    Public Sub CheckForUpdates()
        Dim soap As New CytaFen.Activation
        _nsAppUpdater.CreateUpdateList()
        _nsLabUpdater.CreateUpdateList()

        ' The result is stored back on the command updater, where other code can read it from its
        ' NewCommandSetAvailable property.
        _nsCommandUpdater.NewCommandSetAvailable = _nsCommandUpdater.IsNewCommandSetAvailable(_nsCommandUpdater.PathToCommandSet, _nsCommandUpdater.ProductSku)
    End Sub


#Region "Background Worker"
    Private Sub worker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles worker.DoWork
        ' Run this script in a thread.
        Try
            ' Only the command-set check is guarded. If it fails, the flag keeps its previous
            ' value and the update lists are still built.
            _nsCommandUpdater.NewCommandSetAvailable = _nsCommandUpdater.IsNewCommandSetAvailable(_nsCommandUpdater.PathToCommandSet, _nsCommandUpdater.ProductSku)
        Catch ex As Exception
            log.Info("unable to check for command set update. Error: " & ex.ToString())
        End Try

        ' An exception from either list build ends DoWork and reaches the completed handler as
        ' e.Error.
        _nsAppUpdater.CreateUpdateList()
        _nsLabUpdater.CreateUpdateList()
    End Sub

    ''' <summary>
    ''' What happens when the threaded script is completed.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub worker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles worker.RunWorkerCompleted
        Dim message As String = ""
        ' Cancellation is tested before the error, so a cancelled run never reports an exception
        ' message.
        If e.Cancelled Then
            message = "Operation cancelled by user."
        ElseIf (e.Error IsNot Nothing) Then
            message = e.Error.Message
        Else
            message = "Operation complete."
        End If
        ' BackgroundWorker raises RunWorkerCompleted on the thread that started it when that
        ' thread has a UI synchronization context, so handlers can update controls directly.
        RaiseEvent CheckForUpdatesComplete(message)
    End Sub
#End Region


End Class

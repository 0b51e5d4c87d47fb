''' <summary>
''' Shows the download stage of the updater and writes a running log of it to a status text box, a
''' label and a progress bar. DownloadApplicationUpdates runs three steps in fixed order:
''' application files, then the command set, then labs, and ends with a closing line. While the
''' application and lab updaters work, their events call the handlers below, which add their own
''' lines. The file handlers share the current file's name, size and percent fields, so each label
''' update combines values that arrived in separate events. All three updaters must be set, through
''' the constructor or the properties, before the download starts.
''' </summary>
Public Class DownloadUpdates

    ''' <summary>
    ''' WithEvents lets the Handles clauses below follow whichever instance is assigned, so setting
    ''' ApplicationUpdater moves those handlers to the new object.
    ''' </summary>
    Private WithEvents _nsAppUpdater As NetsimUpdater.nsApplicationUpdater
    Private WithEvents _nsLabUpdater As NetsimUpdater.nsLabUpdater
    ''' <summary>
    ''' Not WithEvents, so command set results are reported only from the return values checked in
    ''' DownloadApplicationUpdates.
    ''' </summary>
    Private _nsCommandUpdater As NetsimUpdater.nsCommandSetUpdater

    ''' <summary>
    ''' Reset to 0 on each file name change and overwritten by each progress event; it is only used
    ''' to build label text.
    ''' </summary>
    Private _currentFileDownloadProgress As Integer
    Private _currentFileDownloadName As String
    ''' <summary>
    ''' Set only by the size event and kept until the next one, so a file with no size event shows
    ''' the previous file's size, or 0 before any.
    ''' </summary>
    Private _currentFileDownloadSize As Long
    Private _labUpdatesComplete As Boolean
    Private _appUpdatesComplete As Boolean
    Private _commandUpdatesComplete As Boolean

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

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' ByRef is not needed here: only the references are copied into the fields, and this happens
    ''' before InitializeComponent.
    ''' </summary>
    Sub New(ByRef ApplicationUpdater As NetsimUpdater.nsApplicationUpdater, ByRef LabUpdater As NetsimUpdater.nsLabUpdater, ByRef CommandUpdater As NetsimUpdater.nsCommandSetUpdater)
        _nsAppUpdater = ApplicationUpdater
        _nsCommandUpdater = CommandUpdater
        _nsLabUpdater = LabUpdater
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each step only appends to txtDownloadStatus, and the closing line is added only after all
    ''' three steps have returned.
    ''' </summary>
    Public Sub DownloadApplicationUpdates()
        lblDownloadStatus.Text = "Processing Updates"

        ' The updater's own FilesToUpdate list is passed back to it, and the file handlers below
        ' report its progress events.
        _nsAppUpdater.RetrieveUpdates(_nsAppUpdater.FilesToUpdate)

        If _nsCommandUpdater.NewCommandSetAvailable() Then
            txtDownloadStatus.Text += "Attempting to authenticate and download new command set..." + System.Environment.NewLine
            ' The download is attempted only on SUCCESS; every other return code produces the
            ' same failure message.
            If _nsCommandUpdater.IsAuthorizedForContent = NetsimUpdater.nsCommandSetUpdater.IsAuthorizedReturnCodesEnum.SUCCESS Then
                ' The credentials, SKU and target path all come from the command updater. Only a
                ' True result counts as success; any other result adds the error line.
                If _nsCommandUpdater.DownloadCommandSet(_nsCommandUpdater.ActivationCredentials.Username, _nsCommandUpdater.ActivationCredentials.Password, _nsCommandUpdater.ProductSku, _nsCommandUpdater.PathToCommandSet) = True Then
                    txtDownloadStatus.Text += "Command set successfully updated." + System.Environment.NewLine
                Else
                    txtDownloadStatus.Text += "An error occurred while updating the command set.  More information is available in the Updates.log file." + System.Environment.NewLine
                End If
            Else
                txtDownloadStatus.Text += "Authorization check failed for command set update.  Please make sure the product is activated and your credentials are valid." + System.Environment.NewLine
            End If
            ' A blank line separates the command set section from the lab section.
            txtDownloadStatus.Text += System.Environment.NewLine
        End If

        ' When UpdateList is Nothing the lab step is skipped, blank line included. An empty list
        ' still adds the blank line, but nothing is downloaded.
        If Not _nsLabUpdater.UpdateList Is Nothing Then
            If _nsLabUpdater.UpdateListCount > 0 Then
                _nsLabUpdater.DownloadUpdates(_nsLabUpdater.UpdateList)
            End If
            txtDownloadStatus.Text += System.Environment.NewLine
        End If
        txtDownloadStatus.Text += "All update operations have completed."
    End Sub

    ''' <summary>
    ''' The size shown is the last value from FileDownLoadSizeChanges, so it depends on that event
    ''' firing before completion.
    ''' </summary>
    Private Sub _nsAppUpdater_FileDownloadComplete() Handles _nsAppUpdater.FileDownloadComplete
        txtDownloadStatus.Text = txtDownloadStatus.Text & "Completed download (" & _currentFileDownloadSize & "KB)." & System.Environment.NewLine
    End Sub

    Private Sub _nsAppUpdater_FileDownloadError(ByVal ex As Exception) Handles _nsAppUpdater.FileDownloadError
        txtDownloadStatus.Text = txtDownloadStatus.Text + "Error downloading file: " + ex.Message + System.Environment.NewLine
    End Sub

    ''' <summary>
    ''' Resetting progress here makes the label read, for example, "setup.dll 0%" with no size,
    ''' until the size and progress events arrive.
    ''' </summary>
    Private Sub _nsAppUpdater_FileDownloadNameChanged(ByVal fileName As String) Handles _nsAppUpdater.FileDownloadNameChanged
        _currentFileDownloadProgress = 0
        _currentFileDownloadName = fileName
        txtDownloadStatus.Text = txtDownloadStatus.Text + "Downloading " + fileName + "..." + System.Environment.NewLine
        lblDownloadStatus.Text = _currentFileDownloadName & " " & _currentFileDownloadProgress & "%"
    End Sub

    ''' <summary>
    ''' With name "a.dll", 40 percent and size 120 the label reads "a.dll 40% of 120KB". The raw
    ''' percent goes to the progress bar's Value, so it must stay within the bar's Minimum to
    ''' Maximum or the setter throws.
    ''' </summary>
    Private Sub _nsAppUpdater_FileDownloadProgressChanged(ByVal percentProgress As Integer) Handles _nsAppUpdater.FileDownloadProgressChanged
        _currentFileDownloadProgress = percentProgress
        lblDownloadStatus.Text = _currentFileDownloadName & " " & _currentFileDownloadProgress & "% of " & _currentFileDownloadSize & "KB"
        prgBarDownloadStatus.Value = percentProgress
    End Sub

    Private Sub _nsAppUpdater_FileDownLoadSizeChanges(ByVal fileDownloadSize As Long) Handles _nsAppUpdater.FileDownLoadSizeChanges
        _currentFileDownloadSize = fileDownloadSize
    End Sub

    Private Sub _nsAppUpdater_FileIntegrityCheckFailed(ByVal message As String) Handles _nsAppUpdater.FileIntegrityCheckFailed
        txtDownloadStatus.Text = txtDownloadStatus.Text + message + System.Environment.NewLine
    End Sub

    ''' <summary>
    ''' A count of zero adds no line.
    ''' </summary>
    Private Sub _nsAppUpdater_FilesToUpdateCountChanged(ByVal numberOfFilesToUpdate As Integer) Handles _nsAppUpdater.FilesToUpdateCountChanged
        If numberOfFilesToUpdate > 0 Then
            txtDownloadStatus.Text = txtDownloadStatus.Text & "Preparing to download " & numberOfFilesToUpdate & " application updates..." & System.Environment.NewLine
        End If
    End Sub

    ''' <summary>
    ''' This only shows a message box; it does not stop or change the running download.
    ''' </summary>
    Private Sub _nsAppUpdater_PromptForNewInstaller() Handles _nsAppUpdater.PromptForNewInstaller
        MessageBox.Show("A new installer is required and available at HTTP://www.vendor.example/downloads")
    End Sub

    ''' <summary>
    ''' Each status adds one line. Any enum value not listed here matches no Case and adds nothing.
    ''' </summary>
    Private Sub _nsLabUpdater_LabUpdateStatusChanged(ByVal status As NetsimUpdater.nsLabUpdater.LabUpdateStatusEnum) Handles _nsLabUpdater.LabUpdateStatusChanged
        Select Case status
            Case NetsimUpdater.nsLabUpdater.LabUpdateStatusEnum.Initialized
                txtDownloadStatus.Text = txtDownloadStatus.Text + "Lab Updater initialized.  Requesting lab updates from server..." + System.Environment.NewLine
            Case NetsimUpdater.nsLabUpdater.LabUpdateStatusEnum.PREPARE_UPDATE_LIST_FOR_SERVER
                txtDownloadStatus.Text = txtDownloadStatus.Text + "Downloading lab updates..." + System.Environment.NewLine
            Case NetsimUpdater.nsLabUpdater.LabUpdateStatusEnum.DESERIALIZED
                txtDownloadStatus.Text = txtDownloadStatus.Text + "Unpacking lab updates..." + System.Environment.NewLine
            Case NetsimUpdater.nsLabUpdater.LabUpdateStatusEnum.DOWNLOADED
                txtDownloadStatus.Text = txtDownloadStatus.Text + "Writing updates to local database..." + System.Environment.NewLine
            Case NetsimUpdater.nsLabUpdater.LabUpdateStatusEnum.DATABASE_UPDATED
                txtDownloadStatus.Text = txtDownloadStatus.Text + "Lab updates complete." + System.Environment.NewLine
            Case NetsimUpdater.nsLabUpdater.LabUpdateStatusEnum.ERR
                txtDownloadStatus.Text = txtDownloadStatus.Text + "An error occurred during lab updates.  More information is available in the Updates.log file." + System.Environment.NewLine
        End Select
    End Sub

End Class

Imports System.ComponentModel
Imports NetsimUpdaterShared
Imports System.IO
Imports System.Windows.Forms
Imports log4net

Partial Public Class nsApplicationUpdater
    ''' <summary>
    ''' Shared log4net logger for every part of this partial class; it records skipped files, failed
    ''' integrity checks, and caught exceptions instead of rethrowing them.
    ''' </summary>
    Private Shared ReadOnly log As ILog = log4net.LogManager.GetLogger(GetType(nsApplicationUpdater))
    Public Delegate Sub FileDownloadProgressChangedEventHandler(ByVal percentProgress As Integer)
    ''' <summary>
    ''' DownloadFile raises this after every chunk it reads. The value is clamped to 100 when more
    ''' bytes arrive than ContentLength announced.
    ''' </summary>
    Public Event FileDownloadProgressChanged As FileDownloadProgressChangedEventHandler
    Public Delegate Sub FileDownLoadSizeChangesEventHandler(ByVal fileDownloadSize As Long)
    ''' <summary>
    ''' Raised once per download with the response's ContentLength divided by 1000, so a
    ''' 2,500,000-byte file reports 2500.
    ''' </summary>
    Public Event FileDownLoadSizeChanges As FileDownLoadSizeChangesEventHandler
    Public Delegate Sub FileDownloadErrorEventHandler(ByVal ex As System.Exception)
    ''' <summary>
    ''' Raised by DownloadFile with whatever exception stopped the download. DownloadFile then
    ''' returns False, and RetrieveUpdates moves on to the next file.
    ''' </summary>
    Public Event FileDownloadError As FileDownloadErrorEventHandler
    Public Delegate Sub FileDownloadCompleteEventHandler()
    Public Event FileDownloadComplete As FileDownloadCompleteEventHandler
    Public Delegate Sub FileDownloadNameChangedEventHandler(ByVal fileName As String)
    ''' <summary>
    ''' Carries the local target name with its last extension removed, so "C:\App\foo.dll.nsfu" is
    ''' reported as "foo.dll".
    ''' </summary>
    Public Event FileDownloadNameChanged As FileDownloadNameChangedEventHandler
    Public Delegate Sub FileIntegrityCheckFailedEventHandler(ByVal message As String)
    ''' <summary>
    ''' Raised when a downloaded file's hash differs from the manifest hash. The downloaded side
    ''' file is left on disk and nothing is replaced.
    ''' </summary>
    Public Event FileIntegrityCheckFailed As FileIntegrityCheckFailedEventHandler
    Public Delegate Sub FilesToUpdateCountChangedEventHandler(ByVal numberOfFilesToUpdate As Integer)
    ''' <summary>
    ''' Raised once at the start of RetrieveUpdates with the list's count, or with 0 when the list
    ''' is Nothing.
    ''' </summary>
    Public Event FilesToUpdateCountChanged As FilesToUpdateCountChangedEventHandler
    Public Delegate Sub PromptForNewInstallerEventHandler()
    Public Event PromptForNewInstaller As PromptForNewInstallerEventHandler

    ''' <summary>
    ''' The two base folders are used three ways: ExpandFilePath substitutes them for the tokens,
    ''' IsInsideUpdateFolders only allows writes below them, and createManifest scans them.
    ''' </summary>
    Private _url, _applicationPath, _commonAppDataPath As String
    ''' <summary>
    ''' Token in manifest paths that ExpandFilePath replaces with ApplicationPath.
    ''' </summary>
    Private _binEnvironmentVariable As String
    ''' <summary>
    ''' Token in manifest paths that ExpandFilePath replaces with CommonAppDataPath. It is checked
    ''' before the bin token.
    ''' </summary>
    Private _CommonAppDataEnvironmentVariable As String
    Private _proxy As nsProxy
    ''' <summary>
    ''' Search key read by FindFileName. It must be set immediately before each List.Find(AddressOf
    ''' FindFileName), so those searches cannot overlap.
    ''' </summary>
    Private _fileNameToFind As String
    Private _requireNewInstaller As Boolean = False
    ''' <summary>
    ''' Names matched case-insensitively against PathToFile entries of the update list. Any entry
    ''' that matches is registered with regsvr32 after the downloads.
    ''' </summary>
    Private _activexFiles As New List(Of String)

    Private WithEvents _CreateManifestWorker As BackgroundWorker


    Public Property ActiveXFiles() As List(Of String)
        Get
            Return _activexFiles
        End Get
        Set(ByVal value As List(Of String))
            _activexFiles = value
        End Set
    End Property


    ''' <summary>
    ''' Nothing until CreateUpdateList runs; afterwards it holds that call's priority-sorted result.
    ''' </summary>
    Public ReadOnly Property FilesToUpdate() As List(Of nsFileInfo)
        Get
            Return _filesToUpdate
        End Get
    End Property

    Private _filesToUpdate As List(Of NetsimUpdaterShared.nsFileInfo)
    ''' <summary>
    ''' Address from which createServerManifest downloads the server manifest XML.
    ''' </summary>
    Public Property ManifestURL() As String
        Get
            Return _manifestUrl
        End Get
        Set(ByVal value As String)
            _manifestUrl = value
        End Set
    End Property

    ''' <summary>
    ''' Chooses which fields CreateUpdateList compares between a local file and its server
    ''' counterpart.
    ''' </summary>
    Public Property FileCompareMethod() As _fileCompareMethodEnum
        Get
            Return _fileCompareMethod
        End Get
        Set(ByVal value As _fileCompareMethodEnum)
            _fileCompareMethod = value
        End Set
    End Property

    Public Property BinEnvironmentVariable() As String
        Get
            Return _binEnvironmentVariable
        End Get
        Set(ByVal value As String)
            _binEnvironmentVariable = value
        End Set
    End Property
    Public Property CommonAppDataEnvironmentVariable() As String
        Get
            Return _CommonAppDataEnvironmentVariable
        End Get
        Set(ByVal value As String)
            _CommonAppDataEnvironmentVariable = value
        End Set
    End Property
    Public Property URL() As String
        Get
            Return _url
        End Get
        Set(ByVal value As String)
            _url = value
        End Set
    End Property

    Public Property ApplicationPath() As String
        Get
            Return _applicationPath
        End Get
        Set(ByVal value As String)
            _applicationPath = value
        End Set
    End Property

    Public Property CommonAppDataPath() As String
        Get
            Return _commonAppDataPath
        End Get
        Set(ByVal value As String)
            _commonAppDataPath = value
        End Set
    End Property

    ''' <summary>
    ''' When set, its inner Proxy object is applied to every WebRequest here and to the
    ''' ApplicationUpdates client.
    ''' </summary>
    Public Property Proxy() As nsProxy
        Get
            Return _proxy
        End Get
        Set(ByVal value As nsProxy)
            _proxy = value
        End Set
    End Property
#Region "Local Variables"
#End Region

''' <summary>
''' timestamp compares only ModifiedUTC. hash compares only Hash. all adds a file only when both its
''' timestamp and its hash differ.
''' </summary>
Public Enum _fileCompareMethodEnum
    timestamp = 1
    hash = 2
    all = 3
End Enum

''' <summary>
''' Starts at 0, which matches no member. CreateUpdateList treats that value like hash because it
''' falls into the hash-only branch.
''' </summary>
Private _fileCompareMethod As _fileCompareMethodEnum
Private _manifestUrl As String
''enum for controlling how we compare files.  Can compare by timestamp, file hash, or both.




End Class

' Brings a local SQL Server Compact lab database in line with a server through the lab web
' service. CreateUpdateList fetches the server's database description and has nsDBClientSync turn
' it into a list of needed items. DownloadUpdates serializes that list, sends it, deserializes the
' returned records and applies them, raising LabUpdateStatusChanged after each stage or ERR before
' stopping. _dbClientSync is created lazily from the connection string, so with the parameterless
' constructor SqlCeConnectionString must be set first. SyncLabsWithServer runs both steps in
' order.
Imports log4net
Imports System

Public Class nsLabUpdater
    Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(GetType(nsLabUpdater))

    ''' <summary>
    ''' Members after INITIALIZED count up from 1, so DOWNLOADED is 2 and DATABASE_UPDATED is 5;
    ''' only ERR is negative.
    ''' </summary>
    Public Enum LabUpdateStatusEnum
        INITIALIZED = 1
        DOWNLOADED
        PREPARE_UPDATE_LIST_FOR_SERVER
        DESERIALIZED
        DATABASE_UPDATED
        ERR = -1
    End Enum

    Public Event LabUpdateStatusChanged(ByVal status As LabUpdateStatusEnum)

    Dim _proxy As nsProxy
    Dim _nsws As New labaccess.LabAccess
    Dim _updateList As List(Of List(Of String))
    Dim _dbConnectionString As String
    Dim _dbClientSync As NetsimUpdaterShared.nsDBClientSync

    Private _updateListCount As Int64

    Public Property SqlCeConnectionString() As String
        Get
            Return _dbConnectionString
        End Get
        Set(ByVal value As String)
            _dbConnectionString = value
        End Set
    End Property

    Public Property UpdateList() As List(Of List(Of String))
        Get
            Return _updateList
        End Get
        Set(ByVal value As List(Of List(Of String)))
            _updateList = value
        End Set
    End Property

    ''' <summary>
    ''' Recomputed on every read as the total number of strings across all inner lists, so
    ''' [[a,b],[c]] gives 3. Nothing or an empty list gives 0.
    ''' </summary>
    Public ReadOnly Property UpdateListCount() As Int64
        Get
            If Not _updateList Is Nothing AndAlso _updateList.Count > 0 Then
                _updateListCount = 0
                For Each item As List(Of String) In _updateList
                    _updateListCount += item.Count
                Next

                Return _updateListCount
            End If

            Return 0
        End Get
    End Property

    Property Proxy() As nsProxy
        Get
            Return _proxy
        End Get
        Set(ByVal value As nsProxy)
            ' Only the lab web service client receives the proxy.
            _proxy = value
            If Not _proxy Is Nothing Then
                _nsws.Proxy = _proxy.Proxy
            Else
                _nsws.Proxy = Nothing
            End If
        End Set
    End Property

    Public Sub New()
    End Sub

    Sub New(ByVal SqlCeConnectionString As String)
        _dbConnectionString = SqlCeConnectionString
        _dbClientSync = New NetsimUpdaterShared.nsDBClientSync(_dbConnectionString)
    End Sub

    ''' <summary>
    ''' Nothing here catches errors, so web service or deserialization failures reach the caller.
    ''' The result is also kept in _updateList for UpdateListCount and SyncLabsWithServer.
    ''' </summary>
    Public Function CreateUpdateList() As List(Of List(Of String))

        ' Calling web service here rather than directly 
        ' to avoid extra dll dependencies in client.
        If _dbClientSync Is Nothing Then _dbClientSync = New NetsimUpdaterShared.nsDBClientSync(_dbConnectionString)

        Dim serializedDb As String = ""
        Dim timeTaken As New TimeSpan
        Dim timeBefore As New DateTime
        Dim dbDescriptors As List(Of List(Of NetsimUpdaterShared.nsDBDescriptor))

        timeBefore = Now
        serializedDb = _nsws.GetDBDesciption()
        timeTaken = Now.Subtract(timeBefore)
        dbDescriptors = _dbClientSync.DeserializeDbDescriptors(serializedDb)
        _updateList = _dbClientSync.ProcessDBDescription(dbDescriptors)

        Return _updateList
    End Function

    Public Sub DownloadUpdates(ByVal updateList As List(Of List(Of String)))
        Dim updateString As String

        ' INITIALIZED is raised only when the sync object is created here, not when the
        ' constructor already built it.
        If _dbClientSync Is Nothing Then
            Try
                _dbClientSync = New NetsimUpdaterShared.nsDBClientSync(_dbConnectionString)
                RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.INITIALIZED)
            Catch ex As Exception
                RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.ERR)
                log.Info("Error initializing nsDbClienySync object." & ex.ToString)
                Return
            End Try
        End If

        Dim serverUpdateList As List(Of List(Of Object))

        Dim serializedDb As String = ""

        Try
            ' Each stage returns right after raising ERR, so later stages never run on a failure.
            updateString = _dbClientSync.SerializeObject(updateList)
            RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.PREPARE_UPDATE_LIST_FOR_SERVER)
        Catch ex As Exception
            RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.ERR)
            log.Info("Error serializing list of lab updates to send to server. " & ex.ToString)
            Return
        End Try

        Try
            serializedDb = _nsws.GetDBRecords(updateString)
            RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.DOWNLOADED)
        Catch ex As Exception
            RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.ERR)
            log.Info("Error downloading lab updates. " & ex.ToString)
            Return
        End Try

        ' This step is outside any Try. TryCast yields Nothing when the payload is not a List(Of
        ' List(Of Object)), and that Nothing is passed on to UpdateDatabase.
        serverUpdateList = TryCast(_dbClientSync.DeserializeObject(serializedDb), List(Of List(Of Object)))

        Try
            _dbClientSync.UpdateDatabase(serverUpdateList)
            RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.DATABASE_UPDATED)
        Catch ex As Exception
            RaiseEvent LabUpdateStatusChanged(LabUpdateStatusEnum.ERR)
            log.Info("Error updating database: " & ex.ToString)
        End Try
    End Sub

    Private Sub SyncLabsWithServer()
        CreateUpdateList()
        ' Skips the download when no update list was produced.
        If Not _updateList Is Nothing Then DownloadUpdates(_updateList)
    End Sub

End Class

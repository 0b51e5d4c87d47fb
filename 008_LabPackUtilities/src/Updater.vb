Imports NavigatorDataUtil
Imports NetsimUpdater.labaccess
Imports CytaFen
Imports System.Data.SqlServerCe
Imports System.Data.Linq
Imports System.ComponentModel
Imports System.Threading
Imports System.Linq
Imports Selnero.Shared.Enums


''' <summary>
''' Keeps the local SQL Server Compact lab-pack store in step with the lab packs a web service lists
''' for one product SKU, doing the work on a BackgroundWorker. A caller sets credentials, SKU and
''' database settings through a constructor, which opens the data layer once, so database settings
''' must be complete by then. UpdateLabPacks then checks activation and, when authorized and idle,
''' starts the worker. The worker compares local and server SKU lists, optionally deletes packs the
''' server no longer lists, downloads new packs, replaces packs whose hashes differ, and rebuilds
''' the EcomLabPacks rows for the product's ecommerce ID. Every step reports text through
''' ProgressChanged, which becomes the ErrorMessage or UpdateStatus event depending on an "Error"
''' prefix.
''' </summary>
Public Class Updater
    ''' <summary>
    ''' Default builder that the DB* property setters write into; the first constructor replaces it
    ''' with the caller's builder. Whatever it holds when InitializeDBConnection runs becomes the
    ''' single SqlCeConnection this instance uses, so later changes do not reach the data layer
    ''' already built.
    ''' </summary>
    Private _dbConnectionString As NavigatorDataUtil.SqlCeConnectionStringBuilder = New NavigatorDataUtil.SqlCeConnectionStringBuilder
    ''' <summary>
    ''' Web-service client for lab-pack lists, hashes and downloads; WebServiceURL and
    ''' ServicesTimeout read and write its Url and Timeout directly.
    ''' </summary>
    Private _na As New LabAccess
    Private _sku As String
    Private _userName As String
    Private _password As String
    ''' <summary>
    ''' Also handed to DataManagement at construction, so replacing it later through the Logger
    ''' property changes only this class's own logging.
    ''' </summary>
    Private log As log4net.ILog = log4net.LogManager.GetLogger(GetType(Updater))
    Private _dbDataSource As String
    Private _dbPassword As String
    Private _dbMaxDatabaseSize As Long
    Private _dbTempFileDirectory As String
    Private _dbTempFileMaxSize As Long
    Private _dataOp As DataOperations
    Private _dbConn As SqlCeConnection
    Private _dataManagement As DataManagement
    Private _workerThread As Thread
    ''' <summary>
    ''' When True, the worker deletes local lab packs whose SKU the server list lacks; the default
    ''' False keeps them.
    ''' </summary>
    Private _removeUnauthorizedLabPacks As Boolean = False

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on DoWork and ProgressChanged attach to whichever
    ''' worker is assigned; UpdateLabPacks assigns a fresh one for each run.
    ''' </summary>
    Private WithEvents _backgroundWorker As BackgroundWorker
    ' The types a serialized LabPackX holds, its KeyedCollection's dictionary and key comparer included.
    Private Shared ReadOnly LabPackBinder As New Selnero.FileUpdater.AllowedTypesBinder(GetType(LabPackX), GetType(LabX), GetType(NavigatorFile), GetType(Version), GetType(String), GetType(Date),
        GetType(List(Of )), GetType(Dictionary(Of ,)), GetType(KeyValuePair(Of ,)), GetType(Nullable(Of )), EqualityComparer(Of String).Default.GetType().GetGenericTypeDefinition())


    ''' <summary>
    ''' Forces PersistSecurityInfo on the caller's builder, then builds the data layer from it, so
    ''' the builder must be fully filled in before this call.
    ''' </summary>
    Public Sub New(ByVal Username As String, ByVal Password As String, ByVal ProductSKU As String, ByVal DBConnectionParameters As NavigatorDataUtil.SqlCeConnectionStringBuilder, Optional ByRef Logger As log4net.ILog = Nothing)
        Me.UserName = Username
        Me.Password = Password
        Me.ProductSKU = ProductSKU
        Me.DBConnectionParameters = DBConnectionParameters
        Me.DBConnectionParameters.PersistSecurityInfo = True
        If Not Logger Is Nothing Then
        End If
        InitializeDBConnection()
    End Sub

    ''' <summary>
    ''' Fills the default builder through the DB* setters, each of which copies its value into the
    ''' builder, before InitializeDBConnection turns it into a connection. The two size arguments
    ''' are narrowed with CInt, so a value above Integer.MaxValue, for example 3000000000, throws
    ''' OverflowException here.
    ''' </summary>
    Public Sub New(ByVal Username As String, ByVal Password As String, ByVal ProductSKU As String, ByVal DBDataSource As String, ByVal DBPassword As String, ByVal DBMaxDatabaseSize As Long, ByVal DBTempFileDirectory As String, ByVal DBTempFileMaxSize As Long, Optional ByRef Logger As log4net.ILog = Nothing)
        Me.UserName = Username
        Me.Password = Password
        Me.ProductSKU = ProductSKU
        Me.DBDataSource = DBDataSource
        Me.DBMaxDatabaseSize = DBMaxDatabaseSize
        Me.DBPassword = DBPassword
        Me.DBTempFileDirectory = DBTempFileDirectory
        Me.DBTempFileMaxSize = DBTempFileMaxSize
        If Not Logger Is Nothing Then
        End If
        InitializeDBConnection()
    End Sub

    Public Property WebServiceURL() As String
        Get
            Return _na.Url
        End Get
        Set(ByVal value As String)
            _na.Url = value
        End Set
    End Property

    Public Property ServicesTimeout() As Integer
        Get
            Return _na.Timeout
        End Get
        Set(ByVal value As Integer)
            _na.Timeout = value
        End Set
    End Property

    Public Property Logger() As log4net.ILog
        Get
            Return log
        End Get
        Set(ByVal value As log4net.ILog)
            log = value
        End Set
    End Property

    Public Event UpdateStatus(ByVal message As String)
    ''' <summary>
    ''' Runs on a thread-pool thread; whatever UpdateLabPacksAsync leaves in e.Result becomes the
    ''' worker's completion result.
    ''' </summary>
    Private Sub _backgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles _backgroundWorker.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        UpdateLabPacksAsync(worker, e)
    End Sub

    Public Event ErrorMessage(ByVal message As String)
    ''' <summary>
    ''' BackgroundWorker raises this on the synchronization context current when RunWorkerAsync was
    ''' called, so both public events fire there, not on the worker thread. Routing is by text
    ''' alone: "Error deleting Lab Pack" goes to ErrorMessage, while "Cancellation Pending..." goes
    ''' to UpdateStatus.
    ''' </summary>
    Private Sub _backgroundWorker_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles _backgroundWorker.ProgressChanged
        ' A Nothing UserState makes StartsWith throw; the catch logs it so the handler never lets
        ' an exception escape.
        Try
            Dim message As String = CStr(e.UserState)
            If message.StartsWith("Error") Then
                RaiseEvent ErrorMessage(message)
            Else
                RaiseEvent UpdateStatus(message)
            End If
        Catch ex As Exception
            log.Error("Problem reporting worker progress: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Checks activation for the stored user, password and SKU synchronously on the calling thread,
    ''' and each failure result raises ErrorMessage at once. Only Authorized with no update running
    ''' starts the background work, and the method returns without waiting for it.
    ''' </summary>
    Public Sub UpdateLabPacks()
        Dim ncp As New CytaFen.Activation
        Dim userAuthorization As Selnero.Shared.Enums.UserAuthorizationResults = ncp.isAuthorized(_userName, _password, _sku, False)

        Me.Logger.Info("testing testing logger testing")
        log.Info("test log for updateLabPacks()")

        Select Case userAuthorization

            Case UserAuthorizationResults.ActivationKeyNotFound
                RaiseEvent ErrorMessage("Activation Key Not Found")
            Case UserAuthorizationResults.InactiveActivationKey
                RaiseEvent ErrorMessage("Inactive Activation Key")
            Case UserAuthorizationResults.InvalidUsernameOrPassword
                RaiseEvent ErrorMessage("Invalid Username or Password")
            Case UserAuthorizationResults.UnspecifiedError
                RaiseEvent ErrorMessage("Unspecified Error During Authorization Request")
            Case UserAuthorizationResults.UsernameNotFound
                RaiseEvent ErrorMessage("Username Not Found")
            Case UserAuthorizationResults.Authorized
                ' IsUpdating is False once cancellation is pending, so a new worker can start
                ' while a cancelled one is still finishing.
                If Me.IsUpdating Then
                    RaiseEvent ErrorMessage("Error: Previous update operation has not yet completed.")
                Else
                    ' Assigning a new worker to the WithEvents field moves the handlers onto it.
                    _backgroundWorker = New BackgroundWorker()
                    _backgroundWorker.WorkerReportsProgress = True
                    _backgroundWorker.WorkerSupportsCancellation = True
                    Try
                        _backgroundWorker.RunWorkerAsync()
                    Catch ex As Exception
                        ' A failure to start is only logged; no event tells the caller.
                        log.Error("Error running updates: " & ex.ToString)
                    End Try
                End If
            Case Else

                RaiseEvent ErrorMessage("Unknown Error Response During Authorization Request")

        End Select
    End Sub

    ''' <summary>
    ''' Runs the whole synchronisation in a fixed order: fetch server SKUs, read local SKUs, find
    ''' new ones, optionally delete expired ones and re-read the local list, find changed ones by
    ''' hash, download new packs, replace changed packs, then rebuild EcomLabPacks and submit.
    ''' Failing to get either SKU list ends the run early; later per-pack failures are reported and
    ''' the loops move on. Progress is always 0 percent, so only the message text carries status.
    ''' </summary>
    Private Sub UpdateLabPacksAsync(ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Dim ecommerceID As Integer
        e.Result = "starting update async..."
        ' e.Result doubles as the message holder, so the worker completes with an error text after
        ' an early Exit Sub, or "Update Complete." after a full run.
        worker.ReportProgress(0, e.Result)
        System.Threading.Thread.Sleep(1)

        Dim LabPacksToOverwrite As New List(Of LabPackX)
        'contained in both server and local lab packs list
        Dim newLabPacks As New List(Of String)
        'present on server but not local
        Dim expiredLabPacks As New List(Of String)
        'present locally but not on server
        Dim changedLabPacks As New List(Of String)
        Dim i As Integer = 0
        Dim serverHash As Int32
        ' Cancellation is checked only here, before any service or database work; once the lists
        ' are being fetched the run goes to completion.
        If worker.CancellationPending Then
            e.Result = "Cancellation Pending..."
            worker.ReportProgress(0, e.Result)
            System.Threading.Thread.Sleep(1)
            e.Cancel = True
            Exit Sub
        End If

        'compare local lab packs list to server's list
        e.Result = "Contacting Selnero.com for list of available Lab Packs ..."
        worker.ReportProgress(0, e.Result)
        System.Threading.Thread.Sleep(1)

        Dim serverLabPacks As New List(Of String)
        Try
            ' The message built from ex.ToString starts with "Error", so ProgressChanged turns it
            ' into an ErrorMessage event; nothing local has changed when this exits.
            serverLabPacks = _na.RetrieveLabPackList(_sku).ToList()
        Catch ex As Exception
            e.Result = "Error retrieving list of Lab Packs: " & ex.ToString()
            worker.ReportProgress(0, e.Result)
            System.Threading.Thread.Sleep(1)
            Exit Sub
        End Try

        'get local Lab pack list
        e.Result = "Compiling list of new Lab Packs ..."
        worker.ReportProgress(0, e.Result)
        System.Threading.Thread.Sleep(1)
        Dim localLabPacks As New List(Of String)
        Try
            Dim localQuery = From lp In _dataManagement.Linq.LabPacks Select lp.SKU
            localLabPacks = localQuery.AsEnumerable().ToList()
        Catch ex As Exception
            e.Result = "Error compiling list of local lab packs."
            worker.ReportProgress(0, e.Result)
            System.Threading.Thread.Sleep(1)
            log.Info(e.Result.ToString & ": " & ex.ToString)
            Exit Sub
        End Try

        'determine which Lab Packs are remote but not local
        For Each serverLabPack As String In serverLabPacks
            ' For server {A,B,C} and local {A}, this scan leaves newLabPacks as {B,C}; a SKU the
            ' server lists twice is added twice and so downloaded twice.
            Dim isLocal As Boolean = False
            For Each localLabPack As String In localLabPacks
                If localLabPack = serverLabPack Then
                    isLocal = True
                End If
            Next
            If Not isLocal Then newLabPacks.Add(serverLabPack)
        Next

        'determine which Lab Packs are local but not remote
        If RemoveUnauthorizedLabPacks Then
            ' Mirrors the scan above in the other direction: with local {A,X} and server {A,B,C},
            ' only X is deleted. Each delete failure is logged and reported, and the loop
            ' continues with the next SKU.
            e.Result = "Compiling list of expired Lab Packs ..."
            worker.ReportProgress(0, e.Result)
            System.Threading.Thread.Sleep(1)
            For Each localLabPack As String In localLabPacks
                Dim isRemote As Boolean = False
                For Each serverLabPack As String In serverLabPacks
                    If localLabPack = serverLabPack Then
                        isRemote = True
                    End If
                Next
                If Not isRemote Then expiredLabPacks.Add(localLabPack)
            Next

            'remove expired labPacks from local db
            For Each expiredLabPack In expiredLabPacks
                Try
                    i += 1
                    e.Result = "Removing Lab Pack " & i & "/" & expiredLabPacks.Count & " ..."
                    worker.ReportProgress(0, e.Result)
                    System.Threading.Thread.Sleep(1)
                    _dataManagement.Delete_LabPack(expiredLabPack, Nothing, False)
                Catch ex As Exception
                    log.Error("Problem deleting local labpack with sku " & expiredLabPack & ": " & ex.ToString)
                    e.Result = "Error deleting Lab Pack"
                    worker.ReportProgress(0, e.Result)
                End Try

            Next
            'update local lab packs list to remove expired lab packs
            Dim localUpdated = From lp In _dataManagement.Linq.LabPacks Select lp.SKU
            ' Re-reading after deletions keeps the hash check below from looking up packs that
            ' were just removed.
            localLabPacks = localUpdated.AsEnumerable().ToList()
        End If


        e.Result = "Updating local Lab Pack list ..."
        worker.ReportProgress(0, e.Result)
        System.Threading.Thread.Sleep(1)

        e.Result = "Checking if any Lab Packs require updating ..."
        worker.ReportProgress(0, e.Result)
        System.Threading.Thread.Sleep(1)

        'determine which Lab Packs have been changed on remote server    
        'only compare lab packs that aren't already marked for download because labpacks are new or expired
        For Each labPack As String In localLabPacks
            For Each serverLabPack As String In serverLabPacks
                If labPack = serverLabPack Then
                    ' Blank SKUs are skipped so no hash request is made for them.
                    If labPack.Trim() <> "" Then
                        Try
                            'If local labpack is same name as labpack on server, get hash of the local labpack from server                 
                            Dim serverBytes() As Byte = _na.GetLabPackHash(labPack)
                            'Get hash of the local labpack
                            If serverBytes.Length > 1 Then

                                ' Despite its name, lpServer is loaded from the local database;
                                ' its GetHashCode, turned into the four bytes BitConverter
                                ' produces, is what the server bytes must match exactly for the
                                ' pack to count as unchanged.
                                Dim lpServer As LabPackX = _dataManagement.DbToLabPackX(labPack, True, False)
                                serverHash = lpServer.GetHashCode()
                                If Not compareHashes(serverBytes, System.BitConverter.GetBytes(lpServer.GetHashCode)) Then
                                    changedLabPacks.Add(labPack)
                                End If

                            End If
                        Catch ex As Exception
                            log.Error("Error checking for lab updates: " & ex.ToString)
                        End Try
                    End If
                End If
            Next
        Next

        i = 0
        ' Each new SKU is fetched with the stored credentials and the key from getRijndaelKey; a
        ' False result or an exception is reported and the next SKU is tried.
        For Each labPack As String In newLabPacks
            Try
                i += 1
                e.Result = "Downloading new Lab Pack " & i & "/" & newLabPacks.Count & " ..."
                worker.ReportProgress(0, e.Result)
                System.Threading.Thread.Sleep(1)

                If Not RetrieveLabPack(labPack, _userName, _password, _sku, CytaFen.Encryption.getRijndaelKey) Then
                    e.Result = "Error retrieving Lab Pack with sku: " & labPack
                    worker.ReportProgress(0, e.Result)
                    System.Threading.Thread.Sleep(1)
                End If
            Catch ex As Exception
                log.Error("Problem retrieving new labpack with sku " & labPack & ": " & ex.ToString)
                e.Result = "Error retrieving new Lab Pack"
                worker.ReportProgress(0, e.Result)
            End Try

        Next
        i = 0

        ' Replacement is delete-then-download: the stored pack is read into memory first so that,
        ' if the download fails, it can be written back with LabPackXToDb. If the read or delete
        ' throws, the download is still attempted; when the read itself failed, localCopy stays
        ' Nothing and there is nothing to restore.
        For Each labPack As String In changedLabPacks
            Dim localCopy As LabPackX = Nothing
            Try
                i += 1
                e.Result = "Downloading updates for Lab Pack " & i & "/" & changedLabPacks.Count & " ..."
                worker.ReportProgress(0, e.Result)
                System.Threading.Thread.Sleep(1)
                localCopy = _dataManagement.DbToLabPackX(labPack, True, False)
                _dataManagement.Delete_LabPack(labPack, Nothing, False)
            Catch ex As Exception
                log.Error("Problem updating local labpack with sku " & labPack & ": " & ex.ToString)
                e.Result = "Error updating Lab Pack"
                worker.ReportProgress(0, e.Result)
            End Try

            If Not RetrieveLabPack(labPack, _userName, _password, _sku, CytaFen.Encryption.getRijndaelKey) Then
                e.Result = "Error retrieving Lab Pack with sku: " & labPack
                worker.ReportProgress(0, e.Result)
                System.Threading.Thread.Sleep(1)
                If localCopy IsNot Nothing Then
                    Try
                        _dataManagement.LabPackXToDb(localCopy, DatabaseType.Standard, True, Nothing)
                    Catch ex As Exception
                        log.Error("Problem restoring local labpack with sku " & labPack & ": " & ex.ToString)
                    End Try
                End If
            End If
        Next

        ' Rebuilds the product's EcomLabPacks rows from scratch: all rows for the ecommerce ID are
        ' queued for deletion, then one row is queued for each server SKU that has a LabPacks row.
        ' allLabPacks is read after the downloads, so newly stored packs get links, while server
        ' SKUs that failed to download get none.
        Try
            log.Info("begin updating of ecomlabpacks table.")
            Dim allLabPacksQuery = From lp In _dataManagement.Linq.LabPacks Select lp
            Dim allLabPacks As List(Of LabPacks) = allLabPacksQuery.AsEnumerable().ToList()
            For Each labPackRow As LabPacks In allLabPacks
                log.Info("found labpack with id and sku: " & labPackRow.ID & ", " & labPackRow.SKU)
            Next

            Dim ecommerceIdQuery = From ecs In _dataManagement.Linq.EcommerceSKUs Where ecs.SKU = _sku Select ecs.ID
            Dim ecommerceIds As List(Of Integer) = ecommerceIdQuery.AsEnumerable().ToList()
            ' The first ID matching the SKU is used; with no match the exception jumps to the
            ' catch, which reports the error before any row has been queued.
            If ecommerceIds IsNot Nothing AndAlso ecommerceIds.Count > 0 Then
                ecommerceID = ecommerceIds(0)
            Else
                Throw New System.InvalidOperationException("No ID for sku " & _sku & " in EcommerceSkus table.")
            End If
            log.Debug("ID for sku " & _sku & " in EcommerceSkus table is " & ecommerceID)

            Dim ecomLabPacksQuery = From eclp In _dataManagement.Linq.EcomLabPacks Where eclp.EcommerceID = ecommerceID Select eclp
            Dim ecomLabPacksList As List(Of EcomLabPacks) = ecomLabPacksQuery.AsEnumerable().ToList()
            ' Deletes are only queued with DeleteOnSubmit; nothing reaches the database until the
            ' single SubmitChanges below applies deletes and inserts together.
            For Each ecomRow As EcomLabPacks In ecomLabPacksQuery
                log.Info("deleting row from EcomLabPacks with ecommerceID/labpackID pair: " & ecomRow.EcommerceID & ", " & ecomRow.LabPackID)
                _dataManagement.Linq.EcomLabPacks.DeleteOnSubmit(ecomRow)
            Next

            For Each serverLabPack As String In serverLabPacks
                ' Every LabPacks row is matched, so two local rows sharing a SKU would each get a
                ' link row.
                For Each labPackRow As LabPacks In allLabPacks
                    If serverLabPack = labPackRow.SKU Then
                        Dim newEcomRow As New EcomLabPacks
                        newEcomRow.EcommerceID = ecommerceID
                        newEcomRow.LabPackID = labPackRow.ID
                        log.Info("adding row from EcomLabPacks with ecommerceID/labpackID pair: " & newEcomRow.EcommerceID & ", " & newEcomRow.LabPackID)
                        _dataManagement.Linq.EcomLabPacks.InsertOnSubmit(newEcomRow)
                    End If
                Next
            Next
        Catch ex As Exception
            log.Error("Error querying the database: " & ex.ToString)
            e.Result = "Error updating the database."
            worker.ReportProgress(0, e.Result)
        End Try

        ' Runs even when the block above failed, so any deletes or inserts queued before the
        ' failure are still submitted.
        Try
            log.Debug("submitting ecomlabpacks changes to db.")
            _dataManagement.Linq.SubmitChanges()
        Catch ex As Exception
            log.Error("Error updating the datatbase: " & ex.ToString)
            e.Result = "Error updating the database."
            worker.ReportProgress(0, e.Result)
        End Try

        e.Result = "Update Complete."
        worker.ReportProgress(0, e.Result)
    End Sub

    ''' <summary>
    ''' Downloads one pack and stores it, returning True only when the download, deserialization and
    ''' LabPackXToDb all succeed. Each stage's exception is logged and swallowed, and a reply of
    ''' Nothing or at most one byte skips straight to returning False.
    ''' </summary>
    Private Function RetrieveLabPack(ByVal labPackSku As String, ByVal username As String, ByVal password As String, ByVal ecommerceSKU As String, ByVal uniqueKey As Byte()) As Boolean
        ' Uses the shared LabPackBinder, the same one the web-request path uses, to govern which
        ' types the payload may resolve to.
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter() With {.Binder = LabPackBinder}
        Dim labPack As LabPackX = Nothing
        Dim byteArray As Byte() = Nothing
        Dim ms As IO.MemoryStream = New IO.MemoryStream
        Dim success As Boolean = False

        Try
            byteArray = _na.RetrieveLabPack(labPackSku, username, password, ecommerceSKU, uniqueKey)
        Catch ex As Exception
            log.Error(ex.ToString)
        End Try

        If Not byteArray Is Nothing AndAlso byteArray.Length > 1 Then
            Try
                ms.Write(byteArray, 0, byteArray.Length)
                ms.Seek(0, IO.SeekOrigin.Begin)
                ' A deserialization or cast failure leaves labPack Nothing, so the store step
                ' below is skipped.
                labPack = CType(bf.Deserialize(ms), LabPackX)
                ms.Close()
            Catch ex As Exception
                log.Error(ex.ToString)
            End Try
        End If

        If Not labPack Is Nothing Then
            Try
                _dataManagement.LabPackXToDb(labPack, DatabaseType.Standard, True, Nothing)
                success = True
            Catch ex As Exception
                log.Error(ex.ToString)
            End Try
        End If


        Return success
    End Function

    ''' <summary>
    ''' Alternative download path that posts a hand-built SOAP request to the service URL, buffers
    ''' the whole response in memory in 4096-byte reads until Read returns 0, then deserializes that
    ''' buffer with the same binder and stores the pack. Only WebException is caught around the
    ''' request; deserialization and storage errors are logged in a separate block, and no result is
    ''' returned.
    ''' </summary>
    Private Sub RetrieveLabPackUsingWebRequest(ByVal labPackSku As String, ByVal username As String, ByVal password As String, ByVal ecommerceSKU As String, ByVal uniqueKey As Byte())
        Dim req As Net.HttpWebRequest = CType(Net.WebRequest.Create(_na.Url), Net.HttpWebRequest)
        Dim res As Net.HttpWebResponse
        Dim byteArray(4096) As Byte
        Dim chunkSize As Integer
        Dim totalBytes As Integer
        Dim offset As Integer
        Dim bf As System.Runtime.Serialization.Formatters.Binary.BinaryFormatter = New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter() With {.Binder = LabPackBinder}
        Dim labPack As LabPackX
        Dim responseStream As IO.Stream
        Dim ms As IO.MemoryStream = New IO.MemoryStream

        Dim soapString As String = "<?xml version=""1.0"" encoding=""utf-8""?>" & System.Environment.NewLine & _
                                 "<soap:Envelope xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"" xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"">" & Environment.NewLine & _
                                 "  <soap:Body>" & System.Environment.NewLine & _
                                 "    <RetrieveLabPacks xmlns=""http://tempuri.org/"">" & System.Environment.NewLine & _
                                 "      <labPackSku>" & labPackSku & "</labPackSku>" & System.Environment.NewLine & _
                                 "      <userName>" & username & "</userName>" & System.Environment.NewLine & _
                                 "      <password>" & password & "</password>" & System.Environment.NewLine & _
                                 "      <sku>" & ecommerceSKU & "</sku>" & System.Environment.NewLine & _
                                 "      <uniqueKey>" & Convert.ToBase64String(uniqueKey) & "</uniqueKey>" & System.Environment.NewLine & _
                                 "    </RetrieveLabPacks>" & System.Environment.NewLine & _
                                 "  </soap:Body>" & System.Environment.NewLine & _
                                 "</soap:Envelope>"
        Try
            req.Timeout = 3600
            req.KeepAlive = True
            req.Headers.Add("SOAPAction", """http://tempuri.org/RetrieveLabPacks""")
            req.ContentType = "text/xml; charset=utf-8"
            req.Accept = "text/xml"
            req.Method = "POST"
            Using stm As IO.Stream = req.GetRequestStream()
                Using stmw As New IO.StreamWriter(stm)
                    stmw.Write(soapString)
                End Using
            End Using
            res = CType(req.GetResponse(), Net.HttpWebResponse)
            totalBytes = CInt(res.ContentLength / 1024)
            responseStream = res.GetResponseStream
            Do
                chunkSize = responseStream.Read(byteArray, 0, 4096)
                If chunkSize > 0 Then
                    ms.Write(byteArray, 0, chunkSize)
                End If
                offset += chunkSize
            Loop While chunkSize > 0
        Catch ex As Net.WebException
            log.Error("Error during call to webservice: " & ex.ToString)
        End Try
        Try
            ReDim byteArray(CInt(ms.Length))
            ms.Seek(0, IO.SeekOrigin.Begin)
            ms.Read(byteArray, 0, CInt(ms.Length))
            ms.Seek(0, IO.SeekOrigin.Begin)
            If byteArray.Length > 1 Then
                labPack = CType(bf.Deserialize(ms), LabPackX)
                ms.Close()
                _dataManagement.LabPackXToDb(labPack, DatabaseType.Standard, True, Nothing)
            End If
        Catch ex As Exception
            log.Error("Problem deserializing labpack: " & ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored pack's GetHash bytes, or a one-element zero array when the SKU has no
    ''' local pack; a one-byte array is what the length &gt; 1 checks in this class treat as no
    ''' data.
    ''' </summary>
    Public Function LocalLabPackHash(ByVal labPackSku As String) As Byte()
        Dim labPack As LabPackX = _dataManagement.DbToLabPackX(labPackSku, True, False)
        If Not labPack Is Nothing Then
            Return labPack.GetHash
        End If
        Dim toReturn(0) As Byte
        Return toReturn
    End Function

    ''' <summary>
    ''' Same service call the update loop uses for its hash check.
    ''' </summary>
    Public Function ServerLabPackHash(ByVal labPackSku As String) As Byte()
        Return _na.GetLabPackHash(labPackSku)
    End Function

    ''' <summary>
    ''' True only when both arrays exist, hash1 is no shorter than hash2, and each byte of hash1
    ''' equals the byte at the same index in hash2. If hash1 is longer, reading past hash2 throws,
    ''' the catch logs it, and the function ends without a Return and so yields False. Example:
    ''' {1,2,3,4} against {1,2,3,4} is True, {1,2,3,4,5} against {1,2,3,4} is False.
    ''' </summary>
    Private Function compareHashes(ByVal hash1 As Byte(), ByVal hash2 As Byte()) As Boolean
        Try
            If hash1 Is Nothing OrElse hash2 Is Nothing Then
                Return False
            End If
            If hash1.Length < hash2.Length Then
                Return False
            End If
            For i As Integer = 0 To hash1.Length - 1
                If Not hash1(i) = hash2(i) Then
                    Return False
                End If
            Next
            Return True
        Catch ex As Exception
            log.Info(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' True only while a worker exists, is busy and has no cancellation pending; an exception while
    ''' reading the worker counts as not updating.
    ''' </summary>
    Public ReadOnly Property IsUpdating() As Boolean
        Get
            Dim updating As Boolean = False
            Try
                If Not _backgroundWorker Is Nothing AndAlso Not _backgroundWorker.CancellationPending _
                    AndAlso _backgroundWorker.IsBusy Then
                    updating = True
                End If
            Catch ex As Exception
                updating = False
            End Try
            Return updating
        End Get
    End Property

    Public Property ProductSKU() As String
        Get
            Return _sku
        End Get
        Set(ByVal value As String)
            _sku = value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return _userName
        End Get
        Set(ByVal value As String)
            _userName = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return _password
        End Get
        Set(ByVal value As String)
            _password = value
        End Set
    End Property

    ''' <summary>
    ''' Replacing the builder does not update the separate DB* fields, so their getters can disagree
    ''' with it.
    ''' </summary>
    Public Property DBConnectionParameters() As NavigatorDataUtil.SqlCeConnectionStringBuilder
        Get
            Return _dbConnectionString
        End Get
        Set(ByVal value As NavigatorDataUtil.SqlCeConnectionStringBuilder)
            _dbConnectionString = value

        End Set
    End Property

    ''' <summary>
    ''' Each DB* setter also writes its value into the current builder, so setting one after
    ''' construction changes the builder but not the connection already created.
    ''' </summary>
    Public Property DBPassword() As String
        Get
            Return _dbPassword
        End Get
        Set(ByVal value As String)
            _dbPassword = value
            _dbConnectionString.Password = _dbPassword
        End Set
    End Property

    Public Property DBDataSource() As String
        Get
            Return _dbDataSource
        End Get
        Set(ByVal value As String)
            _dbDataSource = value
            _dbConnectionString.DataSource = _dbDataSource

        End Set
    End Property

    Public Property DBMaxDatabaseSize() As Long
        Get
            Return _dbMaxDatabaseSize
        End Get
        Set(ByVal value As Long)
            _dbMaxDatabaseSize = value
            ' A value above Integer.MaxValue makes CInt throw after the field is already set,
            ' leaving field and builder out of step.
            _dbConnectionString.MaxDatabaseSize = CInt(_dbMaxDatabaseSize)

        End Set
    End Property

    Public Property DBTempFileDirectory() As String
        Get
            Return _dbTempFileDirectory
        End Get
        Set(ByVal value As String)
            _dbTempFileDirectory = value
            _dbConnectionString.TempFileDirectory = _dbTempFileDirectory

        End Set
    End Property

    ''' <summary>
    ''' Read by the worker after the SKU lists are fetched, so it must be set before a run starts to
    ''' affect it.
    ''' </summary>
    Public Property RemoveUnauthorizedLabPacks() As Boolean
        Get
            Return _removeUnauthorizedLabPacks
        End Get
        Set(ByVal value As Boolean)
            _removeUnauthorizedLabPacks = value
        End Set
    End Property


    Public Property DBTempFileMaxSize() As Long
        Get
            Return _dbTempFileMaxSize
        End Get
        Set(ByVal value As Long)
            _dbTempFileMaxSize = value
            ' As with DBMaxDatabaseSize, a value above Integer.MaxValue makes CInt throw after the
            ' field has been updated.
            _dbConnectionString.TempFileMaxSize = CInt(_dbTempFileMaxSize)
        End Set
    End Property

    ''' <summary>
    ''' Builds the one connection and DataManagement used by every query and write in this class
    ''' from the builder's current string and the current logger. It runs only from the
    ''' constructors, so it fixes the database for this instance's lifetime.
    ''' </summary>
    Private Sub InitializeDBConnection()
        _dbConnectionString.PersistSecurityInfo = True
        _dataOp = New DataOperations()
        _dbConn = New SqlCeConnection(_dbConnectionString.ToString)
        _dataManagement = New DataManagement(DatabaseType.Standard, _dbConn, log)
    End Sub

End Class

Imports NetsimUpdaterShared
Imports System.Threading
Imports System.IO
Imports System.Net
Imports System.Windows.Forms

Partial Public Class nsApplicationUpdater
#Region "Retrieve Updates"
    ''' <summary>
    ''' Writes one log line per file name. It does nothing for a Nothing or empty list.
    ''' </summary>
    Private Sub PrintUpdateListToLog(ByVal updateList As List(Of NetsimUpdaterShared.nsFileInfo))
        If updateList IsNot Nothing AndAlso updateList.Count > 0 Then
            For Each nsfi As NetsimUpdaterShared.nsFileInfo In updateList
                log.Info("Filename: " & nsfi.FileName)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Buckets entries by UpdatePriority in the order 2, then 1, then 0, keeping the original order
    ''' within each bucket. For example, priorities [0,2,1,2] become [2,2,1,0]. Entries with any
    ''' other priority are dropped, and Nothing is returned as Nothing.
    ''' </summary>
    Private Function SortUpdateList(ByVal updatelist As List(Of NetsimUpdaterShared.nsFileInfo)) As List(Of nsFileInfo)
        Dim returnList As New List(Of nsFileInfo)
        If updatelist IsNot Nothing Then
            For priority As Integer = 2 To 0 Step -1
                For Each nsfi As nsFileInfo In updatelist
                    If nsfi.UpdatePriority = priority Then
                        returnList.Add(nsfi)
                    End If
                Next
            Next
            Return returnList
        Else
            Return Nothing
        End If

    End Function

    ''' <summary>
    ''' Downloads each entry to a side file, verifies its hash, and swaps it into place with a .bak
    ''' safeguard. Priority-2 entries divert to a restart of u2.exe. ActiveX registration is reached
    ''' only when no priority-2 entry was seen.
    ''' </summary>
    Public Sub RetrieveUpdates(ByVal updateList As List(Of NetsimUpdaterShared.nsFileInfo))
        Dim isCritical As Boolean = False
        If updateList IsNot Nothing Then
            RaiseEvent FilesToUpdateCountChanged(updateList.Count)
            For Each currentFile As NetsimUpdaterShared.nsFileInfo In updateList
                Try
                    ' Pumps the message queue between files so handlers of the events raised here
                    ' can repaint.
                    Application.DoEvents()
                    ' Building the Uri validates the address. A malformed URL throws, is logged by
                    ' the catch below, and skips the file.
                    Dim uri As New System.Uri(currentFile.URL)
                    Dim downloadedFilePath As String
                    ' Rejects targets that do not resolve to a location under ApplicationPath or
                    ' CommonAppDataPath, so a manifest entry cannot write elsewhere.
                    If Not IsInsideUpdateFolders(ExpandFilePath(currentFile.PathToFile)) Then
                        log.Info("File path is outside of the application folders, not updating " & currentFile.PathToFile)
                        Continue For
                    End If
                    ' isCritical is set before the download and never reset. A priority-2 entry
                    ' therefore forces the restart below even if its own download or hash check
                    ' fails.
                    If currentFile.UpdatePriority = 2 Then
                        'this is critical so add ".u2" to the filename
                        downloadedFilePath = ExpandFilePath(currentFile.PathToFile) & ".u2"
                        isCritical = True
                    Else
                        'NOT critical
                        downloadedFilePath = ExpandFilePath(currentFile.PathToFile) & ".nsfu"
                    End If
                    ' On False, FileDownloadError has already been raised and the entry is simply
                    ' skipped.
                    If DownloadFile(uri.ToString, downloadedFilePath) Then
                        'File Downloaded
                        If Not CheckFileIntegrity(currentFile, downloadedFilePath) Then
                            'Not so good...something messed up the file, so handle this in some way...
                            RaiseEvent FileIntegrityCheckFailed("File integrity check failed for " & downloadedFilePath)
                        Else
                            'this is the bad one...we have a problem if we are updating the same file that we are running from so we handle that here
                            If (currentFile.UpdatePriority = 2 And currentFile.FileName <> "u2.exe") Then

                            Else
                                'file integrity check passed...replace the old file with the new file
                                If Not isCritical Or currentFile.FileName = "u2.exe" Then
                                    'not critical so move the file to the original location
                                    Try
                                        ' Removes the added suffix: "C:\App\foo.dll.nsfu" gives
                                        ' "C:\App\foo.dll", and the backup becomes
                                        ' "C:\App\foo.dll.bak".
                                        Dim fileToReplace As String = Path.GetDirectoryName(downloadedFilePath) & Path.DirectorySeparatorChar & Path.GetFileNameWithoutExtension(downloadedFilePath)
                                        Dim backupFilePath As String = Path.GetDirectoryName(downloadedFilePath) & Path.DirectorySeparatorChar & Path.GetFileNameWithoutExtension(downloadedFilePath) & ".bak"
                                        ' File.Move cannot overwrite, so the original is copied to
                                        ' a fresh .bak and deleted first. Attributes are reset to
                                        ' Normal so read-only files do not block the deletes.
                                        If File.Exists(fileToReplace) Then
                                            If File.Exists(backupFilePath) Then
                                                File.SetAttributes(backupFilePath, FileAttributes.Normal)
                                                File.Delete(backupFilePath)
                                            End If
                                            File.SetAttributes(fileToReplace, FileAttributes.Normal)
                                            File.Copy(fileToReplace, backupFilePath)
                                            File.Delete(fileToReplace)
                                        End If
                                        Try
                                            ' If the move fails, the catch restores the .bak under
                                            ' the original name. When no original existed there is
                                            ' no .bak, so SetAttributes throws into that catch,
                                            ' which logs it while the moved file stays in place.
                                            File.Move(downloadedFilePath, fileToReplace)
                                            File.SetAttributes(backupFilePath, FileAttributes.Normal)
                                            File.Delete(backupFilePath)
                                        Catch ex As Exception
                                            log.Info(ex.ToString)
                                            If File.Exists(backupFilePath) Then
                                                File.Move(backupFilePath, fileToReplace)
                                            End If
                                        End Try

                                    Catch ex As Exception
                                        ' Failures while preparing the backup are logged, and the
                                        ' downloaded side file is left where it is.
                                        log.Info(ex.ToString)
                                    End Try
                                Else
                                    'abort the whole update and launch the new updater immediately to process this file
                                    Thread.Sleep(1000)
                                    ' Exit Sub abandons the remaining entries and the ActiveX
                                    ' step. When u2.exe started, ProcessCriticalUpdates has
                                    ' already asked the application to exit.
                                    ProcessCriticalUpdates(True)
                                    Thread.Sleep(1000)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Catch ex As System.Exception
                    ' Any other per-file exception is logged and the loop continues with the next
                    ' entry.
                    log.Info(ex.ToString)
                End Try
            Next
            ' Reached when a priority-2 entry appeared but nothing after it triggered the restart
            ' inside the loop.
            If isCritical Then
                'abort the whole update and launch the new updater immediately to process this file
                Thread.Sleep(1000)
                ProcessCriticalUpdates(True)
                Thread.Sleep(1000)
                Exit Sub
            End If


            'process any activex dlls
            If Not _activexFiles Is Nothing Then
                If _activexFiles.Count > 0 Then
                    For Each af As String In _activexFiles
                        Dim updatedFI As NetsimUpdaterShared.nsFileInfo = Nothing
                        ' Set right before Find because FindFileName reads this field as its
                        ' search key.
                        _fileNameToFind = af
                        updatedFI = updateList.Find(AddressOf FindFileName)
                        If updatedFI IsNot Nothing Then
                            RegisterActivexAssembly(updatedFI)
                        End If
                    Next
                End If
            End If
        Else
            ' A Nothing list still reports a count so listeners can show zero files.
            RaiseEvent FilesToUpdateCountChanged(0)
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs regsvr32 silently on the expanded path. It does not wait for the process to finish, and
    ''' it only releases the process handle afterwards.
    ''' </summary>
    Private Sub RegisterActivexAssembly(ByVal nsfi As nsFileInfo)
        'need to register the activex assembly
        Dim psi As New ProcessStartInfo
        Dim p2 As Process = Nothing
        ' On Windows major version 6 or later, the runas verb requests elevation. Verb is honoured
        ' only because UseShellExecute is True below.
        If Environment.OSVersion.Version.Major >= 6 Then
            'we are running on vista or windows 7 so request administrator privilages
            psi.Verb = "runas"
        End If
        ' The path is wrapped in double quotes on the command line, so a path that already
        ' contains a quote is refused.
        If InStr(ExpandFilePath(nsfi.PathToFile), """") > 0 Then
            log.Info("Invalid file path, not registering " & ExpandFilePath(nsfi.PathToFile))
            Exit Sub
        End If
        psi.Arguments = "/s """ & ExpandFilePath(nsfi.PathToFile) & """"
        psi.FileName = "regsvr32.exe"
        psi.UseShellExecute = True
        Try
            ' If the user declines elevation or the launch fails, Process.Start throws; the error
            ' is logged and nothing is registered.
            p2 = Process.Start(psi)
        Catch ex As Exception
            log.Info("Error launching regsvr32 to register file " & ExpandFilePath(nsfi.PathToFile))
            log.Debug(ex.ToString)
        End Try

        If p2 IsNot Nothing Then
            p2.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Shows an OK-only notice, then starts u2.exe with /restart (elevated on Windows 6 or later).
    ''' This application exits only if that launch returned a process.
    ''' </summary>
    Private Sub ProcessCriticalUpdates(ByVal restart As Boolean)

        ''create new process start info object and set the arguments to include a restart
        Dim psi As New ProcessStartInfo
        Dim p As Process = Nothing
        Dim dr As DialogResult = MessageBox.Show("One or more updates require the updater to pause and restart.  Click Ok to process these updates and restart the Selnero Updater application.", "Selnero Updater", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        If dr = Windows.Forms.DialogResult.OK Then
            If Environment.OSVersion.Version.Major >= 6 Then
                ''we are running on vista or windows 7 so request administrator privilages
                psi.Verb = "runas"
            End If
            'always add the /restart argument
            psi.Arguments = "/restart"
            ' Sets the app name
            psi.FileName = "u2.exe"
            psi.WindowStyle = ProcessWindowStyle.Normal
            psi.UseShellExecute = True

            Try
                ' A failed launch is logged and control returns to RetrieveUpdates, which then
                ' leaves without processing further files.
                p = Process.Start(psi)
            Catch ex As Exception
                log.Info("Error launching u2.exe. " & ex.ToString)
            End Try

            If p IsNot Nothing Then
                p.Dispose()
                ' Application.Exit closes the message loops, and DoEvents lets the resulting close
                ' messages run before the caller's Exit Sub.
                Application.Exit()
                Application.DoEvents()
            End If
        End If
    End Sub

    Private Sub ProcessActivexAssemblies()

    End Sub

    ''' <summary>
    ''' GetFullPath resolves ".." segments before the prefix test. Each root is forced to end with a
    ''' separator, so "C:\App\..\Windows\x.dll" fails against "C:\App\", and "C:\AppData\x" does not
    ''' match "C:\App\" either. An empty base folder falls back to the current directory.
    ''' </summary>
    Private Function IsInsideUpdateFolders(ByVal fullFilePath As String) As Boolean
        Dim target As String = Path.GetFullPath(fullFilePath)
        For Each baseFolder As String In New String() {Me.ApplicationPath, Me.CommonAppDataPath}
            Dim root As String
            If String.IsNullOrEmpty(baseFolder) Then
                root = Path.GetFullPath(Environment.CurrentDirectory)
            Else
                root = Path.GetFullPath(baseFolder)
            End If
            If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                root &= Path.DirectorySeparatorChar
            End If
            If target.StartsWith(root, StringComparison.OrdinalIgnoreCase) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Replaces environment variables and relative paths in file path with absolute paths
    ''' </summary>
    ''' <param name="shortFilePath">The shortened version of the file path</param>
    ''' <returns>An absolute file path</returns>
    ''' <remarks></remarks>
    Private Function ExpandFilePath(ByVal shortFilePath As String) As String
        ' The CommonAppData token takes precedence, and at most one kind of token is substituted.
        ' InStr's position doubles as the condition, so any match position counts as found.
        ' Replace substitutes every occurrence.
        If InStr(shortFilePath, Me.CommonAppDataEnvironmentVariable) Then
            Return Replace(shortFilePath, Me.CommonAppDataEnvironmentVariable, Me.CommonAppDataPath)
        Else
            If InStr(shortFilePath, Me.BinEnvironmentVariable) Then
                Return Replace(shortFilePath, Me.BinEnvironmentVariable, Me.ApplicationPath)
            Else
                Return shortFilePath
            End If
        End If
    End Function

    ''' <summary>
    ''' The file is accepted only when the hash string computed from the downloaded copy equals the
    ''' manifest's Hash exactly.
    ''' </summary>
    Private Function CheckFileIntegrity(ByVal nsfi As NetsimUpdaterShared.nsFileInfo, ByVal pathToLocalFile As String) As Boolean
        Dim localHash As String = nsFileInfo.getFileHash(pathToLocalFile)
        Dim fi As New FileInfo(pathToLocalFile)
        If localHash <> nsfi.Hash Then
            log.Info("File integrity check failed for " & pathToLocalFile & ".  Hash = " & localHash)
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Buffers the whole response in memory and then copies it to an array of exactly its length.
    ''' If an exception occurs before that copy, the initial one-element array {0} is returned
    ''' rather than Nothing.
    ''' </summary>
    Private Function DownloadFileBytes(ByVal URL As String) As Byte()
        Dim rqst As WebRequest
        Dim rsp As WebResponse
        Dim wStream As IO.Stream
        Dim bytesRead As Integer
        ' The upper bound is 256, so the buffer holds 257 bytes per read.
        Dim downloadBuffer As Byte() = New Byte(256) {}
        Dim msDownload As New MemoryStream
        Dim nullByte() As Byte = {0}
        Dim totalBytesRead As Integer

        Try
            rqst = System.Net.WebRequest.Create(URL)
            If Proxy IsNot Nothing Then
                rqst.Proxy = Proxy.Proxy
            End If
            rsp = rqst.GetResponse
            wStream = rsp.GetResponseStream

            Do
                ' The loop ends when Read returns 0; the final zero-length Write changes nothing.
                bytesRead = wStream.Read(downloadBuffer, 0, downloadBuffer.Length)
                msDownload.Write(downloadBuffer, 0, bytesRead)
                totalBytesRead = totalBytesRead + bytesRead

                Thread.Sleep(0)
            Loop While bytesRead <> 0

            'Close the response stream
            wStream.Close()

            'Seek the download stream back to position 0
            msDownload.Seek(0, SeekOrigin.Begin)

            'Create a byte array of the download size and read the download
            ReDim nullByte(CType(msDownload.Length, Integer) - 1)

            ' ReDim with Length - 1 as the upper bound yields exactly Length elements. A stream
            ' longer than Integer.MaxValue overflows the conversion and lands in the catch.
            msDownload.Read(nullByte, 0, CInt(msDownload.Length))

            ' Close the memory stream.
            msDownload.Close()
        Catch ex As Exception
            log.Info("Problem downloading file " & URL & " :: " & ex.ToString)
            If msDownload IsNot Nothing Then msDownload.Close()
            If wStream IsNot Nothing Then wStream.Close()
        End Try

        Return nullByte
    End Function

    ''' <summary>
    ''' Streams the response directly to PathToLocalFile, raising the name, size, progress, and
    ''' completion events. It returns True on success; on failure it raises FileDownloadError and
    ''' returns False.
    ''' </summary>
    Private Function DownloadFile(ByVal URL As String, ByVal PathToLocalFile As String) As Boolean
        Dim downloadFilestream As FileStream
        Dim downloadFileName As String
        Dim rqst As WebRequest
        Dim rsp As WebResponse
        Dim wStream As IO.Stream
        Dim bytesRead As Integer
        Dim downloadBuffer As Byte() = New Byte(256) {}
        Dim totalBytesdownloaded As Integer

        Try
            'Set a name for the file that is downloaded
            downloadFileName = Path.GetFileNameWithoutExtension(PathToLocalFile)
            RaiseEvent FileDownloadNameChanged(downloadFileName)
            ' The target folder is created first, so new files in subfolders can be downloaded.
            ' FileMode.Create then truncates any leftover side file.
            Directory.CreateDirectory(Path.GetDirectoryName(PathToLocalFile))
            'Create the file stream object
            downloadFilestream = New FileStream(PathToLocalFile, _
                                                 FileMode.Create)
            rqst = System.Net.WebRequest.Create(URL)
            If Proxy IsNot Nothing Then
                rqst.Proxy = Proxy.Proxy
            End If
            rsp = rqst.GetResponse
            RaiseEvent FileDownLoadSizeChanges(rsp.ContentLength / 1000)
            wStream = rsp.GetResponseStream


            Do
                bytesRead = wStream.Read(downloadBuffer, 0, downloadBuffer.Length)
                downloadFilestream.Write(downloadBuffer, 0, bytesRead)
                totalBytesdownloaded = totalBytesdownloaded + bytesRead
                ' When ContentLength is -1 (length unknown), any bytes received exceed it and
                ' progress reports 100. Otherwise 1,280 of 5,120 bytes reports 25.
                If rsp.ContentLength < totalBytesdownloaded Then
                    RaiseEvent FileDownloadProgressChanged(100)
                Else
                    RaiseEvent FileDownloadProgressChanged(CInt(totalBytesdownloaded / rsp.ContentLength * 100))
                End If

                Thread.Sleep(0)

            Loop While bytesRead <> 0
            'Close the response stream
            wStream.Close()
            'Close the file stream
            downloadFilestream.Close()
            RaiseEvent FileDownloadComplete()
            Return True
        Catch ex As Exception
            ' Closes the partially written side file so it is not left locked; the partial file
            ' remains on disk.
            If Not downloadFilestream Is Nothing Then
                downloadFilestream.Close()
                downloadFilestream = Nothing
            End If
            RaiseEvent FileDownloadError(ex)

            Return False
        End Try
    End Function

    Private Function createManifest_Async() As List(Of NetsimUpdaterShared.nsFileInfo)
    End Function

    ''' <summary>
    ''' Builds the local manifest by scanning both base folders. It passes the same folders and
    ''' tokens that ExpandFilePath uses, so local entries can be matched to server entries by
    ''' PathToFile.
    ''' </summary>
    Private Function createManifest() As List(Of NetsimUpdaterShared.nsFileInfo)
        Dim returnList As New List(Of NetsimUpdaterShared.nsFileInfo)
        Dim fm As New NetsimUpdaterShared.nsFileManifest
        fm.PathToBinFolder = Me.ApplicationPath
        fm.PathToCommonAppDataFolder = Me.CommonAppDataPath
        fm.BinEnvironmentVariable = Me.BinEnvironmentVariable
        fm.CommonAppDataEnvironmentVariable = Me.CommonAppDataEnvironmentVariable


        Dim paths(1) As String
        paths(0) = Me.ApplicationPath
        paths(1) = Me.CommonAppDataPath
        returnList = fm.CreateManifest(paths, returnList)

        Return returnList
    End Function

    ''' <summary>
    ''' Downloads and deserializes the server manifest. Download errors are logged inside
    ''' DownloadFileBytes, and fileList stays Nothing only if no bytes came back.
    ''' </summary>
    Private Function createServerManifest() As List(Of NetsimUpdaterShared.nsFileInfo)
        Dim fileBytes As Byte()
        Dim currentFileManifest As New NetsimUpdaterShared.nsFileManifest
        Dim fileList As List(Of NetsimUpdaterShared.nsFileInfo)

        Try
            fileBytes = DownloadFileBytes(Me.ManifestURL)
        Catch ex As Exception
            log.Info("Unable to download manifest file from " & Me.ManifestURL & " :: " & ex.ToString)
        End Try

        If Not fileBytes Is Nothing Then
            fileList = currentFileManifest.deserializeXmlToList(fileBytes)
        End If

        Return fileList
    End Function

    ''' <summary>
    ''' First adds server entries with no local counterpart. Then compares each local file that has
    ''' a server match, using FileCompareMethod. Files that exist only locally are ignored. The
    ''' result is sorted by priority and cached for FilesToUpdate.
    ''' </summary>
    Public Function CreateUpdateList() As List(Of NetsimUpdaterShared.nsFileInfo)
        Dim currentFileInfo, serverFileInfo As NetsimUpdaterShared.nsFileInfo
        ' The As New clause applies to each name, giving three separate empty lists.
        Dim updateList, currentFileList, serverFileList As New List(Of NetsimUpdaterShared.nsFileInfo)

        'create manifest of all files we need to check
        currentFileList = createManifest()
        serverFileList = createServerManifest()

        For Each fi As NetsimUpdaterShared.nsFileInfo In serverFileList
            Me._fileNameToFind = fi.PathToFile
            ' Matching is a case-insensitive comparison of PathToFile through FindFileName and
            ' _fileNameToFind.
            currentFileInfo = currentFileList.Find(AddressOf FindFileName)
            If currentFileInfo Is Nothing Then
                ' not in the current file system so add to the update list
                updateList.Add(fi)
            End If
        Next

        For Each currentFile As NetsimUpdaterShared.nsFileInfo In currentFileList
            Me._fileNameToFind = currentFile.PathToFile
            'find file on server that has the same name
            serverFileInfo = serverFileList.Find(AddressOf FindFileName)
            If Not serverFileInfo Is Nothing Then
                ' In all mode, a file whose timestamp differs but whose hash matches is not added.
                ' In timestamp mode, any ModifiedUTC difference adds it. Every other value,
                ' including 0, uses the hash-only branch.
                If Me.FileCompareMethod = _fileCompareMethodEnum.timestamp Or Me.FileCompareMethod = _fileCompareMethodEnum.all Then
                    'need to check timestamp
                    If currentFile.ModifiedUTC <> serverFileInfo.ModifiedUTC Then
                        If Me.FileCompareMethod = _fileCompareMethodEnum.all Then
                            'need to check hash
                            If currentFile.Hash <> serverFileInfo.Hash Then
                                ' Wrong file version! Add to the update list.
                                updateList.Add(serverFileInfo)
                            End If
                        Else
                            ' Wrong file version! Add to the update list.
                            updateList.Add(serverFileInfo)
                        End If
                    End If
                Else
                    'compare on hash only
                    If currentFile.Hash <> serverFileInfo.Hash Then
                        ' Wrong file version! Add to the update list.
                        updateList.Add(serverFileInfo)
                    End If
                End If
            End If
            ' Keeps the UI responsive while large manifests are compared.
            Application.DoEvents()
        Next

        serverFileInfo = currentFileList.Find(AddressOf FindFileName)

        'sort the update list based on updatepriority
        updateList = SortUpdateList(updateList)
        ' Cached so FilesToUpdate returns the same sorted list the caller received.
        _filesToUpdate = updateList
        Return updateList

    End Function

    ''' <summary>
    ''' Function to find fileinfo object whose pathtofile matches the fileNameToFind
    ''' </summary>
    ''' <param name="nsfi">nsFileInfo object passed in by the list.find() function</param>
    ''' <returns>true if a match is found, otherwise false</returns>
    ''' <remarks></remarks>
    Private Function FindFileName(ByVal nsfi As NetsimUpdaterShared.nsFileInfo)

        ' Both sides are lower-cased, so "BIN\Foo.DLL" matches "bin\foo.dll". An entry whose
        ' PathToFile is Nothing throws here.
        If nsfi.PathToFile.ToLower = _fileNameToFind.ToLower Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region


End Class

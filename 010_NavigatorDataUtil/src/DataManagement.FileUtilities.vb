' Removes files from labs and checks lab folders and network files before import. Delete_File runs
' inside a caller's transaction or opens and owns its own, which it commits, rolls back and clears
' through Reset only when it is the owner. ValidateLabDirectoryFile counts a folder's files by
' extension and calls DetermineNWCDeviceCount, which reads device totals from each NWC text
' through the shared Extract regex helper. GetRTRFiles finds the RTR files that belong to one NWC
' by file name. The admin and validation helpers count rows in six tables and build one hash tree
' per lab pack SKU.
Option Strict On
Option Explicit On

Imports System.Data.Common
Imports System.IO
Imports System.Text
Imports System.Xml.Serialization
Imports System.Data.Linq
Imports System.Text.RegularExpressions
Imports System.Windows.Forms
Imports log4net
Imports NavigatorData
Imports System.Data.Linq.SqlClient
Imports NavigatorDataUtil.DataManagement

Partial Public Class DataManagement

#Region "Properties"

#End Region

#Region "Methods"

#Region "Delete"

#Region "File"
    ''' <summary>
    ''' Deletes the link between one lab and one file, and deletes the Files row too once no other
    ''' lab links to it. The counts in the returned FileOperationResult show which of the two
    ''' deletes happened. With a null outerTrans the method owns the transaction. With a caller's
    ''' transaction it neither commits, rolls back nor resets, so the caller must do all three.
    ''' </summary>
    Public Function Delete_File(ByVal parent_LabId As Int32, _
                                ByVal target_FileId As Int32, _
                                ByRef outerTrans As DbTransaction) As FileOperationResult
        Dim rowCt As Integer = 0
        Dim cmd As DbCommand = Nothing
        Dim rtnval As New FileOperationResult
        Dim rowsAffectedTotal As Integer = 0
        Dim reader As DbDataReader = Nothing

        Try

            DataOperations.OpenConnection(_linq.Connection)

            ' Both raw commands below are bound to _linq.Transaction, so the two deletes and the
            ' sibling query all run in the same transaction.
            If Not outerTrans Is Nothing Then
                _linq.Transaction = outerTrans
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            'basic validation
            If parent_LabId < 1 Then
                ' These checks throw inside the Try, so a bad id is still logged and rolls back
                ' the transaction the method owns.
                Throw New NavigatorDataException(parent_LabId & " is not a valid id for a lab.")
            End If
            If target_FileId < 1 Then
                Throw New NavigatorDataException(target_FileId & " is not a valid id for a file.")
            End If

            'Does the specified LabFile entity still exist?
            Dim lf As LabFiles = (From lf1 In _linq.LabFiles _
                                  Where lf1.FileID = target_FileId And lf1.LabID = parent_LabId _
                                  Select lf1 _
                                 ).FirstOrDefault
            ' If the link is missing, the method fails instead of falling through to the
            ' orphan-file delete below.
            If lf Is Nothing Then
                Throw New NavigatorDataException("LabFile reference with lab id " & parent_LabId & " and file id " & target_FileId & " does not exist.")
            End If

            'delete LabFiles first because it gets removed due to constraints on 
            'a cascade. If we get collisions on this we want to skip it.
            'Deleting here because we want to keep stats on how many get deleted.
            If Not lf Is Nothing Then
                ' The link row is deleted with raw SQL, not through the context, so
                ' ExecuteNonQuery can report the row count for RowsAffected_LabFiles.
                cmd = _linq.Connection.CreateCommand
                cmd.Transaction = _linq.Transaction
                cmd.CommandText = "DELETE FROM LabFiles WHERE LabId = @LabId AND FileID = @FileId"

                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@LabId", DbType.Int32, parent_LabId, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@FileId", DbType.Int32, target_FileId, ParameterDirection.Input))

                Try
                    With rtnval
                        .RowsAffected_LabFiles += cmd.ExecuteNonQuery
                    End With
                Catch ex As Exception
                    'I want to see where the exception is occurring because deletes aren't
                    'supposed to be able to cause a conflict.
                    Dim xcount As Int32 = 0
                    Dim msg As New StringBuilder
                    ' A failure here is not rethrown. Pending context conflicts are resolved with
                    ' KeepChanges and the method goes on to the sibling check.
                    For Each occ As ObjectChangeConflict In _linq.ChangeConflicts
                        msg.AppendLine(CStr(occ.IsDeleted))
                        msg.AppendLine(CStr(occ.IsResolved))
                        occ.Resolve(RefreshMode.KeepChanges)
                        xcount += 1
                    Next
                    'always continue
                End Try
            End If

            'look for SiblingLabs.
            Dim siblingLabIds As IEnumerable(Of Int32) = From ls In _linq.LabFiles Where ls.FileID = target_FileId _
                                                                  And ls.LabID <> parent_LabId _
                                                              Select ls.LabID

            Dim f As Files = Nothing

            ' Example: file 7 is linked to labs 3 and 5. Delete_File(3, 7) removes the link for
            ' lab 3, finds lab 5 here, and leaves the Files row alone. RowsAffected_Files stays 0.
            ' The query excludes parent_LabId, so it gives the same answer before or after the
            ' link delete.
            If siblingLabIds Is Nothing OrElse siblingLabIds.Count <= 0 Then
                'There IS no sibling lab file, so delete the associated file.
                f = (From f1 In _linq.Files Where f1.ID = target_FileId Select f1).FirstOrDefault

                ' Only reached when no other lab uses the file, so the Files row is never removed
                ' while another link still points to it.
                cmd = _linq.Connection.CreateCommand
                cmd.Transaction = _linq.Transaction
                cmd.CommandText = "DELETE FROM Files WHERE Id = @Id"

                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Id", DbType.Int32, target_FileId, ParameterDirection.Input))

                Try
                    With rtnval
                        .RowsAffected_Files += cmd.ExecuteNonQuery
                    End With
                Catch ex As Exception
                    'I want to see where the exception is occurring because deletes aren't
                    'supposed to be able to cause a conflict.
                    Dim xcount As Int32 = 0
                    Dim msg As New StringBuilder
                    For Each occ As ObjectChangeConflict In _linq.ChangeConflicts
                        msg.AppendLine(CStr(occ.IsDeleted))
                        msg.AppendLine(CStr(occ.IsResolved))
                        occ.Resolve(RefreshMode.KeepChanges)
                        xcount += 1
                    Next
                    ' Unlike the link delete, a failure to delete the Files row goes to the outer
                    ' handler and rolls back the owned transaction, link delete included.
                    Throw
                End Try
            End If

            DataOperations.CloseReader(reader)

            ' The commit happens only when this method opened the transaction. Clearing the
            ' property stops later calls from reusing a finished transaction.
            If outerTrans Is Nothing Then
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing
            End If

        Catch ex As Exception
            _logger.Error(ex.ToString)
            DataOperations.CloseReader(reader)

            'try to roll back if this was called inside this object
            If outerTrans Is Nothing Then
                ' The null test covers failures thrown before or during BeginTransaction, when
                ' there is no transaction to roll back.
                If _linq.Transaction IsNot Nothing Then _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If

            Throw ex
        Finally
            If outerTrans Is Nothing Then
                ' Reset runs on success and on failure, but only for owned transactions, so the
                ' caller's context state is left alone while its transaction is still open.
                Reset()
            End If
        End Try
        ' RowsAffected_Files is zero when other labs still use the file.
        Return rtnval
    End Function
#End Region

#End Region

#Region "Static Methods"

#Region "File Validation"
    ''' <summary>
    ''' Returns the first failed check, in this order: more than one XPS, a topology count other
    ''' than exactly one, more than two NWCs, NWCs with no RTRs, then a device-count mismatch. Zero
    ''' XPS files is allowed. Okay_WithForeignFiles is only a warning, returned when everything else
    ''' passed.
    ''' </summary>
    Public Shared Function ValidateLabDirectoryFile(ByVal labDir As String, ByRef logger As ILog) As ValidateLabFilesResult
        Dim rtnval As ValidateLabFilesResult = ValidateLabFilesResult.Okay

        Dim allfiles() As String = System.IO.Directory.GetFiles(labDir, "*.xps")
        Dim tops() As String = System.IO.Directory.GetFiles(labDir, "*.top")
        Dim nwcs() As String = System.IO.Directory.GetFiles(labDir, "*.nwc")

        Dim rtrs() As String = System.IO.Directory.GetFiles(labDir, "*.rtr")

        If allfiles.Count > 1 Then
            rtnval = ValidateLabFilesResult.WrongLabDocCount
        ElseIf tops.Count <> 1 Then
            rtnval = ValidateLabFilesResult.WrongTopologyCount
        ElseIf nwcs.Count > 2 Then
            rtnval = ValidateLabFilesResult.WrongNWCCount
        ElseIf nwcs.Count > 0 And rtrs.Count <= 0 Then
            rtnval = ValidateLabFilesResult.ChildlessNWC
        Else

            'Validate that the number of rtr files accounts
            '   for all the devices in the mini-net.
            Dim devcount As New NWCDeviceCounts

            ' Every NWC is compared with the folder's total RTR count, not with its own files.
            ' With two NWCs, each must declare the same total. Example: DEVICES 3 and three RTR
            ' files passes, while a second NWC declaring 2 gives DeviceCountMismatch.
            For Each nwc As String In nwcs
                devcount = DetermineNWCDeviceCount(File.ReadAllText(nwc), logger)

                If devcount.TotalDevices <> rtrs.Count Then
                    rtnval = ValidateLabFilesResult.DeviceCountMismatch
                    Return rtnval
                End If
            Next

            Dim allFiles2() As String = System.IO.Directory.GetFiles(labDir)
            ' Example: 1 XPS + 1 TOP + 1 NWC + 3 RTR needs 6 files. A seventh file of any other
            ' extension makes the folder count higher than that.
            Dim reqdFileCnt As Int32 = allfiles.Count + tops.Count + nwcs.Count + rtrs.Count

            If allFiles2.Count > reqdFileCnt Then
                rtnval = ValidateLabFilesResult.Okay_WithForeignFiles
            End If
        End If
        ' rtnval stays Okay when every check passes.
        Return rtnval
    End Function
#End Region

    ''' <summary>
    ''' Returns Nothing when nwcPath does not exist. Any exception, including an unsupported
    ''' fileType, is logged if a logger was given and then swallowed, and the collection built so
    ''' far is returned. Both grading types give GradingRTR entries, and both loading types give
    ''' LoadingRTR entries.
    ''' </summary>
    Public Shared Function GetRTRFiles(ByVal nwcPath As String, _
                                       ByVal fileType As NavigatorFile.FileType, _
                                       Optional ByRef logger As ILog = Nothing) As NavigatorFileCollection
        Dim rtr() As String = Nothing
        Dim nwcName As String = String.Empty
        Dim rtn As NavigatorFileCollection = Nothing

        Try
            If IO.File.Exists(nwcPath) Then
                rtn = New NavigatorFileCollection
                rtr = System.IO.Directory.GetFiles(System.IO.Path.GetDirectoryName(nwcPath), "*.rtr")

                ' The NWC name is lowercased, and so is each RTR name below, so matching ignores
                ' case. Example: "RecLabNWC.nwc" gives "reclabnwc", which matches
                ' "reclabnwc01.rtr" as grading and "reclabnwc-b-01.rtr" as loading.
                nwcName = IO.Path.GetFileNameWithoutExtension(nwcPath).ToLower.Trim

                'Try to get the rtr group
                If Not File.Exists(nwcPath) Then
                    Throw New FileNotFoundException("Unable to locate file.", nwcPath)
                ElseIf fileType = NavigatorFile.FileType.GradingRTR _
                        Or fileType = NavigatorFile.FileType.GradingNWC Then

                    Dim thisRtrFn As String
                    Dim thisRtrPath As String
                    For Each thisRtrPath In rtr
                        thisRtrFn = IO.Path.GetFileName(thisRtrPath).ToLower.Trim
                        ' The pattern is anchored and nwcName is matched literally, so only a name
                        ' of nwcName followed by digits and ".rtr" matches.
                        If Regex.Match(thisRtrFn, "^" & Regex.Escape(nwcName) & "[\d]+\.rtr$").Success Then
                            'grading rtrs are like RECLABNWCnn.rtr or ASMNn.rtr
                            rtn.Add(New NavigatorFile(thisRtrPath, NavigatorFile.FileType.GradingRTR))
                        End If
                    Next
                ElseIf fileType = NavigatorFile.FileType.LoadingRTR _
                        Or fileType = NavigatorFile.FileType.LoadingNWC Then

                    Dim thisRtrFn As String
                    Dim thisRtrPath As String
                    For Each thisRtrPath In rtr
                        thisRtrFn = IO.Path.GetFileName(thisRtrPath).ToLower.Trim
                        ' Loading files carry a letter suffix between nwcName and the number.
                        If Regex.Match(thisRtrFn, "^" & Regex.Escape(nwcName) & "-[a-z]-[\d]+\.rtr$").Success Then
                            'loading rtrs are like RECLABNWC-B-nn.rtr or VIRLABNWC-A-nn.rtr
                            rtn.Add(New NavigatorFile(thisRtrPath, NavigatorFile.FileType.LoadingRTR))
                        End If
                    Next
                Else
                    ' The caller never sees this exception, because the handler below catches it.
                    ' The caller gets the empty collection created above.
                    Throw New NavigatorDataException("File type '" & fileType.ToString & "' is not valid for this function. ")
                End If
            End If
        Catch ex As Exception
            If Not logger Is Nothing Then
                logger.Error(ex.ToString)
            End If
        End Try

        Return rtn
    End Function

#Region "Reflection Methods"
    ''' <summary>
    ''' Opens either the context connection with a new local transaction or the connection of the
    ''' caller's transaction. The transaction is committed only when owned and rolled back on error,
    ''' as in Delete_File. The returned rowct is never changed here, so the result is -1.
    ''' </summary>
    Private Function DataManagementPattern(ByVal someVariable As Object, _
                                    ByRef outerTrans As DbTransaction, _
                                    Optional ByRef logger As ILog = Nothing) As Integer
        Dim rowct As Integer = -1
        Dim rowsAffectedTotal As Integer = 0
        Dim cmd As DbCommand = Nothing
        Dim conn As DbConnection = Nothing
        Dim localTrans As DbTransaction = Nothing
        Dim reader As DbDataReader = Nothing

        Try
            If outerTrans Is Nothing Then
                conn = _linq.Connection
                DataOperations.OpenConnection(conn)
                localTrans = conn.BeginTransaction()
            Else
                conn = outerTrans.Connection
                DataOperations.OpenConnection(conn)
                localTrans = outerTrans
            End If

            Dim f As Files = Nothing

            If Not reader Is Nothing AndAlso reader.IsClosed Then
                reader.Close()
            End If

            If outerTrans Is Nothing Then
                localTrans.Commit()
            End If
        Catch ex As Exception
            If Not reader Is Nothing AndAlso reader.IsClosed Then
                reader.Close()
            End If

            If outerTrans Is Nothing Then
                localTrans.Rollback()
            End If

            Throw ex
        Finally
            If outerTrans Is Nothing Then
                Reset()
            End If
        End Try

        Return rowct
    End Function
#End Region

    ''' <summary>
    ''' Takes the text contents of an NWC and determines the number of each of the four types: router,
    ''' switch, pc, total device.
    ''' </summary>
    Public Shared Function DetermineNWCDeviceCount(ByVal nwcText As String, ByRef logger As ILog) As NWCDeviceCounts
        Dim dline As String = ""
        Dim dlines As New List(Of String)
        Dim dlen As Int32 = 0
        Dim rtn As New NWCDeviceCounts

        Dim r As New StringReader(nwcText)
        Dim s As String = ""
        ' ReadLine returns Nothing at the end of the text. That null ends the loop and is never
        ' added, so an empty string gives no lines and all counts keep their defaults.
        While Not s Is Nothing
            s = r.ReadLine
            If Not s Is Nothing Then
                dlines.Add(s)
            End If
        End While

        ' Interpret the information in the NWC file
        If dlines.Count > 0 Then
            ' The keywords are tested in order, so a line containing both DEVICES and ROUTERS sets
            ' only TotalDevices. A later line with the same keyword overwrites the earlier value.
            ' Only the first run of up to three digits is parsed, so "Devices: 1234" gives 123. A
            ' keyword line with no digits makes Item(0) throw ArgumentOutOfRangeException.
            For Each line As String In dlines
                If line.ToUpper.Contains("DEVICES") Then
                    rtn.TotalDevices = Int32.Parse(Extract("[\d]{1,3}", line).Item(0).Value)
                ElseIf line.ToUpper.Contains("ROUTERS") Then
                    rtn.RouterCount = Int32.Parse(Extract("[\d]{1,3}", line).Item(0).Value)
                ElseIf line.ToUpper.Contains("SWITCHES") Then
                    rtn.SwitchCount = Int32.Parse(Extract("[\d]{1,3}", line).Item(0).Value)

                ElseIf line.ToUpper.Contains("PCS") Then
                    rtn.PCCount = Int32.Parse(Extract("[\d]{1,3}", line).Item(0).Value)

                End If
            Next
        End If

        Return rtn
    End Function

    ''' <summary>
    ''' Reads the whole file and passes its text to the string overload, so the parsing rules are
    ''' the same for both.
    ''' </summary>
    Public Shared Function DetermineNWCDeviceCount(ByVal nwcFile As FileInfo, Optional ByRef logger As ILog = Nothing) As NWCDeviceCounts
        Dim nwcText As String = IO.File.ReadAllText(nwcFile.FullName)
        Dim nwcCounts As NWCDeviceCounts = DetermineNWCDeviceCount(nwcText, logger)

        Return nwcCounts
    End Function

    Public Shared Function FileDataToText(data() As Byte) As String
        ' ASCII decoding turns every byte above 127 into "?", so non-ASCII file data does not
        ' survive the round trip.
        Dim str As String = System.Text.Encoding.ASCII.GetChars(data)
        Return str
    End Function

    ''' <summary>
    ''' Returns every match of the pattern. Callers here use only the first one.
    ''' </summary>
    Private Shared Function Extract(ByVal pattern As String, _
                                    ByVal target As String) As MatchCollection

        Return Regex.Matches(target, pattern, RegexOptions.None)

    End Function

#Region "Admin"
    ''' <summary>
    ''' Runs six separate count queries on a new context over the given connection. The result
    ''' always holds exactly these six keys.
    ''' </summary>
    Public Shared Function GetDbTableCounts(ByRef conn As DbConnection) As Dictionary(Of NavigatorTable, Int32)
        Dim rtn As New Dictionary(Of NavigatorTable, Int32)
        Dim l As NavigatorData_custom = Nothing

        l = New NavigatorData_custom(conn)

        Dim lpCt As Int32 = (From lp In l.LabPacks Select lp).Count
        Dim sectCt As Int32 = (From s In l.Sections Select s).Count
        Dim labsectCt As Int32 = (From ls In l.LabSections Select ls).Count
        Dim labCt As Int32 = (From lb In l.Labs Select lb).Count
        Dim lfCt As Int32 = (From lf In l.LabFiles Select lf).Count
        Dim fCt As Int32 = (From f In l.Files Select f).Count

        rtn.Add(NavigatorTable.LabPack, lpCt)
        rtn.Add(NavigatorTable.Section, sectCt)
        rtn.Add(NavigatorTable.LabSection, labsectCt)
        rtn.Add(NavigatorTable.Lab, labCt)
        rtn.Add(NavigatorTable.LabFile, lfCt)
        rtn.Add(NavigatorTable.File, fCt)

        Return rtn

    End Function

    Public Sub ShowTableCounts()
        Dim ct As Dictionary(Of NavigatorTable, Int32) = GetDbTableCounts(_linq.Connection)
        For Each kvp As KeyValuePair(Of NavigatorTable, Int32) In ct
        Next
    End Sub

    ''' <summary>
    ''' Sets only the name and value, leaving the type and direction to the provider's defaults.
    ''' DataOperations.CreateParameter, used in Delete_File, sets both explicitly.
    ''' </summary>
    Public Shared Function CreateDbParameter(ByRef cmd As DbCommand, _
                                              ByVal name As String, _
                                              ByVal val As Object) As DbParameter
        Dim rtn As DbParameter = cmd.CreateParameter
        rtn.ParameterName = name
        rtn.Value = val

        Return rtn
    End Function
#End Region

#End Region

#Region "Validation"

    ''' <summary>
    ''' Builds one tree per lab pack, keyed by SKU in sorted order. Each pack is loaded through
    ''' DbToLabPackX(sku, True, False).
    ''' </summary>
    Public Function GenerateHashTrees() As Dictionary(Of String, TreeNode)
        Dim rtn As New Dictionary(Of String, TreeNode)
        Dim lpx As LabPackX = Nothing

        Dim skus As IEnumerable(Of String) = Nothing
        skus = (From lp In _linq.LabPacks Select lp.SKU Order By SKU)

        For Each sku As String In skus
            lpx = DbToLabPackX(sku, True, False)
            ' Dictionary.Add throws ArgumentException if two lab packs share a SKU, and
            ' ArgumentNullException for a null SKU, which stops the whole build.
            rtn.Add(sku, lpx.GenerateHashTree)
        Next

        Return rtn
    End Function

#End Region

#End Region

End Class

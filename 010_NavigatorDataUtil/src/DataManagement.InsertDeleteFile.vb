' Adds and removes lab files, where each file is stored once in the Files table, keyed by name and
' hash, and tied to labs through LabFiles rows. Both methods open the shared _linq connection and
' then either join the caller's transaction or begin their own. A transaction begun here is
' committed on success, rolled back on failure, and followed by Reset() in the Finally block.
' Insert_File reuses a Files row that matches on name and hash or inserts a new one through LINQ,
' then adds the lab link with plain SQL if it is missing. Delete_File finds the Files row by name
' and hash and passes its ID to the ID-based Delete_File overload.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.Data.Common
Imports System.IO
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text

Partial Public Class DataManagement


#Region " Fields "
    ' A central location to put the logger statement.
    ' If a different logger is ever used, you'll only have to change one line.

#End Region

#Region " File Methods "


    ''' <summary>
    ''' Insert a new file or 'create' a file link.
    ''' </summary>
    ''' <param name="labID">Lab to create file link.</param>
    Public Function Insert_File(ByVal labID As Integer, ByVal navFile As NavigatorFile, Optional ByRef outerTrans As DbTransaction = Nothing) As FileOperationResult
        Dim fileID As Integer = -1
        Dim rowsAffected_inserted As Integer = 0
        Dim returnValue As New FileOperationResult
        Dim existingFile As Boolean = False
        Dim existingLabFile As Boolean = False
        Dim insertedNewFile As Boolean = False
        Dim insertedNewLabFile As Boolean = False
        Dim cmd As DbCommand = Nothing
        Dim rd As DbDataReader = Nothing
        Dim row As Files = Nothing
        Dim rows As IEnumerable(Of Files) = Nothing
        Dim rows_LabFiles As IEnumerable(Of LabFiles) = Nothing
        Dim LabFile_temp As LabFiles = Nothing

        ' This check sits before the Try, so it throws before any connection or transaction is
        ' touched, and nothing is logged.
        If (navFile.FileTypeValue = NavigatorFile.FileType.None) Then
            Throw New System.Exception("File type needs to be assigned.")
        End If

        Try

            DataOperations.OpenConnection(_linq.Connection)


            ' With a caller's transaction, every command below enlists in it, and this method
            ' neither commits nor rolls it back.
            If outerTrans IsNot Nothing Then
                Me._linq.Transaction = outerTrans
            Else
                ' Pass the outer transaction to DataLibrary or create a new transaction
                _linq.Transaction = _linq.Connection.BeginTransaction()
            End If

            ' This check runs after the transaction begins, so a bad lab ID goes through the outer
            ' Catch and rolls back a transaction begun here.
            If labID < 1 Then
                Throw New NavigatorDataException(CStr(labID) & " is not valid for a file id.")
            End If

            Dim tempFileName As String = String.Empty
            Dim tempFileHash As Byte() = Nothing
            ' The name and hash drive the duplicate lookup. A file on disk is hashed from its
            ' current bytes; otherwise the caller's FileName and Hash are used as given. Only a
            ' FullPath of Nothing is rejected here, while an empty path falls to the second
            ' branch.
            If (IO.File.Exists(navFile.FullPath)) Then
                tempFileName = System.IO.Path.GetFileName(navFile.FullPath)
                tempFileHash = ComputeHash(IO.File.ReadAllBytes(navFile.FullPath))
            ElseIf (navFile.FullPath IsNot Nothing) Then
                tempFileName = navFile.FileName
                tempFileHash = navFile.Hash.ToArray()
            Else
                Throw New NavigatorDataException("File has no path or data")
            End If


            ' Check if the file already exist
            Dim existingADOFile As Files = Nothing
            Try
                cmd = _linq.Connection.CreateCommand()
                cmd.Transaction = _linq.Transaction

                cmd.CommandText = "SELECT * FROM Files WHERE FileName = @FileName AND Hash = @Hash"
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@FileName", DbType.String, tempFileName, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Hash", DbType.Binary, tempFileHash, ParameterDirection.Input))

                rd = cmd.ExecuteReader()

                ' If several rows match, each pass overwrites existingADOFile, so the last row
                ' read is kept. Hash is copied from the lookup value because the query already
                ' matched on it.
                While rd.Read
                    existingADOFile = New Files()

                    existingADOFile.ID = DataOperations.GetDbInt(rd, "ID")
                    existingADOFile.FileName = DataOperations.GetDbString(rd, "FileName")
                    existingADOFile.Size = DataOperations.GetDbDecimal(rd, "Size")
                    existingADOFile.File = DataOperations.GetDbBytes(rd, "File")
                    existingADOFile.Hash = tempFileHash
                    existingADOFile.CreatedUTC = DataOperations.GetDbDateTime(rd, "CreatedUTC")
                    existingADOFile.ModifiedUTC = DataOperations.GetDbDateTime(rd, "ModifiedUTC")
                    existingADOFile.FileTypeValue = DataOperations.GetDbInt(rd, "FileTypeValue")
                End While
                DataOperations.CloseReader(rd)
            Catch ex As System.Exception
                ' A failed lookup is only logged. existingADOFile keeps whatever it held when the
                ' error occurred, and the code carries on, inserting a new row unless that holds a
                ' positive ID.
                _logger.Error("Insert_Lab()_Select1" & ex.ToString() & System.Environment.NewLine & "existingADOFile: " & If(existingADOFile Is Nothing, "Nothing", existingADOFile.ToString))
            End Try


            ' A match with a positive ID is reused, so identical content under the same name is
            ' stored once and only a lab link is added.
            If existingADOFile IsNot Nothing AndAlso Not existingADOFile.ID <= 0 Then
                row = existingADOFile
            Else
                ' Doesn't exist so create it

                row = New Files()

                ' FullPath cannot be Nothing here, because the hash step threw for that case. A
                ' non-empty path that no longer exists throws FileNotFoundException, since the
                ' bytes, size and timestamps must come from disk.
                If navFile.FullPath.Length > 0 Then
                    If Not IO.File.Exists(navFile.FullPath) Then
                        Throw New System.IO.FileNotFoundException("Could not locate file '" & navFile.FullPath & "'")
                    End If

                    row.FileName = System.IO.Path.GetFileName(navFile.FullPath) 'Hardcoding only allowing file name, not path.
                    row.File = CType(IO.File.ReadAllBytes(navFile.FullPath), System.Data.Linq.Binary)
                    row.Size = row.File.Length ' Hack:  NavigatorFiles should check this
                    row.Hash = tempFileHash
                    row.CreatedUTC = System.IO.File.GetCreationTimeUtc(navFile.FullPath)
                    row.ModifiedUTC = System.IO.File.GetLastWriteTimeUtc(navFile.FullPath)
                    row.FileTypeValue = CInt(navFile.FileTypeValue)
                ElseIf navFile.FileName.Trim() = String.Empty Or navFile.Data Is Nothing Or (If(navFile.Hash IsNot Nothing, navFile.Hash.Length <= 32, False) = False) Or navFile.FileTypeValue = NavigatorFile.FileType.None Then
                    'this is a hugely nebulous piece of code praying that data is not corrupted!
                    'came upon by 'optimizing' previous piece of crazy code!
                    'if you run into trouble - rewrite the below into IF/THEN statement.  it will not break but it rather needs to be explicit
                    Throw New NavigatorDataException("One or more of the input file fields is invalid.")
                Else
                    ' This branch is reached only with an empty path. The ElseIf above rejects a
                    ' blank FileName, Nothing Data, a Hash that is Nothing or longer than 32
                    ' bytes, or type None. Its Or operators evaluate every condition, unlike
                    ' OrElse.
                    row.FileName = navFile.FileName 'Hardcoding only allowing file name, not path
                    row.File = navFile.Data
                    row.Size = navFile.Size
                    row.Hash = navFile.Hash
                    ' With no source file, both timestamps take the insert time in UTC.
                    row.CreatedUTC = Date.UtcNow
                    row.ModifiedUTC = Date.UtcNow
                    row.FileTypeValue = CInt(navFile.FileTypeValue)
                End If
                ' InsertOnSubmit only queues the row. A failure here is logged and swallowed, and
                ' the log shows the lookup query's text because cmd still holds it.
                Try
                    _linq.Files.InsertOnSubmit(row)
                Catch ex As System.Exception
                    _logger.Error("Insert_File()_insertFILE" & ex.ToString() & System.Environment.NewLine & "cmd.Text: " & cmd.CommandText & System.Environment.NewLine & "newID: " & fileID)
                End Try

                Try
                    ' On failure, any change conflicts are resolved with KeepChanges and other
                    ' errors are only logged. Execution continues either way, so the identity
                    ' check below decides whether the insert counts as failed.
                    _linq.SubmitChanges()
                Catch ex As Exception
                    Dim s As New StringBuilder
                    If _linq.ChangeConflicts.Count > 0 Then
                        For Each conflict In _linq.ChangeConflicts

                            s.AppendLine(conflict.IsDeleted)
                            s.AppendLine(conflict.IsResolved)
                            conflict.Resolve(System.Data.Linq.RefreshMode.KeepChanges)

                        Next
                    Else
                        _logger.Error(ex.ToString())
                    End If
                End Try
                fileID = -1
                ' The new ID is read within the same transaction. A value of 0 or less throws,
                ' which rolls back a transaction begun here.
                fileID = DataOperations.GetNewIdentity(_linq.Connection, _linq.Transaction)    'Hack: Need tro get new file ID. Should be exising file ID remains when file grabbed from File table

                If fileID <= 0 Then
                    Throw New NavigatorDataException("Insert of new file failed.  New id was not generated.")
                End If
                ' Just added a row
                If row.ID > 0 Then
                    ' The Files insert is counted only if the entity's ID is positive after
                    ' submit. The link below uses row.ID, not fileID.
                    returnValue.RowsAffected_Files += 1
                End If
            End If

            ' Both values come from the row that was reused or inserted.
            returnValue.FileName = row.FileName
            returnValue.FileHash = row.Hash

            ' Add LabFiles entry

            LabFile_temp = New LabFiles
            LabFile_temp.LabID = labID
            LabFile_temp.FileID = row.ID
            rows_LabFiles = From lf In _linq.LabFiles Where lf.LabID = LabFile_temp.LabID Select lf

            'look up labfile
            cmd = _linq.Connection.CreateCommand()
            cmd.Transaction = _linq.Transaction
            ' This counts existing links for this lab and file, and a link is added only when none
            ' exist. For example, inserting the same content for the same lab twice leaves
            ' RowsAffected_LabFiles at 0 and LabFile unset on the second call.
            cmd.CommandText = "SELECT * FROM LabFiles WHERE LabID = @LabID And FileID=@FileID"
            cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@LabID", DbType.Int32, LabFile_temp.LabID, ParameterDirection.Input))
            cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@FileID", DbType.Int32, LabFile_temp.FileID, ParameterDirection.Input))
            rd = cmd.ExecuteReader()


            Dim tempdbCount As Integer = 0
            While rd.Read
                tempdbCount += 1

            End While
            DataOperations.CloseReader(rd)

            Try
                'if LabID+FileID isnt found, a Labfile row needs to be added
                If tempdbCount < 1 Then

                    cmd = _linq.Connection.CreateCommand()
                    cmd.Transaction = _linq.Transaction
                    cmd.CommandText = "INSERT INTO LabFiles (LabId, FileID) VALUES (@LabID,@FileID)"
                    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@LabID", DbType.Int32, LabFile_temp.LabID, ParameterDirection.Input))
                    cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@FileID", DbType.Int32, LabFile_temp.FileID, ParameterDirection.Input))
                    returnValue.RowsAffected_LabFiles += cmd.ExecuteNonQuery()
                    returnValue.LabFile = LabFile_temp
                End If
            Catch ex As Exception
                ' Unlike the earlier steps, a failed link insert is logged and rethrown, so it
                ' reaches the outer Catch.
                _logger.Error("DataManagement(): " & ex.Message & "-  LabID: " & LabFile_temp.LabID & " FileID: " & LabFile_temp.FileID)
                Throw
            End Try
            DataOperations.CloseReader(rd)

            ' Only a transaction begun here is committed. With an outer transaction, the inserts
            ' stay uncommitted until the caller decides.
            If outerTrans Is Nothing Then
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing

            End If
        Catch ex As System.Exception
            _logger.Error(ex.ToString())
            ' A transaction begun here is rolled back, undoing the Files insert and the link
            ' together. An outer transaction is left for the caller to roll back.
            If outerTrans Is Nothing Then
                DataOperations.CloseReader(rd)
                If _linq.Transaction IsNot Nothing Then _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If
            Throw ex
        Finally
            If outerTrans Is Nothing Then
                ' Reset is skipped while the caller's transaction is in use.
                Reset()
            End If
        End Try


        Return returnValue
    End Function

    ''' <summary>
    ''' Delete the specified file
    ''' </summary>
    ''' <returns>Number of rows affected</returns>
    Public Function Delete_File(ByVal target_LabId As Integer, ByVal target_FileName As String, ByVal target_Hash As Byte(), ByRef outerTrans As DbTransaction) As FileOperationResult

        Dim lookupFileName As String = target_FileName

        Dim con As DbConnection = Nothing
        Dim returnValue As New FileOperationResult
        Dim rd As DbDataReader = Nothing
        Dim row As Files


        Try
            DataOperations.OpenConnection(_linq.Connection)

            ' The transaction rule is the same as in Insert_File: join the caller's transaction,
            ' or else begin one here and commit or roll it back here.
            If outerTrans IsNot Nothing Then
                _linq.Transaction = outerTrans
            Else
                ' Pass the outer transaction to DataLibrary or create a new transaction
                _linq.Transaction = _linq.Connection.BeginTransaction()
            End If

            ' The checks run inside the Try, so an invalid input rolls back a transaction begun
            ' here before the exception is rethrown. A target_FileName of Nothing fails at Trim
            ' with NullReferenceException and takes the same path.
            If target_LabId < 1 Then
                Throw New NavigatorDataException(CStr(target_LabId) & " is not a valid id for a lab.")
            ElseIf lookupFileName.Trim() = String.Empty Then
                Throw New NavigatorDataException("'" & lookupFileName & "' is not valid for a file name.")
            ElseIf target_Hash Is Nothing Then
                Throw New NavigatorDataException("Hash value for file '" & lookupFileName & "' is NULL.")
            End If

            ' The hash is wrapped in Binary so it can be compared with the Hash column in the
            ' query. FirstOrDefault gives Nothing when no file matches.
            Dim newHash As New System.Data.Linq.Binary(target_Hash)
            row = (From f In _linq.Files Where f.FileName = lookupFileName And f.Hash = newHash Select f).FirstOrDefault
            Dim result2 As FileOperationResult = Nothing

            ' With no match, nothing is deleted and the result keeps its default counts.
            If row IsNot Nothing AndAlso row.ID > 0 Then
                ' The ID-based overload receives the active transaction, and only its
                ' RowsAffected_Files is copied into the result.
                result2 = Delete_File(target_LabId, row.ID, _linq.Transaction)
                returnValue.RowsAffected_Files = result2.RowsAffected_Files
            End If


            DataOperations.CloseReader(rd)
            If outerTrans Is Nothing Then
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing
            End If

        Catch ex As System.Exception
            _logger.Error(ex.ToString())
            DataOperations.CloseReader(rd)
            If outerTrans Is Nothing Then
                If _linq.Transaction IsNot Nothing Then _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If


            Throw ex
        Finally
            If outerTrans Is Nothing Then
                Reset()
            End If
        End Try

        ' This line is reached only on success, because every failure path rethrows.
        Return returnValue
    End Function
#End Region

End Class

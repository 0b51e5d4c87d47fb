' Removes a lab's link to one section, lists the files attached to a lab, and updates a row in
' Files, all through the shared LINQ to SQL context _linq. Each writing method opens the context's
' connection and either joins the caller's DbTransaction or begins its own. It submits its changes
' and then commits and calls Reset only when it began the transaction itself. If a submit fails,
' pending change conflicts are resolved with KeepChanges (other errors are logged), and the
' exception is rethrown. GetFiles does no writing and hands back a query that runs only when it is
' enumerated.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Data.Linq
Imports System.Data.Common
Imports System.Security.Cryptography

Partial Public Class DataManagement

#Region "Unshare"
    ''' <summary>
    ''' Remove sharing between a lab and assoc't section
    ''' </summary>
    ''' <param name="target_labSKU"></param>
    ''' <param name="target_SectionSKU"></param>
    ''' <param name="outerTrans"></param>
    ''' <returns>Number of database  records changed.</returns>
    Public Function Unshare_Lab(target_labSKU As String, target_SectionSKU As String, ByRef outerTrans As DbTransaction, _
                   Optional ByRef logger As log4net.ILog = Nothing) As Integer
        ' Stays 0 unless a delete is queued; every failure path throws instead of returning a
        ' value.
        Dim recordsChanged As Integer = 0

        Try
            ' Open the connection and begin transaction
            DataOperations.OpenConnection(_linq.Connection)

            ' With outerTrans supplied, the work joins the caller's transaction, and commit and
            ' connection cleanup are left to the caller. Otherwise this method begins a
            ' transaction and owns both.
            If outerTrans IsNot Nothing Then
                _linq.Transaction = outerTrans
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            ' Variables
            Dim section_id As Integer
            Dim lab_id As Integer

            ' Check SKU validitiy
            If (target_SectionSKU Is Nothing) OrElse (RegexSectionSKU.Match(target_SectionSKU).Success = False) Then
                ' The section SKU is checked before the lab SKU, and a Nothing SKU fails here too.
                ' Both FormatExceptions are caught below and wrapped, so callers only ever see
                ' NavigatorDataException.
                Throw New FormatException("'" + target_SectionSKU + "' is not a valid SKU for a section.")
            End If
            If (target_labSKU Is Nothing) OrElse (RegexLabSKU.Match(target_labSKU).Success = False) Then
                Throw New FormatException("'" + target_labSKU + "' is not a valid SKU for a lab.")
            End If

            ' Get the ID of the lab and section with the SKU we want to unshare them from.
            ' These are scalar functions and will use less memory than full entities.
            lab_id = (From l As Labs In _linq.Labs
                Where l.SKU = target_labSKU
                Select l.ID).FirstOrDefault
            ' FirstOrDefault over an Integer projection gives 0 when no lab has the SKU, so a
            ' missing lab arrives as id 0 and is rejected here.
            If lab_id <= 0 Then
                Throw New NavigatorDataException("Unable to find id for lab with SKU '" + target_labSKU + "' ")
            End If

            section_id = (From s As Sections In _linq.Sections
                         Where s.SKU = target_SectionSKU
                         Select s.ID).FirstOrDefault
            ' The same zero-means-missing rule applies to the section lookup.
            If section_id <= 0 Then
                Throw New NavigatorDataException("Unable to find id for section with SKU '" + target_SectionSKU + "' ")
            End If

            ' Get the set of LabSections records for our lab
            Dim allLabSections As IEnumerable(Of LabSections) = From ls As LabSections In _linq.LabSections Where ls.LabID = lab_id
                                  Select ls

            ' Verify that the lab is currently shared
            If (allLabSections IsNot Nothing) AndAlso (allLabSections.Count > 1) Then
                ' There is sharing occuring. Remove it.
                Dim doomed As LabSections = (From ls In allLabSections
                                           Where ls.SectionID = section_id
                                           Select ls).FirstOrDefault

                ' A lab counts as shared when it has more than one LabSections row. For example,
                ' links to sections 5 and 8 give a Count of 2, and unsharing section 8 leaves only
                ' 5. Nothing here means the lab is shared, just not with the chosen section. A lab
                ' with one link or none goes to the InvalidOperationException below, so its last
                ' link is never removed. allLabSections is a deferred query, so each Count and the
                ' inner filter run it again against the database.
                If doomed Is Nothing Then
                    Throw New Exception("The section chosen to unshare is not being shared.")
                End If

                ' Delete the LabSections record.
                _linq.LabSections.DeleteOnSubmit(doomed)

                'audit changes
                recordsChanged += _linq.GetChangeSet.Deletes.Count

            ElseIf allLabSections.Count < 2 Then
                ' Lab is not shared, so we cannot unshare it...
                Throw New InvalidOperationException("Lab with SKU " + target_labSKU + " is not being shared so unsharing is not a valid operation.")
            End If

            ' ----------------------
            ' "Commit"
            Try
                ' Failures here are rethrown. Conflicts are resolved keeping the local
                ' changes (RefreshMode.KeepChanges) and other errors are logged, and the commit
                ' below does not run.
                _linq.SubmitChanges()
            Catch ex As Exception
                'This may be fine, for example if there is not Lab and Section records in the database
                Dim sb As New StringBuilder
                If _linq.ChangeConflicts.Count > 0 Then
                    For Each occ In _linq.ChangeConflicts
                        sb.AppendLine(occ.IsDeleted)
                        sb.AppendLine(occ.IsResolved)
                        occ.Resolve(RefreshMode.KeepChanges)
                    Next
                Else
                    _logger.Error(ex.ToString)
                End If
                ' Rethrowing skips the commit below. The outer catch then wraps the error, and
                ' Finally still runs.
                Throw

            End Try

            ' Only the transaction this method began is committed; a caller's outerTrans stays
            ' open for its further work. Clearing _linq.Transaction keeps the context from reusing
            ' a finished transaction.
            If outerTrans Is Nothing Then
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing
            End If

        Catch ex As Exception
            ' The original exception, including the validation and not-shared errors, is kept as
            ' InnerException.
            Throw New NavigatorDataException("DataManagement.Unshare_Lab(): ", ex)

        Finally
            ' If an outer transaction isn't being used, then this module owns the connection
            If outerTrans Is Nothing Then
                Reset()
            End If
        End Try

        ' This counts the deletes queued before SubmitChanges, e.g. 1 after one link is removed.
        ' It is returned only when the submit succeeds.
        Return recordsChanged
    End Function
#End Region
    ''' <summary>
    ''' Get files related to a lab. Does this by joining the LabFiles table with the Files table and matching
    ''' those with the lab's ID.
    ''' </summary>
    ''' <param name="target_LabSKU"></param>
    Public Function GetFiles(target_LabSKU As String) As IEnumerable(Of Files)
        Dim filesList As IEnumerable(Of Files) = Nothing
        'Check arguments
        Dim lab_id As Integer = (From l In _linq.Labs Where l.SKU = target_LabSKU Select l.ID).FirstOrDefault

        ' The lab is found by the same zero-means-missing rule as in Unshare_Lab. The SKU is not
        ' regex-checked here, so an unknown SKU simply finds no lab and throws.
        If lab_id <= 0 Then
            Throw New NavigatorDataException("Unable to find lab for SKU '" & target_LabSKU & "'.")
        End If

        ' This query is deferred. It runs on _linq's connection only when the caller enumerates
        ' it, and again on each enumeration. A lab with no LabFiles rows yields an empty sequence,
        ' and a file linked to the lab twice appears twice.
        filesList = From lf In _linq.LabFiles Join f In _linq.Files On lf.FileID Equals f.ID
                    Where lf.LabID = lab_id
        Select f


        Return filesList
    End Function

    ''' <summary>
    ''' Finds the Files row whose ID is idOfFile, sets its modification time and submits it. It
    ''' returns a result with RowsAffected_Files set to 1, and throws if the row is missing or the
    ''' submit fails.
    ''' </summary>
    Private Function Update_File(idOfFile As Integer, navFile As NavigatorFile, Optional ByRef outerTrans As DbTransaction = Nothing) As FileOperationResult
        Dim cmd As DbCommand
        Dim result As New FileOperationResult
        Dim file As Files = Nothing
        Dim labFile As LabFiles = Nothing
        cmd = Nothing
        Dim reader As DbDataReader = Nothing

        ' This check sits outside the Try, so this error is not logged and Reset is not called for
        ' it.
        If navFile.FileTypeValue = NavigatorFile.FileType.None Then
            Throw New Exception("File type needs to be assigned.")
        End If

        Try
            ' Open the connection and begin transaction
            DataOperations.OpenConnection(_linq.Connection)

            If outerTrans IsNot Nothing Then
                _linq.Transaction = outerTrans
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            ' The command is given _linq.Transaction so that the raw query runs inside the same
            ' transaction as the LINQ work on this connection.
            cmd = _linq.Connection.CreateCommand
            cmd.Transaction = _linq.Transaction
            cmd.CommandText = "SELECT * FROM Files WHERE Id=@Id"
            cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Id", DbType.Int32, idOfFile, ParameterDirection.Input))

            Dim fileName As String = String.Empty
            Dim hash As Byte() = Nothing
            ' A file present on disk wins: its name comes from the path and its hash from
            ' ComputeHash over its bytes. If a path is set but no file exists there, navFile's
            ' stored FileName and Hash are used. A Nothing path throws.
            If IO.File.Exists(navFile.FullPath) Then
                fileName = IO.Path.GetFileName(navFile.FullPath)
                hash = ComputeHash(IO.File.ReadAllBytes(navFile.FullPath))
            ElseIf navFile.FullPath IsNot Nothing Then
                fileName = navFile.FileName
                hash = navFile.Hash.ToArray
            Else
                Throw New NavigatorDataException("File has no path or data")
            End If

            ' Filtering on Id means at most one row is expected. Each row read builds a fresh
            ' Files, so the last one wins, and Hash is taken from the value computed above rather
            ' than from the column.
            reader = cmd.ExecuteReader
            Dim existing As Files = Nothing
            While reader.Read
                existing = New Files
                existing.ID = CInt(DataOperations.GetDbInt(reader, "ID"))
                existing.FileName = DataOperations.GetDbString(reader, "FileName")
                existing.Size = CDec(DataOperations.GetDbDecimal(reader, "Size"))
                existing.File = DataOperations.GetDbImage(reader, "File")
                existing.Hash = hash
                existing.FileTypeValue = CInt(DataOperations.GetDbInt(reader, "FileTypeValue"))
            End While
            ' The reader is closed before the LINQ query below runs on the same connection.
            DataOperations.CloseReader(reader)
            ' The row built from the reader only proves the ID exists. It is replaced by the
            ' entity tracked in _linq.Files, because only tracked entities are written by
            ' SubmitChanges. If the reader returned no row, existing stays Nothing and the Else
            ' branch throws.
            If existing IsNot Nothing Then
                existing = (From f In _linq.Files
                            Where f.ID = idOfFile
                            Select f).FirstOrDefault
            End If

            If existing IsNot Nothing AndAlso existing.ID > 0 Then
                existing.FileTypeValue = existing.FileTypeValue
                ' The timestamp is stored in UTC. SubmitChanges then writes the tracked entity
                ' inside the current transaction.
                existing.ModifiedUTC = DateTime.UtcNow

                ' "Commit"
                Try
                    _linq.SubmitChanges()
                Catch ex As Exception
                    Dim sb As New StringBuilder
                    ' Conflicts are handled the same way as in Unshare_Lab: resolved with
                    ' KeepChanges, logged only when there are none, and always rethrown.
                    If _linq.ChangeConflicts.Count > 0 Then
                        For Each occ In _linq.ChangeConflicts
                            sb.AppendLine(occ.IsDeleted)
                            sb.AppendLine(occ.IsResolved)
                            occ.Resolve(RefreshMode.KeepChanges)
                        Next
                    Else
                        _logger.Error(ex.ToString)
                    End If
                    Throw
                End Try

                ' The same rule applies: commit only a transaction this method began, and leave
                ' outerTrans to the caller.
                If outerTrans Is Nothing Then
                    _linq.Transaction.Commit()
                    _linq.Transaction = Nothing
                End If

                ' The count rises only once the submit, and the commit when the transaction is
                ' owned, have succeeded.
                result.RowsAffected_Files += 1
            Else
                ' This not-found error is caught by the handler below, which logs it and rolls
                ' back an owned transaction before rethrowing.
                Throw New NavigatorDataException("DataManagement.Update_File(): File does not exist for update.  FileName: '" & navFile.FileName & "'.  ")
            End If

        Catch ex As Exception
            Dim log As log4net.ILog = _logger
            ' Unlike Unshare_Lab, errors are logged and rethrown unwrapped. A submit failure with
            ' no conflicts is logged twice, once in the inner handler and once here.
            _logger.Error(ex.ToString)
            DataOperations.CloseReader(reader)
            If outerTrans Is Nothing Then
                DataOperations.CloseReader(reader)
                ' Rollback touches only a transaction this method began, and only if it was
                ' actually started; a caller's outerTrans is left for the caller to roll back.
                If _linq.Transaction IsNot Nothing Then _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If
            Throw ex

        Finally
            ' If an outer transaction isn't being used, then this module owns the connection
            If outerTrans Is Nothing Then
                Reset()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Follows the same flow as Update_File, but loads the entity with a single LINQ query and
    ''' overwrites its name, type, content and hash before stamping the modification time.
    ''' </summary>
    Private Function Update_FileOLD(idOfFile As Integer, navFile As NavigatorFile, Optional ByRef outerTrans As DbTransaction = Nothing) As FileOperationResult
        Dim cmd As DbCommand
        Dim result As New FileOperationResult
        Dim file As Files = Nothing
        Dim labFile As LabFiles = Nothing
        cmd = Nothing
        Dim reader As DbDataReader = Nothing

        If navFile.FileTypeValue = NavigatorFile.FileType.None Then
            Throw New Exception("File type needs to be assigned.")
        End If

        Try
            ' Open the connection and begin transaction
            DataOperations.OpenConnection(_linq.Connection)

            If outerTrans IsNot Nothing Then
                _linq.Transaction = outerTrans
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            Dim fileName As String = String.Empty
            Dim hash As Byte() = Nothing
            ' A FullPath of Nothing falls through to the throw, because File.Exists returns False
            ' for it.
            If IO.File.Exists(navFile.FullPath) Then
                fileName = IO.Path.GetFileName(navFile.FullPath)
                hash = ComputeHash(IO.File.ReadAllBytes(navFile.FullPath))
            ElseIf navFile.FullPath IsNot Nothing Then
                fileName = navFile.FileName
                hash = navFile.Hash.ToArray
            Else
                Throw New NavigatorDataException("File has no path or data")
            End If

            ' FirstOrDefault returns Nothing when no row has idOfFile, which leads to the
            ' not-found exception below.
            Dim existing As Files = (From f In _linq.Files
                                     Where f.ID = idOfFile
                                     Select f).FirstOrDefault

            If existing IsNot Nothing AndAlso existing.ID > 0 Then
                ' The stored values come straight from navFile's properties. The FileType enum is
                ' converted to its Integer value for the column.
                existing.FileName = navFile.FileName
                existing.FileTypeValue = CInt(navFile.FileTypeValue)
                existing.File = navFile.Data
                existing.Hash = navFile.Hash
                existing.ModifiedUTC = DateTime.UtcNow

                ' "Commit"
                Try
                    _linq.SubmitChanges()
                Catch ex As Exception
                    Dim sb As New StringBuilder
                    If _linq.ChangeConflicts.Count > 0 Then
                        For Each occ In _linq.ChangeConflicts
                            sb.AppendLine(occ.IsDeleted)
                            sb.AppendLine(occ.IsResolved)
                            occ.Resolve(RefreshMode.KeepChanges)
                        Next
                    Else
                        _logger.Error(ex.ToString)
                    End If
                    Throw
                End Try

                If outerTrans Is Nothing Then
                    _linq.Transaction.Commit()
                    _linq.Transaction = Nothing
                End If

                result.RowsAffected_Files += 1
            Else
                Throw New NavigatorDataException("DataManagement.Update_File(): File does not exist for update.  FileName: '" & navFile.FileName & "'.  ")
            End If

        Catch ex As Exception
            _logger.Error(ex.ToString)
            DataOperations.CloseReader(reader)
            ' The owned transaction is rolled back and cleared; an outer transaction is left for
            ' the caller to handle.
            If outerTrans Is Nothing Then
                DataOperations.CloseReader(reader)
                _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If
            Throw ex

        Finally
            ' If an outer transaction isn't being used, then this module owns the connection
            If outerTrans Is Nothing Then
                Reset()
            End If
        End Try

        ' On success the result carries RowsAffected_Files = 1; every failure has already thrown.
        Return result
    End Function

End Class

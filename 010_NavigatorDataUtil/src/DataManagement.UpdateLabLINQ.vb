' Updates one lab, found by SKU, and applies a set of marked file deletions and insertions to it,
' all inside one database transaction. The method either joins a transaction passed in by the
' caller or begins its own on the LINQ context's connection. It hands that same transaction to
' Update_LabInfo, Delete_File and Insert_File, so their writes commit or roll back together. It
' commits, rolls back and calls Reset only when it began the transaction itself. When a caller
' supplies the transaction, finishing it is left to that caller.
Imports System.Text.RegularExpressions
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports System.Linq
Imports System.Data.Linq

Partial Public Class DataManagement

    ''' <summary>
    ''' Returns the total rows affected by the lab update plus every file operation it performs. Any
    ''' failure is logged, rolled back when the transaction is owned here, and rethrown to the
    ''' caller. outerTrans is only read, never reassigned.
    ''' </summary>
    Private Function Update_LabLINQ(ByVal target_labSKU As String, _
                                    ByVal name As String, _
                                    ByVal description As String, _
                                    ByVal exclusiveCurriculum As String, _
                                    ByVal startPage As Integer, _
                                    ByVal scrollOffset As Integer, _
                                    ByVal ordinal As Integer, _
                                    ByVal navFiles As NavigatorFileCollection, _
                                    ByRef outerTrans As System.Data.Common.DbTransaction) As Integer

        ' Running total. For example, if Update_LabInfo returns 1 and a delete and an insert each
        ' report 2 rows, the method returns 5.
        Dim affected As Integer = 0
        Dim reader As System.Data.Common.DbDataReader = Nothing
        ' Set by the SKU lookup below. An Integer FirstOrDefault yields 0 when no lab row matches.
        Dim ID_lab As Integer = -1
        Dim ID_file As Integer = -1
        Dim result As FileOperationResult = Nothing
        Dim markedFile As NavigatorFile = Nothing

        Try

            ' The connection must be open before BeginTransaction below can be called on it.
            DataOperations.OpenConnection(_linq.Connection)

            ' Sharing the caller's transaction lets this update be one step of a larger unit of
            ' work. Otherwise the transaction started here is owned by this call and is finished
            ' further down.
            If (outerTrans IsNot Nothing) Then
                _linq.Transaction = outerTrans
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction()
            End If

            ' Validation runs after the transaction is set, so a bad SKU still passes through the
            ' outer Catch, which logs it and rolls back an owned transaction. A Nothing SKU is
            ' rejected before the regex is used.
            If (target_labSKU Is Nothing) OrElse (Not RegexLabSKU.Match(target_labSKU).Success) Then
                Throw New FormatException("'" + target_labSKU + "' is not a valid SKU for a lab.")
            End If

            ' Only the first match is taken. No row gives 0, which the next check treats as not
            ' found.
            ID_lab = (From l In _linq.Labs _
                      Where l.SKU = target_labSKU _
                      Select l.ID).FirstOrDefault()


            ' Any non-positive ID stops the update before the lab row or any file is touched.
            If (ID_lab <= 0) Then
                Throw New NavigatorDataUtil.NavigatorDataException("Unable to retrieve lab id with input lab SKU of '" + target_labSKU + "'. ", Nothing)
            End If

            ' Lab fields are written first, with the current UTC time and the shared transaction,
            ' so file changes are never applied to a lab whose own update did not run.
            affected = affected + Me.Update_LabInfo(target_labSKU, name, description, exclusiveCurriculum, startPage, scrollOffset, ordinal, DateTime.UtcNow, _linq.Transaction)

            ' Each file is handled in collection order. An earlier failure stops the loop and
            ' rolls back everything done so far when the transaction is owned here.
            For Each file As NavigatorFile In navFiles
                markedFile = file
                result = Nothing
                ' The file type picks how a file marked for deletion is matched in the database.
                ' File types not listed among the cases fall through with no call.
                Select Case markedFile.FileTypeValue

                    Case NavigatorFile.FileType.LabText

                        ' For lab text, topology, loading NWC and grading NWC files, a delete is
                        ' matched on file type and lab alone, so the first such file linked to the
                        ' lab is deleted whatever name the marked file carries.
                        If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Delete) Then
                            ID_file = (From lf In _linq.LabFiles _
                                       Join f In _linq.Files _
                                       On lf.FileID Equals f.ID _
                                       Where (f.FileTypeValue = NavigatorFile.FileType.LabText And lf.LabID = ID_lab) _
                                       Select f.ID _
                                       ).FirstOrDefault()

                            ' A join with no match yields 0, so a delete that names nothing in the
                            ' database fails the whole update instead of being skipped.
                            If (ID_file <= 0) Then
                                Throw New NavigatorDataUtil.NavigatorDataException("Lab documentation file '" + file.FileName + "' marked for DELETE was not matched to database instance.", Nothing)
                            End If

                            result = Me.Delete_File(ID_lab, ID_file, _linq.Transaction)
                        Else
                            ' Files marked with any operation other than Delete or Insert are left
                            ' untouched and add nothing to the count.
                            If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Insert) Then
                                result = Me.Insert_File(ID_lab, markedFile, _linq.Transaction)
                            End If
                        End If


                    Case NavigatorFile.FileType.Topology

                        If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Delete) Then

                            ID_file = (From lf In _linq.LabFiles _
                                       Join f In _linq.Files _
                                       On lf.FileID Equals f.ID _
                                       Where (f.FileTypeValue = NavigatorFile.FileType.Topology And lf.LabID = ID_lab) _
                                       Select f.ID _
                                       ).FirstOrDefault()

                            If (ID_file <= 0) Then
                                Throw New NavigatorDataUtil.NavigatorDataException("Topology file '" + file.FileName + "' marked for DELETE was not matched to database instance.", Nothing)
                            End If

                            result = Me.Delete_File(ID_lab, ID_file, _linq.Transaction)
                        Else
                            If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Insert) Then
                                result = Me.Insert_File(ID_lab, markedFile, _linq.Transaction)
                            End If
                        End If

                    Case NavigatorFile.FileType.LoadingNWC

                        If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Delete) Then

                            ID_file = (From lf In _linq.LabFiles _
                                       Join f In _linq.Files _
                                       On lf.FileID Equals f.ID _
                                       Where (f.FileTypeValue = NavigatorFile.FileType.LoadingNWC And lf.LabID = ID_lab) _
                                       Select f.ID _
                                       ).FirstOrDefault()

                            If (ID_file <= 0) Then
                                Throw New NavigatorDataUtil.NavigatorDataException("Loading NWC file '" + file.FileName + "' marked for DELETE was not matched to database instance.", Nothing)
                            End If

                            result = Me.Delete_File(ID_lab, ID_file, _linq.Transaction)
                        Else
                            If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Insert) Then
                                result = Me.Insert_File(ID_lab, markedFile, _linq.Transaction)
                            End If
                        End If

                    Case NavigatorFile.FileType.GradingNWC

                        If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Delete) Then

                            ID_file = (From lf In _linq.LabFiles _
                                       Join f In _linq.Files _
                                       On lf.FileID Equals f.ID _
                                       Where (f.FileTypeValue = NavigatorFile.FileType.GradingNWC And lf.LabID = ID_lab) _
                                       Select f.ID _
                                       ).FirstOrDefault()

                            If (ID_file <= 0) Then
                                Throw New NavigatorDataUtil.NavigatorDataException("Grading NWC file '" + file.FileName + "' marked for  DELETE was not matched to database instance.", Nothing)
                            End If

                            result = Me.Delete_File(ID_lab, ID_file, _linq.Transaction)
                        Else
                            If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Insert) Then
                                result = Me.Insert_File(ID_lab, markedFile, _linq.Transaction)
                            End If
                        End If


                    Case NavigatorFile.FileType.LoadingRTR

                        If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Delete) Then
                            ' A lab can have several RTR files, so the delete must match the
                            ' stored hash and the file name exactly, after trimming and
                            ' case-folding on both sides. For example, a stored name of " Core.txt
                            ' " matches a marked "core.txt", but it does not match if the hashes
                            ' differ.
                            ID_file = (From lf In _linq.LabFiles _
                                       Join f In _linq.Files _
                                       On lf.FileID Equals f.ID _
                                       Where (f.FileTypeValue = NavigatorFile.FileType.LoadingRTR And lf.LabID = ID_lab _
                                              And f.Hash = markedFile.Hash _
                                              And f.FileName.ToLower.Trim = markedFile.FileName.ToLower.Trim) _
                                       Select f.ID _
                                       ).FirstOrDefault()

                            If (ID_file <= 0) Then
                                Throw New NavigatorDataUtil.NavigatorDataException("Loading RTR file '" + file.FileName + "' marked for  DELETE was not matched to database instance.", Nothing)
                            End If

                            result = Me.Delete_File(ID_lab, ID_file, _linq.Transaction)
                        Else
                            If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Insert) Then
                                result = Me.Insert_File(ID_lab, markedFile, _linq.Transaction)
                            End If
                        End If

                    Case NavigatorFile.FileType.GradingRTR

                        If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Delete) Then

                            ID_file = (From lf In _linq.LabFiles _
                                       Join f In _linq.Files _
                                       On lf.FileID Equals f.ID _
                                       Where (f.FileTypeValue = NavigatorFile.FileType.GradingRTR And lf.LabID = ID_lab _
                                              And f.Hash = markedFile.Hash _
                                              And f.FileName.ToLower.Trim = markedFile.FileName.ToLower.Trim) _
                                       Select f.ID _
                                       ).FirstOrDefault()

                            If (ID_file <= 0) Then
                                Throw New NavigatorDataUtil.NavigatorDataException("Grading RTR file '" + file.FileName + "' marked for  DELETE  was not matched to database instance.", Nothing)
                            End If

                            result = Me.Delete_File(ID_lab, ID_file, _linq.Transaction)
                        Else
                            If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Insert) Then
                                result = Me.Insert_File(ID_lab, markedFile, _linq.Transaction)
                            End If
                        End If

                    Case NavigatorFile.FileType.Other

                        If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Delete) Then

                            ' Miscellaneous files use the same hash and normalized-name match as
                            ' RTR files, so the one intended among several is removed.
                            ID_file = (From lf In _linq.LabFiles _
                                       Join f In _linq.Files _
                                       On lf.FileID Equals f.ID _
                                       Where (f.FileTypeValue = NavigatorFile.FileType.Other _
                                              And lf.LabID = ID_lab _
                                              And f.Hash = markedFile.Hash _
                                              And f.FileName.ToLower.Trim = markedFile.FileName.ToLower.Trim) _
                                              Select f.ID _
                                              ).FirstOrDefault()

                            If (ID_file <= 0) Then
                                Throw New NavigatorDataUtil.NavigatorDataException("Miscellaneous file '" + file.FileName + "' marked for  DELETE was not matched to database instance.", Nothing)
                            End If

                            result = Me.Delete_File(ID_lab, ID_file, _linq.Transaction)

                        Else

                            If (markedFile.MarkedOperation = NavigatorFile.MarkedOperationType.Insert) Then
                                result = Me.Insert_File(ID_lab, markedFile, _linq.Transaction)
                            End If

                        End If

                End Select

                ' result is only set by Delete_File or Insert_File, so it stays Nothing for a file
                ' that makes neither call.
                If (result IsNot Nothing) Then
                    ' Each Delete_File or Insert_File result supplies its own total, which is
                    ' added to the lab update's count.
                    affected = affected + result.GetRowsAffected_Total()
                End If

            Next

            DataOperations.CloseReader(reader)

            ' Errors from SubmitChanges are rethrown, so the commit below does not run after
            ' them. Change conflicts are resolved with KeepChanges, which keeps this context's
            ' values over those in the database. Any other error is logged.
            Try
                ' Changes made through the LINQ context are sent here, inside the same transaction
                ' as the helper calls above.
                _linq.SubmitChanges()

            Catch ex As Exception

                Dim msgError As New StringBuilder

                ' When a conflict exists, the conflict details are gathered but not logged in this
                ' block. The outer Catch still logs the rethrown exception.
                If _linq.ChangeConflicts.Count > 0 Then
                    For Each cc In _linq.ChangeConflicts

                        msgError.AppendLine(cc.IsDeleted)
                        msgError.AppendLine(cc.IsResolved)

                        cc.Resolve(RefreshMode.KeepChanges)
                    Next
                Else
                    _logger.Error(ex.ToString())
                End If

                Throw

            End Try

            ' Commit happens only for a transaction begun in this method. Clearing the context's
            ' Transaction stops later work on this context from reusing the finished transaction.
            If (outerTrans Is Nothing) Then
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing
            End If

        Catch ex As Exception

            ' The failing exception is logged here for every error, including the SKU, lab and
            ' file-match errors thrown above.
            _logger.Error(ex.ToString())
            affected = 0

            If (ex.Message.Contains(" database instance")) Then
            End If

            DataOperations.CloseReader(reader)

            ' An outer transaction is never rolled back here; the caller decides its fate. The
            ' Transaction check avoids calling Rollback when the owned transaction was already
            ' committed and cleared.
            If (outerTrans Is Nothing) AndAlso (_linq.Transaction IsNot Nothing) Then
                _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If

            ' The error is always passed on, so callers never receive a partial count from a
            ' failed update.
            Throw ex

        Finally

            ' Reset runs on both success and failure, but only when this method owned the
            ' transaction. A caller sharing its transaction keeps the context as it is for its
            ' further work.
            If (outerTrans Is Nothing) Then
                Me.Reset()
            End If

        End Try

        ' Reached only on success, with the lab update count plus every file operation's rows.
        Return affected

    End Function

   
End Class

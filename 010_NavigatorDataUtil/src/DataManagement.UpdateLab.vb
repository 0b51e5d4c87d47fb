Option Explicit On
Imports System.Text.RegularExpressions
Imports System.Data.Common
Imports System.Linq.Expressions
Imports System.Data.Linq.SqlClient
Imports System.Data.Linq
Imports System.Data.SqlServerCe

Partial Public Class DataManagement

#Region " Lab, File Linq Queries "

#Region " Update_Lab() "

  ''' <summary>
  ''' Updates the lab row and syncs its files inside one transaction. If outerTrans is Nothing, this
  ''' method begins, commits or rolls back its own transaction; otherwise the caller owns it. Errors
  ''' are logged and rethrown.
  ''' </summary>
  Public Function Update_Lab(ByVal target_labSKU As String, ByVal name As String, ByVal description As String, ByVal exclusiveCurriculum As String, ByVal startPage As Integer, ByVal scrollOffset As Integer, ByVal ordinal As Integer, ByVal navFiles As NavigatorFileCollection, ByRef outerTrans As DbTransaction) As LabOperationResult
    Dim cmd As DbCommand = Nothing
    Dim r As DbDataReader = Nothing
    Dim affectedRows As Integer = -1
    Dim fileRslt As FileOperationResult = Nothing
    Dim labPK As Integer
    Dim result As LabOperationResult = Nothing
    Dim nonprocessed As NavigatorFile = Nothing

    Try
      ' transaction
      DataOperations.OpenConnection(Me._linq.Connection)
      ' assign outer tx or begin new one
      If outerTrans IsNot Nothing Then
        ' A caller's transaction is only joined here, never committed or rolled back, so the
        ' caller decides the outcome.
        Me._linq.Transaction = outerTrans
      Else
        Me._linq.Transaction = Me._linq.Connection.BeginTransaction
      End If

      result = New LabOperationResult

      ' check SKU
      If target_labSKU Is Nothing OrElse RegexLabSKU.Match(target_labSKU).Success = False Then
        ' The Nothing check comes first because Regex.Match throws on a null input.
        Throw New FormatException("'" & target_labSKU & "' is not a valid SKU for a lab.")
      End If

      ' FirstOrDefault yields 0 when no lab has this SKU, which the check below treats as missing.
      labPK = (From l In Me._linq.Labs _
        Where l.SKU = target_labSKU _
        Select l.ID).FirstOrDefault

      ' verify lab exists
      If labPK <= 0 Then Throw New NavigatorDataException("Unable to retrieve lab with SKU  '" & target_labSKU & "'. ", Nothing)

      ' update lab info
      result.RowsAffected_Lab += Me.Update_LabInfo(target_labSKU, name, description, exclusiveCurriculum, startPage, scrollOffset, ordinal, Date.UtcNow, Me._linq.Transaction)

      ' EXPERIMENTAL - combine into 1 query
      Dim q = From l In Me._linq.Labs _
        Join lf In Me._linq.LabFiles On l.ID Equals lf.LabID _
        Join f In Me._linq.Files On lf.FileID Equals f.ID _
        Where l.SKU = target_labSKU _
        Select f

      ' FILES - if count > 0, run through loop assigning to FileOperationResult() (an empty one would overwrite)
      Dim r_Delete As FileOperationResult = Nothing
      Dim f2 As NavigatorFile = Nothing

      ' init file results collection: start with all result objects; if a file is not matched to one in the existing file set, 
      '   it is inserted into the db.  if matched, the result object is removed once processed.  This leaves only the result
      '   objects representing insert operations
      Dim q_Results = New NavigatorFileCollection(navFiles.ToArray)

      ' Count runs its own query, and the For Each then queries the same files again.
      If Not q Is Nothing AndAlso q.Count > 0 Then
        ' iterate the existing files
        ' - if on list, no insert op
        For Each f In q
          f2 = New NavigatorFile(f)

          ' Existing files match incoming ones by name plus hash. A file whose content changed
          ' counts as absent and is deleted, and its new version is inserted below.
          If navFiles.Contains(f2, New NavigatorFileComparer(NavigatorFileComparer.CompareKeyType.UseNameAndHash)) = False Then
            ' files not in result set will be deleted
            r_Delete = Me.Delete_File(labPK, f2.FileName, f2.Hash.ToArray, Me._linq.Transaction)

            result.FileResults.Add(r_Delete)
          Else
            Dim index As String = ""
            Try
              index = f2.Index
              ' If the index is missing, KeyNotFoundException is swallowed. The file then gets no
              ' operation but is still removed from the insert queue.
              If navFiles(index).MarkedOperation = NavigatorFile.MarkedOperationType.Delete Then
                ' file marked for deletion
                r_Delete = Me.Delete_File(labPK, f2.FileName, f2.Hash.ToArray, Me._linq.Transaction)

                result.FileResults.Add(r_Delete)

                ' A deleted file skips the update branch but must still leave the insert queue.
                GoTo NoResultProcessing

              Else
                ' which files have corresponding rows in results
                ' all matching files are updated
                ' insert op results (new files) will be added

                r_Delete = Me.Update_File(f.ID, f2, Me._linq.Transaction)

                result.FileResults.Add(r_Delete)
              End If
            Catch ex As KeyNotFoundException
            End Try
          End If

NoResultProcessing:

          ' Anything left in q_Results is inserted afterwards, so a file that stays there would be
          ' inserted a second time.
          If q_Results.Remove(f2) = False Then
            _logger.Error("DataManagement.Update_Lab(): Unable to remove processed file from queue.  Insert may cause duplicate key exception.")
          End If

        Next

      End If

      ' If files to insert remain, run through insert, catching exceptions and logging

      ' remaining results are for insert operations (files not already in db)
      Dim r_Insert As FileOperationResult = Nothing
      For Each fr As NavigatorFile In q_Results
        If fr.MarkedOperation = NavigatorFile.MarkedOperationType.Delete Then
          ' though this should not occur, account for this status
          r_Delete = Me.Delete_File(labPK, fr.FileName, fr.Hash.ToArray, Me._linq.Transaction)
          result.FileResults.Add(r_Delete)
        Else
          r_Insert = Me.Insert_File(labPK, fr, Me._linq.Transaction)
          result.FileResults.Add(r_Insert)
        End If
      Next

      DataOperations.CloseReader(r)

      If outerTrans Is Nothing Then
        ' The transaction is cleared so the shared context does not keep a finished transaction.
        Me._linq.Transaction.Commit()
        Me._linq.Transaction = Nothing
      End If

    Catch ex As Exception
      _logger.Error(ex.ToString)
      result = New LabOperationResult

      DataOperations.CloseReader(r)

      If outerTrans Is Nothing AndAlso Me._linq.Transaction IsNot Nothing Then
        Me._linq.Transaction.Rollback()
        Me._linq.Transaction = Nothing
      End If

      Throw ex
    Finally
      ' make sure to call Finally when using a Transaction
      If outerTrans Is Nothing Then Reset()
    End Try

    Return result
  End Function
#End Region

#Region " Update_LabInfo_LINQ() "
  ''' <param name="target_labSKU">The SKU of the lab to update.</param>
  ''' <param name="name">The lab name.</param>
  ''' <param name="description">The lab description.</param>
  ''' <param name="curriculumList">A quoted, comma-separated list of Curriculum.SKU values corresponding to the curricula that access this lab.</param>
  ''' <param name="startPage">The page that is the start page for this lab.</param>
  Private Function Update_LabInfo_LINQ(ByVal target_labSKU As String, ByVal name As String, ByVal description As String, ByVal curriculumList As String, ByVal startPage As Integer, ByVal scrollOffset As Integer, ByVal ordinal As Integer, ByVal modifiedUTC As Date, ByRef outerTrans As DbTransaction) As Integer
    Throw New NotImplementedException("Use Update_LabInfo().")
  End Function
#End Region

#End Region

#Region " Regex Validation Objects "
#End Region

End Class

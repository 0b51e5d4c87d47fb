Imports System
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Text.Encoding

Imports System.Collections
Imports System.Collections.Generic

Imports System.IO
Imports System.Linq

Imports System.Data
Imports System.Data.Common
Imports System.Data.Linq
Imports System.Data.SqlServerCE


Partial Public Class DataManagement

    ''' <summary>
    ''' Deletes a lab that is linked to exactly one section, along with its link row and
    ''' attached files. When outerTrans is set, the caller owns commit, rollback and Reset.
    ''' Otherwise this method opens and ends its own transaction.
    ''' </summary>
    Public Function Delete_Lab(ByVal parent_SectionSKU As String, ByVal target_labSKU As String, ByRef outerTrans As DbTransaction) As LabOperationResult
        Dim result As LabOperationResult = Nothing
        Dim cmd As DbCommand = Nothing
        Dim rdr As DbDataReader = Nothing
        Dim p_sections As IEnumerable(Of LabSections) = Nothing
        Dim p_labs As IEnumerable(Of Labs) = Nothing
        Dim fileResult As FileOperationResult = Nothing
        Dim thisLabSection As LabSections = Nothing
        Dim thisLab As Labs = Nothing
        Dim f_ids As IEnumerable(Of Integer) = Nothing

        Try
            result = New LabOperationResult
            ' The connection has to be open before a transaction can be started on it below.
            DataOperations.OpenConnection(_linq.Connection)

            'open the transaction
            If Not outerTrans Is Nothing Then
                ' The caller's transaction is used as is and is expected to belong to
                ' _linq.Connection.
                _linq.Transaction = outerTrans
            Else
                'starting the transaction here will only protect the lab tables, not the file content or operation logging tables
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            'NOTE: before we've found the lab we're going to delete we need to check if it is shared by multiple sessions.  If it is, it cannot be deleted.

            'make sure we can get the lab
            If target_labSKU Is Nothing OrElse Not RegexLabSKU.Match(target_labSKU).Success Then
                ' Validation runs after the transaction is opened, so a bad SKU still passes
                ' through the catch and its rollback.
                Throw New FormatException("'" + target_labSKU + "' is not a valid SKU for a lab.")
            End If

            'find the parent section for the labsection which will be deleted
            'NOTE that it should be a one-to-one relationship between LabSections and Section
            Dim p_section_linq As IEnumerable(Of LabSections) = From ls In _linq.LabSections _
                                 Where ls.Labs.SKU = target_labSKU _
                                 Select ls

            ' Each Count on this query runs it again against the database, here and in the
            ' checks below.
            If p_section_linq.Count < 1 Then
                Throw New NavigatorDataException("Lab section could not be found for lab with SKU '" + target_labSKU + "'", Nothing)
            End If

            'be sure to set the parent section here
            Dim parentSection = p_section_linq.ElementAtOrDefault(0).Sections
            If parentSection Is Nothing Then
                Throw New NavigatorDataException("Unable to find parent section with section SKU '" + parent_SectionSKU + "' from which to delete the lab.", Nothing)
            End If

            'check for lab sharing so that we are clearer about the exception
            'NOTE that the count of more than 1 scenario (at index 1) should never happen if we code things consistently
            If p_section_linq.Count > 1 Then
                Throw New SharedLabException("Lab with SKU '" + target_labSKU + "' cannot be deleted because it is shared by multiple sections.  All labs except the last must be unshared before delete can be performed.", Nothing)
            ElseIf p_section_linq.Count = 1 Then
                'first find the lab or nothing if it is not found
                thisLab = (From l In _linq.Labs Where l.SKU = target_labSKU Select l).FirstOrDefault
                thisLabSection = (From ls In _linq.LabSections Where ls.SectionID = parentSection.ID And ls.LabID = thisLab.ID Select ls).FirstOrDefault

                'delete the folder content
                f_ids = From lf In _linq.LabFiles Where lf.LabID = thisLab.ID Select lf.FileID

                If Not thisLabSection Is Nothing Then
                    _linq.LabSections.DeleteOnSubmit(thisLabSection)
                    ' Adds the count of every delete pending in the context, not only this
                    ' link row.
                    result.RowsAffected_LabSection += _linq.GetChangeSet.Deletes.Count
                End If

                If Not f_ids Is Nothing Then
                    ' f_ids is a deferred query, so the LabFiles rows are read here, when the
                    ' loop starts.
                    For Each f_id As Integer In f_ids
                        ' Each file delete is handed the same transaction object the lab
                        ' tables are using.
                        fileResult = Delete_File(thisLab.ID, f_id, _linq.Transaction)
                        result.FileResults.Add(fileResult)
                    Next

                    ' Conflicts are resolved keeping local changes, and the method then goes on
                    ' to delete the lab and commit. Other errors are logged and rethrown.
                    Try
                        _linq.SubmitChanges()
                    Catch ex As Exception
                        Dim sb As New StringBuilder
                        ' Automerge failed.
                        If _linq.ChangeConflicts.Count > 0 Then
                            For Each cc As ObjectChangeConflict In _linq.ChangeConflicts
                                sb.AppendLine(cc.IsDeleted)
                                sb.AppendLine(cc.IsResolved)
                                'refresh the context with the values currently from the data store
                                'RefreshMode.KeepChanges - for Labs: change the graph for title not sectionsharecount.  
                                'RefreshMode.KeepCurrentValues - for Labs: revert the sectionsarecount graph back, but ignore the title change.
                                cc.Resolve(RefreshMode.KeepChanges)
                            Next
                        Else
                            _logger.Error(ex.ToString)
                            Throw
                        End If
                    End Try

                End If

                'now delete the lab and its folder content
                If Not thisLab Is Nothing Then
                    _linq.Labs.DeleteOnSubmit(thisLab)
                    ' Counts all deletes pending in the context at this point, not just the
                    ' lab row.
                    result.RowsAffected_Lab += _linq.GetChangeSet.Deletes.Count
                Else
                    Throw New NavigatorDataException("Unable to find lab to delete with a SKU of '" + target_labSKU + "'.", Nothing)
                End If

                'alway submit changes in Navigator Data functions and then reset at the end of that function
                DataOperations.CloseReader(rdr)
                ' The lab row goes in a second submit, after its link row and file deletes
                ' were submitted above.
                Try
                    _linq.SubmitChanges()
                Catch ex As Exception
                    Dim sb As New StringBuilder
                    ' Automerge failed.
                    If _linq.ChangeConflicts.Count > 0 Then
                        For Each cc As ObjectChangeConflict In _linq.ChangeConflicts
                            sb.AppendLine(cc.IsDeleted)
                            sb.AppendLine(cc.IsResolved)
                            'refresh the context with the values currently from the data store
                            'RefreshMode.KeepChanges - for Labs: change the graph for title not sectionsharecount.  
                            'RefreshMode.KeepCurrentValues - for Labs: revert the sectionsarecount graph back, but ignore the title change.
                            cc.Resolve(RefreshMode.KeepChanges)
                        Next
                    Else
                        _logger.Error(ex.ToString)
                    End If
                    Throw
                End Try

                'commit the lab portion of the transaction if necessary
                If outerTrans Is Nothing Then
                    ' Only a transaction started here is committed and cleared.
                    _linq.Transaction.Commit()
                    _linq.Transaction = Nothing
                Else
                    'we will assume that the calling function will handle this outer transaction
                End If
            End If

        Catch ex As Exception
            _logger.Error(ex.ToString)
            DataOperations.CloseReader(rdr)
            ' Only a transaction started here is rolled back. An outer one is left for the
            ' caller.
            If outerTrans Is Nothing Then
                If Not _linq.Transaction Is Nothing Then _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            Else
                'if this is an outer transaction, don't roll it back.  
                'We will assume that the calling function will handle this outer transaction
            End If
            Throw ex
        Finally
            'set things to nothing for the next operation
            If outerTrans Is Nothing Then Reset()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Shares an existing lab with another section by inserting one LabSections row, and
    ''' returns the insert count. Both SKUs must match their regexes and resolve to existing
    ''' rows.
    ''' </summary>
    Public Function Share_Lab(ByVal target_labSKU As String, ByVal target_SectionSKU As String, ByRef outerTrans As DbTransaction, Optional ByRef logger As log4net.ILog = Nothing) As Integer
        Dim result As Integer = Nothing
        Dim labId As Integer = -1
        Dim sectionId As Integer = -1

        Try
            'before all open the connection
            DataOperations.OpenConnection(_linq.Connection)

            'open the transaction
            If Not outerTrans Is Nothing Then
                _linq.Transaction = outerTrans
            Else
                'starting the transaction here will only protect the lab tables, not the file content or operation logging tables
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            'check if sectionSKU is valid
            If target_SectionSKU Is Nothing OrElse Not RegexSectionSKU.Match(target_SectionSKU).Success Then
                Throw New FormatException("'" + target_SectionSKU + "' is not a valid SKU for a section.")
            End If

            'check if lab sku is valid
            If target_labSKU Is Nothing OrElse Not RegexLabSKU.Match(target_labSKU).Success Then
                Throw New FormatException("'" + target_labSKU + "' is not a valid SKU for a lab.")
            End If

            'find the lab id
            labId = (From l In _linq.Labs Where l.SKU = target_labSKU Select l.ID).FirstOrDefault
            ' FirstOrDefault on an Integer query yields 0 when no lab matches, so 0 means not
            ' found.
            If labId <= 0 Then
                Throw New NavigatorDataException("Unable to find id for lab with SKU '" + target_labSKU + "' ", Nothing)
            End If

            'find the section id
            sectionId = (From s In _linq.Sections Where s.SKU = target_SectionSKU Select s.ID).FirstOrDefault

            ' As with the lab, an id of 0 from FirstOrDefault means no section has this SKU.
            If sectionId <= 0 Then
                Throw New NavigatorDataException("Unable to find id for section with SKU '" + target_SectionSKU + "' ", Nothing)
            End If

            Dim labSection = New LabSections
            labSection.LabID = labId
            labSection.SectionID = sectionId
            _linq.LabSections.InsertOnSubmit(labSection)
            ' Counts every insert pending in the context, so this is 1 only when nothing else
            ' was queued.
            result += _linq.GetChangeSet.Inserts.Count

            Try
                _linq.SubmitChanges()
            Catch ex As Exception
                Dim sb As New StringBuilder
                ' Automerge failed.
                If _linq.ChangeConflicts.Count > 0 Then
                    For Each cc As ObjectChangeConflict In _linq.ChangeConflicts
                        sb.AppendLine(cc.IsDeleted)
                        sb.AppendLine(cc.IsResolved)
                        'refresh the context with the values currently from the data store
                        'RefreshMode.KeepChanges - for Labs: change the graph for title not sectionsharecount.  
                        'RefreshMode.KeepCurrentValues - for Labs: revert the sectionsarecount graph back, but ignore the title change.
                        cc.Resolve(RefreshMode.KeepChanges)
                    Next
                Else
                    _logger.Error(ex.ToString)
                    Throw
                End If
            End Try

            'commit the lab portion of the transaction if necessary
            If outerTrans Is Nothing Then
                ' Commits only when this method started the transaction, so nested calls share
                ' one commit.
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing
            Else
                'we will assume that the calling function will handle this outer transaction
            End If

        Catch ex As Exception
            ' The result is zeroed, but the caller gets the exception rather than this value.
            result = 0
            If outerTrans Is Nothing Then
                If Not _linq.Transaction Is Nothing Then _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            Else
                'if this is an outer transaction, don't roll it back.  
                'We will assume that the calling function will handle this outer transaction
            End If
            ' Every failure, including a malformed SKU, reaches the caller wrapped in
            ' NavigatorDataException.
            Throw New NavigatorDataException("DataManagement.Share_Lab(): ", ex)
        Finally
            'set things to nothing for the next operation
            If outerTrans Is Nothing Then Reset()
        End Try

        Return result
    End Function

End Class

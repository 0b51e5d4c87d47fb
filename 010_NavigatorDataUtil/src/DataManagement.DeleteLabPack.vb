' Deletes a lab pack and its sections inside one transaction, and reads lab packs and their SKUs
' through the shared LINQ context _linq. Delete_LabPack either joins the caller's transaction or
' begins its own. It then deletes each linked section through Delete_Section on that same
' transaction, marks the lab pack row for deletion and submits. It commits or rolls back only a
' transaction it began itself. Unless doNotResetConnections is True, it calls Reset at the end,
' whether it succeeds or fails.
Imports System.Data.SqlClient
Imports System.Linq.Expressions

Partial Public Class DataManagement

#Region "Delete Methods"

#Region "LabPacks"

    ''' <summary>
    ''' A null or non-matching SKU raises a FormatException, which the outer Catch logs and rethrows
    ''' after rolling back its own transaction.
    ''' </summary>
    Public Function Delete_LabPack(ByVal target_LabPackSKU As String, ByRef outerTrans As System.Data.Common.DbTransaction, Optional ByVal doNotResetConnections As Boolean = False) As LabPackOperationResult

        Dim ret As LabPackOperationResult = Nothing
        Dim rdr As Common.DbDataReader = Nothing

        Try
            DataOperations.OpenConnection(_linq.Connection)

            ' A transaction passed in is never committed or rolled back here; its owner decides.
            If Not outerTrans Is Nothing Then
                _linq.Transaction = outerTrans 'join outer scope transaction (TransactionScope)
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction
            End If

            ' Validation runs after the transaction exists, so the rollback in the outer Catch
            ' also covers this failure.
            If target_LabPackSKU Is Nothing OrElse Not DataManagement.RegexLabPackSKU.Match(target_LabPackSKU).Success Then
                Throw New FormatException("'" & target_LabPackSKU & "' is not a valid SKU for a lab pack.", Nothing)
            End If

            ret = New LabPackOperationResult()

            ' The query is deferred and runs when the loop enumerates it, yielding the SKU of each
            ' section whose LabPackID matches this lab pack.
            Dim section_ids = From lp In _linq.LabPacks
                                  Join s In _linq.Sections _
                                  On lp.ID Equals s.LabPackID
                                  Where lp.SKU = target_LabPackSKU
                                  Select s.SKU

            Dim secres As SectionOperationResult = Nothing
            For Each sect_SKU_to_delete In section_ids
                ' Passing _linq.Transaction makes each section delete run in this same
                ' transaction.
                secres = Delete_Section(sect_SKU_to_delete, _linq.Transaction)
                ret.SectionResults.Add(secres)
            Next

            Dim lp_to_delete = (From lp In _linq.LabPacks _
                                       Where lp.SKU = target_LabPackSKU _
                                       Select lp).FirstOrDefault
            ' A missing lab pack row is not an error; ret comes back with its lab pack count
            ' unchanged.
            If Not lp_to_delete Is Nothing Then
                _linq.LabPacks.DeleteOnSubmit(lp_to_delete)
                ' Adds the count of every delete pending in the change set, for example 1 when
                ' only this row is queued.
                ret.RowsAffected_LabPack += _linq.GetChangeSet.Deletes.Count
            End If

            DataOperations.CloseReader(rdr)

            ' Change conflicts are resolved with KeepChanges and the error is rethrown, so the
            ' transaction is rolled back instead of committed.
            Try
                _linq.SubmitChanges()
            Catch ex As Exception
                Dim sb As New Text.StringBuilder
                If _linq.ChangeConflicts.Count > 0 Then
                    For Each conflict In _linq.ChangeConflicts
                        sb.AppendLine(CStr(conflict.IsDeleted))
                        sb.AppendLine(CStr(conflict.IsResolved))
                        conflict.Resolve(Data.Linq.RefreshMode.KeepChanges)
                    Next
                Else
                    _logger.Error(ex.ToString)
                End If
                Throw
            End Try


            ' Clearing the reference after commit keeps the context from holding a finished
            ' transaction.
            If outerTrans Is Nothing Then
                _linq.Transaction.Commit()
                _linq.Transaction = Nothing
            End If
        Catch ex As Exception
            _logger.Error(ex.ToString)
            DataOperations.CloseReader(rdr)
            If outerTrans Is Nothing AndAlso _linq.Transaction IsNot Nothing Then
                _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If
            Throw ex
        Finally
            If Not doNotResetConnections Then
                Reset()
            End If
        End Try

        Return ret
    End Function

#End Region

#End Region


#Region "Select Methods"

#Region "LabPacks"

    Public Function GetLabPack(ByVal sku As String) As LabPacks
        ' Returns Nothing when no lab pack has this SKU.
        Dim lp = Aggregate lp1 In _linq.LabPacks Where lp1.SKU = sku Into FirstOrDefault
        Return lp
    End Function


#End Region


    Public Function GetLabPackSKUs(ByVal EcommerceSKU As String) As IEnumerable(Of String)
        Dim ret As IEnumerable(Of String) = Nothing

        ' A null or blank SKU is only logged; the query is still built with it.
        If EcommerceSKU Is Nothing OrElse EcommerceSKU.Trim = String.Empty Then
            _logger.Error("Ecommerce SKU is NULL.")
        End If

        Try
            ' The query is deferred and runs only when the caller enumerates the result, after
            ' this method has returned.
            ret = From lp In _linq.LabPacks
                    Join ecomlabs In _linq.EcomLabPacks _
                    On lp.ID Equals ecomlabs.LabPackID
                    Join e In _linq.EcommerceSKUs _
                    On ecomlabs.EcommerceID Equals e.ID
                    Where e.SKU = EcommerceSKU
                    Select lp.SKU

        Catch ne As NavigatorDataException
            _logger.Error(ne.ToString)
        End Try

        Return ret
    End Function

#End Region


End Class

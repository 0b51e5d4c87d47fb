Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class DataManagement

#Region " Section "

    ''' <summary>
    ''' Resolves the parent lab pack by exact SKU match and inserts a section whose SKU is
    ''' upper-cased and trimmed, returning the new ID in the result. A caller passing outerTrans
    ''' must commit it, because this method then neither commits, rolls back nor resets.
    ''' </summary>
    Public Function Insert_Section(ByVal parent_LabPackSKU As String, ByVal sectionSKU As String, ByVal name As String, ByVal ordinal As Integer, ByRef outerTrans As DbTransaction) As SectionOperationResult

        Dim lp As LabPacks
        Dim lpid As Integer = -1

        Dim s As Sections = Nothing
        Dim da As DbDataReader = Nothing
        Dim secId As Integer = -1

        Dim result As SectionOperationResult = Nothing
        Try

            '1. open connection
            DataOperations.OpenConnection(Me.Linq.Connection)
            ' A caller's transaction is reused as is; otherwise a new one is begun here, and this
            ' method alone must later commit or roll it back.
            Me.Linq.Transaction = If(IsNothing(outerTrans), Me.Linq.Connection.BeginTransaction, outerTrans)

            '2. resolve labpack
            If parent_LabPackSKU Is Nothing OrElse Not RegexLabPackSKU.Match(parent_LabPackSKU).Success Then
                ' Validation runs after the transaction starts, so a bad SKU lands in the outer
                ' Catch and rolls that transaction back.
                Throw New FormatException("'" & parent_LabPackSKU & "' is not a valid SKU for a lab pack.", Nothing)
            End If
            If sectionSKU Is Nothing OrElse Not RegexSectionSKU.Match(sectionSKU).Success Then
                Throw New FormatException("'" & sectionSKU & "' is not a valid SKU for a section.")
            End If

            result = New SectionOperationResult()

            ' The lookup uses parent_LabPackSKU exactly as passed, without the upper-casing
            ' applied to the section SKU below.
            lp = _linq.LabPacks.Where(Function(i) i.SKU = parent_LabPackSKU).FirstOrDefault()
            If lp Is Nothing Then
                Throw New NavigatorDataException("A lab pack for SKU '" & parent_LabPackSKU & "' does not exist in the database.", Nothing)
            End If

            s = New Sections
            s.SKU = sectionSKU.ToUpper.Trim
            s.LabPackID = lp.ID
            s.Name = name
            s.Ordinal = ordinal
            s.ModifiedUTC = Date.UtcNow
            _linq.Sections.InsertOnSubmit(s)
            ' The change set holds every pending insert on the context, so this adds 1 only when
            ' nothing else is already staged.
            result.RowsAffected_Section += _linq.GetChangeSet.Inserts.Count

            DataOperations.CloseReader(da)
            Try
                _linq.SubmitChanges()
            Catch ex As Exception
                Dim sb As New StringBuilder
                If _linq.ChangeConflicts.Count > 0 Then
                    For Each objChangeConf In _linq.ChangeConflicts
                        sb.AppendLine(CStr(objChangeConf.IsDeleted))
                        sb.AppendLine(CStr(objChangeConf.IsResolved))
                        ' KeepChanges keeps the local values and refreshes the rest from the
                        ' database, so a later submit retries this insert.
                        objChangeConf.Resolve(Data.Linq.RefreshMode.KeepChanges)
                    Next
                Else
                    Me._logger.Error(ex.ToString)
                End If
            End Try

            ' A successful submit fills s.ID from the database. The exception above is not
            ' rethrown, so after a failed submit the ID is left unassigned.
            result.SectionId = s.ID

            ' This check detects a swallowed submit failure, for example a duplicate section, and
            ' turns it into an error that rolls back an owned transaction.
            If s.ID < 1 Then
                Throw New NavigatorDataException(" Unable to add section '" & name & "' to the database.  It may already exist.", Nothing)
            End If

            If IsNothing(outerTrans) Then
                Me.Linq.Transaction.Commit()
                Me.Linq.Transaction = Nothing
            End If
        Catch ex As Exception
            Me._logger.Error(ex.ToString)

            DataOperations.CloseReader(da)

            If IsNothing(outerTrans) Then
                If Me.Linq.Transaction IsNot Nothing Then Me.Linq.Transaction.Rollback()
                Me.Linq.Transaction = Nothing
            End If
            Throw ex
        Finally
            If IsNothing(outerTrans) Then
                ' Reset runs only for an owned transaction, so a caller sharing its transaction
                ' keeps the context state it is still working with.
                Reset()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Delete a specified section and all related items beneath it in the hierarchy
    ''' </summary>
    ''' <param name="target_SectionSKU">Target section of for the deletion</param>
    ''' <param name="outerTrans">The DbTransaction parameter is used when this method is called
    ''' by the public overload and you already have an open transaction on the same SQL CE database file.
    ''' You do not initialize this parameter yourself.</param>
    Public Function Delete_Section(ByVal target_SectionSKU As String, ByRef outerTrans As DbTransaction) As SectionOperationResult


        Dim result As SectionOperationResult = Nothing

        Dim da As DbDataReader = Nothing
        Dim conn As DbConnection = Nothing
        Dim sqlColWhere As DbConnectionStringBuilder = Nothing

        Try
            '1. create a SectionOpResult

            result = New SectionOperationResult

            '2. open connection

            DataOperations.OpenConnection(Me.Linq.Connection)
            ' When called with outerTrans, the labs, section and any Delete_Lab work all run
            ' inside the caller's transaction.
            Me.Linq.Transaction = If(IsNothing(outerTrans), Me.Linq.Connection.BeginTransaction, outerTrans)

            '3. validate section SKU

            If target_SectionSKU Is Nothing OrElse Not RegexSectionSKU.Match(target_SectionSKU).Success Then
                Throw New FormatException("'" & target_SectionSKU & "' is not a valid SKU for a section.")
            End If

            '4. delete related labs
            '4.1 get labs

            Dim labSKUs = (From s In Me.Linq.Sections
                            Join ls In Me.Linq.LabSections
                                On s.ID Equals ls.SectionID
                            Join l In Me.Linq.Labs
                                On ls.LabID Equals l.ID
                            Where s.SKU = target_SectionSKU
                            Select l.SKU)

            '4.2 delete labs
            Dim labResults As LabOperationResult = Nothing
            ' The query is deferred and runs when enumerated here. It matches target_SectionSKU
            ' exactly, so a lower-case SKU finds no labs. Each lab is then deleted with the
            ' current transaction, and its result is kept in result.LabResults.
            For Each labSKU In labSKUs
                labResults = Me.Delete_Lab(target_SectionSKU, labSKU, Me.Linq.Transaction)
                result.LabResults.Add(labResults)
            Next

            '5. Section
            'Hmm, this is a bit weird
            'The objects already know how to delete cascade here, in the sense that children get deleted
            'So should I refactor these methods to be simpler, just delete the parent but not the children
            'and then let the database logic take care of deleting the children?
            '5.1 delete from Sections table

            Dim sec = (From s In Me.Linq.Sections
                                         Where s.SKU = target_SectionSKU
                                         Select s).FirstOrDefault

            ' If no section matches, nothing is staged and RowsAffected_Section stays unchanged;
            ' this is not treated as an error.
            If Not IsNothing(sec) Then
                Me.Linq.Sections.DeleteOnSubmit(sec)
                ' The count covers every pending delete on the context, which can include rows
                ' staged by the Delete_Lab calls above.
                result.RowsAffected_Section += _linq.GetChangeSet.Deletes.Count

            End If

            DataOperations.CloseReader(da)
            Try
                _linq.SubmitChanges()
            Catch ex As Exception
                Dim sb As New StringBuilder
                If _linq.ChangeConflicts.Count > 0 Then
                    For Each objChangeConf In _linq.ChangeConflicts
                        sb.AppendLine(CStr(objChangeConf.IsDeleted))
                        sb.AppendLine(CStr(objChangeConf.IsResolved))
                        objChangeConf.Resolve(Data.Linq.RefreshMode.KeepChanges)
                    Next
                Else
                    Me._logger.Error(ex.ToString)
                End If
                ' Unlike Insert_Section, a failed submit is rethrown here, so the outer Catch logs
                ' it and rolls back an owned transaction.
                Throw

            End Try

            If IsNothing(outerTrans) Then
                Me.Linq.Transaction.Commit()
                Me.Linq.Transaction = Nothing
            End If
        Catch ex As Exception
            Me._logger.Error(ex.ToString)

            '1. Clean up
            DataOperations.CloseReader(da)

            '2. Rollback the transaction
            If IsNothing(outerTrans) Then
                If Me.Linq.Transaction IsNot Nothing Then Me.Linq.Transaction.Rollback()
                Me.Linq.Transaction = Nothing
            End If
            ' A bare Throw keeps the original stack trace for the caller.
            Throw

        Finally
            If IsNothing(outerTrans) Then
                Reset()
            End If
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns the first section whose SKU equals sku exactly, or Nothing, with no transaction
    ''' handling or SKU validation.
    ''' </summary>
    Public Function GetSection(ByVal sku As String) As Sections
        Return (From s In Me.Linq.Sections
                Where s.SKU = sku
                Select s).FirstOrDefault
    End Function

#End Region

End Class

' Stamps the current UTC time into the ModifiedUTC column of lab packs, sections or labs chosen by
' SKU, and checks whether a lab is linked to more than one section. Each update method first
' checks every SKU against a pattern, then looks up the matching rows through _linq, throws if
' none match, and sends one parameterised UPDATE per row, adding up the affected counts. Work runs
' either inside a transaction the caller passes in or inside one the method opens itself. Only the
' method that opened a transaction commits it, rolls it back and calls Reset.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class DataManagement

#Region " Added "
#Region "LabPackSKUs"

#End Region

#Region "Sectioned-LabPack"

    ''' <summary>
    ''' Returns the number of LabPacks rows updated. For example, three matching lab packs that each
    ''' update one row give 3. When outerTrans is set, the caller owns the transaction and must
    ''' commit or roll it back.
    ''' </summary>
    Private Function Update_LabPackUTC_DONTUSE(labPackSKUs As List(Of String), ByRef outerTrans As System.Data.Common.DbTransaction) As Integer
        Dim result As Integer = 0

        Dim cmd As System.Data.Common.DbCommand

        Dim reader As System.Data.Common.DbDataReader = Nothing

        Dim newFileLogResult As FileOperationResult = Nothing
        Dim fileResult As Integer = -1
        Dim navigatorFile As NavigatorFile = Nothing

        Try
            ' Every step below uses the connection and transaction held by _linq, so the LINQ
            ' lookup and the raw UPDATE commands share the same open connection.
            With Me._linq
                DataOperations.OpenConnection(.Connection)

                'If the outertrans exists then don't begin a transaction
                If outerTrans IsNot Nothing Then
                    ' The caller's transaction is reused so these updates commit or roll back
                    ' together with the caller's other work.
                    .Transaction = outerTrans
                Else
                    .Transaction = .Connection.BeginTransaction
                End If

                Try
                    'Validate lab pack skus
                    For Each labPackSKU As String In labPackSKUs
                        ' A single malformed SKU stops the whole batch before any row is touched.
                        If Not RegexLabPackSKU.Match(labPackSKU).Success Then
                            'Invalid sku.
                            Throw New NavigatorDataException("Invalid sku for labPack '" & labPackSKU & "'.", Nothing)
                        End If
                    Next

                    'Validate lab packs exist
                    Dim matchingLabPacks As IEnumerable(Of LabPacks) = From l In .LabPacks
                                                 Where labPackSKUs.Contains(l.SKU)
                                                 Select l

                    ' Count runs the query, and the For Each below runs it again. The method
                    ' throws only when no SKU matches at all. If some SKUs match, the missing ones
                    ' are skipped without error: for SKUs A and B where only A exists, one row is
                    ' updated and the result is 1.
                    If matchingLabPacks Is Nothing OrElse matchingLabPacks.Count = 0 Then
                        Dim labpackSKUTXT As New StringBuilder
                        For Each labPackSKU In labPackSKUs
                            labpackSKUTXT.Append(labPackSKU)
                            labpackSKUTXT.AppendLine(", ")
                        Next
                        ' The Count check keeps Remove from being called on an empty builder,
                        ' where Length - 1 would be -1.
                        If labPackSKUs.Count > 0 Then labpackSKUTXT = labpackSKUTXT.Remove(labpackSKUTXT.Length - 1, 1)

                        Throw New NavigatorDataException("No lab packs exists for the following SKUs [" & labpackSKUTXT.ToString & "].", Nothing)
                    End If

                    ' The command is enlisted in the same transaction, so its updates are covered
                    ' by the commit or rollback below.
                    cmd = .Connection.CreateCommand
                    cmd.Transaction = .Transaction

                    cmd.CommandText = "UPDATE LabPacks SET ModifiedUTC = @ModifiedUTC WHERE ID = @Id"
                    For Each labPack As LabPacks In matchingLabPacks
                        ' One command object is reused for every row, so the previous row's
                        ' parameters are cleared first to avoid adding the same names twice.
                        cmd.Parameters.Clear()
                        ' UtcNow is read once per row, so rows in one batch can get slightly
                        ' different timestamps.
                        cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ModifiedUTC", DbType.DateTime, DateTime.UtcNow, ParameterDirection.Input))
                        cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Id", DbType.Int32, labPack.ID, ParameterDirection.Input))

                        ' ExecuteNonQuery returns the rows affected by this UPDATE, normally 1 for
                        ' a matching ID. The running total becomes the method's result.
                        result += cmd.ExecuteNonQuery

                    Next

                    DataOperations.CloseReader(reader)

                    ' A transaction passed in by the caller is left open here, because its owner
                    ' commits it.
                    If outerTrans Is Nothing Then
                        'Commit work of transaction if it is internal
                        .Transaction.Commit()
                        ' Clearing the transaction after commit keeps later work on _linq from
                        ' reusing a finished transaction.
                        .Transaction = Nothing
                    End If
                Catch ex As Exception
                    _logger.Error(ex.ToString)
                    ' The exception is rethrown below, so the caller sees the exception and not a
                    ' count.
                    result = 0

                    DataOperations.CloseReader(reader)

                    ' Rollback is left to the caller when the transaction came from outside, so
                    ' the caller decides the fate of the whole unit of work.
                    If outerTrans Is Nothing Then
                        'Rollback if it is internal
                        .Transaction.Rollback()
                        .Transaction = Nothing
                    End If

                    Throw ex
                End Try
            End With
        Finally
            ' Reset runs after both success and failure, but only when this method owned the
            ' transaction. With an outer transaction, _linq is left as it is for the caller.
            If outerTrans Is Nothing Then
                'reset everything
                Me.Reset()
            End If
        End Try

        Return result
    End Function

#Region "Sectioned-Section"

    ''' <summary>
    ''' Works like the lab pack update but against Sections, returning the number of Sections rows
    ''' updated.
    ''' </summary>
    Private Function Update_SectionUTC_DONTUSE(sectionSKUs As List(Of String), ByRef outerTrans As System.Data.Common.DbTransaction) As Integer
        Dim result As Integer = 0

        Dim cmd As System.Data.Common.DbCommand

        Dim reader As System.Data.Common.DbDataReader = Nothing

        Dim newFileLogResult As FileOperationResult = Nothing
        Dim fileResult As Integer = -1
        Dim navigatorFile As NavigatorFile = Nothing

        Try
            With Me._linq
                DataOperations.OpenConnection(.Connection)

                'If the outertrans exists then don't begin a transaction
                If outerTrans IsNot Nothing Then
                    .Transaction = outerTrans
                Else
                    .Transaction = .Connection.BeginTransaction
                End If

                Try
                    'Validate
                    For Each sectionSKU As String In sectionSKUs
                        ' The Trim check rejects blank or whitespace-only SKUs even when the
                        ' pattern alone would accept them.
                        If Not RegexSectionSKU.Match(sectionSKU).Success Or sectionSKU.Trim = String.Empty Then
                            'Invalid sku.
                            Throw New NavigatorDataException("Invalid sku for section '" & sectionSKU & "'.", Nothing)
                        End If
                    Next

                    'Validate sections exist
                    Dim matchingSections As IEnumerable(Of Sections) = From l In .Sections
                                                 Where sectionSKUs.Contains(l.SKU)
                                                 Select l

                    ' As with lab packs, partial matches go ahead and the unmatched SKUs are
                    ' ignored.
                    If matchingSections Is Nothing OrElse matchingSections.Count = 0 Then
                        Dim labpackSKUTXT As New StringBuilder
                        For Each sectionSKU In sectionSKUs
                            labpackSKUTXT.Append(sectionSKU)
                            labpackSKUTXT.AppendLine(", ")
                        Next
                        ' The guard here tests the builder's length, not the list's count. For an
                        ' empty SKU list the builder is empty, so Remove is skipped.
                        If labpackSKUTXT IsNot Nothing AndAlso labpackSKUTXT.Length >= 1 Then labpackSKUTXT = labpackSKUTXT.Remove(labpackSKUTXT.Length - 1, 1)

                        Throw New NavigatorDataException("No sections exists for the following SKUs [" & labpackSKUTXT.ToString & "].", Nothing)
                    End If

                    cmd = .Connection.CreateCommand
                    cmd.Transaction = .Transaction

                    ' Each matched section is updated by its ID, so a SKU shared by several
                    ' sections updates all of them.
                    cmd.CommandText = "UPDATE Sections SET ModifiedUTC = @ModifiedUTC WHERE ID = @Id"
                    For Each section As Sections In matchingSections
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ModifiedUTC", DbType.DateTime, DateTime.UtcNow, ParameterDirection.Input))
                        cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Id", DbType.Int32, section.ID, ParameterDirection.Input))

                        result += cmd.ExecuteNonQuery

                    Next

                    DataOperations.CloseReader(reader)

                    If outerTrans Is Nothing Then
                        'Commit work of transaction if it is internal
                        .Transaction.Commit()
                        .Transaction = Nothing
                    End If
                Catch ex As Exception
                    ' The error is logged before the rollback and the rethrow, so the details are
                    ' kept even if the caller handles the exception quietly.
                    _logger.Error(ex.ToString)
                    result = 0

                    DataOperations.CloseReader(reader)

                    If outerTrans Is Nothing Then
                        'Rollback if it is internal
                        .Transaction.Rollback()
                        .Transaction = Nothing
                    End If

                    Throw ex
                End Try
            End With
        Finally
            If outerTrans Is Nothing Then
                'reset everything
                Me.Reset()
            End If
        End Try

        Return result
    End Function
#End Region
#End Region

#Region "LabSKUs"

#End Region

#Region "LabSKUs"

#Region "Shared"
    ''' <summary>
    ''' Same flow for Labs: validate the SKUs with RegexLabSKU, require at least one match, then
    ''' update ModifiedUTC by ID and return the summed row count.
    ''' </summary>
    Private Function Update_LabUTC_DONTUSE(labSKUs As List(Of String), ByRef outerTrans As System.Data.Common.DbTransaction) As Integer
        Dim result As Integer = 0

        Dim cmd As System.Data.Common.DbCommand

        Dim reader As System.Data.Common.DbDataReader = Nothing

        Dim newFileLogResult As FileOperationResult = Nothing
        Dim fileResult As Integer = -1
        Dim navigatorFile As NavigatorFile = Nothing

        Try
            With Me._linq
                DataOperations.OpenConnection(.Connection)

                'If the outertrans exists then don't begin a transaction
                If outerTrans IsNot Nothing Then
                    .Transaction = outerTrans
                Else
                    .Transaction = .Connection.BeginTransaction
                End If

                Try
                    'Validate lab skus
                    For Each labSKU As String In labSKUs
                        ' Any SKU that fails RegexLabSKU aborts the batch before the database
                        ' lookup runs.
                        If Not RegexLabSKU.Match(labSKU).Success Then
                            'Invalid sku.
                            Throw New NavigatorDataException("Invalid sku for lab '" & labSKU & "'.", Nothing)
                        End If
                    Next

                    'Validate labs exist
                    Dim matchingLabs As IEnumerable(Of Labs) = From l In .Labs
                                                 Where labSKUs.Contains(l.SKU)
                                                 Select l

                    ' Only an empty result throws. If some SKUs are unknown, the known labs are
                    ' still updated.
                    If matchingLabs Is Nothing OrElse matchingLabs.Count = 0 Then
                        Dim labSKUTXT As New StringBuilder
                        For Each labSKU In labSKUs
                            labSKUTXT.Append(labSKU)
                            labSKUTXT.AppendLine(", ")
                        Next
                        If labSKUs.Count > 0 Then labSKUTXT = labSKUTXT.Remove(labSKUTXT.Length - 1, 1)

                        Throw New NavigatorDataException("No labs exist for the following SKUs [" & labSKUTXT.ToString & "].", Nothing)
                    End If

                    cmd = .Connection.CreateCommand
                    cmd.Transaction = .Transaction

                    cmd.CommandText = "UPDATE Labs SET ModifiedUTC = @ModifiedUTC WHERE ID = @Id"
                    ' Row counts add up across labs. For two matched labs, result ends at 2 when
                    ' each UPDATE affects one row.
                    For Each lab As Labs In matchingLabs
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ModifiedUTC", DbType.DateTime, DateTime.UtcNow, ParameterDirection.Input))
                        cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Id", DbType.Int32, lab.ID, ParameterDirection.Input))

                        result += cmd.ExecuteNonQuery

                    Next

                    DataOperations.CloseReader(reader)

                    If outerTrans Is Nothing Then
                        'Commit work of transaction if it is internal
                        .Transaction.Commit()
                        .Transaction = Nothing
                    End If
                Catch ex As Exception
                    _logger.Error(ex.ToString)
                    result = 0

                    DataOperations.CloseReader(reader)

                    If outerTrans Is Nothing Then
                        'Rollback if it is internal
                        .Transaction.Rollback()
                        .Transaction = Nothing
                    End If

                    Throw ex
                End Try
            End With
        Finally
            ' The owned-transaction check matches the one used for commit and rollback, so Reset
            ' never runs while a caller's transaction is still in progress.
            If outerTrans Is Nothing Then
                'reset everything
                Me.Reset()
            End If
        End Try

        Return result
    End Function

#End Region
#End Region

#End Region

    ''' <summary>
    ''' Counts the LabSections rows whose LabID belongs to any lab with the given SKU. The lab
    ''' counts as shared when more than one such row exists.
    ''' </summary>
    Public Function IsLabShared(target_labSKU As String) As Boolean
        ' The inner query collects the IDs of every lab with this SKU, so duplicate labs with one
        ' SKU all count toward the total.
        Dim sharedLabSections As IEnumerable(Of LabSections) = From ls In _linq.LabSections
                                   Where (From l In _linq.Labs
                                          Where l.SKU = target_labSKU
                                          Select l.ID).Contains(ls.LabID)
                                   Select ls

        ' A lab in two sections gives 2, so the result is True. A lab in one section gives False,
        ' and an unknown SKU gives 0, which is also False.
        Return sharedLabSections.Count > 1
    End Function
End Class

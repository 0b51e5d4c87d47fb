Option Strict On
Option Explicit On
Imports log4net
Partial Public Class DataManagement

#Region "Member Variables"

#End Region


#Region "Methods"
#Region "Write"
#Region "LabX"
    ''' <summary>
    ''' Writes the lab pack, section and lab of one LabX. Without upsert, none of the three may
    ''' exist yet, and all are inserted. With upsert, each level is updated when its SKU exists and
    ''' inserted otherwise, and section and lab are skipped when their SKU fails its pattern or
    ''' their name is blank. When outerTrans is Nothing this method owns the transaction: it
    ''' commits, rolls back and calls Reset itself. Otherwise the caller does all three.
    ''' </summary>
    Public Function LabXToDb(ByVal labXObj As LabX, ByVal dbType As DatabaseType, ByVal upsert As Boolean, ByRef outerTrans As System.Data.Common.DbTransaction) As LabXOperationResult
        Dim rtnVal As LabXOperationResult = Nothing
        Dim objectExists_LabPack As Boolean = False
        Dim objectExists_Section As Boolean = False
        Dim objectExists_Lab As Boolean = False

        Dim labSKU_lab As String = String.Empty
        Dim section_lab As Labs = Nothing
        Dim files_lab As NavigatorFileCollection = Nothing
        Dim rowsAffected_lab As Integer = -1

        Dim labPackResult As LabPackOperationResult = Nothing
        Dim sectionResult As SectionOperationResult = Nothing
        Dim labResult As LabOperationResult = Nothing

        Try
            'Begin a database transaction

            If _linq.Connection IsNot Nothing Then
                OpenConnection(_linq.Connection)
            End If

            If outerTrans IsNot Nothing Then
                _linq.Transaction = outerTrans
            Else
                _linq.Transaction = _linq.Connection.BeginTransaction()
            End If

            rtnVal = New LabXOperationResult()
            If _linq.Connection IsNot Nothing Then
                OpenConnection(_linq.Connection)
            End If
            If outerTrans Is Nothing AndAlso _linq.Transaction Is Nothing Then
                _linq.Transaction = _linq.Connection.BeginTransaction()
            ElseIf outerTrans IsNot Nothing Then
                _linq.Transaction = outerTrans
            End If

            'Is there a LabX object? Is it valid?
            If labXObj Is Nothing Then
                Throw New NavigatorDataException("DataManagement.LabXToDb(): LabX was null.")
            ElseIf labXObj.IsLoneLab Then
                Throw New NavigatorDataException("'Lone labs (no lab pack and/or section) are not valid " & _
                                                 "for use with the database.")
            End If

            'Determine if LabPack, Section, Lab objects already exist
            'Reason: we cannot add an object that already exists.
            'NOTE: if it already exists and we are upserting, then we will override existing object
            ' LabXToDb is currently not set up to handle multiple "siblings" (multiple labs in 1 section, etc)


            'See if the lab pack of the LabX object already exists in case we are upserting the object.
            objectExists_LabPack = (From labpack In _linq.LabPacks
                              Where labpack.SKU = labXObj.LabPackSKU
                              Select labpack.SKU).FirstOrDefault() <> Nothing

            'See if the section of the LabX object already exists
            objectExists_Section = (From section In _linq.Sections
                              Where section.SKU = labXObj.SectionSKU
                              Select section.SKU).FirstOrDefault() <> Nothing

            'See if the lab of the LabX object already exists
            objectExists_Lab = (From lab In _linq.Labs
                              Where lab.SKU = labXObj.LabSKU
                              Select lab.SKU).FirstOrDefault() <> Nothing



            'Upsert flag false: none of the objects may already exist
            If Not upsert Then
                ' Checked before any insert, so no write starts when even one of the three objects
                ' already exists.
                If objectExists_LabPack Or objectExists_Section Or objectExists_Lab Then
                    Throw New NavigatorDataException("LabX cannot be written to database. 1 or more objects already exist.")
                Else
                    'Data SHOULD now be valid. Push to database.
                    'NOTE: Basically, we will just be "Inserting" data into the database. 
                    ' If any violations occur (e.g. PK violation), the database will reject it and throw an error.
                    'We will just let that happen and catch them in _logger.

                    'INSERT labPack
                    labPackResult = Insert_LabPack(labXObj.LabPackSKU, labXObj.LabPackName, labXObj.LabPackDescription, labXObj.LabPackOrdinal, _linq.Transaction)

                    'INSERT section
                    sectionResult = Insert_Section(labXObj.LabPackSKU, labXObj.SectionSKU, labXObj.SectionName, labXObj.SectionOrdinal, _linq.Transaction)
                    'INSERT lab
                    labResult = Insert_Lab(labXObj.SectionSKU, labXObj.LabSKU, labXObj.LabName, labXObj.LabDescription, _
                               labXObj.ExclusiveCurriculum, _
                               labXObj.StartPage, labXObj.ScrollOffset, labXObj.LabOrdinal, _
                               DateTime.UtcNow, labXObj.GetAllFiles, _linq.Transaction)
                End If
            Else
                'Upsert flag true . Ignore the existence of an object, overwrite with new data
                If labXObj.LabPackName.Trim() = String.Empty Then
                    ' In upsert mode the lab pack is always validated and written; only section
                    ' and lab can be skipped.
                    Throw New NavigatorDataException(" Invalid lab pack name. ")
                ElseIf Not RegexLabPackSKU.Match(labXObj.LabPackSKU).Success Then
                    Throw New NavigatorDataException(" Invalid lab pack SKU. ")
                ElseIf objectExists_LabPack And upsert Then
                    'If a labpack with the incoming SKU already exists in the database, then update it
                    labPackResult = Update_LabPack(labXObj.LabPackSKU, labXObj.LabPackName, labXObj.LabPackDescription, labXObj.LabPackOrdinal, _linq.Transaction)
                Else
                    labPackResult = Insert_LabPack(labXObj.LabPackSKU, labXObj.LabPackName, labXObj.LabPackDescription, labXObj.LabPackOrdinal, _linq.Transaction)
                End If

                'Either update or insert is ok here
                '   Update: require that labpack operation succeeded, otherwise it would be pointless to attempt to update a record that presumably doesn't exist.
                '   Insert: *Should* catch an exception if something goes wrong at the DB level. Otherwise, I see no way data can get to DB if labpack failed.
                If RegexSectionSKU.Match(labXObj.SectionSKU).Success Then
                    'We're dealing with a section. Make sure it has a valid name (regardless of whether or not the SKU is valid (this) check is first. If this fails, don't bother checking the name.
                    If labXObj.SectionName.Trim <> String.Empty Then
                        ' The section is written only if the lab pack step reported at least one
                        ' affected row. Zero rows, or no result at all, aborts the whole write
                        ' through the Catch below.
                        If labPackResult IsNot Nothing AndAlso labPackResult.RowsAffected_LabPack > 0 Then
                            If objectExists_Section And upsert Then
                                sectionResult = Update_Section(labXObj.SectionSKU, labXObj.SectionName, labXObj.SectionOrdinal, _linq.Transaction)
                            Else
                                ' An insert needs the parent lab pack SKU, while Update_Section
                                ' takes only the section SKU.
                                sectionResult = Insert_Section(labXObj.LabPackSKU, labXObj.SectionSKU, labXObj.SectionName, labXObj.SectionOrdinal, _linq.Transaction)
                            End If
                        Else
                            'Previous labpack operation failed
                            Throw New NavigatorDataException("Previous operation on lab pack failed. ")
                        End If
                    End If

                End If
                ' If the section was skipped because its SKU failed RegexSectionSKU or its name
                ' was blank, sectionResult is still Nothing. A lab with a valid SKU and name then
                ' throws here instead of being written.
                If RegexLabSKU.Match(labXObj.LabSKU).Success Then
                    'We're dealing with a lab. Make sure it has a valid name (regardless of whether or not the SKU is valid (this) check is first. If this fails, don't bother checking the name.
                    If labXObj.LabName.Trim <> String.Empty Then
                        ' The same rule applies one level down: the lab is written only after the
                        ' section step affected at least one row.
                        If sectionResult IsNot Nothing AndAlso sectionResult.RowsAffected_Section > 0 Then
                            If objectExists_Lab And upsert Then
                                ' Both paths pass GetAllFiles and the current transaction, so
                                ' files are written within the same unit as the lab.
                                labResult = Update_Lab(labXObj.LabSKU, labXObj.LabName, labXObj.LabDescription, labXObj.ExclusiveCurriculum, labXObj.StartPage, labXObj.ScrollOffset, labXObj.LabOrdinal, labXObj.GetAllFiles, _linq.Transaction)
                            Else
                                ' Only the insert path passes a UTC timestamp; the update call
                                ' takes none.
                                labResult = Insert_Lab(labXObj.SectionSKU, labXObj.LabSKU, labXObj.LabName, labXObj.LabDescription, labXObj.ExclusiveCurriculum, labXObj.StartPage, labXObj.ScrollOffset, labXObj.LabOrdinal, DateTime.UtcNow, labXObj.GetAllFiles, _linq.Transaction)
                            End If

                        Else
                            'Previous section operation failed
                            Throw New NavigatorDataException("Previous operation on section failed. ")
                        End If

                    End If
                End If

            End If

            'Update return value
            rtnVal = New LabXOperationResult(labPackResult, sectionResult, labResult, upsert)
            'End the database transaction (commit)
            If outerTrans Is Nothing Then
                ' Commit only when this method began the transaction. A caller-supplied
                ' transaction stays open for the caller.
                _linq.Transaction.Commit()
                ' Cleared so the rollback check and later calls on this instance do not see a
                ' finished transaction.
                _linq.Transaction = Nothing
            End If
        Catch ex As Exception
            _logger.Error(ex.ToString())
            'Something bad happened. Rollback.
            If outerTrans Is Nothing Then
                If _linq.Transaction IsNot Nothing Then
                    ' Rolled back only when owned here. With outerTrans the caller decides, and
                    ' the exception still propagates below.
                    _linq.Transaction.Rollback()
                    _linq.Transaction = Nothing
                End If
            End If

            ' After logging, the error is rethrown, so a failed write never returns a result
            ' object.
            Throw ex
        Finally
            ' Reset runs only for an owned transaction, after both success and failure.
            If outerTrans Is Nothing Then Reset()
        End Try


        ' Steps skipped in upsert mode appear as Nothing inside the combined result.
        Return rtnVal
    End Function

    ''' <summary>
    ''' lxor is dereferenced directly and must not be Nothing. Each value goes on its own line.
    ''' </summary>
    Public Shared Function ConcatLabXOperation(ByVal lxor As LabXOperationResult) As String
        Dim sb As New System.Text.StringBuilder()
        sb.Append("LabPack Id :")
        sb.AppendLine(CStr(lxor.LabPackId))
        sb.Append("LabPack Total Rows Affected :")
        sb.AppendLine(CStr(lxor.LabPackRowsAffected_Total()))

        sb.Append("Section Id :")
        sb.AppendLine(CStr(lxor.SectionId))
        sb.Append("Section Total Rows Affected :")
        sb.AppendLine(CStr(lxor.SectionRowsAffected_Total()))

        sb.Append("Lab Id :")
        sb.AppendLine(CStr(lxor.LabId))

        sb.Append("Lab Total Rows Affected :")
        sb.AppendLine(CStr(lxor.LabRowsAffected_Total()))
        sb.Append("Lab Info Rows Affected :")
        sb.AppendLine(CStr(lxor.LabRowsAffection_LabInfo))
        sb.Append("LabSection Rows Affected: ")
        sb.AppendLine(CStr(lxor.LabRowsAffection_LabSection))

        'Append file count info
        If lxor.FileOperationResults.Count > 0 Then
            sb.AppendLine("File Operations: ")
            For Each file As FileOperationResult In lxor.FileOperationResults
                sb.Append("    ")
                sb.Append(file.FileName.ToString())
                ' Each file takes two lines: the indented name with RA_Files, then RA_LabFiles on
                ' the next line.
                sb.Append(" RA_Files:")
                sb.AppendLine(CStr(file.RowsAffected_Files))
                sb.Append(" RA_LabFiles: ")
                sb.Append(file.RowsAffected_LabFiles)

                'End File

                sb.AppendLine()
            Next
            'End Files
        End If

        Return sb.ToString
    End Function

    Public Shared Function ConcatLabXErrors(ByVal labXResult As LabXValidationResult) As String
        ' Object errors are indented by two spaces, file errors by four with a leading dash.
        Dim sb As New System.Text.StringBuilder(" LabX object did not pass validation for the following reasons: ")
        sb.Append(Environment.NewLine)
        For Each res As LabXValidationResultType In labXResult.ObjectResults
            sb.Append("  ")
            ' A value with no Case below leaves only the two-space indent without a line end, so
            ' the next message continues on that line.
            Select Case res
                Case LabXValidationResultType.DuplicateFileNames
                    sb.AppendLine("There exists 1 or more files with identical names.")
                Case LabXValidationResultType.Inconsistent_NWC_RTR
                    sb.AppendLine("Either an NWC exists with no RTRs or there is an orphaned RTR.")
                Case LabXValidationResultType.InvalidCompiledCurriculum
                    sb.AppendLine("Compiled curriculum is invalid.")
                Case LabXValidationResultType.InvalidExclusiveCurriculum
                    sb.AppendLine("Curriculum list is not valid.")
                Case LabXValidationResultType.InvalidLabName
                    sb.AppendLine("Lab name is not valid.")
                Case LabXValidationResultType.InvalidLabPackName
                    sb.AppendLine("Lab pack name is not valid.")
                Case LabXValidationResultType.InvalidLabPackSKU
                    sb.AppendLine("Lab pack SKU is invalid.")
                Case LabXValidationResultType.InvalidLabSKU
                    sb.AppendLine("Lab SKU is invalid.")
                Case LabXValidationResultType.InvalidLabXVersion
                    sb.AppendLine("LabX version is not valid.")
                Case LabXValidationResultType.InvalidSectionName
                    sb.AppendLine("Section name is not valid.")
                Case LabXValidationResultType.InvalidSectionSKU
                    sb.AppendLine("Section SKU is not valid.")
                Case LabXValidationResultType.LabXVersionMismatch
                    sb.AppendLine("LabX version does not match current version.")
                Case LabXValidationResultType.MissingTopology
                    sb.AppendLine("No topology file found.")
                ' None is reported as a validation error, not as success.
                Case LabXValidationResultType.None
                    sb.AppendLine("There was an error during validation.")
                Case LabXValidationResultType.NullLabX
                    sb.AppendLine("LabX object is null.")
            End Select
        Next

        For Each fileRes As NavigatorFileValidationResult In labXResult.FileResults
            ' A file gets a header when it has more than one result or its first result is not
            ' VALID.
            If fileRes.ValidationResults.Count > 1 Or Not fileRes.ValidationResults(0) = NavigatorFileValidationResultType.VALID Then
                sb.Append("  A file of type ")
                sb.Append(fileRes.FileType.ToString)
                sb.AppendLine(" had the following errors: ")
            End If

            ' VALID has no Case, so it prints nothing even when listed with errors.
            For Each err As NavigatorFileValidationResultType In fileRes.ValidationResults
                Select Case err
                    Case NavigatorFileValidationResultType.NameAndTypeMismatch
                        sb.AppendLine("    -File extension does not match FileType.")
                    ' None is reported as a failed file validation.
                    Case NavigatorFileValidationResultType.None
                        sb.AppendLine("    -NavigatorFile validation failed.")
                    Case NavigatorFileValidationResultType.NoTypeAssigned
                        sb.AppendLine("    -File was not assigned a FileType.")
                    Case NavigatorFileValidationResultType.NullData
                        sb.AppendLine("    -Data is null.")
                    Case NavigatorFileValidationResultType.NullFile
                        sb.AppendLine("    -NavigatorFile object is null.")
                    Case NavigatorFileValidationResultType.NullHash
                        sb.AppendLine("    -Hash is null.")
                    Case NavigatorFileValidationResultType.NullName
                        sb.AppendLine("    -Name is null.")
                    Case NavigatorFileValidationResultType.OtherError
                        sb.AppendLine("    -General file error.")
                    Case NavigatorFileValidationResultType.TopologySize
                        sb.AppendLine("    -Topology size should be greater than 0.")
                End Select
            Next

        Next
        Return sb.ToString
    End Function


#End Region
#End Region
#End Region

End Class

Imports System.Data.Linq, System.Data.Linq.Mapping, System.Data.Common
Imports System.IO, System.Text
Imports System.Security.Cryptography, System.IO.Compression
Imports System.Text.RegularExpressions, System.Reflection

Partial Public Class DataManagement

#Region "Fields"

#End Region

#Region "Linq property"
    ''' <summary>
    ''' This exposes the context whose Transaction the methods below set and clear.
    ''' </summary>
    Public ReadOnly Property Linq() As NavigatorData_custom
        Get
            Return _linq
        End Get
    End Property

#End Region


    ''' <summary>
    ''' Insert lab into sqlce if it does not already exist.
    ''' </summary>
    ''' <param name="parent_SectionSKU">SKU of the section to hook into.</param>
    ''' <param name="labSKU">SKU in SKUType format (LAB.XXXX.####.###) of the lab.</param>
    ''' <param name="name">Name of the lab.</param>
    ''' <param name="description">Description of the lab.</param>
    ''' <param name="curriculumList">Exclusive curriculums the lab belongs to.</param>
    ''' <param name="startPage">Start page for the lab.</param>
    ''' <param name="ordinal">Optional ordinal number to order the lab in content flow. </param>
    ''' <param name="modifiedUTC">Client specified date of the last modification made to the customization.</param>
    ''' <param name="navFiles">List of navigator files to associate with lab.</param>
    ''' <param name="outerTrans">if specified, no commit/rollback is done here.</param>
    ''' <remarks>Section must already exist and at least 1 file must be given.</remarks>
    Public Function Insert_Lab( _
                        ByVal parent_SectionSKU As String, _
                        ByVal labSKU As String, _
                        ByVal name As String, _
                        ByVal description As String, _
                        ByVal curriculumList As String, _
                        ByVal startPage As Integer, _
                        ByVal scrollOffset As Integer, _
                        ByVal ordinal As Integer, _
                        ByVal modifiedUTC As DateTime, _
                        ByVal navFiles As NavigatorFileCollection,
                        ByRef outerTrans As System.Data.Common.DbTransaction) As LabOperationResult


        Dim labId As Integer = -1, lab As Labs = Nothing
        Dim labFile As LabFiles = Nothing
        Dim labSection As LabSections = Nothing
        Dim result As New LabOperationResult
        Dim insertFileResult As FileOperationResult = Nothing
        Dim reader As System.Data.Common.DbDataReader = Nothing

        Try
            ' The transaction is set up before any validation, so every validation throw
            ' reaches the catch below with a transaction to roll back.
            DataOperations.OpenConnection(Me._linq.Connection)
            If Not outerTrans Is Nothing Then
                Me._linq.Transaction = outerTrans
            Else
                Me._linq.Transaction = Me._linq.Connection.BeginTransaction
            End If


            'Check SKU for correct format.
            If parent_SectionSKU Is Nothing OrElse Not DataManagement.RegexSectionSKU.Match(parent_SectionSKU).Success Then
                Throw New FormatException("'" & parent_SectionSKU & "' is not a valid SKU for a section.")
            End If

            'Check SKU for correct format.
            If labSKU Is Nothing OrElse Not DataManagement.RegexLabSKU.Match(labSKU).Success Then
                Throw New FormatException("'" & labSKU & "' is not a valid SKU for a lab.")
            End If

            'Check for valid name.
            If name Is Nothing OrElse name.Trim = String.Empty Then
                Throw New NavigatorDataException("Lab name is empty.", Nothing)
            End If

            'Check curriculum list for validity.
            Dim curr As New CurriculumUtil.Curriculums
            ' The list is validated here, so the Parse call below only ever gets a list
            ' already accepted by TryParse.
            If Not CurriculumUtil.TryParse(curriculumList, curr) Then
                Throw New NavigatorDataException("'" & curriculumList & "' is not a valid curriculum list.", Nothing)
            End If

            'Check our NavigatorFiles list for null and at least 1 entry.
            If navFiles Is Nothing OrElse navFiles.Count < 1 Then
                ' An empty collection is rejected before any lookup, because every lab needs
                ' at least a topology file.
                Throw New NavigatorDataException("NavigatorFile list is NULL or had 0 entries.  Every lab must have at least 1 file (topology), or it is not a lab.  LabSKU: '" & labSKU & "'", Nothing)
            End If


            'Get the section we are going to put this lab under.
            Dim section = (From s As Sections In Me._linq.Sections
                               Where s.SKU = parent_SectionSKU
                               Select s).FirstOrDefault

            ' No row has been written yet when this throws, so nothing but the transaction
            ' needs undoing.
            If section Is Nothing Then
                Throw New NavigatorDataException("A section does not exist in the database for SKU '" & parent_SectionSKU & "' ", Nothing)
            End If

            lab = New Labs()
            ' The SKU is stored upper-case and trimmed. The lookups in this class compare the
            ' SKU exactly as passed in.
            lab.SKU = labSKU.ToUpper.Trim
            lab.Name = name
            lab.Description = description
            ' CompiledCurriculum holds the parsed list as an integer, and ExclusiveCurriculum
            ' keeps the caller's text.
            lab.CompiledCurriculum = CInt(CurriculumUtil.Parse(curriculumList))
            lab.ExclusiveCurriculum = curriculumList
            lab.StartPage = startPage
            lab.ScrollOffset = scrollOffset
            lab.Ordinal = ordinal
            lab.ModifiedUTC = modifiedUTC

            Dim labErrMsg As String = String.Empty

            ' This rejects a blank or whitespace-only name. A Nothing name has already failed
            ' at the check above.
            If lab.Name.Trim = String.Empty Then
                labErrMsg = "Lab.Name is empty."
            End If
            If labErrMsg <> String.Empty Then
                Throw New NavigatorDataException(labErrMsg, Nothing)
            End If


            Me._linq.Labs.InsertOnSubmit(lab)

            ' This counts every pending insert in the context, not only the lab row, and is
            ' read before the submit runs.
            result.RowsAffected_Lab += Me._linq.GetChangeSet.Inserts.Count

            Try
                Me._linq.SubmitChanges()

            Catch ex As Exception
                Dim sbx As New StringBuilder()
                If Me._linq.ChangeConflicts.Count > 0 Then
                    For Each mergeConflict As ObjectChangeConflict In Me._linq.ChangeConflicts
                        sbx.AppendLine(mergeConflict.IsDeleted)
                        sbx.AppendLine(mergeConflict.IsResolved)
                        mergeConflict.Resolve(RefreshMode.KeepChanges)
                    Next
                Else
                    Me._logger.Error(ex.ToString)
                End If
            End Try

            ' A failed SubmitChanges above is logged or its conflicts resolved but not
            ' rethrown, so this ID check is what turns a failed insert into an error. The ID
            ' stays below 1 when no row was written.
            If lab.ID < 1 Then
                Throw New NavigatorDataException("Unable to add lab '" & lab.Name & "' to the database.  It may already exist.", Nothing)
            End If


            'Make sure x requirement is fulfilled for a LAB.
            '  - Must have at least 1 Topology
            'With GradingNWC, need GradingRTR
            'With LoadingNWC, need LoadingRTR
            Dim hasGradingNWC As Boolean = False
            Dim hasLoadingNWC As Boolean = False
            Dim hasGradingRTR As Boolean = False
            Dim hasLoadingRTR As Boolean = False
            Dim hasTopology As Boolean = False

            Dim fileRow As Files = Nothing
            ' Each file is fully validated before its insert. A throw mid-loop leaves earlier
            ' files to the rollback.
            For Each item As NavigatorFile In navFiles
                'Enforce all files are either topology, NWC/RTR or that the item type properly matches
                'based on name.  Things like recording/wav files are handled externally.
                If item.FileName.Trim = String.Empty Then
                    Throw New NavigatorDataException("File does not have a name.", Nothing)
                End If
                ' Either a readable path or in-memory data is required here. Both sides of the
                ' And are always evaluated.
                If Not File.Exists(item.FullPath) And item.Data Is Nothing Then
                    'When client requests insertion, they must provide either the path to the file, or the actual data
                    'and its hash.
                    Throw New NavigatorDataException("Could not find data or path for file.  At least one of these is needed.", Nothing)
                End If
                ' None is not an accepted type for any file.
                If item.FileTypeValue = NavigatorFile.FileType.None Then
                    Throw New NavigatorDataException("File '" & item.FileName & "' must have a type other than 'None'.", Nothing)
                End If
                ' Data must be present unless FullPath points to an existing file, which Insert_File reads.
                If item.Data Is Nothing And Not File.Exists(item.FullPath) Then
                    Throw New NavigatorDataException("File '" & item.FileName & "' has NULL file data.", Nothing)
                End If
                If item.Hash Is Nothing Then
                    Throw New NavigatorDataException("File '" & item.FileName & "' has NULL file hash.", Nothing)
                End If
                ' A size of 0 is allowed, and anything negative is rejected.
                If item.Size <= -1 Then
                    Throw New NavigatorDataException("Size must be 0 or greater for file '" & item.FileName & "'", Nothing)
                End If

                'Enforce lab requirement. 
                If item.FileTypeValue = NavigatorFile.FileType.Topology Then
                    hasTopology = True

                End If
                If item.FileTypeValue = NavigatorFile.FileType.GradingNWC Then
                    hasGradingNWC = True
                End If
                If item.FileTypeValue = NavigatorFile.FileType.LoadingNWC Then
                    hasLoadingNWC = True
                End If
                ' An RTR counts wherever it appears in the list, before or after its NWC.
                If item.FileTypeValue = NavigatorFile.FileType.GradingRTR Then
                    hasGradingRTR = True
                End If
                If item.FileTypeValue = NavigatorFile.FileType.LoadingRTR Then
                    hasLoadingRTR = True
                End If

                ' Files are written in the same transaction as the lab. If a later file or the
                ' rules after the loop fail, the lab and all earlier files roll back together,
                ' unless the caller owns the transaction.
                insertFileResult = Me.Insert_File(lab.ID, item,
                                                  Me._linq.Transaction)
                'Need to store the associated fileID with the item in navFiles for later use.
                result.FileResults.Add(insertFileResult)
                result.LabId = lab.ID

                If insertFileResult.LabFile.FileID < 0 Then
                    Throw New NavigatorDataException("The new file id is not valid for the operation.", Nothing)
                End If

            Next

            ' These rules are checked after the files were inserted, so a failure here relies
            ' on the rollback to remove them.
            If Not hasTopology Then
                Throw New NavigatorDataException("At least 1 topology file required for a lab.", Nothing)
            End If
            If hasGradingNWC And Not hasGradingRTR Then
                'No point in supporting a grading NWC if there is no grading RTR which creates the NWC.
                Throw New NavigatorDataException("No Grading RTR files found.  If there are none, remove the Grading NWC.", Nothing)
            End If
            If hasLoadingNWC And Not hasLoadingRTR Then
                'No point in supporting a Loading NWC if there is no loading RTR which creates the NWC.
                Throw New NavigatorDataException("No Loading RTR files found.  If there are none, remove the Loading NWC.", Nothing)
            End If

            ' The section link is added only after every file has passed, so a lab is never
            ' tied to a section with an invalid file set.
            labSection = New LabSections
            labSection.SectionID = section.ID
            labSection.LabID = lab.ID

            Me._linq.LabSections.InsertOnSubmit(labSection)

            ' This again counts all pending inserts in the context, which at this point may
            ' include more than the link row.
            result.RowsAffected_LabSection += Me._linq.GetChangeSet.Inserts.Count

            DataOperations.CloseReader(reader)

            Try
                Me._linq.SubmitChanges()
            Catch ex As Exception
                Dim sbx As New StringBuilder()
                If Me._linq.ChangeConflicts.Count > 0 Then
                    For Each mergeConflict As ObjectChangeConflict In Me._linq.ChangeConflicts
                        sbx.AppendLine(mergeConflict.IsDeleted)
                        sbx.AppendLine(mergeConflict.IsResolved)
                        mergeConflict.Resolve(RefreshMode.KeepChanges)
                    Next
                Else
                    Me._logger.Error(ex.ToString)
                End If
                Throw
            End Try


            If outerTrans Is Nothing Then
                'If we are using DataManagement operations on their own and not
                'as part of a larger outerTrans (ie. a customization OutComeContext)
                'then commit the trans. Else it is relying on the outer to do this.
                Me._linq.Transaction.Commit()
                ' Clearing the transaction stops the next call from reusing one that is
                ' already committed.
                Me._linq.Transaction = Nothing
            End If

        Catch ex As Exception
            Me._logger.Error(ex.ToString)
            DataOperations.CloseReader(reader)
            If outerTrans Is Nothing Then
                'If we are using DataManagement operations on their own and not
                'as part of a larger outerTrans (ie. a customization OutComeContext)
                'then roll back the trans. Else it is relying on the outer to do this.
                If Me._linq.Transaction IsNot Nothing Then Me._linq.Transaction.Rollback()
                Me._linq.Transaction = Nothing
            End If
            Throw ex

        Finally
            ' Reset runs only when this method owns the transaction. With an outer
            ' transaction, the context keeps its state for the caller.
            If outerTrans Is Nothing Then
                'reset this table in case new data comes in
                Me.Reset()
            End If
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Updates the informational components of the lab XML.
    ''' </summary>
    ''' <param name="target_labSKU">SKU of the lab being updated</param>
    ''' <param name="name">Lab Name</param>
    ''' <param name="description">Lab Description</param>
    ''' <param name="curriculumList">Exclusive Curriculum list (used for content flow) - EC</param>
    ''' <param name="startPage">Start page for lab in content flow</param>
    ''' <param name="scrollOffset">scroll offset</param>
    ''' <returns>Returns number of rows affected by the operation.  1 is expected back for a successful operation.</returns>
    ''' <remarks>
    ''' If a record with an equivalent SKU to target_labSKU does not exist,
    ''' an error will be thrown.
    ''' </remarks>
    Public Function Update_LabInfo(ByVal target_labSKU As String,
                                   ByVal name As String,
                                   ByVal description As String,
                                   ByVal curriculumList As String,
                                   ByVal startPage As Integer,
                                   ByVal scrollOffset As Integer,
                                   ByVal ordinal As Integer,
                                   ByVal modifiedUTC As DateTime,
                                   ByRef outerTrans As System.Data.Common.DbTransaction) As Integer

        Dim rowsEffected As Integer = 0, reader As DbDataReader = Nothing
        Dim cmd As System.Data.Common.DbCommand = Nothing
        Dim lab As Labs = Nothing

        Try
            DataOperations.OpenConnection(Me._linq.Connection)
            If Not outerTrans Is Nothing Then
                Me._linq.Transaction = outerTrans
            Else
                Me._linq.Transaction = Me._linq.Connection.BeginTransaction
            End If
            ' The SKU is checked only after the transaction starts, so this throw goes through
            ' the same rollback path.
            If target_labSKU Is Nothing OrElse Not DataManagement.RegexLabSKU.Match(target_labSKU).Success Then
                Throw New FormatException("'" & target_labSKU & "' is not a valid SKU for a lab.")
            End If

            'Check curriculum list for validity.
            Dim curr As New CurriculumUtil.Curriculums
            If Not CurriculumUtil.TryParse(curriculumList, curr) Then
                Throw New NavigatorDataException("'" & curriculumList & "' is not a valid curriculum list.", Nothing)
            End If

            Dim rtrFolders As List(Of String)
            Dim ncwFolders As List(Of String)
            ' The folder lists are filled only when this method owns the transaction.
            If outerTrans Is Nothing Then
                ' The query is deferred and runs when the loop below enumerates it.
                Dim labsSection = From ls As LabSections In Me._linq.LabSections
                                Where ls.Labs.SKU = target_labSKU
                                Select ls


                rtrFolders = New List(Of String)
                ncwFolders = New List(Of String)

                For Each labSection As LabSections In labsSection
                    rtrFolders.Add(labSection.Sections.SKU)
                    ncwFolders.Add(labSection.Sections.LabPacks.SKU)

                Next
            End If

            lab = (From l As Labs In Me._linq.Labs
                        Where l.SKU = target_labSKU
                        Select l).FirstOrDefault
            ' Only an existing lab with a positive ID is updated. Otherwise the throw below
            ' rolls back an owned transaction.
            If Not lab Is Nothing AndAlso lab.ID > 0 Then

                ' update lab
                If name.Trim() <> String.Empty Then
                    lab.Name = name
                Else
                    lab.Name = lab.Name
                End If
                ' A Nothing description is stored as an empty string.
                If description Is Nothing Then
                    lab.Description = ""
                Else
                    lab.Description = description
                End If
                ' A blank list, or one containing "none" in any case, keeps the stored
                ' curriculum values.
                If curriculumList.Trim() <> String.Empty AndAlso Not curriculumList.Trim().ToLower().Contains("none") Then
                    lab.ExclusiveCurriculum = curriculumList
                    lab.CompiledCurriculum = CInt(CurriculumUtil.Parse(curriculumList))
                Else
                    lab.ExclusiveCurriculum = lab.ExclusiveCurriculum
                    lab.CompiledCurriculum = lab.CompiledCurriculum
                End If
                lab.StartPage = startPage
                lab.ScrollOffset = scrollOffset
                lab.Ordinal = ordinal
                lab.ModifiedUTC = modifiedUTC

                '  Call Update on LabXml
                Dim sql As New StringBuilder()
                ' The lab is written with a direct UPDATE built from the values now held on
                ' the tracked entity, not through SubmitChanges.
                sql.Append("UPDATE Labs SET ")
                sql.Append(" Name = @Name ")
                sql.Append(", Description=@Description ")
                sql.Append(", CompiledCurriculum=@CompiledCurriculum ")
                sql.Append(", ExclusiveCurriculum=@ExclusiveCurriculum ")
                sql.Append(", StartPage=@StartPage ")
                sql.Append(", ScrollOffset=@ScrollOffset ")
                sql.Append(", Ordinal=@Ordinal ")
                sql.Append(", ModifiedUTC=@ModifiedUTC ")
                sql.Append(" WHERE ID = @Id")

                DataOperations.OpenConnection(Me._linq.Connection)
                cmd = Me._linq.Connection.CreateCommand
                ' Enlisting the command in the context's transaction keeps the update inside
                ' the commit or rollback of this method or its caller.
                cmd.Transaction = Me._linq.Transaction

                cmd.CommandText = sql.ToString
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Name", DbType.String, lab.Name, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Description", DbType.String, lab.Description, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@CompiledCurriculum", DbType.Int32, lab.CompiledCurriculum, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ExclusiveCurriculum", DbType.String, lab.ExclusiveCurriculum, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@StartPage", DbType.Int32, lab.StartPage, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ScrollOffset", DbType.Int32, lab.ScrollOffset, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Ordinal", DbType.Int32, lab.Ordinal, ParameterDirection.Input))
                ' The stored time is the client specified modification date.
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@ModifiedUTC", DbType.DateTime, lab.ModifiedUTC, ParameterDirection.Input))
                cmd.Parameters.Add(DataOperations.CreateParameter(cmd, "@Id", DbType.Int32, lab.ID, ParameterDirection.Input))

                Try
                    ' A failure here is rethrown, so rowsEffected is reset to 0 and an owned
                    ' transaction is rolled back.
                    rowsEffected = cmd.ExecuteNonQuery()
                    ' The row now holds the entity's values, so the context stops counting them as
                    ' pending changes that a later SubmitChanges would send again as a conflict.
                    Me._linq.Refresh(RefreshMode.OverwriteCurrentValues, lab)
                Catch ex As Exception
                    Dim sbx As New StringBuilder()
                    For Each mergeConflict As ObjectChangeConflict In Me._linq.ChangeConflicts
                        sbx.AppendLine(mergeConflict.IsDeleted)
                        sbx.AppendLine(mergeConflict.IsResolved)
                        mergeConflict.Resolve(RefreshMode.KeepChanges)
                    Next
                    Throw
                End Try

                DataOperations.CloseReader(reader)

                If outerTrans Is Nothing Then
                    'If we are using DataManagement operations on their own and not
                    'as part of a larger outerTrans (ie. a customization OutComeContext)
                    'then commit the trans. Else it is relying on the outer to do this.
                    Me._linq.Transaction.Commit()
                    ' Clearing the transaction stops the next call from reusing one that is
                    ' already committed.
                    Me._linq.Transaction = Nothing
                End If
            Else
                Throw New NavigatorDataException("Unable to update lab with SKU '" & target_labSKU & "'.  Lab could not be found.", Nothing)
            End If

        Catch ex As Exception
            Me._logger.Error(ex.ToString)
            rowsEffected = 0
            DataOperations.CloseReader(reader)
            If outerTrans Is Nothing Then
                'If we are using DataManagement operations on their own and not
                'as part of a larger outerTrans (ie. a customization OutComeContext)
                'then roll back the trans. Else it is relying on the outer to do this.
                If Me._linq.Transaction IsNot Nothing Then Me._linq.Transaction.Rollback()
                Me._linq.Transaction = Nothing
            End If
            Throw ex
        Finally
            If cmd IsNot Nothing Then cmd.Dispose()
            ' Reset runs only when this method owns the transaction, so a caller's context is
            ' left intact.
            If outerTrans Is Nothing Then
                'reset this table in case new data comes in
                Me.Reset()
            End If
        End Try

        Return rowsEffected
    End Function

End Class

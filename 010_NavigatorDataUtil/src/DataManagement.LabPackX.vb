' Moves lab packs between the database and LabPackX objects, and checks LabX and NavigatorFile
' contents. DbToLabPackX reads one pack by SKU through the shared _linq context, builds one LabX
' per lab-section link and sorts each lab's files by type. LabPackXToDb writes each LabX through
' LabXToDb and then writes the pack record, all inside one transaction. Both of these call Reset
' afterwards, unless the caller opts out or owns the transaction, so the next call starts on a new
' context over the same connection. ValidateLabX and ValidateNavigatorFile are shared and use no
' database state; ValidateLabX calls ValidateNavigatorFile once for each file not marked for
' deletion.
Imports System.Data.Common
Imports System.Data.Linq
Imports System.IO
Imports System.Text.RegularExpressions
Partial Public Class DataManagement

    Private _logger As log4net.ILog
    ''' <summary>
    ''' Data context shared by every instance method here. Reset replaces it with a new one over the
    ''' same connection, so code must read _linq again after a Reset rather than hold on to an older
    ''' reference.
    ''' </summary>
    Private _linq As NavigatorData_custom

    ''' <summary>
    ''' Resets the data connections.
    ''' </summary>
    Public Sub Reset()

        Dim connection As IDbConnection = Nothing

        Try
            ' The old context's connection is handed to DataOperations.CloseConnection and then
            ' reused for the new context, so the connection object survives a reset while the old
            ' context and whatever state it held are dropped.
            connection = _linq.Connection
            DataOperations.CloseConnection(connection)
            _linq = New NavigatorData_custom(connection)

        Catch ex As Exception
            ' Failures are only logged and the caller is not told. If the constructor threw, _linq
            ' still refers to the old context.
            _logger.Error("NavigatorData_Reset(): " & ex.ToString())
        End Try

    End Sub
    Private Sub Diagnostics(Optional ByRef logger As log4net.ILog = Nothing)

        Dim labbieDB As Labs = Nothing

        Try


            Dim a As Integer = 0
            ' Visual Basic's / divides as Double, so 1 / 0 gives Infinity, and converting that to
            ' Integer raises OverflowException, which the handler below writes to _logger.
            Dim b As Integer = 1 / a

        Catch commandEx As Exception
            _logger.Error(commandEx.ToString())
        End Try

    End Sub

    Public Shared Function LabPacksAreEqual(labPack1 As LabPackX, labPack2 As LabPackX) As Boolean

        ' Equality rests only on each LabPackX's GetHashCode, so whatever that method covers
        ' decides the result; a Nothing argument throws NullReferenceException.
        If (labPack1.GetHashCode() = labPack2.GetHashCode()) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Initializes and returns a LabPackX object constructed from the data in the current database.
    ''' </summary>
    ''' <param name="labPackSKU">The lab pack to get.</param>
    ''' <remarks>
    ''' Includes all sections set to the lab pack.
    ''' </remarks>
    Public Function DbToLabPackX(labPackSKU As String, Optional excludeTimestamps As Boolean = True, Optional doNotResetConnections As Boolean = False) As LabPackX
        Dim err As Boolean = True
        Dim labpackX As LabPackX = Nothing
        Dim fk_lp As LabPacks = Nothing
        Dim labX As LabX = Nothing

        Dim sectionQuery As IEnumerable(Of LabSections) = Nothing

        Try

            ' Only the first pack with a matching SKU is used. If none is found, the exception
            ' below is caught by this method's own handler, so the caller receives Nothing rather
            ' than an exception.
            fk_lp = (From lp In _linq.LabPacks Where lp.SKU = labPackSKU Select lp).FirstOrDefault()
            If fk_lp IsNot Nothing Then
                labpackX = New LabPackX(fk_lp.Name, fk_lp.SKU, fk_lp.Ordinal, fk_lp.ModifiedUTC, excludeTimestamps)
            Else
                Throw New NavigatorDataException("Unable to locate lab pack with SKU '" & labPackSKU & "'", Nothing)
            End If

            ' Each LabSections row linking a section of this pack to a lab becomes one LabX, so a
            ' lab listed in two sections of the pack appears twice, once per section.
            sectionQuery = From ls In _linq.LabSections Where ls.Sections.LabPacks.SKU = fk_lp.SKU Select ls

            For Each labsection In sectionQuery

                ' Pack, section and lab values are copied flat onto every LabX. The ModifiedUTC
                ' values are copied only when excludeTimestamps is False, a flag the LabX
                ' constructor also receives.
                labX = New LabX(_logger, excludeTimestamps)
                labX.LabPackName = fk_lp.Name
                labX.LabPackSKU = fk_lp.SKU
                labX.LabPackOrdinal = fk_lp.Ordinal
                If (excludeTimestamps = False) Then labX.LabPackModUTC = fk_lp.ModifiedUTC
                labX.SectionName = labsection.Sections.Name
                labX.SectionSKU = labsection.Sections.SKU
                labX.SectionOrdinal = labsection.Sections.Ordinal
                If (excludeTimestamps = False) Then labX.SectionModUTC = labsection.Sections.ModifiedUTC
                labX.LabName = labsection.Labs.Name
                labX.LabSKU = labsection.Labs.SKU
                labX.LabOrdinal = labsection.Labs.Ordinal
                labX.LabDescription = labsection.Labs.Description
                labX.ExclusiveCurriculum = labsection.Labs.ExclusiveCurriculum
                labX.StartPage = labsection.Labs.StartPage
                labX.ScrollOffset = labsection.Labs.ScrollOffset
                If (excludeTimestamps = False) Then labX.LabModUTC = labsection.Labs.ModifiedUTC
                Dim navFile As NavigatorFile = Nothing

                For Each lf In labsection.Labs.LabFiles
                    navFile = New NavigatorFile(lf.Files)

                    ' LabText, Topology, LoadingNWC and GradingNWC hold one file each, so if a lab
                    ' has two files of one of these types, the later one in LabFiles replaces the
                    ' earlier. The RTR and Other types collect into lists, and a file whose type
                    ' matches no case here is not kept.
                    Select Case navFile.FileTypeValue
                        Case NavigatorFile.FileType.LabText
                            labX.LabDocumentation = navFile
                        Case NavigatorFile.FileType.Topology
                            labX.TopologyFile = navFile
                        Case NavigatorFile.FileType.LoadingNWC
                            labX.LoadingNWC = navFile
                        Case NavigatorFile.FileType.GradingNWC
                            labX.GradingNWC = navFile
                        Case NavigatorFile.FileType.GradingRTR
                            labX.GradingRTRs.Add(navFile)
                        Case NavigatorFile.FileType.LoadingRTR
                            labX.LoadingRTRs.Add(navFile)
                        Case NavigatorFile.FileType.Other
                            labX.MiscFiles.Add(navFile)
                    End Select

                Next
                ' The LabX is added only after all its files are sorted. If a later row throws,
                ' the handler logs it and the caller still gets the pack holding the labs built so
                ' far.
                labpackX.Items.Add(labX)
            Next
        Catch ex As Exception
            _logger.Error(ex.ToString())
        Finally
            ' Reset runs after success and failure alike; doNotResetConnections lets the caller
            ' keep the current context instead.
            If doNotResetConnections = False Then
                Me.Reset()
            End If
        End Try

        Return labpackX
    End Function

    ''' <summary>
    ''' Updates the current database to reflect the LabPackX object provided to this method. 
    ''' </summary>
    ''' <param name="labpack">The LabPackX object to write to the database.</param>
    ''' <param name="dbType">The type of database to write data to.</param>
    ''' <param name="upsert">If true, updates db records where possible, otherwise, inserts records.</param>
    ''' <param name="outerTrans">If not nothing, indicates that the caller is responsible for commiting/rolling back the transaction.</param>
    ''' <returns>The results of writing each lab of the lab pack to the database.</returns>
    Public Function LabPackXToDb(labpack As LabPackX, dbType As DatabaseType, upsert As Boolean, ByRef outerTrans As DbTransaction) As List(Of LabXOperationResult)
        Dim labXOpResults As New List(Of LabXOperationResult)
        Dim labXOpResult As LabXOperationResult = Nothing
        Dim labPackOpResult As LabPackOperationResult

        Try

            ' The connection is opened before a transaction is begun on it. When outerTrans is
            ' supplied, the caller's transaction is set on the shared context so that LabXToDb and
            ' Update_LabPack join it.
            DataOperations.OpenConnection(_linq.Connection)

            If outerTrans Is Nothing Then
                _linq.Transaction = _linq.Connection.BeginTransaction()
            Else
                _linq.Transaction = outerTrans
            End If

            If labpack IsNot Nothing Then
                If labpack.Items.Count > 0 Then
                    For Each labXObj In labpack
                        ' Every LabX is written with the same transaction, so when this method
                        ' owns it, one failing lab rolls back the labs already written.
                        labXOpResult = Me.LabXToDb(labXObj, dbType, upsert, _linq.Transaction)
                        labXOpResults.Add(labXOpResult)
                    Next
                End If
            End If

            If labpack IsNot Nothing Then
                ' The pack record is written after its labs, with an empty description, even when
                ' the pack has no labs; its operation result is not returned. When labpack is
                ' Nothing nothing is written, and an owned transaction commits empty.
                labPackOpResult = Me.Update_LabPack(labpack.LabPackSKU, labpack.LabPackName, "", labpack.LabPackOrdinal, _linq.Transaction)
            End If

            ' Commit happens only when this method began the transaction; with outerTrans the
            ' caller decides whether to commit or roll back.
            If outerTrans Is Nothing Then
                _linq.Transaction.Commit()
            End If

        Catch ex As Exception
            _logger.Error(ex.ToString())
            ' Rollback likewise touches only a transaction this method began. The exception is
            ' rethrown in both cases, so the caller always learns of the failure.
            If outerTrans Is Nothing Then
                If _linq.Transaction IsNot Nothing Then _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If
            Throw ex
        Finally

            ' Reset is skipped under an outer transaction because it would pass the connection to
            ' CloseConnection while the caller's transaction is still in progress.
            If outerTrans Is Nothing Then
                Me.Reset()
            End If


        End Try

        ' Holds one result per LabX in pack order; it is empty when labpack is Nothing or has no
        ' items.
        Return labXOpResults
    End Function

    ''' <summary>
    ''' Builds a list of LabXValidationResultType entries for one LabX and adds VALID only when the
    ''' pack, section and lab checks all pass. Three cases return at once with a single entry: a
    ''' Nothing LabX, a trimmed LabXVersion that differs from CommonND.CurrentVersion as text, and a
    ''' lone lab. File findings go into FileResults and do not by themselves make the lab invalid.
    ''' </summary>
    Public Shared Function ValidateLabX(labXObj As LabX, logger As log4net.ILog) As LabXValidationResult
        Dim firstError = True

        Dim validationResults As LabXValidationResult = Nothing

        Dim containsTopology As Boolean = False
        Dim containsGradingNWC As Boolean = False
        Dim containsGradingRTR As Boolean = False

        Dim containsLoadingNWC As Boolean = False
        Dim containsLoadingRTR As Boolean = False

        Dim labPackValid As Boolean = True
        Dim sectionValid As Boolean = True
        Dim labValid As Boolean = True

        validationResults = New LabXValidationResult
        Dim fileValidationResult As NavigatorFileValidationResult = Nothing


        If labXObj Is Nothing Then ' Labx is null, cannot validate
            validationResults.ObjectResults.Add(LabXValidationResultType.NullLabX)
            Return validationResults
        ElseIf (labXObj.LabXVersion.Trim() <> CommonND.CurrentVersion.ToString()) Then
            validationResults.ObjectResults.Add(LabXValidationResultType.LabXVersionMismatch)
            Return validationResults
        ElseIf (labXObj.IsLoneLab = True) Then
            validationResults.ObjectResults.Add(LabXValidationResultType.LoneLab)
            Return validationResults
        Else

            If (labXObj.LabPackName.Trim() = String.Empty) Then
                validationResults.ObjectResults.Add(LabXValidationResultType.InvalidLabPackName)
            End If
            If (RegexLabPackSKU.Match(labXObj.LabPackSKU).Success = False) Then
                validationResults.ObjectResults.Add(LabXValidationResultType.InvalidLabPackSKU)
            End If
            ' labPackValid is True only if neither check above added an entry, since the list is
            ' empty until then.
            labPackValid = (validationResults.ObjectResults.Count = 0)
            ' Section checks run only when a section name or SKU is given; with both blank, the
            ' LabX is checked as pack-only or lab-only.
            If Not (labXObj.SectionSKU.Trim() = String.Empty) Or Not (labXObj.SectionName.Trim() = String.Empty) Then
                If (labXObj.SectionName.Trim() = String.Empty) Then
                    validationResults.ObjectResults.Add(LabXValidationResultType.InvalidSectionName)
                    sectionValid = False
                End If
                If (RegexSectionSKU.Match(labXObj.SectionSKU).Success = False) Then
                    validationResults.ObjectResults.Add(LabXValidationResultType.InvalidSectionSKU)
                    sectionValid = False
                End If
            End If
            sectionValid = labPackValid And sectionValid

            ' Lab and file checks run when LabName is non-empty or LabSKU is non-blank. LabName is
            ' not trimmed here, so a name of only spaces enters this block and then fails as
            ' InvalidLabName.
            If Not (labXObj.LabName = String.Empty) Or Not (labXObj.LabSKU.Trim() = String.Empty) Then
                Dim navFile As NavigatorFile = Nothing

                ' This clears labValid without adding an entry; the check a few lines below adds
                ' InvalidLabName for the same condition.
                If (labXObj.LabName Is Nothing OrElse labXObj.LabName.Trim() = String.Empty) Then labValid = False

                If (labXObj.LabSKU Is Nothing OrElse RegexLabSKU.Match(labXObj.LabSKU.Trim()).Success = False) Then
                    validationResults.ObjectResults.Add(LabXValidationResultType.InvalidLabSKU)
                    labValid = False
                End If
                If (labXObj.LabName Is Nothing OrElse labXObj.LabName.Trim().Length <= 0) Then
                    validationResults.ObjectResults.Add(LabXValidationResultType.InvalidLabName)
                    labValid = False
                End If
                ' Zero is accepted; only a negative Curriculums value is rejected.
                If ((labXObj.Curriculums < 0)) Then
                    validationResults.ObjectResults.Add(LabXValidationResultType.InvalidCompiledCurriculum)
                    labValid = False
                End If

                ' allFiles is a working copy used only for the duplicate-name check. Each file is
                ' removed before the search, so a file never matches itself, and a pair of
                ' matching files is found once, at the first of the two.
                Dim allFiles As New NavigatorFileCollection(labXObj.GetAllFiles().ToArray())

                For Each navFile In labXObj.GetAllFiles()
                    ' Files marked for deletion are skipped for validation and the presence flags,
                    ' but they stay in allFiles and can still be matched by a later file.
                    If navFile.MarkedOperation <> NavigatorFile.MarkedOperationType.Delete Then


                        fileValidationResult = ValidateNavigatorFile(navFile, logger)
                        validationResults.FileResults.Add(fileValidationResult)

                        ' Each flag turns True once any kept file of that type is seen and never
                        ' goes back to False.
                        If containsTopology = False Then containsTopology = (navFile.FileTypeValue = NavigatorFile.FileType.Topology)
                        If containsGradingNWC = False Then containsGradingNWC = (navFile.FileTypeValue = NavigatorFile.FileType.GradingNWC)
                        If containsLoadingNWC = False Then containsLoadingNWC = (navFile.FileTypeValue = NavigatorFile.FileType.LoadingNWC)
                        If containsGradingRTR = False Then containsGradingRTR = (navFile.FileTypeValue = NavigatorFile.FileType.GradingRTR)
                        If containsLoadingRTR = False Then containsLoadingRTR = (navFile.FileTypeValue = NavigatorFile.FileType.LoadingRTR)


                        ' This code will just test to see if there are duplicate file names
                        allFiles.Remove(navFile)
                        If allFiles.Contains(navFile, New NavigatorDataUtil.NavigatorFileComparer(NavigatorFileComparer.CompareKeyType.UseIndex)) = True Then
                            Dim duplicateFiles As IEnumerable(Of NavigatorFile) = (From file In labXObj.GetAllFiles() Where file.FileName = navFile.FileName Select file)
                            ' At least two files of that name are expected. Fewer throws
                            ' out of ValidateLabX, which has no handler of its own.
                            If duplicateFiles.Count < 2 Then
                                Throw New NavigatorDataException("LabX validation suggests there are files with duplicate names but secondary test was not consistent.", Nothing)
                            Else
                                ' candidateFiles counts same-named files not marked for deletion.
                                ' Example: with two files named x.nwc, one marked Delete, the
                                ' count stops at 1 and no entry is added; with both kept, it
                                ' reaches 2 and DuplicateFileNames is added.
                                Dim candidateFiles As Integer = 0

                                For Each secondaryFile In duplicateFiles
                                    If (secondaryFile.MarkedOperation <> NavigatorFile.MarkedOperationType.Delete) Then
                                        candidateFiles = candidateFiles + 1
                                    End If

                                    If candidateFiles > 1 Then
                                        validationResults.ObjectResults.Add(LabXValidationResultType.DuplicateFileNames)
                                        ' When labValid is already False, the loop does not exit,
                                        ' so each further kept file of that name adds another
                                        ' DuplicateFileNames entry.
                                        If labValid = True Then
                                            labValid = False
                                            Exit For
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If
                Next
                ' Grading NWC and RTR files must be both present or both absent, and the same
                ' holds for loading. Example: a lab with a GradingNWC but no GradingRTR gets
                ' Inconsistent_NWC_RTR, while a lab with neither passes this check.
                If ((containsGradingNWC = True) And (containsGradingRTR = False)) Or _
                    ((containsGradingRTR = True) And (containsGradingNWC = False)) Or _
                    ((containsLoadingNWC = True) And (containsLoadingRTR = False)) Or _
                    ((containsLoadingRTR = True) And (containsLoadingNWC = False)) Then
                    validationResults.ObjectResults.Add(LabXValidationResultType.Inconsistent_NWC_RTR)
                    labValid = False
                End If

                ' A topology file is required for any lab that reaches this block; a Topology file
                ' marked Delete does not count.
                If (containsTopology = False) Then
                    validationResults.ObjectResults.Add(LabXValidationResultType.MissingTopology)
                    labValid = False
                End If

            End If
            ' This runs even when the lab block was skipped, but it can only fire when a lab name
            ' or SKU is given, so a lab whose section name or SKU is blank is rejected.
            If (labXObj.SectionName.Trim() = String.Empty Or labXObj.SectionSKU.Trim() = String.Empty) And
               ((labXObj.LabName IsNot Nothing AndAlso labXObj.LabName.Trim() <> String.Empty) Or labXObj.LabSKU.Trim() <> String.Empty) Then 'that's a non-null lab with a null section
                validationResults.ObjectResults.Add(LabXValidationResultType.NullSection_NonNullLab)
                labValid = False
            End If

            ' VALID needs all three flags to be True; findings in FileResults alone never block
            ' it.
            If (labPackValid And sectionValid And labValid) = True Then
                validationResults.ObjectResults.Add(LabXValidationResultType.VALID)
            End If

            ' Every path that adds an entry also clears one of the three flags, so VALID is
            ' expected to appear alone. This loop throws NavigatorDataException if VALID ever
            ' shares the list with another entry.
            For Each validationItem In validationResults.ObjectResults
                If (validationItem = LabXValidationResultType.VALID) And (validationResults.ObjectResults.Count <> 1) Then
                    Throw New NavigatorDataException("There was a conflict validating LabX.", Nothing)
                End If
            Next

            Return validationResults
        End If


    End Function

    ''' <summary>
    ''' Checks one file and returns its findings, adding VALID only when none were found. Extensions
    ''' are compared trimmed and upper-cased, so Lab.pdf and LAB.PDF both pass as LabText.
    ''' </summary>
    Public Shared Function ValidateNavigatorFile(navFile As NavigatorFile, ByRef logger As log4net.ILog) As NavigatorFileValidationResult
        ' To be valid, a navfile must meet the following requirements:
        ' 1. Contain data
        ' 2. Contain a name
        ' 3. Contain a hash
        ' 4. Have a file type that matches the filename (except "other" which can be named anything).

        Dim result As NavigatorFileValidationResult = Nothing

        Try
            ' A Nothing file still gets a result object; the If passes the enum's default value as
            ' its type.
            result = New NavigatorFileValidationResult(If(navFile IsNot Nothing, navFile.FileTypeValue, Nothing))
            If navFile Is Nothing Then
                result.ValidationResults.Add(NavigatorFileValidationResultType.NullFile)
                Return result
            End If
            Select Case navFile.FileTypeValue
                Case NavigatorFile.FileType.LabText
                    If navFile.FileName Is Nothing OrElse navFile.FileName.Trim() = String.Empty Then
                        result.ValidationResults.Add(NavigatorFileValidationResultType.NullName)
                    Else
                        ' Only acceptable LabText formats
                        If Path.GetExtension(navFile.FileName).Trim().ToUpper() <> ".XPS" And
                           Path.GetExtension(navFile.FileName).Trim().ToUpper() <> ".PDF" Then

                            result.ValidationResults.Add(NavigatorFileValidationResultType.NameAndTypeMismatch)
                        End If
                    End If

                Case NavigatorFile.FileType.Topology
                    If navFile.FileName Is Nothing OrElse navFile.FileName.Trim() = String.Empty Then
                        result.ValidationResults.Add(NavigatorFileValidationResultType.NullName)
                    Else
                        If Path.GetExtension(navFile.FileName).Trim().ToUpper() <> ".TOP" Then
                            result.ValidationResults.Add(NavigatorFileValidationResultType.NameAndTypeMismatch)
                        End If
                    End If
                    ' Topology files must also have a positive Size unless the name contains
                    ' labprimer in any letter case. A zero-size LabPrimer.top passes, while a
                    ' zero-size lab1.top or a nameless zero-size file gets TopologySize.
                    If navFile.Size <= 0 Then
                        If navFile.FileName Is Nothing OrElse navFile.FileName.ToLower().Contains("labprimer") = False Then
                            result.ValidationResults.Add(NavigatorFileValidationResultType.TopologySize)
                        End If
                    End If

                Case NavigatorFile.FileType.GradingNWC
                    If navFile.FileName Is Nothing OrElse navFile.FileName.Trim() = String.Empty Then
                        result.ValidationResults.Add(NavigatorFileValidationResultType.NullName)
                    Else
                        If Path.GetExtension(navFile.FileName).Trim().ToUpper() <> ".NWC" Then
                            result.ValidationResults.Add(NavigatorFileValidationResultType.NameAndTypeMismatch)
                        End If
                    End If

                Case NavigatorFile.FileType.LoadingNWC
                    If navFile.FileName Is Nothing OrElse navFile.FileName.Trim() = String.Empty Then
                        result.ValidationResults.Add(NavigatorFileValidationResultType.NullName)
                    Else
                        If Path.GetExtension(navFile.FileName).Trim().ToUpper() <> ".NWC" Then
                            result.ValidationResults.Add(NavigatorFileValidationResultType.NameAndTypeMismatch)
                        End If
                    End If

                Case NavigatorFile.FileType.GradingRTR
                    If navFile.FileName Is Nothing OrElse navFile.FileName.Trim() = String.Empty Then
                        result.ValidationResults.Add(NavigatorFileValidationResultType.NullName)
                    Else
                        If Path.GetExtension(navFile.FileName).Trim().ToUpper() <> ".RTR" Then
                            result.ValidationResults.Add(NavigatorFileValidationResultType.NameAndTypeMismatch)
                        End If
                    End If

                Case NavigatorFile.FileType.LoadingRTR
                    If navFile.FileName Is Nothing OrElse navFile.FileName.Trim() = String.Empty Then
                        result.ValidationResults.Add(NavigatorFileValidationResultType.NullName)
                    Else
                        If Path.GetExtension(navFile.FileName).Trim().ToUpper() <> ".RTR" Then
                            result.ValidationResults.Add(NavigatorFileValidationResultType.NameAndTypeMismatch)
                        End If
                    End If

                ' Other files may have any extension; only a non-blank name is required.
                Case NavigatorFile.FileType.Other
                    If navFile.FileName Is Nothing OrElse navFile.FileName.Trim() = String.Empty Then
                        result.ValidationResults.Add(NavigatorFileValidationResultType.NullName)
                    End If

                ' An unrecognised type adds NoTypeAssigned, and the Data and Hash checks below
                ' still run.
                Case Else
                    result.ValidationResults.Add(NavigatorFileValidationResultType.NoTypeAssigned)
            End Select
            ' Data and Hash are required for every non-Nothing file, whatever its type; only
            ' Nothing is tested, not the contents.
            If navFile.Data Is Nothing Then
                result.ValidationResults.Add(NavigatorFileValidationResultType.NullData)
            End If
            If navFile.Hash Is Nothing Then
                result.ValidationResults.Add(NavigatorFileValidationResultType.NullHash)
            End If

            If result.ValidationResults.Count = 0 Then
                result.ValidationResults.Add(NavigatorFileValidationResultType.VALID)
            End If
        Catch commandEx As Exception
            logger.Error(commandEx.ToString())
        End Try

        Return result


    End Function

End Class

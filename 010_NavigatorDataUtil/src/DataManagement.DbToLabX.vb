' Builds and stores lab packages through the shared LINQ data context `_linq`, whose Connection
' and Transaction both routines set and clear. DbToLabX reads one lab, plus the section and pack
' it sits under and the lab's stored files, into a LabX object. Import_LabPack goes the other way:
' it reads a lab package INI file and inserts the pack, then each section, then each lab with its
' files. Every step runs inside one transaction that is committed at the end or rolled back on
' failure. Both routines call Reset afterwards so the context starts fresh.
Imports System.Text.RegularExpressions
Imports System.Data.Common
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.IO
Imports log4net
Imports System.Windows.Forms
Imports LabPackConversion

Partial Public Class DataManagement

#Region "DbToLabX"
    ''' <summary>
    ''' Failures never reach the caller as exceptions: bad SKUs, a missing lab and database errors
    ''' are all caught, logged and reported by returning Nothing. When outerTrans is supplied, the
    ''' caller owns it, and this method neither commits, rolls back nor resets.
    ''' </summary>
    Public Function DbToLabX(ByVal parentSectionSKU As String, ByVal target_LabSKU As String, ByVal excludeTimestamps As Boolean, ByRef outerTrans As DbTransaction) As LabX
        Dim cmd As DbCommand
        Dim firstFile As Object = Nothing
        Dim lx As LabX = Nothing
        cmd = Nothing
        Dim rdr As DbDataReader = Nothing
        Try
            Dim foundLab As Labs
            Try
                OpenConnection(_linq.Connection)
                If outerTrans Is Nothing Then
                    _linq.Transaction = _linq.Connection.BeginTransaction()
                Else
                    _linq.Transaction = outerTrans
                End If

                OpenConnection(_linq.Connection)

                lx = New LabX(_logger, excludeTimestamps)

                ' A Nothing lab SKU skips the format check and goes on to the query unvalidated.
                If target_LabSKU IsNot Nothing AndAlso Not RegexLabSKU.Match(target_LabSKU).Success Then
                    Throw New FormatException("'" & target_LabSKU & "' is not a valid SKU for a lab.")
                End If

                ' Joining through LabSections finds the lab only when it is linked to the section
                ' with parentSectionSKU. If several rows match, FirstOrDefault takes the first,
                ' and no match yields Nothing.
                foundLab = (From lab In _linq.Labs _
                    Join labSection In _linq.LabSections _
                    On lab.ID Equals labSection.LabID _
                    Join section In _linq.Sections _
                    On labSection.SectionID Equals section.ID _
                    Where lab.SKU = target_LabSKU And section.SKU = parentSectionSKU _
                    Select lab).FirstOrDefault()

                If foundLab IsNot Nothing Then
                    Dim fileCol As NavigatorFileCollection = New NavigatorFileCollection()

                    'LabFiles
                    cmd = _linq.Connection.CreateCommand()
                    ' The raw command is enlisted in the context's transaction so the file read
                    ' shares it with the LINQ queries.
                    cmd.Transaction = _linq.Transaction
                    ' The LEFT JOIN still yields a row for a LabFiles entry with no matching Files
                    ' row, so such an entry still becomes a NavigatorFile. There is no ORDER BY,
                    ' so file order is whatever the database returns.
                    cmd.CommandText = "SELECT * FROM LabFiles lf " & _
                                            "LEFT JOIN Files f ON lf.FileId = f.Id " & _
                                        "WHERE lf.LabId = @LabId"
                    cmd.Parameters.Add(CreateParameter(cmd, "@LabId", DbType.Int32, foundLab.ID, ParameterDirection.Input))

                    OpenConnection(cmd.Connection)

                    ' Each row read produces exactly one NavigatorFile, and the reader is closed
                    ' before the next LINQ query uses the connection.
                    rdr = cmd.ExecuteReader()
                    Dim rowFile As NavigatorFile = Nothing
                    Do While rdr.Read()
                        rowFile = New NavigatorFile()
                        rowFile.FileName = GetDbString(rdr, "FileName")
                        rowFile.Data = GetDbBytes(rdr, "File")
                        rowFile.FileTypeValue = GetDbInt(rdr, "FileTypeValue")
                        rowFile.Hash = GetDbBytes(rdr, "Hash")
                        fileCol.Add(rowFile)
                    Loop
                    ' The pack and section values below are read through the section matched
                    ' by parentSectionSKU.
                    CloseReader(rdr)

                    ' This repeats the section join but restricts it to foundLab.ID, so the
                    ' section is the one that actually links this lab.
                    Dim foundSection As Sections = (From labSection In _linq.LabSections _
                        Join section In _linq.Sections _
                        On labSection.SectionID Equals section.ID _
                        Where labSection.LabID = foundLab.ID And section.SKU = parentSectionSKU _
                        Select section).FirstOrDefault()

                    'LabPacks
                    lx.LabPackSKU = foundSection.LabPacks.SKU
                    lx.LabPackName = foundSection.LabPacks.Name
                    lx.LabPackOrdinal = foundSection.LabPacks.Ordinal
                    ' When excludeTimestamps is set, none of the ModUTC fields are assigned, so
                    ' they keep whatever LabX gave them at construction.
                    If Not excludeTimestamps Then lx.LabPackModUTC = foundSection.LabPacks.ModifiedUTC

                    'Sections
                    lx.SectionSKU = foundSection.SKU
                    lx.SectionName = foundSection.Name
                    lx.SectionOrdinal = foundSection.Ordinal
                    If Not excludeTimestamps Then lx.SectionModUTC = foundSection.ModifiedUTC
                    'Labs
                    lx.LabSKU = foundLab.SKU
                    lx.LabName = foundLab.Name
                    lx.LabDescription = foundLab.Description
                    lx.ExclusiveCurriculum = foundLab.ExclusiveCurriculum
                    lx.StartPage = foundLab.StartPage
                    lx.ScrollOffset = CInt(foundLab.ScrollOffset)
                    lx.LabOrdinal = foundLab.Ordinal
                    If Not excludeTimestamps Then lx.LabModUTC = foundLab.ModifiedUTC

                    ' The files are attached in one call after all pack, section and lab fields
                    ' are filled.
                    lx.AddFileRange(fileCol.ToArray())
                Else
                    ' This exception is caught by the handler below, so a missing lab also ends as
                    ' a logged error and a Nothing result.
                    Throw New NavigatorDataException("Unable to locate lab with SKU '" & target_LabSKU & "' under section with sku '" & parentSectionSKU & "'", Nothing)
                End If

                ' Only a transaction begun here is committed; an outer transaction is left for its
                ' owner to finish.
                If outerTrans Is Nothing Then _linq.Transaction.Commit()
                lx.ExportCode = ExitCode.Normal

            Catch ex As Exception
                ' Clearing lx makes Nothing the failure signal; the error text goes only to the
                ' log.
                lx = Nothing

                CloseReader(rdr)

                ' Only the method's own transaction is rolled back, and the caller's outer
                ' transaction stays open for it to decide.
                If outerTrans Is Nothing AndAlso _linq.Transaction IsNot Nothing Then
                    _linq.Transaction.Rollback()
                    _linq.Transaction = Nothing
                End If

                _logger.Error(ex.ToString())
            End Try
        Finally
            ' Reset runs only when this method owned the transaction, so a caller using outerTrans
            ' keeps its context across several calls.
            If outerTrans Is Nothing Then Reset()
        End Try
        Return lx
    End Function

#End Region

#Region "Import LabPack"
    ''' <summary>
    ''' Pack, sections, labs and files are written in a single transaction, so a failure anywhere
    ''' leaves none of them stored. The exception is then rethrown to the caller after logging.
    ''' </summary>
    Public Sub Import_LabPack(ByVal iniFilePath As String)
        Dim lpack As LabPackConversion.INILabPackage = Nothing
        Dim util As CurriculumUtil = New CurriculumUtil()
        Dim result As LabOperationResult = Nothing
        Dim iLabPackId As Integer = -1
        Dim iSectionId As Integer = -1
        Dim iLabId As Integer = -1
        Dim currentFile As NavigatorFile = Nothing
        Dim files As NavigatorFileCollection = Nothing
        Dim labCount As Integer = 0
        Dim fileCount As Integer = 0

        Try
            ' The file check runs before any connection or transaction is opened, so a missing INI
            ' file touches no database state.
            If Not File.Exists(iniFilePath) Then _
                    Throw New FileNotFoundException("Could not find file '" & iniFilePath & "'")

            OpenConnection(_linq.Connection)
            ' A new transaction is always begun here; unlike DbToLabX, this routine takes no outer
            ' transaction.
            _linq.Transaction = _linq.Connection.BeginTransaction()
            lpack = New LabPackConversion.INILabPackage(iniFilePath)
            ' The sections and labs iterated below come from this read; the pack, section and lab
            ' SKUs are padded to 7 characters with PadToLength before insertion.
            lpack.ReadLabsFromIniFile()

            '-----------------------------------------------------------------------
            ' Insert the 'LabPack' table row
            '-----------------------------------------------------------------------
            iLabPackId = Insert_LabPack(PadToLength(lpack.SKU, 7), lpack.labPackTitle, "", 0, _linq.Transaction).LabPackId

            '-----------------------------------------------------------------------
            ' Iterate through the labpack's sections
            '-----------------------------------------------------------------------
            For Each ini_sect As LabPackConversion.INISection In lpack.sections

                '-----------------------------------------------------------------------
                ' Insert the 'Section' table row
                '-----------------------------------------------------------------------
                iSectionId = Insert_Section(lpack.SKU, PadToLength(ini_sect.SKU, 7), ini_sect.name, 0, _linq.Transaction).SectionId

                '-----------------------------------------------------------------------
                ' Iterate through the labs under the current section
                '-----------------------------------------------------------------------
                Dim sb As New Text.StringBuilder()
                For Each ini_lab As LabPackConversion.INILabEntry In ini_sect.labs
                    labCount += 1
                    '-----------------------------------------------------------------------
                    ' Add the labfile
                    '-----------------------------------------------------------------------
                    'If labfile exists, then add it to the collection.
                    '-----------------------------------------------------------------------
                    Dim currics As CurriculumUtil.Curriculums = CurriculumUtil.Curriculums.None
                    ' Empty curriculum text is stored as "None"; otherwise the raw tag text is
                    ' stored. The text is still run through CurriculumUtil.Parse, whose exception
                    ' would roll back the whole import.
                    Dim scurric As String = "None"
                    If ini_lab.curriculumTags.value <> String.Empty Then
                        currics = CurriculumUtil.Parse(ini_lab.curriculumTags.value)
                        scurric = ini_lab.curriculumTags.value
                    End If

                    'NOTE: a topology file is required for every lab
                    files = New NavigatorFileCollection
                    ' The lab text file is optional and is added only if its path exists, while
                    ' the topology file below is added without any existence check.
                    If File.Exists(ini_lab.labFile.value) Then
                        Dim labfile As NavigatorFile = New NavigatorFile(ini_lab.labFile.value, NavigatorFile.FileType.LabText)
                        files.Add(labfile)
                    End If
                    Dim topfile As NavigatorFile = New NavigatorFile(ini_lab.topFile.value, NavigatorFile.FileType.Topology)
                    files.Add(topfile)

                    If File.Exists(ini_lab.gradingNwcFile.value) Then
                        Dim gradingnwcfile As NavigatorFile = New NavigatorFile(ini_lab.gradingNwcFile.value, NavigatorFile.FileType.GradingNWC)
                        files.Add(gradingnwcfile)
                        ' Import the RTR files and add them under the lab
                        files.AddRange(GetRTRFiles(ini_lab.gradingNwcFile.value, NavigatorFile.FileType.GradingRTR, Nothing).ToArray(), Nothing)
                    End If

                    If File.Exists(ini_lab.loadingNwcFile.value) Then
                        Dim loadingnwcfile As NavigatorFile = New NavigatorFile(ini_lab.loadingNwcFile.value, NavigatorFile.FileType.LoadingNWC)
                        files.Add(loadingnwcfile)
                        ' Import the RTR files and add them under the lab
                        files.AddRange(GetRTRFiles(ini_lab.loadingNwcFile.value, NavigatorFile.FileType.LoadingRTR, Nothing).ToArray(), Nothing)
                    End If

                    fileCount += files.Count

                    Dim operationResults As New List(Of FileOperationResult)

                    ' Each lab is inserted under its section SKU with three zero arguments, the
                    ' current UTC time and the gathered files, all in the shared transaction.
                    result = Insert_Lab(ini_sect.SKU, PadToLength(ini_lab.SKU.value, 7), ini_lab.title.value, ini_lab.description.value, _
                                    scurric, 0, 0, 0, DateTime.UtcNow, files, _linq.Transaction)

                    For Each fileResult In result.FileResults
                    Next

                Next

            Next

            ' One commit covers every section and lab. Clearing the transaction afterwards keeps
            ' the handler below from rolling back work that is already committed.
            _linq.Transaction.Commit()
            _linq.Transaction = Nothing

        Catch ex As Exception
            _logger.Error(ex.ToString())
            ' The guard is needed because a failure such as a missing INI file happens before any
            ' transaction exists.
            If _linq.Transaction IsNot Nothing Then
                _linq.Transaction.Rollback()
                _linq.Transaction = Nothing
            End If

            Throw ex
        Finally

            ' The connection is closed on both success and failure.
            CloseConnection(_linq.Connection)
            ' A new context, so a following read sees the rows and files written here.
            Me.Reset()

        End Try

    End Sub

#End Region

End Class

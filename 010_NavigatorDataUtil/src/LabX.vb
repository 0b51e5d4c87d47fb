#Region "Referenced Namespaces"
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Text.RegularExpressions
#End Region

<Serializable()>
Public Class LabX
    Implements IEquatable(Of LabX)
    Implements IEqualityComparer(Of LabX)

#Region "Fields"

    Private _labXVersion As Version = Nothing
    Private _labXCreateDateUTC As Date = Nothing
    Private _labPackName As String = ""
    Private _labPackDescription As String = ""
    Private _labPackSKU As String = ""
    Private _labPackOrdinal As Integer = 0
    Private _labPackModUTC As Nullable(Of DateTime) = Nothing
    Private _sectionName As String = ""
    Private _sectionSKU As String = ""
    Private _sectionOrdinal As Integer = 0
    Private _sectionModUTC As Nullable(Of DateTime) = Nothing
    Private _labSKU As String = ""
    Private _labName As String = ""
    Private _labDescription As String = ""
    Private _compiledCurriculum As CurriculumUtil.Curriculums = CurriculumUtil.Curriculums.None
    Private _exclusiveCurriculum As String = "None"
    Private _startPage As Integer = 0
    Private _scrollOffset As Integer = 0
    Private _labOrdinal As Integer = 0
    Private _labModUTC As Nullable(Of DateTime) = Nothing
    Private _labPackEdited As Boolean = False
    Private _sectionEdited As Boolean = False
    Private _labEdited As Boolean = False
    Private _labDocumentation As NavigatorFile = Nothing
    Private _topologyFile As NavigatorFile = Nothing
    Private _loadingNWC As NavigatorFile = Nothing
    Private _loadingRTRs As List(Of NavigatorFile) = Nothing
    Private _gradingNWC As NavigatorFile = Nothing
    Private _gradingRTRs As List(Of NavigatorFile) = Nothing
    Private _miscFiles As List(Of NavigatorFile) = Nothing
    Private _lmfPath As String = Nothing
    Private _managedUTC As String = Nothing
    Private _exportCode As ExitCode = ExitCode.None
    Private _isLoneLab As Boolean = False

    Private _isDemo As Boolean = False
    ''' <summary>
    ''' Defaults to True, matching the parameterless constructor, which clears every timestamp.
    ''' </summary>
    Private _excludeTimestamps As Boolean = True

    ''' <summary>
    ''' BinaryFormatter skips this field, so a LabX restored from binary has no logger.
    ''' XmlSerializer does not write it either, since it has no public property.
    ''' </summary>
    <NonSerialized()>
    Private _logger As log4net.ILog = Nothing

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Creates a new LabX object.
    ''' </summary>
    Public Sub New()
        ' No logger is set here, so members that log through _logger need the logger
        ' constructor. XmlSerializer builds a LabX through this constructor when loading.
        _labXVersion = CommonND.CurrentVersion
        _labXCreateDateUTC = DateTime.UtcNow
        _compiledCurriculum = CurriculumUtil.Curriculums.None

        Me._loadingRTRs = New List(Of NavigatorFile)()
        Me._gradingRTRs = New List(Of NavigatorFile)()
        Me._miscFiles = New List(Of NavigatorFile)()

        ' This resets the creation time set just above. A LabX made this way always starts
        ' with Date.MinValue as its created time and with an empty LMF path and managed time.
        Me.ClearTimestamps()
    End Sub

    ''' <summary>
    ''' Creates a new LabX object, alternate for specifying available loggers.
    ''' </summary>
    ''' <param name="logger"></param>
    ''' <param name="excludeTimestamps"></param>
    Public Sub New(ByRef logger As log4net.ILog, excludeTimestamps As Boolean)
        Me._labXVersion = CommonND.CurrentVersion
        Me._excludeTimestamps = excludeTimestamps
        ' With timestamps included the creation time is now. Otherwise every timestamp, the
        ' LMF path and the managed time are cleared.
        If Not Me._excludeTimestamps Then
            Me._labXCreateDateUTC = DateTime.UtcNow
        Else
            Me.ClearTimestamps()
        End If
        Me._compiledCurriculum = CurriculumUtil.Curriculums.None

        Me._loadingRTRs = New List(Of NavigatorFile)()
        Me._gradingRTRs = New List(Of NavigatorFile)()
        Me._miscFiles = New List(Of NavigatorFile)()
        ' A logger is required here, unlike the parameterless constructor.
        If Not logger Is Nothing Then
            Me._logger = logger
        Else
            Throw New NavigatorDataException("ILog must be initialized and configured for proper " &
                                             "logging.", Nothing)
        End If
    End Sub

#End Region

#Region "Methods"

    Public Sub AddFileRange(ByVal navFiles() As NavigatorFile)
        If Me._isLoneLab = False Then
            ' AddFile's result is ignored, so any file AddFile rejects as a duplicate is
            ' dropped without notice.
            For Each f As NavigatorFile In navFiles
                Me.AddFile(f)
            Next
        Else
            Throw New NavigatorDataException("Object is read-only.  Modifications are not allowed " &
                                             "when a LabX is a 'lone lab'.", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Two labs are equal when the 32-bit hashes of their ToStringForHash text match, so two
    ''' labs whose texts hash alike compare equal. Timestamps, the LMF path and the managed time
    ''' are part of that text. Two labs with the same content therefore differ unless both have
    ''' been through ClearTimestamps.
    ''' </summary>
    Public Overloads Function Equals(ByVal other As LabX) As Boolean Implements System.IEquatable(Of LabX).Equals
        Dim result As Boolean = True
        result = (Me.GetHashCode = other.GetHashCode)
        Return result
    End Function

    ''' <summary>
    ''' Same rule as the instance Equals: x and y are equal when their content hashes match.
    ''' </summary>
    Public Overloads Function Equals(ByVal x As LabX, ByVal y As LabX) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of LabX).Equals
        Dim result As Boolean = True
        result = (x.GetHashCode = y.GetHashCode)
        Return result
    End Function

    ''' <summary>
    ''' Private, so it can be reached only through IEqualityComparer(Of LabX) or from inside the
    ''' class.
    ''' </summary>
    Private Overloads Function GetHashCode(obj As LabX) As Integer Implements IEqualityComparer(Of LabX).GetHashCode
        Return Hash32Utility.GetHashCode32(obj.ToStringForHash())
    End Function

    ''' <summary>
    ''' Overrides Object.GetHashCode with the content hash. A LabX used as a dictionary key or
    ''' set member lands in a different bucket after any field or file changes.
    ''' </summary>
    Public Overloads Overrides Function GetHashCode() As Integer
        Return GetHashCode(Me)
    End Function

    ''' <summary>
    ''' Adds files to the correct file properties based on the file type.
    ''' </summary>
    ''' <param name="dbFiles">Array of file records to add.</param>
    <Obsolete("Instead assign files directly to their property or collection based on file type. " &
        "This function will throw an exception if the file already exists for the LabX.")>
    Public Sub AddFileRange(ByVal dbFiles() As Files)
        Dim navFile As NavigatorFile = Nothing
        If Me._isLoneLab = False Then
            For Each dbFile As Files In dbFiles
                navFile = New NavigatorFile()
                navFile.Data = dbFile.File.ToArray
                navFile.FileName = dbFile.FileName
                navFile.FileTypeValue = dbFile.FileTypeValue
                navFile.Hash = dbFile.Hash.ToArray
                ' Files added before the first rejected one stay in place when the
                ' DuplicateKeyException is thrown.
                If Not Me.AddFile(navFile) Then
                    Throw New Data.Linq.DuplicateKeyException((navFile.FileTypeValue.ToString &
                                                              " already exists for the LabX object."), Nothing)
                End If
            Next
        Else
            Throw New NavigatorDataException("Object is read-only.  Modifications are not allowed " &
                                             "when a LabX is a 'lone lab'.", Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Adds a file to the correct file property based on the file type.
    ''' </summary>
    ''' <param name="navFile">File to add.</param>
    ''' <returns>True if file was added.  False if it failed.</returns>
    <Obsolete("Instead assign files directly to their property or collection based on file type.  " &
        "Always use return value with this function.")>
    Public Function AddFile(ByVal navFile As NavigatorFile) As Boolean
        Dim result As Boolean = True
        Try
            If Me._isLoneLab = False Then
                ' A single-file slot keeps the first file of its type; a second one returns
                ' False and leaves the first in place. The list types reject a file whose hash
                ' code matches one already held.
                Select Case navFile.FileTypeValue
                    Case NavigatorFile.FileType.LabText
                        If Me._labDocumentation Is Nothing Then
                            Me._labDocumentation = navFile
                        Else
                            result = False
                        End If
                    Case NavigatorFile.FileType.Topology
                        If Me._topologyFile Is Nothing Then
                            Me._topologyFile = navFile
                        Else
                            result = False
                        End If
                    Case NavigatorFile.FileType.GradingNWC
                        If Me._gradingNWC Is Nothing Then
                            Me._gradingNWC = navFile
                        Else
                            result = False
                        End If
                    Case NavigatorFile.FileType.GradingRTR
                        If Not Me._gradingRTRs.Contains(navFile,
                                                    New NavigatorFileComparer(
                                                    NavigatorFileComparer.
                                                    CompareKeyType.UseHashCode)) Then
                            Me._gradingRTRs.Add(navFile)
                        Else
                            result = False
                        End If
                    Case NavigatorFile.FileType.LoadingNWC
                        If Me._loadingNWC Is Nothing Then
                            Me._loadingNWC = navFile
                        Else
                            result = False
                        End If
                    Case NavigatorFile.FileType.LoadingRTR
                        If Not Me._loadingRTRs.Contains(navFile,
                                                        New NavigatorFileComparer(
                                                        NavigatorFileComparer.CompareKeyType.
                                                        UseHashCode)) Then
                            Me._loadingRTRs.Add(navFile)
                        Else
                            result = False
                        End If
                    Case NavigatorFile.FileType.Other
                        If Not Me._miscFiles.Contains(navFile,
                                                      New NavigatorFileComparer(
                                                      NavigatorFileComparer.CompareKeyType.
                                                      UseHashCode)) Then
                            Me._miscFiles.Add(navFile)
                        Else
                            result = False
                        End If
                End Select
            Else
                Throw New NavigatorDataException("Object is read-only.  Modifications are not allowed " &
                                                 "when a LabX is a 'lone lab'.", Nothing)
            End If
        Catch ex As Exception
            result = False
            If Me._logger IsNot Nothing Then
                Me._logger.Error("LabX.AddFile(): " & ex.ToString)
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Removes a file from the correct file property based on the file type.
    ''' </summary>
    ''' <param name="navFile">File to remove.</param>
    ''' <returns>True if file was removed.  False if it failed.</returns>
    Public Function RemoveFile(ByVal navFile As NavigatorFile) As Boolean
        Dim result As Boolean = False
        If Me._isLoneLab = False Then
            ' Single-file slots are cleared by type alone. Whatever file is passed, the slot
            ' is emptied, and the result is True only if the slot held a file.
            Select Case navFile.FileTypeValue
                Case NavigatorFile.FileType.LabText
                    If Not Me._labDocumentation Is Nothing Then
                        result = True
                    End If
                    Me._labDocumentation = Nothing
                Case NavigatorFile.FileType.Topology
                    If Not Me._topologyFile Is Nothing Then
                        result = True
                    End If
                    Me._topologyFile = Nothing
                Case NavigatorFile.FileType.GradingNWC
                    If Not Me._gradingNWC Is Nothing Then
                        result = True
                    End If
                    Me._gradingNWC = Nothing
                Case NavigatorFile.FileType.GradingRTR
                    ' List removal goes through List.Remove and NavigatorFile's own equality,
                    ' not the hash-code comparer AddFile uses to detect duplicates.
                    result = Me._gradingRTRs.Remove(navFile)
                Case NavigatorFile.FileType.LoadingNWC
                    If Not Me._loadingNWC Is Nothing Then
                        result = True
                    End If
                    Me._loadingNWC = Nothing
                Case NavigatorFile.FileType.LoadingRTR
                    result = Me._loadingRTRs.Remove(navFile)
                Case NavigatorFile.FileType.Other
                    result = Me._miscFiles.Remove(navFile)
            End Select
        Else
            Throw New NavigatorDataException("Object is read-only.  Modifications are not allowed " &
                                             "when a LabX is a 'lone lab'.", Nothing)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Deserialize the LabX from an XML file.
    ''' </summary>
    ''' <param name="labXPath">The path to the file.</param>
    ''' <returns>A LabX deserialized from the XML file.</returns>
    Public Shared Function FromFile(ByVal labXPath As String, ByRef logger As log4net.ILog) As LabX
        ' Returns Nothing when opening or deserializing fails, and the error goes to the given
        ' logger. XmlSerializer builds the result with the parameterless constructor, so the
        ' result carries no logger of its own.
        Dim result As LabX = Nothing
        Dim xmlSettings As New Xml.XmlReaderSettings()
        xmlSettings.CheckCharacters = True
        xmlSettings.CloseInput = True
        Dim xmlReader As Xml.XmlReader = Nothing
        Dim labXFile As IO.FileStream = Nothing
        Dim serializer As New Xml.Serialization.XmlSerializer(GetType(LabX))
        Try
            ' Opened with FileShare.Read, so while the load runs other readers may open the
            ' file but writers may not.
            labXFile = IO.File.Open(labXPath, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            xmlReader = Xml.XmlReader.Create(labXPath, xmlSettings)
            result = DirectCast(serializer.Deserialize(xmlReader), LabX)
        Catch ex As Exception
            logger.Error(ex.ToString)
        Finally
            If xmlReader IsNot Nothing Then
                xmlReader.Close()
            End If
            If labXFile IsNot Nothing Then
                labXFile.Close()
            End If
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Serializes the LabX to an XML file.
    ''' </summary>
    ''' <param name="outputDirectory">The directory to create the file in.</param>
    ''' <param name="fileName">The name to give the file.</param>
    ''' <returns>The file name of the output file.</returns>
    Public Function ToFile(ByVal outputDirectory As String, Optional ByVal fileName As String = "") As String
        ' A lone lab cannot be saved and throws instead. Otherwise the full path is returned
        ' even when writing fails, since serialization errors are logged and not rethrown, or
        ' Nothing when the directory does not exist.
        Dim outputFileInfo As IO.FileInfo = Nothing
        If Me._isLoneLab = False Then
            Dim xmlSettings As New Xml.XmlWriterSettings()
            xmlSettings.CloseOutput = True
            xmlSettings.Encoding = Text.Encoding.UTF8
            xmlSettings.Indent = True
            xmlSettings.IndentChars = " "
            xmlSettings.NewLineChars = Environment.NewLine
            ' Entitize writes line breaks in text as character references, so carriage returns
            ' read back unchanged instead of being normalized to line feeds.
            xmlSettings.NewLineHandling = Xml.NewLineHandling.Entitize
            Dim filePrefix As String = ""
            ' Example: fileName "Lab1" gives Lab1.labx, and "Lab1.LABX" is kept as given
            ' because the extension check ignores case. A blank fileName falls back to
            ' LabName, and .labx is always added, because the check looks at fileName, not at
            ' the chosen prefix.
            If fileName.Trim() <> String.Empty Then
                filePrefix = fileName
            Else
                filePrefix = Me.LabName
            End If
            If IO.Directory.Exists(outputDirectory) Then
                If IO.Path.GetExtension(fileName).ToLower() = ".labx" Then
                    outputFileInfo = New IO.FileInfo(IO.Path.Combine(outputDirectory, filePrefix))
                Else
                    outputFileInfo = New IO.FileInfo(IO.Path.Combine(outputDirectory, filePrefix & ".labx"))
                End If
            Else
                If Me._logger IsNot Nothing Then Me._logger.Error("LabX.ToFile(): Directory does not exist.")
            End If
            Dim labXFile As IO.FileStream = Nothing
            Dim xWriter As Xml.XmlWriter = Nothing
            Dim serializer As New Xml.Serialization.XmlSerializer(Me.GetType)
            Try
                xWriter = Xml.XmlWriter.Create(outputFileInfo.FullName, xmlSettings)
                serializer.Serialize(xWriter, Me)
            Catch ex As Exception
                If Me._logger IsNot Nothing Then Me._logger.Error(ex.ToString)
            Finally
                If xWriter IsNot Nothing AndAlso xWriter.WriteState <> Xml.WriteState.Closed Then
                    xWriter.Close()
                End If
            End Try
        Else
            Throw New NavigatorDataException("This LabX is a 'lone lab' and is not valid " &
                                             "for serialization to a file.", Nothing)
        End If
        Return If(outputFileInfo Is Nothing, Nothing, outputFileInfo.FullName)
    End Function

    Public Function ToStringForHash() As String
        Dim sb As New Text.StringBuilder
        ' Builds the text that equality and hashing rest on: version, created time, lone-lab
        ' flag, every pack, section and lab field, the LMF path, the managed time, then each
        ' file's hash, all joined by semicolons. Adding a field, dropping one, reordering them
        ' or changing their format changes the hash of every LabX. Dates use the current
        ' culture's ToString format, so the same LabX can give different text under another
        ' culture.
        sb.Append(String.Concat(Me._labXVersion, ";", Me._labXCreateDateUTC))
        sb.Append(";" & Me._isLoneLab)
        sb.Append(";" & If(Me._labPackSKU Is Nothing, "", Me._labPackSKU))
        sb.Append(";" & If(Me._labPackName Is Nothing, "", Me._labPackName))
        sb.Append(";" & If(Me._labPackDescription Is Nothing, "", Me._labPackDescription))
        sb.Append(";" & If(Me._labPackOrdinal = 0, 0, Me._labPackOrdinal))
        sb.Append(";" & If(Me._labPackModUTC IsNot Nothing, Me._labPackModUTC.Value.ToString, ""))
        sb.Append(";" & If(Me._sectionSKU Is Nothing, "", Me._sectionSKU))
        sb.Append(";" & If(Me._sectionName Is Nothing, "", Me._sectionName))
        sb.Append(";" & If(Me._sectionOrdinal = 0, 0, Me._sectionOrdinal))
        sb.Append(";" & If(Me._sectionModUTC IsNot Nothing, Me._sectionModUTC.Value.ToString, ""))
        sb.Append(";" & If(Me._labSKU Is Nothing, "", Me._labSKU))
        sb.Append(";" & If(Me._labName Is Nothing, "", Me._labName))
        sb.Append(";" & If(Me._labDescription Is Nothing, "", Me._labDescription))
        ' None is written as -1 cast to the enum rather than as None itself.
        sb.Append(";" & If(CType(Me._compiledCurriculum, CurriculumUtil.Curriculums) = CurriculumUtil.Curriculums.None, CType(-1, CurriculumUtil.Curriculums), CType(Me._compiledCurriculum, CurriculumUtil.Curriculums)))
        sb.Append(";" & Me._exclusiveCurriculum)
        sb.Append(";" & If(Me._startPage = 0, 0, Me._startPage))
        sb.Append(";" & If(Me._scrollOffset = 0, 0, Me._scrollOffset))
        sb.Append(";" & If(Me._labOrdinal = 0, 0, Me._labOrdinal))
        sb.Append(";" & If(Me._labModUTC IsNot Nothing, Me._labModUTC.Value.ToString, ""))
        sb.Append(";" & If(Me._lmfPath Is Nothing, "", Me._lmfPath))
        sb.Append(";" & If(Me._managedUTC Is Nothing, "", Me._managedUTC))
        ' Files come from GetAllFiles, already sorted by name and without blank names.
        For Each f As NavigatorFile In Me.GetAllFiles()
            sb.Append(";")
            sb.Append(f.GetHashCode)
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The string representation of the LabX.
    ''' </summary>
    ''' <returns>A string of the LabX.</returns>
    Public Overrides Function ToString() As String
        ' For display only; equality and hashing use ToStringForHash.
        Dim sb As New Text.StringBuilder
        sb.AppendLine(String.Concat(" *** LabX Version: ", Me._labXVersion, " LabX Created UTC: ", Me._labXCreateDateUTC, " *** "))
        sb.AppendLine(" Lone lab?: " & Me._isLoneLab)
        sb.AppendLine()
        sb.AppendLine(" LabPackSKU: " & If(Me._labPackSKU Is Nothing, "", Me._labPackSKU))
        sb.AppendLine(" LabPackName: " & If(Me._labPackName Is Nothing, "", Me._labPackName))
        sb.AppendLine(" LabPackDescription: " & If(Me._labPackDescription Is Nothing, "", Me._labPackDescription))
        sb.AppendLine(" LabPackOrdinal: " & If(Me._labPackOrdinal = 0, 0, Me._labPackOrdinal))
        sb.AppendLine(" LabPackModifiedUTC: " & If(Me._labPackModUTC IsNot Nothing, Me._labPackModUTC.Value.ToString, ""))
        sb.AppendLine("    SectionSKU: " & If(Me._sectionSKU Is Nothing, "", Me._sectionSKU))
        sb.AppendLine("    SectionName: " & If(Me._sectionName Is Nothing, "", Me._sectionName))
        sb.AppendLine("    SectionOrdinal: " & If(Me._sectionOrdinal = 0, 0, Me._sectionOrdinal))
        sb.AppendLine("    SectionModifiedUTC: " & If(Me._sectionModUTC IsNot Nothing, Me._sectionModUTC.Value.ToString, ""))
        sb.AppendLine("        LabSKU: " & If(Me._labSKU Is Nothing, "", Me._labSKU))
        sb.AppendLine("        LabName: " & If(Me._labName Is Nothing, "", Me._labName))
        sb.AppendLine("        LabDescription: " & If(Me._labDescription Is Nothing, "", Me._labDescription))
        sb.AppendLine("        Curriculums: " & If(CType(Me._compiledCurriculum, CurriculumUtil.Curriculums) = CurriculumUtil.Curriculums.None, CType(-1, CurriculumUtil.Curriculums), CType(Me._compiledCurriculum, CurriculumUtil.Curriculums)))
        sb.AppendLine("        ExclusiveCurriculums: " & Me._exclusiveCurriculum)
        sb.AppendLine("        StartPage: " & If(Me._startPage = 0, 0, Me._startPage))
        sb.AppendLine("        ScrollOffset: " & If(Me._scrollOffset = 0, 0, Me._scrollOffset))
        sb.AppendLine("        LabOrdinal: " & If(Me._labOrdinal = 0, 0, Me._labOrdinal))
        sb.AppendLine("        LabModifiedUTC: " & If(Me._labModUTC IsNot Nothing, Me._labModUTC.Value.ToString, ""))
        sb.AppendLine("        LMFPath: " & If(Me._lmfPath Is Nothing, "", Me._lmfPath))
        sb.AppendLine("        ManagedUTC: " & If(Me._managedUTC Is Nothing, "", Me._managedUTC))
        For Each f As NavigatorFile In Me.GetAllFiles()
            sb.AppendLine("            " & f.FileTypeValue.ToString & ":  " & f.FileName & " [" & f.Size & " bytes]  Marked Op: " & f.MarkedOperation.ToString)
        Next
        Return sb.ToString()
    End Function

    Private Function BytesToString(bytes As Byte()) As String
        Dim chars() As Char = Nothing
        Dim textSummary As New Text.StringBuilder
        ' Invalid UTF-8 sequences decode to the replacement character rather than failing.
        chars = Text.Encoding.UTF8.GetChars(bytes)
        For Each c As Char In chars
            textSummary.Append(c)
        Next
        Return textSummary.ToString()
    End Function

    ''' <summary>
    ''' Copies a LabX to a new LabX object.
    ''' </summary>
    ''' <param name="doValidate">If set, this will sanity check the LabX before copying it, and throw
    ''' an exception if the test fails.</param>
    ''' <returns>The newly copied LabX.</returns>
    Public Function Copy(Optional ByVal doValidate As Boolean = False,
                         Optional excludeTimestamps As Boolean = True) As LabX
        ' The new LabX comes from the parameterless constructor, so it has no logger and
        ' starts with cleared timestamps.
        Dim newLabX As New LabX()
        Dim previous As Boolean = Me._excludeTimestamps
        ' The excludeTimestamps argument replaces this instance's flag while copying, and the
        ' previous value is put back before returning.
        Me._excludeTimestamps = excludeTimestamps
        If Me._isLoneLab = False Then
            ' Validation runs before anything is copied. On failure the collected errors
            ' become the exception message.
            If doValidate = True Then
                Dim validationCheck As LabXValidationResult = DataManagement.ValidateLabX(Me,
                                                                                          Me._logger)
                If Not validationCheck.IsValid Then
                    Dim exceptionMessage As String = DataManagement.ConcatLabXErrors(validationCheck)
                    Copy = Nothing
                    Me._excludeTimestamps = previous
                    Throw New NavigatorDataException(exceptionMessage, Nothing)
                End If
            End If
            If Me._excludeTimestamps = False Then
                newLabX.LabXCreatedUTC = Me._labXCreateDateUTC
            Else
                newLabX.ClearTimestamps()
            End If
            ' Copy LabPack data
            newLabX.LabPackSKU = Me.LabPackSKU
            newLabX.LabPackName = Me.LabPackName
            newLabX.LabPackDescription = Me.LabPackDescription
            newLabX.LabPackOrdinal = Me.LabPackOrdinal
            ' A time is carried over only when it is set and timestamps are included. An empty
            ' time reads as Date.MinValue, which is what the comparison with Nothing tests.
            If Me.LabPackModUTC <> Nothing Then
                If Not Me._excludeTimestamps Then
                    newLabX.LabPackModUTC = Me.LabPackModUTC
                End If
            End If
            ' Copy section data
            newLabX.SectionSKU = Me.SectionSKU
            newLabX.SectionName = Me.SectionName
            newLabX.SectionOrdinal = Me.SectionOrdinal
            If Me.SectionModUTC <> Nothing Then
                If Not Me._excludeTimestamps Then
                    newLabX.SectionModUTC = Me.SectionModUTC
                End If
            End If
            ' Copy lab data
            newLabX.LabSKU = Me.LabSKU
            newLabX.LabName = Me.LabName
            newLabX.LabOrdinal = Me.LabOrdinal
            If Me.LabModUTC <> Nothing Then
                If Not Me._excludeTimestamps Then
                    newLabX.LabModUTC = Me.LabModUTC
                End If
            End If
            ' Setting ExclusiveCurriculum also rebuilds the copy's compiled curriculum through
            ' the parser.
            newLabX.ExclusiveCurriculum = Me.ExclusiveCurriculum
            newLabX.LabDescription = Me.LabDescription
            newLabX.StartPage = Me.StartPage
            newLabX.ScrollOffset = Me.ScrollOffset
            ' Copy documentation
            newLabX.LabDocumentation = Me.LabDocumentation
            newLabX.TopologyFile = Me.TopologyFile
            ' Copy loading file data
            newLabX.LoadingNWC = Me.LoadingNWC
            newLabX.LoadingRTRs.AddRange(Me.LoadingRTRs.ToArray)
            ' Copy grading file data
            newLabX.GradingNWC = Me.GradingNWC
            newLabX.GradingRTRs.AddRange(Me.GradingRTRs.ToArray)
            ' Copy misc files data
            newLabX.MiscFiles.AddRange(Me.MiscFiles.ToArray)
        Else
            Me._excludeTimestamps = previous
            Throw New NavigatorDataException("Object is read-only.  Modifications are not allowed " &
                                             "when a LabX is a 'lone lab'.", Nothing)
        End If
        Me._excludeTimestamps = previous
        Return newLabX
    End Function

    ''' <summary>
    ''' Clears date information, used for testing and for hashing.
    ''' </summary>
    Public Sub ClearTimestamps()
        ' These Date properties turn Nothing into Date.MinValue. The three ModUTC fields
        ' therefore end up holding Date.MinValue rather than being empty, and ToStringForHash
        ' writes that date, not an empty string. The LMF path and managed time are cleared
        ' here as well, since they are also part of the hash text.
        Me.LabXCreatedUTC = Nothing
        Me.LabPackModUTC = Nothing
        Me.SectionModUTC = Nothing
        Me.LabModUTC = Nothing
        Me._lmfPath = Nothing
        Me._managedUTC = Nothing
    End Sub

#End Region

#Region "Properties"

    Public Property ExcludeTimestamps() As Boolean
        Get
            Return Me._excludeTimestamps
        End Get
        Set(ByVal value As Boolean)
            Me._excludeTimestamps = value
        End Set
    End Property

    Public Property IsDemo() As Boolean
        Get
            Return Me._isDemo
        End Get
        Set(ByVal value As Boolean)
            Me._isDemo = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether or not the LabX is a 'lone lab';
    ''' the LabX doesn't have any LabPack, Section, or Lab data.
    ''' </summary>
    ''' <value>True if LabX is a 'lone lab', false if not.</value>
    ''' <returns>True if LabX is a 'lone lab', false if not.</returns>
    <Xml.Serialization.XmlIgnore()>
    Public Property IsLoneLab() As Boolean
        Get
            ' Not written to XML, so a LabX loaded by FromFile is never a lone lab.
            Return Me._isLoneLab
        End Get
        Set(ByVal value As Boolean)
            Me._isLoneLab = value
        End Set
    End Property

    ''' <summary>
    ''' The setter discards its value, so loading from XML never changes the version. A loaded
    ''' LabX reports the CommonND.CurrentVersion set by the constructor.
    ''' </summary>
    <Xml.Serialization.XmlElement()>
    Public Property LabXVersion() As String
        Get
            Return Me._labXVersion.ToString()
        End Get
        Set(ByVal value As String)
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the created date/time of this instance.
    ''' </summary>
    ''' <value>The date/time this instance was created, as UTC.</value>
    ''' <returns>The date/time this instance was created, as UTC.</returns>
    <Xml.Serialization.XmlAttribute()>
    Public Property LabXCreatedUTC() As Date
        Get
            Return Me._labXCreateDateUTC
        End Get
        Set(ByVal value As Date)
            Me._labXCreateDateUTC = value
        End Set
    End Property

    ' LabPack data.
    Public Function LabPack_IsNull() As Boolean
        Dim result As Boolean = False
        ' A SKU counts as missing when it is Nothing or the DataManagement pattern does not
        ' match it. Regex.Match succeeds on a match anywhere in the text unless the pattern is
        ' anchored. A blank or whitespace name also makes the pack count as missing.
        If Me._labPackSKU Is Nothing OrElse Not DataManagement.RegexLabPackSKU.Match(Me._labPackSKU).Success Then
            result = True
        End If
        If Me._labPackName Is Nothing OrElse Me._labPackName.Trim = String.Empty Then
            result = True
        End If
        Return result
    End Function
    ''' <summary>
    ''' Gets or sets the SKU of the LabPack.
    ''' </summary>
    ''' <value>The LabPack's SKU.</value>
    ''' <returns>The LabPack's SKU.</returns>
    ''' <remarks>May only set when LabX object is not a 'lone lab'.</remarks>
    Public Property LabPackSKU() As String
        Get
            Return Me._labPackSKU
        End Get
        Set(ByVal value As String)
            ' On a lone lab the new value is dropped without an error. The other LabPack
            ' setters and SectionSKU follow the same rule.
            If Me._isLoneLab = False Then
                Me._labPackSKU = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the name of the LabPack.
    ''' </summary>
    ''' <value>The LabPack's name.</value>
    ''' <returns>The LabPack's name.</returns>
    ''' <remarks>May only set when LabX object is not a 'lone lab'.</remarks>
    Public Property LabPackName() As String
        Get
            Return Me._labPackName
        End Get
        Set(ByVal value As String)
            If Me._isLoneLab = False Then
                Me._labPackName = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the description of the LabPack.
    ''' </summary>
    ''' <value>The LabPack's description.</value>
    ''' <returns>The LabPack's description.</returns>
    ''' <remarks>May only set when LabX object is not a 'lone lab'.</remarks>
    Public Property LabPackDescription() As String
        Get
            Return Me._labPackDescription
        End Get
        Set(ByVal value As String)
            If Me._isLoneLab = False Then
                Me._labPackDescription = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or set the ordinal (view/list order) of the LabPack.
    ''' </summary>
    ''' <value>The LabPack ordinal.</value>
    ''' <returns>The LabPack ordinal.</returns>
    ''' <remarks>May only set when LabX object is not a 'lone lab'.</remarks>
    Public Property LabPackOrdinal() As Integer
        Get
            Return Me._labPackOrdinal
        End Get
        Set(ByVal value As Integer)
            If Me._isLoneLab = False Then
                Me._labPackOrdinal = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the date/time the LabPack was last modified, as UTC.
    ''' </summary>
    ''' <value>The date/time the LabPack was last modified, as UTC.</value>
    ''' <returns>The date/time the LabPack was last modified, as UTC.</returns>
    <Xml.Serialization.XmlIgnore()>
    Public Property LabPackModUTC() As Date
        Get
            ' An empty field returns Nothing, which for Date is Date.MinValue, so callers
            ' cannot tell an unset time from Date.MinValue. Copy relies on this when it
            ' compares with Nothing. This property is not written to XML, so a loaded LabX
            ' keeps the Date.MinValue left by the constructor.
            If Not Me._labPackModUTC Is Nothing Then
                Return Me._labPackModUTC.Value
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Date)
            ' Unlike the LabPack SKU, name, description and ordinal setters, this one is not
            ' guarded by the lone-lab flag.
            Me._labPackModUTC = value
        End Set
    End Property
    ' Section data.
    Public Function Section_IsNull() As Boolean
        Dim result As Boolean = False
        ' Same rule as LabPack_IsNull, using the section pattern and name.
        If Me._sectionSKU Is Nothing OrElse Not DataManagement.RegexSectionSKU.Match(Me._sectionSKU).Success Then
            result = True
        End If
        If Me._sectionName Is Nothing OrElse Me._sectionName.Trim = String.Empty Then
            result = True
        End If
        Return result
    End Function
    ''' <summary>
    ''' Gets or sets the SKU of the section.
    ''' </summary>
    ''' <value>The SKU of the section.</value>
    ''' <returns>The SKU of the section.</returns>
    ''' <remarks>May only set when LabX object is not a 'lone lab'.</remarks>
    Public Property SectionSKU() As String
        Get
            Return Me._sectionSKU
        End Get
        Set(ByVal value As String)
            If Me._isLoneLab = False Then
                Me._sectionSKU = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the name of the section.
    ''' </summary>
    ''' <value>The name of the section.</value>
    ''' <returns>The name of the section.</returns>
    Public Property SectionName() As String
        Get
            Return Me._sectionName
        End Get
        Set(ByVal value As String)
            Me._sectionName = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the ordinal (view/list order) of the section.
    ''' </summary>
    ''' <value>The section ordinal.</value>
    ''' <returns>The section ordinal.</returns>
    Public Property SectionOrdinal() As Integer
        Get
            Return Me._sectionOrdinal
        End Get
        Set(ByVal value As Integer)
            Me._sectionOrdinal = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the date/time the section was last modified, as UTC.
    ''' </summary>
    ''' <value>The date/time the section was last modified.</value>
    ''' <returns>The date/time the section was last modified.</returns>
    <Xml.Serialization.XmlIgnore()>
    Public Property SectionModUTC() As Date
        Get
            If Not Me._sectionModUTC Is Nothing Then
                Return Me._sectionModUTC.Value
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Date)
            Me._sectionModUTC = value
        End Set
    End Property

    <Xml.Serialization.XmlElement()>
    Public Property LMFPath() As String
        Get
            Return Me._lmfPath
        End Get
        Set(value As String)
            Me._lmfPath = value
        End Set
    End Property

    <Xml.Serialization.XmlElement()>
    Public Property ManagedUTC() As String
        Get
            Return Me._managedUTC
        End Get
        Set(value As String)
            Me._managedUTC = value
        End Set
    End Property
    ' Lab data.
    Public Function Lab_IsNull() As Boolean
        Dim result As Boolean = False
        ' Same rule as LabPack_IsNull, using the lab pattern and name.
        If Me._labSKU Is Nothing OrElse Not DataManagement.RegexLabSKU.Match(Me._labSKU).Success Then
            result = True
        End If
        If Me._labName Is Nothing OrElse Me._labName.Trim = String.Empty Then
            result = True
        End If
        Return result
    End Function
    Private Sub CheckLoneLab()
        Dim labPackFail As Integer = 0
        Dim sectionFail As Integer = 0
        Dim labFail As Integer = 0
        If Me._labPackSKU Is Nothing OrElse Not DataManagement.RegexLabPackSKU.Match(Me._labPackSKU).Success Then
            labPackFail = 1
        End If
        If Me._sectionSKU Is Nothing OrElse Not DataManagement.RegexSectionSKU.Match(Me._sectionSKU).Success Then
            sectionFail = 1
        End If
        Dim combinedPackSect As Integer = labPackFail And sectionFail
        If Me._labSKU Is Nothing OrElse Not DataManagement.RegexLabSKU.Match(Me._labSKU).Success Then
            labFail = 0
        Else
            labFail = 1
        End If
        Dim ct As Integer = combinedPackSect And labFail
    End Sub
    ''' <summary>
    ''' Gets or sets the SKU of the Lab.
    ''' </summary>
    ''' <value>The Lab's SKU.</value>
    ''' <returns>The Lab's SKU.</returns>
    Public Property LabSKU() As String
        Get
            Return Me._labSKU
        End Get
        Set(ByVal value As String)
            Me._labSKU = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the name of the Lab.
    ''' </summary>
    ''' <value>The Lab's name.</value>
    ''' <returns>The Lab's name.</returns>
    Public Property LabName() As String
        Get
            Return Me._labName
        End Get
        Set(ByVal value As String)
            Me._labName = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Lab's description.
    ''' </summary>
    ''' <value>The Lab's description.</value>
    ''' <returns>The Lab's description.</returns>
    Public Property LabDescription() As String
        Get
            Return Me._labDescription
        End Get
        Set(ByVal value As String)
            Me._labDescription = value
        End Set
    End Property
    ''' <summary>
    ''' Gets the Lab's compiled curriculum value.
    ''' </summary>
    ''' <value>The lab's compiled curriculum value.</value>
    ''' <returns>The lab's compiled curriculum value.</returns>
    Public ReadOnly Property Curriculums() As CurriculumUtil.Curriculums
        Get
            Return Me._compiledCurriculum
        End Get
    End Property
    ''' <summary>
    ''' Gets or sets the exclusive curriculums for the Lab.
    ''' </summary>
    ''' <value>The Lab's curriculums/exclusive curriculums.</value>
    ''' <returns>The Lab's curriculums/exclusive curriculums.</returns>
    Public Property ExclusiveCurriculum() As String
        Get
            Return Me._exclusiveCurriculum
        End Get
        Set(ByVal value As String)
            Dim tmp As CurriculumUtil.Curriculums
            ' The two fields change only when the text parses, so they always stay in step. An
            ' unparseable value is ignored and the previous curriculum is kept. Curriculums
            ' has no setter, so XmlSerializer does not write it, and a loaded LabX rebuilds it
            ' through this setter.
            If CurriculumUtil.TryParse(value, tmp) Then
                Me._exclusiveCurriculum = value
                Me._compiledCurriculum = tmp
            End If
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the starting page for the Lab.
    ''' </summary>
    ''' <value>The Lab's starting page.</value>
    ''' <returns>The Lab's starting page.</returns>
    Public Property StartPage() As Integer
        Get
            Return Me._startPage
        End Get
        Set(ByVal value As Integer)
            Me._startPage = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the scroll offset (percentage) for the Lab.
    ''' </summary>
    ''' <value>The Lab's scroll offset.</value>
    ''' <returns>The Lab's scroll offset.</returns>
    Public Property ScrollOffset() As Integer
        Get
            Return Me._scrollOffset
        End Get
        Set(ByVal value As Integer)
            Me._scrollOffset = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Lab's ordinal (list/view order).
    ''' </summary>
    ''' <value>The Lab's ordinal.</value>
    ''' <returns>The Lab's ordinal.</returns>
    Public Property LabOrdinal() As Integer
        Get
            Return Me._labOrdinal
        End Get
        Set(ByVal value As Integer)
            Me._labOrdinal = value
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets the Lab's last modified date/time, as UTC.
    ''' </summary>
    ''' <value>The Lab's last modified date/time, as UTC.</value>
    ''' <returns>The Lab's last modified date/time, as UTC.</returns>
    <Xml.Serialization.XmlIgnore()>
    Public Property LabModUTC() As Date
        Get
            If Not Me._labModUTC Is Nothing Then
                Return Me._labModUTC.Value
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal value As Date)
            Me._labModUTC = value
        End Set
    End Property

    ' Documentation files.
    <Xml.Serialization.XmlElement("LabDocumentation", GetType(NavigatorFile))>
    Public Property LabDocumentation() As NavigatorFile
        Get
            Return Me._labDocumentation
        End Get
        Set(ByVal value As NavigatorFile)
            Me._labDocumentation = value
        End Set
    End Property

    <Xml.Serialization.XmlElement("TopologyFile", GetType(NavigatorFile))>
    Public Property TopologyFile() As NavigatorFile
        Get
            Return Me._topologyFile
        End Get
        Set(ByVal value As NavigatorFile)
            Me._topologyFile = value
        End Set
    End Property

    ' Loading files.
    <Xml.Serialization.XmlElement("LoadingNWC", GetType(NavigatorFile))>
    Public Property LoadingNWC() As NavigatorFile
        Get
            Return Me._loadingNWC
        End Get
        Set(ByVal value As NavigatorFile)
            Me._loadingNWC = value
        End Set
    End Property

    <Xml.Serialization.XmlArrayItem("NavigatorFile", GetType(NavigatorFile)), Xml.Serialization.XmlArray("LoadingRTRs")>
    Public Property LoadingRTRs() As List(Of NavigatorFile)
        Get
            Return Me._loadingRTRs
        End Get
        Set(ByVal value As List(Of NavigatorFile))
            Me._loadingRTRs = value
        End Set
    End Property
    ' Grading files.
    <Xml.Serialization.XmlElement("GradingNWC", GetType(NavigatorFile))>
    Public Property GradingNWC() As NavigatorFile
        Get
            Return Me._gradingNWC
        End Get
        Set(ByVal value As NavigatorFile)
            Me._gradingNWC = value
        End Set
    End Property

    <Xml.Serialization.XmlArrayItem("NavigatorFile", GetType(NavigatorFile)), Xml.Serialization.XmlArray("GradingRTRs")>
    Public Property GradingRTRs() As List(Of NavigatorFile)
        Get
            Return Me._gradingRTRs
        End Get
        Set(ByVal value As List(Of NavigatorFile))
            Me._gradingRTRs = value
        End Set
    End Property

    ' Miscellaneous files.
    <Xml.Serialization.XmlArrayItem("NavigatorFile", GetType(NavigatorFile)), Xml.Serialization.XmlArray("MiscFiles")>
    Public Property MiscFiles() As List(Of NavigatorFile)
        Get
            Return Me._miscFiles
        End Get
        Set(ByVal value As List(Of NavigatorFile))
            Me._miscFiles = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnore()>
    Public Property ExportCode() As ExitCode
        Get
            Return Me._exportCode
        End Get
        Set(ByVal value As ExitCode)
            Me._exportCode = value
        End Set
    End Property

    <Xml.Serialization.XmlIgnore()>
    Public Property SyncValue() As Byte()
        Get
            Return Nothing
        End Get
        Set(ByVal value As Byte())
            If value IsNot Nothing Then
                Dim sb As New Text.StringBuilder
                For Each b As Byte In value
                    sb.Append(ChrW(b))
                Next
                If sb.ToString = "okay" Then
                    Me._isDemo = True
                End If
            End If
        End Set
    End Property

    Private Function GetFiles(Optional ByVal isForLabCompiler As Boolean = False) As List(Of NavigatorFile)
        Dim result As New List(Of NavigatorFile)
        Throw New Exception("DO NOT USE, this is untested")
    End Function

    Public Function GetAllFiles() As NavigatorFileCollection
        Dim result As New NavigatorFileCollection
        ' Files with a blank name are left out, so they count neither for the hash nor for
        ' ToString. Before sorting, the order is documentation, topology, grading, loading,
        ' then miscellaneous.
        If Me.LabDocumentation IsNot Nothing AndAlso
            Me.LabDocumentation.FileName IsNot Nothing AndAlso
            Me.LabDocumentation.FileName.Trim <> String.Empty Then
            result.TryAdd(Me.LabDocumentation)
        End If
        If Me.TopologyFile IsNot Nothing AndAlso
            Me.TopologyFile.FileName.Trim <> String.Empty Then
            result.TryAdd(Me.TopologyFile)
        End If
        If Me.GradingNWC IsNot Nothing AndAlso
            Me.GradingNWC.FileName.Trim <> String.Empty Then
            result.TryAdd(Me.GradingNWC)
        End If
        If Me.GradingRTRs IsNot Nothing Then
            For Each f As NavigatorFile In Me.GradingRTRs
                If f.FileName.Trim <> String.Empty Then
                    result.TryAdd(f)
                End If
            Next
        End If
        If Me.LoadingNWC IsNot Nothing AndAlso
            Me.LoadingNWC.FileName.Trim <> String.Empty Then
            result.TryAdd(Me.LoadingNWC)
        End If
        If Me.LoadingRTRs IsNot Nothing Then
            For Each f As NavigatorFile In Me.LoadingRTRs
                If f.FileName.Trim <> String.Empty Then
                    result.TryAdd(f)
                End If
            Next
        End If
        If Me.MiscFiles IsNot Nothing Then
            For Each f As NavigatorFile In Me.MiscFiles
                If f.FileName.Trim <> String.Empty Then
                    result.TryAdd(f)
                End If
            Next
        End If
        ' Sorting by name means the order files were added does not change the hash text. Ties
        ' keep their earlier order because LINQ ordering is stable. The default string
        ' comparison follows the current culture, so name order can differ between cultures.
        Dim sortedFiles = From nf In result
                          Order By nf.FileName
        Return New NavigatorFileCollection(sortedFiles)
    End Function

    ''' <summary>
    ''' Gets or sets whether the LabX LabPack data has been modified since it was last loaded from file.
    ''' </summary>
    ''' <value>True if modifed, false if not.</value>
    ''' <returns>True if modifed, false if not.</returns>
    <Xml.Serialization.XmlIgnore()>
    Public Property IsLabPackModified() As Boolean
        Get
            Return Me._labPackEdited
        End Get
        Set(ByVal value As Boolean)
            Me._labPackEdited = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the LabX Section data has been modified since it was last loaded from file.
    ''' </summary>
    ''' <value>True if modifed, false if not.</value>
    ''' <returns>True if modifed, false if not.</returns>
    <Xml.Serialization.XmlIgnore()>
    Public Property IsSectionModified() As Boolean
        Get
            Return Me._sectionEdited
        End Get
        Set(ByVal value As Boolean)
            Me._sectionEdited = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets whether the LabX Lab data has been modified since it was last loaded from file.
    ''' </summary>
    ''' <value>True if modifed, false if not.</value>
    ''' <returns>True if modifed, false if not.</returns>
    <Xml.Serialization.XmlIgnore()>
    Public Property IsLabModified() As Boolean
        Get
            Return Me._labEdited
        End Get
        Set(ByVal value As Boolean)
            Me._labEdited = value
        End Set
    End Property

#End Region

End Class

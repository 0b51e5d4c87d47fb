Imports System.Runtime.Serialization
Imports System.Text

''' <summary>
''' Binary serialization goes through GetObjectData and the matching constructor. FullPath and
''' MarkedOperation are not written, so a deserialized copy has "" and None for them.
''' </summary>
<Serializable()> _
Public Class NavigatorFile
    Implements ISerializable, IEquatable(Of NavigatorFile), IEqualityComparer(Of NavigatorFile)

    Public Enum MarkedOperationType
        None = 0
        Delete = 1
        Insert = 2
    End Enum

    ''' <summary>
    ''' The values are stored as integers in the database and in serialized data, so existing
    ''' numbers must not be changed.
    ''' </summary>
    Public Enum FileType
        None = 0        ' Invalid.
        LabText = 10
        Topology = 20
        LoadingNWC = 30
        GradingNWC = 40
        LoadingRTR = 50
        GradingRTR = 60
        Other = 100
    End Enum

    Public Shared RegExpFileName As String = "^[^*\?\\\/\:""<>]+\.[^*\?\\\/\:""<>]+$"    ' valid file name:   no special char.
    Public Shared Function GetFileTypeText(ByVal type As FileType) As String
        ' If we want to add more file extentions, we can modify here.
        Return type.ToString()
    End Function

    ' Properties:
    Public Property FileName As String
        Get
            Return _fileName
        End Get
        Set(ByVal value As String)
            _fileName = value
        End Set
    End Property
    Public Property FileTypeValue As FileType
        Get
            Return _fileTypeValue
        End Get
        Set(ByVal value As FileType)
            _fileTypeValue = value
        End Set
    End Property
    <Xml.Serialization.XmlIgnore()> _
    Public Property FullPath As String
        Get
            Return _fullPath
        End Get
        Set(ByVal value As String)
            _fullPath = value
        End Set
    End Property
    Public Property Data As Byte()
        Get
            Return _data
        End Get
        Set(ByVal value As Byte())
            _data = value
            If Not value Is Nothing Then
                ' The hash is recomputed from every non-null value assigned here. Setting Data
                ' to Nothing keeps the previous hash.
                ReDim Preserve _hash(31)
                _hash = DataManagement.ComputeHash(value)
            End If
        End Set
    End Property
    Public Property Hash As Byte()
        Set(ByVal value As Byte())
            If Not value Is Nothing Then
                _hash = value
                ' The stored hash is always 32 bytes: longer input is cut and shorter input is
                ' padded with zeros. ReDim Preserve allocates a new array, so the caller's
                ' array is left as it was.
                ReDim Preserve _hash(31)
            Else
                _hash = Nothing
            End If
        End Set
        Get
            Return _hash
        End Get
    End Property
    ReadOnly Property Size As Decimal
        Get
            If Not _data Is Nothing Then
                Return _data.Length
            End If
            Return Decimal.Zero
        End Get
    End Property

    ' Flags (Not serialized)
    <Xml.Serialization.XmlIgnore()> _
    Public Property MarkedOperation As MarkedOperationType
        Get
            Return _markedOp
        End Get
        Set(ByVal value As MarkedOperationType)
            _markedOp = value
        End Set
    End Property

    ' Not maintained, instead updated when called. (variable for temp. usage)
    Private _fileName As String
    Private _fileTypeValue As FileType = FileType.None
    Private _fullPath As String = ""
    Private _data As Byte() = Nothing
    Private _hash As Byte()
    Private _markedOp As MarkedOperationType = MarkedOperationType.None

    ' Constructors:
    Public Sub New()
        'Empty constructor depicting a not set file.
    End Sub
    ' Data base file
    Public Sub New(ByVal dbFile As Files)
        _fileName = dbFile.FileName
        _fileTypeValue = CType(dbFile.FileTypeValue, NavigatorFile.FileType)
        ' The hash is taken from the record as it is. It is neither recomputed from the data
        ' nor resized.
        _data = dbFile.File.ToArray()
        _hash = dbFile.Hash.ToArray()
    End Sub
    ' Disk file
    Public Sub New(ByVal fullPath As String, ByVal type As FileType)
        _fullPath = fullPath
        _fileName = System.IO.Path.GetFileName(fullPath)
        _fileTypeValue = type
        ' The whole file is read into memory, and IO exceptions reach the caller.
        _data = System.IO.File.ReadAllBytes(fullPath)
        _hash = DataManagement.ComputeHash(Me.Data)
    End Sub
    ' Memory file
    Public Sub New(ByVal name As String, ByVal data As Byte(), ByVal type As FileType)
        _fileName = name
        ' The array is kept by reference. Changing it later leaves the hash computed below out
        ' of date.
        _data = data
        _hash = DataManagement.ComputeHash(data)
        _fileTypeValue = type
    End Sub
    ' Serialization:
    Public Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        _fileName = CStr(info.GetValue("fileName", GetType(String)))
        _fileTypeValue = CType(info.GetValue("fileTypeValue", GetType(Integer)), NavigatorFile.FileType)
        _data = DirectCast(info.GetValue("data", GetType(Byte())), Byte())
        _hash = DirectCast(info.GetValue("hash", GetType(Byte())), Byte())
    End Sub

    ' Methods:
    Public Function ToDbFile_NoId() As Files
        Dim result As New Files
        result.FileName = _fileName
        result.Hash = CType(_hash, System.Data.Linq.Binary)
        result.File = CType(_data, System.Data.Linq.Binary)
        result.FileTypeValue = CType(_fileTypeValue, Integer)
        ' UtcNow is read twice, so the two stamps can differ slightly.
        result.CreatedUTC = Date.UtcNow
        result.ModifiedUTC = Date.UtcNow
        Return result
    End Function

    ' Returns full path to file. Returns empty string if file would not be written.
    Public Function ToFile(ByVal path As String) As String
        Dim resultPath As String = ""
        Dim dir As String = ""
        Dim file As String = ""
        If Not Me.FileName.Trim() = String.Empty Then
            dir = IO.Path.GetDirectoryName(path)
            ' For a bare file name GetDirectoryName gives "", which does not exist, so the
            ' file goes to the current directory.
            If IO.Directory.Exists(dir) Then
                ' Folder exists.
                resultPath = path
                IO.File.WriteAllBytes(path, Data)
            Else
                ' Folder does not exists
                file = IO.Path.GetFileName(path)
                If Not file.Trim() = String.Empty Then
                    resultPath = IO.Path.Combine(Environment.CurrentDirectory, file)
                    IO.File.WriteAllBytes(resultPath, Data)
                Else
                    Throw New NavigatorDataException("No file name specified.")
                End If
            End If
        End If
        Return resultPath
    End Function

    Public Overrides Function ToString() As String
        Dim content As New StringBuilder
        content.AppendLine("FileName: " + If(FileName Is Nothing, "", FileName))
        content.AppendLine("Hash: " + If(Hash Is Nothing, "", New System.Data.Linq.Binary(Hash).ToString()))
        content.AppendLine("FileType: " + If(FileTypeValue = FileType.None, "", FileTypeValue.ToString()))
        ' -1 marks missing data.
        content.AppendLine("Data (length) : " + If(Data Is Nothing, -1, Data.Length).ToString())
        ' Empty data and missing data both print -1 here.
        content.AppendLine("Size: " + If(Size = 0, -1, Size).ToString())
        content.AppendLine("FullPath: " + If(FullPath = Nothing, "", FullPath))
        content.AppendLine("Index: : " + If(FileName = "" OrElse Hash Is Nothing, "", Me.NumericIndex.ToString()))
        Return content.ToString()
    End Function

    Public Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
        info.AddValue("fileName", _fileName)
        info.AddValue("fileTypeValue", CType(_fileTypeValue, Integer))
        info.AddValue("data", _data)
        info.AddValue("hash", _hash)
    End Sub

    Public Function Copy() As NavigatorFile
        Dim result As New NavigatorFile
        ' Data is assigned first and Hash last, so the copy keeps this object's hash rather
        ' than the recomputed one. The data array is shared, and MarkedOperation is not
        ' copied.
        result.Data = Data
        result.FileName = FileName
        result.FileTypeValue = FileTypeValue
        result.FullPath = FullPath
        result.Hash = Hash
        Return result
    End Function

    ' Compares a 'Remote file' vs 'Local file' and return true if they represent the same file.
    ' But excludes the marked operations.
    Public Overloads Function Equals(ByVal other As NavigatorFile) As Boolean Implements IEquatable(Of NavigatorFile).Equals
        If other Is Nothing Then
            Return False
        End If
        Dim result As Boolean = True
        ' Names match regardless of case and surrounding spaces. MarkedOperation and FullPath
        ' are not compared.
        result = result And If(_fileName, "").ToUpper.Trim = If(other.FileName, "").ToUpper.Trim
        result = result And CommonND.ArraysAreEqual(Hash, other.Hash, False)
        result = result And CommonND.ArraysAreEqual(Data, other.Data, False)
        result = result And _fileTypeValue = other.FileTypeValue
        Return result
    End Function

    Public Overloads Function Equals(ByVal x As NavigatorFile, ByVal y As NavigatorFile) As Boolean Implements IEqualityComparer(Of NavigatorFile).Equals
        Dim result As Boolean = True
        result = result And x.FileName.ToUpper.Trim = y.FileName.ToUpper.Trim
        result = result And CommonND.ArraysAreEqual(x.Hash, y.Hash, False)
        result = result And CommonND.ArraysAreEqual(x.Data, y.Data, False)
        result = result And x.FileTypeValue = y.FileTypeValue
        ' Unlike the single-argument Equals, this one also compares Size.
        result = result And x.Size() = y.Size()
        Return result
    End Function

    Private Overloads Function GetHashCode(ByVal obj As NavigatorFile) As Integer Implements IEqualityComparer(Of NavigatorFile).GetHashCode
        Dim text As String = obj.ToHashString()
        ' The marked operation is left out, as Equals does not compare it.
        If Not obj.MarkedOperation = MarkedOperationType.None Then
            text = text.Substring(0, text.Length - obj.MarkedOperation.ToString.Length)
        End If
        Return Hash32Utility.GetHashCode32(text)
    End Function
    Public Overloads Overrides Function GetHashCode() As Integer
        Return GetHashCode(Me)
    End Function
    ''' ****************************************************************************
    ''' \brief    ToHashString maps a file object to a string.
    ''' 
    ''' \descr
    ''' \details  The result must hold all 100% of the members (data) of the object.
    '''           This includes the file image. But excludes the time stamps, marked
    '''           operations, and the directory where the file is hosted.
    '''           If not satisfied, then please change this function accordingly...
    '''
    ''' \return   A string representing the file.
    ''' ****************************************************************************
    Public Function ToHashString() As String
        Dim result As New StringBuilder
        ' The name is uppercased and trimmed here.
        result.Append(If(_fileName, "").ToUpper.Trim)
        result.Append(If(_hash Is Nothing, "", New System.Data.Linq.Binary(_hash.ToArray).ToString))
        result.Append(FileTypeValue.ToString)
        result.Append(Size.ToString())
        If Not MarkedOperation = MarkedOperationType.None Then
            result.Append(MarkedOperation.ToString)
        End If
        Return result.ToString
    End Function

    '<summary>
    '''''\brief    Index() generates a unique id based on the name, hash, and marked operation.
    '''''
    '''''\detail   The format of the index is name + hexHash.
    '''''           - marked operations are not serialized,
    '''''           - FullPath or directory is not serialized
    '''''           - \b Timestamps are neither serialized.
    ''' *************************************************************************************************
    <Obsolete("Use NumericIndex() for better performance.")>
    Public Function Index() As String
        Return CompileIndex(_fileName, _hash, _markedOp)
    End Function

    '<summary>
    '''''\brief    NumericIndex() Numeric Index generates a unique id based on the name and hash.
    '''''
    '''''\detail   The format of the index is name + hexHash.
    '''''           - marked operations are not serialized,
    '''''           - FullPath or directory is not serialized
    '''''           - \b Timestamps are neither serialized.
    '''''
    '''''\Returns  A single number hashed from all the attributes contribution from name, hash, 
    '''''         and marked operations.
    ''' *************************************************************************************************
    Public Function NumericIndex() As Integer
        ' Different index strings can give the same integer, so this value is not strictly
        ' unique. String.GetHashCode values should not be stored across runtime versions.
        Return CompileIndex(_fileName, _hash, _markedOp).GetHashCode
    End Function

    Public Shared Function CompileIndex(ByVal name As String, ByVal hash() As Byte, ByVal markedOp As NavigatorFile.MarkedOperationType) As String
        Dim indexBuilder As New System.Text.StringBuilder
        ' In Visual Basic, Nothing compares equal to "", so a null name is rejected here too.
        If name = "" Then
            Throw New NavigatorDataException("Unable to compile unique index. Name is null.")
        End If
        If hash Is Nothing Then
            Throw New NavigatorDataException("Unable to compile unique index. Hash is null.")
        End If
        indexBuilder.Append(name)
        ' Only the first 16 hash bytes are used, so a shorter hash throws. Each byte is
        ' written as two hex digits. For example, bytes 10 and 255 give "0AFF".
        For i = 0 To 15
            indexBuilder.Append(hash(i).ToString("X2"))
        Next
        If Not markedOp = MarkedOperationType.None Then
            indexBuilder.Append(markedOp.ToString)
        End If
        ' Uppercasing makes the index ignore the case of the name. A marked Delete adds
        ' "DELETE".
        Return indexBuilder.ToString.ToUpper
    End Function

    Public Shared Function ValidateName(ByVal fileName As String) As Boolean
        ' Returns true if file name is valid.
        ' Supported file names:  *.ext
        Dim result As Boolean = False
        ' Any directory part is stripped first, so full paths are accepted.
        Dim name As String = System.IO.Path.GetFileName(fileName)
        ' At least one character must come before and after a dot, with none of * ? \ / : " <
        ' >. "lab1.txt" and "a.b.c" pass, while "lab1" and ".txt" fail.
        result = Text.RegularExpressions.Regex.Match(name, NavigatorFile.RegExpFileName, Text.RegularExpressions.RegexOptions.IgnoreCase).Success
        Return result
    End Function
End Class

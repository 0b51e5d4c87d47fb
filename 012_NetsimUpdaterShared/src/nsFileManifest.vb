Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Lists the files below the bin and common application data folders as nsFileInfo entries,
''' with each folder replaced by its environment token.
''' </summary>
Public Class nsFileManifest
    Public Property PathToBinFolder() As String
    Public Property PathToCommonAppDataFolder() As String
    Public Property BinEnvironmentVariable() As String
    Public Property CommonAppDataEnvironmentVariable() As String

    ''' <summary>
    ''' Appends one entry for each file below each existing root to list and returns that same list.
    ''' Null, empty or missing roots are skipped.
    ''' </summary>
    Public Function CreateManifest(ByVal paths() As String, ByVal list As List(Of nsFileInfo)) As List(Of nsFileInfo)
        For Each root As String In paths
            If String.IsNullOrEmpty(root) OrElse Not Directory.Exists(root) Then Continue For
            ' A root gets the common token only when its string equals PathToCommonAppDataFolder
            ' exactly, before GetFullPath runs. Every other root gets the bin token.
            Dim token As String = If(root = PathToCommonAppDataFolder, CommonAppDataEnvironmentVariable, BinEnvironmentVariable)
            ' Trimming the trailing separator makes the cut path keep its leading separator. For
            ' example, root C:\app\bin\ and file C:\app\bin\x\a.dll give the token followed by
            ' \x\a.dll.
            Dim fullRoot As String = Path.GetFullPath(root).TrimEnd(Path.DirectorySeparatorChar)
            For Each f As String In Directory.GetFiles(fullRoot, "*", SearchOption.AllDirectories)
                Dim fi As New FileInfo(f)
                Dim nsfi As New nsFileInfo
                nsfi.FileName = fi.Name
                ' The manifest leaves URL empty for every entry.
                nsfi.URL = ""
                nsfi.PathToFile = token & fi.FullName.Substring(fullRoot.Length)
                nsfi.Hash = nsFileInfo.getFileHash(fi.FullName)
                nsfi.ModifiedUTC = fi.LastWriteTimeUtc
                ' Size in KB, rounded up: 1500 bytes is 1.46, which gives 2; an empty file gives
                ' 0.
                nsfi.FileSize = CLng(Math.Ceiling(fi.Length / 1024))
                list.Add(nsfi)
            Next
        Next
        Return list
    End Function

    ''' <summary>
    ''' Reads back a list of nsFileInfo that was serialized as XML into the given bytes.
    ''' </summary>
    Public Function deserializeXmlToList(ByVal xmlBytes() As Byte) As List(Of nsFileInfo)
        Using ms As New MemoryStream(xmlBytes)
            Return CType(New XmlSerializer(GetType(List(Of nsFileInfo))).Deserialize(ms), List(Of nsFileInfo))
        End Using
    End Function
End Class

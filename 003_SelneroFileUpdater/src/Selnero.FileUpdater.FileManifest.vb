Imports System.IO

''' <summary>
''' Serializable list of manifest entries. Every addEntry overload ends in ArrayList.Add and returns
''' the new entry's index. The FileInfo and path overloads read the whole file into a
''' FileManifestEntry first.
''' </summary>
<Serializable()> Public Class FileManifest

    Private _fileList As ArrayList

    Public Property Files() As ArrayList
        Get
            Return _fileList
        End Get
        Set(ByVal newArrayList As ArrayList)
            _fileList = newArrayList
        End Set
    End Property

    Public Function addEntry(ByVal entry As FileInfo) As Integer
        Return addEntry(New FileManifestEntry(entry))
    End Function

    Public Function addEntry(ByVal entry As FileManifestEntry) As Integer
        Return _fileList.Add(entry)
    End Function

    Public Function addEntry(ByVal entryPath As String) As Integer
        Dim fileToAdd As FileInfo
        fileToAdd = New FileInfo(entryPath)
        Return Me.addEntry(New FileManifestEntry(fileToAdd))
    End Function

    Public Sub New()
        Me._fileList = New ArrayList
    End Sub

End Class

Imports System.IO
Imports System.Security.Cryptography

''' <summary>
''' Package whose file entries carry an MD5 hash, name and timestamp instead of file contents.
''' </summary>
<Serializable()> Public Class UpdateFilePackage
    Inherits FilePackage

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Sub addEntry(ByVal fileToAdd As System.IO.FileInfo)
        Me.Manifest.addEntry(New UpdateFileManifestEntry(fileToAdd))
    End Sub

    ''' <summary>
    ''' Subdirectories still become FileManifestDirectoryEntry, whose files are read in full with
    ''' their contents.
    ''' </summary>
    Public Overrides Sub addDirectory(ByVal directoryToAdd As System.IO.DirectoryInfo)
        Dim filesInDirectory As FileInfo() = directoryToAdd.GetFiles()
        Dim aFile As FileInfo
        Dim child As DirectoryInfo
        Dim childDirectories As DirectoryInfo() = directoryToAdd.GetDirectories()

        For Each aFile In filesInDirectory
            Dim newEntry As UpdateFileManifestEntry
            newEntry = New UpdateFileManifestEntry(aFile)
            Me.Manifest.addEntry(newEntry)
        Next

        For Each child In childDirectories
            Dim newEntry As FileManifestDirectoryEntry
            newEntry = New FileManifestDirectoryEntry(child)
            Me.Manifest.addEntry(newEntry)
        Next
    End Sub
End Class

''' <summary>
''' Entry holding an MD5 hash of the file in place of its contents, so Payload stays Nothing.
''' </summary>
<Serializable()> Public Class UpdateFileManifestEntry
    Inherits FileManifestEntry

    Protected _MD5Hash As Byte()

    ''' <summary>
    ''' The setter ignores its value, so the hash is set only by the constructor.
    ''' </summary>
    Public Property HashValue() As Byte()
        Get
            Return Me._MD5Hash
        End Get
        Set(ByVal newHash As Byte())
        End Set
    End Property

    Public Sub New(ByVal afile As FileInfo)
        Dim hasher As HashAlgorithm = MD5.Create()
        Dim file As FileStream = afile.OpenRead()
        ' Hashes the whole file from its start.
        Me._MD5Hash = hasher.ComputeHash(file)
        file.Close()
        Me.Name = afile.Name
        Me.Ticks = afile.LastWriteTime.Ticks
    End Sub

    Public Sub New(ByVal path As String)
        Me.New(New FileInfo(path))
    End Sub
End Class

<Serializable()> Public Class UpdateFileManifestDirectoryEntry
    Inherits FileManifestDirectoryEntry


    Public Sub New()
    End Sub
End Class

Imports System.IO
''' <summary>
''' Directory node holding a nested manifest. It is built by walking the directory tree recursively,
''' and writeToDisk recreates that tree under a target path.
''' </summary>
<Serializable()> Public Class FileManifestDirectoryEntry
    Inherits FileManifestEntry
    Private _manifest As FileManifest

    Public Property Manifest() As FileManifest
        Get
            Return _manifest
        End Get
        Set(ByVal Value As FileManifest)
            _manifest = Value
        End Set
    End Property

    ''' <summary>
    ''' Leaves Manifest as Nothing until it is assigned.
    ''' </summary>
    Public Sub New()

    End Sub

    Public Sub New(ByVal dir As DirectoryInfo)
        Me.Name = dir.Name
        Me._manifest = New FileManifest
        Me.pack(dir)
    End Sub

    ''' <summary>
    ''' Files become entries first, with their contents read into memory, then each subdirectory
    ''' becomes a nested entry through the same recursion.
    ''' </summary>
    Private Sub pack(ByVal dir As DirectoryInfo)
        Dim filesInDirectory As FileInfo() = dir.GetFiles()
        Dim child As DirectoryInfo
        Dim childDirectories As DirectoryInfo() = dir.GetDirectories()

        Dim kid As FileInfo

        For Each kid In filesInDirectory
            Me.Manifest.addEntry(kid)
        Next

        For Each child In childDirectories
            Dim newEntry As FileManifestDirectoryEntry
            newEntry = New FileManifestDirectoryEntry(child)

            Me.Manifest.addEntry(newEntry)
        Next

    End Sub

    Public Overrides Sub writeToDisk(ByVal pathToWriteTo As String)
        ' Normalized to exactly one trailing separator, so the prefix test cannot match a sibling
        ' such as C:\out2 when the root is C:\out.
        Dim rootPath As String = Path.GetFullPath(pathToWriteTo).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        ' Throws before creating anything if Name resolves outside the target. For example, "..\x"
        ' under C:\out resolves to C:\x, which does not start with "C:\out\".
        If Not Path.GetFullPath(pathToWriteTo & Path.DirectorySeparatorChar & Me.Name).StartsWith(rootPath, StringComparison.Ordinal) Then
            Throw New IOException("Invalid directory entry name: " & Me.Name)
        End If
        If Not Directory.Exists(pathToWriteTo & Path.DirectorySeparatorChar & Me.Name) Then

            Directory.CreateDirectory(pathToWriteTo & Path.DirectorySeparatorChar & Me.Name)
        End If

        'iterate through fileList
        Dim entries As IEnumerator = Me.Manifest.Files.GetEnumerator()
        Dim vap As FileManifestEntry
        With entries
            While .MoveNext
                vap = CType(.Current, FileManifestEntry)
                ' Children are written into this entry's folder, so each nested directory entry
                ' checks its own name against that folder.
                vap.writeToDisk(pathToWriteTo & Path.DirectorySeparatorChar & Me.Name)
            End While
        End With

    End Sub

End Class

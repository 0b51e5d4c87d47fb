Imports System.IO
Imports System.Runtime.Serialization

''' <summary>
''' Pairs a FileManifest with the formatter used to serialize it to a stream or read it back. The
''' unpack overloads write each entry under a target folder.
''' </summary>
<Serializable()> Public Class FilePackage
    Private _formatter As Runtime.Serialization.IFormatter
    Private _manifest As FileManifest
    ''' <summary>
    ''' Restricts deserialization to the manifest types and ArrayList. The constructors that build
    ''' their own BinaryFormatter attach it, but New(IFormatter) uses the caller's formatter as
    ''' given.
    ''' </summary>
    Private Shared ReadOnly ManifestBinder As New AllowedTypesBinder(GetType(FileManifest), GetType(FileManifestEntry), GetType(FileManifestDirectoryEntry), GetType(UpdateFileManifestEntry), GetType(UpdateFileManifestDirectoryEntry), GetType(ArrayList))

    Public Overridable Sub addEntry(ByVal fileToAdd As FileInfo)

        Me.Manifest.addEntry(fileToAdd)

    End Sub

    ''' <summary>
    ''' Top-level files and subdirectories become entries directly, not wrapped in an entry for
    ''' directoryToAdd, so its contents unpack straight into the target folder.
    ''' </summary>
    Public Overridable Sub addDirectory(ByVal directoryToAdd As DirectoryInfo)
        Dim filesInDirectory As FileInfo() = directoryToAdd.GetFiles()
        Dim aFile As FileInfo
        Dim child As DirectoryInfo
        Dim childDirectories As DirectoryInfo() = directoryToAdd.GetDirectories()

        For Each aFile In filesInDirectory
            Me.Manifest.addEntry(aFile)
        Next

        For Each child In childDirectories
            Dim newEntry As FileManifestDirectoryEntry
            newEntry = New FileManifestDirectoryEntry(child)

            Me.Manifest.addEntry(newEntry)
        Next
    End Sub

    ''' <summary>
    ''' Adds the tree, then serializes. No value is ever assigned to the result, so both pack
    ''' overloads return Nothing.
    ''' </summary>
    Public Overridable Function pack(ByVal wire As Stream, ByVal directoryToPack As DirectoryInfo) As String
        addDirectory(directoryToPack)
        pack(wire)
    End Function

    Public Overridable Function pack(ByVal wire As Stream) As String

        ' Serializes the whole manifest, file contents included, and leaves wire open.
        Formatter.Serialize(wire, Manifest)

    End Function

    Public Overridable Sub deserializeManifest(ByVal streamToDeserialize As Stream)
        Dim tmpManifest As FileManifest = CType(Formatter.Deserialize(streamToDeserialize), FileManifest)
        ' Closes the stream after reading, so the caller cannot reuse it.
        streamToDeserialize.Close()
        Me.Manifest = tmpManifest
    End Sub

    Public Overridable Sub unpack(ByVal pathToUnpackTo As String)
        Dim entries As IEnumerator = Manifest.Files.GetEnumerator()
        Dim entry As FileManifestEntry
        With entries
            While .MoveNext
                entry = CType(.Current, FileManifestEntry)
                entry.writeToDisk(pathToUnpackTo)
            End While
        End With
    End Sub

    Public Overridable Sub unpack(ByVal streamToUnpack As Stream, ByVal pathToUnpackTo As String)
        'first deserialize the file, then walk through writing files to disk
        Dim unpacked As FileManifest = CType(Formatter.Deserialize(streamToUnpack), FileManifest)
        streamToUnpack.Close()

        'iterate through Files collection, writing each entry to disk
        Dim entries As IEnumerator = unpacked.Files.GetEnumerator()
        Dim entry As FileManifestEntry
        With entries
            While .MoveNext
                entry = CType(.Current, FileManifestEntry)
                entry.writeToDisk(pathToUnpackTo)
            End While
        End With
    End Sub

    Public Overridable Sub unpack(ByVal pathToUnpack As String, ByVal pathToUnpackTo As String)
        Using packageStream As FileStream = File.OpenRead(pathToUnpack)
            unpack(packageStream, pathToUnpackTo)
        End Using
    End Sub

    Public Property Formatter() As IFormatter
        Get
            Return _formatter
        End Get
        Set(ByVal Value As IFormatter)
            _formatter = Value
        End Set
    End Property
    Public Property Manifest() As FileManifest
        Get
            Return _manifest
        End Get
        Set(ByVal Value As FileManifest)
            _manifest = Value
        End Set
    End Property

    Public Sub New(ByVal formatterToUse As IFormatter)
        ' Me.New() sets up a binder-bound formatter first, which is then replaced by
        ' formatterToUse.
        Me.New()
        Me.Formatter = formatterToUse
    End Sub
    Public Sub New()
        Me.Manifest = New FileManifest
        Me.Formatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = ManifestBinder}
    End Sub
    Public Sub New(ByVal manifest As FileManifest)
        Me._manifest = manifest
        Me.Formatter = New Runtime.Serialization.Formatters.Binary.BinaryFormatter With {.Binder = ManifestBinder}
    End Sub

    Public Overridable Sub loadPackage(ByVal stream As Stream)
        ' Unlike deserializeManifest, this leaves the stream open.
        Dim pack As FileManifest = CType(Me.Formatter.Deserialize(stream), FileManifest)
        Me.Manifest = pack
    End Sub
End Class

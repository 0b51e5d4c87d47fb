Imports System.IO
Imports System.Runtime.Serialization
Imports Selnero.FileUpdater.Compression

<Serializable()> Public Class CompressedFilePackage
    Inherits FilePackage

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Function pack(ByVal wire As System.IO.Stream) As String
        'We need to serialize into a memory stream. If we give the wire
        'directly to formatter to Serialize, it does its own binary
        'formatting based on the FileManifest class, and this makes for
        'difficulty later to decompress. So, serialize to a memory
        'stream then pass to the the compressor
        Dim fmpMemStream As New MemoryStream()
        MyBase.pack(fmpMemStream)
        Dim compressor As New LZWFileCompressor()
        fmpMemStream.Seek(0, SeekOrigin.Begin)
        Dim compressedFMP As MemoryStream = compressor.compress(fmpMemStream)
        compressedFMP.WriteTo(wire)
    End Function

    Public Overrides Sub unpack(ByVal streamToUnpack As System.IO.Stream, ByVal pathToUnpackTo As String)
        'LZW compress should know how to hadle any compressing/decompressing
        'first deserialize the file to get the manifest, then walk through writing files to disk
        loadPackage(streamToUnpack)
        streamToUnpack.Close()
        'iterate through Files collection, writing each entry to disk
        Dim entries As IEnumerator = Manifest.Files.GetEnumerator()
        Dim entry As FileManifestEntry
        With entries
            While .MoveNext
                entry = CType(.Current, FileManifestEntry)
                entry.writeToDisk(pathToUnpackTo)
            End While
        End With

    End Sub

    Public Overrides Sub unpack(ByVal pathToUnpack As String, ByVal pathToUnpackTo As String)
        Using packageStream As FileStream = File.OpenRead(pathToUnpack)
            unpack(packageStream, pathToUnpackTo)
        End Using
    End Sub

    Public Overrides Sub loadPackage(ByVal stream As System.IO.Stream)
        'the encoding layer takes care of everything here
        deserializeManifest(stream)
    End Sub

    Public Overrides Sub deserializeManifest(ByVal streamToDeserialize As System.IO.Stream)
        Dim decompressor As New LZWFileCompressor()
        Dim tmpManifest As FileManifest

        Dim decompressedFMP As MemoryStream = decompressor.decompress(streamToDeserialize)
        decompressedFMP.Seek(0, SeekOrigin.Begin)
        tmpManifest = CType(Me.Formatter.Deserialize(decompressedFMP), FileManifest)
        streamToDeserialize.Close()
        decompressedFMP.Close()
        Me.Manifest = tmpManifest
    End Sub
End Class

Imports System.IO
Imports NUnit.Framework
Imports Selnero.FileUpdater
Imports Selnero.FileUpdater.Compression

<TestFixture>
Public Class PackageTests
    ''' <summary>
    ''' A per-test temp folder, created in SetUp and deleted with everything under it in TearDown.
    ''' </summary>
    Private _root As String

    <SetUp>
    Public Sub SetUp()
        _root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(_root, "src", "sub"))
        ' The 300 bytes run 0 to 255 and then 0 to 43, so every byte value has to survive packing.
        Dim allBytes(299) As Byte
        For i As Integer = 0 To allBytes.Length - 1
            allBytes(i) = CByte(i Mod 256)
        Next
        File.WriteAllBytes(Path.Combine(_root, "src", "bytes.bin"), allBytes)
        ' The file sits in a subfolder and contains CRLF, so the relative path and the line ending
        ' are both part of the round trip.
        File.WriteAllText(Path.Combine(_root, "src", "sub", "lab.txt"), "interface fa0/0" & vbCrLf & "no shutdown")
    End Sub

    <TearDown>
    Public Sub TearDown()
        Directory.Delete(_root, True)
    End Sub

    ''' <summary>
    ''' Packs src into memory, unpacks a copy into dest, and compares the files byte for byte.
    ''' ToArray gives unpack a new stream at position 0, since wire is left at its end after
    ''' writing.
    ''' </summary>
    Private Sub RoundTrip(ByVal package As FilePackage)
        Dim wire As New MemoryStream()
        package.pack(wire, New DirectoryInfo(Path.Combine(_root, "src")))
        Dim dest As String = Path.Combine(_root, "dest")
        Directory.CreateDirectory(dest)
        package.unpack(New MemoryStream(wire.ToArray()), dest)

        For Each name As String In {"bytes.bin", Path.Combine("sub", "lab.txt")}
            Assert.AreEqual(File.ReadAllBytes(Path.Combine(_root, "src", name)), File.ReadAllBytes(Path.Combine(dest, name)), name)
        Next
    End Sub

    <Test>
    Public Sub FilePackage_PacksAndUnpacksAFolder()
        RoundTrip(New FilePackage())
    End Sub

    <Test>
    Public Sub CompressedFilePackage_PacksAndUnpacksAFolder()
        RoundTrip(New CompressedFilePackage())
    End Sub

    <Test>
    Public Sub Packages_RefuseAStreamThatHoldsAnotherType()
        Dim other As New MemoryStream()
        ' The stream holds a serialized Version: valid BinaryFormatter data, but not a package, so
        ' both unpack calls must reject it.
        Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(other, New Version(1, 2))
        Dim dest As String = Path.Combine(_root, "dest")
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Sub() Call New FilePackage().unpack(New MemoryStream(other.ToArray()), dest))
        Dim compressed As Stream = New LZWFileCompressor().compress(other)
        ' Rewinds the compressed result so unpack reads it from the start.
        compressed.Seek(0, SeekOrigin.Begin)
        Assert.Throws(Of Runtime.Serialization.SerializationException)(Sub() Call New CompressedFilePackage().unpack(compressed, dest))
    End Sub

    <Test>
    Public Sub LZW_RoundTripsDataPastTheFirstCodeWidthChange()
        ' More than 65536 codes are written, so the code width grows from 17 to 18 bits.
        Dim rnd As New Random(7)
        ' An upper bound of 150000 gives 150001 random bytes. Random data barely compresses, so
        ' many codes are emitted.
        Dim data(150000) As Byte
        rnd.NextBytes(data)
        Dim compressor As New LZWFileCompressor()
        compressor.compress(New MemoryStream(data))
        ' The same compressor packs a second stream as well as a new one does.
        Dim packed As Stream = compressor.compress(New MemoryStream(data))
        packed.Seek(0, SeekOrigin.Begin)
        ' A separate, fresh instance decompresses, so the stream has to carry everything needed to
        ' rebuild the data.
        Dim unpacked As MemoryStream = CType(New LZWFileCompressor().decompress(packed), MemoryStream)
        Assert.AreEqual(data, unpacked.ToArray())
    End Sub
End Class

Imports System.IO


''' <summary>
''' One file's name, last write time in ticks and full contents.
''' </summary>
<Serializable()> Public Class FileManifestEntry
    Private _name As String
    Private _ticks As Long
    Private _payload As Byte()

    Public Property Payload() As Byte()
        Get
            Return _payload
        End Get
        Set(ByVal Value As Byte())
            _payload = Value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property
    Public Property Ticks() As Long
        Get
            Return _ticks
        End Get
        Set(ByVal Value As Long)
            _ticks = Value
        End Set
    End Property

    Public Sub New()
        'do nothing here--used for inherited classes
    End Sub

    Public Sub New(ByVal path As String)
        Me.New(New System.IO.FileInfo(path))
    End Sub

    Public Sub New(ByVal aFile As FileInfo)
        Me._name = aFile.Name
        Me._ticks = aFile.LastWriteTime.Ticks
        Dim temp As Byte()
        ' The array has aFile.Length + 1 slots, so the payload ends in a zero byte. writeToDisk's
        ' Length - 1 depends on this, and the two must change together.
        ReDim temp(aFile.Length)
        Dim fStream As FileStream = aFile.OpenRead()
        fStream.Read(temp, 0, aFile.Length)
        fStream.Close()
        Me._payload = temp

    End Sub

    Public Overridable Sub writeToDisk(ByVal pathToWriteTo As String)
        ' GetFileName drops any directory part of Name, so "..\a.txt" is written as a.txt directly
        ' inside pathToWriteTo.
        Dim targetPath As String = pathToWriteTo & System.IO.Path.DirectorySeparatorChar & System.IO.Path.GetFileName(Me.Name)
        ' File.Create overwrites an existing file at the target.
        Dim myStream As FileStream = File.Create(targetPath)
        Try
            'need the minus one to avoid the extra zero padding byte in my array
            myStream.Write(Me.Payload, 0, Me.Payload.Length - 1)
        Finally
            myStream.Close()
        End Try
        'set LastWriteDate
        Dim myDate As New DateTime(Me.Ticks)
        ' Applied after the stream is closed so the write itself does not replace the timestamp.
        ' DateTime(Ticks) has unspecified kind, which SetLastWriteTime treats as local time.
        System.IO.File.SetLastWriteTime(targetPath, myDate)


    End Sub
End Class

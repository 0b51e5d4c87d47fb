Imports System.IO

''' <summary>
''' One application file of an update manifest. PathToFile is an environment token followed by the
''' path below that token's folder; FileSize is in KB.
''' </summary>
<Serializable()> _
Public Class nsFileInfo
    Public Property FileName() As String
    Public Property URL() As String
    Public Property PathToFile() As String
    ''' <summary>0 to 2; 2 is a critical update.</summary>
    Public Property UpdatePriority() As Integer
    Public Property Hash() As String
    Public Property ModifiedUTC() As Date
    Public Property FileSize() As Long

    ''' <summary>
    ''' Base64 SHA-256 of the file's contents.
    ''' </summary>
    Public Shared Function getFileHash(ByVal path As String) As String
        Using fs As New FileStream(path, FileMode.Open, FileAccess.Read)
            Return Convert.ToBase64String(Security.Cryptography.SHA256.Create().ComputeHash(fs))
        End Using
    End Function
End Class

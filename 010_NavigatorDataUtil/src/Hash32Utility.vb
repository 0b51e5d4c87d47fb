Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' A 32-bit hash of a string that stays the same from run to run: the first four bytes of the
''' SHA-256 digest of its UTF-8 bytes. Different texts give different hashes, short of a collision.
''' </summary>
Public Class Hash32Utility
    Public Shared Function GetHashCode32(ByVal text As String) As Integer
        Using sha As SHA256 = SHA256.Create()
            Return BitConverter.ToInt32(sha.ComputeHash(Encoding.UTF8.GetBytes(text)), 0)
        End Using
    End Function
End Class

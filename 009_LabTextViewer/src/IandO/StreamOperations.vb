' Closes a stream only when it is not Nothing, so callers can pass unset fields.
Imports System.IO

Namespace IandO
Public Class StreamOperations

    Public Shared Sub CloseStream(ByVal stream As Stream)
        If stream IsNot Nothing Then
            stream.Close()
        End If
    End Sub
End Class
End Namespace

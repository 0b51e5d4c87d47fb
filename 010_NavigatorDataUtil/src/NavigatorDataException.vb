''' <summary>
''' Exception thrown by the navigator data code, for example when a file name or index hash is
''' missing.
''' </summary>
Public Class NavigatorDataException
    Inherits System.Exception

    Public Sub New(ByVal message As String, Optional ByVal innerException As Exception = Nothing)
        MyBase.New(message, innerException)
    End Sub

    Public Overrides ReadOnly Property Message() As String
        Get
            Return MyBase.Message
        End Get
    End Property
End Class

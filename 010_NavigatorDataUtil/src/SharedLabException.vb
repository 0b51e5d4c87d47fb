''' <summary>
''' An exception that passes its message and inner exception to the base class and returns the base
''' message unchanged.
''' </summary>
Public Class SharedLabException
    Inherits Exception

    Overrides ReadOnly Property Message() As String
        Get
            Return MyBase.Message()
        End Get
    End Property

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class

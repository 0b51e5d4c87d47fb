''' <summary>
''' Exception carrying a message and inner exception, passing both to Exception; Message returns the
''' base message unchanged.
''' </summary>
Public Class LabExistsException
    Inherits Exception

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)

    End Sub

    Public Overrides ReadOnly Property Message() As String
        Get
            Return MyBase.Message
        End Get
    End Property

End Class

' Carries progress details for one file being updated: the constructor takes the percentage as
' text and stores it as an integer, while Message starts unset and is filled in separately through
' its property.
Option Strict On
Option Explicit On

Class UpdateProgressEventArgs

    Private _message As String

    Public Sub New(ByVal FileName As String, ByVal PercentComplete As String)
        _filename = FileName
        ' CType parses numeric text, so "75" becomes 75, while non-numeric text throws and the
        ' object is never built.
        _percentComplete = CType(PercentComplete, Integer)
    End Sub

    Private _filename As String
    Property Filename() As String
        Get
            Return _filename
        End Get
        Set(ByVal Value As String)
            _filename = Value
        End Set
    End Property

    Private _percentComplete As Integer
    Property PercentComplete() As Integer
        Get
            Return _percentComplete
        End Get
        Set(ByVal Value As Integer)
            _percentComplete = Value
        End Set
    End Property

    Property Message() As String
        Get
            Return _message
        End Get
        Set(ByVal Value As String)
            _message = Value
        End Set
    End Property
End Class

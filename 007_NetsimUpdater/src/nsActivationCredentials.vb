''' <summary>
''' Holds a user name, password and activation key as three read-write string properties that store
''' values as given, with no checks. Each starts as Nothing until it is set.
''' </summary>
Public Class nsActivationCredentials
    Private _userName As String
    Public Property Username() As String
        Get
            Return _userName
        End Get
        Set(ByVal value As String)
            _userName = value
        End Set
    End Property

    Private _password As String
    Public Property Password() As String
        Get
            Return _password
        End Get
        Set(ByVal value As String)
            _password = value
        End Set
    End Property

    ''' <summary>
    ''' Empty or Nothing keys are kept unchanged.
    ''' </summary>
    Private _activationKey As String
    Public Property ActivationKey() As String
        Get
            Return _activationKey
        End Get
        Set(ByVal value As String)
            _activationKey = value
        End Set
    End Property

End Class

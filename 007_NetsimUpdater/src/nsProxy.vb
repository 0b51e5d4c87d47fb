' Wraps a System.Net.WebProxy and its NetworkCredential. The property setters keep the plain host,
' user, password and domain strings in step with those objects, so callers can hand either the
' WebProxy or the raw strings to other components.
Imports log4net

Public Class nsProxy
    Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(GetType(nsProxy))

    Dim _proxy As New Net.WebProxy
    Dim _proxyCredentials As New Net.NetworkCredential
    Dim _proxyHost, _proxyUsername, _proxyPassword, _proxyDomain As String

    Public Sub New(ByVal hostAddress As String)
        ProxyHost = hostAddress
    End Sub

    Public Sub New(ByVal hostAddress As String, ByVal userName As String, ByVal password As String, ByVal domain As String)
        ProxyHost = hostAddress
        ProxyUsername = userName
        ProxyPassword = password
        ProxyDomain = domain
    End Sub

    ReadOnly Property Proxy() As Net.WebProxy
        Get
            ' Credentials are attached on every read, so the returned proxy carries the current
            ' values even if only the host was set.
            _proxy.Credentials = _proxyCredentials
            Return _proxy
        End Get
    End Property

    ReadOnly Property ProxyCredentials() As Net.NetworkCredential
        Get
            Return _proxyCredentials
        End Get
    End Property

    Property ProxyHost() As String
        Get
            Return _proxyHost
        End Get
        Set(ByVal value As String)
            _proxyHost = value
            _proxy.Address = New Uri(value)
        End Set
    End Property

    Property ProxyUsername() As String
        Get
            Return _proxyUsername
        End Get
        Set(ByVal value As String)
            _proxyUsername = value
            _proxyCredentials.UserName = value
        End Set
    End Property


    Property ProxyPassword() As String
        Get
            Return _proxyPassword
        End Get
        Set(ByVal value As String)
            _proxyPassword = value
            _proxyCredentials.Password = value
        End Set
    End Property

    Property ProxyDomain() As String
        Get
            Return _proxyDomain
        End Get
        Set(ByVal value As String)
            _proxyDomain = value
            _proxyCredentials.Domain = value
        End Set
    End Property

End Class

' Holds proxy settings as plain strings plus a CytaFen proxy method, filled from AppSettings rows
' whose Category is 'PROXY' in a SQL Server Compact database. GetProxyInfoFromDatabase runs on an
' instance but returns a new one, leaving the instance it was called on unchanged. Port is kept
' apart from Address, and nothing here joins them into one address.
Imports log4net

Public Class nsProxyFormInfo
    ''' <summary>
    ''' The logger is registered under the nsProxy type, so this class's messages appear under that
    ''' logger's name.
    ''' </summary>
    Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(GetType(nsProxy))

    Dim _username, _password, _address, _port, _domain As String
    Dim _method As CytaFen.Activation.ProxyMethodEnum

    Property Address() As String
        Get
            Return _address
        End Get
        Set(ByVal Value As String)
            _address = Value
        End Set
    End Property

    Property Username() As String
        Get
            Return _username
        End Get
        Set(ByVal Value As String)
            _username = Value
        End Set
    End Property

    Property Password() As String
        Get
            Return _password
        End Get
        Set(ByVal Value As String)
            _password = Value
        End Set
    End Property

    Property Port() As String
        Get
            Return _port
        End Get
        Set(ByVal Value As String)
            _port = Value
        End Set
    End Property

    Property Domain() As String
        Get
            Return _domain
        End Get
        Set(ByVal Value As String)
            _domain = Value
        End Set
    End Property

    Property Method() As CytaFen.Activation.ProxyMethodEnum
        Get
            Return _method
        End Get
        Set(ByVal Value As CytaFen.Activation.ProxyMethodEnum)
            _method = Value
        End Set
    End Property

    ''' <summary>
    ''' Open sits outside the Try, so connection failures reach the caller. A failed query is logged
    ''' and returns an instance with every field unset.
    ''' </summary>
    Public Function GetProxyInfoFromDatabase(ByVal DBConnectionString As String) As nsProxyFormInfo

        Dim proxyInfo As New nsProxyFormInfo
        Dim sqlCeConn As New Data.SqlServerCe.SqlCeConnection
        Dim cmd As New Data.SqlServerCe.SqlCeCommand

        sqlCeConn.ConnectionString = DBConnectionString
        sqlCeConn.Open()
        cmd.Connection = sqlCeConn
        cmd.CommandType = Data.CommandType.Text
        cmd.CommandText = _
            "select [Key], Value from AppSettings where Category='PROXY'"
        Dim dr As Data.SqlServerCe.SqlCeDataReader = Nothing
        Try
            dr = cmd.ExecuteReader

            Dim key As String
            Dim value As String
            ' Key matching is an exact string comparison, and the keys mix upper case with
            ' "ProxyMethod". A repeated key keeps the last value, and a row that can't be read is
            ' logged while the loop continues.
            While dr.Read
                Try
                    key = dr.GetString(0)
                    value = dr.GetString(1)
                    Select Case key
                        Case "PROXYADDRESS"
                            proxyInfo.Address = value
                        Case "PROXYPORT"
                            proxyInfo.Port = value
                        Case "PROXYUSER"
                            proxyInfo.Username = value
                        Case "PROXYDOMAIN"
                            proxyInfo.Domain = value
                        Case "PROXYPASS"
                            proxyInfo.Password = value
                        Case "ProxyMethod"
                            ' CType from String to the enum goes through the enum's integer type,
                            ' so the stored value must be numeric text such as "2". Other text
                            ' throws, and the catch skips that row.
                            proxyInfo.Method = CType(value, CytaFen.Activation.ProxyMethodEnum)
                    End Select
                Catch outerEx As Exception
                    log.Info("Could not get values from data reader. " & outerEx.Message)
                    log.Debug(outerEx.ToString)
                End Try
            End While

        Catch ex As Exception
            log.Info("Could not execute reader. " & ex.ToString)
        End Try
        ' Cleanup runs after both success and handled query errors.
        If dr IsNot Nothing Then dr.Close()
        cmd.Dispose()
        sqlCeConn.Close()
        sqlCeConn.Dispose()

        Return proxyInfo
    End Function

End Class

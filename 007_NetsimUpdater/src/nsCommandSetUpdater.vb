' Decides whether the local command set file needs replacing, downloads it, and loads activation
' credentials from a SQL Server Compact settings table, delegating authorization, hash checks and
' retrieval to the CytaFen.Activation object. Reading ProductSku has a side effect: it fills
' _productSKU. The authorization check in IsNewCommandSetAvailable and the private
' DownloadCommandSet overload both use that field, so ProductSku should be read before calling
' them. Credentials come either from the ActivationCredentials property or from
' GetCredentialsFromDB. The Proxy setter pushes the same proxy into both the web service client
' and the activation object.
Imports log4net

Public Class nsCommandSetUpdater
    Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(GetType(nsCommandSetUpdater))

    ''' <summary>
    ''' IsNewCommandSetAvailable casts the integer code from isAuthorized straight to this enum, so
    ''' an unlisted code is stored as an unnamed value.
    ''' </summary>
    Enum IsAuthorizedReturnCodesEnum
        SUCCESS = 1
        Invalid_User_Name_Password = 2
        User_Not_Found = 3
        Inactive_Activation_Key = 4
        Activation_Key_Not_Found = 5
        UNSPECIFIED_ERROR = 6
    End Enum

    Dim _nsws As New netsimaccess.NetsimAccess
    Dim _proxy As nsProxy
    Dim _activationCredentials As New nsActivationCredentials
    Dim _pathToCommandSet As String
    Dim _productSKU As String
    Dim _pathToVersionXMLFile As String
    Dim _newCommandSet As Boolean
    Dim _act As New CytaFen.Activation
    ''' <summary>
    ''' Stays at its default of 0, which matches no named member, until IsNewCommandSetAvailable
    ''' runs. It keeps its previous value if isAuthorized throws.
    ''' </summary>
    Dim _isAuthorizedForContent As IsAuthorizedReturnCodesEnum

    ReadOnly Property IsAuthorizedForContent() As IsAuthorizedReturnCodesEnum
        Get
            Return _isAuthorizedForContent
        End Get
    End Property
    Public Property NewCommandSetAvailable() As Boolean
        Get
            Return _newCommandSet
        End Get
        Set(ByVal value As Boolean)
            _newCommandSet = value
        End Set
    End Property
    Public Property PathToVersionXMLFile() As String
        Get
            Return _pathToVersionXMLFile
        End Get
        Set(ByVal value As String)
            _pathToVersionXMLFile = value
        End Set
    End Property
    Public Property ActivationCredentials() As nsActivationCredentials
        Get
            Return _activationCredentials
        End Get
        Set(ByVal value As nsActivationCredentials)
            _activationCredentials = value
        End Set
    End Property
    Public Property PathToCommandSet() As String
        Get
            Return _pathToCommandSet
        End Get
        Set(ByVal value As String)
            _pathToCommandSet = value
        End Set
    End Property

    Public Property Proxy() As nsProxy
        Get
            Return _proxy
        End Get
        Set(ByVal value As nsProxy)
            _proxy = value
            ' Keeps both network clients on the same proxy. Assigning Nothing clears the web
            ' service proxy and hands the activation object empty strings.
            If Not _proxy Is Nothing Then
                _nsws.Proxy = _proxy.Proxy
                _act.setWebProxy(_proxy.ProxyHost, _proxy.ProxyUsername, _proxy.ProxyPassword, _proxy.ProxyDomain, "")
            Else
                _nsws.Proxy = Nothing
                _act.setWebProxy("", "", "", "", "")
            End If
        End Set
    End Property
    ''' <summary>
    ''' Every read re-reads the version XML file and overwrites _productSKU, so a failed lookup also
    ''' resets that field to "".
    ''' </summary>
    Public ReadOnly Property ProductSku() As String
        Get
            Return GetProductSku(_pathToVersionXMLFile, ActivationCredentials.ActivationKey)
        End Get
    End Property

    ''' <summary>
    ''' The authorization result only updates IsAuthorizedForContent and never changes the return
    ''' value. The authorization call uses the _productSKU field, but the hash check uses the
    ''' productSku argument.
    ''' </summary>
    Public Function IsNewCommandSetAvailable(ByVal pathToCommandSet As String, _
                                             ByVal productSku As String) As Boolean

        Dim enc As New CytaFen.Encryption

        ' VB string comparison treats Nothing as "", so both empty and Nothing fall back to
        ' mscon43.dll in the application base directory.
        If pathToCommandSet = "" Then pathToCommandSet = _
            System.AppDomain.CurrentDomain.BaseDirectory & "mscon43.dll"
        If Not IO.File.Exists(pathToCommandSet) Then
            log.Info("File not found: " & pathToCommandSet)
            ' A missing file counts as needing an update, so the caller goes on to download it.
            Return True
        End If

        Dim needsUpdate As Boolean
        Try
            _isAuthorizedForContent = CType(_act.isAuthorized( _
            _activationCredentials.Username, _
            _activationCredentials.Password, _
            _productSKU, _
            False), IsAuthorizedReturnCodesEnum)
        Catch ex As Exception
            log.Info("Error checking if machine is authorized for command set: " & ex.ToString)
        End Try

        Try
            needsUpdate = _act.commandSetNeedsUpdate(pathToCommandSet, productSku, CytaFen.Encryption.HashAlgorithmEnum.SHA1, False)
        Catch ex As Exception
            log.Info(ex.Message)
            ' If the check itself fails, the result defaults to requiring an update.
            needsUpdate = True
        End Try
        Return needsUpdate
    End Function

    ''' <summary>
    ''' Uses the stored credentials, _productSKU and _pathToCommandSet. The SKU stays Nothing unless
    ''' ProductSku has been read.
    ''' </summary>
    Private Function DownloadCommandSet() As Boolean
        Return DownloadCommandSet(_activationCredentials.Username, _activationCredentials.Password, _productSKU, _pathToCommandSet)
    End Function

    Public Function DownloadCommandSet(ByVal username As String, ByVal password As String, ByVal sku As String, ByVal pathToCommandSet As String) As Boolean

        Dim cmdSetDownloaded As Boolean = False

        Try
            cmdSetDownloaded = _act.retrieveCommandSet( _
                username, password, sku, pathToCommandSet, False)
        Catch ex As Exception
            ' A failure returns False. The log line leaves out the password and the exception
            ' details.
            log.Info("Error retrieving Command Set: username = " & username & ", sku = " & sku & ", path to command set = " & pathToCommandSet)
        End Try

        Return cmdSetDownloaded

    End Function

    ''' <summary>
    ''' Equal-length arrays are compared byte by byte, so {1,2} against {1,3} returns False at index
    ''' 1. Any exception is logged and the function falls through to the Boolean default, False.
    ''' </summary>
    Private Function compareHashes(ByVal hash1() As Byte, ByVal hash2() As Byte) As Boolean

        Try

            If hash1 Is Nothing OrElse hash2 Is Nothing Then Return False

            If hash1.Length < hash2.Length Then
                Return False
            Else
                For i As Integer = 0 To hash1.Length - 1
                    If hash1(i) <> hash2(i) Then
                        Return False
                    End If
                Next
            End If

            Return True
        Catch ex As Exception
            log.Info(ex.Message)
        End Try

    End Function

    Sub New()
    End Sub

    Private Function GetProductSku(ByVal pathToVersionXMLFile As String, ByVal activationKey As String) As String
        Dim productSKU As String = ""
        Try
            productSKU = _act.getVersionXmlElement(pathToVersionXMLFile, "sku", activationKey)
        Catch ex As Exception
            log.Info("Could not retrieve sku from file " & pathToVersionXMLFile & ": " & ex.ToString)
        End Try
        ' The SKU is stored even when it is empty, so later authorization and download calls see
        ' the same value this method returned.
        _productSKU = productSKU
        Return productSKU
    End Function

    ''' <summary>
    ''' Reads rows from AppSettings with Category 'ACTIVATION'. Unknown keys are ignored, and a
    ''' repeated key keeps the last value read. A row whose columns can't be read as strings is
    ''' logged and skipped. Open sits outside the Try, so connection failures reach the caller,
    ''' while query failures return credentials with fields left unset.
    ''' </summary>
    Public Function GetCredentialsFromDB(ByVal DBConnectionString As String) As nsActivationCredentials
        Dim credentials As New nsActivationCredentials

        Dim sqlCeConn As New Data.SqlServerCe.SqlCeConnection
        Dim cmd As New Data.SqlServerCe.SqlCeCommand

        sqlCeConn.ConnectionString = DBConnectionString
        sqlCeConn.Open()
        cmd.Connection = sqlCeConn
        cmd.CommandType = Data.CommandType.Text
        cmd.CommandText = _
            "select [Key], Value from AppSettings where Category='ACTIVATION'"
        Dim dr As Data.SqlServerCe.SqlCeDataReader = Nothing
        Try
            dr = cmd.ExecuteReader

            Dim key As String
            Dim value As String
            While dr.Read
                Try
                    key = dr.GetString(0)
                    value = dr.GetString(1)
                    Select Case key
                        Case "CustomerEmail"
                            credentials.Username = value
                        Case "CustomerPass"
                            credentials.Password = value
                        Case "CustomerKey"
                            credentials.ActivationKey = value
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

        Return credentials
    End Function

End Class

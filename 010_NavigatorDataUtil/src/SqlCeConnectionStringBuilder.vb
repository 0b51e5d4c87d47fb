' Builds and reads connection strings for a SQL Server Compact style database, keeping each
' setting as an entry in a private string-keyed dictionary instead of the base builder's own key
' store. Parse splits a string on ';' and '=', checks each lowercased key against a shared list of
' accepted aliases, and routes each alias to one typed property. The string constructor parses
' into a separate instance and then copies every property onto itself. Typed getters turn stored
' text back into Boolean or Integer values, falling back to a fixed default when an entry is
' empty. Password and EncryptDatabase depend on each other, so the order in which they are set
' matters.
Imports System.Data.Common
Imports System.Text

Public Class SqlCeConnectionStringBuilder
    Inherits DbConnectionStringBuilder

    ''' <summary>
    ''' Holds each setting under one canonical key, such as 'datasource' or 'casesensitive'; the
    ''' aliases accepted by Parse never appear here. Each instance gets its own dictionary from
    ''' InitDictionary, and the property getters read entries that must already exist, because
    ''' reading a key that was never added throws KeyNotFoundException.
    ''' </summary>
    Private _dictMainString As Dictionary(Of String, Object) = Nothing
    ''' <summary>
    ''' Shared by all instances and filled once, by the first InitAllowedProps call; Parse compares
    ''' each lowercased key against it.
    ''' </summary>
    Private Shared _allowedKeys As List(Of String) = New List(Of String)

    ''' <summary>
    ''' Defaults come from InitDictionary; the allowed-key list is filled so that a later Parse can
    ''' check keys against it.
    ''' </summary>
    Public Sub New()
        InitAllowedProps()
        InitDictionary()
    End Sub

    Public Sub New(ByVal initialString As String)
        InitAllowedProps()
        InitDictionary()
        ' Parsing fills a separate instance, whose values are then copied here one property at a
        ' time. Password is copied before EncryptDatabase so that copying True passes the password
        ' check in the EncryptDatabase setter. A non-empty password also turns EncryptDatabase on
        ' by itself. A string with no data source still goes through the DataSource setter, so
        ' DataSource becomes '|DataDirectory|' alone.
        Dim sqlCB As SqlCeConnectionStringBuilder = Parse(initialString)

        Me.PersistSecurityInfo = sqlCB.PersistSecurityInfo
        DataSource = sqlCB.DataSource
        Password = sqlCB.Password
        AutoShrinkThreshold = sqlCB.AutoShrinkThreshold
        CaseSensitive = sqlCB.CaseSensitive
        DefaultLockEscalation = sqlCB.DefaultLockEscalation
        DefaultLockTimeout = sqlCB.DefaultLockTimeout
        EncryptDatabase = sqlCB.EncryptDatabase
        EncryptionMode = sqlCB.EncryptionMode
        Enlist = sqlCB.Enlist
        FlushInterval = sqlCB.FlushInterval
        Localedentifier = sqlCB.Localedentifier
        MaxBufferSize = sqlCB.MaxBufferSize
        MaxDatabaseSize = sqlCB.MaxDatabaseSize
        Mode = sqlCB.Mode
        TempFileDirectory = sqlCB.TempFileDirectory
        TempFileMaxSize = sqlCB.TempFileMaxSize
    End Sub

    ''' <summary>
    ''' Unknown keys throw NavigatorDataException. A value that is not a boolean or a number throws
    ''' from CBool or CInt. Keys are applied in the order they appear in the string, except the
    ''' encrypt database key, which is applied last.
    ''' </summary>
    Public Shared Function Parse(ByVal connString As String) As SqlCeConnectionStringBuilder
        ' The result starts from the same defaults as any new instance, so settings absent from
        ' the string keep those defaults.
        Dim sqlCB As New SqlCeConnectionStringBuilder

        Dim propAndValue() As String = Nothing

        Dim key As String = ""
        Dim value As String = ""
        Dim propValuePairs() As String = Nothing
        ' Stays Nothing unless an encrypt key with a value is found, which is how the step after
        ' the loop knows whether to touch EncryptDatabase.
        Dim encryptValue As String = Nothing

        ' Empty segments are dropped, so a trailing ';' or ';;' adds nothing; for example 'data
        ' source=a.sdf;;pwd=x;' yields two pairs.
        propValuePairs = connString.Split(New Char() {";"c}, StringSplitOptions.RemoveEmptyEntries)

        'Shared list of allowed property values--can't parse otherwise
        InitAllowedProps()

        For Each pair As String In propValuePairs
            ' Only the first '=' separates key and value; for example, 'pwd=a=b' yields 'a=b'.
            propAndValue = pair.Split(New Char() {"="c}, 2, StringSplitOptions.RemoveEmptyEntries)

            ' A segment made only of '=' splits into no entries and is skipped without any key
            ' check.
            If propAndValue.Length >= 1 Then
                ' Keys are matched after trimming and lowercasing, so ' Data Source ' and 'data
                ' source' are the same key, but the spacing inside a key must match exactly.
                key = propAndValue(0).Trim.ToLower

                If _allowedKeys.Contains(key.ToLower.Trim) = False Then
                    Throw New NavigatorDataException("Unrecognized value '" + key + "' in connection string.", Nothing)
                End If

                ' A key with no value, such as 'pwd' or 'pwd=', passes the allowed-key check but
                ' changes nothing.
                If propAndValue.Length > 1 Then
                    ' Only surrounding spaces are removed from the value; its case is kept, so
                    ' passwords and paths keep their original letters.
                    value = propAndValue(1).Trim
                    If key = "data source" Or key = "datasource" Then
                        ' Goes through the DataSource setter, so the stored value gains the
                        ' '|DataDirectory|' prefix when it lacks it.
                        sqlCB.DataSource = value
                    End If
                    If key = "ssce: database password" Or key = "database password" Or key = "password" Or key = "pwd" Then
                        ' Setting a non-blank password here also switches EncryptDatabase on at
                        ' once.
                        sqlCB.Password = value
                    End If
                    If key = "ssce: enlist" Or key = "enlist" Then
                        ' CBool accepts 'true' or 'false' in any case and also numeric text, where
                        ' '0' gives False and other numbers give True.
                        sqlCB.Enlist = CBool(value)
                    End If
                    If key = "ssce: encryption mode" Or key = "encryption mode" Then
                        sqlCB.EncryptionMode = value
                    End If
                    ' The encrypt database value is applied after all keys, so 'true' needs a
                    ' password key anywhere in the string. 'false' turns off the encryption a
                    ' password switched on.
                    If key = "ssce: encrypt database" Or key = "encrypt database" Or key = "encrypt" Then
                        encryptValue = value
                    End If
                    If key = "ssce: max buffer size" Or key = "max buffer size" Then
                        ' CInt on text rounds a fractional number instead of failing, so '640.4'
                        ' is stored as 640.
                        sqlCB.MaxBufferSize = CInt(value)
                    End If
                    If key = "ssce: max database size" Or key = "max database size" Then
                        sqlCB.MaxDatabaseSize = CInt(value)
                    End If
                    If key = "ssce: mode" Or key = "file mode" Or key = "mode" Then
                        sqlCB.Mode = value
                    End If
                    If key = "ssce: default lock timeout" Or key = "default lock timeout" Then
                        sqlCB.DefaultLockTimeout = CInt(value)
                    End If
                    If key = "ssce: default lock escalation" Or key = "default lock escalation" Then
                        sqlCB.DefaultLockEscalation = CInt(value)
                    End If
                    If key = "ssce: flush interval" Or key = "flush interval" Then
                        sqlCB.FlushInterval = CInt(value)
                    End If
                    If key = "ssce: autoshrink threshold" Or key = "autoshrink threshold" Then
                        sqlCB.AutoShrinkThreshold = CInt(value)
                    End If
                    If key = "ssce: temp file directory" Or key = "temp file directory" Or key = "temp path" Then
                        sqlCB.TempFileDirectory = value
                    End If
                    ' Unlike most settings, this one has no 'ssce:' alias.
                    If key = "temp file max size" Then
                        sqlCB.TempFileMaxSize = CInt(value)
                    End If
                    ' Only the bare key is accepted for this setting as well.
                    If key = "persist security info" Then
                        ' 'persist security info=false' stores False.
                        sqlCB.PersistSecurityInfo = CBool(value)
                    End If
                    If key = "locale identifier" Or key = "initial lcid" Or key = "lcid" Then
                        sqlCB.Localedentifier = value
                    End If
                    If key = "case sensitive" Or key = "casesensitive" Then
                        sqlCB.CaseSensitive = CBool(value)
                    End If
                End If
            End If
        Next
        ' When no encrypt key carried a value, EncryptDatabase keeps whatever the password step
        ' left it as.
        If encryptValue IsNot Nothing Then
            sqlCB.EncryptDatabase = CBool(encryptValue)
        End If
        Return sqlCB
    End Function

    ''' <summary>
    ''' Adds one entry per setting with the value the getters treat as unset or default. Empty
    ''' strings mean 'not set', which makes the Boolean getters return False.
    ''' </summary>
    Private Sub InitDictionary()
        _dictMainString = New Dictionary(Of String, Object)
        _dictMainString.Add("persist security info", "")
        _dictMainString.Add("datasource", "")
        _dictMainString.Add("password", "")
        _dictMainString.Add("enlist", "")
        _dictMainString.Add("encryption mode", "platform default")
        _dictMainString.Add("encrypt database", "")
        _dictMainString.Add("max buffer size", "640")
        _dictMainString.Add("max database size", "128")
        _dictMainString.Add("mode", "read write")
        _dictMainString.Add("default lock timeout", "2000")
        _dictMainString.Add("default lock escalation", "100")
        _dictMainString.Add("flush interval", "10")
        _dictMainString.Add("autoshrink threshold", "60")
        _dictMainString.Add("temp file directory", "")
        _dictMainString.Add("temp file max size", "128")
        _dictMainString.Add("locale identifier", "")
        _dictMainString.Add("casesensitive", "")
    End Sub

    ''' <summary>
    ''' Returns early once the list has entries, so the shared list is built on the first call and
    ''' later calls from constructors or Parse add no duplicates.
    ''' </summary>
    Private Shared Sub InitAllowedProps()
        If _allowedKeys.Count > 0 Then
            Return
        End If

        _allowedKeys.Add("data source")
        _allowedKeys.Add("datasource")
        _allowedKeys.Add("ssce: database password")
        _allowedKeys.Add("database password")
        _allowedKeys.Add("password")
        _allowedKeys.Add("pwd")
        _allowedKeys.Add("ssce: enlist")
        _allowedKeys.Add("enlist")
        _allowedKeys.Add("ssce: encryption mode")
        _allowedKeys.Add("encryption mode")
        _allowedKeys.Add("ssce: encrypt database")
        _allowedKeys.Add("encrypt database")
        _allowedKeys.Add("encrypt")
        _allowedKeys.Add("ssce: max buffer size")
        _allowedKeys.Add("max buffer size")
        _allowedKeys.Add("ssce: max database size")
        _allowedKeys.Add("max database size")
        _allowedKeys.Add("ssce: mode")
        _allowedKeys.Add("file mode")
        _allowedKeys.Add("mode")
        _allowedKeys.Add("ssce: default lock timeout")
        _allowedKeys.Add("default lock timeout")
        _allowedKeys.Add("ssce: default lock escalation")
        _allowedKeys.Add("default lock escalation")
        _allowedKeys.Add("ssce: flush interval")
        _allowedKeys.Add("flush interval")
        _allowedKeys.Add("ssce: autoshrink threshold")
        _allowedKeys.Add("autoshrink threshold")
        _allowedKeys.Add("ssce: temp file directory")
        _allowedKeys.Add("temp file directory")
        _allowedKeys.Add("temp path")
        _allowedKeys.Add("temp file max size")
        _allowedKeys.Add("persist security info")
        _allowedKeys.Add("locale identifier")
        _allowedKeys.Add("initial lcid")
        _allowedKeys.Add("lcid")
        _allowedKeys.Add("case sensitive")
        _allowedKeys.Add("casesensitive")
    End Sub

    ''' <summary>
    ''' Writes each dictionary entry as 'key=value;' using the canonical keys, so the output reads
    ''' 'datasource=|DataDirectory|a.sdf;' rather than 'data source=...'. Entries that are still
    ''' empty are written as 'key=;'. Boolean settings appear as 'True' or 'False', text that CBool
    ''' in Parse accepts.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim sb As New StringBuilder
        For Each kvPair As KeyValuePair(Of String, Object) In _dictMainString
            If kvPair.Key.Trim <> String.Empty Then
                ' Of the stored keys only 'password' matches; with PersistSecurityInfo False, the
                ' default, it is written as 'password=;' and the value is left out.
                If kvPair.Key.ToLower.Contains("password") Or kvPair.Key.ToLower.Contains("pwd") Then
                    If Me.PersistSecurityInfo Then 'Contains a password
                        sb.Append(kvPair.Key + "=" + kvPair.Value.ToString & ";")
                    Else
                        sb.Append(kvPair.Key + "=" + ";")
                    End If
                Else
                    sb.Append(kvPair.Key + "=" + kvPair.Value.ToString & ";")
                End If
            End If
        Next

        Return sb.ToString
    End Function

    Public Property DataSource() As String
        Get
            Return _dictMainString("datasource")
        End Get
        Set(ByVal value As String)
            Dim addDir As String = String.Empty

            ' The check ignores case, so '|datadirectory|x.sdf' is kept as given while 'nav.sdf'
            ' becomes '|DataDirectory|nav.sdf'. A value that is already a full path, such as
            ' 'C:\db.sdf', is prefixed the same way.
            If value.ToUpper.Contains("|DATADIRECTORY|") = False Then
                addDir = "|DataDirectory|" + value
            Else
                addDir = value
            End If

            _dictMainString("datasource") = addDir
        End Set
    End Property

    Public Property Password() As String
        Get
            Return CStr(_dictMainString("password"))
        End Get
        Set(ByVal value As String)
            _dictMainString("password") = CStr(value)

            ' Any non-blank password turns EncryptDatabase on; a blank or whitespace-only password
            ' leaves the flag unchanged, and clearing the password does not turn encryption off.
            If value.Trim <> String.Empty Then
                EncryptDatabase = True
            End If
        End Set
    End Property

    'Given the spec, Enlist defaults to 'True', however, if we are generalizing behavior, we need to make the passed in string govern the value.
    'If no value is indicated at all in the connection string, then 'False' is the validated value.
    Public Property Enlist() As Boolean
        Get
            Dim result As Boolean = False

            ' An empty entry reads as False; a stored Boolean is turned into 'True' or 'False'
            ' text by CStr and parsed back.
            If Me._dictMainString("enlist").ToString.Trim <> String.Empty Then
                result = Boolean.Parse(CStr(_dictMainString("enlist")))
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            _dictMainString("enlist") = value
        End Set
    End Property

    'Defaults to "False".
    Public Property PersistSecurityInfo() As Boolean
        Get
            Dim result As Boolean = False

            If Me._dictMainString("persist security info").ToString.Trim <> String.Empty Then
                result = Boolean.Parse(CStr(_dictMainString("persist security info")))
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            ' True and False are both stored.
            _dictMainString("persist security info") = value
        End Set
    End Property

    'Same here as with Enlist--default to true, but otherwise, alter its value based on the string at hand.
    'Defaults to "False".
    Public Property EncryptDatabase() As Boolean
        Get
            Dim result As Boolean = False

            If Me._dictMainString("encrypt database").ToString.Trim <> String.Empty Then
                result = Boolean.Parse(CStr(_dictMainString("encrypt database")))
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            'If EncryptDatabase is true, there needs to be a password.
            If value = True Then
                ' The check reads through Password, so a password must already be set before True
                ' is accepted; setting False needs no password.
                If Me.Password Is Nothing OrElse Me.Password = String.Empty Then
                    Throw New NavigatorDataException("A password is required to encrypt the database.", Nothing)
                End If
            End If

            _dictMainString("encrypt database") = value
        End Set
    End Property

    'Max Buffer Size default to 640 (as stated in
    Public Property MaxBufferSize() As Integer
        Get
            ' The fallback matches the dictionary's starting '640' and is used only when the entry
            ' is empty.
            Dim result As Integer = 640

            If Me._dictMainString("max buffer size").ToString.Trim <> String.Empty Then
                result = Integer.Parse(CStr(_dictMainString("max buffer size")))
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            _dictMainString("max buffer size") = value
        End Set
    End Property

    'MaxDatabaseSize defaults to 128, per documentation
    Public Property MaxDatabaseSize() As Integer
        Get
            Dim result As Integer = 128

            If Me._dictMainString("max database size").ToString.Trim <> String.Empty Then
                result = Integer.Parse(CStr(_dictMainString("max database size")))
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            _dictMainString("max database size") = value
        End Set
    End Property

    Public Property Mode() As String
        Get
            ' Returns the stored text without checking it; it starts as 'read write', and Parse
            ' stores any value given for 'mode', 'file mode' or 'ssce: mode'.
            Return _dictMainString("mode")
        End Get
        Set(ByVal value As String)
            _dictMainString("mode") = value
        End Set
    End Property

    'bag defaults to 2000, per documentation
    Public Property DefaultLockTimeout() As Integer
        Get
            ' A stored Integer is read back through CStr and Integer.Parse, so setting 5000
            ' returns 5000; the entry starts as '2000'.
            Dim result As Integer = 2000

            If Me._dictMainString("default lock timeout").ToString.Trim <> String.Empty Then
                result = Integer.Parse(CStr(_dictMainString("default lock timeout")))
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            _dictMainString("default lock timeout") = value
        End Set
    End Property

    '_lockEscalation--Default value is 100, per documentation
    Public Property DefaultLockEscalation() As Integer
        Get
            Dim result As Integer = 100

            If Me._dictMainString("default lock escalation").ToString.Trim <> String.Empty Then
                result = Integer.Parse(CStr(_dictMainString("default lock escalation")))
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            _dictMainString("default lock escalation") = value
        End Set
    End Property

    '_flushInterval--Default is 10, per documentation
    Public Property FlushInterval() As Integer
        Get
            Dim result As Integer = 10

            If Me._dictMainString("flush interval").ToString.Trim <> String.Empty Then
                result = Integer.Parse(CStr(_dictMainString("flush interval")))
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            _dictMainString("flush interval") = value
        End Set
    End Property

    '_autoShrinkThreshold--Default value of 60, per doc.
    Public Property AutoShrinkThreshold() As Integer
        Get
            Dim result As Integer = 60

            If Me._dictMainString("autoshrink threshold").ToString.Trim <> String.Empty Then
                result = Integer.Parse(CStr(_dictMainString("autoshrink threshold")))
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            _dictMainString("autoshrink threshold") = value
        End Set
    End Property

    Public Property TempFileDirectory() As String
        Get
            ' No prefix or path check is applied here, unlike DataSource.
            Return CStr(_dictMainString("temp file directory"))
        End Get
        Set(ByVal value As String)
            _dictMainString("temp file directory") = value
        End Set
    End Property

    'Defaults to 128
    Public Property TempFileMaxSize() As Integer
        Get
            Dim result As Integer = 128

            If Me._dictMainString("temp file max size").ToString.Trim <> String.Empty Then
                result = Integer.Parse(CStr(_dictMainString("temp file max size")))
            End If

            Return result
        End Get
        Set(ByVal value As Integer)
            _dictMainString("temp file max size") = value
        End Set
    End Property

    '_lcid, default is nothing, per documentation
    Public Property Localedentifier() As String
        Get
            ' Kept as text; Parse takes it from 'locale identifier', 'initial lcid' or 'lcid'
            ' without checking that it is a number.
            Return CStr(_dictMainString("locale identifier"))
        End Get
        Set(ByVal value As String)
            _dictMainString("locale identifier") = value
        End Set
    End Property

    '_encryptionMode, default is nothing (platform default), per documentation
    Public Property EncryptionMode() As String
        Get
            ' Starts as 'platform default', and any text is stored without checking.
            Return _dictMainString("encryption mode")
        End Get
        Set(ByVal value As String)
            _dictMainString("encryption mode") = value
        End Set
    End Property

    Public Property CaseSensitive() As Boolean
        Get
            Dim result As Boolean = False

            ' Stored under 'casesensitive', while Parse accepts both 'casesensitive' and 'case
            ' sensitive'; an empty entry reads as False.
            If Me._dictMainString("casesensitive").ToString.Trim <> String.Empty Then
                result = Boolean.Parse(CStr(_dictMainString("casesensitive")))
            End If

            Return result
        End Get
        Set(ByVal value As Boolean)
            _dictMainString("casesensitive") = value
        End Set
    End Property

    ''' <summary>
    ''' Turns Nothing into an empty string and any other value into its CStr text, so True becomes
    ''' 'True'.
    ''' </summary>
    Private Function CheckNull(ByVal o As Object) As String
        If o Is Nothing Then
            Return ""
        End If

        Return CStr(o)
    End Function
End Class

' Stand-in for the servers that the updater (007) and CytaFen call and that can't be had here:
' the application manifest and files (plain GET), and the SOAP services ApplicationUpdates,
' LabAccess and NetsimAccess (the licence server). It listens on 127.0.0.1 only, on the port given
' on its command line, and computes every answer from its data folder. As a licence server it
' answers the connection test and refuses everything else.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Data.SqlServerCe
Imports NetsimUpdaterShared

Namespace UpdateServer

    Public Module Program
        ''' <summary>UpdateServer.exe port [dataFolder]; the data folder defaults to "data" beside the program.</summary>
        Public Sub Main(ByVal args() As String)
            Dim dataFolder As String = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
            Dim server As New Server(Integer.Parse(args(0)), dataFolder)
            server.Start()
            Console.WriteLine("UpdateServer listening on " & server.BaseUrl & " with data from " & dataFolder)
            Threading.Thread.Sleep(Threading.Timeout.Infinite)
        End Sub
    End Module

    Public Class Server
        ' The folder tokens of manifest paths, as the updater's settings name them.
        Public Const BinToken As String = "%ProgramFiles%"
        Public Const AppDataToken As String = "%AppData%"
        Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
        Private Const LicenceNs As String = "http://tempuri.org/Selnero.TE.Services/NetsimAccess"
        ' The lab tables in the order that the client's nsDBClientSync lists them.
        Private Shared ReadOnly LabTables() As String = {"LabFiles", "LabSections", "EcomLabPacks", "Files", "Labs", "Sections", "LabPacks", "EcommerceSKUs", "AppSettings", "RecentItems", "FilesTemp"}

        Private ReadOnly _listener As New HttpListener
        Private ReadOnly _dataFolder As String
        Public ReadOnly BaseUrl As String

        Public Sub New(ByVal port As Integer, ByVal dataFolder As String)
            BaseUrl = "http://127.0.0.1:" & port & "/"
            _dataFolder = Path.GetFullPath(dataFolder)
            _listener.Prefixes.Add(BaseUrl)
        End Sub

        Public Sub Start()
            CreateLabDatabase()
            _listener.Start()
            Dim t As New Threading.Thread(AddressOf Serve)
            t.IsBackground = True
            t.Start()
        End Sub

        Public Sub [Stop]()
            _listener.Close()
        End Sub

        Private Sub Serve()
            While _listener.IsListening
                Dim ctx As HttpListenerContext
                Try
                    ctx = _listener.GetContext()
                Catch ex As Exception
                    Return
                End Try
                Try
                    Handle(ctx)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.ToString())
                    Send(ctx, 500, "text/plain", Encoding.UTF8.GetBytes(ex.Message))
                End Try
            End While
        End Sub

        Private Sub Handle(ByVal ctx As HttpListenerContext)
            Dim urlPath As String = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath)
            If ctx.Request.HttpMethod = "POST" Then
                Dim request As New XmlDocument
                request.Load(ctx.Request.InputStream)
                Dim req As XmlElement = CType(request.GetElementsByTagName("Body", SoapNs)(0), XmlElement).ChildNodes.OfType(Of XmlElement).First()
                Dim op As String = req.LocalName
                Dim status As Integer = 200
                Dim body As String
                Try
                    body = "<" & op & "Response xmlns=""" & req.NamespaceURI & """><" & op & "Result>" & _
                        Global.System.Security.SecurityElement.Escape(Answer(req)) & "</" & op & "Result></" & op & "Response>"
                Catch ex As Exception
                    status = 500
                    body = "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & Global.System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
                End Try
                Send(ctx, status, "text/xml; charset=utf-8", Encoding.UTF8.GetBytes( _
                    "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs & """><soap:Body>" & body & "</soap:Body></soap:Envelope>"))
            ElseIf urlPath.Equals("/UpdateManifest.xml", StringComparison.OrdinalIgnoreCase) Then
                Send(ctx, 200, "text/xml", Manifest())
            Else
                Dim file As String = Path.GetFullPath(Path.Combine(_dataFolder, urlPath.TrimStart("/"c).Replace("/"c, Path.DirectorySeparatorChar)))
                Dim served As Boolean = file.StartsWith(Path.Combine(_dataFolder, "programfiles") & Path.DirectorySeparatorChar) OrElse _
                    file.StartsWith(Path.Combine(_dataFolder, "appdata") & Path.DirectorySeparatorChar)
                If served AndAlso IO.File.Exists(file) Then
                    Send(ctx, 200, "application/octet-stream", IO.File.ReadAllBytes(file))
                Else
                    Send(ctx, 404, "text/plain", Encoding.UTF8.GetBytes("Not found"))
                End If
            End If
        End Sub

        Private Shared Sub Send(ByVal ctx As HttpListenerContext, ByVal status As Integer, ByVal contentType As String, ByVal bytes() As Byte)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = contentType
            ctx.Response.ContentLength64 = bytes.Length
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        End Sub

        ''' <summary>The text of the operation's result; an exception becomes a SOAP fault.</summary>
        Private Function Answer(ByVal req As XmlElement) As String
            If req.NamespaceURI = LicenceNs Then
                Select Case req.LocalName
                    Case "getAssemblyVersion", "getAssemblyVersion2"
                        Return GetType(Server).Assembly.GetName().Version.ToString()
                    Case "isAuthorizedForContent"
                        Return "false"
                    Case "isAuthorizedForContent2"
                        Return "3" ' User_Not_Found: this stand-in knows no users
                End Select
                Throw New UnauthorizedAccessException("The licence server stand-in refuses " & req.LocalName & ".")
            End If
            Select Case req.LocalName
                Case "RequireNewInstaller"
                    Dim current As Long = Long.Parse(IO.File.ReadAllText(Path.Combine(_dataFolder, "installer-version.txt")).Trim())
                    Return If(Long.Parse(Arg(req, "clientInstallerVersion")) < current, "true", "false")
                Case "GetDBDesciption"
                    Return DBDescription()
                Case "GetDBRecords"
                    Return DBRecords(Arg(req, "serializedListOfRecords"))
            End Select
            Throw New NotSupportedException("Unknown operation " & req.LocalName & ".")
        End Function

        Private Shared Function Arg(ByVal req As XmlElement, ByVal name As String) As String
            Return req.ChildNodes.OfType(Of XmlElement).First(Function(e) e.LocalName = name).InnerText
        End Function

        ''' <summary>The application manifest of the bin and appdata folders, with each file's download URL.</summary>
        Private Function Manifest() As Byte()
            Dim fm As New nsFileManifest
            fm.PathToBinFolder = Path.Combine(_dataFolder, "programfiles")
            fm.PathToCommonAppDataFolder = Path.Combine(_dataFolder, "appdata")
            fm.BinEnvironmentVariable = BinToken
            fm.CommonAppDataEnvironmentVariable = AppDataToken
            Dim list As List(Of nsFileInfo) = fm.CreateManifest(New String() {fm.PathToBinFolder, fm.PathToCommonAppDataFolder}, New List(Of nsFileInfo))
            For Each fi As nsFileInfo In list
                Dim token As String = If(fi.PathToFile.StartsWith(AppDataToken), AppDataToken, BinToken)
                Dim parts() As String = fi.PathToFile.Substring(token.Length).Split(Path.DirectorySeparatorChar)
                fi.URL = BaseUrl & If(token = BinToken, "programfiles", "appdata") & String.Join("/", parts.Select(AddressOf Uri.EscapeDataString))
            Next
            Using ms As New MemoryStream
                Dim xs As New XmlSerializer(GetType(List(Of nsFileInfo)))
                xs.Serialize(ms, list)
                Return ms.ToArray()
            End Using
        End Function

        Private Function OpenLabDatabase() As SqlCeConnection
            Dim cn As New SqlCeConnection("Data Source=" & Path.Combine(_dataFolder, "labs.sdf"))
            cn.Open()
            Return cn
        End Function

        ''' <summary>Builds the lab database from the schema and the sample rows when it isn't there yet.</summary>
        Private Sub CreateLabDatabase()
            Dim db As String = Path.Combine(_dataFolder, "labs.sdf")
            If IO.File.Exists(db) Then Return
            ' SQLite takes an empty file as an empty database.
            IO.File.WriteAllBytes(db, New Byte() {})
            Using cn As SqlCeConnection = OpenLabDatabase()
                For Each script As String In New String() {"NavigatorData.sql", "labrows.sql"}
                    Using cmd As New SqlCeCommand(IO.File.ReadAllText(Path.Combine(_dataFolder, script)), cn)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End Using
        End Sub

        ''' <summary>ID and ModifiedUTC of each table's rows; tables without them are described empty.</summary>
        Private Function DBDescription() As String
            Dim tables As New List(Of List(Of nsDBDescriptor))
            Using cn As SqlCeConnection = OpenLabDatabase()
                For Each table As String In LabTables
                    Dim rows As New List(Of nsDBDescriptor)
                    Try
                        Using cmd As New SqlCeCommand("select ID, ModifiedUTC from " & table & " order by ID", cn)
                            Using dr As SqlCeDataReader = cmd.ExecuteReader()
                                While dr.Read()
                                    rows.Add(New nsDBDescriptor(dr.GetInt32(0), dr.GetDateTime(1)))
                                End While
                            End Using
                        End Using
                    Catch ex As Exception
                        ' Tables without ID and ModifiedUTC are not described, as on the client.
                    End Try
                    tables.Add(rows)
                Next
            End Using
            Return New nsDBClientSync("").SerializeObject(tables)
        End Function

        ''' <summary>The full rows, per table, of the IDs that the client asks for.</summary>
        Private Function DBRecords(ByVal serializedIds As String) As String
            Dim sync As New nsDBClientSync("")
            Dim ids As List(Of List(Of String)) = CType(sync.DeserializeObject(serializedIds), List(Of List(Of String)))
            Dim records As New List(Of List(Of Object))
            Using cn As SqlCeConnection = OpenLabDatabase()
                For i As Integer = 0 To LabTables.Length - 1
                    Dim rows As New List(Of Object)
                    If i < ids.Count AndAlso ids(i).Count > 0 Then
                        Using cmd As New SqlCeCommand("", cn)
                            Dim names As New List(Of String)
                            For n As Integer = 0 To ids(i).Count - 1
                                Dim p As System.Data.Common.DbParameter = cmd.CreateParameter()
                                p.ParameterName = "@id" & n
                                p.Value = Integer.Parse(ids(i)(n))
                                cmd.Parameters.Add(p)
                                names.Add(p.ParameterName)
                            Next
                            cmd.CommandText = "select * from " & LabTables(i) & " where ID in (" & String.Join(", ", names) & ") order by ID"
                            Using dr As SqlCeDataReader = cmd.ExecuteReader()
                                While dr.Read()
                                    Dim values(dr.FieldCount - 1) As Object
                                    dr.GetValues(values)
                                    rows.Add(values)
                                End While
                            End Using
                        End Using
                    End If
                    records.Add(rows)
                Next
            End Using
            Return sync.SerializeObject(records)
        End Function
    End Class

End Namespace

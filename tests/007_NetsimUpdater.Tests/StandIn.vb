Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports NUnit.Framework

''' <summary>
''' Starts the UpdateServer stand-in on a free loopback port and points the updater's service
''' settings at it (the config file is read before the port is known).
''' </summary>
<SetUpFixture>
Public Class StandIn
    Public Shared Server As UpdateServer.Server

    <OneTimeSetUp>
    Public Sub StartServer()
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Server = New UpdateServer.Server(port, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
        Server.Start()
        Dim settings As SettingsBase = CType(Type.GetType("NetsimUpdater.My.MySettings, NetsimUpdater").GetProperty("Default").GetValue(Nothing), SettingsBase)
        For Each service As String In New String() {"netsimaccess_NetsimAccess", "helpers_Helpers", "labaccess_LabAccess", "applicationupdates_ApplicationUpdates"}
            settings("Updater_" & service) = Server.BaseUrl & service.Split("_"c)(1) & ".asmx"
        Next
    End Sub

    ''' <summary>
    ''' Runs a Shared check in an application domain whose config file points CytaFen's licence
    ''' server at the stand-in (the program's own config file, with the stand-in's port), and returns what the check stored as "result".
    ''' </summary>
    Public Shared Function InLicenceDomain(ByVal check As CrossAppDomainDelegate, ByVal data As String) As Object
        Dim cfg As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".config")
        Dim programConfig As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NetsimUpdater.exe.config")
        File.WriteAllText(cfg, Regex.Replace(File.ReadAllText(programConfig), "http://127\.0\.0\.1:\d+/", Server.BaseUrl))
        Dim domain As AppDomain = AppDomain.CreateDomain("licence", Nothing, New AppDomainSetup With {.ApplicationBase = AppDomain.CurrentDomain.BaseDirectory, .ConfigurationFile = cfg})
        Try
            domain.SetData("data", data)
            domain.DoCallBack(check)
            Return domain.GetData("result")
        Finally
            AppDomain.Unload(domain)
            File.Delete(cfg)
        End Try
    End Function

    <OneTimeTearDown>
    Public Sub StopServer()
        Server.Stop()
    End Sub
End Class

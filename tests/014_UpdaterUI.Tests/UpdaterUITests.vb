Imports System.Configuration
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Data.SqlServerCe
Imports System.Windows.Forms
Imports NUnit.Framework

''' <summary>
''' Drives the updater window as a user would, against the UpdateServer stand-in on a free port:
''' the test host's config file (read by CytaFen) is u2's own with the stand-in's port, and the
''' updater's own service settings are pointed at it here.
''' </summary>
<TestFixture>
Public Class UpdaterUITests
    ''' <summary>
    ''' The test output folder, holding the served data and the u2.exe.config template.
    ''' </summary>
    Private Shared ReadOnly Base As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' The tree the server offers as application data. The download test compares each file in it
    ''' with what the updater installed.
    ''' </summary>
    Private Shared ReadOnly ServedAppData As String = Path.Combine(Base, "data", "appdata")
    ''' <summary>
    ''' The test host's own config file. It is written in setup and deleted in teardown.
    ''' </summary>
    Private Shared ReadOnly Config As String = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
    Private _server As UpdateServer.Server
    Private _dir As String
    Private _navigator As String
    Private _netsim As String

    <OneTimeSetUp>
    Public Sub StartServer()
        ' Binding to port 0 lets the OS choose a free port. The probe is stopped before the server
        ' starts, so the server can bind that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        _server = New UpdateServer.Server(CType(probe.LocalEndpoint, Net.IPEndPoint).Port, Path.Combine(Base, "data"))
        probe.Stop()
        _server.Start()
        ' Every loopback URL with a port in the template is replaced by the server's base URL. The
        ' replaced text ends in "/", and the settings below append file names directly after it.
        File.WriteAllText(Config, Regex.Replace(File.ReadAllText(Path.Combine(Base, "u2.exe.config")), "http://127\.0\.0\.1:\d+/", _server.BaseUrl))
        ' The updater library's settings object is reached by reflection. Each key "Updater_" plus
        ' the service name gets BaseUrl plus the part after "_" plus ".asmx", so "helpers_Helpers"
        ' gives "…/Helpers.asmx".
        Dim settings As SettingsBase = CType(Type.GetType("NetsimUpdater.My.MySettings, NetsimUpdater").GetProperty("Default").GetValue(Nothing), SettingsBase)
        For Each service As String In New String() {"netsimaccess_NetsimAccess", "helpers_Helpers", "labaccess_LabAccess", "applicationupdates_ApplicationUpdates"}
            settings("Updater_" & service) = _server.BaseUrl & service.Split("_"c)(1) & ".asmx"
        Next
        UpdaterUI.My.Settings("ManifestURL") = _server.BaseUrl & "UpdateManifest.xml"
        UpdaterUI.My.Settings("InstallerVersionNumber") = 3L
    End Sub

    <OneTimeTearDown>
    Public Sub StopServer()
        _server.Stop()
        ' Deleting the written config leaves no redirected URLs behind for other test runs.
        File.Delete(Config)
    End Sub

    ''' <summary>
    ''' Empty databases and a command set where frmUpdates looks for them: the all-users data folder
    ''' cut at "Selnero Software" (in a test host the program's company name isn't in that path).
    ''' </summary>
    <SetUp>
    Public Sub MakeDatabases()
        ' A unique folder per test keeps installed files from earlier tests out of the
        ' comparisons.
        _dir = Path.Combine(Path.GetTempPath(), "u2" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(_dir, "bin"))
        Directory.CreateDirectory(Path.Combine(_dir, "appdata"))
        ' The company name in the shared data path is replaced by the folder name the form
        ' expects. The path is then cut just after that name, and "Navigator" is added.
        Dim data As String = FileIO.SpecialDirectories.AllUsersApplicationData.Replace(UpdaterUI.My.Application.Info.CompanyName, "Selnero Software")
        _navigator = Path.Combine(data.Substring(0, data.IndexOf("Selnero Software") + "Selnero Software".Length), "Navigator")
        Directory.CreateDirectory(_navigator)
        ' The command-set folder is a sibling of the Navigator folder.
        _netsim = Path.Combine(Path.GetDirectoryName(_navigator), "Selnero Netsim 8.0")
        Directory.CreateDirectory(_netsim)
        File.WriteAllText(Path.Combine(_netsim, "mscon43.dll"), "old command set")
        ' Both databases get the same schema script. The proxy test puts its settings in the
        ' custom one.
        For Each db As String In New String() {"NavigatorData.sdf", "NavigatorData_custom.sdf"}
            File.WriteAllBytes(Path.Combine(_navigator, db), New Byte() {})
            Sql(db, File.ReadAllText(Path.Combine(Base, "data", "NavigatorData.sql")))
        Next
    End Sub

    <TearDown>
    Public Sub RemoveDatabases()
        ' The Navigator and command-set folders lie outside _dir, so each needs its own recursive
        ' delete.
        Directory.Delete(_dir, True)
        Directory.Delete(_navigator, True)
        Directory.Delete(_netsim, True)
    End Sub

    ''' <summary>
    ''' Opens a new connection on each call and returns the first column of the first row, for
    ''' example a count.
    ''' </summary>
    Private Function Sql(ByVal db As String, ByVal text As String) As Object
        Using cn As New SqlCeConnection("Data Source=" & Path.Combine(_navigator, db))
            cn.Open()
            Return New SqlCeCommand(text, cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>The window as u2 opens it, with its application folders moved to the test's own.</summary>
    Private Function OpenForm() As UpdaterUI.frmUpdates
        Dim frm As New UpdaterUI.frmUpdates
        ' The updater's paths are set before the window is shown.
        frm.ctrlDownloadUpdates.ApplicationUpdater.ApplicationPath = Path.Combine(_dir, "bin")
        frm.ctrlDownloadUpdates.ApplicationUpdater.CommonAppDataPath = Path.Combine(_dir, "appdata")
        frm.Show()
        Return frm
    End Function

    ''' <summary>
    ''' Clicks the wizard's button and waits while a check for updates runs. A modal dialog is closed
    ''' and fails the test instead of blocking it.
    ''' </summary>
    Private Shared Sub NextStep(ByVal frm As UpdaterUI.frmUpdates)
        Dim dialogs As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread. It only runs while the loop below pumps
        ' messages with DoEvents, and it closes any modal dialog while recording its title.
        Using closer As New Timer With {.Interval = 1000}
            AddHandler closer.Tick, Sub()
                                        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                                            dialogs.Add(dialog.Text)
                                            dialog.Close()
                                        Next
                                    End Sub
            closer.Start()
            frm.btnNext.PerformClick()
            ' A check or download disables btnNext until it finishes. Waiting stops when the
            ' button is enabled again or after 60 seconds.
            Dim limit As DateTime = DateTime.Now.AddSeconds(60)
            Do
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop Until frm.btnNext.Enabled OrElse DateTime.Now > limit
        End Using
        ' The recorded dialog titles appear in the failure message.
        Assert.IsEmpty(dialogs, "modal dialogs shown")
    End Sub

    <Test>
    Public Sub StartReadsProxyAndCredentialsFromCustomDatabase()
        ' Per the assertions, ProxyMethod '1' selects the manual proxy, and the address and port
        ' are shown joined by a colon.
        Sql("NavigatorData_custom.sdf", "INSERT INTO AppSettings ([Key], Value, Category) VALUES " & _
            "('CustomerEmail', 'student@example.com', 'ACTIVATION'), ('CustomerKey', 'KEY-1', 'ACTIVATION'), " & _
            "('ProxyMethod', '1', 'PROXY'), ('PROXYADDRESS', 'proxy.example', 'PROXY'), ('PROXYPORT', '3128', 'PROXY'), ('PROXYUSER', 'jo', 'PROXY')")
        Using frm As UpdaterUI.frmUpdates = OpenForm()
            Assert.IsTrue(frm.ctrlProxy.radManualProxy.Checked)
            Assert.AreEqual("proxy.example:3128", frm.ctrlProxy.TextBox1.Text)
            Assert.AreEqual("jo", frm.ctrlProxy.TextBox2.Text)
            Assert.AreEqual("student@example.com", frm.ctrlActivationCredentials.txtCredentialUsername.Text)
            Assert.AreEqual("KEY-1", frm.ctrlActivationCredentials.txtCredentialActivationKey.Text)
        End Using
    End Sub

    <Test>
    Public Sub ManualProxyAndEnteredCredentialsGoToTheUpdaters()
        Using frm As UpdaterUI.frmUpdates = OpenForm()
            frm.ctrlProxy.radManualProxy.Checked = True
            ' The authority is host:port of the local server, so the proxy address read back is
            ' BaseUrl.
            frm.ctrlProxy.TextBox1.Text = New Uri(_server.BaseUrl).Authority
            frm.ctrlProxy.TextBox2.Text = "jo"
            frm.ctrlActivationCredentials.chkEditCredentials.Checked = True
            ' The surrounding spaces must be trimmed before the name reaches the command updater.
            frm.ctrlActivationCredentials.txtCredentialUsername.Text = " new@example.com "
            NextStep(frm)
            Assert.AreEqual(_server.BaseUrl, frm.Proxy.Proxy.Address.ToString())
            Assert.AreEqual("jo", frm.Proxy.ProxyUsername)
            Assert.AreEqual("new@example.com", frm.ctrlListUpdates.CommandUpdater.ActivationCredentials.Username)
            Assert.AreEqual("Download Updates", frm.btnNext.Text)
        End Using
    End Sub

    <Test>
    Public Sub CheckListsApplicationLabAndCommandSetUpdates()
        Using frm As UpdaterUI.frmUpdates = OpenForm()
            NextStep(frm)
            Dim nodes As New List(Of String)
            For Each n As TreeNode In frm.ctrlListUpdates.trvwListUpdates.Nodes
                nodes.Add(n.Text)
                For Each child As TreeNode In n.Nodes
                    ' Children follow their parent, with each child cut to its first word.
                    nodes.Add(child.Text.Split(" "c)(0))
                Next
            Next
            Assert.AreEqual("Download Updates", frm.btnNext.Text)
            Assert.AreEqual(New String() {"New Command Set Available", "Lab Updates (5)", "Application Updates (2)", "readme.txt", "lab1.txt"}, nodes)
        End Using
    End Sub

    <Test>
    Public Sub DownloadInstallsUpdatesAndLicenceCheckRefusesCommandSet()
        Using frm As UpdaterUI.frmUpdates = OpenForm()
            NextStep(frm)
            ' The first step checks for updates and the second downloads them.
            NextStep(frm)
            Dim status As String = frm.ctrlDownloadUpdates.txtDownloadStatus.Text
            Assert.AreEqual("Exit", frm.btnNext.Text)
            StringAssert.Contains("Authorization check failed for command set update", status)
            ' The licence check reports User_Not_Found, so the command set is refused while the
            ' lab and application updates still go ahead.
            Assert.AreEqual(NetsimUpdater.nsCommandSetUpdater.IsAuthorizedReturnCodesEnum.User_Not_Found, frm.ctrlDownloadUpdates.CommandUpdater.IsAuthorizedForContent)
            StringAssert.Contains("Lab updates complete.", status)
        End Using
        ' Checked after the form is disposed: readme.txt in the bin folder must match the served
        ' file, and every served appdata file must appear under the same relative path.
        Assert.AreEqual(File.ReadAllText(Path.Combine(Base, "data", "programfiles", "readme.txt")), File.ReadAllText(Path.Combine(_dir, "bin", "readme.txt")))
        For Each served As String In Directory.GetFiles(ServedAppData, "*", SearchOption.AllDirectories)
            FileAssert.AreEqual(served, Path.Combine(_dir, "appdata", served.Substring(ServedAppData.Length + 1)))
        Next
        ' The main database must now hold two labs.
        Assert.AreEqual(2L, Sql("NavigatorData.sdf", "select count(*) from Labs"))
    End Sub
End Class

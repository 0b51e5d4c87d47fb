Imports System.IO
Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports NUnit.Framework
Imports NetsimUpdater

' Form1 and the critical-update step show modal dialogs: one that blocks a test fails it instead.
<Assembly: Timeout(120000)>

<TestFixture>
Public Class UpdaterTests
    ''' <summary>
    ''' Root of the scratch folder for one test, set in MakeDir and removed with everything under it
    ''' in RemoveDir, so no file carries over from one test to the next.
    ''' </summary>
    Private _dir As String

    <SetUp>
    Public Sub MakeDir()
        ' A GUID in "N" form is 32 hex digits with no dashes, so every test gets its own folder
        ' name under the temp path.
        _dir = Path.Combine(Path.GetTempPath(), "nsupd" & Guid.NewGuid().ToString("N"))
        ' app is the folder the updater treats as the install folder and appdata its shared data
        ' folder; NewAppUpdater points the updater at both.
        Directory.CreateDirectory(Path.Combine(_dir, "app"))
        Directory.CreateDirectory(Path.Combine(_dir, "appdata"))
    End Sub

    <TearDown>
    Public Sub RemoveDir()
        ' The delete is recursive, so downloaded files and their subfolders, such as appdata\labs,
        ' go with the folder.
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>
    ''' Reads the server's copy of a file from the data folder under the test assembly's base
    ''' directory; this is the content a local file must have after an update.
    ''' </summary>
    Private Function ServerFile(ByVal relative As String) As String
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", relative))
    End Function

    ''' <summary>
    ''' Builds an updater whose paths are the scratch folders and whose two path variables are
    ''' UpdateServer.Server's BinToken and AppDataToken, so the updater and the server agree on
    ''' them; the manifest is fetched from StandIn.Server.BaseUrl.
    ''' </summary>
    Private Function NewAppUpdater() As nsApplicationUpdater
        Dim au As New nsApplicationUpdater
        au.ApplicationPath = Path.Combine(_dir, "app")
        au.CommonAppDataPath = Path.Combine(_dir, "appdata")
        au.BinEnvironmentVariable = UpdateServer.Server.BinToken
        au.CommonAppDataEnvironmentVariable = UpdateServer.Server.AppDataToken
        au.ManifestURL = StandIn.Server.BaseUrl & "UpdateManifest.xml"
        ' An outdated readme.txt in the install folder gives the update list one existing file to
        ' replace, and its text is what the wrong-hash test expects to survive.
        File.WriteAllText(Path.Combine(_dir, "app", "readme.txt"), "old release notes")
        Return au
    End Function

    <Test>
    Public Sub ApplicationUpdatesAreListedDownloadedAndSwappedIn()
        Dim au As nsApplicationUpdater = NewAppUpdater()
        ' Compared as a set, so the order CreateUpdateList returns doesn't matter: readme.txt
        ' differs from the server and lab1.txt is missing locally.
        Dim updates As List(Of NetsimUpdaterShared.nsFileInfo) = au.CreateUpdateList()
        CollectionAssert.AreEquivalent(New String() {"readme.txt", "lab1.txt"}, updates.Select(Function(f) f.FileName))

        au.RetrieveUpdates(updates)
        ' After RetrieveUpdates each file sits at its own destination with the server's content:
        ' readme.txt in app, lab1.txt under appdata\labs.
        Assert.AreEqual(ServerFile(Path.Combine("programfiles", "readme.txt")), File.ReadAllText(Path.Combine(_dir, "app", "readme.txt")))
        Assert.AreEqual(ServerFile(Path.Combine("appdata", "labs", "lab1.txt")), File.ReadAllText(Path.Combine(_dir, "appdata", "labs", "lab1.txt")))
        ' Listing again right after the download yields nothing, which shows the swapped-in files
        ' now match what the manifest asks for.
        Assert.IsEmpty(au.CreateUpdateList())
    End Sub

    <Test>
    Public Sub DownloadWithWrongHashIsNotSwappedIn()
        Dim au As nsApplicationUpdater = NewAppUpdater()
        Dim failed As String = Nothing
        ' The handler stores the message of FileIntegrityCheckFailed; if failed is still Nothing
        ' afterwards, the event never fired.
        AddHandler au.FileIntegrityCheckFailed, Sub(m) failed = m
        ' Only readme.txt is kept, so just the file that already exists locally is downloaded.
        Dim updates As List(Of NetsimUpdaterShared.nsFileInfo) = au.CreateUpdateList().Where(Function(f) f.FileName = "readme.txt").ToList()
        ' A hash that no download can match forces the integrity check to fail.
        updates(0).Hash = "tampered"
        au.RetrieveUpdates(updates)
        Assert.IsNotNull(failed)
        ' The local file still holds the text NewAppUpdater wrote, so the failed download was not
        ' put in its place.
        Assert.AreEqual("old release notes", File.ReadAllText(Path.Combine(_dir, "app", "readme.txt")))
    End Sub

    <Test>
    Public Sub NewInstallerIsRequiredOnlyBelowTheServersVersion()
        ' This updater is left without paths or a manifest URL; the check uses only the version
        ' number it is given.
        Dim au As New nsApplicationUpdater
        Assert.IsTrue(au.RequireNewInstaller(2))
        Assert.IsFalse(au.RequireNewInstaller(3))
    End Sub

    ''' <summary>An empty lab database with one outdated lab and one the server no longer has.</summary>
    Private Function NewLabDatabase() As String
        ' A zero-length file is written first; the connection then opens it and the schema script
        ' builds the tables.
        Dim db As String = Path.Combine(_dir, "labs.sdf")
        File.WriteAllBytes(db, New Byte() {})
        Using cn As New SqlCeConnection("Data Source=" & db)
            cn.Open()
            Dim schema As String = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "NavigatorData.sql"))
            ' The schema script and both inserts run as one command text; lab 2 carries an old
            ' name and ModifiedUTC, and lab 9 has SKU LAB-GONE.
            Using cmd As New SqlCeCommand(schema & _
                "INSERT INTO Labs (ID, SKU, Name, CompiledCurriculum, ExclusiveCurriculum, ModifiedUTC) VALUES (2, 'LAB-OSPF2', 'Old name', 1, '', '2020-01-01 00:00:00');" & _
                "INSERT INTO Labs (ID, SKU, Name, CompiledCurriculum, ExclusiveCurriculum, ModifiedUTC) VALUES (9, 'LAB-GONE', 'Withdrawn', 1, '', '2020-01-01 00:00:00');", cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return db
    End Function

    Private Function LabNames(ByVal db As String) As List(Of String)
        Dim names As New List(Of String)
        Using cn As New SqlCeConnection("Data Source=" & db)
            cn.Open()
            ' Ordered by ID so the names line up with expected arrays, lab 1 before lab 2.
            Using cmd As New SqlCeCommand("select Name from Labs order by ID", cn)
                Using dr As SqlCeDataReader = cmd.ExecuteReader()
                    While dr.Read()
                        names.Add(dr.GetString(0))
                    End While
                End Using
            End Using
        End Using
        Return names
    End Function

    <Test>
    Public Sub LabUpdatesAreListedAndWrittenIntoTheLocalDatabase()
        Dim db As String = NewLabDatabase()
        Dim lu As New nsLabUpdater("Data Source=" & db)
        Dim statuses As New List(Of nsLabUpdater.LabUpdateStatusEnum)
        ' Every status raised is collected, but only the last one is checked.
        AddHandler lu.LabUpdateStatusChanged, Sub(s) statuses.Add(s)
        Dim updates As List(Of List(Of String)) = lu.CreateUpdateList()
        ' Labs is the fifth table: lab 1 is new, lab 2 changed on the server.
        CollectionAssert.AreEqual(New String() {"1", "2"}, updates(4))
        ' DownloadUpdates takes the same nested list CreateUpdateList returned, one inner list of
        ' row IDs per table.
        lu.DownloadUpdates(updates)
        Assert.AreEqual(nsLabUpdater.LabUpdateStatusEnum.DATABASE_UPDATED, statuses.Last())
        ' Lab 1 was added and lab 2 renamed, and only two names remain, so lab 9 is no longer in
        ' the table.
        CollectionAssert.AreEqual(New String() {"Single-area OSPF", "Multi-area OSPF"}, LabNames(db))
        ' A reply that holds any other type is refused, not made.
        Dim sync As New NetsimUpdaterShared.nsDBClientSync("Data Source=" & db)
        Assert.IsNull(sync.DeserializeObject(sync.SerializeObject(New Version(1, 2))))
    End Sub

    <Test>
    Public Sub FormUpdateLabsUpdatesTheChosenDatabase()
        Dim db As String = NewLabDatabase()
        ' The form is shown and driven through its named controls; the click finishes the update
        ' before Using disposes the form, since the database is checked after it.
        Using f As New Form1
            f.Show()
            f.Controls("txtSqlCeDB").Text = db
            CType(f.Controls("btnUpdateLabs"), Button).PerformClick()
        End Using
        ' The result is the same as when nsLabUpdater is called directly.
        CollectionAssert.AreEqual(New String() {"Single-area OSPF", "Multi-area OSPF"}, LabNames(db))
    End Sub

    ''' <summary>
    ''' Shared and without parameters: it reads the file path from the current domain's "data" slot
    ''' and hands back, through the "result" slot, an array of availability, authorisation code and
    ''' download outcome.
    ''' </summary>
    Private Shared Sub CheckCommandSet()
        Dim path As String = CStr(AppDomain.CurrentDomain.GetData("data"))
        Dim cs As New nsCommandSetUpdater
        Dim available As Boolean = cs.IsNewCommandSetAvailable(path, "NS-PRO")
        ' Array items are evaluated left to right, so IsAuthorizedForContent is read after the
        ' availability check and before DownloadCommandSet runs.
        AppDomain.CurrentDomain.SetData("result", New Object() {available, cs.IsAuthorizedForContent, cs.DownloadCommandSet("user@example.com", "pw", "NS-PRO", path)})
    End Sub

    <Test>
    Public Sub CommandSetIsRefusedByTheLicenceServer()
        ' IO.Path is written out because the local variable path hides the Path class in this
        ' method; VB names ignore case.
        Dim path As String = IO.Path.Combine(_dir, "mscon43.dll")
        File.WriteAllText(path, "old command set")
        Dim result() As Object = CType(StandIn.InLicenceDomain(AddressOf CheckCommandSet, path), Object())
        Assert.IsTrue(CBool(result(0)), "a refused hash check counts as an update")
        Assert.AreEqual(nsCommandSetUpdater.IsAuthorizedReturnCodesEnum.User_Not_Found, result(1))
        Assert.IsFalse(CBool(result(2)))
        ' The download was refused, so the local command set keeps the text written above.
        Assert.AreEqual("old command set", File.ReadAllText(path))
    End Sub
End Class

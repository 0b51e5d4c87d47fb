Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.IO
Imports NUnit.Framework
Imports NavigatorDataUtil

<TestFixture>
Public Class NavigatorDataTests
    ''' <summary>
    ''' Scratch folder for the databases, INI and lab files of one test, made in SetUp and deleted
    ''' in TearDown.
    ''' </summary>
    Private _dir As String
    ''' <summary>
    ''' One logger shared by every DataManagement instance and validation call in the fixture.
    ''' </summary>
    Private ReadOnly _log As log4net.ILog = log4net.LogManager.GetLogger("test")

    <SetUp>
    Public Sub SetUp()
        _dir = Path.Combine(Path.GetTempPath(), "nd" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(_dir)
    End Sub

    <TearDown>
    Public Sub TearDown()
        Directory.Delete(_dir, True)
    End Sub

    ''' <summary>A new database made from the schema that ships with 010.</summary>
    Private Function NewDb(ByVal name As String) As DbConnection
        ' An empty file is written and opened with password x; the schema file beside the test
        ' assembly is split on semicolons and each non-blank statement runs by itself.
        Dim file As String = Path.Combine(_dir, name & ".sdf")
        IO.File.WriteAllBytes(file, New Byte() {})
        Dim conn As New SqlCeConnection("Data Source=" & file & ";Password=x")
        conn.Open()
        Dim cmd As DbCommand = conn.CreateCommand()
        For Each sql As String In IO.File.ReadAllText(Path.Combine(TestContext.CurrentContext.TestDirectory, "NavigatorData.sql")).Split(";"c)
            If sql.Trim <> "" Then
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End If
        Next
        ' Closed before it is returned, so helpers such as Exec open it themselves when they need
        ' it.
        conn.Close()
        Return conn
    End Function

    ''' <summary>A lab pack INI with one section holding two labs, and their files.</summary>
    Private Function WriteLabPack() As String
        ' Writes a file in the scratch folder and returns its full path, which the INI then holds
        ' as a link or topfile value.
        Dim writeFile = Function(name As String, text As String)
                    Dim p As String = Path.Combine(_dir, name)
                    IO.File.WriteAllText(p, text)
                    Return p
                End Function
        ' General section: pack SKU 1200000 with one section; SECTION0 has 2 entries and section
        ' SKU 1201000.
        Dim ini As String = "[General]" & vbLf & "tabtitle=Pack One" & vbLf & "sku=1200000" & vbLf & "NumOfSections=1" & vbLf &
            "[SECTION0]" & vbLf & "numberofentries=2" & vbLf & "sectionname=Routing" & vbLf & "sku=1201000" & vbLf
        ' Entries are numbered from 0 and SKUs from 1: i = 0 gives sku0=1201001 with lab0.pdf and
        ' lab0.top, and i = 1 gives sku1=1201002.
        For i As Integer = 0 To 1
            ini &= "sku" & i & "=120100" & (i + 1) & vbLf & "lab" & i & "=Lab " & i & vbLf & "description" & i & "=Desc " & i & vbLf &
                "link" & i & "=" & writeFile("lab" & i & ".pdf", "text of lab " & i) & vbLf &
                "topfile" & i & "=" & writeFile("lab" & i & ".top", "topology " & i) & vbLf
        Next
        ' The INI is written last and its path returned for Import_LabPack.
        Return writeFile("pack.ini", ini)
    End Function

    <Test>
    Public Sub ImportLabPack_ThenReadBack()
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb("a"), _log)
        dm.Import_LabPack(WriteLabPack())
        ' Read back by pack SKU: lab 0 keeps SKU 1201001, section name Routing, and the exact
        ' bytes of its PDF and topology files.
        Dim lpx As LabPackX = dm.DbToLabPackX("1200000")
        Assert.AreEqual("Pack One", lpx.LabPackName)
        Assert.AreEqual(2, lpx.Count)
        Assert.AreEqual("1201001", lpx.Labs(0).LabSKU)
        Assert.AreEqual("Routing", lpx.Labs(0).SectionName)
        Assert.AreEqual("text of lab 0", Text.Encoding.UTF8.GetString(lpx.Labs(0).LabDocumentation.Data))
        Assert.AreEqual("topology 1", Text.Encoding.UTF8.GetString(lpx.Labs(1).TopologyFile.Data))
        ' Copy(False) keeps each lab's LabModUTC, and making the copy leaves the source pack's
        ' value as it was.
        Dim stamped As LabPackX = dm.DbToLabPackX("1200000", False)
        Dim labModUtc As Date = stamped.Labs(0).LabModUTC
        Assert.AreEqual(labModUtc, stamped.Copy(False).Labs(0).LabModUTC)
        Assert.AreEqual(labModUtc, stamped.Labs(0).LabModUTC)
    End Sub

    Private Shared Function Files(ByVal top As String) As NavigatorFileCollection
        Dim c As New NavigatorFileCollection
        ' One topology file named net.top whose bytes are the given text, so tests can tell
        ' versions apart by decoding it.
        c.Add(New NavigatorFile("net.top", Text.Encoding.UTF8.GetBytes(top), NavigatorFile.FileType.Topology))
        Return c
    End Function

    <Test>
    Public Sub LabPackAndLabFiles_LoadIntoAnotherDatabase()
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb("a"), _log)
        dm.Import_LabPack(WriteLabPack())
        Dim lpx As LabPackX = dm.DbToLabPackX("1200000")
        ' The pack and its first lab are written to .lpx and .labx files in the scratch folder, to
        ' be loaded into a second database.
        Dim lpxPath As String = lpx.ToFile(_dir, "pack.lpx")
        Dim labPath As String = lpx.Labs(0).ToFile(_dir, "lab.labx")

        Dim dm2 As New DataManagement(DatabaseType.Custom, NewDb("b"), _log)
        dm2.LabXToDb(LabX.FromFile(labPath, _log), DatabaseType.Custom, False, Nothing)
        ' Loading the single lab leaves exactly one Lab row in the second database.
        Assert.AreEqual(1, DataManagement.GetDbTableCounts(dm2.Linq.Connection)(NavigatorTable.Lab))
        Dim loaded As LabPackX = LabPackX.FromFile(lpxPath, _log)
        Assert.AreEqual(2, loaded.Count)
        ' The whole pack is loaded over the lab already present and still reads back with 2 labs,
        ' so that lab was not added twice.
        dm2.LabPackXToDb(loaded, DatabaseType.Custom, True, Nothing)
        Dim back As LabPackX = dm2.DbToLabPackX("1200000")
        Assert.AreEqual(2, back.Count)
        ' LabPacksAreEqual compares the pack from the first database with the one read back from
        ' the second.
        Assert.IsTrue(DataManagement.LabPacksAreEqual(lpx, back))
        ' A pack or lab loaded from file has no logger; a missing folder gives Nothing.
        Assert.IsNull(loaded.ToFile(Path.Combine(_dir, "missing")))
        Assert.IsNull(LabX.FromFile(labPath, _log).ToFile(Path.Combine(_dir, "missing")))
    End Sub

    <Test>
    Public Sub InsertUpdateShareDelete()
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb("a"), _log)
        ' Pack 1300000 with sections 1301000 and 1302000; lab 1301001 goes into the first with
        ' topology text old.
        dm.Insert_LabPack("1300000", "Pack", "d", 1, Nothing)
        dm.Insert_Section("1300000", "1301000", "Sect", 1, Nothing)
        dm.Insert_Section("1300000", "1302000", "Other", 2, Nothing)
        dm.Insert_Lab("1301000", "1301001", "Lab", "d", "None", 0, 0, 1, Date.UtcNow, Files("old"), Nothing)

        dm.Update_LabPack("1300000", "Pack2", "", 2, Nothing)
        dm.Update_Section("1301000", "Sect2", 3, Nothing)
        ' Update_Lab replaces the topology with text new and sets StartPage to 4, both read back
        ' below.
        dm.Update_Lab("1301001", "Lab2", "d2", "None", 4, 0, 5, Files("new"), Nothing)
        Dim lpx As LabPackX = dm.DbToLabPackX("1300000")
        Assert.AreEqual("Pack2", lpx.LabPackName)
        Assert.AreEqual("Sect2", lpx.Labs(0).SectionName)
        Assert.AreEqual("Lab2", lpx.Labs(0).LabName)
        Assert.AreEqual(4, lpx.Labs(0).StartPage)
        Assert.AreEqual("new", Text.Encoding.UTF8.GetString(lpx.Labs(0).TopologyFile.Data))

        ' Sharing puts the lab in section 1302000 as well; DbToLabX then reports the section it
        ' was fetched through, Other.
        dm.Share_Lab("1301001", "1302000", Nothing)
        Assert.IsTrue(dm.IsLabShared("1301001"))
        Assert.AreEqual("Other", dm.DbToLabX("1302000", "1301001", True, Nothing).SectionName)
        ' While shared, the pack lists the one lab once per section, so its copy counts 2.
        Assert.AreEqual(2, dm.DbToLabPackX("1300000").Copy().Count)
        dm.Unshare_Lab("1301001", "1302000", Nothing)
        Assert.IsFalse(dm.IsLabShared("1301001"))

        ' Deleting the pack also removes the remaining section 1301000, since every table count
        ' ends at 0.
        dm.Delete_Lab("1301000", "1301001", Nothing)
        dm.Delete_Section("1302000", Nothing)
        dm.Delete_LabPack("1300000", Nothing)
        Assert.IsNull(dm.GetLabPack("1300000"))
        Assert.IsTrue(DataManagement.GetDbTableCounts(dm.Linq.Connection).Values.All(Function(v) v = 0))
    End Sub

    <Test>
    Public Sub UpdateLab_QueuedDeleteWithNoStoredFiles()
        Dim dm = PackWithLab()
        ' The lab's only stored file is deleted first, so the queued delete of net.top below finds
        ' no row and reports 0 rows affected.
        dm.Delete_File(dm.Linq.Labs.Single().ID, dm.Linq.Files.Single().ID, Nothing)
        Dim gone As NavigatorFileCollection = Files("top")
        gone(0).MarkedOperation = NavigatorFile.MarkedOperationType.Delete
        Assert.AreEqual(0, dm.Update_Lab("1301001", "Lab", "d", "None", 0, 0, 1, gone, Nothing).FileResults.Single().RowsAffected_Files)
    End Sub

    <Test>
    Public Sub InsertLab_RtrListedBeforeItsNwcAndAFileGivenByPathAlone()
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb("a"), _log)
        dm.Insert_LabPack("1300000", "Pack", "d", 1, Nothing)
        dm.Insert_Section("1300000", "1301000", "Sect", 1, Nothing)
        Dim c As NavigatorFileCollection = Files("top")
        ' The rtr file is added before the nwc it goes with; Insert_Lab still succeeds and returns
        ' the new lab's ID.
        c.Add(New NavigatorFile("net1.rtr", New Byte() {1}, NavigatorFile.FileType.GradingRTR))
        c.Add(New NavigatorFile("net.nwc", New Byte() {2}, NavigatorFile.FileType.GradingNWC))
        File.WriteAllText(Path.Combine(_dir, "notes.txt"), "n")
        ' This file is given no bytes, only a FullPath and the hash of its content, so the bytes
        ' stored for it must come from the file on disk, as the assertion below checks.
        c.Add(New NavigatorFile() With {.FileName = "notes.txt", .FullPath = Path.Combine(_dir, "notes.txt"), .Hash = DataManagement.ComputeHash(Text.Encoding.UTF8.GetBytes("n")), .FileTypeValue = NavigatorFile.FileType.Other})
        Dim r As LabOperationResult = dm.Insert_Lab("1301000", "1301001", "Lab", "d", "None", 0, 0, 1, Date.UtcNow, c, Nothing)
        Assert.AreEqual(dm.Linq.Labs.Single().ID, r.LabId)
        Assert.AreEqual("n", Text.Encoding.UTF8.GetString(dm.Linq.Files.Single(Function(f) f.FileName = "notes.txt").File.ToArray()))
    End Sub

    <Test>
    Public Sub GetRTRFiles_GradingAndLoading()
        ' xnet2.rtr has a different prefix and appears in neither result.
        For Each n As String In {"net.nwc", "net1.rtr", "net-b-1.rtr", "xnet2.rtr"}
            File.WriteAllText(Path.Combine(_dir, n), "x")
        Next
        Dim nwc As String = Path.Combine(_dir, "net.nwc")
        ' For net.nwc, grading picks only net1.rtr and loading picks only net-b-1.rtr.
        Assert.AreEqual({"net1.rtr"}, DataManagement.GetRTRFiles(nwc, NavigatorFile.FileType.GradingRTR).Select(Function(f) f.FileName))
        Assert.AreEqual({"net-b-1.rtr"}, DataManagement.GetRTRFiles(nwc, NavigatorFile.FileType.LoadingRTR).Select(Function(f) f.FileName))
    End Sub

    <Test>
    Public Sub ValidateLabAndFile()
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb("a"), _log)
        dm.Import_LabPack(WriteLabPack())
        Dim lab As LabX = dm.DbToLabPackX("1200000").Labs(0)
        ' A lab straight from the import passes validation, and so does its topology file.
        Assert.IsTrue(DataManagement.ValidateLabX(lab, _log).IsValid())
        Assert.AreEqual(NavigatorFileValidationResultType.VALID, DataManagement.ValidateNavigatorFile(lab.TopologyFile, _log).ValidationResults.Single())
        lab.LabSKU = "12"
        ' A two-character SKU is flagged InvalidLabSKU, and a Topology file with a .txt name is
        ' flagged NameAndTypeMismatch.
        Assert.Contains(LabXValidationResultType.InvalidLabSKU, DataManagement.ValidateLabX(lab, _log).ObjectResults)
        Dim wrongName As New NavigatorFile("net.txt", New Byte() {1}, NavigatorFile.FileType.Topology)
        Assert.Contains(NavigatorFileValidationResultType.NameAndTypeMismatch, DataManagement.ValidateNavigatorFile(wrongName, _log).ValidationResults)
    End Sub

    <Test>
    Public Sub ValidLabFolderIsOkay()
        For Each n As String In {"lab.xps", "lab.top", "lab.nwc", "r1.rtr", "r2.rtr"}
            ' Each file's text is Devices: 2.
            File.WriteAllText(Path.Combine(_dir, n), "Devices: 2")
        Next
        Assert.AreEqual(ValidateLabFilesResult.Okay, DataManagement.ValidateLabDirectoryFile(_dir, _log))
    End Sub

    <Test>
    Public Sub AppSettingsAndActivationCredentials()
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb("a"), _log)
        dm.Upsert_AppSetting("PROXYPORT", "8080", "PROXY")
        dm.Upsert_AppSetting("PROXYPORT", "3128", "PROXY")
        ' The second upsert of the same key overwrites the value, so 3128 is read back.
        Assert.AreEqual("3128", dm.Get_AppSetting("PROXYPORT", "PROXY").Value)
        ' The three pairs are filed under the ACTIVATION category, where CustomerKey is read back.
        dm.Insert_ActivationCredentials(New KeyValuePair(Of String, String)("CustomerEmail", "a@b.c"),
                                        New KeyValuePair(Of String, String)("CustomerPass", "pw"),
                                        New KeyValuePair(Of String, String)("CustomerKey", "KEY"))
        Assert.AreEqual("KEY", dm.Get_AppSetting("CustomerKey", "ACTIVATION").Value)
        Dim std As New DataManagement(DatabaseType.Standard, NewDb("b"), _log)
        std.Upsert_AppSetting("PROXYPORT", "8080", "PROXY")
        ' With DatabaseType.Standard the same upsert leaves nothing to read back, so
        ' Get_AppSetting returns Nothing.
        Assert.IsNull(std.Get_AppSetting("PROXYPORT", "PROXY"))
    End Sub

    <Test>
    Public Sub CompareDatabasesAndCountTables()
        Dim a As DbConnection = NewDb("a"), b As DbConnection = NewDb("b")
        Dim ini As String = WriteLabPack()
        Call New DataManagement(DatabaseType.Custom, a, _log).Import_LabPack(ini)
        ' With one filled and one empty database, the report mentions the count difference.
        StringAssert.Contains("count", DataManagement.CompareData(a, b, _log))
        Call New DataManagement(DatabaseType.Custom, b, _log).Import_LabPack(ini)
        ' After importing the same INI into b: 1 pack, 2 labs and 4 files, a PDF and a topology
        ' for each lab.
        Dim counts = DataManagement.GetDbTableCounts(b)
        Assert.AreEqual(1, counts(NavigatorTable.LabPack))
        Assert.AreEqual(2, counts(NavigatorTable.Lab))
        Assert.AreEqual(4, counts(NavigatorTable.File))
        Dim report As String() = DataManagement.CompareData(a, b, _log).Split({Environment.NewLine}, StringSplitOptions.None)
        Assert.IsFalse(report.Any(Function(l) l.Contains("Record counts don't match")), String.Join(vbLf, report))
        ' ModifiedUTC is each import's own time, so only the pack's SKU, Name and Ordinal lines are compared.
        Dim pack As String() = report.SkipWhile(Function(l) Not l.Contains("LabPack SKU")).Skip(1).Take(3).ToArray()
        ' Each compared line is a field name, a colon and a result that ends in ? True when the
        ' two values agree.
        Assert.AreEqual({"SKU", "Name", "Ordinal"}, pack.Select(Function(l) l.Split(":"c)(0).Trim()))
        Assert.IsTrue(pack.All(Function(l) l.EndsWith("? True")), String.Join(vbLf, pack))
    End Sub

    <Test>
    Public Sub CompareData_ListsRecordsThatOnlyOneDatabaseHas()
        Dim a As DbConnection = NewDb("a"), b As DbConnection = NewDb("b")
        Call New DataManagement(DatabaseType.Custom, a, _log).Import_LabPack(WriteLabPack())
        ' Compared in both directions, the 4 files present only in a give 4 hash lines reading
        ' False and no exception text.
        For Each report As String In {DataManagement.CompareData(a, b, _log), DataManagement.CompareData(b, a, _log)}
            StringAssert.DoesNotContain("Exception", report)
            Assert.AreEqual(4, Text.RegularExpressions.Regex.Matches(report, "Hash\(data arrays are equal\)\?: False").Count, report)
        Next
    End Sub

    ' A save that the database refuses is reported as a failure and leaves nothing half done.

    ''' <summary>Runs one statement, e.g. a trigger that makes the database refuse a save.</summary>
    Private Shared Sub Exec(ByVal conn As DbConnection, ByVal sql As String)
        ' Opens and closes the connection around one statement, so it works on the closed
        ' connection NewDb returns and leaves it closed again.
        conn.Open()
        Dim cmd As DbCommand = conn.CreateCommand()
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()
        conn.Close()
    End Sub

    ''' <summary>A pack with one section holding one lab.</summary>
    Private Function PackWithLab() As DataManagement
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb("a"), _log)
        dm.Insert_LabPack("1300000", "Pack", "d", 1, Nothing)
        dm.Insert_Section("1300000", "1301000", "Sect", 1, Nothing)
        dm.Insert_Lab("1301000", "1301001", "Lab", "d", "None", 0, 0, 1, Date.UtcNow, Files("top"), Nothing)
        Return dm
    End Function

    ''' <summary>The row count of every table, as one text.</summary>
    Private Shared Function Counts(ByVal dm As DataManagement) As String
        ' The values are ordered by table key and joined with commas, so two snapshots compare as
        ' one string.
        Return String.Join(",", DataManagement.GetDbTableCounts(dm.Linq.Connection).OrderBy(Function(kv) kv.Key).Select(Function(kv) kv.Value))
    End Function

    ''' <summary>
    ''' Trigger body appended to a CREATE TRIGGER head: RAISE(ABORT) stops the triggering statement
    ''' with the message refused.
    ''' </summary>
    Private Const Refuse As String = " BEGIN SELECT RAISE(ABORT, 'refused'); END"

    <Test>
    Public Sub DeleteLab_RefusedOrConflictingDeleteKeepsTheLab()
        Dim dm = PackWithLab()
        Dim before As String = Counts(dm)
        ' The trigger refuses any delete on Labs, so Delete_Lab must throw and leave every row in
        ' place.
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse BEFORE DELETE ON Labs" & Refuse)
        Assert.Catch(Sub() dm.Delete_Lab("1301000", "1301001", Nothing))
        Assert.AreEqual(before, Counts(dm))
        ' The trigger is dropped so that the next delete fails only because of the conflict.
        Exec(dm.Linq.Connection, "DROP TRIGGER refuse")
        ' Another user renames the lab this instance has read, so deleting it here conflicts.
        dm.Linq.Labs.Single()
        ' The Labs.Single() read just above loads the lab into this instance, so this direct
        ' UPDATE makes its copy stale.
        Exec(dm.Linq.Connection, "UPDATE Labs SET Name = 'Renamed'")
        Assert.Catch(Sub() dm.Delete_Lab("1301000", "1301001", Nothing))
        ' Both the refused and the conflicting delete throw, and every table count is as before.
        Assert.AreEqual(before, Counts(dm))
    End Sub

    <Test>
    Public Sub DeleteSectionAndLabPack_RefusedOrConflictingDeleteKeepsThem()
        Dim dm = PackWithLab()
        Dim before As String = Counts(dm)
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse BEFORE DELETE ON Sections" & Refuse)
        Assert.Catch(Sub() dm.Delete_Section("1301000", Nothing))
        Assert.AreEqual(before, Counts(dm))
        Exec(dm.Linq.Connection, "DROP TRIGGER refuse")
        ' Triggers are dropped between steps so each refusal hits only the delete under test.
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse BEFORE DELETE ON LabPacks" & Refuse)
        Assert.Catch(Sub() dm.Delete_LabPack("1300000", Nothing))
        Assert.AreEqual(before, Counts(dm))
        Exec(dm.Linq.Connection, "DROP TRIGGER refuse")
        ' Another user renames the pack this instance has read, so deleting it here conflicts.
        dm.GetLabPack("1300000")
        ' GetLabPack just above loads the pack into this instance before the direct UPDATE changes
        ' its row.
        Exec(dm.Linq.Connection, "UPDATE LabPacks SET Name = 'Renamed'")
        Assert.Catch(Sub() dm.Delete_LabPack("1300000", Nothing))
        Assert.AreEqual(before, Counts(dm))
    End Sub

    <Test>
    Public Sub InsertAndUpdate_RefusedSaveThrowsAndKeepsTheRows()
        Dim dm = PackWithLab()
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse BEFORE INSERT ON LabSections" & Refuse)
        Assert.Catch(Sub() dm.Insert_Lab("1301000", "1301002", "Lab", "d", "None", 0, 0, 2, Date.UtcNow, Files("top"), Nothing))
        ' The refused insert into LabSections makes Insert_Lab throw; a single Labs row shows the
        ' new lab was not kept either.
        Assert.AreEqual(1, dm.Linq.Labs.Count())
        ' Later triggers get their own names, as earlier ones stay in place in this test.
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse2 BEFORE UPDATE ON Sections" & Refuse)
        Assert.Catch(Sub() dm.Update_Section("1301000", "Sect2", 2, Nothing))
        Assert.AreEqual("Sect", dm.GetSection("1301000").Name)
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse3 BEFORE UPDATE ON LabPacks" & Refuse)
        Assert.Catch(Sub() dm.Update_LabPack("1300000", "Pack2", "", 2, Nothing))
        Assert.AreEqual("Pack", dm.GetLabPack("1300000").Name)
    End Sub

    <Test>
    Public Sub UpsertAppSetting_RefusedOrConflictingSaveReportsZeroAndKeepsLaterSaves()
        Dim conn As DbConnection = NewDb("a")
        Dim dm As New DataManagement(DatabaseType.Custom, conn, _log)
        Assert.AreEqual(1, dm.Upsert_AppSetting("PROXYPORT", "8080", "PROXY"))
        ' Another instance changes the row this one has read, so the next save here conflicts.
        Assert.AreEqual(1, New DataManagement(DatabaseType.Custom, conn, _log).Upsert_AppSetting("PROXYPORT", "3128", "PROXY"))
        ' The second instance on the same connection wrote 3128 while this one still holds 8080,
        ' so its save of 80 conflicts and returns 0.
        Assert.AreEqual(0, dm.Upsert_AppSetting("PROXYPORT", "80", "PROXY"))
        ' A save of another key after the conflict succeeds, and the stored value stays 3128.
        Assert.AreEqual(1, dm.Upsert_AppSetting("PROXYHOST", "h", "PROXY"))
        Assert.AreEqual("3128", dm.Get_AppSetting("PROXYPORT", "PROXY").Value)
        ' The key alone is the table's primary key, so the same key under another category is refused.
        Assert.AreEqual(0, dm.Upsert_AppSetting("PROXYPORT", "3128", "OTHER"))
        ' A save after the refused one still succeeds and can be read back.
        Assert.AreEqual(1, dm.Upsert_AppSetting("PROXYUSER", "u", "PROXY"))
        Assert.AreEqual("u", dm.Get_AppSetting("PROXYUSER", "PROXY").Value)
    End Sub
End Class

Imports System.Data.Common
Imports System.Data.SqlServerCe
Imports System.IO
Imports NUnit.Framework
Imports NavigatorDataUtil

''' <summary>A save that the database refuses is reported as a failure and leaves nothing half done.</summary>
<TestFixture>
Public Class FailedSaveTests
    Private _dir As String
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
    Private Function NewDb() As DbConnection
        Dim file As String = Path.Combine(_dir, "a.sdf")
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
        conn.Close()
        Return conn
    End Function

    ''' <summary>Runs one statement, e.g. a trigger that makes the database refuse a save.</summary>
    Private Shared Sub Exec(ByVal conn As DbConnection, ByVal sql As String)
        conn.Open()
        Dim cmd As DbCommand = conn.CreateCommand()
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()
        conn.Close()
    End Sub

    Private Shared Function Files() As NavigatorFileCollection
        Dim c As New NavigatorFileCollection
        c.Add(New NavigatorFile("net.top", Text.Encoding.UTF8.GetBytes("top"), NavigatorFile.FileType.Topology))
        Return c
    End Function

    ''' <summary>A pack with one section holding one lab.</summary>
    Private Function PackWithLab() As DataManagement
        Dim dm As New DataManagement(DatabaseType.Custom, NewDb(), _log)
        dm.Insert_LabPack("1300000", "Pack", "d", 1, Nothing)
        dm.Insert_Section("1300000", "1301000", "Sect", 1, Nothing)
        dm.Insert_Lab("1301000", "1301001", "Lab", "d", "None", 0, 0, 1, Date.UtcNow, Files(), Nothing)
        Return dm
    End Function

    ''' <summary>The row count of every table, as one text.</summary>
    Private Shared Function Counts(ByVal dm As DataManagement) As String
        Return String.Join(",", DataManagement.GetDbTableCounts(dm.Linq.Connection).OrderBy(Function(kv) kv.Key).Select(Function(kv) kv.Value))
    End Function

    Private Const Refuse As String = " BEGIN SELECT RAISE(ABORT, 'refused'); END"

    <Test>
    Public Sub DeleteLab_RefusedOrConflictingDeleteKeepsTheLab()
        Dim dm = PackWithLab()
        Dim before As String = Counts(dm)
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse BEFORE DELETE ON Labs" & Refuse)
        Assert.Catch(Sub() dm.Delete_Lab("1301000", "1301001", Nothing))
        Assert.AreEqual(before, Counts(dm))
        Exec(dm.Linq.Connection, "DROP TRIGGER refuse")
        ' Another user renames the lab this instance has read, so deleting it here conflicts.
        dm.Linq.Labs.Single()
        Exec(dm.Linq.Connection, "UPDATE Labs SET Name = 'Renamed'")
        Assert.Catch(Sub() dm.Delete_Lab("1301000", "1301001", Nothing))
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
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse BEFORE DELETE ON LabPacks" & Refuse)
        Assert.Catch(Sub() dm.Delete_LabPack("1300000", Nothing))
        Assert.AreEqual(before, Counts(dm))
        Exec(dm.Linq.Connection, "DROP TRIGGER refuse")
        ' Another user renames the pack this instance has read, so deleting it here conflicts.
        dm.GetLabPack("1300000")
        Exec(dm.Linq.Connection, "UPDATE LabPacks SET Name = 'Renamed'")
        Assert.Catch(Sub() dm.Delete_LabPack("1300000", Nothing))
        Assert.AreEqual(before, Counts(dm))
    End Sub

    <Test>
    Public Sub InsertAndUpdate_RefusedSaveThrowsAndKeepsTheRows()
        Dim dm = PackWithLab()
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse BEFORE INSERT ON LabSections" & Refuse)
        Assert.Catch(Sub() dm.Insert_Lab("1301000", "1301002", "Lab", "d", "None", 0, 0, 2, Date.UtcNow, Files(), Nothing))
        Assert.AreEqual(1, dm.Linq.Labs.Count())
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse2 BEFORE UPDATE ON Sections" & Refuse)
        Assert.Catch(Sub() dm.Update_Section("1301000", "Sect2", 2, Nothing))
        Assert.AreEqual("Sect", dm.GetSection("1301000").Name)
        Exec(dm.Linq.Connection, "CREATE TRIGGER refuse3 BEFORE UPDATE ON LabPacks" & Refuse)
        Assert.Catch(Sub() dm.Update_LabPack("1300000", "Pack2", "", 2, Nothing))
        Assert.AreEqual("Pack", dm.GetLabPack("1300000").Name)
    End Sub

    <Test>
    Public Sub UpsertAppSetting_RefusedOrConflictingSaveReportsZeroAndKeepsLaterSaves()
        Dim conn As DbConnection = NewDb()
        Dim dm As New DataManagement(DatabaseType.Custom, conn, _log)
        Assert.AreEqual(1, dm.Upsert_AppSetting("PROXYPORT", "8080", "PROXY"))
        ' Another instance changes the row this one has read, so the next save here conflicts.
        Assert.AreEqual(1, New DataManagement(DatabaseType.Custom, conn, _log).Upsert_AppSetting("PROXYPORT", "3128", "PROXY"))
        Assert.AreEqual(0, dm.Upsert_AppSetting("PROXYPORT", "80", "PROXY"))
        Assert.AreEqual(1, dm.Upsert_AppSetting("PROXYHOST", "h", "PROXY"))
        Assert.AreEqual("3128", dm.Get_AppSetting("PROXYPORT", "PROXY").Value)
        ' The key alone is the table's primary key, so the same key under another category is refused.
        Assert.AreEqual(0, dm.Upsert_AppSetting("PROXYPORT", "3128", "OTHER"))
        Assert.AreEqual(1, dm.Upsert_AppSetting("PROXYUSER", "u", "PROXY"))
        Assert.AreEqual("u", dm.Get_AppSetting("PROXYUSER", "PROXY").Value)
    End Sub
End Class

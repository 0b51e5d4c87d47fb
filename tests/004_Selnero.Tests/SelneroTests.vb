Imports System.IO
Imports NUnit.Framework
Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.Miscellaneous
Imports Selnero.NetworkDesigner.TopologyManagement

' What runs without WPF: the topology file reader, the undo history and the device catalogue.
<TestFixture>
Public Class SelneroTests

    ''' <summary>
    ''' Each execute appends "do" or "undo" plus its name to a shared log, so the tests can check
    ''' the exact order of calls the history makes.
    ''' </summary>
    Private Class RecordingCommand
        Implements Command
        Private ReadOnly m_Name As String
        Private ReadOnly m_Log As List(Of String)
        Public Sub New(ByVal name As String, ByVal log As List(Of String))
            m_Name = name
            m_Log = log
        End Sub
        Public Sub execute(Optional ByVal _Revert As Boolean = False) Implements Command.execute
            m_Log.Add(If(_Revert, "undo ", "do ") & m_Name)
        End Sub
    End Class

    <Test>
    Public Sub TopologyFileMgr_ReadsTheTopFile_AndGivesMinusOneForWhatIsAbsent()
        Dim topFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".top")
        ' The file spells the key NumberOfRouters, but the query below asks for numberOfRouters
        ' and still gets "1".
        File.WriteAllText(topFile, "[General]" & vbCrLf & "Version=8.0" & vbCrLf & "NumberOfRouters=1" & vbCrLf &
                          "[Router1]" & vbCrLf & "Devicename=R1" & vbCrLf & "Serial=0/0/2" & vbCrLf & "DCE=0/0/0" & vbCrLf)
        Try
            Dim manager As New TopologyFileMgr
            manager.OpenTopology(topFile)
            Assert.AreEqual("1", manager.GetAValueFromTheTopology("General", "numberOfRouters"))
            Assert.AreEqual("R1", manager.GetAValueFromTheTopology("Router1", "Devicename"))
            Assert.AreEqual("0/0/2", manager.GetAValueFromTheTopology("Router1", "Serial"))
            ' A missing key in an existing section and a wholly missing section both come back as
            ' the string "-1", not Nothing.
            Assert.AreEqual("-1", manager.GetAValueFromTheTopology("Router1", "xpos"))
            Assert.AreEqual("-1", manager.GetAValueFromTheTopology("Connector1", "connectortype"))
        Finally
            File.Delete(topFile)
        End Try
    End Sub

    <Test>
    Public Sub Invoker_UndoesLatestFirst_AndRedoesWhatWasUndone()
        Dim log As New List(Of String)
        Dim history As New Invoker
        history.InsertCommand(New RecordingCommand("A", log))
        history.InsertCommand(New RecordingCommand("B", log))
        ' InsertCommand itself logs nothing. The first two undos log "undo B" then "undo A". The
        ' third finds an empty history and logs nothing. Redo re-runs A as "do A", and the last
        ' undo logs "undo A" again.
        history.Undo()
        history.Undo()
        history.Undo()
        history.Redo()
        history.Undo()
        CollectionAssert.AreEqual({"undo B", "undo A", "do A", "undo A"}, log)
    End Sub

    <Test>
    Public Sub Invoker_NewCommandClearsTheRedoList()
        Dim log As New List(Of String)
        Dim history As New Invoker
        history.InsertCommand(New RecordingCommand("A", log))
        history.Undo()
        ' Inserting B after A was undone drops A from the redo list. The Redo below therefore logs
        ' nothing, and the Undo reverts B.
        history.InsertCommand(New RecordingCommand("B", log))
        history.Redo()
        history.Undo()
        CollectionAssert.AreEqual({"undo A", "undo B"}, log)
    End Sub

    <Test>
    Public Sub Catalogue_GivesTheSeriesModelsAndIsdnSwitchTypesTheDialogsQuery()
        Dim db As NVDataTable = NVDataTable.GetInstance()
        ' Many models share a series, so Distinct is needed to get each series once.
        Dim routerSeries As IEnumerable(Of String) = From row As NVDataRow In db Where row.DeviceType = "Router" And row.CiscoModel = True Select row.Series Distinct
        ' The expected order puts "800" before "2500", which plain string ordering would place
        ' last. So the comparer orders the series as numbers.
        CollectionAssert.AreEqual({"800", "2500", "2600", "2800"}, routerSeries.OrderBy(Function(x) x, New DeviceSeriesComparer()))
        ' First throws if no row has model 7961, so this also checks that the model exists.
        Dim phone As NVDataRow = (From row As NVDataRow In db Where row.Model = "7961").First
        Assert.AreEqual("IP Phone", phone.Series)
        Dim isdnSwitchTypes As IEnumerable(Of String) = From row As NVDataRow In db Where row.Series = "ISDN" Select row.Model
        ' AreEquivalent ignores order, since the catalogue's row order is not fixed here.
        CollectionAssert.AreEquivalent({"basic-5ess", "basic-dms100", "basic-ni"}, isdnSwitchTypes)
    End Sub
End Class

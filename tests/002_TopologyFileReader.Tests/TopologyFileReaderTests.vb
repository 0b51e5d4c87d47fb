Imports System.IO
Imports NUnit.Framework
Imports TopologyFileReader

<TestFixture>
Public Class TopologyFileReaderTests
    <Test>
    Public Sub Read_FillsDevicesFromATopFile()
        ' NumberOfSwitches is missing, so no switch is read.
        Dim topFile As String = Path.GetTempFileName()
        ' Only the counted types are read: two routers and one PC. The [Switch1] section has no
        ' NumberOfSwitches count and is skipped.
        File.WriteAllLines(topFile, {"[General]", "NumberOfRouters=2", "NumberOfPCs=1",
            "[Router1]", "Devicename=R1", "Series=2600", "Model=2621",
            "[Router2]", "Devicename=R2", "Series=1700", "Model=1721",
            "[Switch1]", "Devicename=S1",
            "[PC1]", "Devicename=PC1"})
        Dim reader As New TopologyFileReader.TopologyFileReader(topFile)
        Try
            ' The file is deleted in Finally whether Read passes or not; the devices it found stay
            ' in memory for the checks below.
            Assert.IsTrue(reader.Read())
        Finally
            File.Delete(topFile)
        End Try

        Dim found As New List(Of String)
        For Each d As Device In reader.devices
            found.Add(d.deviceType.ToString() & " " & d.deviceName & " " & d.series & " " & d.model)
        Next
        ' The PC has no Series or Model keys, so both come out empty and leave two trailing
        ' spaces.
        Assert.AreEqual({"ROUTER R1 2600 2621", "ROUTER R2 1700 1721", "PC PC1  "}, found.ToArray())
    End Sub

    <Test>
    Public Sub Read_OfAMissingFileFindsNoDevices()
        ' A random GUID name makes sure no such file exists. Only the empty device list is
        ' checked, not what Read returns.
        Dim reader As New TopologyFileReader.TopologyFileReader(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".top"))
        reader.Read()
        Assert.IsEmpty(reader.devices)
    End Sub
End Class

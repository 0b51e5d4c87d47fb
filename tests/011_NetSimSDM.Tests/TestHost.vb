Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' What the fixtures share: the SimulatorHost stand-in on a free loopback port with a router file
''' of their own, and look-ups of the controls of a window.
''' </summary>
Friend Module TestHost

    ''' <summary>
    ''' Writes router.txt into a new temporary folder, starts the host on a free loopback port and
    ''' points the program's SimulatorPort setting at it. Returns the folder.
    ''' </summary>
    Friend Function StartSimulator(ByVal routerLines() As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "sdm" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim routerFile As String = Path.Combine(dir, "router.txt")
        File.WriteAllLines(routerFile, routerLines)
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim host As New Thread(Sub() SimulatorHost.Main(New String() {routerFile, port.ToString()}))
        host.IsBackground = True
        host.Start()
        Thread.Sleep(500)
        Global.NetSimSDM.My.MySettings.Default.SimulatorPort = port
        Return dir
    End Function

    Friend Function FindAll(Of T As Control)(ByVal root As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In root.Controls
            If TypeOf child Is T Then found.Add(CType(child, T))
            found.AddRange(FindAll(Of T)(child))
        Next
        Return found
    End Function

    ''' <summary>The text of each row's cell in the column, top to bottom.</summary>
    Friend Function Cells(ByVal grid As DataGridView, ByVal column As Integer) As List(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(column).Value)).ToList()
    End Function

    Friend Function Cells(ByVal grid As DataGridView, ByVal column As String) As List(Of String)
        Return Cells(grid, grid.Columns(column).Index)
    End Function

    ''' <summary>The first control of type T below root, in the order FindAll lists them; Nothing when there is none.</summary>
    Friend Function Find(Of T As Control)(ByVal root As Control) As T
        Return FindAll(Of T)(root).FirstOrDefault()
    End Function

End Module

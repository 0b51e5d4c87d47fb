Imports System.Collections.Concurrent
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports CompatibilityTest
Imports CompatibilityTest.NetSim
Imports NUnit.Framework

' Window2 is a WPF window and does not load under Mono; these tests cover the engine gateway it uses.
<TestFixture>
Public Class CompatibilityTests

    ''' <summary>
    ''' Makes a fresh temp folder the process-wide ALLUSERSPROFILE, with a Setup.ini under it whose
    ''' [PortNumbers] netsim_engine entry names this listener's port. The tests create the gateway
    ''' only after this returns, so it picks up that port.
    ''' </summary>
    Private Function StartEngine() As TcpListener
        Dim allUsers As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim iniDir As String = Path.Combine(allUsers, "Selnero Software", "NetSim")
        Directory.CreateDirectory(iniDir)
        ' Port 0 lets the system pick a free loopback port, which can only be read from
        ' LocalEndpoint once Start has run. That is why the ini file is written after Start.
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        File.WriteAllText(Path.Combine(iniDir, "Setup.ini"), "[PortNumbers]" & vbLf & "netsim_engine=" & CType(listener.LocalEndpoint, IPEndPoint).Port & vbLf)
        ' The variable is set for the whole process and never restored, so each later test sees
        ' the folder from the latest call.
        Environment.SetEnvironmentVariable("ALLUSERSPROFILE", allUsers)
        Return listener
    End Function

    <Test>
    Public Sub GatewaySendsCommandsAndRaisesEngineMessages()
        Dim listener As TcpListener = StartEngine()
        ' A BlockingCollection lets the test wait up to five seconds for each message, whatever
        ' thread raises MessageReceived.
        Dim messages As New BlockingCollection(Of String)
        Dim gateway As New NetSimGateway(log4net.LogManager.GetLogger("test"))
        AddHandler gateway.MessageReceived, Sub(m) messages.Add(m)
        ' Blocks until the gateway connects. Nothing else knows the port, so the accepted socket
        ' is the gateway's.
        Using engine As TcpClient = listener.AcceptTcpClient()
            Dim reader As New StreamReader(engine.GetStream())
            Dim writer As New StreamWriter(engine.GetStream()) With {.AutoFlush = True}

            gateway.SendData(NSTypes.NetSimCommandType.CommandString, "SHUTDOWN", -1, Nothing)
            Assert.AreEqual("SHUTDOWN", reader.ReadLine())

            ' The first line ends in CRLF and the second in a bare LF. Both must come out as
            ' separate messages with no trailing CR.
            writer.Write("SIMLOADED" & vbCrLf & "IAMALIVE" & vbLf)
            Dim m As String = Nothing
            Assert.IsTrue(messages.TryTake(m, 5000))
            Assert.AreEqual("SIMLOADED", m)
            Assert.IsTrue(messages.TryTake(m, 5000))
            Assert.AreEqual("IAMALIVE", m)
        End Using
        listener.Stop()
    End Sub

    <Test>
    Public Sub GatewaySendAfterEngineClosedDoesNotThrow()
        Dim listener As TcpListener = StartEngine()
        Dim gateway As New NetSimGateway(log4net.LogManager.GetLogger("test"))
        ' The engine side is accepted and closed at once, and the listener is stopped, so the
        ' gateway is left holding a dead connection.
        listener.AcceptTcpClient().Close()
        listener.Stop()
        ' Window2_Closing sends SHUTDOWN without a Try.
        For i As Integer = 1 To 5
            ' Sends are repeated with pauses because a first write to a closed peer can still
            ' succeed before the reset comes back. Later writes then hit the failed socket.
            Threading.Thread.Sleep(100)
            Assert.DoesNotThrow(Sub() gateway.SendData(NSTypes.NetSimCommandType.CommandString, "SHUTDOWN", -1, Nothing))
        Next
    End Sub

End Class

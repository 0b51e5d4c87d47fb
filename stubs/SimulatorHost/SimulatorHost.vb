' Stand-in for the simulator engine that NetSimSDM (011) configures: a console program that
' listens on the loopback port, answers each "get" with the router read from a text file
' (hostname, domain, secret and motd as text; interfaces, ACLs, pools, QoS policies and the
' EIGRP process as pieces serialized with SelneroSerialization; then "end"), and prints every
' other line it receives, which are the delivered commands. Usage: SimulatorHost [router file] [port]
Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports SDMClasses
Imports SelneroSerialization

Public Module SimulatorHost

    Public Sub Main(ByVal args() As String)
        Dim routerFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "router.txt")
        Dim port As Integer = 5001
        If args.Length > 0 Then routerFile = args(0)
        If args.Length > 1 Then port = CInt(args(1))
        Dim listener As New TcpListener(System.Net.IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Simulator host listening on port " & port & ", router file " & routerFile)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New Thread(Sub() Serve(client, routerFile))
            session.IsBackground = True
            session.Start()
        Loop
    End Sub

    Private Sub Serve(ByVal client As TcpClient, ByVal routerFile As String)
        Using client
            Dim reader As New StreamReader(client.GetStream())
            Dim writer As New StreamWriter(client.GetStream())
            writer.AutoFlush = True
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing
                If line = "get" Then
                    For Each message As String In ReadRouter(routerFile)
                        writer.WriteLine(message)
                    Next
                Else
                    Console.WriteLine(line)
                End If
                line = reader.ReadLine()
            End While
        End Using
    End Sub

    Public Function ReadRouter(ByVal routerFile As String) As List(Of String)
        Dim messages As New List(Of String)
        Dim interfaces As New Dictionary(Of String, InterfaceZ)
        Dim acls As New Dictionary(Of String, AccessList)
        Dim policies As New Dictionary(Of String, PolicyMap)
        Dim processes As New Dictionary(Of String, EIGRP)
        Dim mySerializer As New Serializer()
        For Each entry As String In File.ReadAllLines(routerFile)
            Dim f() As String = entry.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
            If f.Length < 2 OrElse f(0).StartsWith("#") Then Continue For
            Select Case f(0)
                Case "hostname", "domain", "secret", "motd"
                    messages.Add(entry.Trim())
                Case "interface", "tunnel"
                    Dim thisInterface As New InterfaceZ()
                    thisInterface.Name = f(1)
                    thisInterface.IPAddress.SetIP(f(2))
                    thisInterface.IPAddress.SubnetMask = f(3)
                    thisInterface.LineStatus = f(4)
                    thisInterface.ProtocolStatus = f(5)
                    If f(0) = "tunnel" Then
                        Dim thisTunnel As New Tunnel()
                        thisTunnel.TunnelSource = interfaces(f(6))
                        thisTunnel.TunnelDestination.SetIP(f(7))
                        thisInterface.Type = thisTunnel
                    End If
                    interfaces(f(1)) = thisInterface
                Case "acl"
                    If Not acls.ContainsKey(f(1)) Then
                        acls(f(1)) = New AccessList()
                        acls(f(1)).Number = CInt(f(1))
                        acls(f(1)).ACLType = f(2)
                    End If
                    Dim line As New AccessListLine()
                    line.HandlePacket = f(3)
                    If f(2) = "standard" Then
                        line.SourceIP = f(4)
                        line.SourceWildcard = f(5)
                    Else
                        line.Protocol = f(4)
                        line.SourceIP = f(5)
                        line.SourceWildcard = f(6)
                        line.DestinationIP = f(7)
                        line.DestinationWildcard = f(8)
                        If f.Length > 9 Then line.DestinationPort = f(9)
                    End If
                    acls(f(1)).ACLLines.Add(line)
                Case "pool"
                    Dim pool As New LocalPool()
                    pool.Name = f(1)
                    pool.IPRange = f(2) & " " & f(3)
                    messages.Add("pool " & mySerializer.SerializeObject(pool))
                Case "qos"
                    policies(f(1)) = New PolicyMap()
                    policies(f(1)).PolicyName = f(1)
                    policies(f(1)).InterfaceName = f(2)
                    policies(f(1)).IPAddress = f(3)
                Case "class"
                    Dim subclass As New PolicyMapSubclass()
                    subclass.ClassMap.MapName = f(2)
                    subclass.ClassMap.TrafficType = f(3)
                    subclass.ClassMap.Enabled = True
                    subclass.Queuing = f(4)
                    subclass.Percent = CInt(f(5))
                    subclass.RemainingPercent = CInt(f(6))
                    subclass.DSCP = f(7)
                    policies(f(1)).ClassMapList.Add(subclass)
                Case "eigrp"
                    If Not processes.ContainsKey(f(1)) Then
                        processes(f(1)) = New EIGRP()
                        processes(f(1)).ProcessID = CInt(f(1))
                    End If
                    Dim thisNetwork As New Network()
                    thisNetwork.IPAddress.SetIP(f(2))
                    thisNetwork.IPAddress.SubnetMask = SDMClasses.IPAddress.InvertMask(f(3))
                    processes(f(1)).Networks.Add(thisNetwork)
            End Select
        Next
        For Each thisInterface As InterfaceZ In interfaces.Values
            messages.Add("interface " & mySerializer.SerializeObject(thisInterface))
        Next
        For Each acl As AccessList In acls.Values
            messages.Add("acl " & mySerializer.SerializeObject(acl))
        Next
        For Each policy As PolicyMap In policies.Values
            messages.Add("qos " & mySerializer.SerializeObject(policy))
        Next
        For Each process As EIGRP In processes.Values
            messages.Add("routing " & mySerializer.SerializeObject(process))
        Next
        messages.Add("end")
        Return messages
    End Function

End Module

Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports SDMClasses

''' <summary>
''' The program's link to the simulator on this machine (My.Settings.SimulatorHost and
''' SimulatorPort), one text line per message. The simulator sends the router as "hostname",
''' "domain", "secret" and "motd" lines with their text, "interface", "acl", "pool", "qos" and
''' "routing" lines with a serialized piece, and "end" once the router is complete. This side
''' sends "get" to ask for the router, and the command lines to deliver.
''' </summary>
Public Class IPCGateway

    Private Client As TcpClient
    Private Writer As StreamWriter
    Private RouterArrived As New AutoResetEvent(False)

    ''' <summary>
    ''' Every command line delivered since the program started.
    ''' </summary>
    Public SentCommands As New List(Of String)

    Public Sub Connect()
        Client = New TcpClient(My.Settings.SimulatorHost, My.Settings.SimulatorPort)
        Writer = New StreamWriter(Client.GetStream())
        Writer.AutoFlush = True
        Dim receiver As New Thread(AddressOf Receive)
        receiver.IsBackground = True
        receiver.Start(New StreamReader(Client.GetStream()))
    End Sub

    ''' <summary>
    ''' Asks the simulator for its router and waits until it has arrived in SDMRouter. Only for the
    ''' start: while it waits, the pages' refresh methods can't run on the window's thread.
    ''' </summary>
    Public Function LoadRouter() As Boolean
        RequestRouter()
        Return RouterArrived.WaitOne(10000)
    End Function

    ''' <summary>
    ''' Asks the simulator for its router; the pages refresh when it arrives.
    ''' </summary>
    Public Sub RequestRouter()
        If Client Is Nothing OrElse Not Client.Connected Then Connect()
        Writer.WriteLine("get")
    End Sub

    Public Sub SendToNetSim(ByVal commands As List(Of String))
        If Client Is Nothing OrElse Not Client.Connected Then Connect()
        For Each command As String In commands
            Writer.WriteLine(command)
        Next
        SentCommands.AddRange(commands)
    End Sub

    Private Sub Receive(ByVal reader As Object)
        Dim newRouter As New Router
        Dim line As String = reader.ReadLine()
        While line IsNot Nothing
            Dim value As String = line.Substring(line.IndexOf(" ") + 1)
            Select Case line.Split(" "c)(0)
                Case "hostname" : newRouter.SetHostname(value)
                Case "domain" : newRouter.SetDomainName(value)
                Case "secret" : newRouter.SetEnableSecret(value)
                Case "motd" : newRouter.SetMOTD("~", value & "~")
                Case "interface" : newRouter.AddInterface(value)
                Case "acl" : newRouter.AddAccessList(value)
                Case "pool" : newRouter.AddLocalPool(value)
                Case "qos" : newRouter.AddQoSPolicy(value)
                Case "routing" : newRouter.RoutingProtocols.Add(CType(New SelneroSerialization.Serializer().DeserializeObject(value), IRoutingProtocol))
                Case "end"
                    SDMRouter = newRouter
                    newRouter = New Router
                    RouterArrived.Set()
                    For Each refresh As RefreshFuncType In RefreshFuncList.ToArray()
                        refresh()
                    Next
            End Select
            line = reader.ReadLine()
        End While
    End Sub

End Class

Imports System.IO
Imports System.Net.Sockets
Imports System.Threading
Imports log4net

Namespace NetSim

    ''' <summary>
    ''' The kinds of data SendData sends to the engine.
    ''' </summary>
    Public Class NSTypes
        Public Enum NetSimCommandType
            CommandString = 0
        End Enum
    End Class

    ''' <summary>
    ''' TCP client of the simulator engine on this machine. The port is netsim_engine in the
    ''' [portnumbers] section of &lt;ALLUSERSPROFILE&gt;\&lt;company&gt;\&lt;software&gt;\Setup.ini, the
    ''' file DeterminePorts reads. The engine takes one command per line and each line it sends
    ''' back (SIMLOADED, IAMALIVE, TERMINATED) is raised as MessageReceived on a background thread.
    ''' </summary>
    Public Class NetSimGateway
        Public Event MessageReceived(ByVal message As String)

        Private _logger As ILog = Nothing
        Private _client As TcpClient = Nothing
        Private _writer As StreamWriter = Nothing

        ''' <summary>
        ''' Connects at once; a missing Setup.ini, port or engine throws.
        ''' </summary>
        Public Sub New(ByVal logger As ILog)
            _logger = logger
            Dim pathSetupini As String = Path.Combine(Environment.GetEnvironmentVariable("ALLUSERSPROFILE"), My.Settings.PathPart_CompanyName.Trim("\"c), My.Settings.PathPart_SoftwareName.Trim("\"c), "Setup.ini")
            Dim port As Integer = CInt(New IniReader(pathSetupini).ReadString("portnumbers", "netsim_engine", ""))
            _client = New TcpClient("localhost", port)
            _writer = New StreamWriter(_client.GetStream()) With {.AutoFlush = True}
            Dim reader As New StreamReader(_client.GetStream())
            Dim receiver As New Thread(Sub() Receive(reader)) With {.IsBackground = True}
            receiver.Start()
        End Sub

        Private Sub Receive(ByVal reader As StreamReader)
            Try
                Dim line As String = reader.ReadLine()
                Do While line IsNot Nothing
                    RaiseEvent MessageReceived(line)
                    line = reader.ReadLine()
                Loop
            Catch ex As Exception
                _logger.Error("NetSimGateway.Receive(): " & ex.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Sends the command as one line. CommandString, the only kind, uses neither id nor data.
        ''' A failed send is logged, so callers such as the window's Closing handler go on.
        ''' </summary>
        Public Sub SendData(ByVal commandType As NSTypes.NetSimCommandType, ByVal command As String, ByVal id As Integer, ByVal data As Object)
            Try
                _writer.WriteLine(command)
            Catch ex As Exception
                _logger.Error("NetSimGateway.SendData(): " & ex.ToString)
            End Try
        End Sub
    End Class
End Namespace

' Creates a PC node on the topology canvas and registers it as an undoable addition. The full
' constructor sets the device type and background brush, then the caption, model and position. It
' builds the interfaces, registers the device with the parent topology to obtain its ID, fills the
' info text blocks, stores the four service flags and finally inserts an add-device command. The
' parameterless constructor does none of this.
Imports System.Windows
Imports System.Windows.Media
Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.TopologyManagement

Namespace NetworkDesigner.Devices

    Public Class PC
        Inherits Devices.Device
        ''' <summary>
        ''' These four flags are assigned only by the full constructor and are exposed through the
        ''' read-only properties below.
        ''' </summary>
        Private m_TrafficGenerator As Boolean
        Private m_TftpServer As Boolean
        Private m_AaaServer As Boolean
        Private m_VpnClient As Boolean
        Public ReadOnly Property IsTrafficGenerator() As Boolean
            Get
                Return m_TrafficGenerator
            End Get
        End Property
        Public ReadOnly Property IsTftpServer() As Boolean
            Get
                Return m_TftpServer
            End Get
        End Property
        Public ReadOnly Property IsAaaServer() As Boolean
            Get
                Return m_AaaServer
            End Get
        End Property
        Public ReadOnly Property IsVpnClient() As Boolean
            Get
                Return m_VpnClient
            End Get
        End Property

        Public Sub New()

        End Sub

        Public Sub New(ByRef _ParentTopology As Topology, ByVal _Caption As String, _
                       ByVal _Model As String, ByVal _NumberOfEthernet As String, ByVal _TrafficGenerator As Boolean, _
                        ByVal _TftpServer As Boolean, ByVal _AaaServer As Boolean, ByVal _VpnClient As Boolean, _
                        Optional ByVal _XPos As Integer = -1, Optional ByVal _Ypos As Integer = -1)
            ' AddChild is called on m_ParentTopology later in this constructor, so the topology is
            ' assigned before anything else.
            Me.ParentTopology = _ParentTopology

            m_DeviceType = DeviceTypes.PC
            m_CiscoModel = False
            m_RectangleForBackground.Fill = TryCast(Application.Current.Resources("pcBrush"), DrawingBrush)
            Me.Caption = _Caption
            m_PreviousCaption = _Caption
            m_Model = _Model

            Device.SetCoordinates(Me, New Point(_XPos, _Ypos))
            m_Ethernet = _NumberOfEthernet
            ' The count arrives as a String and is converted to Integer for the loop, so "2"
            ' creates Ethernet ports 0 and 1, and 0 creates none. The locals are discarded because
            ' each interface receives this device as its first constructor argument.
            For i As Integer = 1 To _NumberOfEthernet
                Dim Ethernet As New Interfaces.EthernetInterface(Me, -1, -1, i - 1)
            Next
            ' A single console interface is always added, at port 0, whatever the Ethernet count.
            Dim newConsole As New Interfaces.ConsoleInterface(Me, -1, -1, 0)

            GenerateContextMenu()
            m_ID = m_ParentTopology.AddChild(Me)

            m_txbModel.Text = "Model: " & _Model
            m_txbDeviceType.Text = "Device Type: " & DeviceType.ToString

            m_TrafficGenerator = _TrafficGenerator
            m_AaaServer = _AaaServer
            m_VpnClient = _VpnClient
            m_TftpServer = _TftpServer

            ' The add command is recorded last, once the device has its interfaces, its ID and its
            ' display text.
            GetCommandManager().InsertCommand(New Command_AddDevice(Me))
        End Sub


    End Class

End Namespace

Imports System.Windows
Imports System.Windows.Shapes
Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.Connectors
Imports Selnero.NetworkDesigner.Devices

Namespace NetworkDesigner.Interfaces

    ''' <summary>
    ''' One port of a device, registered with the device on creation. Its name is the type followed
    ''' by [rack/][slot/]port, where -1 leaves a part out: "Serial0/0/1", "FastEthernet0/0", "Console0".
    ''' It is locked while it has a link.
    ''' </summary>
    Public Class DeviceInterface
        Private m_ParentDevice As Device
        Private m_ParentRack As Integer
        Private m_ParentSlot As Integer
        Private m_Port As Integer
        Private m_InterfaceType As InterfaceTypes
        Private m_RemoteDevice As Device
        Private m_Link As UIElement
        Private m_LinkID As Integer = -1

        Public Sub New(ByVal _ParentDevice As Device, ByVal _ParentRack As Integer, ByVal _ParentSlot As Integer, ByVal _Port As Integer, ByVal _InterfaceType As InterfaceTypes)
            m_ParentDevice = _ParentDevice
            m_ParentRack = _ParentRack
            m_ParentSlot = _ParentSlot
            m_Port = _Port
            m_InterfaceType = _InterfaceType
            _ParentDevice.AddInterface(Me)
        End Sub

        Public ReadOnly Property ParentDevice() As Device
            Get
                Return m_ParentDevice
            End Get
        End Property

        Public ReadOnly Property ParentRack() As Integer
            Get
                Return m_ParentRack
            End Get
        End Property

        Public ReadOnly Property ParentSlot() As Integer
            Get
                Return m_ParentSlot
            End Get
        End Property

        Public ReadOnly Property Port() As Integer
            Get
                Return m_Port
            End Get
        End Property

        Public ReadOnly Property InterfaceType() As String
            Get
                Return m_InterfaceType.ToString
            End Get
        End Property

        Public ReadOnly Property Name() As String
            Get
                Dim retValue As String = InterfaceType
                If m_ParentRack <> -1 Then retValue &= m_ParentRack & "/"
                If m_ParentSlot <> -1 Then retValue &= m_ParentSlot & "/"
                Return retValue & m_Port
            End Get
        End Property

        Public ReadOnly Property Locked() As Boolean
            Get
                Return m_Link IsNot Nothing
            End Get
        End Property

        Public ReadOnly Property RemoteDevice() As Device
            Get
                Return m_RemoteDevice
            End Get
        End Property

        ''' <summary>
        ''' The ID of the link: the path's for a plain link, the serial link's for a serial one.
        ''' </summary>
        Public ReadOnly Property LinkID() As Integer
            Get
                Return m_LinkID
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function

        ''' <summary>
        ''' Lets go of a link that has been deleted or undone (hidden), so the interface is free again.
        ''' </summary>
        Public Sub Detach()
            If m_Link IsNot Nothing AndAlso m_Link.Visibility <> Visibility.Visible Then
                m_Link = Nothing
                m_RemoteDevice = Nothing
                m_LinkID = -1
            End If
        End Sub

        ''' <summary>
        ''' Links this interface to the other one: a line between the devices, or for serial
        ''' interfaces a lightning bolt between two unstroked lines. The link is recorded for undo.
        ''' </summary>
        Public Sub ConnectToThisInterface(ByVal _OtherInterface As DeviceInterface)
            Dim RemoteDevice As Device = _OtherInterface.ParentDevice
            Dim ConnectorType As ConnectorTypes
            Select Case m_InterfaceType
                Case InterfaceTypes.Console
                    ConnectorType = ConnectorTypes.Console
                Case InterfaceTypes.Serial
                    ConnectorType = ConnectorTypes.Serial
                Case InterfaceTypes.BRI
                    ConnectorType = ConnectorTypes.ISDN
                Case Else
                    ConnectorType = ConnectorTypes.Ethernet
            End Select
            Dim Data As New TwoPointConnectorData(ConnectorType.ToString, m_ParentDevice, RemoteDevice)
            m_ParentDevice.ParentTopology.AddConnectorData(Data)

            Dim Link As Path = m_ParentDevice.AddLinkTo(RemoteDevice)
            Dim SerialConnection As SerialLink = Nothing
            If ConnectorType = ConnectorTypes.Serial Then
                Dim SecondLink As Path = m_ParentDevice.AddLinkTo(RemoteDevice)
                Link.Stroke = Nothing
                SecondLink.Stroke = Nothing
                SerialConnection = New SerialLink(Data, New ArrayList(New Object() {Link, SecondLink}), New ArrayList(New Object() {m_ParentDevice, RemoteDevice}))
                m_ParentDevice.AddLinkTo(RemoteDevice, SerialConnection)
                Attach(RemoteDevice, SerialConnection, SerialConnection.ID)
                _OtherInterface.Attach(m_ParentDevice, SerialConnection, SerialConnection.ID)
            Else
                Attach(RemoteDevice, Link, PathManager.GetPathId(Link.Name))
                _OtherInterface.Attach(m_ParentDevice, Link, PathManager.GetPathId(Link.Name))
            End If
            m_ParentDevice.Device_Moved()
            m_ParentDevice.GetCommandManager().InsertCommand(New Command_AddLink(m_ParentDevice, RemoteDevice, m_LinkID, SerialConnection))
        End Sub

        ''' <summary>
        ''' Links this interface to a frame relay cloud.
        ''' </summary>
        Friend Sub ConnectToCloud(ByVal _Cloud As Cloud)
            Dim Link As Path = m_ParentDevice.AddLinkTo(_Cloud)
            Attach(_Cloud, Link, PathManager.GetPathId(Link.Name))
            m_ParentDevice.Device_Moved()
            m_ParentDevice.GetCommandManager().InsertCommand(New Command_AddLink(m_ParentDevice, _Cloud, m_LinkID, Nothing))
        End Sub

        Private Sub Attach(ByVal _RemoteDevice As Device, ByVal _Link As UIElement, ByVal _LinkID As Integer)
            m_RemoteDevice = _RemoteDevice
            m_Link = _Link
            m_LinkID = _LinkID
        End Sub
    End Class

    Public Class EthernetInterface
        Inherits DeviceInterface
        Public Sub New(ByVal _ParentDevice As Device, ByVal _ParentRack As Integer, ByVal _ParentSlot As Integer, ByVal _Port As Integer)
            MyBase.New(_ParentDevice, _ParentRack, _ParentSlot, _Port, InterfaceTypes.Ethernet)
        End Sub
    End Class

    Public Class FastEthernetInterface
        Inherits DeviceInterface
        Public Sub New(ByVal _ParentDevice As Device, ByVal _ParentRack As Integer, ByVal _ParentSlot As Integer, ByVal _Port As Integer)
            MyBase.New(_ParentDevice, _ParentRack, _ParentSlot, _Port, InterfaceTypes.FastEthernet)
        End Sub
    End Class

    Public Class GigabitEthernetInterface
        Inherits DeviceInterface
        Public Sub New(ByVal _ParentDevice As Device, ByVal _ParentRack As Integer, ByVal _ParentSlot As Integer, ByVal _Port As Integer)
            MyBase.New(_ParentDevice, _ParentRack, _ParentSlot, _Port, InterfaceTypes.GigabitEthernet)
        End Sub
    End Class

    Public Class ConsoleInterface
        Inherits DeviceInterface
        Public Sub New(ByVal _ParentDevice As Device, ByVal _ParentRack As Integer, ByVal _ParentSlot As Integer, ByVal _Port As Integer)
            MyBase.New(_ParentDevice, _ParentRack, _ParentSlot, _Port, InterfaceTypes.Console)
        End Sub
    End Class

    ''' <summary>
    ''' DCE marks the end that supplies the clock.
    ''' </summary>
    Public Class SerialInterface
        Inherits DeviceInterface
        Public DCE As Boolean
        Public Sub New(ByVal _ParentDevice As Device, ByVal _ParentRack As Integer, ByVal _ParentSlot As Integer, ByVal _Port As Integer)
            MyBase.New(_ParentDevice, _ParentRack, _ParentSlot, _Port, InterfaceTypes.Serial)
        End Sub
    End Class

    Public Class BriInterface
        Inherits DeviceInterface
        Public DialerString As String
        Public SpidOne As String
        Public SpidTwo As String
        Public IsdnSwitchType As String
        Public Sub New(ByVal _ParentDevice As Device, ByVal _ParentRack As Integer, ByVal _ParentSlot As Integer, ByVal _Port As Integer)
            MyBase.New(_ParentDevice, _ParentRack, _ParentSlot, _Port, InterfaceTypes.BRI)
        End Sub
    End Class

End Namespace

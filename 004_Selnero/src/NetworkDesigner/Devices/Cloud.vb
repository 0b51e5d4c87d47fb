Imports System.Windows
Imports System.Windows.Media
Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.Connectors
Imports Selnero.NetworkDesigner.Interfaces
Imports Selnero.NetworkDesigner.TopologyManagement

Namespace NetworkDesigner.Devices

    ''' <summary>
    ''' A frame relay cloud: the listed serial interfaces are linked to it, and one
    ''' FrameRelayConnectorData holds their devices and lines.
    ''' </summary>
    Public Class Cloud
        Inherits Device

        Public Sub New(ByRef _ParentTopology As Topology, ByVal _Caption As String, ByVal _Location As Point, _
                       ByVal _SerialInterfaces As ArrayList, ByVal _Lines As ArrayList)
            Me.ParentTopology = _ParentTopology
            m_DeviceType = DeviceTypes.Cloud
            m_RectangleForBackground.Fill = Brushes.LightGray
            Me.Caption = _Caption
            m_PreviousCaption = _Caption
            Device.SetCoordinates(Me, _Location)
            m_ID = m_ParentTopology.AddChild(Me)
            m_txbDeviceType.Text = "Device Type: " & DeviceType.ToString
            GetCommandManager().InsertCommand(New Command_AddDevice(Me))

            Dim Data As New FrameRelayConnectorData(m_ID, _Lines)
            For Each SerialInterface As SerialInterface In _SerialInterfaces
                SerialInterface.ConnectToCloud(Me)
                Data.Devices.Add(SerialInterface.ParentDevice)
            Next
            m_ParentTopology.AddConnectorData(Data)
        End Sub

    End Class

End Namespace

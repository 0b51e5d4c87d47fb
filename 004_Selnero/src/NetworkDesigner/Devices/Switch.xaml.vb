' Creates a switch node, drawn as an IP phone for that series, and registers it as an undoable
' addition. The constructor sets the type, brush and port numbering, then stores caption, model,
' series and port counts. It builds the interfaces for each type through InstallSwitchInterfaces,
' which chooses a starting port number from the model or series. Then it sets up the menu,
' registers with the topology to get an ID, fills the text blocks and records an add-device
' command.
Imports System.Windows
Imports System.Windows.Media
Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.TopologyManagement

Namespace NetworkDesigner.Devices

    Public Class Switch
        Inherits Devices.Device


        Public Sub New(ByRef _ParentTopology As Topology, ByVal _Caption As String, _
                              ByVal _Series As String, ByVal _Model As String, _
                              ByVal _Ethernet As String, ByVal _FastEthernet As String, _
                              ByVal _GigabitEthernet As String, ByVal _Console As String, _
                              Optional ByVal _XPos As Integer = -1, Optional ByVal _Ypos As Integer = -1)

            Me.ParentTopology = _ParentTopology

            m_DeviceType = DeviceTypes.Switch
            m_CiscoModel = True
            ' Spaces are removed from both sides, so "IPPhone" and "IP Phone" both select the
            ' phone brush; the comparison stays case-sensitive.
            If Replace(_Series, " ", "") = Replace("IP Phone", " ", "") Then
                m_RectangleForBackground.Fill = TryCast(Application.Current.Resources("phoneBrush"), DrawingBrush)
            Else
                m_RectangleForBackground.Fill = TryCast(Application.Current.Resources("switchBrush"), DrawingBrush)
            End If
            ' Switch ports start at 1, and an offset of 0 means each configuration value is a
            ' plain port count.
            m_InitialPortNumber = 1
            m_IndexOffset = 0


            Me.Caption = _Caption
            m_PreviousCaption = _Caption
            m_Model = _Model
            m_Series = _Series

            m_Ethernet = _Ethernet
            m_FastEthernet = _FastEthernet
            m_GigabitEthernet = _GigabitEthernet

            Device.SetCoordinates(Me, New Point(_XPos, _Ypos))

            ' The String counts are converted to Integer for the count parameter.
            InstallSwitchInterfaces(Interfaces.InterfaceTypes.FastEthernet, _FastEthernet)
            InstallSwitchInterfaces(Interfaces.InterfaceTypes.Ethernet, _Ethernet)
            InstallSwitchInterfaces(Interfaces.InterfaceTypes.GigabitEthernet, _GigabitEthernet)
            InstallSwitchInterfaces(Interfaces.InterfaceTypes.Console, _Console)

            GenerateContextMenu()

            m_ID = m_ParentTopology.AddChild(Me)

            m_txbSeries.Text = "Series: " & Series
            m_txbModel.Text = "Model: " & Model
            m_txbDeviceType.Text = "DeviceType: " & DeviceType.ToString

            GetCommandManager().InsertCommand(New Command_AddDevice(Me))
        End Sub

        ''' <summary>
        ''' Creates the given number of consecutive ports from a start number chosen per type.
        ''' FastEthernet on model 1912 starts at 26 (two ports give 26 and 27) and otherwise at 1.
        ''' Ethernet starts at 1 only on model 7961 and GigabitEthernet only on series 2900 or 3500.
        ''' Every other case, Console included, keeps the default of 0.
        ''' </summary>
        Private Sub InstallSwitchInterfaces(ByVal _InterfaceType As Interfaces.InterfaceTypes, ByVal _NumberOfPorts As Integer)
            Dim num As Integer
            ' portOffset stays 0, so every non-console switch port is created in slot 0.
            Dim portOffset As Integer = 0
            Dim FastEthernetStartNumber As Integer
            Dim _lastPort As Integer
            If _InterfaceType = Interfaces.InterfaceTypes.FastEthernet Then
                Select Case Model
                    Case Is = "1912"
                        FastEthernetStartNumber = 26
                    Case Else
                        FastEthernetStartNumber = m_InitialPortNumber
                End Select
            ElseIf _InterfaceType = Interfaces.InterfaceTypes.Ethernet Then
                Select Case Model
                    Case Is = "7961"
                        FastEthernetStartNumber = m_InitialPortNumber
                End Select
            ElseIf _InterfaceType = Interfaces.InterfaceTypes.GigabitEthernet Then
                Select Case Series
                    Case Is = "2900"
                        FastEthernetStartNumber = m_InitialPortNumber
                    Case Is = "3500"
                        FastEthernetStartNumber = m_InitialPortNumber
                End Select
            End If
            ' A count of 0 makes the last port one below the start, so the loop runs zero times.
            _lastPort = FastEthernetStartNumber + _NumberOfPorts - 1
            For num = FastEthernetStartNumber To _lastPort
                Select Case _InterfaceType
                    Case Interfaces.InterfaceTypes.FastEthernet
                        Dim newFastEthernet As New Interfaces.FastEthernetInterface(Me, -1, portOffset, num)
                    Case Interfaces.InterfaceTypes.GigabitEthernet
                        Dim newGigabitEthernet As New Interfaces.GigabitEthernetInterface(Me, -1, portOffset, num)
                    Case Interfaces.InterfaceTypes.Ethernet
                        Dim newEthernet As New Interfaces.EthernetInterface(Me, -1, portOffset, num)
                    Case Interfaces.InterfaceTypes.Console
                        ' Console ports take their number from the loop but always use -1 for the
                        ' slot.
                        Dim newConsole As New Interfaces.ConsoleInterface(Me, -1, -1, num)
                End Select
            Next

        End Sub
    End Class

End Namespace

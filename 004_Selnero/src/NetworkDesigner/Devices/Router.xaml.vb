' Builds a router node from per-type configuration strings and tracks which of its serial
' interfaces are DCE. The parameterless constructor fixes port numbering, and the full constructor
' chains to it. The full constructor stores the strings, expands each one into interface objects
' through InstallRouterInterfaces, applies the DCE list through SetDCE, then sets up the menu and
' brush, registers with the topology and records an add command. The DCE property and SetDCE share
' one comma-and-slash string format. Whether SetDCE includes slot numbers depends on two fields
' set during interface installation.
Imports System.Windows
Imports System.Windows.Media
Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.TopologyManagement

Namespace NetworkDesigner.Devices

    Public Class Router
        Inherits Devices.Device

        ''' <summary>
        ''' Decides whether SetDCE puts rack and slot numbers into the interface names it looks up.
        ''' The constructor clears it for series 2600, and serial installation on a 2600 sets it
        ''' again when an entry carries a slot.
        ''' </summary>
        Private m_UseSlotNumbersInDCESetup As Boolean = True
        ''' <summary>
        ''' Becomes True once any serial entry has a slot component; SetDCE ignores slot and rack
        ''' numbers while this is False.
        ''' </summary>
        Private SlotSupport As Boolean = False

        ''' <summary>
        ''' Each comma-separated entry is rack/slot/last, slot/last or last. The final segment sets
        ''' the upper bound of the port loop. With router numbering (start 0, offset 1), "1/1/4"
        ''' yields rack 1, slot 1 and ports 0 to 3, while "2" yields ports 0 and 1 with no slot or
        ''' rack. Segments are converted implicitly to Integer, so a non-numeric segment throws.
        ''' </summary>
        Private Sub InstallRouterInterfaces(ByVal _InterfaceType As Interfaces.InterfaceTypes, ByVal _ConfigurationString As String)
            Dim parentRack As Integer
            Dim ports() As String
            Dim parentSlot As Integer
            Dim lastPort As Integer

            'spliting d string by coma, so when device has rotrs 1/1/4, 2/0/1
            Dim stringArray As Array = Split(_ConfigurationString, ",")

            For Each ConfigStr As String In stringArray
                'spliting by '/' d 1/1/4, 2/0/1 - if it is 2/0/1 or 0/0/0 example
                'otherwise two dimensional array will be integrated only for first string at_InterfaceType(1)
                ports = Split(ConfigStr, "/")
                ' Reset for every entry so a missing rack or slot reads as -1 rather than the
                ' previous entry's value.
                parentSlot = -1
                parentRack = -1
                'getting last port number from the string's peace, which was at the end - 1/1/4 - port-4, 2/0/3 - port-3
                lastPort = ports(UBound(ports))
                ' With three or more segments the rack is third from the end; any segments before
                ' it are ignored.
                If UBound(ports) > 1 Then
                    parentRack = ports(UBound(ports) - 2)
                End If
                'if it is to big ports
                If UBound(ports) > 0 Then
                    parentSlot = ports(UBound(ports) - 1)
                End If

                ' With start 0 and offset 1, a last value of 4 gives ports 0, 1, 2 and 3; a last
                ' value of 0 gives no ports.
                For i As Integer = m_InitialPortNumber To lastPort - m_IndexOffset
                    Select Case _InterfaceType
                        Case Interfaces.InterfaceTypes.BRI
                            Dim newBri As New Interfaces.BriInterface(Me, -1, parentSlot, i)
                        Case Interfaces.InterfaceTypes.FastEthernet
                            ' On 2600 and 2800 series, FastEthernet entries without a slot are
                            ' placed in slot 0 instead of -1.
                            Select Case Series
                                Case Is = "2600", "2800"
                                    If (parentSlot = -1) Then
                                        parentSlot = 0
                                    End If
                            End Select

                            Dim newFastEthernet As New Interfaces.FastEthernetInterface(Me, -1, parentSlot, i)
                        Case Interfaces.InterfaceTypes.Serial
                            Select Case Series
                                Case Is = "2600"
                                    ' A slotted serial entry on a 2600 turns slot numbers in DCE
                                    ' names back on after the constructor turned them off.
                                    If parentSlot <> -1 Then
                                        m_UseSlotNumbersInDCESetup = True
                                    End If

                            End Select
                            If parentSlot <> -1 Then
                                SlotSupport = True
                            End If
                            ' Serial is the only type created with the parsed rack; the other
                            ' types pass -1 for the rack.
                            Dim newSerial As New Interfaces.SerialInterface(Me, parentRack, parentSlot, i)
                        Case Interfaces.InterfaceTypes.GigabitEthernet
                            Dim newGigabitEthernet As New Interfaces.GigabitEthernetInterface(Me, -1, parentSlot, i)
                        Case Interfaces.InterfaceTypes.Ethernet
                            Dim newEthernet As New Interfaces.EthernetInterface(Me, -1, parentSlot, i)
                        Case Interfaces.InterfaceTypes.Console
                            ' Console interfaces ignore any parsed slot and are numbered only by
                            ' port.
                            Dim newConsole As New Interfaces.ConsoleInterface(Me, -1, -1, i)
                    End Select
                Next
            Next


        End Sub

        Public ReadOnly Property CiscoModel() As Boolean
            Get
                Return m_CiscoModel
            End Get
        End Property


        ''' <summary>
        ''' Router ports are numbered from 0, and an offset of 1 makes the last segment of each
        ''' entry act as a port count. The full constructor chains here first.
        ''' </summary>
        Public Sub New()
            m_DeviceType = DeviceTypes.Router
            m_CiscoModel = True
            m_InitialPortNumber = 0
            m_IndexOffset = 1
        End Sub

        Public Sub New(ByRef _ParentTopology As Topology, ByVal _Caption As String, ByVal _Series As String, ByVal _Model As String, _
                    ByVal _Ethernet As String, ByVal _FastEthernet As String, ByVal _GigabitEthernet As String, ByVal _Serial As String, _
                    ByVal _BRI As String, ByVal _Console As String, Optional ByVal _DCE As String = "-1", _
                    Optional ByVal _XPos As Integer = -1, Optional ByVal _Ypos As Integer = -1)
            Me.New()
            Me.ParentTopology = _ParentTopology
            m_Series = _Series
            m_Ethernet = _Ethernet
            m_FastEthernet = _FastEthernet
            m_GigabitEthernet = _GigabitEthernet
            m_Serial = _Serial
            m_Bri = _BRI
            m_Console = _Console
            Me.Caption = _Caption
            m_PreviousCaption = _Caption
            m_Model = _Model
            m_Series = _Series

            ' This must run before the interfaces are installed, because serial installation may
            ' set the flag back to True.
            Select Case Series
                Case Is = "2600"
                    m_UseSlotNumbersInDCESetup = False
            End Select

            Device.SetCoordinates(Me, New Point(_XPos, _Ypos))

            ' Serial interfaces must exist before SetDCE below, which finds them by name.
            Me.InstallRouterInterfaces(Interfaces.InterfaceTypes.BRI, Bri)
            Me.InstallRouterInterfaces(Interfaces.InterfaceTypes.FastEthernet, _FastEthernet)
            Me.InstallRouterInterfaces(Interfaces.InterfaceTypes.Serial, _Serial)
            Me.InstallRouterInterfaces(Interfaces.InterfaceTypes.Ethernet, _Ethernet)
            Me.InstallRouterInterfaces(Interfaces.InterfaceTypes.GigabitEthernet, _GigabitEthernet)
            Me.InstallRouterInterfaces(Interfaces.InterfaceTypes.Console, _Console)


            ' The default "-1" and an empty string both mean that no interface is marked DCE.
            If _DCE <> CStr(-1) AndAlso _DCE <> "" Then
                Me.SetDCE(_DCE)
            End If

            GenerateContextMenu()

            '-------logic for CCNA generic devices-----
            If _Series.ToLower = "generic" Then
                m_RectangleForBackground.Fill = TryCast(Application.Current.Resources("wirelessRouterBrush"), DrawingBrush)
            Else
                m_RectangleForBackground.Fill = TryCast(Application.Current.Resources("routerBrush"), DrawingBrush)
            End If
            '------------------------------------------------------------

            m_ID = m_ParentTopology.AddChild(Me)

            m_txbSeries.Text = "Series: " & Series
            m_txbModel.Text = "Model: " & Model
            m_txbDeviceType.Text = "Device Type: " & DeviceType.ToString

            GetCommandManager().InsertCommand(New Command_AddDevice(Me))
        End Sub


        ''' <summary>
        ''' Rebuilds a DCE list in the same comma-and-slash format that SetDCE reads, in
        ''' m_Interfaces order. A DCE serial port at rack -1, slot 1, port 0 gives "1/0". One with
        ''' no slot is written with slot 0, so port 1 becomes "0/1". The rack is prefixed only when
        ''' it is not -1.
        ''' </summary>
        Public ReadOnly Property DCE() As String
            Get
                Dim retValue As String
                For Each iFace As Interfaces.DeviceInterface In m_Interfaces
                    ' Interfaces are matched by comparing type names case-insensitively, and only
                    ' then cast to SerialInterface.
                    If iFace.InterfaceType.ToLower = Connectors.ConnectorTypes.Serial.ToString.ToLower Then
                        Dim dceSerialIFace As Interfaces.SerialInterface = DirectCast(iFace, Interfaces.SerialInterface)
                        If dceSerialIFace.DCE = True Then
                            With dceSerialIFace
                                If retValue <> "" Then
                                    retValue = retValue & ","
                                End If
                                If .ParentRack <> -1 Then
                                    retValue = retValue & .ParentRack & "/"
                                End If
                                If .ParentSlot = -1 Then
                                    retValue = retValue & "0/"
                                Else
                                    retValue = retValue & .ParentSlot & "/"
                                End If
                                retValue = retValue & .Port
                            End With
                        End If
                    End If
                Next
                Return retValue
            End Get
        End Property

        ''' <summary>
        ''' Builds a name for each entry by appending the rack, slot and port to "Serial". It then
        ''' fetches that interface through Item and marks it DCE. With SlotSupport False, the entry
        ''' "0/1" resolves to "Serial1" because the slot is dropped; with both flags True it
        ''' resolves to "Serial0/1".
        ''' </summary>
        Public Sub SetDCE(ByVal _DCEString As String)

            Dim stringArray As Array
            Dim ports() As String
            Dim port As Integer
            Dim parentSlot As Integer
            Dim parentRack As Integer
            Dim interfaceName As String
            Dim dceIface As Interfaces.SerialInterface
            stringArray = Split(_DCEString, ",")
            For Each iFaceString As String In stringArray
                ports = Split(iFaceString, "/")
                parentSlot = -1
                parentRack = -1
                port = -1
                interfaceName = (Interfaces.InterfaceTypes.Serial).ToString
                port = ports(UBound(ports))
                ' Slot and rack are used only when the entry has a slash and both SlotSupport and
                ' m_UseSlotNumbersInDCESetup are True; a rack is read only when there are exactly
                ' three segments.
                If UBound(ports) > 0 And Me.SlotSupport = True And m_UseSlotNumbersInDCESetup = True Then
                    If UBound(ports) = 2 Then
                        parentRack = ports(UBound(ports) - 2)
                        interfaceName = interfaceName & parentRack & "/"
                    End If
                    parentSlot = ports(UBound(ports) - 1)
                    interfaceName = interfaceName & parentSlot & "/"
                End If
                interfaceName = interfaceName & port
                ' The cast fails if Item returns an interface that is not a SerialInterface.
                dceIface = DirectCast(Me.Item(interfaceName), Interfaces.SerialInterface)
                dceIface.DCE = True
            Next
        End Sub

        ''' <summary>
        ''' On unload, the device's Cisco resource dictionary is taken out of the application's
        ''' merged dictionaries.
        ''' </summary>
        Private Sub Router_Unloaded(ByVal sender As System.Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Unloaded
            Application.Current.Resources.MergedDictionaries.Remove(Me.m_CiscoDictionary)
        End Sub


    End Class

End Namespace

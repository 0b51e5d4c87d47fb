' A drag-enabled canvas that holds a network diagram: devices, serial-link canvases and axis paths
' are added as children, while connector descriptions are kept in a separate list. Each child gets
' an integer ID, and the ID list is kept in the same order as Children, so an ID's position in
' that list is the child's index; every lookup and deletion by ID relies on that alignment.
' Per-type device counts rise and fall as devices are added and deleted. LoadTopology reads a
' topology file through the file manager, creating routers, switches and PCs first and then wiring
' connectors between them by finding devices by caption.
Imports Selnero.NetworkDesigner.Devices
Imports Selnero.NetworkDesigner.Connectors
Imports Selnero.NetworkDesigner.Miscellaneous
Imports Selnero.NetworkDesigner.Interfaces
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Namespace NetworkDesigner.TopologyManagement
Public Class Topology
    Inherits DragCanvas
    Dim m_expanderGrid As New Grid
    Dim m_ID As Integer
    ''' <summary>
    ''' Generates the IDs handed out by AddChild for UIElement and Canvas children, and by
    ''' GetNewChildID, so all three draw from one generator.
    ''' </summary>
    Dim m_ChildIDManager As New IDManager
    Dim m_FileManager As New TopologyFileMgr
    ''' <summary>
    ''' These four counters are not read from the file; they are changed only by AddChild(UIElement)
    ''' and DeleteChild, based on each device's type.
    ''' </summary>
    Dim m_NumberOfRouters As Integer = 0
    Dim m_NumberOfSwitches As Integer = 0
    Dim m_NumberOfPhones As Integer = 0
    Dim m_NumberOfPCs As Integer = 0
    Dim m_ScrollViewer As New ScrollViewer
    ''' <summary>
    ''' Connector descriptions live only here, not in Children, so NumberOfConnectors and the
    ''' GetConnectorData overloads read this list rather than the canvas.
    ''' </summary>
    Dim m_ListOfConnectorData As New ArrayList
    Dim m_ReadOnly As Boolean
    ''' <summary>
    ''' Parallel to Children: entry i is the ID of Children(i). Each add appends to both in the same
    ''' call, and DeleteChild removes from both, which keeps the positions matched.
    ''' </summary>
    Dim m_ListOfChildIDs As New ArrayList
    ''' <summary>
    ''' Subset of Children added through AddChild(Canvas); RecalculateSerialLink walks this list,
    ''' and DeleteChild removes entries from it.
    ''' </summary>
    Dim m_ListOfSerialLinks As New ArrayList
    Public HiddenLinks As New ArrayList
    Public Event ConfigureDeviceEvent(ByVal deviceId As Integer)

    ''' <summary>
    ''' Only raises ConfigureDeviceEvent with the given ID; the configuring itself is left to
    ''' whoever handles the event.
    ''' </summary>
    Public Sub ConfigureDevice(ByVal deviceId As Integer)
        RaiseEvent ConfigureDeviceEvent(deviceId)
    End Sub

    Public Property IsReadOnly() As Boolean
        Get
            Return m_ReadOnly
        End Get
        Set(ByVal value As Boolean)
            m_ReadOnly = value
        End Set
    End Property

    ''' <summary>
    ''' Counts every stored connector entry, including those with HiddenByRevisor set, which
    ''' GetConnectorData(Device) leaves out.
    ''' </summary>
    Public ReadOnly Property NumberOfConnectors() As Integer
        Get
            Return m_ListOfConnectorData.Count
        End Get
    End Property

    Public ReadOnly Property NumberOfPCs() As Integer
        Get
            Return m_NumberOfPCs
        End Get
    End Property

    Public ReadOnly Property NumberOfPhones() As Integer
        Get
            Return m_NumberOfPhones
        End Get
    End Property

    Public ReadOnly Property NumberOfSwitches() As Integer
        Get
            Return m_NumberOfSwitches
        End Get
    End Property

    Public ReadOnly Property NumberOfRouters() As Integer
        Get
            Return m_NumberOfRouters
        End Get
    End Property

    Public ReadOnly Property FileManager() As TopologyFileMgr
        Get
            Return m_FileManager
        End Get
    End Property

    ''' <summary>
    ''' Consumes an ID without adding anything to the canvas. AddChild for a Path takes its ID from
    ''' the caller, so IDs for that overload can be obtained here without colliding with generated
    ''' ones.
    ''' </summary>
    Public Function GetNewChildID() As Integer
        Return m_ChildIDManager.GenerateID()
    End Function

    Public ReadOnly Property ID() As Integer
        Get
            Return m_ID
        End Get
    End Property

    ''' <summary>
    ''' Updates the device counters first, then removes the child from the serial-link list,
    ''' Children and the ID list. Every step finds the child's position through the ID list, so that
    ''' list must be changed last. An ID that is not present makes IndexOf return -1, and the
    ''' Children indexer then throws instead of ignoring the call.
    ''' </summary>
    Public Sub DeleteChild(ByVal _ChildID As Integer)
        'get device type and subtract from number of devices
        Dim DeviceItem As Device
        DeviceItem = TryCast(Me.Children(m_ListOfChildIDs.IndexOf(_ChildID)), Device)

        If Not DeviceItem Is Nothing Then
            ' The device type is compared as lowercase enum-name text, so it matches the
            ' DeviceTypes names regardless of case; other types such as Cloud change no counter.
            Dim a As String = DeviceItem.DeviceType.ToString.ToLower
            'Test Router
            If a = DeviceTypes.Router.ToString.ToLower Then
                m_NumberOfRouters -= 1

                'Test Switch
            ElseIf a = DeviceTypes.Switch.ToString.ToLower Then
                m_NumberOfSwitches -= 1

                ' A switch whose model is "7961" was counted both as a switch and as a phone when
                ' added, so both counters drop here.
                If DeviceItem.Model = "7961" Then
                    m_NumberOfPhones -= 1

                End If

                'Test PC
            ElseIf a = DeviceTypes.PC.ToString.ToLower Then
                m_NumberOfPCs -= 1

            End If
        End If

        'Remove Item
        m_ListOfSerialLinks.Remove(Me.Children(m_ListOfChildIDs.IndexOf(_ChildID)))
        ' The serial-link removal just above is a no-op for children that are not links. Children
        ' is changed before the ID list so that IndexOf still gives the same slot here.
        Me.Children.RemoveAt(m_ListOfChildIDs.IndexOf(_ChildID))
        m_ListOfChildIDs.Remove(_ChildID)
    End Sub

    Public Sub DeleteConnectorData(ByVal _SampleConnector As ConnectorData)
        ' ArrayList.Remove drops the first entry that Equals the argument and does nothing when
        ' there is no such entry.
        m_ListOfConnectorData.Remove(_SampleConnector)
    End Sub

    ''' <summary>
    ''' Matches by reference (Is), not by value, and if the same object is stored twice the last
    ''' position wins. The replacement takes the original's slot, so list order is kept; when the
    ''' original is not found nothing changes.
    ''' </summary>
    Public Sub UpdateConnectorData(ByVal _Update As ConnectorData, ByVal _Original As ConnectorData)
        Dim i As Integer = 0
        Dim index As Integer = -1
        For Each Data As ConnectorData In m_ListOfConnectorData
            If Data Is _Original Then
                index = i
            End If
            i += 1
        Next
        If index <> -1 Then
            m_ListOfConnectorData(index) = _Update
        End If
    End Sub

    ''' <summary>
    ''' Only stored entries that are FrameRelayConnectorData are compared. When several entries share
    ''' the cloud ID, the position of the last one is used.
    ''' </summary>
    Public Sub DeleteFrameRelayConnector(ByVal _CloudID As Integer)
        Dim i As Integer
        Dim index As Integer = 0

        For Each Item As ConnectorData In m_ListOfConnectorData
            Dim Data As FrameRelayConnectorData = TryCast(Item, FrameRelayConnectorData)
            If Data IsNot Nothing AndAlso Data.CloudID = _CloudID Then
                index = i
            End If
            i += 1
        Next
        m_ListOfConnectorData.RemoveAt(index)
    End Sub

    ''' <summary>
    ''' Returns a new list holding each visible connector entry that lists the calling device, with
    ''' no duplicates. As a side effect it sets the Reversed flag on the stored two-point entries
    ''' themselves, so the flag reflects whichever device asked last.
    ''' </summary>
    Public Function GetConnectorData(ByVal _CallingDevice As Device) As ArrayList
        Dim ListOfConnectorData As New ArrayList
        For Each ConnectorData As ConnectorData In m_ListOfConnectorData
            If Not ConnectorData.HiddenByRevisor Then
                ' A Cloud caller and Frame Relay entries skip the orientation step; every other
                ' entry is assumed to be a TwoPointConnectorData, and DirectCast throws
                ' InvalidCastException if it is not.
                Select Case _CallingDevice.DeviceType.ToString.ToLower
                    Case DeviceTypes.Cloud.ToString.ToLower

                    Case Else
                        Select Case ConnectorData.ConnectorType.ToLower
                            Case ConnectorTypes.FrameRelay.ToString.ToLower

                            Case Else
                                ' Reversed is False when the caller is the first device. For an
                                ' entry whose Devices are {R1, S1}, a call from R1 leaves Reversed
                                ' False and a later call from S1 sets it True. The flag is written
                                ' before the membership test below, so it is also set on visible
                                ' entries that do not include the caller.
                                If ConnectorData.Devices(0) Is _CallingDevice Then
                                    DirectCast(ConnectorData, TwoPointConnectorData).Reversed = False
                                Else
                                    DirectCast(ConnectorData, TwoPointConnectorData).Reversed = True
                                End If
                        End Select
                End Select

                'Make sure to only send back data for the calling device
                For Each Device As Object In ConnectorData.Devices
                    ' Devices are matched by reference. The Contains check stops an entry that
                    ' lists the caller more than once from being returned twice.
                    If Device Is _CallingDevice Then
                        If Not ListOfConnectorData.Contains(ConnectorData) Then
                            ListOfConnectorData.Add(ConnectorData)
                        End If
                    End If
                Next
            End If
        Next

        Return ListOfConnectorData
    End Function

    Public Function GetConnectorData() As ArrayList
        ' Returns the live internal list, not a copy, so callers that add or remove entries change
        ' the topology directly.
        Return m_ListOfConnectorData
    End Function

    Public Sub AddConnectorData(ByVal _ConnectorDataToAdd As ConnectorData)
        m_ListOfConnectorData.Add(_ConnectorDataToAdd)
    End Sub

    ''' <summary>
    ''' A version string starting with "8" means coordinates are already in the current scale; any
    ''' other version string, including an empty one, is converted by TranslateOldCoordinatesToNew.
    ''' </summary>
    Public Shared Function AdjustCoordinates(ByVal _NdVersion As String, ByVal _SampleLocation As Point) As Point
        'If this is an old network, adjust values
        If _NdVersion.StartsWith("8") Then
            Return _SampleLocation
        Else
            Return TranslateOldCoordinatesToNew(_SampleLocation)
        End If
    End Function

    Public Shared Function TranslateOldCoordinatesToNew(ByVal _SampleLocation As Point) As Point
        Dim Location As Point
        ' Shifts X left by 3360, divides both axes by 12 and clamps negatives to 0. For example,
        ' (3480, 240) becomes ((3480 - 3360) / 12, 240 / 12) = (10, 20), and (100, 24) becomes (0,
        ' 2) because X comes out negative.
        Dim XPOS As Double = (_SampleLocation.X - 3360) / 12
        If XPOS < 0 Then
            XPOS = 0
        End If
        Dim YPOS As Double = _SampleLocation.Y / 12
        If YPOS < 0 Then
            YPOS = 0

        End If
        Location = New Point(XPOS, YPOS)
        Return Location
    End Function

    Public ReadOnly Property ParentScrollViewer() As ScrollViewer
        Get
            Return m_ScrollViewer
        End Get
    End Property

    ''' <summary>
    ''' Leaves the default size and background, and ParentScrollViewer returns the ScrollViewer
    ''' created by the field initializer rather than one supplied by a caller.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' The caller supplies the ID instead of it being generated, and the path is not counted as a
    ''' device. The ID is appended in the same call as the child so the two lists stay aligned.
    ''' </summary>
    Public Sub AddChild(ByVal _AxisID As Integer, ByVal _Axis As System.Windows.Shapes.Path)
        Me.ShouldSerializeChildren()
        m_ListOfChildIDs.Add(_AxisID)
        Me.Children.Add(_Axis)
    End Sub

    ''' <summary>
    ''' Overload resolution uses the argument's static type, so an element passed as a Canvas goes
    ''' to the serial-link overload below, not here. Only a Device changes the type counters, and
    ''' the same type checks and "7961" phone rule as DeleteChild keep the two symmetric.
    ''' </summary>
    Public Function AddChild(ByVal _Child As UIElement) As Integer
        Dim DeviceItem As Device
        DeviceItem = TryCast(_Child, Device)

        If Not DeviceItem Is Nothing Then
            Dim a As String = DeviceItem.DeviceType.ToString.ToLower
            'Test for Router
            If a = DeviceTypes.Router.ToString.ToLower Then
                m_NumberOfRouters += 1

                'Test for Switch
            ElseIf a = DeviceTypes.Switch.ToString.ToLower Then
                m_NumberOfSwitches += 1

                If DeviceItem.Model = "7961" Then
                    m_NumberOfPhones += 1
                End If

                'Test for PC
            ElseIf a = DeviceTypes.PC.ToString.ToLower Then
                m_NumberOfPCs += 1

            End If
        End If

        ' The new ID is appended to the ID list in the same step as the child, keeping the
        ' position correspondence that lookups by ID depend on.
        Dim ID As Integer = m_ChildIDManager.GenerateID()
        m_ListOfChildIDs.Add(ID)
        Me.Children.Add(_Child)
        Return ID
    End Function


    ''' <summary>
    ''' Marks the link as not draggable through the inherited SetCanBeDragged and records it in the
    ''' serial-link list so that RecalculateSerialLink reaches it. It is not counted as a device.
    ''' </summary>
    Public Function AddChild(ByVal _SerialLink As Canvas) As Integer
        Dim ID As Integer = m_ChildIDManager.GenerateID()
        m_ListOfChildIDs.Add(ID)
        SetCanBeDragged(_SerialLink, False)
        Me.Children.Add(_SerialLink)
        m_ListOfSerialLinks.Add(_SerialLink)
        Return ID
    End Function

    ''' <summary>
    ''' Every tracked link is given the device with no filtering here. The For Each casts each entry
    ''' to SerialLink, so a Canvas of another type in the list would throw InvalidCastException.
    ''' </summary>
    Public Sub RecalculateSerialLink(ByVal _Device As Device)
        For Each Link As SerialLink In m_ListOfSerialLinks
            Link.RecalculateLink(_Device)
        Next
    End Sub

    ''' <summary>
    ''' Fixes the canvas at 5500 by 3100 units. The brush keeps its default start and end points, so
    ''' the gray-to-black gradient runs diagonally from the top-left corner to the bottom-right.
    ''' </summary>
    Public Sub New(ByVal _ParentScrollViewer As ScrollViewer)
        MyBase.New()
        m_ScrollViewer = _ParentScrollViewer
        Me.Width = 5500
        Me.Height = 3100


        'Instantiate GradientBrush array


        Dim ThisBrush As New LinearGradientBrush
        Dim GradientStops As New GradientStopCollection

        Dim Stop1 As New GradientStop
        Dim Stop2 As New GradientStop
        Dim Stop3 As New GradientStop
        Dim Stop4 As New GradientStop


        Stop1.Color = Colors.DimGray
        Stop2.Color = Colors.DarkGray
        Stop3.Color = Colors.Gray
        Stop4.Color = Colors.Black

        Stop1.Offset = 0.2
        Stop2.Offset = 0.03
        Stop3.Offset = 0.09
        Stop4.Offset = 0.99

        With GradientStops
            .Add(Stop1)
            .Add(Stop2)
            .Add(Stop3)
            .Add(Stop4)
        End With

        ThisBrush.GradientStops = GradientStops

        Me.Background = ThisBrush

    End Sub

    ''' <summary>
    ''' Sets a process-wide flag that code elsewhere can read to know whether the pointer is over
    ''' this canvas; MouseLeave below clears it.
    ''' </summary>
    Private Sub Topology_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs) Handles Me.MouseEnter
        GlobalVariables.mouseIsInsideTopologyArea = True
    End Sub

    Private Sub Topology_MouseLeave(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs) Handles Me.MouseLeave
        GlobalVariables.mouseIsInsideTopologyArea = False
    End Sub

    ''' <summary>
    ''' Calls the inherited BringMeToFront on each Device child, skipping links, paths and other
    ''' elements.
    ''' </summary>
    Public Sub BringAllDevicesToFront()
        For Each Child As Object In Me.Children
            Dim DeviceItem As Device
            DeviceItem = TryCast(Child, Device)
            If Not DeviceItem Is Nothing Then
                BringMeToFront(DeviceItem)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The UIElement from Children is converted implicitly to SerialLink. This throws if the ID is
    ''' unknown (index -1) or if the child at that position is not a SerialLink.
    ''' </summary>
    Public Function GetThisSerialLink(ByVal _LinkID As Integer) As SerialLink
        Dim thisLink As SerialLink = Me.Children(m_ListOfChildIDs.IndexOf(_LinkID))
        Return thisLink
    End Function

    Public Function GetThisDevice(ByVal _DeviceID As Integer) As Device
        ' Same lookup as GetThisSerialLink; an unknown ID or a non-Device child at that position
        ' throws rather than returning Nothing.
        Dim thisDevice As Device = Me.Children(m_ListOfChildIDs.IndexOf(_DeviceID))
        Return thisDevice
    End Function

    ''' <summary>
    ''' Returns the first Device whose Caption equals the name, or Nothing if there is none. Because
    ''' the first match wins, two devices with the same caption cannot be told apart here, and
    ''' LoadTopology finds every connector endpoint this way.
    ''' </summary>
    Public Function GetThisDevice(ByVal _DeviceName As String) As Device
        Dim thisDevice As Device = Nothing

        For Each ChildObject As Object In Me.Children
            Dim SampleDevice As Device

            SampleDevice = TryCast(ChildObject, Device)

            If Not SampleDevice Is Nothing Then
                If SampleDevice.Caption = _DeviceName Then
                    thisDevice = SampleDevice
                    Exit For
                End If
            End If

        Next

        Return thisDevice
    End Function

    ''' <summary>
    ''' Finds the first Path child by its Name property, or returns Nothing; elements of other types
    ''' are skipped even when they share the name.
    ''' </summary>
    Public Function GetThisPath(ByVal _Pathname As String) As Windows.Shapes.Path
        Dim thisPath As Windows.Shapes.Path = Nothing

        For Each ChildObject As Object In Me.Children
            Dim SamplePath As Windows.Shapes.Path

            SamplePath = TryCast(ChildObject, Windows.Shapes.Path)

            If Not SamplePath Is Nothing Then
                If SamplePath.Name = _Pathname Then
                    thisPath = SamplePath
                    Exit For
                End If
            End If

        Next

        Return thisPath
    End Function


    Private Function AdjustConsolePortNumer(ByVal _PortNumber As String) As String
        ' Maps the "-1" value to port "1"; any other value, including an empty string, is returned
        ' unchanged.
        If _PortNumber = CStr(-1) Then
            Return "1"
        Else
            Return _PortNumber
        End If
    End Function

    ''' <summary>
    ''' Builds the canvas from the file in a fixed order: routers, switches and PCs, then
    ''' connectors. Connectors find their endpoints by caption among the existing children, so every
    ''' device must be created before the connector pass begins. Counts, positions and flags come
    ''' back from the file manager as strings and are converted implicitly, so a non-numeric count
    ''' or position throws during loading.
    ''' </summary>
    Public Sub LoadTopology()
        Dim TopologyVersion As String

        Dim NumOfRouters As Integer
        Dim NumOfSwitches As Integer
        Dim NumOfPCs As Integer
        Dim NumOfConnectors As Integer

        Dim RouterID As String
        Dim RouterDeviceName As String
        Dim RouterSeries As String
        Dim RouterModel As String
        Dim RouterDce As String
        Dim DceArray() As String
        Dim DCEString As String
        Dim RouterEthernet As String
        Dim RouterFastEthernet As String
        Dim RouterGigabitEthernet As String
        Dim RouterSerial As String
        Dim RouterBri As String
        Dim RouterConsole As String
        Dim RouterXPOS As Integer
        Dim RouterYPOS As Integer

        Dim SwitchID As String
        Dim SwitchDeviceName As String
        Dim SwitchSeries As String
        Dim SwitchModel As String
        Dim SwitchEthernet As String
        Dim SwitchFastEthernet As String
        Dim SwitchGigabitEthernet As String
        Dim SwitchConsole As String
        Dim SwitchXPOS As Integer
        Dim SwitchYPOS As Integer

        Dim PCID As String
        Dim PCDeviceName As String
        Dim PCModel As String
        Dim PCEthernet As String
        Dim PCXPOS As Integer
        Dim PCYPOS As Integer

        Dim IsTrafficGen As Boolean
        Dim IsTftp As Boolean
        Dim IsAAA As Boolean
        Dim IsVPNCLIENT As Boolean

        Dim ConnectorID As String
        Dim ConnectorConnectorType As String
        Dim ConnectorDev1Name As String
        Dim ConnectorDev1DeviceName As String
        Dim ConnectorDev2Name As String
        Dim ConnectorDev2DeviceName As String
        Dim ConnectorDev1Interface As String

        Dim ConnectorCloudName As String
        Dim ConnectorCloudXPos As Integer
        Dim ConnectorCloudYPos As Integer
        Dim ConnectorCloudDevName As String
        Dim ConnectorCloudDevInterface As String
        Dim ConnectorNumOfConnections As Integer


        Dim ConnectorDev2Interface As String


        Dim Dev1interface As BriInterface
        Dim Dev2interface As BriInterface

        Dim NewTopologyFileMgr As TopologyFileMgr
        NewTopologyFileMgr = Me.FileManager

        Dim ThisRouter As Device
        Dim ThisSwitch As Device
        Dim ThisPC As Device
        Dim ThisInterface As DeviceInterface
        Dim PeerInterface As DeviceInterface

        Dim ThisString As String

        'Get version number from topology file for testing
        TopologyVersion = NewTopologyFileMgr.GetAValueFromTheTopology("General", "Version")

        '''''''''''''''''''''''''''''''''''''''''''
        'We are now going to load the routers
        '''''''''''''''''''''''''''''''''''''''''''
        NumOfRouters = NewTopologyFileMgr.GetAValueFromTheTopology("General", "numberOfRouters")
        ' Router sections are named "Router1" to "RouterN", with N taken from the General section;
        ' a count of 0 skips the loop.
        For RouterCounter As Integer = 1 To NumOfRouters
            RouterID = "Router" & RouterCounter

            RouterDeviceName = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "Devicename")
            RouterSeries = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "Series")
            RouterModel = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "Model")
            RouterEthernet = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "Ethernet")
            RouterFastEthernet = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "FastEthernet")
            RouterGigabitEthernet = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "GigabitEthernet")
            RouterSerial = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "Serial")
            RouterBri = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "BRI")
            ' Console port values pass through AdjustConsolePortNumer, so "-1" becomes "1".
            RouterConsole = AdjustConsolePortNumer(NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "Console"))
            RouterXPOS = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "xpos")
            RouterYPOS = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "ypos")

            RouterDce = NewTopologyFileMgr.GetAValueFromTheTopology(RouterID, "DCE")

            'Adjust DCE strings if necessary: add the slot number where the serial interfaces use slot numbers
            DceArray = Split(RouterDce, ",")
            DCEString = ""

            ' When the first serial interface has three slash-separated parts, DCE entries with
            ' fewer parts get a leading "0/". For example, Serial "0/0/0,0/0/1" with DCE "0/0,-1"
            ' gives "0/0/0,-1", because "-1" is left alone.
            If Split(RouterSerial, ",").Length > 0 Then
                If Split(Split(RouterSerial, ",")(0), "/").Length > 2 Then
                    For i As Integer = 0 To DceArray.Length - 1
                        If Split(DceArray(i), "/").Length < 3 Then
                            If DceArray(i) <> (-1).ToString Then
                                DceArray(i) = "0/" & DceArray(i)
                            End If
                        End If
                    Next

                    ' Rejoins the adjusted entries with commas in their original order, producing
                    ' the same text as Join(DceArray, ",").
                    For i As Integer = 0 To DceArray.Length - 1
                        DCEString &= DceArray(i)
                        If i < DceArray.Length - 1 Then
                            DCEString &= ","
                        End If
                    Next

                    RouterDce = DCEString
                End If
            End If

            'Create Router
            ThisRouter = New Router(Me, RouterDeviceName, RouterSeries, RouterModel, RouterEthernet, RouterFastEthernet, RouterGigabitEthernet, RouterSerial, RouterBri, RouterConsole, RouterDce, AdjustCoordinates(TopologyVersion, New Point(RouterXPOS, RouterYPOS)).X, AdjustCoordinates(TopologyVersion, New Point(RouterXPOS, RouterYPOS)).Y)
        Next

        '''''''''''''''''''''''''''''''''''''''''''''''''
        'We are now going to load the switches
        '''''''''''''''''''''''''''''''''''''''''''''''''
        NumOfSwitches = NewTopologyFileMgr.GetAValueFromTheTopology("General", "numberOfSwitches")
        ' Switch sections "Switch1" to "SwitchN" are read like routers but without Serial, BRI or
        ' DCE values.
        For SwitchCounter As Integer = 1 To NumOfSwitches
            SwitchID = "Switch" & SwitchCounter

            SwitchDeviceName = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "Devicename")
            SwitchSeries = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "Series")
            SwitchModel = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "Model")
            SwitchEthernet = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "Ethernet")
            SwitchFastEthernet = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "FastEthernet")
            SwitchGigabitEthernet = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "GigabitEthernet")
            SwitchConsole = AdjustConsolePortNumer(NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "Console"))
            SwitchXPOS = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "xpos")
            SwitchYPOS = NewTopologyFileMgr.GetAValueFromTheTopology(SwitchID, "ypos")

            'Create Switches
            ThisSwitch = New Switch(Me, SwitchDeviceName, SwitchSeries, SwitchModel, SwitchEthernet, SwitchFastEthernet, SwitchGigabitEthernet, SwitchConsole, AdjustCoordinates(TopologyVersion, New Point(SwitchXPOS, SwitchYPOS)).X, AdjustCoordinates(TopologyVersion, New Point(SwitchXPOS, SwitchYPOS)).Y)
        Next

        '''''''''''''''''''''''''''''''''
        'We are now going to load PC's
        '''''''''''''''''''''''''''''''''
        NumOfPCs = NewTopologyFileMgr.GetAValueFromTheTopology("General", "numberOfPCs")
        ' PC sections are "PC1" to "PCN"; each PC gets a single Ethernet value and four role
        ' flags.
        For pcCounter As Integer = 1 To NumOfPCs
            PCID = "PC" & pcCounter

            PCDeviceName = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "Devicename")
            PCModel = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "Model")
            PCXPOS = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "xpos")
            PCYPOS = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "ypos")

            '----------------------------------------------------------------------------------------------
            'This will only hit for those pre-topology version 4.0, as the new topology version has dedicated
            'entries for the console port.  Therefore, do not alter code below.
            '----------------------------------------------------------------------------------------------
            PCEthernet = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "Ethernet")
            ' A negative Ethernet value is replaced with "1". CInt requires the value to be
            ' numeric, so a non-numeric entry throws here.
            If CInt(PCEthernet) < 0 Then
                PCEthernet = "1"
            End If
            IsTrafficGen = False
            IsTftp = False
            IsAAA = False
            IsVPNCLIENT = False
            ' The flags are first derived from the model name: "Win 98" and "TFTP" both set the
            ' TFTP flag, "TACACS" sets AAA, "Traffic Generator" sets the traffic flag, and "PoE
            ' Device" or any other model sets none.
            Select Case PCModel
                Case "Win 98"
                    IsTftp = True
                Case "TACACS"
                    IsAAA = True
                Case "TFTP"
                    IsTftp = True
                Case "Traffic Generator"
                    IsTrafficGen = True

                Case "PoE Device"

                Case Else

            End Select
            ' The flags have already been derived, so the model is overwritten and every PC is
            ' created as "WinPc" whatever the file says.
            PCModel = "WinPc"

            ' Each explicit TrafficGen, TFTP, AAA or VPNCLIENT entry overrides the model-derived
            ' flag unless it reads "-1". CBool accepts "True", "False" or numeric text.
            ThisString = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "TrafficGen")

            If ThisString = (-1).ToString Then
                'Do Nothing
            Else
                IsTrafficGen = CBool(ThisString)
            End If

            ThisString = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "TFTP")


            If ThisString = (-1).ToString Then
                'Do Nothing
            Else
                IsTftp = CBool(ThisString)
            End If

            ThisString = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "AAA")

            If ThisString = (-1).ToString Then
                'Do Nothing
            Else
                IsAAA = CBool(ThisString)
            End If

            ThisString = NewTopologyFileMgr.GetAValueFromTheTopology(PCID, "VPNCLIENT")

            If ThisString = (-1).ToString Then
                'Do Nothing
            Else
                IsVPNCLIENT = CBool(ThisString)
            End If
            '----------------------------------------------------------------------------------------------

            'Create PC's
            ThisPC = New PC(Me, PCDeviceName, PCModel, PCEthernet, IsTrafficGen, IsTftp, IsAAA, IsVPNCLIENT, AdjustCoordinates(TopologyVersion, New Point(PCXPOS, PCYPOS)).X, AdjustCoordinates(TopologyVersion, New Point(PCXPOS, PCYPOS)).Y)
        Next

        '''''''''''''''''''''''''''''''''''''
        'We are now going to load connectors
        '''''''''''''''''''''''''''''''''''''
        NumOfConnectors = NewTopologyFileMgr.GetAValueFromTheTopology("General", "numberOfConnectors")
        ' Connector sections are "Connector1" to "ConnectorN"; they are read only after all
        ' devices exist.
        For connectorCounter As Integer = 1 To NumOfConnectors
            ConnectorID = "Connector" & connectorCounter

            ConnectorConnectorType = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "connectortype")

            ' A connector whose type reads "-1" is skipped entirely, so numbering in the file can
            ' contain gaps without stopping the load.
            If ConnectorConnectorType = (-1).ToString Then

            Else
                ' dev1name and dev2name give the device's section name, such as "Router2". That
                ' section's Devicename is the caption used to find the device on the canvas.
                ConnectorDev1Name = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "dev1name")
                ConnectorDev1DeviceName = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorDev1Name, "Devicename")

                ConnectorDev2Name = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "dev2name")
                ConnectorDev2DeviceName = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorDev2Name, "Devicename")

                ConnectorDev1Interface = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "dev1interface")
                ConnectorDev2Interface = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "dev2interface")

                ' Despite their names, ThisRouter and ThisSwitch are reused here for endpoints 1
                ' and 2 whatever their device types are.
                ThisRouter = GetThisDevice(ConnectorDev1DeviceName)
                ThisSwitch = GetThisDevice(ConnectorDev2DeviceName)

                Select Case ConnectorConnectorType
                    Case ConnectorTypes.ISDN.ToString, "BRI"
                        ' The device's indexer returns the interface with the given name. For ISDN
                        ' or "BRI" links, both ends must be BriInterface or DirectCast throws.
                        Dev1interface = DirectCast(ThisRouter(ConnectorDev1Interface), BriInterface)
                        Dev2interface = DirectCast(ThisSwitch(ConnectorDev2Interface), BriInterface)

                        Dim Dialer1 As String = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "Dev1Dial1")
                        Dim Spid1 As String = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "Dev1Spid1")
                        Dim Spid2 As String = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "Dev1Spid2")

                        Dim Dialer2 As String = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "Dev2Dial1")
                        Dim spid1device2 As String = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "Dev2Spid1")
                        Dim spid2device2 As String = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "Dev2Spid2")
                        ' A single ISDN switch type from the connector section is applied to both
                        ' ends, while dialer strings and SPIDs are set per device.
                        Dim switchtype As String = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "IsdnSwitchType")

                        With Dev1interface
                            .DialerString = Dialer1
                            .SpidOne = Spid1
                            .SpidTwo = Spid2
                            .IsdnSwitchType = switchtype
                        End With

                        With Dev2interface
                            .DialerString = Dialer2
                            .SpidOne = spid1device2
                            .SpidTwo = spid2device2
                            .IsdnSwitchType = switchtype
                        End With


                        ' The link is created from the first device's side only.
                        Dev1interface.ConnectToThisInterface(Dev2interface)

                    ' For a Frame Relay connector, caption and position describe the cloud, with
                    ' the position converted like device positions. NumOfDevices says how many
                    ' routers attach to it.
                    Case ConnectorTypes.FrameRelay.ToString
                        Dim ThisCloud As Cloud
                        Dim CloudPosition As Point

                        ConnectorCloudName = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "caption")
                        ConnectorCloudXPos = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "xpos")
                        ConnectorCloudYPos = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "ypos")
                        CloudPosition = AdjustCoordinates(TopologyVersion, New Point(ConnectorCloudXPos, ConnectorCloudYPos))

                        ConnectorNumOfConnections = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "NumOfDevices")

                        Dim DeviceArray As New ArrayList
                        Dim LineArray As New ArrayList

                        ' Keys are numbered per attached device: "dev1name", "dev1interface" and
                        ' "Line1", and so on. Each pass adds one entry to DeviceArray and
                        ' LineArray, so index n-1 in both refers to the same device.
                        For counter As Integer = 1 To ConnectorNumOfConnections
                            Dim ThisSerialInterface As SerialInterface
                            ConnectorCloudDevName = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "dev" & counter & "name")
                            ThisRouter = GetThisDevice(NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorCloudDevName, "Devicename"))
                            ConnectorCloudDevInterface = NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "dev" & counter & "interface")

                            'Test for Small Series Router
                            If ThisRouter.Series = "2800" Then
                                ConnectorCloudDevInterface.ToLower.Contains("serial")
                            End If

                            ' Each attached interface must be a SerialInterface; DirectCast throws
                            ' for any other interface type.
                            ThisSerialInterface = DirectCast(ThisRouter(ConnectorCloudDevInterface), SerialInterface)

                            DeviceArray.Add(ThisSerialInterface)

                            LineArray.Add(NewTopologyFileMgr.GetAValueFromTheTopology(ConnectorID, "Line" & counter))
                        Next

                        ' The cloud receives the canvas, its caption, its converted position and
                        ' the parallel interface and line lists.
                        ThisCloud = New Cloud(Me, ConnectorCloudName, CloudPosition, DeviceArray, LineArray)

                    Case Else
                        ' For any other connector type, both interfaces are fetched before the
                        ' type is tested, so a bad interface name fails here even for a type that
                        ' is not connected.
                        ThisInterface = ThisRouter(ConnectorDev1Interface)
                        PeerInterface = ThisSwitch(ConnectorDev2Interface)

                        ' Only Ethernet, Console and Serial types are connected, each from the
                        ' first endpoint's side; any other type is read but left unconnected.
                        Select Case ConnectorConnectorType
                            Case ConnectorTypes.Ethernet.ToString
                                ThisInterface.ConnectToThisInterface(PeerInterface)
                            Case ConnectorTypes.Console.ToString
                                ThisInterface.ConnectToThisInterface(PeerInterface)
                            Case ConnectorTypes.Serial.ToString
                                ThisInterface.ConnectToThisInterface(PeerInterface)
                        End Select
                End Select
            End If
        Next

        ' Clears only the local reference; the FileManager property still returns the same
        ' manager.
        NewTopologyFileMgr = Nothing

        ' Runs after every device and connector has been created, so it covers each device loaded
        ' above.
        BringAllDevicesToFront()
    End Sub
End Class
End Namespace

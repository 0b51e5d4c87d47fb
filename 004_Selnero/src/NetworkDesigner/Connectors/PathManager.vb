' Keeps the connections between one local device and one remote device: an orange axis line owned
' by this manager, a mixed list of Path and SerialLink links, and the geometry that fans those
' links out between two axes. RemoteAxis finds the second axis on the remote device, in the
' manager there whose RemoteDevice is this local device. UpdateConnections first rebuilds both
' axes with RecalculateAxes. It then spreads every non-hidden Path link evenly between them in
' UpdateLinks and ends with the topology's serial-link pass. Creating and deleting links pushes
' Command_AddLink and Command_DeleteLink objects onto the tab's command manager, and deleting only
' hides elements.
Option Explicit On
Option Infer Off
Imports System.Windows.Shapes
Imports System.Windows.Media
Imports System.Windows
Imports Selnero.NetworkDesigner.Devices
Imports Selnero.NetworkDesigner.Miscellaneous
Imports Selnero.NetworkDesigner.TopologyManagement
Imports Selnero.NetworkDesigner.CommandPattern
Namespace NetworkDesigner.Connectors
Public Class PathManager
#Region "Variable Declarations"
    ''' <summary>
    ''' Holds both System.Windows.Shapes.Path and SerialLink objects in insertion order. Code that
    ''' walks it tells them apart with DetermineIfObjectIsAPath before casting, and deleted links
    ''' stay in it, only hidden.
    ''' </summary>
    Dim m_ListOfLinksToRemoteDevice As New ArrayList
    Dim m_LocalDevice As Device
    Dim m_RemoteDevice As Device
    ''' <summary>
    ''' Axis for the local end of this device pair. RecalculateAxes rebuilds its LineGeometry, and
    ''' UpdateLinks reads it as the line along which link endpoints are spaced; the partner manager
    ''' on the remote device owns the other axis.
    ''' </summary>
    Dim m_LocalAxis As New Path

#Region "Properties"
    Public ReadOnly Property Axis() As Path
        Get
            Return m_LocalAxis
        End Get
    End Property

#End Region

#End Region

#Region "Constructors"
    ''' <summary>
    ''' Leaves both devices as fresh Device objects; the axis is neither styled, named nor added to
    ''' a topology, and no command is recorded.
    ''' </summary>
    Public Sub New()
        m_LocalDevice = New Device
        m_RemoteDevice = New Device
    End Sub
    ''' <summary>
    ''' Registers the axis with the local device's topology under a newly issued child ID and names
    ''' it "path" plus that ID so GetPathId can read the ID back. It then records a Command_AddLink
    ''' on the tab's command manager; the parent of the topology's scroll viewer must be an
    ''' nvTabitem or the DirectCast throws.
    ''' </summary>
    Public Sub New(ByRef _LocalDevice As Device, ByRef _RemoteDevice As Device)
        m_LocalDevice = _LocalDevice
        m_RemoteDevice = _RemoteDevice
        m_LocalAxis.Stroke = System.Windows.Media.Brushes.Orange
        m_LocalAxis.StrokeThickness = 2
        Dim NewLinkID As Integer = ParentTopology.GetNewChildID
        m_LocalAxis.Name = "path" & NewLinkID
        ParentTopology.AddChild(NewLinkID, m_LocalAxis)
        Dim Invoke As Invoker = DirectCast(ParentTopology.ParentScrollViewer.Parent, nvTabitem).m_CommandManager
        Invoke.InsertCommand(New Command_AddLink(m_LocalDevice, _RemoteDevice, NewLinkID, Nothing))
    End Sub
#End Region

#Region "Public"

    Public ReadOnly Property LocalDevice() As Device
        Get
            Return m_LocalDevice
        End Get
    End Property

    Public ReadOnly Property RemoteDevice() As Device
        Get
            Return m_RemoteDevice
        End Get
    End Property

#End Region

#Region "Payload"

#Region "Properties"
    ''' <summary>
    ''' Both the topology that issues IDs and the command manager lookup come from the local device,
    ''' never the remote one.
    ''' </summary>
    Private ReadOnly Property ParentTopology() As Topology
        Get
            Return m_LocalDevice.ParentTopology
        End Get
    End Property
#End Region

#Region "Methods"

    ''' <summary>
    ''' Both overloads store into the same untyped list with no duplicate check.
    ''' </summary>
    Public Sub AddLink(ByRef _NewLink As Path)
        m_ListOfLinksToRemoteDevice.Add(_NewLink)
    End Sub
    Public Sub AddLink(ByRef _NewLink As SerialLink)
        m_ListOfLinksToRemoteDevice.Add(_NewLink)
    End Sub
    ''' <summary>
    ''' Scans the whole list and keeps the last match, so if two links share an ID the later one is
    ''' taken. A Path matches when its name is "path" plus the ID, a SerialLink when its ID equals
    ''' it. The element is hidden rather than removed, the local device is told it moved, and the
    ''' command carries the SerialLink, or Nothing for a Path. An ID with no match does nothing.
    ''' </summary>
    Public Sub DeleteLink(ByRef _LinkID As Integer)
        Dim i As Integer = 0
        Dim IndexOfLink As Integer = -1
        For Each _Link As Object In m_ListOfLinksToRemoteDevice
            If DetermineIfObjectIsAPath(_Link) = True Then
                Dim p As Path = DirectCast(_Link, Path)
                If p.Name = "path" & _LinkID Then
                    IndexOfLink = i
                End If
            Else
                Dim n As SerialLink = DirectCast(_Link, SerialLink)
                If n.ID = _LinkID Then
                    IndexOfLink = i
                End If
            End If
            i += 1
        Next
        If IndexOfLink > -1 Then
            Dim PathToDelete As UIElement = DirectCast(m_ListOfLinksToRemoteDevice.Item(IndexOfLink), UIElement)
            PathToDelete.Visibility = Windows.Visibility.Hidden
            m_LocalDevice.Device_Moved()
            Dim Invoke As Invoker = DirectCast(ParentTopology.ParentScrollViewer.Parent, nvTabitem).m_CommandManager
            Dim LinkAsSerialLink As SerialLink = TryCast(PathToDelete, SerialLink)
            Invoke.InsertCommand(New Command_DeleteLink(m_LocalDevice, _LinkID, LinkAsSerialLink))
        End If
    End Sub

    ''' <summary>
    ''' Hides and records a delete command for every stored link, then for the local axis, then for
    ''' the partner axis. Path links are recorded by the ID parsed from their name, SerialLinks by
    ''' -1 together with the object itself. Nothing is removed from the list.
    ''' </summary>
    Public Sub DeleteAllPaths()
        Dim Invoke As Invoker = DirectCast(ParentTopology.ParentScrollViewer.Parent, nvTabitem).m_CommandManager
        Dim c As Command
        For Each _Link As Object In m_ListOfLinksToRemoteDevice

            If DetermineIfObjectIsAPath(_Link) = True Then
                Dim LinkAsPath As Path = DirectCast(_Link, Path)
                LinkAsPath.Visibility = Windows.Visibility.Hidden
                c = New Command_DeleteLink(LocalDevice, GetPathId(LinkAsPath.Name), Nothing)
                Invoke.InsertCommand(c)
            Else
                Dim LinkAsSerialLink As SerialLink = DirectCast(_Link, SerialLink)
                LinkAsSerialLink.Visibility = Windows.Visibility.Hidden
                c = New Command_DeleteLink(LocalDevice, -1, LinkAsSerialLink)
                Invoke.InsertCommand(c)
            End If
        Next
        m_LocalAxis.Visibility = Windows.Visibility.Hidden
        RemoteAxis.Visibility = Windows.Visibility.Hidden
        c = New Command_DeleteLink(LocalDevice, GetPathId(m_LocalAxis.Name), Nothing)
        Invoke.InsertCommand(c)
        c = New Command_DeleteLink(LocalDevice, GetPathId(RemoteAxis.Name), Nothing)
        Invoke.InsertCommand(c)
    End Sub

    ''' <summary>
    ''' Scans the remote device's managers on every access. With no manager pointing back at the
    ''' local device the getter ends without a Return and so yields Nothing.
    ''' </summary>
    Private ReadOnly Property RemoteAxis() As Path
        Get
            For Each Manager As PathManager In m_RemoteDevice.ListOfPathManagers
                If Manager.RemoteDevice Is m_LocalDevice Then
                    Return Manager.Axis
                End If
            Next
        End Get
    End Property

    ''' <summary>
    ''' Axis 1 is this manager's axis on the local device, axis 2 the partner's axis on the remote
    ''' device; endpoint 1 becomes each line's start and endpoint 2 its end. Writing axis 2 changes
    ''' a Path owned by the other manager.
    ''' </summary>
    Private Sub RecalculateAxes()
        Dim ExtendedLocalAxis, ExtendedRemoteAxis As Point
        For axisNumber As Integer = 1 To 2
            For endPoint As Integer = 1 To 2
                Select Case endPoint
                    Case 1
                        ExtendedLocalAxis = ExtendAxis(axisNumber, endPoint)
                    Case 2
                        ExtendedRemoteAxis = ExtendAxis(axisNumber, endPoint)
                End Select

            Next
            Dim lg As New LineGeometry
            lg.StartPoint = ExtendedLocalAxis
            lg.EndPoint = ExtendedRemoteAxis
            GetAxisToOperateOn(axisNumber).Data = lg
        Next
    End Sub

    ''' <summary>
    ''' Starts from the inset start or end point for the chosen device. If run is non-zero it nudges
    ''' X by run, left for the start and right for the end, and clamps it into the device's axis
    ''' perimeter; Y is handled the same way with rise. When LeftAndTop is not beyond
    ''' RightAndBottom, the clamp ends each loop after one step: with an X range of 0 to 100, start
    ''' X 120 and run 0.6, X becomes 119.4 and is clamped to 100.
    ''' </summary>
    Private Function ExtendAxis(ByVal axisNumber As Integer, ByVal endPoint As Integer) As Point
        Dim DeviceToOperateOn As Device = GetDeviceToOperateOn(axisNumber)
        Dim ExtendedPoint As New Point
        Dim run As Double = GetRun()
        Dim rise As Double = GetRise()
        Select Case endPoint
            Case 1
                ExtendedPoint = GenerateStartingPointForAxis(axisNumber)
            Case 2
                ExtendedPoint = GenerateEndingPointForAxis(axisNumber)
        End Select

        With DeviceToOperateOn
            'Calculate the rise until the point falls between the perimeter
            If run <> 0 Then
                Do Until ExtendedPoint.X >= .LeftAndTopPerimeterForAxis.X And _
                     ExtendedPoint.X <= .RightAndBottomPerimeterForAxis.X
                    Select Case endPoint
                        Case 1
                            ExtendedPoint.X -= run
                        Case 2
                            ExtendedPoint.X += run
                    End Select
                    If ExtendedPoint.X < .LeftAndTopPerimeterForAxis.X Then
                        ExtendedPoint.X = .LeftAndTopPerimeterForAxis.X
                    End If
                    If ExtendedPoint.X > .RightAndBottomPerimeterForAxis.X Then
                        ExtendedPoint.X = .RightAndBottomPerimeterForAxis.X
                    End If
                Loop
            End If
            If rise <> 0 Then
                Do Until ExtendedPoint.Y >= .LeftAndTopPerimeterForAxis.Y And _
                    ExtendedPoint.Y <= .RightAndBottomPerimeterForAxis.Y
                    Select Case endPoint
                        Case 1
                            ExtendedPoint.Y -= rise
                        Case 2
                            ExtendedPoint.Y += rise
                    End Select
                    If ExtendedPoint.Y < .LeftAndTopPerimeterForAxis.Y Then
                        ExtendedPoint.Y = .LeftAndTopPerimeterForAxis.Y
                    End If
                    If ExtendedPoint.Y > .RightAndBottomPerimeterForAxis.Y Then
                        ExtendedPoint.Y = .RightAndBottomPerimeterForAxis.Y
                    End If
                Loop
            End If
        End With
        Return ExtendedPoint
    End Function

    ''' <summary>
    ''' Maps 1 to the local axis and 2 to the partner's axis; any other number yields Nothing.
    ''' </summary>
    Private Function GetAxisToOperateOn(ByVal axisNumber As Integer) As Path
        Select Case axisNumber
            Case 1
                Return m_LocalAxis
            Case 2
                Return RemoteAxis
        End Select
    End Function

    ''' <summary>
    ''' Maps 1 to the local device and 2 to the remote device; any other number yields Nothing.
    ''' </summary>
    Private Function GetDeviceToOperateOn(ByVal deviceNumber As Integer) As Device
        Select Case deviceNumber
            Case 1
                Return m_LocalDevice
            Case 2
                Return RemoteDevice
        End Select
    End Function

    ''' <summary>
    ''' Inset from the device's top-right corner. Y moves down from the top by the remote perimeter
    ''' height times the XPos ratio, and X moves left from the right by the remote perimeter width
    ''' times the YPos ratio. With perimeter (0,0)-(100,60), XPos ratio 0.25 and YPos ratio 0.2 this
    ''' gives (80,15).
    ''' </summary>
    Private Function GenerateEndingPointForAxis(ByVal axisNumber As Integer) As Point
        Dim EndingPoint As New Point
        Dim DeviceToOperateOn As Device = GetDeviceToOperateOn(axisNumber)
        With DeviceToOperateOn
            EndingPoint.Y = .LeftAndTopPerimeterForAxis.Y + (PerimeterForLocalDevice.Height * GetPercentageOfLocalDeviceAlongWidthOfCanvas)
            EndingPoint.X = .RightAndBottomPerimeterForAxis.X - (PerimeterForLocalDevice.Width * GetPercentageOfLocalDeviceAlongHeightOfCanvas)
        End With
        Return EndingPoint
    End Function

    ''' <summary>
    ''' Mirror of the ending point, inset from the bottom-left corner; with the same numbers it
    ''' gives (20,45), so the axis rises to the right on screen.
    ''' </summary>
    Private Function GenerateStartingPointForAxis(ByVal axisNumber As Integer) As Point
        Dim StartingPoint As New Point
        Dim DeviceToOperateOn As Device = GetDeviceToOperateOn(axisNumber)
        With DeviceToOperateOn
            StartingPoint.Y = .RightAndBottomPerimeterForAxis.Y - (PerimeterForLocalDevice.Height * GetPercentageOfLocalDeviceAlongWidthOfCanvas)
            StartingPoint.X = .LeftAndTopPerimeterForAxis.X + (PerimeterForLocalDevice.Width * GetPercentageOfLocalDeviceAlongHeightOfCanvas)
        End With
        Return StartingPoint
    End Function

    ''' <summary>
    ''' One hundredth of the X distance between the remote device's inset start and end points,
    ''' width times (1 - 2 × YPos ratio) / 100. Width 100 and ratio 0.2 give 0.6, used by ExtendAxis
    ''' as the X step for both axes.
    ''' </summary>
    Private Function GetRun() As Double
        Dim StartingPoint, EndingPoint, diff As Double
        Dim PercentOfLocalDeviceAlongHeightOfCanvas As Double = GetPercentageOfLocalDeviceAlongHeightOfCanvas()
        StartingPoint = RemoteDevice.LeftAndTopPerimeterForAxis.X + (PerimeterForLocalDevice.Width * PercentOfLocalDeviceAlongHeightOfCanvas)
        EndingPoint = RemoteDevice.RightAndBottomPerimeterForAxis.X - (PerimeterForLocalDevice.Width * PercentOfLocalDeviceAlongHeightOfCanvas)
        diff = EndingPoint - StartingPoint
        Return diff / 100
    End Function

    ''' <summary>
    ''' One hundredth of the Y distance from the remote device's inset start to its end, negative
    ''' whenever the XPos ratio is below 0.5. Height 60 and ratio 0.25 give (15 - 45) / 100 = -0.3.
    ''' </summary>
    Private Function GetRise() As Double
        Dim StartingPoint, EndingPoint, diff As Double
        Dim PercentOfLocalDeviceAlongWidthOfCanvas As Double = GetPercentageOfLocalDeviceAlongWidthOfCanvas()
        StartingPoint = RemoteDevice.RightAndBottomPerimeterForAxis.Y - (PerimeterForLocalDevice.Height * PercentOfLocalDeviceAlongWidthOfCanvas)
        EndingPoint = m_RemoteDevice.LeftAndTopPerimeterForAxis.Y + (PerimeterForLocalDevice.Height * PercentOfLocalDeviceAlongWidthOfCanvas)
        diff = EndingPoint - StartingPoint
        Return diff / 100
    End Function

    ''' <summary>
    ''' Divides the local device's XPos by the remote device's doubled MidpointOnX less the local
    ''' device's width, so XPos 150, doubled midpoint 800 and width 50 give 150 / 750 = 0.2. An XPos
    ''' of zero or below counts as 1, and the result is capped only from above at 1.
    ''' </summary>
    Private Function GetPercentageOfLocalDeviceAlongWidthOfCanvas() As Double
        Dim CenterOfCanvas As New Point(m_RemoteDevice.MidpointOnX * 2, (m_RemoteDevice.MidpointOnYForLines * 2))
        Dim RatioOfSlope As Double
        With m_LocalDevice
            Dim LocalDeviceDistance As Double = .XPos
            If LocalDeviceDistance <= 0 Then
                LocalDeviceDistance = 1
            End If
            RatioOfSlope = 1 / ((CenterOfCanvas.X - .Width) / LocalDeviceDistance)
            If RatioOfSlope >= 1 Then RatioOfSlope = 1
        End With
        Return RatioOfSlope
    End Function

    ''' <summary>
    ''' Same calculation on the Y side, using YPos, the remote device's doubled MidpointOnYForLines
    ''' and the local device's height.
    ''' </summary>
    Private Function GetPercentageOfLocalDeviceAlongHeightOfCanvas() As Double
        Dim CenterOfCanvas As New Point(m_RemoteDevice.MidpointOnX * 2, (m_RemoteDevice.MidpointOnYForLines * 2))
        Dim RatioOfSlope As Double
        With m_LocalDevice
            Dim LocalDeviceDistance As Double = .YPos
            If LocalDeviceDistance <= 0 Then
                LocalDeviceDistance = 1
            End If
            RatioOfSlope = 1 / ((CenterOfCanvas.Y - .Height) / LocalDeviceDistance)
            If RatioOfSlope >= 1 Then RatioOfSlope = 1
        End With
        Return RatioOfSlope
    End Function

    ''' <summary>
    ''' The size is measured on the remote device: the width and height between its two axis
    ''' perimeter corners.
    ''' </summary>
    Private ReadOnly Property PerimeterForLocalDevice() As Size
        Get
            With m_RemoteDevice
                Dim width As Double = .RightAndBottomPerimeterForAxis.X - .LeftAndTopPerimeterForAxis.X
                Dim height As Double = .RightAndBottomPerimeterForAxis.Y - .LeftAndTopPerimeterForAxis.Y
                Dim asize As Size = New Size(width, height)
                Return asize
            End With

        End Get
    End Property
#End Region
#End Region

#Region "CheckPoint_1"
    ''' <summary>
    ''' Axes must be rebuilt first, because UpdateLinks casts both axes' Data to LineGeometry and
    ''' spaces links along them; an axis with no geometry yet makes UpdateLinks fail.
    ''' </summary>
    Public Sub UpdateConnections()
        RecalculateAxes()
        UpdateLinks()
    End Sub

    ''' <summary>
    ''' Only Path objects can enter the result, since SerialLinks fail the TypeOf test. A Path is
    ''' also dropped when the topology's HiddenLinks holds the ID from its name; the Visibility set
    ''' by DeleteLink plays no part here.
    ''' </summary>
    Private Function GetListOfNonHiddenLinks() As ArrayList
        Dim ReturnList As New ArrayList
        Dim ID As Integer
        For Each _Link As Object In m_ListOfLinksToRemoteDevice
            If TypeOf (_Link) Is Path Then
                ID = GetPathId(DirectCast(_Link, Path).Name)
                If ParentTopology.HiddenLinks.Contains(ID) = False Then
                    ReturnList.Add(_Link)
                End If
            End If
        Next
        Return ReturnList
    End Function

    ''' <summary>
    ''' Draws the k-th visible Path link, counting from 0, from the k-th evenly spaced point on the
    ''' partner's axis to the k-th on the local axis, both counted from the axis start, so the first
    ''' and last links sit on the axis ends. With three links and a partner axis from (20,45) to
    ''' (80,15), the step is (-30,15) and the remote ends are (20,45), (50,30) and (80,15).
    ''' </summary>
    Private Sub UpdateLinks()
        Dim LocalStartingPoint, LocalEndingPoint As Double
        Dim i As Integer
        Dim ListOfLinksToModify As ArrayList = GetListOfNonHiddenLinks()
        Dim LocalAxisAsLineGeometry As LineGeometry = DirectCast(m_LocalAxis.Data, LineGeometry)
        Dim iterationValue1, iterationValue2 As Double
        Dim RemoteAxisAsLineGeometry As LineGeometry = DirectCast(RemoteAxis.Data, LineGeometry)
        Dim numberOfLinksToModify As Integer = ListOfLinksToModify.Count
        ' Per-link steps along each axis: start minus end, divided by the count less one. With one
        ' link this divides by zero and gives infinities or NaN, which the single-link branch
        ' never reads; with none the loop does not run.
        Dim DifferenceBetweenStartingPointOfRemoteAndLocalAxesAlongXAxis As Double = _
            (RemoteAxisAsLineGeometry.StartPoint.X - RemoteAxisAsLineGeometry.EndPoint.X) / (numberOfLinksToModify - 1)
        Dim DifferenceBetweenStartingPointOfRemoteAndLocalAxesAlongYAxis As Double = _
            (RemoteAxisAsLineGeometry.StartPoint.Y - RemoteAxisAsLineGeometry.EndPoint.Y) / (numberOfLinksToModify - 1)
        Dim DifferenceBetweenStartingPointsOfLocalAndRemoteAxesAlongXAxis As Double = _
            (LocalAxisAsLineGeometry.StartPoint.X - LocalAxisAsLineGeometry.EndPoint.X) / (numberOfLinksToModify - 1)
        Dim DifferenceBetweenStartingPointsOfLocalAndRemoteAxesAlongYAxis As Double = _
            (LocalAxisAsLineGeometry.StartPoint.Y - LocalAxisAsLineGeometry.EndPoint.Y) / (numberOfLinksToModify - 1)
        Dim LinkCounter As Integer = 0
        Dim LocalStartingPointAtAxis2 As New Point
        Dim LocalEndingPointAtAxis2 As New Point
        i = 1

        For Each _Link As Object In ListOfLinksToModify
            If DetermineIfObjectIsAPath(_Link) = True Then
                Dim lg As New LineGeometry
                ' A single link is drawn between the midpoints of the two axes instead of from
                ' their starts.
                If numberOfLinksToModify = 1 Then
                    iterationValue1 = (RemoteAxisAsLineGeometry.StartPoint.X + RemoteAxisAsLineGeometry.EndPoint.X) / 2
                    iterationValue2 = (RemoteAxisAsLineGeometry.StartPoint.Y + RemoteAxisAsLineGeometry.EndPoint.Y) / 2
                    LocalStartingPoint = (LocalAxisAsLineGeometry.StartPoint.X + LocalAxisAsLineGeometry.EndPoint.X) / 2
                    LocalEndingPoint = (LocalAxisAsLineGeometry.StartPoint.Y + LocalAxisAsLineGeometry.EndPoint.Y) / 2
                    LocalStartingPointAtAxis2 = New Point(iterationValue1, iterationValue2)
                    LocalEndingPointAtAxis2 = New Point(LocalStartingPoint, LocalEndingPoint)
                Else
                    LinkCounter = i - 1
                    iterationValue1 = RemoteAxisAsLineGeometry.StartPoint.X - (LinkCounter * DifferenceBetweenStartingPointOfRemoteAndLocalAxesAlongXAxis)
                    iterationValue2 = RemoteAxisAsLineGeometry.StartPoint.Y - (LinkCounter * DifferenceBetweenStartingPointOfRemoteAndLocalAxesAlongYAxis)
                    LocalStartingPoint = LocalAxisAsLineGeometry.StartPoint.X - (LinkCounter * DifferenceBetweenStartingPointsOfLocalAndRemoteAxesAlongXAxis)
                    LocalEndingPoint = LocalAxisAsLineGeometry.StartPoint.Y - (LinkCounter * DifferenceBetweenStartingPointsOfLocalAndRemoteAxesAlongYAxis)
                    LocalStartingPointAtAxis2 = New Point(iterationValue1, iterationValue2)
                    LocalEndingPointAtAxis2 = New Point(LocalStartingPoint, LocalEndingPoint)
                End If
                lg.StartPoint = LocalStartingPointAtAxis2
                lg.EndPoint = LocalEndingPointAtAxis2
                ' A new geometry replaces the link's previous line each pass.
                DirectCast(_Link, Path).Data = lg
            Else
                'Do nothing since the SerialLink recalulates itself automatically
            End If
            i += 1
        Next
        ' Serial links are positioned by the topology only after the Path links have their new
        ' lines.
        LocalDevice.ParentTopology.RecalculateSerialLink(LocalDevice)


    End Sub
    ''' <summary>
    ''' The ID from a path's name, "path" followed by the ID.
    ''' </summary>
    Public Shared Function GetPathId(ByVal _PathName As String) As Integer
        ' Parses everything after the first four characters, so "path12" gives 12; a shorter name
        ' or a non-numeric remainder makes the conversion throw.
        Return CInt(_PathName.Substring("path".Length))
    End Function

    ''' <summary>
    ''' Tests the lowercased full type name for the text "path". System.Windows.Shapes.Path matches
    ''' and SerialLink does not, but any type whose namespace or name holds that text also counts,
    ''' PathManager included. A Nothing argument throws on GetType.
    ''' </summary>
    Public Function DetermineIfObjectIsAPath(ByVal _Object As Object) As Boolean
        If _Object.GetType.ToString.ToLower.Contains("path") Then
            Return True
        End If
        Return False
    End Function

#End Region

End Class
End Namespace

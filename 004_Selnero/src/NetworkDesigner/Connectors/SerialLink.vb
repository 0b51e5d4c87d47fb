' Draws a serial link between two devices as a yellow lightning-bolt polygon fitted to two Path
' lines. The outer canvas is sized and placed to the bounding box of the four path endpoints. An
' inner canvas holding the bolt is stretched to the first path's length and to the gap between the
' two path starts, rotated to the first path's angle and anchored at a corner of that box. The
' constructor registers the link with the first device's topology to get its ID. RecalculateLink
' redoes the layout when one of its two devices is passed in, using whatever LineGeometry the
' paths hold at that moment.
Option Explicit On
Option Infer Off
Imports System.Windows.Shapes
Imports System.Windows.Controls
Imports Selnero.NetworkDesigner.Devices
Imports Selnero.NetworkDesigner.TopologyManagement
Imports System.Windows.Media
Imports System.Windows
Namespace NetworkDesigner.Connectors
Public Class SerialLink
    Inherits Canvas
#Region "Variable Declarations"
    ''' <summary>
    ''' Issued by the topology's AddChild; PathManager.DeleteLink matches link IDs against it.
    ''' </summary>
    Dim m_ID As Integer
    Dim m_FirstPath As New Path
    Dim m_SecondPath As New Path
    Dim m_FirstDevice As New Device
    Dim m_SecondDevice As New Device
    ''' <summary>
    ''' Holds the bolt; its size, position and rotation are rebuilt on every relayout.
    ''' </summary>
    Dim m_RotatingCanvas As New Canvas
#End Region

#Region "Properties"
    Public ReadOnly Property ID() As Integer
        Get
            Return m_ID
        End Get
    End Property
#End Region


#Region "Constructors"
    ''' <summary>
    ''' Leaves the paths and devices as new, unlinked objects and registers nothing, so the ID stays
    ''' 0.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Only the first two items of each list are used, and they must be Paths and Devices or the
    ''' casts throw. Until the first relayout, the inner canvas is a 75 by 50 placeholder at
    ''' (100,100).
    ''' </summary>
    Public Sub New(ByVal _RelatedConnectorData As TwoPointConnectorData, ByVal _ListOfPaths As ArrayList, ByVal _ListOfDevices As ArrayList)
        Me.Background = Brushes.Transparent

        m_FirstPath = CType(_ListOfPaths.Item(0), Path)
        m_SecondPath = CType(_ListOfPaths.Item(1), Path)

        m_FirstDevice = CType(_ListOfDevices.Item(0), Device)
        m_SecondDevice = CType(_ListOfDevices.Item(1), Device)

        m_ID = m_FirstDevice.ParentTopology.AddChild(Me)

        Children.Add(m_RotatingCanvas)

        m_RotatingCanvas.Background = Brushes.Transparent
        m_RotatingCanvas.Width = 75
        m_RotatingCanvas.Height = 50
        Canvas.SetLeft(m_RotatingCanvas, 100.0)
        Canvas.SetTop(m_RotatingCanvas, 100.0)
    End Sub
#End Region

#Region "Public Methods"

    ''' <summary>
    ''' Devices are compared by reference; any other device leaves the layout untouched.
    ''' </summary>
    Public Sub RecalculateLink(ByVal _SelectedDevice As Device)
        If m_FirstDevice Is _SelectedDevice Or m_SecondDevice Is _SelectedDevice Then
            RepositionAndResizeBothCanvases()
        End If
    End Sub
#End Region

#Region "Private Methods"
    ''' <summary>
    ''' Both paths' Data must already be LineGeometry. The outer canvas covers the endpoints'
    ''' bounding box, and the bolt canvas is as long as path one and as tall as the distance between
    ''' the two path starts.
    ''' </summary>
    Private Sub RepositionAndResizeBothCanvases()
        Dim farthestLeft As Double
        Dim farthestRight As Double
        Dim farthestTop As Double
        Dim farthestBottom As Double

        Dim pathOneAsLineGeometry As LineGeometry = DirectCast(m_FirstPath.Data, LineGeometry)
        Dim pathTwoAsLineGeometry As LineGeometry = DirectCast(m_SecondPath.Data, LineGeometry)
        Dim pathOneStartPoint As Point = pathOneAsLineGeometry.StartPoint
        Dim pathOneEndPoint As Point = pathOneAsLineGeometry.EndPoint
        Dim pathTwoStartPoint As Point = pathTwoAsLineGeometry.StartPoint
        Dim pathTwoEndPoint As Point = pathTwoAsLineGeometry.EndPoint
        farthestLeft = Math.Min(pathOneStartPoint.X, pathOneEndPoint.X)
        farthestLeft = Math.Min(farthestLeft, pathTwoStartPoint.X)
        farthestLeft = Math.Min(farthestLeft, pathTwoEndPoint.X)
        farthestTop = Math.Min(pathOneStartPoint.Y, pathOneEndPoint.Y)
        farthestTop = Math.Min(farthestTop, pathTwoStartPoint.Y)
        farthestTop = Math.Min(farthestTop, pathTwoEndPoint.Y)
        farthestRight = Math.Max(pathOneStartPoint.X, pathOneEndPoint.X)
        farthestRight = Math.Max(farthestRight, pathTwoStartPoint.X)
        farthestRight = Math.Max(farthestRight, pathTwoEndPoint.X)
        farthestBottom = Math.Max(pathOneStartPoint.Y, pathOneEndPoint.Y)
        farthestBottom = Math.Max(farthestBottom, pathTwoStartPoint.Y)
        farthestBottom = Math.Max(farthestBottom, pathTwoEndPoint.Y)
        Me.Width = GetDistanceBetweenTwoPoints(New Point(farthestLeft, farthestTop), New Point(farthestRight, farthestTop))
        Me.Height = GetDistanceBetweenTwoPoints(New Point(farthestLeft, farthestTop), New Point(farthestLeft, farthestBottom))
        Canvas.SetLeft(Me, farthestLeft)
        Canvas.SetTop(Me, farthestTop)

        m_RotatingCanvas.Width = GetDistanceBetweenTwoPoints(pathOneAsLineGeometry.StartPoint, pathOneAsLineGeometry.EndPoint)
        m_RotatingCanvas.Height = GetDistanceBetweenTwoPoints(pathOneAsLineGeometry.StartPoint, pathTwoAsLineGeometry.StartPoint)
        ' Drawing resets the inner canvas's rotation to 0, so the real rotation has to be set
        ' after this call.
        DrawLightningBolt()
        Dim rt As New RotateTransform()
        Dim smallestY As Double
        Dim spanningXPoints As New ArrayList
        Dim spanningYPoints As New ArrayList
        Dim largestSpanningPoint, testPoint As New Point
        ' Angle of path one from its left endpoint to its right, which keeps it between -90 and 90
        ' degrees; (0,100) and (100,0) give -45. A vertical path fails both tests and gets 90.
        If pathOneStartPoint.X < pathOneEndPoint.X Then
            smallestY = GetAngleBetweenTwoPoints(pathOneStartPoint, pathOneEndPoint)
        End If
        If pathOneStartPoint.X > pathOneEndPoint.X Then
            smallestY = GetAngleBetweenTwoPoints(pathOneEndPoint, pathOneStartPoint)
        End If
        If smallestY = 0 And pathOneStartPoint.X = pathOneEndPoint.X Then
            smallestY = 90
        End If
        rt.Angle = smallestY
        m_RotatingCanvas.RenderTransform = rt
        ' Collects endpoints lying on the box's top edge and on its left edge; exact equality
        ' works because the edges were taken from these same values, so at least one point lies on
        ' each.
        If pathOneStartPoint.Y = farthestTop Then
            spanningYPoints.Add(pathOneStartPoint)
        End If
        If pathOneEndPoint.Y = farthestTop Then
            spanningYPoints.Add(pathOneEndPoint)
        End If
        If pathTwoStartPoint.Y = farthestTop Then
            spanningYPoints.Add(pathTwoStartPoint)
        End If
        If pathTwoEndPoint.Y = farthestTop Then
            spanningYPoints.Add(pathTwoEndPoint)
        End If
        If pathOneStartPoint.X = farthestLeft Then
            spanningXPoints.Add(pathOneStartPoint)
        End If
        If pathOneEndPoint.X = farthestLeft Then
            spanningXPoints.Add(pathOneEndPoint)
        End If
        If pathTwoStartPoint.X = farthestLeft Then
            spanningXPoints.Add(pathTwoStartPoint)
        End If
        If pathTwoEndPoint.X = farthestLeft Then
            spanningXPoints.Add(pathTwoEndPoint)
        End If
        ' With several points on the top edge, the last one also on the left edge becomes the
        ' anchor. With exactly one, a negative angle anchors at the first left-edge point and a
        ' positive one at the top point. Otherwise the anchor keeps its (0,0) default.
        If spanningYPoints.Count > 1 Then
            For Each YPoint As Point In spanningYPoints
                testPoint = YPoint
                If spanningXPoints.Contains(testPoint) Then
                    largestSpanningPoint = testPoint
                End If
            Next
        ElseIf spanningYPoints.Count = 1 Then
            Select Case Math.Sign(smallestY)
                Case -1
                    largestSpanningPoint = spanningXPoints.Item(0)
                Case 1
                    largestSpanningPoint = spanningYPoints.Item(0)
            End Select
        End If
        ' An anchor at path two's start is moved to path one's start.
        If largestSpanningPoint.X = pathTwoStartPoint.X And largestSpanningPoint.Y = pathTwoStartPoint.Y Then
            largestSpanningPoint = pathOneStartPoint
        End If
        ' Converts the anchor to the outer canvas's coordinates, raising negative offsets to 0.
        Dim x As Double = largestSpanningPoint.X - Canvas.GetLeft(Me)
        If x < 0 Then
            x = 0
        End If
        Dim y As Double = largestSpanningPoint.Y - Canvas.GetTop(Me)
        If y < 0 Then
            y = 0
        End If

        Canvas.SetLeft(m_RotatingCanvas, x)
        Canvas.SetTop(m_RotatingCanvas, y)


    End Sub

    ''' <summary>
    ''' Rebuilds the bolt from the current inner canvas size as a closed seven-point polygon:
    ''' left-middle, a top point right of center, an inner notch, right-middle, a bottom point left
    ''' of center, the opposite notch, then back to start. For a 100 by 40 canvas the points are
    ''' (0,20), (60,0), (52.5,24), (100,20), (40,40), (47.5,16), (0,20).
    ''' </summary>
    Private Sub DrawLightningBolt()
        m_RotatingCanvas.Children.Clear()
        Dim startingX As Integer = 0
        Dim startingY As Integer = 0
        Dim oneHalfOfLengthOfRotatingX As Double = m_RotatingCanvas.Width / 2
        Dim oneHalfOfLengthOfRotatingY As Double = m_RotatingCanvas.Height / 2
        Dim endingX As Double = startingX + m_RotatingCanvas.Width
        Dim endingY As Double = startingY + m_RotatingCanvas.Height
        Dim x1 As Double = (m_RotatingCanvas.Width / 2) * 0.2
        Dim x2 As Double = (m_RotatingCanvas.Width / 2) * 0.05
        Dim y1 As Double = (m_RotatingCanvas.Height / 2) * 0.2
        Dim lightningDeviceRotation As New RotateTransform()
        lightningDeviceRotation.Angle = 0
        m_RotatingCanvas.RenderTransform = lightningDeviceRotation

        Dim lightningDevice As New Polygon()
        With lightningDevice
            .Points.Add(New Point(startingX, oneHalfOfLengthOfRotatingY))
            .Points.Add(New Point(oneHalfOfLengthOfRotatingX + x1, startingY))
            .Points.Add(New Point(oneHalfOfLengthOfRotatingX + x2, oneHalfOfLengthOfRotatingY + y1))
            .Points.Add(New Point(endingX, oneHalfOfLengthOfRotatingY))
            .Points.Add(New Point(oneHalfOfLengthOfRotatingX - x1, endingY))
            .Points.Add(New Point(oneHalfOfLengthOfRotatingX - x2, oneHalfOfLengthOfRotatingY - y1))
            .Points.Add(New Point(startingX, oneHalfOfLengthOfRotatingY))

            .Stroke = Brushes.Yellow
            .StrokeThickness = 1

            .Fill = System.Windows.Media.Brushes.Yellow
        End With
        m_RotatingCanvas.Children.Add(lightningDevice)
    End Sub

    ''' <summary>
    ''' Degrees from Atan2 in screen coordinates, where Y grows downward; (0,0) to (100,100) gives
    ''' 45.
    ''' </summary>
    Private Function GetAngleBetweenTwoPoints(ByVal _StartingPoint As Point, ByVal _EndingPoint As Point) As Double
        Dim changeInY As Double = _EndingPoint.Y - _StartingPoint.Y
        Dim changeInX As Double = _EndingPoint.X - _StartingPoint.X
        Return Math.Atan2(changeInY, changeInX) * 180 / Math.PI
    End Function


    ''' <summary>
    ''' Euclidean distance; (0,0) to (3,4) gives 5.
    ''' </summary>
    Private Function GetDistanceBetweenTwoPoints(ByVal _StartingPoint As Point, ByVal _EndingPoint As Point) As Double
        Dim x1 As Double = _StartingPoint.X
        Dim x2 As Double = _EndingPoint.X
        Dim y1 As Double = _StartingPoint.Y
        Dim y2 As Double = _EndingPoint.Y
        Dim areaOne As Double = Math.Pow(x2 - x1, 2)
        Dim areaTwo As Double = Math.Pow(y2 - y1, 2)
        Return Math.Sqrt(areaOne + areaTwo)
    End Function

#End Region

End Class
End Namespace

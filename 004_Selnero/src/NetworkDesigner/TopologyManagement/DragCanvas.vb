Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media
Imports Selnero.NetworkDesigner.Devices

Namespace NetworkDesigner.TopologyManagement

    ''' <summary>
    ''' A canvas whose children can be dragged with the left mouse button, unless CanBeDragged is
    ''' set False on them. A dragged device redraws its links as it moves.
    ''' </summary>
    Public Class DragCanvas
        Inherits Canvas

        ''' <summary>
        ''' The default of True makes every child draggable until SetCanBeDragged marks it False.
        ''' </summary>
        Public Shared ReadOnly CanBeDraggedProperty As DependencyProperty = _
            DependencyProperty.RegisterAttached("CanBeDragged", GetType(Boolean), GetType(DragCanvas), New UIPropertyMetadata(True))

        ''' <summary>
        ''' Set only between a press on a draggable child and the release; Nothing means no drag is
        ''' in progress.
        ''' </summary>
        Private m_ElementBeingDragged As UIElement
        ''' <summary>
        ''' The mouse position of the previous event, in canvas coordinates; each move applies the
        ''' difference from it.
        ''' </summary>
        Private m_LastPosition As Point

        Public Shared Function GetCanBeDragged(ByVal _Element As UIElement) As Boolean
            Return CBool(_Element.GetValue(CanBeDraggedProperty))
        End Function

        Public Shared Sub SetCanBeDragged(ByVal _Element As UIElement, ByVal _Value As Boolean)
            _Element.SetValue(CanBeDraggedProperty, _Value)
        End Sub

        ''' <summary>
        ''' Raises the element above every other child.
        ''' </summary>
        Public Sub BringMeToFront(ByVal _Element As UIElement)
            ' Children with z-index 0, 3 and 5 give the element 6; an element already at 5 still
            ' goes to 6.
            Dim Highest As Integer = 0
            For Each Child As UIElement In Children
                Highest = Math.Max(Highest, Canvas.GetZIndex(Child))
            Next
            Canvas.SetZIndex(_Element, Highest + 1)
        End Sub

        Protected Overrides Sub OnPreviewMouseLeftButtonDown(ByVal e As MouseButtonEventArgs)
            MyBase.OnPreviewMouseLeftButtonDown(e)
            ' The direct child of this canvas that holds the element under the mouse.
            Dim Element As DependencyObject = TryCast(e.OriginalSource, DependencyObject)
            ' Walks up the visual tree from the clicked element until it reaches a direct child. A
            ' click on no child climbs past the canvas and ends at Nothing.
            Do While Element IsNot Nothing AndAlso Not Children.Contains(TryCast(Element, UIElement))
                Element = VisualTreeHelper.GetParent(Element)
            Loop
            If Element IsNot Nothing AndAlso GetCanBeDragged(DirectCast(Element, UIElement)) Then
                m_ElementBeingDragged = DirectCast(Element, UIElement)
                m_LastPosition = e.GetPosition(Me)
            End If
        End Sub

        Protected Overrides Sub OnPreviewMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnPreviewMouseMove(e)
            ' A release missed outside the canvas still ends the drag here, once the button is
            ' seen up.
            If m_ElementBeingDragged Is Nothing OrElse e.LeftButton <> MouseButtonState.Pressed Then
                m_ElementBeingDragged = Nothing
                Return
            End If
            Dim Position As Point = e.GetPosition(Me)
            ' Children stay on the canvas: a position never goes below 0.
            Canvas.SetLeft(m_ElementBeingDragged, Math.Max(0, Canvas.GetLeft(m_ElementBeingDragged) + Position.X - m_LastPosition.X))
            Canvas.SetTop(m_ElementBeingDragged, Math.Max(0, Canvas.GetTop(m_ElementBeingDragged) + Position.Y - m_LastPosition.Y))
            m_LastPosition = Position
            Dim MovedDevice As Device = TryCast(m_ElementBeingDragged, Device)
            If MovedDevice IsNot Nothing Then
                ' Each step tells the device it moved, so its links redraw with it.
                MovedDevice.Device_Moved()
            End If
        End Sub

        Protected Overrides Sub OnPreviewMouseLeftButtonUp(ByVal e As MouseButtonEventArgs)
            MyBase.OnPreviewMouseLeftButtonUp(e)
            m_ElementBeingDragged = Nothing
        End Sub
    End Class

End Namespace

Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Shapes
Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.Connectors
Imports Selnero.NetworkDesigner.Miscellaneous
Imports Selnero.NetworkDesigner.TopologyManagement

Namespace NetworkDesigner.Devices

    ''' <summary>
    ''' Base of every device on a topology: its picture, caption, interfaces and the path managers
    ''' that draw its links.
    ''' </summary>
    Public Class Device
        Inherits UserControl

        Protected m_ID As Integer
        Protected m_ParentTopology As Topology
        Protected m_DeviceType As DeviceTypes
        Protected m_CiscoModel As Boolean
        Protected m_Caption As String
        Protected m_PreviousCaption As String
        Protected m_Model As String
        Protected m_Series As String
        Protected m_Ethernet As String
        Protected m_FastEthernet As String
        Protected m_GigabitEthernet As String
        Protected m_Serial As String
        Protected m_Bri As String
        Protected m_Console As String
        Protected m_InitialPortNumber As Integer
        Protected m_IndexOffset As Integer
        Protected m_Interfaces As New ArrayList
        Protected m_ListOfPathManagers As New ArrayList
        Protected m_CiscoDictionary As ResourceDictionary
        Protected m_RectangleForBackground As New Rectangle
        Protected m_txbCaption As New TextBlock
        Protected m_txbDeviceType As New TextBlock
        Protected m_txbSeries As New TextBlock
        Protected m_txbModel As New TextBlock
        Private Shared m_NewConnectionsDialog As NewConnections

        Public Sub New()
            Width = 80
            Height = 80
            m_RectangleForBackground.Width = 60
            m_RectangleForBackground.Height = 60
            m_txbCaption.HorizontalAlignment = HorizontalAlignment.Center
            m_txbCaption.Foreground = Brushes.White
            Dim picture As New StackPanel
            picture.Children.Add(m_RectangleForBackground)
            picture.Children.Add(m_txbCaption)
            Content = picture
            Dim details As New StackPanel
            details.Children.Add(m_txbDeviceType)
            details.Children.Add(m_txbSeries)
            details.Children.Add(m_txbModel)
            ToolTip = details
        End Sub

        Public ReadOnly Property ID() As Integer
            Get
                Return m_ID
            End Get
        End Property

        Public Property ParentTopology() As Topology
            Get
                Return m_ParentTopology
            End Get
            Set(ByVal value As Topology)
                m_ParentTopology = value
            End Set
        End Property

        Public Property Caption() As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = value
                m_txbCaption.Text = value
            End Set
        End Property

        Public ReadOnly Property DeviceType() As DeviceTypes
            Get
                Return m_DeviceType
            End Get
        End Property

        Public ReadOnly Property Model() As String
            Get
                Return m_Model
            End Get
        End Property

        Public ReadOnly Property Series() As String
            Get
                Return m_Series
            End Get
        End Property

        Public ReadOnly Property Bri() As String
            Get
                Return m_Bri
            End Get
        End Property

        Public ReadOnly Property ListOfPathManagers() As ArrayList
            Get
                Return m_ListOfPathManagers
            End Get
        End Property

        ''' <summary>
        ''' The interface whose name (type, then [rack/][slot/]port) matches, without regard to
        ''' case; Nothing when none does.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal _InterfaceName As String) As Interfaces.DeviceInterface
            Get
                For Each iFace As Interfaces.DeviceInterface In m_Interfaces
                    If String.Compare(iFace.Name, _InterfaceName, True) = 0 Then
                        Return iFace
                    End If
                Next
                Return Nothing
            End Get
        End Property

        Friend ReadOnly Property InterfaceList() As ArrayList
            Get
                Return m_Interfaces
            End Get
        End Property

        Friend Sub AddInterface(ByVal _Interface As Interfaces.DeviceInterface)
            m_Interfaces.Add(_Interface)
        End Sub

#Region "Position"
        Public ReadOnly Property XPos() As Double
            Get
                Return Canvas.GetLeft(Me)
            End Get
        End Property

        Public ReadOnly Property YPos() As Double
            Get
                Return Canvas.GetTop(Me)
            End Get
        End Property

        Public ReadOnly Property LeftAndTopPerimeterForAxis() As Point
            Get
                Return New Point(XPos, YPos)
            End Get
        End Property

        Public ReadOnly Property RightAndBottomPerimeterForAxis() As Point
            Get
                Return New Point(XPos + Width, YPos + Height)
            End Get
        End Property

        Public ReadOnly Property MidpointOnX() As Double
            Get
                Return XPos + Width / 2
            End Get
        End Property

        Public ReadOnly Property MidpointOnYForLines() As Double
            Get
                Return YPos + Height / 2
            End Get
        End Property

        ''' <summary>
        ''' A negative coordinate places the device at 0 on that axis.
        ''' </summary>
        Public Shared Sub SetCoordinates(ByVal _Device As Device, ByVal _Location As Point)
            Canvas.SetLeft(_Device, Math.Max(0, _Location.X))
            Canvas.SetTop(_Device, Math.Max(0, _Location.Y))
        End Sub
#End Region

#Region "Links"
        ''' <summary>
        ''' Redraws every link of this device; DragCanvas calls it while the device is dragged.
        ''' </summary>
        Public Sub Device_Moved()
            For Each Manager As PathManager In m_ListOfPathManagers
                Manager.UpdateConnections()
            Next
        End Sub

        Public Function GetCommandManager() As Invoker
            Return DirectCast(m_ParentTopology.ParentScrollViewer.Parent, nvTabitem).m_CommandManager
        End Function

        Private Function GetPathManager(ByVal _RemoteDevice As Device) As PathManager
            For Each Manager As PathManager In m_ListOfPathManagers
                If Manager.RemoteDevice Is _RemoteDevice Then
                    Return Manager
                End If
            Next
            Dim NewManager As New PathManager(Me, _RemoteDevice)
            m_ListOfPathManagers.Add(NewManager)
            Return NewManager
        End Function

        ''' <summary>
        ''' Draws one more link to the remote device, in the path managers of both ends, and returns
        ''' it. The link is a Path named "path" and its ID, like the axes.
        ''' </summary>
        Friend Function AddLinkTo(ByVal _RemoteDevice As Device) As Path
            Dim LocalManager As PathManager = GetPathManager(_RemoteDevice)
            Dim RemoteManager As PathManager = _RemoteDevice.GetPathManager(Me)
            Dim Link As New Path
            Link.Stroke = Brushes.White
            Link.StrokeThickness = 2
            ' An empty line until the managers lay it out; a serial link reads it before then.
            Link.Data = New LineGeometry
            Dim LinkID As Integer = m_ParentTopology.GetNewChildID
            Link.Name = "path" & LinkID
            m_ParentTopology.AddChild(LinkID, Link)
            DragCanvas.SetCanBeDragged(Link, False)
            LocalManager.AddLink(Link)
            RemoteManager.AddLink(Link)
            Return Link
        End Function

        Friend Sub AddLinkTo(ByVal _RemoteDevice As Device, ByVal _SerialLink As SerialLink)
            GetPathManager(_RemoteDevice).AddLink(_SerialLink)
            _RemoteDevice.GetPathManager(Me).AddLink(_SerialLink)
        End Sub

        ''' <summary>
        ''' Puts the device back on its topology after an undo took it off (redo).
        ''' </summary>
        Friend Sub AddToTopology()
            m_ID = m_ParentTopology.AddChild(Me)
        End Sub
#End Region

        ''' <summary>
        ''' New Connection opens the connection dialog for this device; Delete Link lists the
        ''' connected interfaces and deletes the link of the one chosen.
        ''' </summary>
        Public Sub GenerateContextMenu()
            Dim Menu As New ContextMenu
            Dim NewConnection As New MenuItem
            NewConnection.Header = "New Connection..."
            AddHandler NewConnection.Click, AddressOf NewConnection_Click
            Dim DeleteLink As New MenuItem
            DeleteLink.Header = "Delete Link"
            DeleteLink.Items.Add(New MenuItem)
            AddHandler DeleteLink.SubmenuOpened, AddressOf DeleteLink_SubmenuOpened
            Menu.Items.Add(NewConnection)
            Menu.Items.Add(DeleteLink)
            ContextMenu = Menu
        End Sub

        Private Sub NewConnection_Click(ByVal sender As Object, ByVal e As RoutedEventArgs)
            If m_NewConnectionsDialog Is Nothing Then
                m_NewConnectionsDialog = New NewConnections
            End If
            m_NewConnectionsDialog.GenerateSelections(Me)
            m_NewConnectionsDialog.ShowDialog()
        End Sub

        Private Sub DeleteLink_SubmenuOpened(ByVal sender As Object, ByVal e As RoutedEventArgs)
            Dim DeleteLink As MenuItem = DirectCast(sender, MenuItem)
            DeleteLink.Items.Clear()
            For Each iFace As Interfaces.DeviceInterface In m_Interfaces
                iFace.Detach()
                If iFace.Locked Then
                    Dim LinkItem As New MenuItem
                    LinkItem.Header = iFace.Name & " - " & iFace.RemoteDevice.Caption
                    LinkItem.Tag = iFace
                    AddHandler LinkItem.Click, AddressOf LinkItem_Click
                    DeleteLink.Items.Add(LinkItem)
                End If
            Next
        End Sub

        Private Sub LinkItem_Click(ByVal sender As Object, ByVal e As RoutedEventArgs)
            Dim iFace As Interfaces.DeviceInterface = DirectCast(DirectCast(sender, MenuItem).Tag, Interfaces.DeviceInterface)
            GetPathManager(iFace.RemoteDevice).DeleteLink(iFace.LinkID)
        End Sub

    End Class

End Namespace

Namespace NetworkDesigner.Interfaces

    Public Module DeviceExtensions
        ''' <summary>
        ''' A device's interfaces. An extension rather than a property of Device, so that inside the
        ''' devices the name Interfaces stays the namespace (Interfaces.InterfaceTypes).
        ''' </summary>
        <System.Runtime.CompilerServices.Extension()>
        Public Function Interfaces(ByVal _Device As Devices.Device) As ArrayList
            Return _Device.InterfaceList
        End Function
    End Module

End Namespace

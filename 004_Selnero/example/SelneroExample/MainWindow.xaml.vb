Imports System.Windows
Imports System.Windows.Controls
Imports Selnero
Imports Selnero.NetworkDesigner.Miscellaneous
Imports Selnero.NetworkDesigner.TopologyManagement

''' <summary>
''' A tab holding a topology. Add Device adds catalogue devices to it, Open .top opens a topology
''' file in a new tab, Undo and Redo step through the tab's history. Right-click a device to
''' connect it or delete a link; drag it to move it; double-click a tab's name to rename it.
''' </summary>
Class MainWindow
    Private m_AddDeviceDialog As AddDeviceDialog

    Public Sub New()
        InitializeComponent()
        NewTab()
    End Sub

    Private Function NewTab() As nvTabitem
        Dim Viewer As New ScrollViewer
        Viewer.HorizontalScrollBarVisibility = ScrollBarVisibility.Auto
        Viewer.Content = New Topology(Viewer)
        Dim Tab As New nvTabitem(Viewer)
        tabTopologies.Items.Add(Tab)
        Tab.IsSelected = True
        Return Tab
    End Function

    Private ReadOnly Property CurrentTab() As nvTabitem
        Get
            Return DirectCast(tabTopologies.SelectedItem, nvTabitem)
        End Get
    End Property

    Private Sub btnAddDevice_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnAddDevice.Click
        If m_AddDeviceDialog Is Nothing Then
            m_AddDeviceDialog = New AddDeviceDialog
            m_AddDeviceDialog.Owner = Me
        End If
        m_AddDeviceDialog.callingTopology = CurrentTab.Topology
        m_AddDeviceDialog.Display()
    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnOpen.Click
        Dim Dialog As New Microsoft.Win32.OpenFileDialog
        Dialog.Filter = "Topology files (*.top)|*.top"
        If Dialog.ShowDialog(Me) = True Then
            Dim Tab As nvTabitem = NewTab()
            Tab.UpdateTheHeader(IO.Path.GetFileNameWithoutExtension(Dialog.FileName))
            Tab.Topology.FileManager.OpenTopology(Dialog.FileName)
            Tab.Topology.LoadTopology()
        End If
    End Sub

    Private Sub btnUndo_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnUndo.Click
        CurrentTab.Undo()
    End Sub

    Private Sub btnRedo_Click(ByVal sender As Object, ByVal e As RoutedEventArgs) Handles btnRedo.Click
        CurrentTab.Redo()
    End Sub
End Class

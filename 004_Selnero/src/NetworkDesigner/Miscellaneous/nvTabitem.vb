' A WPF tab item that shows a topology's scroll viewer and builds its own header from a text box
' followed by an nvButton, with a separate command invoker per tab for undo and redo. The
' scroll-viewer constructor reads the Topology from the viewer's content before calling
' UpdateTheHeader, which needs it to apply read-only styling. Double-clicking the header text lets
' the user rename the tab unless the topology is read-only. Each text change updates the stored
' header text, and losing focus locks the box again, restoring the previous name if the box was
' left empty.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Media.Animation
Imports System.Windows.Media
Imports System.Windows.Input
Imports System.Data


Imports Selnero.NetworkDesigner.CommandPattern
Imports Selnero.NetworkDesigner.HelperClasses
Imports Selnero.NetworkDesigner.TopologyManagement
Imports Selnero.NetworkDesigner.XMLConversion
Namespace NetworkDesigner.Miscellaneous
Public Class nvTabitem
    Inherits TabItem

    Private m_Topology As Topology
    Private m_HeaderContents As System.Windows.Controls.StackPanel
    Private m_HeaderText As String
    ''' <summary>
    ''' Snapshot of the header text taken when editing starts, so an empty rename can be reverted on
    ''' focus loss.
    ''' </summary>
    Private m_OldHeaderText As String
    Private m_IsReadOnly As Boolean

    ''' <summary>
    ''' Each tab owns its own invoker, so undo and redo history stays separate per topology.
    ''' </summary>
    Public m_CommandManager As Selnero.NetworkDesigner.CommandPattern.Invoker


    Sub New()
        m_HeaderContents = New System.Windows.Controls.StackPanel()
        m_CommandManager = New Invoker()
        ' Assigning the WithEvents field here attaches the Handles-clause handlers below to this
        ' text box.
        txtHeaderTextBox = New TextBox()

    End Sub
    Sub New(ByVal _ScrollViewer As ScrollViewer)
        m_HeaderContents = New System.Windows.Controls.StackPanel()
        m_CommandManager = New Invoker()
        txtHeaderTextBox = New TextBox()


        m_HeaderContents.Orientation = Orientation.Horizontal
        ' The viewer's content must be a Topology; otherwise CType throws. It must be set before
        ' UpdateTheHeader, which reads m_Topology.IsReadOnly.
        m_Topology = CType(_ScrollViewer.Content, Topology)

       
        UpdateTheHeader("New Topology")

        Me.Content = _ScrollViewer

        m_CommandManager = New Invoker()


    End Sub
    'the undo interface
    Public Sub Undo()
        m_CommandManager.Undo()

    End Sub
    'the redo interface
    Public Sub Redo()
        m_CommandManager.Redo()
    End Sub
    Public ReadOnly Property HeaderText As String
        Get
            Return m_HeaderText
        End Get
    End Property
    ''gets the deletion button
    Public ReadOnly Property DeletionButton As Button
        Get
            ' Relies on UpdateTheHeader adding the text box at index 0 and the button at index 1;
            ' before any header is built the panel is empty and this index throws.
            Return CType(m_HeaderContents.Children(1),nvButton)
        End Get
    End Property
    Public ReadOnly Property Topology As Topology
        Get
            Return m_Topology
        End Get
    End Property
    Public Property IsReadOnly As Boolean
        Get
            Return m_IsReadOnly
        End Get
        Set(value As Boolean)
            m_IsReadOnly = value
            If m_IsReadOnly Then
                txtHeaderTextBox.FontStyle = FontStyles.Italic
            Else
                txtHeaderTextBox.FontStyle = FontStyles.Normal
            End If
        End Set
    End Property

    Private WithEvents txtHeaderTextBox As TextBox

    Public Sub UpdateTheHeader(ByVal _HeaderString As String)


        m_HeaderText = _HeaderString
        m_HeaderContents.Children.Clear()
        Dim _HeaderButton As nvButton
        Dim TNK As New Thickness(0)
       
        txtHeaderTextBox.IsReadOnly=true
        txtHeaderTextBox.BorderThickness = TNK
        txtHeaderTextBox.Background = Brushes.Transparent
        ' Goes through the property setter so the text is shown in italics when the topology is
        ' read-only.
        isReadOnly=m_Topology.IsReadOnly
        txtHeaderTextBox.Text = _HeaderString

        ' Removing before adding keeps repeated header rebuilds from attaching the handler more
        ' than once.
        RemoveHandler txtHeaderTextBox.TextChanged, AddressOf HeaderTextChanged
        AddHandler txtHeaderTextBox.TextChanged, AddressOf HeaderTextChanged
       
        m_HeaderContents.Children.Add(txtHeaderTextBox)
        ' Clear above drops the previous button, so each rebuild creates a fresh one bound to this
        ' tab.
        _HeaderButton = New nvButton(Me)
        m_HeaderContents.Children.Add(_HeaderButton)
        Me.Header = m_HeaderContents
    End Sub
    Private Sub HeaderTextChanged(ByVal sender As Object, ByVal e As System.Windows.Controls.TextChangedEventArgs)
        m_HeaderText = TryCast(sender,TextBox).Text
    End Sub


    Public Function GetHeaderText() As String
        Return m_HeaderText
    End Function

    

    Private Sub txtHeaderTextBox_LostKeyboardFocus(ByVal sender As System.Object, ByVal e As System.Windows.Input.KeyboardFocusChangedEventArgs) Handles txtHeaderTextBox.LostKeyboardFocus
        ' For example, if a tab named "Office" is emptied during editing, it reverts to "Office"
        ' here.
        If m_HeaderText.Length < 1 Then
            m_HeaderText = m_OldHeaderText
            txtHeaderTextBox.Text = m_HeaderText

        End If
        ' Leaving the box always ends editing and hides the edit border, whether or not the text
        ' was reverted.
        txtHeaderTextBox.IsReadOnly = True
        txtHeaderTextBox.BorderThickness = New Thickness(0)
    End Sub
    Private Sub txtHeaderTextBox_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles txtHeaderTextBox.MouseDoubleClick
        ' Read-only topologies cannot be renamed, so the box stays locked and no snapshot is
        ' taken.
        If Not m_Topology.IsReadOnly Then
            m_OldHeaderText = m_HeaderText
            txtHeaderTextBox.IsReadOnly = False
            txtHeaderTextBox.BorderThickness = New Thickness(1)
            ' Places the caret at the start with nothing selected.
            txtHeaderTextBox.Select(0, 0)
        End If

    End Sub

    Private Sub nvTabitem_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs) Handles Me.Loaded

    End Sub

    Private Sub txtHeaderTextBox_MouseEnter(ByVal sender As Object, ByVal e As System.Windows.Input.MouseEventArgs) Handles txtHeaderTextBox.MouseEnter

    End Sub

    Private Sub txtHeaderTextBox_MouseLeftButtonUp(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles txtHeaderTextBox.MouseLeftButtonUp
       
    End Sub

    Private Sub txtHeaderTextBox_PreviewMouseLeftButtonUp(ByVal sender As Object, ByVal e As System.Windows.Input.MouseButtonEventArgs) Handles txtHeaderTextBox.PreviewMouseLeftButtonUp
        '' make the tab item it's contained in selected, otherwise it blurs when clicking on the header
        Me.IsSelected = True
    End Sub
End Class
End Namespace

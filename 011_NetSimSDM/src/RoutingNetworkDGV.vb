' Binds a caller-supplied DataGridView and three buttons to a list of Network objects, showing one
' of three row shapes chosen by ShowArea and ShowMask. RefreshData rebuilds the grid from the
' list, then renames and sizes the columns and enables Edit and Delete only when the list has
' entries. The grid, buttons and list are all supplied through the properties, and RefreshData
' dereferences the grid and the Edit and Delete buttons, so those must be set before it runs.
' Adding hands the same list instance to the AddNetwork dialog to append to, and deleting removes
' the network recorded by the grid's selection event.
Imports SDMClasses

Public Class RoutingNetworkDGV

    'Used views for the DataGridView
    Private Class RipView
        ''' <summary>
        ''' When the grid generates its columns from these view classes, the property names become
        ''' the column names, such as the "Mask" that FormatHeaders looks up.
        ''' </summary>
        Property Network As String
    End Class
    Private Class EIGRPView
        Property Network As String
        Property Mask As String
    End Class
    Private Class OSPFView
        Property Network As String
        Property Mask As String
        Property Area As String
    End Class

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a control through the property setters below
    ''' also attaches the Handles methods at the end of this class.
    ''' </summary>
    Private WithEvents Network_DGV As DataGridView
    Private WithEvents Add_Button As Button
    Private WithEvents Edit_Button As Button
    Private WithEvents Delete_Button As Button

    Private _NetworkList As New List(Of Network)

    Private _SelectedNetwork As Network
    Private _ShowMask As Boolean
    Private _ShowArea As Boolean

    '*************************************************************************
    '**                           Properties                                **
    '*************************************************************************

    Public Property NetworkDGV As DataGridView
        Get
            Return Network_DGV
        End Get
        Set(value As DataGridView)
            Network_DGV = value
        End Set
    End Property

    Public Property AddButton As Button
        Get
            Return Add_Button
        End Get
        Set(value As Button)
            Add_Button = value
        End Set
    End Property

    Public Property EditButton As Button
        Get
            Return Edit_Button
        End Get
        Set(value As Button)
            Edit_Button = value
        End Set
    End Property

    Public Property DeleteButton As Button
        Get
            Return Delete_Button
        End Get
        Set(value As Button)
            Delete_Button = value
        End Set
    End Property

    Public Property NetworkList As List(Of Network)
        Get
            ' A Nothing backing field yields a new empty list on each call, and that list is not
            ' stored, so anything added to it is not kept.
            If _NetworkList Is Nothing Then
                Return New List(Of Network)
            End If
            Return _NetworkList
        End Get
        Set(value As List(Of Network))
            _NetworkList = value
        End Set
    End Property

    Public Property SelectedNetwork As Network
        Get
            Return _SelectedNetwork
        End Get
        Set(value As Network)
            _SelectedNetwork = value
        End Set
    End Property

    Public Property ShowMask As Boolean
        Get
            Return _ShowMask
        End Get
        Set(value As Boolean)
            _ShowMask = value
        End Set
    End Property

    Public Property ShowArea As Boolean
        Get
            Return _ShowArea
        End Get
        Set(value As Boolean)
            _ShowArea = value
        End Set
    End Property

    '*************************************************************************
    '**                           Methods                                   **
    '*************************************************************************

    Public Sub RefreshData()
        ' Unbinding first clears the columns of the previous view type, and the formatting steps
        ' that follow rely on the new columns created by CreateSource.
        Network_DGV.DataSource = Nothing
        CreateSource()
        FormatHeaders()
        FormatWidths()
        ChangeButtonState()
    End Sub

    Private Sub CreateSource()
        ' ShowArea is tested first, so it alone selects the three-column view, whatever ShowMask
        ' holds; in both masked views the Mask column shows the wildcard form.
        If ShowArea Then
            'Create OSPF List
            Dim list As New List(Of OSPFView)
            For Each row In Me.NetworkList
                Dim temp As New OSPFView
                temp.Area = row.Area.ToString
                temp.Network = row.IPAddress.Network
                temp.Mask = row.IPAddress.WildCard
                list.Add(temp)
            Next

            Me.NetworkDGV.DataSource = list
        ElseIf ShowMask Then
            'Create EIGRP List
            Dim list As New List(Of EIGRPView)
            For Each row In Me.NetworkList
                Dim temp As New EIGRPView
                temp.Network = row.IPAddress.Network
                temp.Mask = row.IPAddress.WildCard
                list.Add(temp)
            Next
            Me.NetworkDGV.DataSource = list
        Else
            'Create RIP List
            Dim list As New List(Of RipView)
            For Each row In Me.NetworkList
                Dim temp As New RipView
                temp.Network = row.IPAddress.Network
                list.Add(temp)
            Next
            Me.NetworkDGV.DataSource = list
        End If
    End Sub

    Private Sub FormatWidths()
        ' Example: for a grid 104 wide, fullWidth is 101; with ShowArea, CInt(33.67) gives 34, 34
        ' and 101 - 68 = 33; with ShowMask, CInt(50.5) rounds to even, giving 50 and 51.
        Dim fullWidth As Integer = Me.Network_DGV.Width - 3
        Dim cellWidth As Integer
        If ShowArea Then
            'Area is Visible
            cellWidth = CInt(fullWidth / 3)
            Network_DGV.Columns(0).Width = cellWidth
            Network_DGV.Columns(1).Width = cellWidth
            Network_DGV.Columns(2).Width = fullWidth - (2 * cellWidth)
        ElseIf ShowMask Then
            'Only Mask is visible
            cellWidth = CInt(fullWidth / 2)
            Network_DGV.Columns(0).Width = cellWidth
            Network_DGV.Columns(1).Width = fullWidth - cellWidth
        Else
            'Nothing is visible
            Network_DGV.Columns(0).Width = fullWidth
        End If
    End Sub

    Private Sub FormatHeaders()
        ' This checks _ShowMask only, so an area view with ShowMask off keeps the header "Mask"; a
        ' missing column makes Columns("Mask") Nothing, and the resulting exception is swallowed.
        If _ShowMask Then
            Try
                Network_DGV.Columns("Mask").HeaderText = "Wildcard Mask"
            Catch ex As Exception

            End Try
        End If
    End Sub

    Public Function GetSelected() As Network
        Try
            'We need to identify, what was the selected object
            Dim concrete_row As Integer = Network_DGV.CurrentCell.RowIndex
            Return NetworkList(concrete_row)
        Catch ex As Exception
            'Tough luck..., probably nothing was selected
        End Try
        Return Nothing
    End Function

    Private Sub ChangeButtonState()
        If NetworkList.Count > 0 Then
            Edit_Button.Enabled = True
            Delete_Button.Enabled = True
        Else
            Edit_Button.Enabled = False
            Delete_Button.Enabled = False
        End If
    End Sub

    '*************************************************************************
    '**                           Events                                    **
    '*************************************************************************

    Private Sub NetworkDGV_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Network_DGV.SelectionChanged
        'Collect the selected network
        Me.SelectedNetwork = GetSelected()
    End Sub

    ''' <summary>
    ''' LoadForm shows the dialog modally and appends directly to this list, so RefreshData runs
    ''' only after the dialog has closed.
    ''' </summary>
    Private Sub AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Add_Button.Click
        'Call to add
        AddNetwork.LoadForm(NetworkList, ShowMask, ShowArea)

        'And don't forget to refresh
        RefreshData()
    End Sub

    Private Sub DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Delete_Button.Click
        ' If nothing is selected, SelectedNetwork is Nothing, Remove finds no match, and the list
        ' stays unchanged.
        NetworkList.Remove(SelectedNetwork)
        RefreshData()
    End Sub

    Private Sub EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Edit_Button.Click
        RefreshData()
    End Sub

End Class

''' <summary>
''' A grid of the pre-shared keys (IKE keys) with the Add and Edit buttons of the page that hosts
''' it, in the pattern of DGV_IKEPolicies. The keys show masked; changes are delivered to the
''' router.
''' </summary>
Public Class DGV_PreSharedKeys
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Filled by the constructor to cover the control; RefreshSource binds it to masked rows built
    ''' from PreSharedKeyList.
    ''' </summary>
    Friend DataGridView_Keys As New DataGridView
    ''' <summary>
    ''' Must be set before RefreshSource runs, since For Each over Nothing throws; the Add and Edit
    ''' handlers pass this same list on, so changes made there show here after the next refresh.
    ''' </summary>
    Private _PreSharedKeyList As List(Of SDMClasses.IKEKey)
    Private WithEvents _AddButton As New Button
    Private WithEvents _EditButton As New Button
    Private WithEvents _DeleteButton As New Button

    Public Sub New()
        DataGridView_Keys.Dock = DockStyle.Fill
        DataGridView_Keys.ReadOnly = True
        DataGridView_Keys.AllowUserToAddRows = False
        DataGridView_Keys.RowHeadersVisible = False
        DataGridView_Keys.MultiSelect = False
        DataGridView_Keys.BackgroundColor = Color.White
        DataGridView_Keys.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView_Keys.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Controls.Add(DataGridView_Keys)
    End Sub

    Public Property PreSharedKeyList() As List(Of SDMClasses.IKEKey)
        Get
            Return _PreSharedKeyList
        End Get
        Set(ByVal val As List(Of SDMClasses.IKEKey))
            _PreSharedKeyList = val
        End Set
    End Property
    Public Property AddButton() As Button
        Get
            Return _AddButton
        End Get
        Set(ByVal value As Button)
            ' A button is taken only if it isn't already the Edit or Delete button; otherwise the
            ' assignment is dropped silently and the old button stays.
            If (Not value.Equals(EditButton) And Not value.Equals(DeleteButton)) Then _AddButton = value
        End Set
    End Property
    Public Property EditButton() As Button
        Get
            Return _EditButton
        End Get
        Set(ByVal value As Button)
            If (Not value.Equals(AddButton) And Not value.Equals(DeleteButton)) Then _EditButton = value
        End Set
    End Property
    Public Property DeleteButton() As Button
        Get
            Return _DeleteButton
        End Get
        Set(ByVal value As Button)
            If (Not value.Equals(AddButton) And Not value.Equals(EditButton)) Then _DeleteButton = value
        End Set
    End Property

    ''' <summary>
    ''' Row type for the grid; its two properties become the PeerAddress and Key columns.
    ''' </summary>
    Private Class KeyView
        Public Property PeerAddress As String
        Public Property Key As String
    End Class

    Public Sub RefreshSource()
        Dim rows As New List(Of KeyView)
        For Each ikeKey As SDMClasses.IKEKey In PreSharedKeyList
            ' Every row gets the same fixed mask, so the real key never reaches the grid.
            rows.Add(New KeyView With {.PeerAddress = ikeKey.IPAddress, .Key = "**********"})
        Next
        ' Clearing first makes the grid drop its old columns and rows before binding the new list.
        DataGridView_Keys.DataSource = Nothing
        DataGridView_Keys.DataSource = rows
        AddButton.Enabled = True
        ' With no keys there is nothing to edit: for example, 0 keys disables Edit while Add stays
        ' enabled.
        EditButton.Enabled = PreSharedKeyList.Count > 0
    End Sub

    ''' <summary>
    ''' Returns the key at the current row's index, which matches because rows are built in list
    ''' order; with no current cell or an index out of range, the exception is swallowed and Nothing
    ''' is returned.
    ''' </summary>
    Public Function GetSelected() As SDMClasses.IKEKey
        Try
            Return PreSharedKeyList.Item(DataGridView_Keys.CurrentCell.RowIndex)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Sub _AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _AddButton.Click
        ' Nothing in place of the selected key is what separates adding from editing;
        ' RefreshSource then shows whatever LoadForm left in the list.
        add_presharedkey.LoadForm(Nothing, PreSharedKeyList)
        RefreshSource()
    End Sub

    Private Sub _EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _EditButton.Click
        ' GetSelected may hand Nothing to LoadForm when no row is current.
        add_presharedkey.LoadForm(GetSelected, PreSharedKeyList)
        RefreshSource()
    End Sub

End Class

''' <summary>
''' A grid of transform sets with the Add and Edit buttons of the page that hosts it, in the
''' pattern of DGV_IKEPolicies. ForWizard keeps the changes in TSetCollection only; otherwise
''' they are delivered to the router.
''' </summary>
Public Class DGV_TransformSets
    Inherits System.Windows.Forms.UserControl

    Friend DataGridView_TransformSets As New DataGridView
    ''' <summary>
    ''' The grid that RefreshDataSource binds and GetSelected reads; it starts as the inner grid but
    ''' can be replaced through the DataGridView property.
    ''' </summary>
    Private _DataGridView As DataGridView
    ''' <summary>
    ''' Must be set before RefreshDataSource runs; the grid binds to this list itself rather than a
    ''' copy, so its columns come from TransformSet's public properties.
    ''' </summary>
    Private _TSetCollection As List(Of SDMClasses.TransformSet)
    Private WithEvents _AddButton As New Button
    Private WithEvents _EditButton As New Button
    Private WithEvents _DeleteButton As New Button
    ''' <summary>
    ''' Passed unchanged to add_transformset on both Add and Edit.
    ''' </summary>
    Private _ForWizard As Boolean = False

    Public Sub New()
        DataGridView_TransformSets.Dock = DockStyle.Fill
        DataGridView_TransformSets.ReadOnly = True
        DataGridView_TransformSets.AllowUserToAddRows = False
        DataGridView_TransformSets.RowHeadersVisible = False
        DataGridView_TransformSets.MultiSelect = False
        DataGridView_TransformSets.BackgroundColor = Color.White
        DataGridView_TransformSets.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView_TransformSets.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Controls.Add(DataGridView_TransformSets)
        ' Without this line the DataGridView property would be Nothing and RefreshDataSource would
        ' throw.
        DataGridView = DataGridView_TransformSets
    End Sub

    Public Property DataGridView() As DataGridView
        Get
            Return _DataGridView
        End Get
        Set(ByVal val As DataGridView)
            _DataGridView = val
        End Set
    End Property
    Public Property TSetCollection() As List(Of SDMClasses.TransformSet)
        Get
            Return _TSetCollection
        End Get
        Set(ByVal val As List(Of SDMClasses.TransformSet))
            _TSetCollection = val
        End Set
    End Property
    Public Property AddButton() As Button
        Get
            Return _AddButton
        End Get
        Set(ByVal value As Button)
            ' A button is accepted only when it isn't already the Edit or Delete button; otherwise
            ' the assignment is ignored and the current button stays.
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
    Public Property ForWizard() As Boolean
        Get
            Return _ForWizard
        End Get
        Set(ByVal value As Boolean)
            _ForWizard = value
        End Set
    End Property

    Public Sub RefreshDataSource()
        ' The list is the same instance on each call, so the source is cleared first; otherwise
        ' reassigning it would not rebuild the rows.
        DataGridView.DataSource = Nothing
        ' An empty collection is never shown empty: one default set is added to the caller's own
        ' list, so an empty list becomes a single ESP-3DES-SHA row and stays in that list
        ' afterwards.
        If TSetCollection.Count = 0 Then
            ' Add default SDM transform set
            Dim MySet As New SDMClasses.TransformSet
            MySet.Name = "ESP-3DES-SHA"
            MySet.Encryption = "esp-3des"
            MySet.Integrity = "esp-sha-hmac"
            TSetCollection.Add(MySet)
        End If
        DataGridView.DataSource = TSetCollection
    End Sub

    Public Function GetSelected() As SDMClasses.TransformSet
        Try
            ' The row index maps straight to the list because the grid is bound to the list
            ' itself; with no current cell the exception is swallowed and Nothing is returned.
            Return TSetCollection.Item(DataGridView.CurrentCell.RowIndex)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Sub _AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _AddButton.Click
        ' The grid is rebound after the call so additions to TSetCollection appear.
        add_transformset.LoadForm(TSetCollection, ForWizard)
        RefreshDataSource()
    End Sub

    Private Sub _EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _EditButton.Click
        ' GetSelected can be Nothing when no row is current; EditTransformSet receives it as is.
        add_transformset.EditTransformSet(GetSelected, TSetCollection, ForWizard)
        RefreshDataSource()
    End Sub

End Class

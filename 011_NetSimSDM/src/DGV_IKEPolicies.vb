''' <summary>
''' A user control that lists IKE policies in a grid and changes the list through the add_ike form
''' when its Add or Edit button is clicked. RefreshDataSource rebinds the grid to the shared list,
''' seeds one default policy if the list is empty, and then reorders and renames the columns; both
''' click handlers call it afterwards. Changing the selection raises IKESelected with the list item
''' at the current row index, so grid order must match list order. IKEPolicyCollection must be set
''' before a refresh or a click.
''' </summary>
Public Class DGV_IKEPolicies
    Public Delegate Sub IKESelectedEventHandler(ByVal pIkeSelected As SDMClasses.IKEPolicy)
    Public Event IKESelected As IKESelectedEventHandler
    Public Property DataGridView() As DataGridView
        Get
            Return _DataGridView
        End Get
        Set(ByVal val As DataGridView)
            _DataGridView = val
        End Set
    End Property
    Public Property IKEPolicyCollection() As List(Of SDMClasses.IKEPolicy)
        Get
            Return _IKEPolicyCollection
        End Get
        Set(ByVal val As List(Of SDMClasses.IKEPolicy))
            _IKEPolicyCollection = val
        End Set
    End Property
    Public Property AddButton() As Button
        Get
            Return _AddButton
        End Get
        Set(ByVal value As Button)
            ' Rejects a button that is already the Edit or Delete button, which would make one
            ' click fire two handlers; the old button stays in that case.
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
    Private _DataGridView As DataGridView
    Private _IKEPolicyCollection As List(Of SDMClasses.IKEPolicy)
    ''' <summary>
    ''' These start as placeholder buttons so the Handles clauses have something to wire to;
    ''' assigning a host button through a property moves the Click wiring to it.
    ''' </summary>
    Private WithEvents _AddButton As New Button
    Private WithEvents _EditButton As New Button
    Private WithEvents _DeleteButton As New Button
    Private _ForWizard As Boolean = True
    Public Property ForWizard() As Boolean
        Get
            Return _ForWizard
        End Get
        Set(ByVal value As Boolean)
            _ForWizard = value
        End Set
    End Property
    Private Sub DGV_IKEPolicies_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DataGridView = DataGridView_Policies
    End Sub
    Public Sub RefreshDataSource()
        ' A plain List raises no change notifications, so clearing and reassigning the source is
        ' what makes added or edited entries appear.
        DataGridView.DataSource = Nothing
        ' The default policy goes into the caller's own list, so after a refresh the list and grid
        ' always hold at least one entry.
        If IKEPolicyCollection.Count = 0 Then
            ' Add default SDM policy

            Dim MyPolicy As New SDMClasses.IKEPolicy
            MyPolicy.Priority = 1
            MyPolicy.Encryption = "3DES"
            MyPolicy.DHGroup = "group2"
            MyPolicy.Hash = "SHA_1"
            MyPolicy.Authentication = "PRE_SHARE"
            MyPolicy.PolicyType = "SDM Default"

            IKEPolicyCollection.Add(MyPolicy)
        End If
        DataGridView.DataSource = IKEPolicyCollection
        FormatGrid()
    End Sub
    Private Sub FormatGrid()
        ' Errors such as a missing column name are swallowed, and any formatting set before the
        ' failure stays.
        Try


            DataGridView.Columns.Item("Priority").DisplayIndex = 0
            DataGridView.Columns.Item("Encryption").DisplayIndex = 1
            DataGridView.Columns.Item("Hash").DisplayIndex = 2
            DataGridView.Columns.Item("DHGroup").DisplayIndex = 3
            DataGridView.Columns.Item("Authentication").DisplayIndex = 4
            DataGridView.Columns.Item("PolicyType").DisplayIndex = 5
            DataGridView.Columns.Item("Lifetime").Visible = False
            DataGridView.Columns.Item("PolicyType").HeaderText = "Type"
            DataGridView.Columns.Item("DHGroup").HeaderText = "D-H Group"
        Catch ex As Exception

        End Try
    End Sub
    Public Function GetSelected() As SDMClasses.IKEPolicy
        Dim X As Integer
        Try
            ' The row index is used directly as the list index, for example third row, X = 2, item
            ' 2. With no current cell or a bad index, the result is Nothing.
            X = DataGridView.CurrentCell.RowIndex
            Return IKEPolicyCollection.Item(X)
        Catch ex As Exception
        End Try
        Return Nothing
    End Function

    Private Sub _AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _AddButton.Click
        ' Refreshing afterwards shows whatever the form added to the list.
        add_ike.LoadForm(IKEPolicyCollection, ForWizard)
        RefreshDataSource()
    End Sub

    Private Sub _DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _DeleteButton.Click
    End Sub


    Private Sub _EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _EditButton.Click
        ' GetSelected may pass Nothing here when no row is current.
        add_ike.EditIkeProposal(GetSelected, IKEPolicyCollection, ForWizard)
        RefreshDataSource()
    End Sub

    Private Sub DataGridView_Policies_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView_Policies.SelectionChanged
        Dim X As Integer
        Try
            ' Skips raising the event for an empty list; a Nothing CurrentRow during rebinding is
            ' swallowed by the Catch.
            If IKEPolicyCollection.Count > 0 Then
                X = DataGridView.CurrentRow.Index
                RaiseEvent IKESelected(IKEPolicyCollection.Item(X))
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class

' Wraps a grid of access lists. RefreshSource copies each AccessList held in _ACLList into a flat
' DGVACL row of strings, then binds the resulting list to DataGridView_AccessLists. The grid shows
' a snapshot, so changes to _ACLList appear only after RefreshSource runs again. The add, delete
' and edit buttons are held in WithEvents fields so their Click events reach the handlers below.
Imports SDMClasses

Public Class DGV_AccessLists

    ''' <summary>
    ''' Holds the rows for the grid. CreateSource reads it in order, so grid rows follow list order,
    ''' and an empty list binds an empty grid.
    ''' </summary>
    Private _ACLList As New List(Of AccessList)
    Private WithEvents _AddButton As Button
    Private WithEvents _DeleteButton As Button
    Private WithEvents _EditButton As Button

    Public Event AccessListClicked()

    Public Sub RefreshSource()
        ' Clearing the binding before assigning the new list makes the grid drop its old rows and
        ' rebuild from the fresh list that CreateSource returns on each call.
        DataGridView_AccessLists.DataSource = Nothing
        DataGridView_AccessLists.DataSource = CreateSource()
    End Sub

    Private Function CreateSource() As List(Of DGVACL)
        Dim list As New List(Of DGVACL)
        For Each item As AccessList In _ACLList
            Dim d As New DGVACL
            ' Number is converted to text so that every field of the row type is a String.
            d.ACLNumber = item.Number.ToString
            d.ACLName = item.Name
            d.ACLType = item.ACLType
            d.ACLDescription = item.Description
            d.ACLUsedBy = item.UsedBy
            list.Add(d)
        Next
        Return list
    End Function
    ''' <summary>
    ''' Row type used for binding. The grid reads its public properties, so each property here is a
    ''' column the grid can show, and renaming one changes what the binding finds.
    ''' </summary>
    Public Class DGVACL
        Private _ACLNumber As String
        Private _ACLName As String
        Private _ACLType As String
        Private _ACLDescription As String
        Private _ACLUsedBy As String

        Public Property ACLNumber() As String
            Get
                Return _ACLNumber
            End Get
            Set(ByVal value As String)
                _ACLNumber = value
            End Set
        End Property
        Public Property ACLName() As String
            Get
                Return _ACLName
            End Get
            Set(ByVal value As String)
                _ACLName = value
            End Set
        End Property
        Public Property ACLType() As String
            Get
                Return _ACLType
            End Get
            Set(ByVal value As String)
                _ACLType = value
            End Set
        End Property
        Public Property ACLDescription() As String
            Get
                Return _ACLDescription
            End Get
            Set(ByVal value As String)
                _ACLDescription = value
            End Set
        End Property
        Public Property ACLUsedBy() As String
            Get
                Return _ACLUsedBy
            End Get
            Set(ByVal value As String)
                _ACLUsedBy = value
            End Set
        End Property
    End Class

    Private Sub _AddButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _AddButton.Click

    End Sub
    Private Sub _DeleteButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _DeleteButton.Click

    End Sub
    Private Sub _EditButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _EditButton.Click

    End Sub
End Class

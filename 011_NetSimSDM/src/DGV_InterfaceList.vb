Imports SDMClasses

''' <summary>
''' The router's interfaces in a grid, one row per interface in list order. Clicking a row raises
''' InterfaceClicked with that row's interface name.
''' </summary>
Public Class DGV_InterfaceList

    ''' <summary>
    ''' Source data for the grid; changes here appear only after RefreshSource runs.
    ''' </summary>
    Private _InterfaceList As New List(Of InterfaceZ)

    Public Event InterfaceClicked(ByVal interfaceName As String)

    Public Property InterfaceList() As List(Of InterfaceZ)
        Get
            Return _InterfaceList
        End Get
        Set(ByVal value As List(Of InterfaceZ))
            _InterfaceList = value
        End Set
    End Property

    Public Sub RefreshSource()
        DataGridView_Interfaces.DataSource = Nothing
        DataGridView_Interfaces.DataSource = CreateSource()
    End Sub

    ''' <summary>
    ''' The name of the interface shown in the given row.
    ''' </summary>
    Public Function InterfaceName(ByVal index As Integer) As String
        Return _InterfaceList(index).Name
    End Function

    Private Function CreateSource() As List(Of DGVInterface)
        Dim list As New List(Of DGVInterface)
        For Each item As InterfaceZ In _InterfaceList
            Dim d As New DGVInterface
            d.InterfaceName = item.Name
            d.IPAddress = item.IPAddress.IP
            d.Status = item.ProtocolStatus
            list.Add(d)
        Next
        Return list
    End Function

    ''' <summary>
    ''' Grid columns are generated from these public properties, headed by their display names.
    ''' </summary>
    Public Class DGVInterface
        Private _InterfaceName As String
        Private _IPAddress As String
        Private _Status As String

        <System.ComponentModel.DisplayName("Interface")> _
        Public Property InterfaceName() As String
            Get
                Return _InterfaceName
            End Get
            Set(ByVal value As String)
                _InterfaceName = value
            End Set
        End Property
        <System.ComponentModel.DisplayName("IP Address")> _
        Public Property IPAddress() As String
            Get
                Return _IPAddress
            End Get
            Set(ByVal value As String)
                _IPAddress = value
            End Set
        End Property
        Public Property Status() As String
            Get
                Return _Status
            End Get
            Set(ByVal value As String)
                _Status = value
            End Set
        End Property
    End Class

    Private Sub DataGridView_Interfaces_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Interfaces.CellClick
        ' A click on the header row comes with index -1 and names no interface.
        If e.RowIndex >= 0 Then
            RaiseEvent InterfaceClicked(InterfaceName(e.RowIndex))
        End If
    End Sub

End Class

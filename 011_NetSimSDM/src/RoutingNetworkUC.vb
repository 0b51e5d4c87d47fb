''' <summary>
''' On load, hands this control's grid and its Add, Edit and Delete buttons to a RoutingNetworkDGV
''' instance, which then works with them.
''' </summary>
Public Class RoutingNetworkUC

    Private _RoutingNetworkClass As New RoutingNetworkDGV
    Public Property RoutingNetworkClass() As RoutingNetworkDGV
        Get
            Return _RoutingNetworkClass
        End Get
        Set(ByVal Value As RoutingNetworkDGV)
            _RoutingNetworkClass = Value
        End Set
    End Property

    Private Sub RoutingNetworkUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitializeControl()
    End Sub

    ''' <summary>
    ''' Public, so it can be called again after RoutingNetworkClass is replaced; a new instance gets
    ''' these controls only from this call.
    ''' </summary>
    Public Sub InitializeControl()
        RoutingNetworkClass.NetworkDGV = Me.DataGridView_Networks
        RoutingNetworkClass.AddButton = Me.Button_Add
        RoutingNetworkClass.EditButton = Me.Button_Edit
        RoutingNetworkClass.DeleteButton = Me.Button_Delete
    End Sub

End Class

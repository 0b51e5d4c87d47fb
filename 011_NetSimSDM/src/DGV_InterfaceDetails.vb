Imports SDMClasses

''' <summary>
''' The details of one interface as Item/Value rows: its addresses, its status, the access rules
''' and the QoS policy and crypto map applied to it.
''' </summary>
Public Class DGV_InterfaceDetails

    Private _InterfaceToLoad As InterfaceZ
    Private _UseCustomList As Boolean

    Public Property InterfaceToLoad() As InterfaceZ
        Get
            Return _InterfaceToLoad
        End Get
        Set(ByVal value As InterfaceZ)
            _InterfaceToLoad = value
        End Set
    End Property

    ''' <summary>
    ''' When True, only the items that the interface has set are listed.
    ''' </summary>
    Public Property UseCustomList() As Boolean
        Get
            Return _UseCustomList
        End Get
        Set(ByVal value As Boolean)
            _UseCustomList = value
        End Set
    End Property

    Public Sub RefreshSource(ByVal theInterface As InterfaceZ)
        InterfaceToLoad = theInterface
        DataGridView_Details.DataSource = Nothing
        DataGridView_Details.DataSource = CreateSource()
    End Sub

    Private Function CreateSource() As List(Of DGVDetail)
        Dim list As New List(Of DGVDetail)
        Dim qosPolicy As String = ""
        ' Policies name the interface they are applied to.
        For Each policy As PolicyMap In SDMRouter.PolicyMap
            If policy.InterfaceName = _InterfaceToLoad.Name Then qosPolicy = policy.PolicyName
        Next
        AddItem(list, "Interface", _InterfaceToLoad.Name)
        AddItem(list, "IP Address", _InterfaceToLoad.IPAddress.IP)
        AddItem(list, "Subnet Mask", _InterfaceToLoad.IPAddress.SubnetMask)
        AddItem(list, "Line Status", _InterfaceToLoad.LineStatus)
        AddItem(list, "Protocol Status", _InterfaceToLoad.ProtocolStatus)
        AddItem(list, "Access Rule (in)", AccessRuleName(_InterfaceToLoad.AccessRuleIn))
        AddItem(list, "Access Rule (out)", AccessRuleName(_InterfaceToLoad.AccessRuleOut))
        AddItem(list, "QoS Policy", qosPolicy)
        If _InterfaceToLoad.CryptoMap IsNot Nothing Then
            AddItem(list, "Crypto Map", _InterfaceToLoad.CryptoMap.Name)
        Else
            AddItem(list, "Crypto Map", "")
        End If
        Return list
    End Function

    Private Sub AddItem(ByVal list As List(Of DGVDetail), ByVal itemName As String, ByVal itemValue As String)
        If UseCustomList AndAlso itemValue = "" Then Return
        Dim d As New DGVDetail
        d.ItemName = itemName
        d.ItemValue = itemValue
        list.Add(d)
    End Sub

    ''' <summary>
    ''' An interface with no access rule holds an empty list, shown as a blank value.
    ''' </summary>
    Private Function AccessRuleName(ByVal rule As AccessList) As String
        If rule.ValueEquals(New AccessList) Then Return ""
        Return rule.Name
    End Function

    Public Class DGVDetail
        Private _ItemName As String
        Private _ItemValue As String

        <System.ComponentModel.DisplayName("Item Name")> _
        Public Property ItemName() As String
            Get
                Return _ItemName
            End Get
            Set(ByVal value As String)
                _ItemName = value
            End Set
        End Property
        <System.ComponentModel.DisplayName("Item Value")> _
        Public Property ItemValue() As String
            Get
                Return _ItemValue
            End Get
            Set(ByVal value As String)
                _ItemValue = value
            End Set
        End Property
    End Class

End Class

''' <summary>
''' One router interface: its name, address, kind (Type) and the rules, policies and crypto map
''' applied to it. The rules and policies start empty, never Nothing.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class InterfaceZ

    Public Property Name() As String = ""
    Public Property IPAddress() As IPAddress = New IPAddress
    Public Property Type() As IInterfaceType
    Public Property LineStatus() As String = ""
    Public Property ProtocolStatus() As String = ""
    Public Property AccessRuleIn() As AccessList = New AccessList
    Public Property AccessRuleOut() As AccessList = New AccessList
    Public Property AppSecPolicyIn() As AppSec.Policy = New AppSec.Policy
    Public Property AppSecPolicyOut() As AppSec.Policy = New AppSec.Policy
    Public Property CryptoMap() As CryptoStaticMap

    ''' <summary>The TypeName of Type, or "" when the interface has no type.</summary>
    Public ReadOnly Property TypeName() As String
        Get
            If Type Is Nothing Then Return ""
            Return Type.TypeName
        End Get
    End Property

    ''' <summary>
    ''' Compares the lists as multisets through InterfaceZEqualityComparer, which matches by name.
    ''' </summary>
    Public Shared Function UnorderedEquals(ByVal listA As IList(Of InterfaceZ), ByVal listB As IList(Of InterfaceZ)) As Boolean
        Return ListUtil.UnorderedEquals(listA, listB, New EqualityComparers.InterfaceZEqualityComparer)
    End Function

End Class

''' <summary>
''' A QoS policy map: its classes and where it is applied.
''' </summary>
<System.Serializable()> _
Public Class PolicyMap

    Public Property PolicyName() As String = ""
    Public Property PolicyType() As String = ""
    Public Property InterfaceName() As String = ""
    Public Property IPAddress() As String = ""
    Public Property ClassMapList() As New List(Of PolicyMapSubclass)

    ''' <summary>The position of the first policy called policyName, or -1.</summary>
    Public Shared Function GetPolicyByName(ByVal policyName As String, ByVal thisList As List(Of PolicyMap)) As Integer
        Return thisList.FindIndex(Function(p) p.PolicyName = policyName)
    End Function

    ''' <summary>Compares the lists as multisets through PolicyMapEqualityComparer (by name).</summary>
    Public Shared Function UnorderedEquals(ByVal listA As IList(Of PolicyMap), ByVal listB As IList(Of PolicyMap)) As Boolean
        Return ListUtil.UnorderedEquals(listA, listB, New EqualityComparers.PolicyMapEqualityComparer)
    End Function

End Class

''' <summary>
''' One class of a policy map with the treatment its traffic gets.
''' </summary>
<System.Serializable()> _
Public Class PolicyMapSubclass

    Public Property ClassMap() As New ClassMap
    Public Property Queuing() As String = ""
    Public Property Percent() As Integer
    Public Property RemainingPercent() As Integer
    Public Property DSCP() As String = ""

End Class

''' <summary>
''' A class map: the traffic a QoS class matches.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class ClassMap

    Public Property MapName() As String = ""
    Public Property Enabled() As Boolean
    Public Property TrafficType() As String = ""
    Public Property ProtocolsString() As String = ""

    Public Function ValueEquals(ByVal obj As ClassMap) As Boolean
        If obj Is Nothing Then Return False
        Return MapName = obj.MapName AndAlso Enabled = obj.Enabled AndAlso _
            TrafficType = obj.TrafficType AndAlso ProtocolsString = obj.ProtocolsString
    End Function

End Class

''' <summary>
''' One "match" condition of a class map, with the command that states it.
''' </summary>
<System.Serializable()> _
Public Class ClassMapMatchType

    Public Property Protocol() As String = ""
    Public Property SourceAddress() As String = ""
    Public Property DestinationAddress() As String = ""
    Public Property InputInterface() As String = ""
    Public Property FullCommand() As String = ""

End Class

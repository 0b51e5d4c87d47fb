' Treats two policy-map subclasses as equal when ClassMap, Queuing, Percent, RemainingPercent and
' DSCP all match, and builds the hash from the same five members.
Imports System.Collections.Generic

Namespace EqualityComparers
Public Class PolicyMapSubclassEqualityComparer
    Implements IEqualityComparer(Of PolicyMapSubclass)

    Public Overloads Function [Equals](ByVal x As PolicyMapSubclass, ByVal y As PolicyMapSubclass) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of PolicyMapSubclass).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        ' ClassMap is compared through its ValueEquals rather than Equals, while the other four
        ' members use their own Equals, and the first mismatch returns False.
        If Not x.ClassMap.ValueEquals(y.ClassMap) OrElse Not x.Queuing.Equals(y.Queuing) OrElse Not x.Percent.Equals(y.Percent) OrElse Not x.RemainingPercent.Equals(y.RemainingPercent) OrElse Not x.DSCP.Equals(y.DSCP) Then Return False
        Return True
    End Function

    Public Overloads Function GetHashCode(ByVal obj As PolicyMapSubclass) As Integer Implements System.Collections.Generic.IEqualityComparer(Of PolicyMapSubclass).GetHashCode
        ' Members that are Nothing are skipped, while Percent and RemainingPercent are always
        ' folded in.
        Dim hash As Integer = 1
        If Not obj.ClassMap Is Nothing Then hash = hash Xor obj.ClassMap.GetHashCode
        If Not obj.Queuing Is Nothing Then hash = hash Xor obj.Queuing.GetHashCode
        If Not obj.DSCP Is Nothing Then hash = hash Xor obj.DSCP.GetHashCode
        hash = hash Xor obj.Percent.GetHashCode
        hash = hash Xor obj.RemainingPercent.GetHashCode
        Return hash
    End Function
End Class
End Namespace

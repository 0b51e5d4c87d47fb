Imports System.Collections.Generic

Namespace EqualityComparers
''' <summary>
''' Policy maps with the same PolicyName count as equal whatever their classes hold, so only one per
''' name survives in a set.
''' </summary>
Public Class PolicyMapEqualityComparer
    Implements IEqualityComparer(Of PolicyMap)


    ''' <summary>
    ''' Only compares the policy names
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function [Equals](ByVal x As PolicyMap, ByVal y As PolicyMap) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of PolicyMap).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        If Not x.PolicyName.Equals(y.PolicyName) Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Only uses the name to generate a hash, both objects with the same name should be identical
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetHashCode(ByVal obj As PolicyMap) As Integer Implements System.Collections.Generic.IEqualityComparer(Of PolicyMap).GetHashCode
        ' A map with no PolicyName hashes to a fixed 1 instead of throwing.
        If obj.PolicyName Is Nothing Then Return 1
        Return obj.PolicyName.GetHashCode
    End Function
End Class
End Namespace

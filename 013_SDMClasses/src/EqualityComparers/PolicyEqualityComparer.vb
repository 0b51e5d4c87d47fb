' Identifies policies by Name alone, in both Equals and GetHashCode, for collections that take an
' IEqualityComparer.
Imports System.Collections.Generic
Imports SDMClasses.AppSec

Namespace EqualityComparers
Public Class PolicyEqualityComparer
    Implements IEqualityComparer(Of Policy)


    Public Overloads Function [Equals](ByVal x As Policy, ByVal y As Policy) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of Policy).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing Or y Is Nothing Then Return False
        Return x.Name.Equals(y.Name)
    End Function

    Public Overloads Function GetHashCode(ByVal obj As Policy) As Integer Implements System.Collections.Generic.IEqualityComparer(Of Policy).GetHashCode
        ' A Nothing name hashes to the constant 1 instead of throwing, so all unnamed policies
        ' share one hash bucket.
        If obj.Name Is Nothing Then Return 1
        Return obj.Name.GetHashCode
    End Function


End Class
End Namespace

' Treats two local pools as equal when both Name and IPRange match, and hashes those same two
' members, for collections that take an IEqualityComparer.
Imports System.Collections.Generic

Namespace EqualityComparers
Public Class LocalPoolEqualityComparer
    Implements IEqualityComparer(Of LocalPool)

    ''' <summary>
    ''' Compares everything
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function [Equals](ByVal x As LocalPool, ByVal y As LocalPool) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of LocalPool).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        ' Name is checked first, and OrElse skips the IPRange comparison once the names differ.
        If Not x.Name.Equals(y.Name) OrElse Not x.IPRange.Equals(y.IPRange) Then Return False
        Return True
    End Function

    Public Overloads Function GetHashCode(ByVal obj As LocalPool) As Integer Implements System.Collections.Generic.IEqualityComparer(Of LocalPool).GetHashCode
        ' A pool with both members Nothing hashes to 1.
        Dim hash As Integer = 1
        If Not obj.Name Is Nothing Then hash = hash Xor obj.Name.GetHashCode
        If Not obj.IPRange Is Nothing Then hash = hash Xor obj.IPRange.GetHashCode
        Return hash
    End Function
End Class
End Namespace

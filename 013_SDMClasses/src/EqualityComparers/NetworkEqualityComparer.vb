Imports System.Collections.Generic

Namespace EqualityComparers
    ''' <summary>
    ''' Networks are equal when Area and IP address match. No other field is considered.
    ''' </summary>
    Public Class NetworkEqualityComparer
        Implements IEqualityComparer(Of Network)

        ''' <summary>
        ''' Only compares the Area and the IPaddress
        ''' </summary>
        ''' <param name="x"></param>
        ''' <param name="y"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function [Equals](ByVal x As Network, ByVal y As Network) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of Network).Equals
            If Object.ReferenceEquals(x, y) Then Return True
            If x Is Nothing OrElse y Is Nothing Then Return False
            ' IP addresses are compared with ValueEquals rather than Equals.
            If Not x.Area.Equals(y.Area) OrElse Not x.IPAddress.ValueEquals(y.IPAddress) Then Return False
            Return True
        End Function
        ''' <summary>
        ''' only uses the Area and the IPaddress to generate the hashcode
        ''' </summary>
        ''' <param name="obj"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overloads Function GetHashCode(ByVal obj As Network) As Integer Implements System.Collections.Generic.IEqualityComparer(Of Network).GetHashCode
            Dim hash As Integer = 1
            ' IPAddress is skipped when Nothing. Area is folded in without a check.
            If Not obj.IPAddress Is Nothing Then hash = hash Xor obj.IPAddress.GetHashCode
            hash = hash Xor obj.Area.GetHashCode
            Return hash
        End Function
    End Class
End Namespace

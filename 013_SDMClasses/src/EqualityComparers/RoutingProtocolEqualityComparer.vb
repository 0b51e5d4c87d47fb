Imports System.Collections.Generic

Namespace EqualityComparers
''' <summary>
''' Protocols count as equal by ProtocolName alone. Two EIGRP processes with different IDs share the
''' name "EIGRP" and so collapse into one entry.
''' </summary>
Public Class RoutingProtocolEqualityComparer
    Implements IEqualityComparer(Of IRoutingProtocol)

    ''' <summary>
    ''' Only compares the names of the routing protocols
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function [Equals](ByVal x As IRoutingProtocol, ByVal y As IRoutingProtocol) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of IRoutingProtocol).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        Return x.ProtocolName.Equals(y.ProtocolName)
    End Function
    ''' <summary>
    ''' only uses the ProtocolName property to generate the hashcode
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetHashCode(ByVal obj As IRoutingProtocol) As Integer Implements System.Collections.Generic.IEqualityComparer(Of IRoutingProtocol).GetHashCode
        ' A protocol with no name hashes to a fixed 1 instead of throwing.
        If obj.ProtocolName Is Nothing Then Return 1
        Return obj.ProtocolName.GetHashCode
    End Function

End Class
End Namespace

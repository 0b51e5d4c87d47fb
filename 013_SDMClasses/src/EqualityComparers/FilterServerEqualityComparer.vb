' Treats two filter servers as equal when FilterServer.ValueEquals says so, and hashes six of
' their members together for collections that take an IEqualityComparer.
Imports System.Collections.Generic
Imports SDMClasses.AppSec

Namespace EqualityComparers
Public Class FilterServerEqualityComparer
    Implements IEqualityComparer(Of FilterServer)


    Public Overloads Function [Equals](ByVal x As FilterServer, ByVal y As FilterServer) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of FilterServer).Equals
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing Or y Is Nothing Then Return False
        Return x.ValueEquals(y)
    End Function

    Public Overloads Function GetHashCode(ByVal obj As FilterServer) As Integer Implements System.Collections.Generic.IEqualityComparer(Of FilterServer).GetHashCode
        ' Hash lookups only find a match when servers that ValueEquals calls equal also agree on
        ' Direction, IPAddress, Vendor, PortNumber, RetransmissionCount and RetransmissionTimeout,
        ' since those six build the hash.
        Dim hash As Integer = 1
        If Not obj.Direction Is Nothing Then hash = hash Xor obj.Direction.GetHashCode
        If Not obj.IPAddress Is Nothing Then hash = hash Xor obj.IPAddress.GetHashCode
        If Not obj.Vendor Is Nothing Then hash = hash Xor obj.Vendor.GetHashCode

        hash = hash Xor obj.PortNumber.GetHashCode
        hash = hash Xor obj.RetransmissionCount.GetHashCode
        hash = hash Xor obj.RetransmissionTimeout.GetHashCode
        Return hash
    End Function
End Class
End Namespace

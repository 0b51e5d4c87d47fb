' Compares class-map match entries by five members (Protocol, DestinationAddress, SourceAddress,
' InputInterface and FullCommand) for collections that take an IEqualityComparer, and GetHashCode
' XORs the same five onto 1.
Imports System.Collections.Generic

Namespace EqualityComparers
Public Class ClassMapMatchTypeEqualityComparer
    Implements IEqualityComparer(Of ClassMapMatchType)

    Public Overloads Function [Equals](ByVal x As ClassMapMatchType, ByVal y As ClassMapMatchType) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of ClassMapMatchType).Equals
        ' Both Nothing, or one instance passed twice, counts as equal; the two checks that follow
        ' return False when exactly one side is Nothing, so the member comparison always has two
        ' objects.
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing AndAlso Not y Is Nothing Then Return False
        If Not x Is Nothing AndAlso y Is Nothing Then Return False
        If Not x.Protocol.Equals(y.Protocol) OrElse _
                Not x.DestinationAddress.Equals(y.DestinationAddress) OrElse _
                Not x.SourceAddress.Equals(y.SourceAddress) OrElse _
                Not x.InputInterface.Equals(y.InputInterface) OrElse _
                Not x.FullCommand.Equals(y.FullCommand) Then Return False
        Return True
    End Function

    Public Overloads Function GetHashCode(ByVal obj As ClassMapMatchType) As Integer Implements System.Collections.Generic.IEqualityComparer(Of ClassMapMatchType).GetHashCode
        ' Members that are Nothing leave the hash unchanged, so an entry with all five of them
        ' Nothing hashes to 1.
        Dim hash As Integer = 1
        If Not obj.Protocol Is Nothing Then hash = hash Xor obj.Protocol.GetHashCode
        If Not obj.DestinationAddress Is Nothing Then hash = hash Xor obj.DestinationAddress.GetHashCode
        If Not obj.SourceAddress Is Nothing Then hash = hash Xor obj.SourceAddress.GetHashCode
        If Not obj.InputInterface Is Nothing Then hash = hash Xor obj.InputInterface.GetHashCode
        If Not obj.FullCommand Is Nothing Then hash = hash Xor obj.FullCommand.GetHashCode
        Return hash
    End Function
End Class
End Namespace

' Lets collections that take an IEqualityComparer treat two access-list lines as the same when all
' nine rule fields match, rather than only when they are the same instance. Equals checks the
' fields in turn and stops at the first difference. GetHashCode folds the same nine fields
' together with XOR, so lines that Equals accepts also share a hash as long as each field's own
' GetHashCode agrees with Object.Equals.
Imports System.Collections.Generic

Namespace EqualityComparers
Public Class AccessListLineEqualityComparer
    Implements IEqualityComparer(Of AccessListLine)

    ''' <summary>
    ''' Compares everything
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function [Equals](ByVal x As AccessListLine, ByVal y As AccessListLine) As Boolean Implements System.Collections.Generic.IEqualityComparer(Of AccessListLine).Equals
        ' Two Nothing arguments, or the same instance passed twice, count as equal here, so the
        ' next two checks only handle the case where exactly one side is Nothing.
        If Object.ReferenceEquals(x, y) Then Return True
        If x Is Nothing AndAlso Not y Is Nothing Then Return False
        If Not x Is Nothing AndAlso y Is Nothing Then Return False
        ' Object.Equals is used for the eight reference fields so that a Nothing on either side
        ' compares without throwing, while IsLogged is compared through its own Equals.
        If _
                Not Object.Equals(x.HandlePacket, y.HandlePacket) OrElse _
                Not Object.Equals(x.SourceIP, y.SourceIP) OrElse _
                Not Object.Equals(x.SourcePort, y.SourcePort) OrElse _
        Not Object.Equals(x.SourceWildcard, y.SourceWildcard) OrElse _
                Not Object.Equals(x.DestinationIP, y.DestinationIP) OrElse _
                Not Object.Equals(x.DestinationPort, y.DestinationPort) OrElse _
        Not Object.Equals(x.DestinationWildcard, y.DestinationWildcard) OrElse _
                Not Object.Equals(x.Protocol, y.Protocol) OrElse _
                Not x.IsLogged.Equals(y.IsLogged) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' This was a pain, HashCodes ahve to work exactly the same, or bad things happen
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function GetHashCode(ByVal obj As AccessListLine) As Integer Implements System.Collections.Generic.IEqualityComparer(Of AccessListLine).GetHashCode
        ' Starts at 1 and skips Nothing fields, so a line whose other fields are all Nothing
        ' hashes to 1 Xor the IsLogged hash.
        Dim hash As Integer = 1

        If Not obj.DestinationIP Is Nothing Then hash = hash Xor obj.DestinationIP.GetHashCode

        If Not obj.DestinationPort Is Nothing Then hash = hash Xor obj.DestinationPort.GetHashCode

        If Not obj.DestinationWildcard Is Nothing Then hash = hash Xor obj.DestinationWildcard.GetHashCode

        If Not obj.HandlePacket Is Nothing Then hash = hash Xor obj.HandlePacket.GetHashCode

        If Not obj.Protocol Is Nothing Then hash = hash Xor obj.Protocol.GetHashCode

        If Not obj.SourceIP Is Nothing Then hash = hash Xor obj.SourceIP.GetHashCode

        If Not obj.SourcePort Is Nothing Then hash = hash Xor obj.SourcePort.GetHashCode

        If Not obj.SourceWildcard Is Nothing Then hash = hash Xor obj.SourceWildcard.GetHashCode

        hash = hash Xor obj.IsLogged.GetHashCode
        Return hash
    End Function
End Class
End Namespace

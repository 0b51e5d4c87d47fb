''' <summary>
''' One entry of an access list. Grids bind to these properties by name. HandlePacket is
''' "permit", "deny" or "remark". Protocol is "ip", "icmp", an ICMP type name, "tcp", "udp", or
''' for ports the form the rule dialog writes: "[op ]port/tcp, dest: [op ]port/tcp". An empty
''' SourceWildcard marks a host, "any" an any address.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class AccessListLine
    Implements ICopy(Of AccessListLine)

    ''' <summary>The ICMP type names the rule dialog offers.</summary>
    Private Shared ReadOnly IcmpTypes() As String = {"alternate-address", "conversion-error", "echo", _
        "echo-reply", "information-reply", "information-request", "mask-reply", "mask-request", _
        "mobile-redirect", "parameter-problem", "redirect", "router-advertisement", _
        "router-solicitation", "source-quench", "time-exceeded", "timestamp-reply", _
        "timestamp-request", "traceroute", "unreachable"}

    Public Property HandlePacket() As String = ""
    Public Property Protocol() As String = ""
    Public Property SourceIP() As String = ""
    Public Property SourceWildcard() As String = ""
    Public Property SourcePort() As String = ""
    Public Property DestinationIP() As String = ""
    Public Property DestinationWildcard() As String = ""
    Public Property DestinationPort() As String = ""
    Public Property IsLogged() As Boolean
    Public Property Description() As String = ""

    Public Sub Copy(ByVal sourceObject As AccessListLine) Implements ICopy(Of AccessListLine).Copy
        With sourceObject
            HandlePacket = .HandlePacket
            Protocol = .Protocol
            SourceIP = .SourceIP
            SourceWildcard = .SourceWildcard
            SourcePort = .SourcePort
            DestinationIP = .DestinationIP
            DestinationWildcard = .DestinationWildcard
            DestinationPort = .DestinationPort
            IsLogged = .IsLogged
            Description = .Description
        End With
    End Sub

    Public Function Clone() As AccessListLine
        Dim line As New AccessListLine
        line.Copy(Me)
        Return line
    End Function

    ''' <summary>Compares every field but the description, as AccessListLineEqualityComparer does.</summary>
    Public Function ValueEquals(ByVal obj As AccessListLine) As Boolean
        Return New EqualityComparers.AccessListLineEqualityComparer().Equals(Me, obj)
    End Function

    ''' <summary>
    ''' The entry as IOS writes it after "access-list N" or inside a named list, e.g.
    ''' "permit tcp 10.0.0.0 0.0.0.255 any eq www log". A line without protocol is a standard
    ''' entry ("deny host 10.0.0.1"). A remark without text gives "".
    ''' </summary>
    Public Function getFullCommand() As String
        If HandlePacket = "remark" Then
            If Description = "" Then Return ""
            Return "remark " & Description
        End If
        If HandlePacket = "" Then Return ""
        Dim cmd As String = HandlePacket
        If Protocol = "" Then
            cmd &= " " & AddressText(SourceIP, SourceWildcard)
        Else
            Dim proto As String = Protocol, icmpType As String = ""
            Dim srcPort As String = "", dstPort As String = ""
            If Protocol.Contains("/") Then
                ' "[op ]port/tcp, dest: [op ]port/tcp"
                Dim halves() As String = Protocol.Split(New String() {", dest: "}, StringSplitOptions.None)
                proto = Protocol.Substring(Protocol.LastIndexOf("/"c) + 1)
                srcPort = PortText(halves(0).Substring(0, halves(0).LastIndexOf("/"c)))
                If halves.Length > 1 Then dstPort = PortText(halves(1).Substring(0, halves(1).LastIndexOf("/"c)))
            ElseIf Array.IndexOf(IcmpTypes, Protocol) >= 0 Then
                proto = "icmp"
                icmpType = " " & Protocol
            End If
            cmd &= " " & proto & " " & AddressText(SourceIP, SourceWildcard) & srcPort & _
                " " & AddressText(DestinationIP, DestinationWildcard) & dstPort & icmpType
        End If
        If IsLogged Then cmd &= " log"
        Return cmd
    End Function

    Private Shared Function AddressText(ByVal ip As String, ByVal wildcard As String) As String
        If ip = "" OrElse ip = "any" Then Return "any"
        If wildcard = "" OrElse wildcard = "0.0.0.0" Then Return "host " & ip
        Return ip & " " & wildcard
    End Function

    ''' <summary>"www" gives " eq www", "gt 1024" stays, "1000-2000" gives " range 1000 2000".</summary>
    Private Shared Function PortText(ByVal port As String) As String
        port = port.Trim
        If port = "" OrElse port = "any" Then Return ""
        If port.StartsWith("neq ") OrElse port.StartsWith("lt ") OrElse port.StartsWith("gt ") Then Return " " & port
        Dim bounds() As String = port.Split("-"c)
        If bounds.Length = 2 AndAlso IsNumeric(bounds(0)) AndAlso IsNumeric(bounds(1)) Then
            Return " range " & bounds(0) & " " & bounds(1)
        End If
        Return " eq " & port
    End Function

End Class

''' <summary>
''' An IPv4 address with its subnet mask, kept as dotted strings, and the address math that the
''' forms call. Not System.Net.IPAddress. Invalid text gives "" (or -1 for numbers).
''' </summary>
<ComClass(), System.Serializable()> _
Public Class IPAddress

    Public Property IP() As String = "0.0.0.0"
    Public Property SubnetMask() As String = "0.0.0.0"

    ''' <summary>The inverted subnet mask, as ACLs and routing networks write it.</summary>
    Public ReadOnly Property WildCard() As String
        Get
            Return InvertMask(SubnetMask)
        End Get
    End Property

    ''' <summary>The network address of IP under SubnetMask.</summary>
    Public ReadOnly Property Network() As String
        Get
            Return GetNetwork(SubnetMask, IP)
        End Get
    End Property

    ''' <summary>Stores the address only when it is valid.</summary>
    Public Function SetIP(ByVal ipText As String) As Boolean
        If Not IsIPValid(ipText) Then Return False
        IP = ipText.Trim
        Return True
    End Function

    Public Function ValueEquals(ByVal obj As IPAddress) As Boolean
        If obj Is Nothing Then Return False
        Return IP = obj.IP AndAlso SubnetMask = obj.SubnetMask
    End Function

    ''' <summary>The four octets, or Nothing when the text is not a dotted IPv4 address.</summary>
    Private Shared Function ToOctets(ByVal ipText As String) As Integer()
        If ipText Is Nothing Then Return Nothing
        Dim parts() As String = ipText.Trim.Split("."c)
        If parts.Length <> 4 Then Return Nothing
        Dim octets(3) As Integer
        For i As Integer = 0 To 3
            If parts(i).Length = 0 OrElse parts(i).Length > 3 Then Return Nothing
            For Each c As Char In parts(i)
                If Not Char.IsDigit(c) Then Return Nothing
            Next
            octets(i) = CInt(parts(i))
            If octets(i) > 255 Then Return Nothing
        Next
        Return octets
    End Function

    ''' <summary>The dotted form of an address number.</summary>
    Friend Shared Function ToText(ByVal value As Long) As String
        Return ((value >> 24) And 255).ToString & "." & ((value >> 16) And 255).ToString & "." & _
            ((value >> 8) And 255).ToString & "." & (value And 255).ToString
    End Function

    Public Shared Function IsIPValid(ByVal ipText As String) As Boolean
        Return ToOctets(ipText) IsNot Nothing
    End Function

    ''' <summary>Same test as IsIPValid, for a host address typed by the user.</summary>
    Public Shared Function TryParse(ByVal ipText As String) As Boolean
        Return IsIPValid(ipText)
    End Function

    ''' <summary>
    ''' True for a mask of contiguous leading ones with at least minimumBits of them, so
    ''' 255.255.255.0 passes and 0.0.0.255 fails. 0.0.0.0 passes only with minimumBits 0.
    ''' </summary>
    Public Shared Function IsSubnetValid(ByVal mask As String, Optional ByVal minimumBits As Integer = 1) As Boolean
        Dim cidr As Integer = GetCIDR(mask)
        Return cidr >= 0 AndAlso cidr >= minimumBits
    End Function

    ''' <summary>255.255.255.0 gives 0.0.0.255 and back.</summary>
    Public Shared Function InvertMask(ByVal mask As String) As String
        If Not IsIPValid(mask) Then Return ""
        Return ToText(4294967295L - CLng(IPToDecimal(mask)))
    End Function

    ''' <summary>The address as one number, 10.0.0.1 gives 167772161; -1 when invalid.</summary>
    Public Shared Function IPToDecimal(ByVal ipText As String) As Double
        Dim octets() As Integer = ToOctets(ipText)
        If octets Is Nothing Then Return -1
        Return ((CDbl(octets(0)) * 256 + octets(1)) * 256 + octets(2)) * 256 + octets(3)
    End Function

    Public Shared Function GetNetwork(ByVal mask As String, ByVal ipText As String) As String
        If Not IsIPValid(mask) OrElse Not IsIPValid(ipText) Then Return ""
        Return ToText(CLng(IPToDecimal(ipText)) And CLng(IPToDecimal(mask)))
    End Function

    Public Shared Function GetBroadcast(ByVal mask As String, ByVal ipText As String) As String
        If Not IsIPValid(mask) OrElse Not IsIPValid(ipText) Then Return ""
        Return ToText(CLng(IPToDecimal(ipText)) Or (4294967295L - CLng(IPToDecimal(mask))))
    End Function

    ''' <summary>The prefix length of a mask, 255.255.255.0 gives 24; -1 when not a mask.</summary>
    Public Shared Function GetCIDR(ByVal mask As String) As Integer
        If Not IsIPValid(mask) Then Return -1
        Dim value As Long = CLng(IPToDecimal(mask))
        For cidr As Integer = 0 To 32
            If value = ((4294967295L << (32 - cidr)) And 4294967295L) Then Return cidr
        Next
        Return -1
    End Function

    ''' <summary>The mask of a prefix length, 24 gives 255.255.255.0.</summary>
    Public Shared Function GetLongMask(ByVal cidr As Integer) As String
        If cidr < 0 OrElse cidr > 32 Then Return ""
        Return ToText((4294967295L << (32 - cidr)) And 4294967295L)
    End Function

End Class

''' <summary>
''' A network announced by a routing process: an address with its mask, and an OSPF-style area.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class Network
    Implements ICopy(Of Network)

    Public Property IPAddress() As IPAddress = New IPAddress
    Public Property Area() As Integer

    Public Sub Copy(ByVal sourceObject As Network) Implements ICopy(Of Network).Copy
        IPAddress = New IPAddress
        IPAddress.IP = sourceObject.IPAddress.IP
        IPAddress.SubnetMask = sourceObject.IPAddress.SubnetMask
        Area = sourceObject.Area
    End Sub

    Public Function Clone() As Network
        Dim nNW As New Network
        nNW.Copy(Me)
        Return nNW
    End Function

    Public Shared Sub CopyList(ByVal destination As List(Of Network), ByVal source As List(Of Network))
        ListUtil.CopyList(destination, source)
    End Sub

    ''' <summary>
    ''' The "network" line of a routing block, with the wildcard when a mask is set:
    ''' " network 10.0.0.0 0.0.0.255".
    ''' </summary>
    Public Function GetCommands(ByVal thisItem As Network) As ArrayList
        Dim ar As New ArrayList
        If thisItem.IPAddress.SubnetMask = "0.0.0.0" Then
            ar.Add(" network " & thisItem.IPAddress.IP)
        Else
            ar.Add(" network " & thisItem.IPAddress.IP & " " & thisItem.IPAddress.WildCard)
        End If
        Return ar
    End Function

End Class

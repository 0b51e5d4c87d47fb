''' <summary>
''' An address pool for remote clients ("ip local pool NAME RANGE").
''' </summary>
<System.Serializable()> _
Public Class LocalPool

    Public Property Name() As String = ""
    Public Property IPRange() As String = ""

    ''' <summary>Compares the lists as multisets through LocalPoolEqualityComparer.</summary>
    Public Shared Function UnorderedEquals(ByVal listA As IList(Of LocalPool), ByVal listB As IList(Of LocalPool)) As Boolean
        ' The comparer decides which pools count as the same item, and a new one is made for each
        ' call; two Nothing lists compare equal, while one Nothing list against a filled one does
        ' not.
        Return ListUtil.UnorderedEquals(listA, listB, New EqualityComparers.LocalPoolEqualityComparer)
    End Function

End Class

''' <summary>
''' A DHCP server pool. Addresses not yet set read "0.0.0.0". The lease lasts one day unless set.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class DhcpPool

    Public Property Name() As String = ""
    ''' <summary>
    ''' PoolNetwork and PoolMask give the subnet that GetCommands writes on the network line and
    ''' uses to find the exclusion bounds.
    ''' </summary>
    Public Property PoolNetwork() As String = "0.0.0.0"
    Public Property PoolMask() As String = "0.0.0.0"
    Public Property StartingIP() As String = "0.0.0.0"
    Public Property EndingIP() As String = "0.0.0.0"
    Public Property DefaultRouter() As String = ""
    Public Property DnsServer1() As String = ""
    Public Property DnsServer2() As String = ""
    Public Property WinsServer1() As String = ""
    Public Property WinsServer2() As String = ""
    Public Property DomainName() As String = ""
    Public Property ImportEnabled() As Boolean
    ''' <summary>
    ''' When IsLeaseDefined is False, GetCommands writes "lease infinite" and LeaseExpiration is not
    ''' read.
    ''' </summary>
    Public Property IsLeaseDefined() As Boolean = True
    Public Property LeaseExpiration() As TimeSpan = New TimeSpan(1, 0, 0, 0)

    Public Function Clone() As DhcpPool
        ' Every field is a String, Boolean or TimeSpan, so the member-wise copy shares no object
        ' that a later change to one pool could alter in the other.
        Return CType(MemberwiseClone(), DhcpPool)
    End Function

    ''' <summary>
    ''' The pool's configuration. The addresses of the subnet outside StartingIP-EndingIP are
    ''' excluded first, so the pool hands out only that range.
    ''' </summary>
    Public Function GetCommands(ByVal thisItem As DhcpPool) As ArrayList
        ' Reads thisItem, not Me, so the instance it is called on only supplies the method.
        Dim ar As New ArrayList
        With thisItem
            Dim first As Double = IPAddress.IPToDecimal(IPAddress.GetNetwork(.PoolMask, .PoolNetwork)) + 1
            Dim last As Double = IPAddress.IPToDecimal(IPAddress.GetBroadcast(.PoolMask, .PoolNetwork)) - 1
            Dim start As Double = IPAddress.IPToDecimal(.StartingIP)
            Dim finish As Double = IPAddress.IPToDecimal(.EndingIP)
            If start > first Then ar.Add("ip dhcp excluded-address " & IPAddress.ToText(CLng(first)) & " " & IPAddress.ToText(CLng(start - 1)))
            If finish > 0 AndAlso finish < last Then ar.Add("ip dhcp excluded-address " & IPAddress.ToText(CLng(finish + 1)) & " " & IPAddress.ToText(CLng(last)))
            ' The exclusions are global commands, so they come before the pool block rather than
            ' inside its sub-mode.
            ar.Add("ip dhcp pool " & .Name)
            If .ImportEnabled Then ar.Add(" import all")
            ar.Add(" network " & .PoolNetwork & " " & .PoolMask)
            If .DefaultRouter <> "" Then ar.Add(" default-router " & .DefaultRouter)
            ' TrimEnd drops the trailing space left when only the first server is set.
            If .DnsServer1 <> "" OrElse .DnsServer2 <> "" Then ar.Add((" dns-server " & .DnsServer1 & " " & .DnsServer2).TrimEnd)
            If .WinsServer1 <> "" OrElse .WinsServer2 <> "" Then ar.Add((" netbios-name-server " & .WinsServer1 & " " & .WinsServer2).TrimEnd)
            If .DomainName <> "" Then ar.Add(" domain-name " & .DomainName)
            If .IsLeaseDefined Then
                ' Only days, hours and minutes are written, so seconds are dropped. The default
                ' one-day span gives " lease 1 0 0".
                ar.Add(" lease " & .LeaseExpiration.Days & " " & .LeaseExpiration.Hours & " " & .LeaseExpiration.Minutes)
            Else
                ar.Add(" lease infinite")
            End If
            ' "exit" leaves the pool sub-mode so that the commands after this block run at the
            ' global level.
            ar.Add("exit")
        End With
        Return ar
    End Function

End Class

''' <summary>
''' The router-wide inspection timeouts (in seconds) that the Global Settings dialog edits;
''' each starts at its IOS default.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class GlobalTimeouts

    Private _TcpSynwaitTime As Integer = 30
    Private _TcpFinwaitTime As Integer = 5
    Private _TcpIdleTime As Integer = 3600
    Private _UdpIdleTime As Integer = 30

    Public Property TcpSynwaitTime() As Integer
        Get
            Return _TcpSynwaitTime
        End Get
        Set(ByVal value As Integer)
            _TcpSynwaitTime = value
        End Set
    End Property

    Public Property TcpFinwaitTime() As Integer
        Get
            Return _TcpFinwaitTime
        End Get
        Set(ByVal value As Integer)
            _TcpFinwaitTime = value
        End Set
    End Property

    Public Property TcpIdleTime() As Integer
        Get
            Return _TcpIdleTime
        End Get
        Set(ByVal value As Integer)
            _TcpIdleTime = value
        End Set
    End Property

    Public Property UdpIdleTime() As Integer
        Get
            Return _UdpIdleTime
        End Get
        Set(ByVal value As Integer)
            _UdpIdleTime = value
        End Set
    End Property

    Public Function ValueEquals(ByVal obj As GlobalTimeouts) As Boolean
        ' Two timeout sets are equal exactly when getDifferences finds no command. The Nothing
        ' check must come first because getDifferences reads oldTimeouts without checking it.
        Return obj IsNot Nothing AndAlso getDifferences(obj).Count = 0
    End Function

    ''' <summary>The commands that take oldTimeouts to these.</summary>
    Public Function getDifferences(ByVal oldTimeouts As GlobalTimeouts) As List(Of String)
        Dim commands As New List(Of String)
        ' Each timeout is compared on its own and written only when it changed, always in the
        ' order synwait, finwait, TCP idle, UDP idle. For example, TcpIdleTime 1800 against an old
        ' 3600 gives only "ip inspect tcp idle-time 1800".
        If _TcpSynwaitTime <> oldTimeouts.TcpSynwaitTime Then commands.Add("ip inspect tcp synwait-time " & _TcpSynwaitTime)
        If _TcpFinwaitTime <> oldTimeouts.TcpFinwaitTime Then commands.Add("ip inspect tcp finwait-time " & _TcpFinwaitTime)
        If _TcpIdleTime <> oldTimeouts.TcpIdleTime Then commands.Add("ip inspect tcp idle-time " & _TcpIdleTime)
        If _UdpIdleTime <> oldTimeouts.UdpIdleTime Then commands.Add("ip inspect udp idle-time " & _UdpIdleTime)
        Return commands
    End Function

End Class

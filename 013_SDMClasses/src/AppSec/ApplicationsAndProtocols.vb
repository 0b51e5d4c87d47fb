Namespace AppSec

    ''' <summary>
    ''' The inspected protocols of a policy, by category. Initialize fills the lists in a fixed
    ''' order that callers index: General starts with https, ssh; NamingServices(1) is dns;
    ''' NetworkManagement(0) is icmp. UserDefined starts empty.
    ''' </summary>
    <ComClass(), Serializable()> _
    Public Class ApplicationsAndProtocols

        ''' <summary>
        ''' A new object holds empty lists. Initialize appends to them rather than replacing them,
        ''' so a second call on the same object gives each protocol twice.
        ''' </summary>
        Public Property Authentication() As New List(Of Application)
        Public Property Cisco() As New List(Of Application)
        Public Property Citrix() As New List(Of Application)
        Public Property Database() As New List(Of Application)
        Public Property FileTransfer() As New List(Of Application)
        Public Property General() As New List(Of Application)
        Public Property IPSec() As New List(Of Application)
        Public Property Microsoft() As New List(Of Application)
        Public Property Misc() As New List(Of Application)
        Public Property Multimedia() As New List(Of Application)
        Public Property NamingServices() As New List(Of Application)
        Public Property NetworkManagement() As New List(Of Application)
        Public Property Oracle() As New List(Of Application)
        Public Property Others() As New List(Of Application)
        Public Property RemoteAccess() As New List(Of Application)
        Public Property Routing() As New List(Of Application)
        Public Property SecurityServer() As New List(Of Application)
        Public Property TimeProtocols() As New List(Of Application)
        Public Property Tunneling() As New List(Of Application)
        ''' <summary>
        ''' Initialize leaves UserDefined alone, so it holds only entries added elsewhere. AllLists
        ''' still includes it, so its ticked entries reach the inspect rule like any other
        ''' category's.
        ''' </summary>
        Public Property UserDefined() As New List(Of Application)
        Public Property Voice() As New List(Of Application)
        Public Property Wireless() As New List(Of Application)

        ''' <summary>Every category list, in a fixed order.</summary>
        Friend Function AllLists() As List(Of Application)()
            ' The array is built on each call from the current property values, so it holds the
            ' live lists and sees any list that was assigned since. Policy.getCheckedApplications
            ' walks the lists in this order, so the order of the "ip inspect name" lines follows
            ' it.
            Return New List(Of Application)() {Authentication, Cisco, Citrix, Database, FileTransfer, _
                General, IPSec, Microsoft, Misc, Multimedia, NamingServices, NetworkManagement, Oracle, _
                Others, RemoteAccess, Routing, SecurityServer, TimeProtocols, Tunneling, UserDefined, _
                Voice, Wireless}
        End Function

        ''' <summary>Appends the protocols of each category, all unticked.</summary>
        Public Sub Initialize()
            ' Action stays "" for protocols. AddAll sets Alert and Audit to "default" and leaves
            ' Timeout at 0, and Policy skips all three when it builds a command. A ticked
            ' "kerberos" with nothing else changed gives only "ip inspect name NAME kerberos".
            Application.AddAll(Authentication, "", "kerberos", "radius", "tacacs")
            Application.AddAll(Cisco, "", "cisco-sccp", "cisco-svcs", "cisco-sys")
            Application.AddAll(Citrix, "", "citrix", "citriximaclient")
            Application.AddAll(Database, "", "sqlnet", "ms-sql", "mysql")
            Application.AddAll(FileTransfer, "", "ftp", "ftps", "tftp")
            ' Callers reach https and ssh by index, so add new protocols after them rather than in
            ' front.
            Application.AddAll(General, "", "https", "ssh", "http", "telnet")
            Application.AddAll(IPSec, "", "isakmp", "ipsec-msft")
            Application.AddAll(Microsoft, "", "msrpc", "netbios-dgm", "netbios-ssn", "cifs")
            Application.AddAll(Misc, "", "finger", "gopher", "nntp")
            Application.AddAll(Multimedia, "", "realmedia", "rtsp", "streamworks", "vdolive")
            ' dns must stay second, since callers read it as NamingServices(1).
            Application.AddAll(NamingServices, "", "ldap", "dns", "netbios-ns", "ldaps")
            ' icmp must stay first, since callers read it as NetworkManagement(0).
            Application.AddAll(NetworkManagement, "", "icmp", "snmp", "syslog")
            Application.AddAll(Oracle, "", "oracle")
            Application.AddAll(Others, "", "rcmd", "exec", "login", "shell")
            Application.AddAll(RemoteAccess, "", "telnets", "pcanywheredata")
            Application.AddAll(Routing, "", "bgp")
            Application.AddAll(SecurityServer, "", "tacacs-ds")
            Application.AddAll(TimeProtocols, "", "ntp", "daytime", "time")
            Application.AddAll(Tunneling, "", "l2tp", "pptp")
            Application.AddAll(Voice, "", "h323", "sip", "skinny", "mgcp")
            Application.AddAll(Wireless, "", "wap-wsp", "wap-vcal", "wap-vcard")
        End Sub

    End Class

    ''' <summary>Instant messaging services of a policy.</summary>
    <ComClass(), Serializable()> _
    Public Class IM
        Public Property Protocols() As New List(Of Application)

        Public Sub Initialize()
            ' Policy.getCheckedApplications adds the ticked IM entries after the Email ones and
            ' before the P2P ones.
            Application.AddAll(Protocols, "", "aol", "msn", "yahoo")
        End Sub
    End Class

    ''' <summary>Peer-to-peer services of a policy.</summary>
    <ComClass(), Serializable()> _
    Public Class P2P
        Public Property Protocols() As New List(Of Application)

        Public Sub Initialize()
            ' These entries also use AddAll's defaults. Ticked ones become inspect lines in this
            ' order, after the IM entries.
            Application.AddAll(Protocols, "", "edonkey", "fasttrack", "gnutella", "kazaa2")
        End Sub
    End Class

    ''' <summary>The HTTP request methods of a policy, standard (RFC) and extension ones.</summary>
    <ComClass(), Serializable()> _
    Public Class HeaderOptions
        Public Property HttpHeaderOptionRFC() As New List(Of Application)
        Public Property HttpHeaderOptionEXT() As New List(Of Application)
        ''' <summary>
        ''' Initialize sets only its Action here and leaves its other values as they were.
        ''' </summary>
        Public Property SetMaxHeaderLength() As New clsSetMaxHeaderLength

        ''' <summary>Appends the methods, all "permit" and unticked.</summary>
        Public Sub Initialize()
            SetMaxHeaderLength.Action = "permit"
            ' Unlike the protocols, every request method gets the action "permit" from AddAll.
            ' Alert and Audit are still "default".
            Application.AddAll(HttpHeaderOptionRFC, "permit", "connect", "delete", "get", "head", _
                "options", "post", "put", "trace")
            Application.AddAll(HttpHeaderOptionEXT, "permit", "copy", "edit", "getattribute", _
                "getproperties", "index", "lock", "mkdir", "move", "revadd", "revlabel", "revlog", _
                "revnum", "save", "setattribute", "setproperties", "unedit", "unlock")
        End Sub
    End Class

    ''' <summary>The URL filter servers of a policy.</summary>
    <Serializable()> _
    Public Class UrlFilterServers
        ''' <summary>
        ''' No code in this file fills the list, so a new policy has no servers.
        ''' </summary>
        Public Property Servers() As New List(Of FilterServer)
    End Class

    ''' <summary>The local URL list of a policy: each entry's Name is a domain, Action permit or deny.</summary>
    <Serializable()> _
    Public Class UrlFiltering
        ''' <summary>
        ''' When this is False, the entries below are kept, but Policy writes no urlfilter lines for
        ''' them.
        ''' </summary>
        Public Property FilteringEnabled() As Boolean
        ''' <summary>
        ''' For each entry in list order, Policy writes "ip urlfilter exclusive-domain ACTION NAME".
        ''' An entry with Action "deny" and Name "example.com" gives "ip urlfilter exclusive-domain
        ''' deny example.com". The property has the same name as its class.
        ''' </summary>
        Public Property UrlFiltering() As New List(Of Application)
    End Class

    ''' <summary>The HTTP inspection settings of a policy. Actions are "Permit" or "Block".</summary>
    <Serializable()> _
    Public Class Http
        ''' <summary>
        ''' Each check below has three properties: whether it is ticked, its action ("Permit" by
        ''' default) and whether it raises an alarm.
        ''' </summary>
        Public Property DetectNoncompliantTraffic_IsChecked() As Boolean
        Public Property DetectNoncompliantTraffic_Action() As String = "Permit"
        Public Property DetectNoncompliantTraffic_IsAlarmed() As Boolean
        Public Property DetectTunnelingApps_IsChecked() As Boolean
        Public Property DetectTunnelingApps_Action() As String = "Permit"
        Public Property DetectTunnelingApps_IsAlarmed() As Boolean
        Public Property MaxUriLengthInspection_IsChecked() As Boolean
        Public Property MaxUriLengthInspection_Action() As String = "Permit"
        Public Property MaxUriLengthInspection_IsAlarmed() As Boolean
        ''' <summary>
        ''' The value is 0 until it is set.
        ''' </summary>
        Public Property MaxUriLengthInspection_MaxLength() As Integer
        ''' <summary>
        ''' When this is True, Policy adds "ip inspect name NAME http" to the inspect rule. This
        ''' happens whether or not http is ticked in General.
        ''' </summary>
        Public Property EnableHttpInspection_IsChecked() As Boolean
        ''' <summary>
        ''' When it is Nothing, the http line has no java-list. Otherwise, the ACL's Name follows "
        ''' java-list ".
        ''' </summary>
        Public Property EnableHttpInspection_ACL() As AccessList
        Public Property HTTPSInspectionIsChecked() As Boolean
        Public Property SetTimeoutValue_IsChecked() As Boolean
        Public Property SetTimeoutValue_TimeoutValue() As Integer
        ''' <summary>"On", "Off" or "Default".</summary>
        Public Property EnableAuditTrail() As String = "Default"
    End Class

End Namespace

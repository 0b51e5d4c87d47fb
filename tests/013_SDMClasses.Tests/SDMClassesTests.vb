Imports System.Collections.Generic
Imports NUnit.Framework
Imports SDMClasses
Imports SelneroSerialization

<TestFixture()> _
Public Class SDMClassesTests

    Private Shared Function Line(ByVal action As String, ByVal src As String, ByVal srcWild As String) As AccessListLine
        Dim l As New AccessListLine
        l.HandlePacket = action
        l.Protocol = "ip"
        l.SourceIP = src
        l.SourceWildcard = srcWild
        l.DestinationIP = "any"
        Return l
    End Function

    ''' <summary>
    ''' The ParamArray may be empty, so Acl(100) gives a numbered list with no lines. The
    ''' match-address and serialization tests use such lists.
    ''' </summary>
    Private Shared Function Acl(ByVal number As Integer, ByVal ParamArray lines() As AccessListLine) As AccessList
        Dim a As New AccessList
        a.Number = number
        a.ACLLines.AddRange(lines)
        Return a
    End Function

    ' ACL changes - a new list, a changed line, a deleted list.
    <Test()> _
    Public Sub AclCommandsAddChangeDelete()
        Dim oldLists As New List(Of AccessList)
        oldLists.Add(Acl(100, Line("permit", "10.0.0.0", "0.0.0.255")))
        oldLists.Add(Acl(101, Line("deny", "any", "")))
        Dim newLists As New List(Of AccessList)
        ' CopyList fills newLists with copies, so the edits below change only the new side. The
        ' assertion after the command check relies on this.
        AccessList.CopyList(newLists, oldLists)
        newLists(0).ACLLines(0).HandlePacket = "deny"
        ' Removing list 101 and adding 102 leaves 102 at index 1, so the next line marks the new
        ' list's only line as logged.
        newLists.RemoveAt(1)
        newLists.Add(Acl(102, Line("permit", "10.1.1.1", "")))
        newLists(1).ACLLines(0).IsLogged = True

        ' GetCommands is called on one list but is given both whole collections. Its output covers
        ' every list. The changed list 100 is removed and then rewritten, the new list 102
        ' follows, and the "no" lines for deleted lists come last.
        Dim cmds As ArrayList = newLists(0).GetCommands(newLists, oldLists)
        Assert.AreEqual(New String() {"no access-list 100", "access-list 100 deny ip 10.0.0.0 0.0.0.255 any", _
            "access-list 102 permit ip host 10.1.1.1 any log", "no access-list 101"}, cmds.ToArray)
        ' CopyList copied by value: the old list kept its permit.
        Assert.AreEqual("permit", oldLists(0).ACLLines(0).HandlePacket)
        ' Unchanged lists give no commands.
        Assert.AreEqual(0, oldLists(0).GetCommands(oldLists, oldLists).Count)
    End Sub

    <Test()> _
    Public Sub NamedAclPortsAndRemarks()
        Dim l As New AccessListLine
        l.HandlePacket = "permit"
        l.SourceIP = "any"
        l.DestinationIP = "10.0.0.5"
        l.SourcePort = "any"
        l.DestinationPort = "1000-2000"
        ' The Protocol text carries the source and destination ports, each with a protocol suffix.
        ' In the expected output "1000-2000/tcp" becomes "range 1000 2000", and the "any" source
        ' port adds nothing.
        l.Protocol = "any/tcp, dest: 1000-2000/tcp"
        Dim remark As New AccessListLine
        remark.HandlePacket = "remark"
        Dim a As New AccessList
        a.ExtendedName = "sdm_default"
        a.ACLLines.Add(remark)
        a.ACLLines.Add(l)
        ' The remark line has no text and gives no command. The named list opens with "ip
        ' access-list extended", indents its lines, and closes with "exit".
        Assert.AreEqual(New String() {"ip access-list extended sdm_default", _
            " permit tcp any host 10.0.0.5 range 1000 2000", "exit"}, a.GetCommands(a).ToArray)
        ' "gt 1023" is kept as an operator. The single destination port "www" is written with
        ' "eq".
        l.Protocol = "gt 1023/udp, dest: www/udp"
        Assert.AreEqual("permit udp any gt 1023 host 10.0.0.5 eq www", l.getFullCommand)
        ' An ICMP message name with no port part makes the line an icmp line, with the message
        ' after the destination.
        l.Protocol = "echo-reply"
        Assert.AreEqual("permit icmp any host 10.0.0.5 echo-reply", l.getFullCommand)
    End Sub

    ' A crypto map with its IKE policy and transform set, as the VPN wizard builds them.
    <Test()> _
    Public Sub CryptoMapIkePolicyAndTransformSetCommands()
        Dim ike As New IKEPolicy
        ike.Priority = 1
        ike.Encryption = "3DES"
        ike.Hash = "SHA_1"
        ike.Authentication = "PRE_SHARE"
        ike.DHGroup = "group2"
        Dim ts As New TransformSet
        ts.Name = "ESP-3DES-SHA"
        Dim map As New CryptoStaticMap
        map.Name = "SDM_CMAP_1"
        ' With no existing maps, the next sequence number is 1, which appears as "crypto map
        ' SDM_CMAP_1 1".
        map.Sequence = CryptoStaticMap.GetNextSequenceNumber(New List(Of CryptoStaticMap))
        map.Peer = "10.3.3.100"
        map.TransformSet = ts
        map.IKEPolicy = ike
        map.MatchAddress = Acl(100)

        Dim ikes As New List(Of IKEPolicy)
        ikes.Add(ike)
        ' The expected output shows the enum-like values mapped to command words: "3DES" becomes
        ' "encr 3des", "SHA_1" becomes "hash sha", and "group2" becomes "group 2". No lifetime was
        ' set, yet " lifetime 86400" is still written.
        Assert.AreEqual(New String() {"crypto isakmp policy 1", " encr 3des", " hash sha", _
            " authentication pre-share", " group 2", " lifetime 86400", "exit"}, _
            ike.GetCommands(ikes, New List(Of IKEPolicy)).ToArray)
        Assert.AreEqual(New String() {"crypto ipsec transform-set ESP-3DES-SHA esp-3des esp-sha-hmac", "exit"}, _
            ts.GetCommands(New List(Of TransformSet)).ToArray)
        ' An empty old list means the whole map is new, so every set line is written. "match
        ' address 100" comes from the line-less Acl(100).
        Assert.AreEqual(New String() {"crypto map SDM_CMAP_1 1 ipsec-isakmp", " set peer 10.3.3.100", _
            " set transform-set ESP-3DES-SHA", " match address 100", "exit"}, _
            map.GetCommands(map, New List(Of CryptoStaticMap)).ToArray)

        ' Removing the map from the working list gives only its "no" line.
        Dim live As New List(Of CryptoStaticMap)
        live.Add(map)
        ' One map already holds sequence 1, so the next free number is 2.
        Assert.AreEqual(2, CryptoStaticMap.GetNextSequenceNumber(live))
        Assert.AreEqual(New String() {"no crypto map SDM_CMAP_1 1"}, _
            map.GetCommands(New List(Of CryptoStaticMap), live).ToArray)
    End Sub

    <Test()> _
    Public Sub RsaSignaturePriority()
        Dim ikes As New List(Of IKEPolicy)
        Dim pre As New IKEPolicy
        pre.Priority = 1
        pre.Authentication = "PRE_SHARE"
        ikes.Add(pre)
        Assert.IsFalse(IKEPolicy.DoesRsaSigExist(ikes))
        Dim rsa As New IKEPolicy
        rsa.Priority = 2
        rsa.Authentication = "RSA_SIG"
        ikes.Add(rsa)
        Assert.IsTrue(IKEPolicy.DoesRsaSigExist(ikes))
        ' The RSA_SIG policy has priority 2, behind the pre-share policy at 1, so the check fails.
        ' It passes once pre moves to 3, below RSA in order.
        Assert.IsFalse(IKEPolicy.CheckRsaSigPriority(ikes))
        pre.Priority = 3
        Assert.IsTrue(IKEPolicy.CheckRsaSigPriority(ikes))
    End Sub

    ' A DHCP pool that hands out only part of its subnet.
    <Test()> _
    Public Sub DhcpPoolCommands()
        Dim pool As New DhcpPool
        pool.Name = "LAN"
        pool.PoolNetwork = "192.168.1.0"
        pool.PoolMask = "255.255.255.0"
        pool.StartingIP = "192.168.1.10"
        pool.EndingIP = "192.168.1.100"
        pool.DefaultRouter = "192.168.1.1"
        pool.DnsServer1 = "8.8.8.8"
        ' The pool hands out .10 to .100 of a /24. The expected output excludes the rest in two
        ' ranges: .1 to .9 below the start, and .101 to .254 above the end, stopping short of the
        ' broadcast .255. The lease was never set, yet " lease 1 0 0" is still expected.
        Assert.AreEqual(New String() {"ip dhcp excluded-address 192.168.1.1 192.168.1.9", _
            "ip dhcp excluded-address 192.168.1.101 192.168.1.254", "ip dhcp pool LAN", _
            " network 192.168.1.0 255.255.255.0", " default-router 192.168.1.1", " dns-server 8.8.8.8", _
            " lease 1 0 0", "exit"}, pool.GetCommands(pool).ToArray)

        Dim r As New Router
        r.DhcpPools.Add(pool)
        ' The lookup returns the list index, or -1 when no pool has that name.
        Assert.AreEqual(0, r.GetIndexOfDhcpPoolByName("LAN"))
        Assert.AreEqual(-1, r.GetIndexOfDhcpPoolByName("WAN"))
    End Sub

    ' EIGRP networks; the old process is removed.
    <Test()> _
    Public Sub EigrpNetworkCommands()
        Dim oldE As New EIGRP
        oldE.ProcessID = 10
        Dim newE As New EIGRP
        newE.ProcessID = 20
        Dim n As New Network
        n.IPAddress.SetIP("10.1.0.0")
        n.IPAddress.SubnetMask = "255.255.0.0"
        newE.Networks.Add(n)
        Dim classful As New Network
        classful.IPAddress.SetIP("172.16.0.0")
        newE.Networks.Add(classful)
        Dim cmds As ArrayList = newE.GetCommands(New List(Of EIGRP)(New EIGRP() {newE}), New List(Of EIGRP)(New EIGRP() {oldE}))
        Assert.AreEqual(New String() {"router eigrp 20", " no auto-summary", " network 10.1.0.0 0.0.255.255", _
            " network 172.16.0.0", "exit", "no router eigrp 10"}, cmds.ToArray)
        newE.AutoSummary = True
        ' Index 1 is the auto-summary line, which reads " no auto-summary" while the flag is
        ' False.
        Assert.AreEqual(" auto-summary", newE.GetCommands(newE)(1))
        Dim copied As New EIGRP
        copied.Copy(newE)
        Dim cloned As EIGRP = CType(newE.Clone, EIGRP)
        ' Copy and Clone must both carry AutoSummary.
        Assert.AreEqual(" auto-summary", copied.GetCommands(copied)(1))
        Assert.AreEqual(" auto-summary", cloned.GetCommands(cloned)(1))
    End Sub

    ' Address math, and an invalid address.
    <Test()> _
    Public Sub AddressMath()
        Assert.AreEqual("192.168.10.64", IPAddress.GetNetwork("255.255.255.192", "192.168.10.77"))
        Assert.AreEqual("192.168.10.127", IPAddress.GetBroadcast("255.255.255.192", "192.168.10.77"))
        Assert.AreEqual("0.0.0.63", IPAddress.InvertMask("255.255.255.192"))
        Assert.AreEqual(26, IPAddress.GetCIDR("255.255.255.192"))
        Assert.AreEqual("255.255.240.0", IPAddress.GetLongMask(20))
        ' 192·2^24 + 168·2^16 + 10·256 + 77 = 3232238157.
        Assert.AreEqual(3232238157.0, IPAddress.IPToDecimal("192.168.10.77"))
        Dim ip As New IPAddress
        Assert.IsTrue(ip.SetIP("10.1.2.3"))
        ip.SubnetMask = "255.0.0.0"
        Assert.AreEqual("10.0.0.0", ip.Network)
        Assert.AreEqual("0.255.255.255", ip.WildCard)

        ' An octet of 300 is rejected, and the earlier address stays in place.
        Assert.IsFalse(ip.SetIP("10.1.2.300"))
        Assert.AreEqual("10.1.2.3", ip.IP)
        Assert.IsFalse(IPAddress.IsIPValid("10.1.2"))
        Assert.IsFalse(IPAddress.TryParse("a.b.c.d"))
        ' Invalid input gives an empty string from GetNetwork and -1 from IPToDecimal, not an
        ' exception.
        Assert.AreEqual("", IPAddress.GetNetwork("255.255.255.0", "10.1.2.x"))
        Assert.AreEqual(-1, IPAddress.IPToDecimal("bad"))
    End Sub

    <Test()> _
    Public Sub SubnetMaskValidity()
        Assert.IsTrue(IPAddress.IsSubnetValid("255.255.255.0"))
        Assert.IsFalse(IPAddress.IsSubnetValid("255.0.255.0"))
        Assert.IsFalse(IPAddress.IsSubnetValid("0.0.0.255", 0))
        Assert.IsFalse(IPAddress.IsSubnetValid("0.0.0.0"))
        Assert.IsTrue(IPAddress.IsSubnetValid("0.0.0.0", 0))
        Assert.AreEqual(-1, IPAddress.GetCIDR("255.255.0.255"))
    End Sub

    ' Clone a router, compare by value, change the clone.
    <Test()> _
    Public Sub CloneAndCompareRouter()
        Dim r As New Router
        r.SetHostname("R1")
        Dim fa As New InterfaceZ
        fa.Name = "FastEthernet0/0"
        fa.Type = New FastEthernet
        fa.IPAddress.SetIP("10.0.0.1")
        ' The same AccessList object is both the interface's inbound rule and the router's first
        ' list.
        fa.AccessRuleIn = Acl(100, Line("permit", "10.0.0.0", "0.0.0.255"))
        r.Interfaces.Add(fa)
        r.AccessLists.Add(fa.AccessRuleIn)
        r.RoutingProtocols.Add(New EIGRP)
        Dim p As New AppSec.Policy
        p.Initialize()
        p.Name = "sdm_in_1"
        r.AppSecPolicies.Add(p.Name, p)
        ' The first argument is the delimiter. The trailing "~" is not part of the stored MOTD, as
        ' the assertion on the clone shows.
        r.SetMOTD("~", "Authorised use only~")

        Dim c As Router = r.Clone()
        Assert.AreNotSame(r, c)
        Assert.IsTrue(r.ValueEquals(c))
        Assert.IsTrue(r.ValueEquals2(c))
        Assert.AreEqual("Authorised use only", c.MOTD)
        Assert.IsTrue(c.AppSecPolicies("sdm_in_1").ValueEquals(p))

        ' Editing the clone's interface ACL must leave the original's list untouched. That shows
        ' Clone copied the ACL objects, not just the references.
        c.GetInterface("FastEthernet0/0").AccessRuleIn.ACLLines(0).HandlePacket = "deny"
        Assert.IsFalse(r.ValueEquals(c))
        Assert.AreEqual("permit", r.AccessLists(0).ACLLines(0).HandlePacket)
        c.AccessLists.Clear()
        ' ValueEquals2 must also notice the clone's access-list collection going empty.
        Assert.IsFalse(r.ValueEquals2(c))
    End Sub

    <Test()> _
    Public Sub PolicyInitializeOrderAndDifferences()
        Dim p As New AppSec.Policy
        ' Two uninitialized policies compare equal.
        Assert.IsTrue(p.ValueEquals(New AppSec.Policy))
        p.Initialize()
        p.Name = "sdm_in_1"
        ' Initialize fills the application lists in a fixed order, and these indexes depend on
        ' that order. Email.Protocols(8) is the entry that appears as pop3 in the expected
        ' differences.
        Assert.AreEqual("https", p.ApplicationsAndProtocols.General(0).Name)
        Assert.AreEqual("ssh", p.ApplicationsAndProtocols.General(1).Name)
        Assert.AreEqual("dns", p.ApplicationsAndProtocols.NamingServices(1).Name)
        Assert.AreEqual("icmp", p.ApplicationsAndProtocols.NetworkManagement(0).Name)
        p.ApplicationsAndProtocols.General(1).IsChecked = True
        p.Email.Protocols(8).IsChecked = True
        Assert.AreEqual(2, p.getCheckedApplications().Count)

        Dim copy As New AppSec.Policy
        ' CopyPolicy copies the entries by value. Unchecking the copy's entry below leaves p's
        ' entry checked. The Name is set separately before the ValueEquals check.
        copy.CopyPolicy(p)
        copy.Name = p.Name
        Assert.IsTrue(copy.ValueEquals(p))
        copy.Email.Protocols(8).IsChecked = False
        Assert.IsTrue(p.Email.Protocols(8).IsChecked)

        Dim oldPolicies As New Dictionary(Of String, AppSec.Policy)
        Dim newPolicies As New Dictionary(Of String, AppSec.Policy)
        newPolicies.Add(p.Name, p)
        ' A policy only in the new set gives one "ip inspect name" line per checked application,
        ' in list order. Swapping the arguments turns the same policy into a single "no" line.
        Assert.AreEqual(New String() {"ip inspect name sdm_in_1 ssh", "ip inspect name sdm_in_1 pop3"}, _
            AppSec.Policy.getDifferences(newPolicies, oldPolicies).ToArray)
        Assert.AreEqual(New String() {"no ip inspect name sdm_in_1"}, _
            AppSec.Policy.getDifferences(oldPolicies, newPolicies).ToArray)
    End Sub

    ' Fill a router from serialized pieces; a piece of the wrong type is dropped.
    <Test()> _
    Public Sub FillRouterFromSerializedPieces()
        Dim s As New Serializer
        Dim fa As New InterfaceZ
        fa.Name = "Serial0/0"
        fa.Type = New Serial
        Dim pool As New LocalPool
        pool.Name = "vpnpool"
        Dim qos As New PolicyMap
        qos.PolicyName = "voice"

        Dim r As New Router
        ' Each Add method takes a serialized string.
        r.AddInterface(s.SerializeObject(fa))
        r.AddAccessList(s.SerializeObject(Acl(10)))
        r.AddLocalPool(s.SerializeObject(pool))
        r.AddQoSPolicy(s.SerializeObject(qos))
        ' An AccessList passed to AddInterface is dropped. The interface count stays 1, and no
        ' access list is added either.
        r.AddInterface(s.SerializeObject(Acl(11)))

        Assert.AreEqual(1, r.NumberOfTotalInterfaces)
        Assert.AreEqual("Serial", r.GetInterface("Serial0/0").TypeName)
        ' A numbered list's Name is its number as text.
        Assert.AreEqual("10", r.AccessLists(0).Name)
        Assert.AreEqual(1, r.AccessLists.Count)
        Assert.AreEqual("vpnpool", r.LocalPools(0).Name)
        ' GetPolicyByName returns the policy's index in r.PolicyMap, here 0.
        Assert.AreEqual(0, PolicyMap.GetPolicyByName("voice", r.PolicyMap))
        Assert.AreEqual(New String() {"Serial0/0"}, r.GetAllInterfacesNames.ToArray)
    End Sub

    <Test()> _
    Public Sub NextAclNumberSkipsUsedOnes()
        Dim lists As New List(Of AccessList)
        ' Numbering starts at 100. The first gap, 101, is used before going past 102.
        Assert.AreEqual(100, AccessList.GetNextACLNumber(lists))
        lists.Add(Acl(100))
        lists.Add(Acl(102))
        Assert.AreEqual(101, AccessList.GetNextACLNumber(lists))
    End Sub

    <Test()> _
    Public Sub UnorderedEqualsCountsDuplicates()
        ' Comparison ignores order but counts duplicates. Two 1s and one 2 match b, but not c,
        ' which has one 1 and two 2s.
        Dim a As New List(Of AccessList)(New AccessList() {Acl(1), Acl(1), Acl(2)})
        Dim b As New List(Of AccessList)(New AccessList() {Acl(2), Acl(1), Acl(1)})
        Dim c As New List(Of AccessList)(New AccessList() {Acl(1), Acl(2), Acl(2)})
        Assert.IsTrue(AccessList.UnorderedEquals(a, b))
        Assert.IsFalse(AccessList.UnorderedEquals(a, c))
        Assert.IsFalse(AccessList.UnorderedEquals(a, Nothing))
    End Sub

End Class

Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary

Namespace AppSec

    ''' <summary>
    ''' An application security (inspection) policy. A new policy holds empty lists; Initialize
    ''' fills them in the fixed order that callers index.
    ''' </summary>
    <ComClass(), Serializable()> _
    Public Class Policy

        Public Property Name() As String = ""
        Public Property ApplicationsAndProtocols() As New ApplicationsAndProtocols
        Public Property Email() As New Email
        Public Property IM() As New IM
        Public Property P2P() As New P2P
        Public Property ContentOptions() As New ContentOptions
        Public Property HeaderOptions() As New HeaderOptions
        Public Property Http() As New Http
        Public Property UrlFilterServers() As New UrlFilterServers
        Public Property UrlFiltering() As New UrlFiltering

        Public Sub Initialize()
            ApplicationsAndProtocols.Initialize()
            Email.Initialize()
            IM.Initialize()
            P2P.Initialize()
            ContentOptions.Initialize()
            HeaderOptions.Initialize()
        End Sub

        ''' <summary>Takes a deep copy of every setting of source. The name stays as it is.</summary>
        Public Sub CopyPolicy(ByVal source As Policy)
            Dim copy As Policy = DeepCopy(source)
            ApplicationsAndProtocols = copy.ApplicationsAndProtocols
            Email = copy.Email
            IM = copy.IM
            P2P = copy.P2P
            ContentOptions = copy.ContentOptions
            HeaderOptions = copy.HeaderOptions
            Http = copy.Http
            UrlFilterServers = copy.UrlFilterServers
            UrlFiltering = copy.UrlFiltering
        End Sub

        Private Shared Function ToBytes(ByVal obj As Policy) As Byte()
            Dim stream As New MemoryStream
            Dim bf As New BinaryFormatter
            bf.Serialize(stream, obj)
            Return stream.ToArray
        End Function

        Private Shared Function DeepCopy(ByVal obj As Policy) As Policy
            Dim bf As New BinaryFormatter
            Return CType(bf.Deserialize(New MemoryStream(ToBytes(obj))), Policy)
        End Function

        ''' <summary>True when every setting, the name included, has the same value.</summary>
        Public Function ValueEquals(ByVal obj As Policy) As Boolean
            If obj Is Nothing Then Return False
            Dim a() As Byte = ToBytes(Me), b() As Byte = ToBytes(obj)
            If a.Length <> b.Length Then Return False
            For i As Integer = 0 To a.Length - 1
                If a(i) <> b(i) Then Return False
            Next
            Return True
        End Function

        ''' <summary>The ticked protocols of every list, then one entry per ticked content setting.</summary>
        Public Function getCheckedApplications() As List(Of Application)
            Dim lst As New List(Of Application)
            For Each category As List(Of Application) In ApplicationsAndProtocols.AllLists
                lst.AddRange(Application.Checked(category))
            Next
            lst.AddRange(Email.getCheckedApplications)
            lst.AddRange(Application.Checked(IM.Protocols))
            lst.AddRange(Application.Checked(P2P.Protocols))
            lst.AddRange(ContentOptions.getCheckedSettings)
            Return lst
        End Function

        ''' <summary>True when an interface applies this policy inbound or outbound.</summary>
        Public Function isAssociated(ByVal interfaces As List(Of InterfaceZ)) As Boolean
            For Each iface As InterfaceZ In interfaces
                If ValueEquals(iface.AppSecPolicyIn) OrElse ValueEquals(iface.AppSecPolicyOut) Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' The inspect rule of this policy: "ip inspect name NAME proto [options] [alert on]
        ''' [audit-trail off] [timeout N]" for each ticked protocol, the options as the grids keep
        ''' them ("max-data(500) reset(true)" gives "max-data 500 reset"), http with its java-list
        ''' when HTTP inspection is on, and "ip urlfilter exclusive-domain permit|deny DOMAIN" for each
        ''' local URL when URL filtering is on.
        ''' </summary>
        Private Function GetCommands() As List(Of String)
            Dim cmds As New List(Of String)
            Dim prefix As String = "ip inspect name " & Name & " "
            For Each app As Application In getCheckedApplications()
                If app.Name = "Application Security" Then Continue For
                Dim line As String = prefix & app.Name
                For Each opt As String In app.Options.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Dim parts() As String = opt.Split(New Char() {"("c, ")"c})
                    line &= " " & parts(0)
                    If parts.Length > 1 AndAlso parts(1) <> "true" Then line &= " " & parts(1)
                Next
                If app.Alert <> "default" AndAlso app.Alert <> "" Then line &= " alert " & app.Alert
                If app.Audit <> "default" AndAlso app.Audit <> "" Then line &= " audit-trail " & app.Audit
                If app.Timeout > 0 Then line &= " timeout " & app.Timeout
                cmds.Add(line)
            Next
            If Http.EnableHttpInspection_IsChecked Then
                If Http.EnableHttpInspection_ACL Is Nothing Then
                    cmds.Add(prefix & "http")
                Else
                    cmds.Add(prefix & "http java-list " & Http.EnableHttpInspection_ACL.Name)
                End If
            End If
            If UrlFiltering.FilteringEnabled Then
                For Each url As Application In UrlFiltering.UrlFiltering
                    cmds.Add("ip urlfilter exclusive-domain " & url.Action & " " & url.Name)
                Next
            End If
            Return cmds
        End Function

        ''' <summary>
        ''' The commands that take oldPolicies to newPolicies: a changed policy is removed and
        ''' written again, a new one written, a missing one removed.
        ''' </summary>
        Public Shared Function getDifferences(ByVal newPolicies As Dictionary(Of String, Policy), ByVal oldPolicies As Dictionary(Of String, Policy)) As List(Of String)
            Dim cmds As New List(Of String)
            For Each key As String In newPolicies.Keys
                If oldPolicies.ContainsKey(key) Then
                    If oldPolicies(key).ValueEquals(newPolicies(key)) Then Continue For
                    cmds.Add("no ip inspect name " & oldPolicies(key).Name)
                End If
                cmds.AddRange(newPolicies(key).GetCommands)
            Next
            For Each key As String In oldPolicies.Keys
                If Not newPolicies.ContainsKey(key) Then cmds.Add("no ip inspect name " & oldPolicies(key).Name)
            Next
            Return cmds
        End Function

        ''' <summary>Compares the policies as multisets by name, through PolicyEqualityComparer.</summary>
        Public Shared Function UnorderedEquals(ByVal dictA As Dictionary(Of String, Policy), ByVal dictB As Dictionary(Of String, Policy)) As Boolean
            If Object.ReferenceEquals(dictA, dictB) Then Return True
            If dictA Is Nothing OrElse dictB Is Nothing Then Return False
            Return ListUtil.UnorderedEquals(New List(Of Policy)(dictA.Values), New List(Of Policy)(dictB.Values), _
                New EqualityComparers.PolicyEqualityComparer)
        End Function

    End Class

End Namespace

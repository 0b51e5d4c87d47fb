' Holds serializable, COM-visible settings objects: a list of mail protocol entries, HTTP content
' options with two sub-settings, header-length limits, and filter-server descriptions. Email and
' ContentOptions fill lists of Application entries in Initialize with fixed, unchecked defaults.
' Their getCheckedApplications and getCheckedSettings methods then report what a caller has since
' checked, so Initialize must run first for those methods to return anything. ContentOptions also
' owns one clsVerifyContentType and one clsSetContentLength, whose IsChecked flags feed
' getCheckedSettings. The other classes are property bags with a field-by-field ValueEquals, and
' FilterServer adds a shared UnorderedEquals that compares two lists as multisets.
Option Explicit On


Namespace AppSec

    ''' <summary>
    ''' ComClass exposes the class to COM under the three GUID constants below, and Serializable
    ''' lets its fields be serialized; changing a GUID changes the identity COM clients bind to.
    ''' </summary>
    <ComClass(Email.classId, Email.interfaceId, Email.eventId), Serializable()> _
    Public Class Email

        ''' <summary>
        ''' Class, interface and event GUIDs passed to ComClass above; each class in this namespace
        ''' has its own distinct set.
        ''' </summary>
        Public Const classId As String = "2975287B-31E6-4eb4-BD58-792E009CEE91"
        Public Const interfaceId As String = "336F4CF0-9A37-4a7f-88B4-35C5A4478DA5"
        Public Const eventId As String = "D58A1944-45B8-47a4-B200-D07FD5C7E5B2"

        ''' <summary>
        ''' Backing list for Protocols; the constructor creates it empty, and it stays empty until
        ''' Initialize runs or the setter replaces it.
        ''' </summary>
        Private lstEmail As List(Of Application)

        ''' <summary>
        ''' The setter stores the caller's list object itself, so a later Initialize appends to that
        ''' list; assigning Nothing makes both getCheckedApplications and Initialize throw when they
        ''' touch it.
        ''' </summary>
        Public Property Protocols() As List(Of Application)
            Get
                Return lstEmail
            End Get
            Set(ByVal value As List(Of Application))
                lstEmail = value
            End Set
        End Property

        ''' <summary>
        ''' Starts with an empty list rather than Nothing so getCheckedApplications can run before
        ''' Initialize and return an empty result; COM creation also needs this public parameterless
        ''' constructor.
        ''' </summary>
        Public Sub New()
            lstEmail = New List(Of Application)
        End Sub

        ''' <summary>
        ''' Builds a new list holding only entries whose IsChecked is true, in Protocols order, and
        ''' leaves the source list unchanged. For example, after Initialize with smtp and pop3
        ''' checked, the result has two entries, smtp then pop3.
        ''' </summary>
        Public Function getCheckedApplications() As List(Of Application)
            Dim lst As New List(Of Application)
            Dim app As Application
            ' Iterates through the Protocols property, so a list assigned through the setter is
            ' the one that gets filtered.
            For Each app In Protocols
                If app.IsChecked Then
                    lst.Add(app)
                End If
            Next
            Return lst
        End Function

        Public Sub Initialize()
            ' Adds ten mail protocol entries in a fixed order. Each is unchecked, with Alert and
            ' Audit set to default, Timeout 0, and empty Options and Action; only Name and
            ' Description differ. Nothing clears the list first, so a second call appends another
            ' ten entries.
            Dim app As New Application
            With app
                .IsChecked = False
                .Name = "biff"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "Biff mail notification"
                .Action = ""
            End With
            lstEmail.Add(app)

            ' app gets a fresh instance before each block, so each entry starts from a new
            ' Application instead of re-editing the one just added.
            app = New Application
            With app
                .IsChecked = False
                .Name = "esmtp"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "Extended SMTP"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "smtp"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "Simple Mail Transfer Protocol"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "imap"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "IMAP Protocol"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "imaps"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "IMAP over TLS/SSL"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "imap3"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "Interactive Mail Access Protocol 3"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "lotusnote"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "Lotus Note"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "lotusmtap"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "Lotus Mail Tracking Agent Protocol"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "pop3"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "POP3 Protocol"
                .Action = ""
            End With
            lstEmail.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "pop3s"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = "POP3 over TLS/SSL"
                .Action = ""
            End With
            lstEmail.Add(app)
        End Sub
    End Class

    ''' <summary>
    ''' Holds the HTTP content-coding entries plus one clsVerifyContentType and one
    ''' clsSetContentLength; getCheckedSettings turns whatever is checked among them into generic
    ''' summary entries.
    ''' </summary>
    <ComClass(ContentOptions.classId, ContentOptions.interfaceId, ContentOptions.eventId), Serializable()> _
    Public Class ContentOptions

        Public Const classId As String = "8D8623AA-5156-4192-905A-024494EE0F57"
        Public Const interfaceId As String = "25837CB5-3AE2-4217-A544-161CD1A6C320"
        Public Const eventId As String = "BD71D360-CEC4-41e8-BB99-178B91277ABD"

        ''' <summary>
        ''' Fields are created at declaration. A new ContentOptions therefore has an empty list and
        ''' two sub-settings with IsChecked false and Action empty until Initialize runs.
        ''' </summary>
        Private lstHttpContentOption As New List(Of Application)
        Private _VerifyContentType As New clsVerifyContentType
        Private _SetContentLength As New clsSetContentLength

        ''' <summary>
        ''' This setter, like the two below, stores the given object itself; getCheckedSettings
        ''' reads all three, so none may be Nothing when it runs.
        ''' </summary>
        Public Property HttpContentOption() As List(Of Application)
            Get
                Return lstHttpContentOption
            End Get
            Set(ByVal value As List(Of Application))
                lstHttpContentOption = value
            End Set
        End Property

        Public Property VerifyContentType() As clsVerifyContentType
            Get
                Return _VerifyContentType
            End Get
            Set(ByVal value As clsVerifyContentType)
                _VerifyContentType = value
            End Set
        End Property

        Public Property SetContentLength() As clsSetContentLength
            Get
                Return _SetContentLength
            End Get
            Set(ByVal value As clsSetContentLength)
                _SetContentLength = value
            End Set
        End Property

        ''' <summary>
        ''' Empty because the field initializers above set all state; it stays public and
        ''' parameterless for COM creation.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns look-alike summary entries rather than the checked items: one entry if either
        ''' sub-setting is checked, plus one per checked content coding. Each is named Application
        ''' Security with the same description and defaults. For example, VerifyContentType, gzip
        ''' and deflate checked gives three identical entries, and nothing checked gives an empty
        ''' list. The entries carry no trace of which items were checked.
        ''' </summary>
        Public Function getCheckedSettings() As List(Of Application)
            Dim lst As New List(Of Application)
            Dim app As Application
            Dim tmp As Application
            Dim app2 As Application
            ' Or evaluates both flags, and with both sub-settings checked this still adds a single
            ' entry, so the pair counts once.
            If (VerifyContentType.IsChecked = True Or SetContentLength.IsChecked = True) Then
                app = New Application
                With app
                    .IsChecked = False
                    .Name = "Application Security"
                    .Alert = "default"
                    .Audit = "default"
                    .Timeout = 0
                    .Action = ""
                    .Options = ""
                    .Description = "View/Edit Application Security"
                End With
                lst.Add(app)
            End If
            ' Each checked content coding adds its own new entry, so three checked codings add
            ' three entries even though they all look alike.
            For Each tmp In HttpContentOption
                If (tmp.IsChecked = True) Then
                    app2 = New Application
                    With app2
                        .IsChecked = False
                        .Name = "Application Security"
                        .Alert = "default"
                        .Audit = "default"
                        .Timeout = 0
                        .Action = ""
                        .Options = ""
                        .Description = "View/Edit Application Security"
                    End With
                    lst.Add(app2)
                End If
            Next
            Return lst
        End Function

        ''' <summary>
        ''' Sets both sub-settings to permit and appends the five content codings, each unchecked
        ''' with Action permit and empty Description and Options. There is no clearing step, so
        ''' calling it again duplicates the five entries.
        ''' </summary>
        Public Sub Initialize()
            ' Only Action is set here; IsChecked stays false, so right after Initialize
            ' getCheckedSettings still returns an empty list.
            VerifyContentType.Action = "permit"
            SetContentLength.Action = "permit"

            ' Entries go in as chunked, compress, deflate, gzip, identity, the order
            ' getCheckedSettings later walks them.
            Dim app As New Application
            With app
                .IsChecked = False
                .Name = "chunked"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = ""
                .Action = "permit"
            End With
            lstHttpContentOption.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "compress"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = ""
                .Action = "permit"
            End With
            lstHttpContentOption.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "deflate"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = ""
                .Action = "permit"
            End With
            lstHttpContentOption.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "gzip"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = ""
                .Action = "permit"
            End With
            lstHttpContentOption.Add(app)

            app = New Application
            With app
                .IsChecked = False
                .Name = "identity"
                .Alert = "default"
                .Audit = "default"
                .Timeout = 0
                .Options = ""
                .Description = ""
                .Action = "permit"
            End With
            lstHttpContentOption.Add(app)
        End Sub
    End Class

    ''' <summary>
    ''' Property bag for the content-type check that ContentOptions owns; IsChecked feeds
    ''' getCheckedSettings, and ValueEquals compares every field.
    ''' </summary>
    <ComClass(clsVerifyContentType.classId, clsVerifyContentType.interfaceId, clsVerifyContentType.eventId), Serializable()> _
    Public Class clsVerifyContentType

        Public Property IsChecked() As Boolean
            Get
                Return _IsChecked
            End Get
            Set(ByVal value As Boolean)
                _IsChecked = value
            End Set
        End Property
        Private _IsChecked As Boolean

        Public Property Action() As String
            Get
                Return _Action
            End Get
            Set(ByVal value As String)
                _Action = value
            End Set
        End Property
        ''' <summary>
        ''' Starts as an empty string, so ValueEquals can call Action.Equals on an object whose
        ''' Action was never set; setting Action to Nothing makes that call throw.
        ''' </summary>
        Private _Action As String = String.Empty

        Public Property IsAlarmed() As Boolean
            Get
                Return _IsAlarmed
            End Get
            Set(ByVal value As Boolean)
                _IsAlarmed = value
            End Set
        End Property
        Private _IsAlarmed As Boolean

        Public Property MatchResponseWithRequest() As Boolean
            Get
                Return _MatchResponseWithRequest
            End Get
            Set(ByVal value As Boolean)
                _MatchResponseWithRequest = value
            End Set
        End Property
        Private _MatchResponseWithRequest As Boolean

        Public Property SetAlarmForUnknownTypes() As Boolean
            Get
                Return _SetAlarmForUnknownTypes
            End Get
            Set(ByVal value As Boolean)
                _SetAlarmForUnknownTypes = value
            End Set
        End Property
        Private _SetAlarmForUnknownTypes As Boolean

        Public Const classId As String = "3F755CBB-778A-4288-B53B-81B4DF3FA702"
        Public Const interfaceId As String = "F1076E9B-6705-40f6-9626-11C5E17446C3"
        Public Const eventId As String = "94329F94-2A24-458c-9E23-AF1E1A03A730"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Compares all five fields and stops at the first difference, and a Nothing argument
        ''' returns False. Action uses String.Equals, which is ordinal and case-sensitive, so permit
        ''' and Permit differ.
        ''' </summary>
        Public Function ValueEquals(ByVal obj As clsVerifyContentType) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            ' Equals is called on this instance's Action, so it must not be Nothing here; the
            ' other object's Action may be Nothing and then simply gives False.
            If Not Action.Equals(obj.Action) Then
                Return False
            End If
            If Not IsAlarmed.Equals(obj.IsAlarmed) Then
                Return False
            End If
            If Not IsChecked.Equals(obj.IsChecked) Then
                Return False
            End If
            If Not MatchResponseWithRequest.Equals(obj.MatchResponseWithRequest) Then
                Return False
            End If
            If Not SetAlarmForUnknownTypes.Equals(obj.SetAlarmForUnknownTypes) Then
                Return False
            End If
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Property bag for the content-length check; MinimumLength and MaximumLength are plain
    ''' integers whose setters accept any value, including negatives or a minimum above the maximum.
    ''' </summary>
    <ComClass(clsSetContentLength.classId, clsSetContentLength.interfaceId, clsSetContentLength.eventId), Serializable()> _
    Public Class clsSetContentLength

        Public Property IsChecked() As Boolean
            Get
                Return _IsChecked
            End Get
            Set(ByVal value As Boolean)
                _IsChecked = value
            End Set
        End Property
        Private _IsChecked As Boolean

        Public Property Action() As String
            Get
                Return _Action
            End Get
            Set(ByVal value As String)
                _Action = value
            End Set
        End Property
        Private _Action As String = String.Empty

        Public Property IsAlarmed() As Boolean
            Get
                Return _IsAlarmed
            End Get
            Set(ByVal value As Boolean)
                _IsAlarmed = value
            End Set
        End Property
        Private _IsAlarmed As Boolean

        Public Property MinimumLength() As Integer
            Get
                Return _MinLength
            End Get
            Set(ByVal value As Integer)
                _MinLength = value
            End Set
        End Property
        Private _MinLength As Integer

        Public Property MaximumLength() As Integer
            Get
                Return _MaxLength
            End Get
            Set(ByVal value As Integer)
                _MaxLength = value
            End Set
        End Property
        Private _MaxLength As Integer

        Public Const classId As String = "882DADA5-B9C4-4949-BBBF-806FA850782C"
        Public Const interfaceId As String = "8BFD9D09-4FAD-41b3-BF25-98DE15532377"
        Public Const eventId As String = "FD458133-6D72-400a-88DC-4A0C71902788"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Follows the same pattern as clsVerifyContentType.ValueEquals: Nothing gives False, then
        ''' Action, IsAlarmed, IsChecked and both lengths must match, with Action compared ordinally
        ''' and required to be non-Nothing on this instance.
        ''' </summary>
        Public Function ValueEquals(ByVal obj As clsSetContentLength) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If Not Action.Equals(obj.Action) Then
                Return False
            End If
            If Not IsAlarmed.Equals(obj.IsAlarmed) Then
                Return False
            End If
            If Not IsChecked.Equals(obj.IsChecked) Then
                Return False
            End If
            If Not MaximumLength.Equals(obj.MaximumLength) Then
                Return False
            End If
            If Not MinimumLength.Equals(obj.MinimumLength) Then
                Return False
            End If
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Property bag holding separate request and response header length limits alongside the same
    ''' Action, IsAlarmed and IsChecked fields as the other checks.
    ''' </summary>
    <ComClass(clsSetMaxHeaderLength.classId, clsSetMaxHeaderLength.interfaceId, clsSetMaxHeaderLength.eventId), Serializable()> _
    Public Class clsSetMaxHeaderLength

        Public Property IsChecked() As Boolean
            Get
                Return _IsChecked
            End Get
            Set(ByVal value As Boolean)
                _IsChecked = value
            End Set
        End Property
        Private _IsChecked As Boolean

        Public Property Action() As String
            Get
                Return _Action
            End Get
            Set(ByVal value As String)
                _Action = value
            End Set
        End Property
        Private _Action As String = String.Empty

        Public Property IsAlarmed() As Boolean
            Get
                Return _IsAlarmed
            End Get
            Set(ByVal value As Boolean)
                _IsAlarmed = value
            End Set
        End Property
        Private _IsAlarmed As Boolean

        Public Property RequestHeaderLength() As Integer
            Get
                Return _RequestHeaderLength
            End Get
            Set(ByVal value As Integer)
                _RequestHeaderLength = value
            End Set
        End Property
        Private _RequestHeaderLength As Integer

        Public Property ResponseHeaderLength() As Integer
            Get
                Return _ResponseHeaderLength
            End Get
            Set(ByVal value As Integer)
                _ResponseHeaderLength = value
            End Set
        End Property
        Private _ResponseHeaderLength As Integer

        Public Const classId As String = "00751E2B-5F09-4010-A491-C9344101CD5B"
        Public Const interfaceId As String = "260081DB-4F2B-4f47-A5A8-CE320BA0EFCF"
        Public Const eventId As String = "F14E7DA4-D7F7-4cd9-897D-D39B8F476E30"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Returns True only when all five fields match. Integers default to 0, booleans to False
        ''' and Action to an empty string, so two freshly created instances compare equal.
        ''' </summary>
        Public Function ValueEquals(ByVal obj As clsSetMaxHeaderLength) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            If Not Action.Equals(obj.Action) Then
                Return False
            End If
            If Not IsAlarmed.Equals(obj.IsAlarmed) Then
                Return False
            End If
            If Not IsChecked.Equals(obj.IsChecked) Then
                Return False
            End If
            If Not RequestHeaderLength.Equals(obj.RequestHeaderLength) Then
                Return False
            End If
            If Not ResponseHeaderLength.Equals(obj.ResponseHeaderLength) Then
                Return False
            End If
            Return True
        End Function
    End Class

    ''' <summary>
    ''' Describes one filter server by vendor, address, direction, port and retransmission settings,
    ''' all plain values with no validation; ValueEquals and UnorderedEquals define equality from
    ''' those values.
    ''' </summary>
    <ComClass(FilterServer.classId, FilterServer.interfaceId, FilterServer.eventId), Serializable()> _
    Public Class FilterServer

        Public Const classId As String = "DB00629E-068C-4ce1-B2B5-06711310E893"
        Public Const interfaceId As String = "A9F0AD85-12A8-4bdf-9DE9-EA7645CDB354"
        Public Const eventId As String = "C63C53FA-46F8-4421-A2F7-2CFA43D9FB3F"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Compares the two lists as multisets: order is ignored but repeat counts must match, so
        ''' [x, x, y] equals [y, x, x] but not [x, y, y]. Item equality comes from
        ''' FilterServerEqualityComparer, which compares through ValueEquals, not from reference identity.
        ''' </summary>
        Public Shared Function UnorderedEquals(ByVal listA As IList(Of FilterServer), ByVal listB As IList(Of FilterServer)) As Boolean
            ' The same list object, or Nothing on both sides, is equal without further work.
            If Object.ReferenceEquals(listA, listB) Then
                Return True
            End If
            If listA Is Nothing OrElse listB Is Nothing Then
                Return False
            End If
            ' Lists of different lengths can never be the same multiset; this check also lets the
            ' later loops assume both lists hold the same number of items.
            If listA.Count <> listB.Count Then
                Return False
            End If
            ' Counts how often each distinct value occurs in listA, and the comparer decides which
            ' instances share one count. Dictionary rejects a Nothing key, so neither list may
            ' contain Nothing items.
            Dim counts As New Dictionary(Of FilterServer, Integer)(New EqualityComparers.FilterServerEqualityComparer)
            For Each item As FilterServer In listA
                Dim count As Integer
                ' TryGetValue puts the current count into count when the key exists; otherwise the
                ' first sighting starts at 1. For [x, x, y] the table ends as x:2, y:1.
                If counts.TryGetValue(item, count) Then
                    counts(item) = count + 1
                Else
                    counts.Add(item, 1)
                End If
            Next
            ' Each listB item uses up one occurrence from listA's count for the matching value.
            For Each item As FilterServer In listB
                Dim count As Integer
                If counts.TryGetValue(item, count) Then
                    ' A zero count means listB holds more copies of this value than listA. With
                    ' listA [x, x, y] and listB [x, y, y], the second y finds y at 0, and the
                    ' method returns False.
                    If count = 0 Then
                        Return False
                    End If
                    counts(item) -= 1
                Else
                    ' A value missing from listA altogether makes the lists differ at once.
                    Return False
                End If
            Next
            ' Any count left above zero marks a listA value that listB did not match as often.
            For Each count As Integer In counts.Values
                If count <> 0 Then
                    Return False
                End If
            Next
            Return True
        End Function

        Public Property Vendor() As String
            Get
                Return _Vendor
            End Get
            Set(ByVal value As String)
                _Vendor = value
            End Set
        End Property
        Private _Vendor As String

        Public Property IPAddress() As String
            Get
                Return _IPAddress
            End Get
            Set(ByVal value As String)
                _IPAddress = value
            End Set
        End Property
        Private _IPAddress As String

        Public Property Direction() As String
            Get
                Return _Direction
            End Get
            Set(ByVal value As String)
                _Direction = value
            End Set
        End Property
        Private _Direction As String

        Public Property PortNumber() As Integer
            Get
                Return _PortNumber
            End Get
            Set(ByVal value As Integer)
                _PortNumber = value
            End Set
        End Property
        Private _PortNumber As Integer

        Public Property RetransmissionCount() As Integer
            Get
                Return _RetransmissionCount
            End Get
            Set(ByVal value As Integer)
                _RetransmissionCount = value
            End Set
        End Property
        Private _RetransmissionCount As Integer

        Public Property RetransmissionTimeout() As Integer
            Get
                Return _RetransmissionTimeout
            End Get
            Set(ByVal value As Integer)
                _RetransmissionTimeout = value
            End Set
        End Property
        Private _RetransmissionTimeout As Integer

        ''' <summary>
        ''' Compares all six fields and stops at the first difference, and a Nothing argument
        ''' returns False. The string fields go through the shared String.Equals, so two Nothing
        ''' values count as equal and a never-set field does not throw, unlike the Action checks in
        ''' the other classes.
        ''' </summary>
        Public Function ValueEquals(ByVal obj As FilterServer) As Boolean
            If obj Is Nothing Then
                Return False
            End If
            ' String.Equals here is ordinal and case-sensitive, so values that differ only in
            ' letter case or spacing mark different servers.
            If Not String.Equals(Direction, obj.Direction) Then
                Return False
            End If
            If Not String.Equals(IPAddress, obj.IPAddress) Then
                Return False
            End If
            ' Port and both retransmission values must match exactly; all three default to 0, so
            ' unset numbers compare equal.
            If Not PortNumber.Equals(obj.PortNumber) Then
                Return False
            End If
            If Not RetransmissionCount.Equals(obj.RetransmissionCount) Then
                Return False
            End If
            If Not RetransmissionTimeout.Equals(obj.RetransmissionTimeout) Then
                Return False
            End If
            If Not String.Equals(Vendor, obj.Vendor) Then
                Return False
            End If
            Return True
        End Function
    End Class

End Namespace

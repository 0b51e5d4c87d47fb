' Holds the configuration of one router as a Device: interfaces, access lists, local and DHCP
' pools, policy maps, routing protocols, crypto, timeouts, AppSec policies and the banner. Its
' collection properties return the live lists, so callers and the Add* methods, which each
' deserialize one object from a string, fill them directly. The class is marked for binary
' serialization, COM exposure and XML serialization. Clone and ValueEquals both run the whole
' object through BinaryFormatter, so they work only when every object reachable from the router is
' serializable. ValueEquals2 instead compares the parts field by field and ignores list order.
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports SelneroSerialization
Imports System.Xml.Serialization

<System.Serializable()> _
<ComClass(Router.ClassId2, Router.InterfaceId2, Router.EventsId2)> _
<XmlRoot(Namespace:="SDMRouter")> _
Public Class Router
    Inherits Device

    ''' <summary>
    ''' The three GUIDs passed to ComClass fix the COM identity of the class, its interface and its
    ''' events; changing one makes it a different type to COM clients.
    ''' </summary>
    Public Const ClassId2 As String = "0f808492-19d6-4d99-8e1d-9bd747a51d25"
    Public Const InterfaceId2 As String = "94f38381-8754-4ce1-82fa-cc667bc4aff5"
    Public Const EventsId2 As String = "77738b69-b5c6-479c-9508-1fa34cddaadb"

    ''' <summary>
    ''' Every collection is created when the router is constructed, so a new Router reports empty
    ''' lists rather than Nothing.
    ''' </summary>
    Private AccessListsObj As List(Of AccessList) = New List(Of AccessList)
    Private CryptoObj As Crypto = New Crypto()
    Private DHCPServerConfiguredObj As Boolean

    Private GlobalTimeoutsObj As GlobalTimeouts = New GlobalTimeouts

    Private InterfacesObj As List(Of InterfaceZ) = New List(Of InterfaceZ)
    Private LocalPoolsObj As List(Of LocalPool) = New List(Of LocalPool)
    ''' <summary>
    ''' A stored number set only through its property; no list of static routes exists here to
    ''' derive it from.
    ''' </summary>
    Private NumStaticRoutesObj As Integer
    Private PolicyMapsObj As List(Of PolicyMap) = New List(Of PolicyMap)
    Private RoutingProtocolsObj As List(Of IRoutingProtocol) = New List(Of IRoutingProtocol)

    Public Property TimeoutsAndThresholds() As GlobalTimeouts
        Get
            Return GlobalTimeoutsObj
        End Get
        Set(ByVal value As GlobalTimeouts)
            GlobalTimeoutsObj = value
        End Set
    End Property

    '' interfaces --> Q: should this be IP only interfaces or all. (ie: serials/VoIP)
    Public ReadOnly Property NumberOfTotalInterfaces() As Integer
        Get
            ' Counts every entry in Interfaces, whatever kind of interface it is.
            NumberOfTotalInterfaces = InterfacesObj.Count
        End Get
    End Property
    ''' <summary>
    ''' Each interface is written as a repeated Interface element directly under the router element,
    ''' with no wrapper element around the list.
    ''' </summary>
    <XmlElement(ElementName:="Interface")> _
    Public ReadOnly Property Interfaces() As List(Of InterfaceZ)
        Get
            ' Returns the live list, not a copy, so adding or removing here changes the router;
            ' with no setter, XmlSerializer fills this same list when reading.
            Return InterfacesObj
        End Get
    End Property

    Public ReadOnly Property AccessLists() As List(Of AccessList)
        Get
            Return AccessListsObj
        End Get
    End Property

    Public ReadOnly Property LocalPools() As List(Of LocalPool)
        Get
            Return LocalPoolsObj
        End Get
    End Property

    ''' <summary>
    ''' The property has the same name as the PolicyMap type, which is why ValueEquals2 has to
    ''' qualify the type.
    ''' </summary>
    Public ReadOnly Property PolicyMap() As List(Of PolicyMap)
        Get
            Return PolicyMapsObj
        End Get
    End Property

    Public Property Crypto() As Crypto
        Get
            Return CryptoObj
        End Get
        Set(ByVal Value As Crypto)
            CryptoObj = Value
        End Set
    End Property

    Public Property NumStaticRoutes() As Integer
        Get
            Return NumStaticRoutesObj
        End Get
        Set(ByVal Value As Integer)
            NumStaticRoutesObj = Value
        End Set
    End Property


    Public Property DHCPServerConfigured() As Boolean
        Get
            Return DHCPServerConfiguredObj
        End Get
        Set(ByVal value As Boolean)
            DHCPServerConfiguredObj = value
        End Set
    End Property

    Public ReadOnly Property RoutingProtocols() As List(Of IRoutingProtocol)
        Get
            Return RoutingProtocolsObj
        End Get
    End Property

    Private DhcpPoolsObj As List(Of DhcpPool) = New List(Of DhcpPool)
    Public ReadOnly Property DhcpPools() As List(Of DhcpPool)
        Get
            Return DhcpPoolsObj
        End Get
    End Property

    ''' <summary>
    ''' The position of the first pool called poolName, or -1 when there is none.
    ''' </summary>
    Public Function GetIndexOfDhcpPoolByName(ByVal poolName As String) As Integer
        Return DhcpPoolsObj.FindIndex(Function(pool) pool.Name = poolName)
    End Function

    Private MOTDObj As String = ""
    Public ReadOnly Property MOTD() As String
        Get
            Return MOTDObj
        End Get
    End Property

    ''' <summary>
    ''' Stores the banner text as IOS reads it: up to the closing delimiter, or all of it when the
    ''' delimiter does not occur.
    ''' </summary>
    Public Sub SetMOTD(ByVal delimiter As String, ByVal text As String)
        ' With delimiter "^C" and text "Welcome^C", endIndex is 7 and the banner becomes
        ' "Welcome"; an empty delimiter is found at index 0 and gives an empty banner.
        Dim endIndex As Integer = text.IndexOf(delimiter)
        If endIndex < 0 Then endIndex = text.Length
        MOTDObj = text.Substring(0, endIndex)
    End Sub

    Private _AppSecPolicies As New Dictionary(Of System.String, AppSec.Policy)
    Public Property AppSecPolicies() As Dictionary(Of System.String, AppSec.Policy)
        Get
            Return _AppSecPolicies
        End Get
        Set(ByVal value As Dictionary(Of System.String, AppSec.Policy))
            _AppSecPolicies = value
        End Set
    End Property


    Function GetInterface(ByVal interfaceName As String) As InterfaceZ

        ' Linear scan that returns the first interface whose Name equals the argument.
        For Each interfaceobj As InterfaceZ In InterfacesObj
            If interfaceobj.Name = interfaceName Then
                Return interfaceobj
            End If
        Next
        ' When nothing matches, a fresh InterfaceZ is returned instead of Nothing and is not added
        ' to Interfaces, so a null check cannot detect a miss and edits to it do not reach the
        ' router.
        Return New InterfaceZ()

    End Function

    ''' <summary>
    ''' Shadows hides Device's member of this name, so a call made through a Device reference runs
    ''' the base version instead of this one.
    ''' </summary>
    Public Shadows Function GetAllInterfacesNames() As ArrayList
        GetAllInterfacesNames = New ArrayList
        Dim thisInterface As InterfaceZ
        For Each thisInterface In InterfacesObj
            GetAllInterfacesNames.Add(thisInterface.Name)
        Next
    End Function

    ''--------------------------------------------------------------------------------
    ''' <summary>
    ''' Clone this object
    ''' </summary>
    ''' <returns> A clone of the router </returns>
    ''' <remarks>Bug: Clones of the object do not resolve full references Ex: clone.GetInterface(i).Description
    ''' returns null instead of the actual description</remarks>
    ''--------------------------------------------------------------------------------
    Public Function Clone() As Router
        Dim routerClone As New Router

        ' A round trip through BinaryFormatter gives a deep copy in which every list and nested
        ' object is new, so changing the clone leaves this router untouched; the router built just
        ' above is replaced by the deserialized one.
        Dim bFormatter As New BinaryFormatter
        Dim memStream As System.IO.MemoryStream = New System.IO.MemoryStream()

        ''serialize the object to ram
        bFormatter.Serialize(memStream, Me)

        'rewind our stream pointer
        memStream.Seek(0, SeekOrigin.Begin)
        ''deserialize copy
        routerClone = CType(bFormatter.Deserialize(memStream), Router)

        Return routerClone
    End Function
    ''' <summary>
    ''' Multiset comparison that is true when both lists hold the same protocols the same number of
    ''' times in any order, with equality decided by RoutingProtocolEqualityComparer rather than by
    ''' reference.
    ''' </summary>
    Shared Function RoutingProtocolUnorderedEquals(ByVal listA As IList(Of IRoutingProtocol), _
                                                   ByVal listB As IList(Of IRoutingProtocol)) As Boolean
        ' The same list, or Nothing on both sides, counts as equal.
        If Object.ReferenceEquals(listA, listB) Then
            Return True
        End If

        If listA Is Nothing OrElse listB Is Nothing Then
            Return False
        End If

        ' With equal counts, the later passes catch any element that is extra on one side or
        ' missing on the other.
        If listA.Count <> listB.Count Then
            Return False
        End If


        ' Check if all members in listA are also in listB the same number of 
        ' times be comparing the number of times they appear in each list.
        Dim objectToCounterMap As New Dictionary(Of IRoutingProtocol, Integer)(New EqualityComparers.RoutingProtocolEqualityComparer)

        ' Count them up that appear in listA
        For Each listEntry As IRoutingProtocol In listA
            ' For listA [x, x, y] and listB [x, y, y], the map becomes x=2, y=1; listB takes x to
            ' 1 and y to 0, and the second y then finds 0 and returns False.
            Dim elementCount As Integer
            If objectToCounterMap.TryGetValue(listEntry, elementCount) Then
                objectToCounterMap(listEntry) = elementCount + 1
            Else
                objectToCounterMap.Add(listEntry, 1)
            End If
        Next

        ' Try to count them all the way down for each that appears in listB
        For Each listEntry As IRoutingProtocol In listB
            Dim count As Integer
            If objectToCounterMap.TryGetValue(listEntry, count) Then
                If count = 0 Then
                    Return False
                Else
                    objectToCounterMap(listEntry) = count - 1
                End If
            Else
                'listEntry may be null if T is appropriately nullable.
                'Our entry isn't present in listA so the Lists cannot be the same
                Return False
            End If
        Next

        ' Reached only when every listB entry matched; any nonzero count means listA held
        ' something that listB lacked.
        For Each remainintCount As Integer In objectToCounterMap.Values
            If remainintCount <> 0 Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' We dont use ICopyable for the entire router, if someone wnats to break this automated copy we must be careful
    ''' </summary>
    ''' <param name="obj"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ValueEquals(obj As Router) As Boolean

        If obj Is Nothing Then
            Return False
        End If
        ' Compares the BinaryFormatter output of both routers byte by byte, so every serialized
        ' field counts, those from Device included, and lists holding the same items in a
        ' different order compare unequal.
        Dim bf As New BinaryFormatter
        Dim str1 As New MemoryStream
        Dim str2 As New MemoryStream
        bf.Serialize(str1, Me)
        bf.Serialize(str2, obj)
        str1.Seek(0, SeekOrigin.Begin)
        str2.Seek(0, SeekOrigin.Begin)
        ' Different lengths settle the result before any bytes are read.
        If str1.Length <> str2.Length Then
            Return False
        End If
        Dim arr1(CInt(str1.Length)) As Byte
        str1.Read(arr1, 0, CInt(str1.Length))
        Dim arr2(CInt(str2.Length)) As Byte
        str2.Read(arr2, 0, CInt(str2.Length))
        Dim i As Integer
        For i = 0 To CInt(str1.Length - 1)
            If arr1(i) <> arr2(i) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Compares part by part and stops at the first difference; list parts use their types'
    ''' UnorderedEquals, so order does not matter. Crypto, DhcpPools, MOTD and the inherited Device
    ''' properties take no part in the result.
    ''' </summary>
    Public Function ValueEquals2(ByVal obj As Router) As Boolean
        If obj Is Nothing Then
            Return False
        End If
        If Not AppSec.Policy.UnorderedEquals(Me.AppSecPolicies, obj.AppSecPolicies) Then
            Return False
        End If
        If Not AccessList.UnorderedEquals(Me.AccessLists, obj.AccessLists) Then
            Return False
        End If

        If Me.DHCPServerConfigured <> obj.DHCPServerConfigured Then
            Return False
        End If

        If Not Me.TimeoutsAndThresholds.ValueEquals(obj.TimeoutsAndThresholds) Then
            Return False
        End If

        If Not InterfaceZ.UnorderedEquals(Me.Interfaces, obj.Interfaces) Then
            Return False
        End If

        If Not LocalPool.UnorderedEquals(Me.LocalPools, obj.LocalPools) Then
            Return False
        End If

        If Me.NumStaticRoutes <> obj.NumStaticRoutes Then
            Return False
        End If

        ' SDMClasses.PolicyMap names the type here, because a plain PolicyMap inside Router
        ' resolves to the property of that name.
        If Not SDMClasses.PolicyMap.UnorderedEquals(Me.PolicyMap, obj.PolicyMap) Then
            Return False
        End If

        If Not Router.RoutingProtocolUnorderedEquals(Me.RoutingProtocols, obj.RoutingProtocols) Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Each Set* method below writes one property inherited from Device as a method call.
    ''' </summary>
    Public Sub SetDomainName(ByVal domainName As String)
        Me.DomainName = domainName
    End Sub
    Public Sub SetEnableLevel(ByVal enableLevel As Integer)
        Me.EnableLevel = enableLevel
    End Sub
    Public Sub SetEnablePassword(ByVal enablePass As String)
        Me.EnablePassword = enablePass
    End Sub
    Public Sub SetEnableSecret(ByVal enableSecret As String)
        Me.EnableSecret = enableSecret
    End Sub
    Public Sub SetHostname(ByVal hostname As String)
        Me.Hostname = hostname
    End Sub
    Public Sub SetIOSVersion(ByVal version As String)
        Me.IOSVersion = version
    End Sub
    Public Sub SetModelType(ByVal modelType As String)
        Me.ModelType = modelType
    End Sub

    Public Sub SetSDMVersion(ByVal sdmVersion As String)
        Me.SDMVersion = sdmVersion
    End Sub

    Public Sub SetTotalFlashCapacity(ByVal capacity As String)
        Me.TotalFlashCapacity = capacity
    End Sub
    Public Sub SetTotalMem(ByVal totalMem As String)
        Me.TotalMem = totalMem
    End Sub

    ''' <summary>
    ''' Deserializes one object from the string with Serializer and appends it only if its runtime
    ''' type name equals InterfaceZ's; any other type, a subclass of InterfaceZ included, is dropped
    ''' without error.
    ''' </summary>
    Public Sub AddInterface(ByVal thisInterface As String)
        Dim mySerializer As New Serializer()
        Dim unknownObj As New InterfaceZ()

        Dim interfaceobject As Object = mySerializer.DeserializeObject(thisInterface)

        If unknownObj.GetType().ToString() = interfaceobject.GetType().ToString() Then
            unknownObj = CType(interfaceobject, InterfaceZ)
            InterfacesObj.Add(unknownObj)
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as AddInterface, for access lists.
    ''' </summary>
    Public Sub AddAccessList(ByVal thisACL As String)
        Dim mySerializer As New Serializer()
        Dim unknownObj As New AccessList()

        Dim accessListObject As Object = mySerializer.DeserializeObject(thisACL)

        If unknownObj.GetType().ToString() = accessListObject.GetType().ToString() Then
            unknownObj = CType(accessListObject, AccessList)
            AccessListsObj.Add(unknownObj)
        End If
    End Sub

    Public Sub AddLocalPool(ByVal thisPool As String)
        Dim mySerializer As New Serializer()
        Dim unknownObj As New LocalPool()

        Dim localPoolObject As Object = mySerializer.DeserializeObject(thisPool)

        If unknownObj.GetType().ToString() = localPoolObject.GetType().ToString() Then
            unknownObj = CType(localPoolObject, LocalPool)
            LocalPoolsObj.Add(unknownObj)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as AddInterface; the policy map it reads is appended to the list exposed as
    ''' PolicyMap.
    ''' </summary>
    Public Sub AddQoSPolicy(ByVal thisPolicy As String)
        Dim mySerializer As New Serializer()
        Dim unknownObj As New PolicyMap()

        Dim policyMapObject As Object = mySerializer.DeserializeObject(thisPolicy)

        If unknownObj.GetType().ToString() = policyMapObject.GetType().ToString() Then
            unknownObj = CType(policyMapObject, PolicyMap)
            PolicyMapsObj.Add(unknownObj)
        End If
    End Sub


End Class

#Region "Imports"
Imports System.Collections.Generic
Imports System.Xml.Serialization
Imports System.Collections
Imports SelneroSerialization
Imports SelneroSerialization.SelneroSerializer
Imports System.Runtime.InteropServices
#End Region

''' <summary>
''' A COM-visible EIGRP process. A process is identified by ProcessID when building commands, and by
''' ProtocolName when compared with ValueEquals.
''' </summary>
<ComClass(EIGRP.ClassId, EIGRP.InterfaceId, EIGRP.EventsId), Serializable()> Public Class EIGRP
    Implements ICopy(Of EIGRP), IRoutingProtocol, ICommandBuilder(Of EIGRP)

    ' The classid, and eventid are the unique identifiers for this class in the registry
    ' The interfaceid is needed
    ' These must be repeated for each class and are needed because these are COM-visible
#Region "Constants"
    ''' <summary>
    ''' COM clients and registrations bind to these GUIDs, so they must stay unchanged and must not
    ''' be reused by another class.
    ''' </summary>
    Public Const ClassId As String = "40c17178-615f-4a53-a73c-0ef4dc9caebc"
    Public Const InterfaceId As String = "03209807-24ef-4235-9278-e31a10fe2dc8"
    Public Const EventsId As String = "1e3f6c07-759f-4ba7-a972-5a651d3be8f2"
#End Region
#Region "Private Variables"
    Private _Test As String
    Private _ProtocolName As String = "EIGRP"
    Private _AutoSummary As Boolean
    Private _Networks As New List(Of Network)
    Private _ProcessID As Integer
#End Region
#Region "Properties"
#Region "ProtocolName Property"
    ''' <summary>
    ''' Setting the name also overwrites ProtocolTest, so set ProtocolTest after ProtocolName when
    ''' both need their own value.
    ''' </summary>
    Public Overloads Property ProtocolName() As String Implements IRoutingProtocol.ProtocolName
        Get
            Return _ProtocolName
        End Get
        Set(ByVal value As String)
            _ProtocolName = value
            _Test = value
        End Set
    End Property
#End Region
    Public Overloads Property ProtocolTest() As String
        Get
            Return _Test
        End Get
        Set(ByVal value As String)
            _Test = value
        End Set
    End Property
#Region "AutoSummary property"
    ''' <summary>Auto Summary Property</summary>
    ''' <remarks></remarks>
    Public Overloads Property AutoSummary() As Boolean
        Get
            Return _AutoSummary
        End Get
        Set(ByVal value As Boolean)
            _AutoSummary = value
        End Set
    End Property
#End Region
#Region "Networks Property"
    ''' <summary>Networks Property</summary>
    ''' <value>List(Of Network)</value>
    ''' <returns>List(Of Network)</returns>
    ''' <remarks></remarks>
    Public Overloads ReadOnly Property Networks() As List(Of Network)
        Get
            Return _Networks
        End Get
    End Property
#End Region
#Region "ProcessID Property"
    ''' <summary>ProcessID Property</summary>
    ''' <value>An Integer</value>
    ''' <returns>Integer</returns>
    ''' <remarks></remarks>
    Public Overloads Property ProcessID() As Integer
        Get
            Return _ProcessID
        End Get
        Set(ByVal value As Integer)
            _ProcessID = value
        End Set
    End Property
#End Region
#End Region
#Region "Methods"
#Region "Copy subrutine"
    ''' <summary>Copies this object to another object</summary>
    ''' <param name="sO">The object to copy to</param>
    ''' <remarks></remarks>
    Public Overloads Sub Copy(ByVal sO As EIGRP) Implements ICopy(Of EIGRP).Copy
        Dim testL As List(Of Network)

        With sO
            ' Values are read from sO and assigned to this instance's own properties. ProtocolName
            ' and ProtocolTest are not copied.
            AutoSummary = .AutoSummary
            testL = Networks
            Network.CopyList(testL, .Networks)
            ProcessID = .ProcessID
        End With
    End Sub
#End Region
#Region "Exists function"
    ''' <summary>Checks if a similar opject exists in a list of objects of this type</summary>
    ''' <param name="thisList">The list to look through</param>
    ''' <returns>The position in the list of the first similar object, or -1 if not found</returns>
    ''' <remarks></remarks>
    Public Overloads Function Exists(ByVal thisList As List(Of EIGRP)) As Integer Implements ICommandBuilder(Of EIGRP).Exists
        ' Matching is by ProcessID only, and the first match wins. When nothing matches, the loop
        ' leaves i equal to Count. For three entries with no match, i ends at 3 and the result is
        ' -1. An empty list skips the loop and also gives -1.
        Dim i As Integer, sO As EIGRP
        For i = 0 To thisList.Count - 1
            sO = thisList(i)
            If ProcessID = sO.ProcessID Then Exit For
        Next
        If i < thisList.Count And thisList.Count > 0 Then
            Return i
        Else
            Return -1
        End If
    End Function
#End Region
    ''' <summary>
    ''' Emits the full block for each new process whose ProcessID is not in oldList. For each old ID
    ''' missing from newList it emits "no " plus that block's first line. With old ID 10 and new ID
    ''' 20, the output is the "router eigrp 20" block followed by "no router eigrp 10". A process
    ''' whose ID is in both lists produces nothing, even if its networks changed.
    ''' </summary>
    Public Overloads Function GetCommands(ByVal newList As List(Of EIGRP), _
    ByVal oldList As List(Of EIGRP)) As ArrayList Implements ICommandBuilder(Of EIGRP).GetCommands
        Dim ar As New ArrayList, i As Integer
        Dim sO As New EIGRP, temp As String
        For i = 0 To newList.Count - 1
            sO = newList(i)
            ar.AddRange(sO.GetCommands(sO, oldList))
        Next
        For i = 0 To oldList.Count - 1
            sO = oldList(i)
            If sO.Exists(newList) < 0 Then
                temp = "no " & sO.GetCommands(sO, newList)(0).ToString
                ar.Add(temp)
            End If
        Next
        Return ar
    End Function
    ''' <summary>
    ''' An empty list makes Exists return -1, so the full block is always produced.
    ''' </summary>
    Public Overloads Function GetCommands(ByVal thisItem As EIGRP) As ArrayList Implements ICommandBuilder(Of EIGRP).GetCommands
        Return GetCommands(thisItem, New List(Of EIGRP))
    End Function
    ''' <summary>
    ''' COM entry point. thisItem must be an EIGRP or CType throws InvalidCastException. The command
    ''' text itself comes from this instance.
    ''' </summary>
    Public Overloads Function GetCommands(ByVal thisItem As Object) As ArrayList Implements IRoutingProtocol.GetCommands
        Return GetCommands(CType(thisItem, EIGRP))
    End Function
    ''' <summary>
    ''' Only the existence test uses thisItem. The text is built from this instance's ProcessID,
    ''' AutoSummary and Networks, so callers pass the same object as both target and thisItem.
    ''' Output order: router line, auto-summary line, each network's commands, then "exit".
    ''' </summary>
    Public Overloads Function GetCommands(ByVal thisItem As EIGRP, ByVal thisList As List(Of EIGRP)) As ArrayList Implements ICommandBuilder(Of EIGRP).GetCommands
        Dim ar As New ArrayList, testE As Integer
        testE = thisItem.Exists(thisList)
        If testE < 0 Then
            ar.Add("router eigrp " & ProcessID)
            If AutoSummary Then
                ar.Add(" auto-summary")
            Else
                ar.Add(" no auto-summary")
            End If
            For Each thisN As Network In Networks
                ar.AddRange(thisN.GetCommands(thisN))
            Next
            ar.Add("exit")
        End If

        Return ar
    End Function
    ''' <summary>Makes a clone of this object</summary>
    ''' <returns>A clone</returns>
    ''' <remarks></remarks>
    Public Overloads Function Clone() As IRoutingProtocol Implements IRoutingProtocol.Clone
        Dim nRP As New EIGRP()
        With nRP
            ' ProtocolName is set before ProtocolTest because its setter also overwrites
            ' ProtocolTest.
            .ProtocolName = ProtocolName
            .ProtocolTest = ProtocolTest
            .ProcessID = ProcessID
            .AutoSummary = AutoSummary
            ' The clone gets its own list holding each network's Clone result, rather than sharing
            ' this instance's list.
            For Each nNW As Network In Networks
                .Networks.Add(nNW.Clone)
            Next
        End With
        Return nRP
    End Function

    'Equals doesn't work with a stack because the order doesn't matter, need a value equals method
    Public Overloads Function ValueEquals(ByVal obj As EIGRP) As Boolean
        ' Any two instances keep the name "EIGRP" unless renamed, so this returns True regardless
        ' of ProcessID or networks.
        If obj Is Nothing Then Return False
        'We'll compare the name property of both objects
        Return Me.ProtocolName.Equals(obj.ProtocolName)
    End Function

    ''' <summary>
    ''' EIGRP adds no GRE summary lines. A new empty list is returned on each call.
    ''' </summary>
    Public Overloads Function GetSummaryForGRE() As List(Of String) Implements IRoutingProtocol.GetSummaryForGRE
        Return New List(Of String)
    End Function
#End Region
End Class

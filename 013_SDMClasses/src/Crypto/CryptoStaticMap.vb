''' <summary>
''' A static crypto map entry (site-to-site VPN), identified by name and sequence number. Its
''' traffic is MatchAddress, its interface TheInterface. TransformSetText names the transform set
''' when no TransformSet object is held.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class CryptoStaticMap
    Implements ICopy(Of CryptoStaticMap), ICommandBuilder(Of CryptoStaticMap)

    Public Property Name() As String = ""
    Public Property Sequence() As Integer
    Public Property Description() As String = ""
    Public Property Peer() As String = ""
    Public Property TheInterface() As String = ""
    Public Property Type() As String = ""
    Public Property TransformSet() As TransformSet
    Public Property TransformSetText() As String = ""
    Public Property IKEPolicy() As IKEPolicy
    Public Property MatchAddress() As AccessList

    ''' <summary>Copies the values; the transform set, IKE policy and ACL objects are shared.</summary>
    Public Sub Copy(ByVal sourceObject As CryptoStaticMap) Implements ICopy(Of CryptoStaticMap).Copy
        With sourceObject
            Name = .Name
            Sequence = .Sequence
            Description = .Description
            Peer = .Peer
            TheInterface = .TheInterface
            Type = .Type
            TransformSet = .TransformSet
            TransformSetText = .TransformSetText
            IKEPolicy = .IKEPolicy
            MatchAddress = .MatchAddress
        End With
    End Sub

    Public Shared Sub CopyList(ByVal destination As List(Of CryptoStaticMap), ByVal source As List(Of CryptoStaticMap))
        ListUtil.CopyList(destination, source)
    End Sub

    ''' <summary>The lowest sequence number from 1 up that no entry of thisList uses.</summary>
    Public Shared Function GetNextSequenceNumber(ByVal thisList As List(Of CryptoStaticMap)) As Integer
        Dim number As Integer = 1
        While thisList.Exists(Function(m) m.Sequence = number)
            number += 1
        End While
        Return number
    End Function

    Public Function Exists(ByVal thisList As List(Of CryptoStaticMap)) As Integer Implements ICommandBuilder(Of CryptoStaticMap).Exists
        Return thisList.FindIndex(Function(m) m.Name = Name AndAlso m.Sequence = Sequence)
    End Function

    Public Function GetCommands(ByVal newList As List(Of CryptoStaticMap), ByVal oldList As List(Of CryptoStaticMap)) As ArrayList Implements ICommandBuilder(Of CryptoStaticMap).GetCommands
        Return CommandDiff.GetCommands(newList, oldList, Function(m) "no crypto map " & m.Name & " " & m.Sequence)
    End Function

    Public Function GetCommands(ByVal thisItem As CryptoStaticMap) As ArrayList Implements ICommandBuilder(Of CryptoStaticMap).GetCommands
        Return GetCommands(thisItem, New List(Of CryptoStaticMap))
    End Function

    ''' <summary>
    ''' The "crypto map NAME SEQ ipsec-isakmp" block with its description, peer, transform set
    ''' and match address, when the entry is new or changed.
    ''' </summary>
    Public Function GetCommands(ByVal thisItem As CryptoStaticMap, ByVal thisList As List(Of CryptoStaticMap)) As ArrayList Implements ICommandBuilder(Of CryptoStaticMap).GetCommands
        Dim ar As New ArrayList
        Dim idx As Integer = thisItem.Exists(thisList)
        If idx >= 0 AndAlso thisList(idx).Block.SequenceEqual(thisItem.Block) Then Return ar
        ar.AddRange(thisItem.Block)
        Return ar
    End Function

    Private Function Block() As List(Of String)
        Dim lines As New List(Of String)
        lines.Add("crypto map " & Name & " " & Sequence & " ipsec-isakmp")
        If Description <> "" Then lines.Add(" description " & Description)
        If Peer <> "" Then lines.Add(" set peer " & Peer)
        If TransformSet IsNot Nothing AndAlso TransformSet.Name IsNot Nothing Then
            lines.Add(" set transform-set " & TransformSet.Name)
        ElseIf TransformSetText <> "" Then
            lines.Add(" set transform-set " & TransformSetText)
        End If
        If MatchAddress IsNot Nothing AndAlso MatchAddress.Name <> "" Then lines.Add(" match address " & MatchAddress.Name)
        lines.Add("exit")
        Return lines
    End Function

End Class

''' <summary>
''' The router's crypto configuration: maps, IKE policies and keys, transform sets.
''' </summary>
<System.Serializable()> _
Public Class Crypto

    Public Property CryptoStaticMaps() As New List(Of CryptoStaticMap)
    Public Property CryptoDynamicMaps() As New List(Of CryptoDynamicMap)
    Public Property IKEPolicies() As New List(Of IKEPolicy)
    Public Property IKEKeys() As New List(Of IKEKey)
    Public Property TransformSets() As New List(Of TransformSet)

End Class

''' <summary>
''' A dynamic crypto map entry. An entry without a name is shown by the dynamic map it refers to.
''' </summary>
<System.Serializable()> _
Public Class CryptoDynamicMap

    Public Property Name() As String
    Public Property Sequence() As Integer
    Public Property DynamicMapName() As CryptoDynamicMap

End Class

''' <summary>
''' A pre-shared IKE key and the peer address it belongs to ("0.0.0.0" for any peer).
''' </summary>
<System.Serializable()> _
Public Class IKEKey

    Public Property Key() As String = ""
    Public Property IPAddress() As String = ""

    ''' <summary>The first key of thisList for the address, or Nothing.</summary>
    Public Shared Function GetKeyByAddress(ByVal address As String, ByVal thisList As List(Of IKEKey)) As IKEKey
        Return thisList.Find(Function(k) k.IPAddress = address)
    End Function

End Class

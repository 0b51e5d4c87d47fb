''' <summary>
''' The type of a GRE tunnel interface: the interface it starts from, the address it runs to and
''' the crypto map applied to it.
''' </summary>
<ComClass(), System.Serializable()> _
Public Class Tunnel
    Implements IInterfaceType

    Public Property TunnelSource() As InterfaceZ
    Public Property TunnelDestination() As IPAddress = New IPAddress
    Public Property AppliedCryptoMap() As CryptoStaticMap

    Public ReadOnly Property TypeName() As String Implements IInterfaceType.TypeName
        Get
            Return "Tunnel"
        End Get
    End Property

    ''' <summary>Equal to another Tunnel with the same destination address.</summary>
    Public Function ValueEquals(ByVal obj As IInterfaceType) As Boolean Implements IInterfaceType.ValueEquals
        If Not TypeOf obj Is Tunnel Then Return False
        Return TunnelDestination.ValueEquals(CType(obj, Tunnel).TunnelDestination)
    End Function

End Class

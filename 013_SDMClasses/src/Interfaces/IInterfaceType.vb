''' <summary>
''' The kind of an interface (Ethernet, FastEthernet, Serial, Tunnel), held in InterfaceZ.Type.
''' </summary>
Public Interface IInterfaceType
    ReadOnly Property TypeName() As String
    Function ValueEquals(ByVal obj As IInterfaceType) As Boolean
End Interface

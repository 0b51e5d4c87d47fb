''' <summary>
''' A routing process held in Router.RoutingProtocols. EIGRP implements it.
''' </summary>
Public Interface IRoutingProtocol
    Property ProtocolName() As String
    Function GetCommands(ByVal thisItem As Object) As ArrayList
    Function Clone() As IRoutingProtocol
    Function GetSummaryForGRE() As List(Of String)
End Interface

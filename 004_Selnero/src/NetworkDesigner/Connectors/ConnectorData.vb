Namespace NetworkDesigner.Connectors

    ''' <summary>
    ''' What a topology keeps of one connection: its type (a ConnectorTypes name) and its devices.
    ''' </summary>
    Public Class ConnectorData
        Public ConnectorType As String
        Public Devices As New ArrayList
        Public HiddenByRevisor As Boolean
    End Class

    ''' <summary>
    ''' A connection between two devices; Reversed is set by Topology.GetConnectorData.
    ''' </summary>
    Public Class TwoPointConnectorData
        Inherits ConnectorData
        Public Reversed As Boolean

        Public Sub New(ByVal _ConnectorType As String, ByVal _FirstDevice As Object, ByVal _SecondDevice As Object)
            ConnectorType = _ConnectorType
            Devices.Add(_FirstDevice)
            Devices.Add(_SecondDevice)
        End Sub
    End Class

    ''' <summary>
    ''' The routers joined through one frame relay cloud, and the line of each.
    ''' </summary>
    Public Class FrameRelayConnectorData
        Inherits ConnectorData
        Public CloudID As Integer
        Public Lines As ArrayList

        Public Sub New(ByVal _CloudID As Integer, ByVal _Lines As ArrayList)
            ConnectorType = ConnectorTypes.FrameRelay.ToString
            CloudID = _CloudID
            Lines = _Lines
        End Sub
    End Class

End Namespace

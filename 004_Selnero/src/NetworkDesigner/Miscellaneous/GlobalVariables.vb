Namespace NetworkDesigner.Miscellaneous

    Public Module GlobalVariables
        ''' <summary>
        ''' True while the mouse is over a topology.
        ''' </summary>
        Public mouseIsInsideTopologyArea As Boolean
        ''' <summary>
        ''' The one frame relay dialog, opened from New Connection.
        ''' </summary>
        Public ReadOnly Property FrameRelayConnectionsDialog() As FrameRelayConnections
            Get
                If m_FrameRelayConnectionsDialog Is Nothing Then
                    m_FrameRelayConnectionsDialog = New FrameRelayConnections
                End If
                Return m_FrameRelayConnectionsDialog
            End Get
        End Property
        Private m_FrameRelayConnectionsDialog As FrameRelayConnections
    End Module

End Namespace

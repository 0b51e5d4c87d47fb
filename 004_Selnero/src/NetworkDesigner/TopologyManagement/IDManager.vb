Namespace NetworkDesigner.TopologyManagement

    ''' <summary>
    ''' Hands out the IDs of a topology's children: 1, 2, 3, ... never twice.
    ''' </summary>
    Public Class IDManager
        Private m_LastID As Integer = 0

        Public Function GenerateID() As Integer
            m_LastID += 1
            Return m_LastID
        End Function
    End Class

End Namespace

' Enumerates connector kinds, numbered from Ethernet at 0 to None at 5.
Namespace NetworkDesigner.Connectors

    Public Enum ConnectorTypes
        Ethernet
        Console
        ISDN
        Serial
        FrameRelay
        None
    End Enum

End Namespace

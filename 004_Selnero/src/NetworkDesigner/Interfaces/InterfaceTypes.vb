' Enumerates interface kinds, numbered from Ethernet at 0 to Serial at 5.
Namespace NetworkDesigner.Interfaces

    Public Enum InterfaceTypes
        Ethernet
        FastEthernet
        GigabitEthernet
        Console
        BRI
        Serial
    End Enum

End Namespace

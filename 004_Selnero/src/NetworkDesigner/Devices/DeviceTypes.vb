' Enumerates device kinds; Switch is bracketed because it is a Visual Basic keyword.
Namespace NetworkDesigner.Devices

    Public Enum DeviceTypes
        Router
        [Switch]
        PC
        Cloud
    End Enum

End Namespace

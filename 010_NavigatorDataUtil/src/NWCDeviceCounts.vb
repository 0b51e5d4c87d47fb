''' <summary>
''' Plain value holder for a total device count plus router, switch and PC counts.
''' </summary>
Public Structure NWCDeviceCounts
    Public TotalDevices As Integer
    Public RouterCount As Integer
    Public SwitchCount As Integer
    Public PCCount As Integer
End Structure

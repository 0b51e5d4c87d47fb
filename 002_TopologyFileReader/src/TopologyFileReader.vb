' Loads network devices from an INI-style topology file into the public devices list. The
' constructor stores the path and creates an empty list. Read then takes three counts from the
' General section and turns each numbered section into a Device.
Imports Org.Mentalis.Files ' bibliothek zum lesen der Ini-datei
Public Class TopologyFileReader
    Public devices As ArrayList
    Private _pathToTopFile As String
    Public Property pathToTopologyFile() As String
        Get
            Return _pathToTopFile

        End Get
        Set(ByVal Value As String)
            _pathToTopFile = Value
        End Set
    End Property

    Public Sub New(ByVal pathToTopologyFile As String)
        devices = New ArrayList()
        _pathToTopFile = pathToTopologyFile
    End Sub

    ''' <summary>
    ''' Returns False if any read throws; devices added before the failure stay in the list. The
    ''' list is never cleared, so calling Read twice appends a second copy of every device.
    ''' </summary>
    Public Function Read() As Boolean
        'Parsen des Contents (IniDokument)


        Dim ini As IniReader = New IniReader(_pathToTopFile)

        'einlesen der Routereinträge
        Dim temp As String = "General"
        ' The reader is created before this Try, so an error there reaches the caller instead of
        ' giving False.
        Try

            'ziele (devices) parsen

            Dim countOfRouter As Integer = ini.ReadInteger(temp, "NumberOfRouters", 0)
            Dim countOfSwitches As Integer = ini.ReadInteger(temp, "NumberOfSwitches", 0)
            Dim countOfPCs As Integer = ini.ReadInteger(temp, "NumberOfPCs", 0)

            Dim i As Integer
            'Routers
            For i = 1 To countOfRouter
                temp = "Router" & i
                Dim device As Device = New Device()
                device.deviceType = Device.DeviceTypeEnum.ROUTER
                ' Missing keys fall back to empty strings, so an absent section still adds a
                ' Device with blank fields.
                device.deviceName = ini.ReadString(temp, "Devicename", "")
                device.series = ini.ReadString(temp, "Series", "")
                device.model = ini.ReadString(temp, "Model", "")
                devices.Add(device)

            Next
            'Switches
            For i = 1 To countOfSwitches
                temp = "Switch" & i
                Dim device As Device = New Device()
                device.deviceType = Device.DeviceTypeEnum.SWITCH
                device.deviceName = ini.ReadString(temp, "Devicename", "")
                device.series = ini.ReadString(temp, "Series", "")
                device.model = ini.ReadString(temp, "Model", "")
                devices.Add(device)

            Next
            'PCs
            For i = 1 To countOfPCs
                temp = "PC" & i
                Dim device As Device = New Device()
                device.deviceType = Device.DeviceTypeEnum.PC
                device.deviceName = ini.ReadString(temp, "Devicename", "")
                device.series = ini.ReadString(temp, "Series", "")
                device.model = ini.ReadString(temp, "Model", "")
                devices.Add(device)

            Next
        Catch ex As Exception

            Return False

        End Try

        Return True
    End Function

End Class

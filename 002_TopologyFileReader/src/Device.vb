''' <summary>
''' Holds one network device read from a topology file: its name, series, model and kind. Each
''' property only stores and returns its private field, with no checks. The enum lists router,
''' switch and PC; NONE is 0, so a new Device reports NONE until deviceType is set.
''' </summary>
Public Class Device
    Private _deviceName As String
    Private _deviceType As DeviceTypeEnum
    Private _series As String
    Private _model As String

    Public Property deviceName() As String
        Get
            Return _deviceName
        End Get
        Set(ByVal Value As String)
            _deviceName = Value
        End Set
    End Property

    Public Property series() As String
        Get
            Return _series
        End Get
        Set(ByVal Value As String)
            _series = Value
        End Set
    End Property

    Public Property model() As String
        Get
            Return _model
        End Get
        Set(ByVal Value As String)
            _model = Value
        End Set
    End Property

    Public Property deviceType() As DeviceTypeEnum
        Get
            Return _deviceType
        End Get
        Set(ByVal Value As DeviceTypeEnum)
            _deviceType = Value
        End Set
    End Property

    Public Enum DeviceTypeEnum
        ROUTER = 1
        [SWITCH] = 2
        PC = 3
        NONE = 0
    End Enum

End Class

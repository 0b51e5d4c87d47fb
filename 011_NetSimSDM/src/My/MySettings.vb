Namespace My

    ''' <summary>
    ''' The program's settings (no settings file shipped with it): whether the commands are shown
    ''' before they are delivered, and where the simulator listens on this machine.
    ''' </summary>
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' The one shared instance, wrapped by ApplicationSettingsBase.Synchronized so that reads
        ''' and writes from several threads are serialized.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        ''' <summary>
        ''' User-scoped, so a saved value belongs to each user; True is used until one is saved.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("True")> _
        Public Property Preferences_Preview() As Boolean
            Get
                ' The indexer looks the value up by its setting name, so the string must match the
                ' property name exactly.
                Return CType(Me("Preferences_Preview"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("Preferences_Preview") = value
            End Set
        End Property

        ''' <summary>
        ''' Defaults to the local machine's loopback address; IPCGateway connects here and Main
        ''' names it when the connection fails.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")> _
        Public Property SimulatorHost() As String
            Get
                Return CType(Me("SimulatorHost"), String)
            End Get
            Set(ByVal value As String)
                Me("SimulatorHost") = value
            End Set
        End Property

        ''' <summary>
        ''' The TCP port paired with SimulatorHost; 5001 is used until a user value is saved.
        ''' </summary>
        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("5001")> _
        Public Property SimulatorPort() As Integer
            Get
                Return CType(Me("SimulatorPort"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SimulatorPort") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' HideModuleName lets code write My.Settings without naming this module.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty
        ''' <summary>
        ''' Hands out the shared Default instance, so every caller reads and writes the same
        ''' settings.
        ''' </summary>
        Friend ReadOnly Property Settings() As Global.NetSimSDM.My.MySettings
            Get
                Return Global.NetSimSDM.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

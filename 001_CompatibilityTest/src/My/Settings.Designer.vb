Option Strict On
Option Explicit On


Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public ReadOnly Property DisplayAppPortsButton() As Boolean
            Get
                Return CType(Me("DisplayAppPortsButton"),Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("srv1:1433,srv2:80")>  _
        Public ReadOnly Property HostPortPairs() As String
            Get
                Return CType(Me("HostPortPairs"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\Selnero Software")>  _
        Public ReadOnly Property PathPart_CompanyName() As String
            Get
                Return CType(Me("PathPart_CompanyName"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\NetSim")>  _
        Public ReadOnly Property PathPart_SoftwareName() As String
            Get
                Return CType(Me("PathPart_SoftwareName"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\NetSim CCNP")>  _
        Public ReadOnly Property PathPart_OLDCCNPSoftwareName() As String
            Get
                Return CType(Me("PathPart_OLDCCNPSoftwareName"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("\NetSim CCNA")>  _
        Public ReadOnly Property PathPart_OLDCCNASoftwareName() As String
            Get
                Return CType(Me("PathPart_OLDCCNASoftwareName"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Java,SQL")>  _
        Public ReadOnly Property Filter_InstallNames() As String
            Get
                Return CType(Me("Filter_InstallNames"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public ReadOnly Property ExcludeProcess_Regexps() As String
            Get
                Return CType(Me("ExcludeProcess_Regexps"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("navigator, selnero_netsim")>  _
        Public ReadOnly Property Filter_ProcessNames() As String
            Get
                Return CType(Me("Filter_ProcessNames"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.CompatibilityTest.My.MySettings
            Get
                Return Global.CompatibilityTest.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

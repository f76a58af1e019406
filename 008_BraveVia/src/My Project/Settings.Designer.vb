Namespace My

    ''' <summary>
    ''' The program's settings (app.config, section BraveVia.My.MySettings): the addresses of the
    ''' publisher's sites that the code names. Their defaults are the code's addresses; the config file
    ''' shipped beside the program points them at this machine's stand-in (stubs/UpdateServer).
    ''' </summary>
    Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared ReadOnly m_Default As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default] As MySettings
            Get
                Return m_Default
            End Get
        End Property

        ''' <summary>Site of the update configs and of the maintenance verification.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.majlogiciels.example")>
        Public ReadOnly Property SiteMaJ As String
            Get
                Return CStr(Me("SiteMaJ"))
            End Get
        End Property

        ''' <summary>Site of the update files (main window) and of the update notes.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.editeur-logiciels.example")>
        Public ReadOnly Property SiteEditeurLogiciels As String
            Get
                Return CStr(Me("SiteEditeurLogiciels"))
            End Get
        End Property

        ''' <summary>Site of the "more information" link of the announcement.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("http://www.editeur.example")>
        Public ReadOnly Property SiteEditeur As String
            Get
                Return CStr(Me("SiteEditeur"))
            End Get
        End Property

        ''' <summary>Site the updates are downloaded from.</summary>
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.updates.example")>
        Public ReadOnly Property SiteUpdates As String
            Get
                Return CStr(Me("SiteUpdates"))
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings As Global.BraveVia.My.MySettings
            Get
                Return Global.BraveVia.My.MySettings.Default
            End Get
        End Property
    End Module

End Namespace

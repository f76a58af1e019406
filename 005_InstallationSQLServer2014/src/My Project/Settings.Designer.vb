Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.9.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AdminSQLSERVER")>  _
        Public ReadOnly Property SQLSERVER_Utilisateur() As String
            Get
                Return CType(Me("SQLSERVER_Utilisateur"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_PASSWORD")>  _
        Public ReadOnly Property SQLSERVER_Password() As String
            Get
                Return CType(Me("SQLSERVER_Password"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://download.microsoft.com/download/B/8/5/B856F507-1B8A-4A5F-BCBF-ABEE9C70CA84/ExpressAdv%2032BIT/SQLEXPRADV_x86_FRA.exe")>  _
        Public ReadOnly Property URL_SQLEXPRADV_x86() As String
            Get
                Return CType(Me("URL_SQLEXPRADV_x86"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://download.microsoft.com/download/B/8/5/B856F507-1B8A-4A5F-BCBF-ABEE9C70CA84/ExpressAdv%2064BIT/SQLEXPRADV_x64_FRA.exe")>  _
        Public ReadOnly Property URL_SQLEXPRADV_x64() As String
            Get
                Return CType(Me("URL_SQLEXPRADV_x64"),String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LDAP://127.0.0.1:3389/dc=exemple,dc=local")>  _
        Public ReadOnly Property LDAP_Chemin() As String
            Get
                Return CType(Me("LDAP_Chemin"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.InstallationSQLServer2014.My.MySettings
            Get
                Return Global.InstallationSQLServer2014.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

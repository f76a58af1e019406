Namespace My

    ' My.Settings of UpdateIndexBTP (Settings.settings): Help is the RTF text of the help pane.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("{\rtf1\ansi\deff0{\fonttbl{\f0 Tahoma;}}\f0\fs16 1. Fichier : choisissez le fichier XLSX des index (...), chargez-le, modifiez-le, enregistrez-le.\par 2. Mappage : num\'e9ro de la colonne de chaque information (1 = A) ; la 1\'e8re ligne porte les dates.\par 3. D\'e9ployer XML : cr\'e9e le fichier XML et le d\'e9pose dans le dossier FTP indiqu\'e9.\par}")>
        Public ReadOnly Property Help() As String
            Get
                Return CType(Me("Help"), String)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.UpdateIndexBTP.My.MySettings
            Get
                Return Global.UpdateIndexBTP.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

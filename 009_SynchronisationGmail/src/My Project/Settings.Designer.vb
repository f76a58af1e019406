Namespace My

    ' My.Settings of SynchronisationGmail (Settings.settings, app.config): the ERP connection string
    ' and the options that the program hands to the synchronisation dialogs.
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()), MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Data Source=127.0.0.1,1433;Initial Catalog=Valnenia3;User ID=sa;Password=sa"),
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.ConnectionString)>
        Public ReadOnly Property Valnenia3ConnectionString() As String
            Get
                Return CType(Me("Valnenia3ConnectionString"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("compte.demo@exemple.local")>
        Public ReadOnly Property GmailLogin() As String
            Get
                Return CType(Me("GmailLogin"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("demo")>
        Public ReadOnly Property GmailPassword() As String
            Get
                Return CType(Me("GmailPassword"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>
        Public ReadOnly Property CategorieValneniaASynchroniser() As Integer
            Get
                Return CType(Me("CategorieValneniaASynchroniser"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property SynchroniserContactsArchives() As Boolean
            Get
                Return CType(Me("SynchroniserContactsArchives"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property SynchroniserInterlocuteurs() As Boolean
            Get
                Return CType(Me("SynchroniserInterlocuteurs"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property AjouterContactsGmailDansValnenia() As Boolean
            Get
                Return CType(Me("AjouterContactsGmailDansValnenia"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property SupprimerContactsValneniaDansGmail() As Boolean
            Get
                Return CType(Me("SupprimerContactsValneniaDansGmail"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public ReadOnly Property ChargerPhotoDansGmail() As Integer
            Get
                Return CType(Me("ChargerPhotoDansGmail"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("2")>
        Public ReadOnly Property ChargerPhotoDansValnenia() As Integer
            Get
                Return CType(Me("ChargerPhotoDansValnenia"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("0")>
        Public ReadOnly Property DelaiMinutesEntreSynchro() As Integer
            Get
                Return CType(Me("DelaiMinutesEntreSynchro"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("1")>
        Public ReadOnly Property TimeoutSecondes() As Integer
            Get
                Return CType(Me("TimeoutSecondes"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property PeutAjouterContact() As Boolean
            Get
                Return CType(Me("PeutAjouterContact"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property PeutModifierContact() As Boolean
            Get
                Return CType(Me("PeutModifierContact"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("ADMIN")>
        Public ReadOnly Property UtilisateurEnCours() As String
            Get
                Return CType(Me("UtilisateurEnCours"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property OutlookDossiersSynchronisation() As String
            Get
                Return CType(Me("OutlookDossiersSynchronisation"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("")>
        Public ReadOnly Property OutlookDossierAjoutContact() As String
            Get
                Return CType(Me("OutlookDossierAjoutContact"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property OutlookAjouterContactsDansOutlook() As Boolean
            Get
                Return CType(Me("OutlookAjouterContactsDansOutlook"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("True")>
        Public ReadOnly Property OutlookAjouterContactsDansValnenia() As Boolean
            Get
                Return CType(Me("OutlookAjouterContactsDansValnenia"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property OutlookSupprimerContactsDansOutlook() As Boolean
            Get
                Return CType(Me("OutlookSupprimerContactsDansOutlook"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property OutlookSynchroniserContactsArchives() As Boolean
            Get
                Return CType(Me("OutlookSynchroniserContactsArchives"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("Valnenia")>
        Public ReadOnly Property CalendrierNom() As String
            Get
                Return CType(Me("CalendrierNom"), String)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public ReadOnly Property CalendrierPeriodeAvant() As Integer
            Get
                Return CType(Me("CalendrierPeriodeAvant"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("4")>
        Public ReadOnly Property CalendrierPeriodeApres() As Integer
            Get
                Return CType(Me("CalendrierPeriodeApres"), Integer)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property CalendrierNePasTraiterRecurrents() As Boolean
            Get
                Return CType(Me("CalendrierNePasTraiterRecurrents"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property CalendrierJamaisSupprimerDansValnenia() As Boolean
            Get
                Return CType(Me("CalendrierJamaisSupprimerDansValnenia"), Boolean)
            End Get
        End Property

        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("False")>
        Public ReadOnly Property CalendrierDescriptionInfosValnenia() As Boolean
            Get
                Return CType(Me("CalendrierDescriptionInfosValnenia"), Boolean)
            End Get
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleName()>
    Friend Module MySettingsProperty
        Friend ReadOnly Property Settings() As Global.Synchronisation_Gmail.My.MySettings
            Get
                Return Global.Synchronisation_Gmail.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace

' The caller's part of the contacts dialog: the Contacts page's button opens Synchronisation_Contact
' with the options, the account and the ERP connection taken from this program's settings (Gmail
' mode when a Google account is set, else Outlook mode).
Imports System.Data.SqlClient

Partial Class FrmPrincipal

    ''' <summary>
    ''' Both option sets are filled whatever the mode, so the dialog gets Gmail and Outlook settings
    ''' alike and the mode alone decides which side it syncs.
    ''' </summary>
    Private Sub BtnSynchroContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSynchroContact.Click
        Dim s As My.MySettings = My.Settings
        ' A login that is empty or only spaces (e.g. "  " trims to "") selects Outlook mode; any
        ' other text selects Gmail mode.
        Dim mode As Synchronisation_Contact.tModeSynchro = If(s.GmailLogin.Trim() = "", Synchronisation_Contact.tModeSynchro.Outlook, Synchronisation_Contact.tModeSynchro.GMail)
        ' This one connection object is handed both to the dialog (InformationsServeur) and to the
        ' Outlook options (sqlConnexion), so both work through the same SqlConnection.
        Dim connexion As New SqlConnection(s.Valnenia3ConnectionString)
        Using dialogue As New Synchronisation_Contact(SkinenCours, mode)
            dialogue.ConnexionSql = s.Valnenia3ConnectionString
            dialogue.InformationsServeur = connexion
            dialogue.PeutAjouterContact = s.PeutAjouterContact
            dialogue.PeutModifierContact = s.PeutModifierContact
            dialogue.IdCategorieValneniaASynchroniser = s.CategorieValneniaASynchroniser
            ' sOptionsSynchroContactGmail is a Structure, so assigning it to
            ' mOptionsSynchroContactGmail copies it; every field must be set before that
            ' assignment, as later changes to options would not reach the dialog.
            Dim options As New sOptionsSynchroContactGmail
            options.Login = s.GmailLogin
            options.Password = s.GmailPassword
            options.intCategorieValneniaASynchroniser = s.CategorieValneniaASynchroniser
            options.blnSynchroniserContactsArchives = s.SynchroniserContactsArchives
            options.blnSynchroniserInterlocuteurs = s.SynchroniserInterlocuteurs
            options.blnAjouterlesContactsGmailDansValnenia = s.AjouterContactsGmailDansValnenia
            options.blnSupprimerlesContactsValneniaDansGmail = s.SupprimerContactsValneniaDansGmail
            ' The stored integer is cast to tOptionsTransfertImage without a range check: 0
            ' Jamais, 1 SeulementSiVide, 2 Toujours; any other number passes through as an unnamed
            ' enum value.
            options.ChargerPhotoDansGmail = CType(s.ChargerPhotoDansGmail, tOptionsTransfertImage)
            options.ChargerPhotoDansValnenia = CType(s.ChargerPhotoDansValnenia, tOptionsTransfertImage)
            options.Delai_Minutes_Entre_Synchro = s.DelaiMinutesEntreSynchro
            options.intTimeout = s.TimeoutSecondes
            dialogue.mOptionsSynchroContactGmail = options
            ' Also a Structure, copied when assigned to InformationsOutlook, so it too is filled
            ' completely first.
            Dim outlook As New InformationsSynchronisationOutlook
            outlook.strDossierASynchroniser = s.OutlookDossiersSynchronisation
            outlook.strDossierAjoutContact = s.OutlookDossierAjoutContact
            outlook.blnAjouterContactDansOutlook = s.OutlookAjouterContactsDansOutlook
            outlook.blnAjouterContactDansValnenia = s.OutlookAjouterContactsDansValnenia
            outlook.blnSupprimerContactOutlook = s.OutlookSupprimerContactsDansOutlook
            outlook.blnSynchroniserContactsArchives = s.OutlookSynchroniserContactsArchives
            outlook.sqlConnexion = connexion
            outlook.strUtilisateurEnCours = s.UtilisateurEnCours
            dialogue.InformationsOutlook = outlook
            ' Modal: the method waits here until the dialog closes, then the Using block disposes
            ' it.
            dialogue.ShowDialog(Me)
        End Using
    End Sub

End Class

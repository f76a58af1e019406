' Types that the ERP's main window (MDIValnenia) gives the synchronisation dialogs, as they read them.
Imports System.Data.SqlClient

Public Module MDIValnenia

    ''' <summary>When a contact's photo is copied to the other side.</summary>
    Public Enum tOptionsTransfertImage
        Jamais
        SeulementSiVide
        Toujours
    End Enum

    ''' <summary>Which address is the postal one (CONTACT.Type_AdressePostale).</summary>
    Public Enum tTypeAdressePostale
        Professionnelle = 0
        Personnelle = 1
        Autre = 2
    End Enum

    ''' <summary>The user's options for the contacts ⇄ Gmail synchronisation.</summary>
    Public Structure sOptionsSynchroContactGmail
        Public Login As String
        Public Password As String
        Public intCategorieValneniaASynchroniser As Integer
        Public blnSynchroniserContactsArchives As Boolean
        Public blnSynchroniserInterlocuteurs As Boolean
        Public blnAjouterlesContactsGmailDansValnenia As Boolean
        Public blnSupprimerlesContactsValneniaDansGmail As Boolean
        Public ChargerPhotoDansGmail As tOptionsTransfertImage
        Public ChargerPhotoDansValnenia As tOptionsTransfertImage
        Public Delai_Minutes_Entre_Synchro As Integer
        Public intTimeout As Integer
    End Structure

    ''' <summary>
    ''' The user's options for the contacts ⇄ Outlook synchronisation: the six fields that the ERP's
    ''' user (cls_Utilisateur.SynchronisationOutlook) keeps, with the connection and the user.
    ''' </summary>
    Public Structure InformationsSynchronisationOutlook
        Public strDossierASynchroniser As String
        Public blnSynchroniserContactsArchives As Boolean
        Public blnAjouterContactDansOutlook As Boolean
        Public blnAjouterContactDansValnenia As Boolean
        Public blnSupprimerContactOutlook As Boolean
        Public strDossierAjoutContact As String
        Public sqlConnexion As SqlConnection
        Public strUtilisateurEnCours As String
    End Structure

End Module

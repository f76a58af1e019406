' Types and members of Synchronisation_Contact that its parts use and do not hold.
Partial Public Class Synchronisation_Contact

    Public Enum tModeSynchro
        GMail
        Outlook
    End Enum

    ''' <summary>The steps that RafraichirAvancement shows.</summary>
    Public Enum tEtatAvancement
        Outlook_Initialisation
        Outlook_RechercheDossier
        Outlook_Synchronisation
        Outlook_SynchronisationTermine
        Outlook_DemarrerSynchronisationValnenia
        Avancement
        Fin
        FinAvecErreur
        GMail_Initialisation
        GMail_ErreurConnexion
        GMail_RechercheDuGroupe
        GMail_TransfertDesContacts
        GMail_DemarrageSynchronisation
    End Enum

    Private Delegate Sub Synchronisation_Refresh(ByVal _Etat As tEtatAvancement, ByVal _Nombre As Integer)

    Private Enum TypeInfoAdresse
        Rue
        CP
        Ville
    End Enum

    Private Structure tNomComplet
        Public str_Titre As String
        Public str_Nom As String
        Public str_Prenom As String
    End Structure

    ''' <summary>
    ''' True when the account's last synchronisation is less than a minute old, or when the account
    ''' can't be found in SYNCHRO_GMAIL (the lookup has told the user).
    ''' </summary>
    Private Function DateLastSynchroInferieureUneMinute() As Boolean
        Dim derniere As Date = DateDerniere_Synchro
        If IdCompteEncours = -1 Then Return True
        Return derniere <> Nothing AndAlso Now.Subtract(derniere).TotalMinutes < 1
    End Function

End Class

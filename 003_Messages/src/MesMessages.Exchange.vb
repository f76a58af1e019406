Imports Microsoft.Exchange.WebServices.Data

Partial Public Class MesMessages

    Private m_Notifications_Exchange As StreamingSubscriptionConnection

    ''' <summary>
    ''' Opens the Exchange session of an Exchange account (Nothing for the other accounts, or when
    ''' the server can't be found, the reason in GetLastErrorConnexion): the address and the mail
    ''' password as credentials, the server found by AutodiscoverUrl, and new mail of the inbox
    ''' followed through a streaming subscription (OnNotificationEvent, OnSubscriptionError,
    ''' OnDisconnect).
    ''' </summary>
    Private Function Connecter_Exchange() As ExchangeService
        Dim Utilisateur As cls_Utilisateur = m_Connexion_Valnenia.Utilisateur
        If Utilisateur Is Nothing OrElse Utilisateur.TypeMail <> cls_Utilisateur.TtypeMail.Exchange Then Return Nothing
        Dim Service As New ExchangeService(ExchangeVersion.Exchange2010_SP1)
        Service.Credentials = New WebCredentials(Utilisateur.Mail, Utilisateur.Password_Serveur_POP)
        If Not AutodiscoverUrl(Service, Utilisateur) Then
            Defaut.DefinirErreurConnexion("Impossible de se connecter au serveur Exchange", "Le serveur du compte " & Utilisateur.Mail & " est introuvable.")
            Return Nothing
        End If
        Try
            Dim Abonnement As StreamingSubscription = Service.SubscribeToStreamingNotifications({New FolderId(WellKnownFolderName.Inbox)}, EventType.NewMail, EventType.Created, EventType.Moved)
            m_Notifications_Exchange = New StreamingSubscriptionConnection(Service, 30)
            m_Notifications_Exchange.AddSubscription(Abonnement)
            AddHandler m_Notifications_Exchange.OnNotificationEvent, AddressOf OnNotificationEvent
            AddHandler m_Notifications_Exchange.OnSubscriptionError, AddressOf OnSubscriptionError
            AddHandler m_Notifications_Exchange.OnDisconnect, AddressOf OnDisconnect
            m_Notifications_Exchange.Open()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Connecter_Exchange", MessageBoxIcon.Hand)
        End Try
        Return Service
    End Function

End Class

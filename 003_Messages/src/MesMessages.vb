' Manages one user's mail session: it loads display options from the registry, identifies the user
' in SQL Server, connects to IMAP, Exchange or SMTP on demand, sends messages and tracks open
' message windows. The constructor runs Initialiser, which reads options, loads the user row and
' user list, registers the machine name, resolves folder paths, empties the temp folder and fills
' the contact, interlocutor and AFFAIRE tables that each window receives. The IMAP and Exchange
' properties create their connections on first read, and the IMAP ones reconnect when a NOOP
' fails. Envoyer composes and sends through Creer_Mail on a worker thread, then records a copy
' through AjouterElementEnvoye. CalculerNombreThread counts sends in progress and raises
' FinEnvoiMessage at zero. Windows opened by Afficher or NouveauMessage stay in m_FenetresOuvertes
' until their MessageClosed event removes them.
Imports System.IO
Imports Microsoft.Exchange.WebServices.Data
Imports Microsoft.Exchange.WebServices.Autodiscover
Imports System.Threading
Imports DevExpress.XtraEditors


''' <summary>
''' Classe permettant de récupérer, d'envoyer et de créer de nouveaux messages.
''' </summary>
Partial Public Class MesMessages : Implements IDisposable
    ''' <summary>
    ''' Caption passed to MessageErreur by the error handlers, so error dialogs show which class
    ''' failed.
    ''' </summary>
    Private Const MSG_TITLE As String = "Classe [MesMessages]"
    ''' <summary>
    ''' Holds the SQL connection, the current cls_Utilisateur, the server and database names and the
    ''' folder paths resolved in Initialiser. The send, display, folder and registration methods
    ''' read the user's mail settings (account type, SMTP host, port, SSL, address) from here.
    ''' </summary>
    Private m_Connexion_Valnenia As Defaut.tConnexion
    ''' <summary>
    ''' Filled from registry values in Initialiser and written back by EnregistrerParametres.
    ''' PositionApercu, PositionSplitter and AppliquerNouveauxParametres change it in memory only.
    ''' </summary>
    Private m_Options As Defaut.tOptions
    ''' <summary>
    ''' User list loaded once by Fonctions.Lister_Utilisateur in Initialiser. It stays Nothing when
    ''' that step fails. Each message window receives it, and DefinirUtilisateur searches it before
    ''' querying the database.
    ''' </summary>
    Private m_User As List(Of cls_Utilisateur)
    ''' <summary>
    ''' The three tables are created empty at construction, so the matching properties never return
    ''' Nothing before Initialiser fills them. Dispose clears and disposes them.
    ''' </summary>
    Private _CONTACT_DataTable As New dst_Contact.CONTACTDataTable
    Private _CONTACT_INTERLOCUTEUR_DataTable As New dst_Contact.CONTACT_INTERLOCUTEURDataTable
    Private _AFFAIRE_DataTable As New dst_Affaire.AFFAIREDataTable
    Private _ListEmailItems As List(Of EmailMessage)
    Private _ListEmailFolders As List(Of Folder)

    Friend m_HeureDerniereSynchronisation As DateTime

    ''' <summary>
    ''' Raised by the connection properties when no connection can be made, with the title and
    ''' content of the last connection error and mode Erreur. The value argument is passed as
    ''' Nothing, which reaches the handler as 0.
    ''' </summary>
    Public Event RafraichirAvancementMessage(_Texte As String, _Valeur As Integer, _Mode As Defaut.tModeRafraichirEtatMessage, _Contenu As String)
    ''' <summary>
    ''' Raised by CalculerNombreThread when the count of sends in progress falls back to zero.
    ''' </summary>
    Public Event FinEnvoiMessage()


    Public Property ListEmailItems() As List(Of EmailMessage)
        Get
            Return _ListEmailItems
        End Get
        Set(ByVal value As List(Of EmailMessage))
            _ListEmailItems = value
        End Set
    End Property

    Public Property ListEmailFolders() As List(Of Folder)
        Get
            Return _ListEmailFolders
        End Get
        Set(ByVal value As List(Of Folder))
            _ListEmailFolders = value
        End Set
    End Property

    ''' <summary>
    ''' Count kept by CalculerNombreThread. It covers sends started by Envoyer and sends that
    ''' windows report through their ThreadEnvoyer event.
    ''' </summary>
    Public ReadOnly Property EnvoisEnCours As Integer
        Get
            Return m_int_NbThreadsEnCours
        End Get
    End Property

    ''' <summary>
    ''' Returns the live list of windows, not a copy. It is Nothing until Afficher or NouveauMessage
    ''' opens the first window.
    ''' </summary>
    Public ReadOnly Property MessagesOuvert As List(Of frm_Message)
        Get
            Return m_FenetresOuvertes
        End Get
    End Property

    Public Property Contacts_Valnenia As dst_Contact.CONTACTDataTable
        Get
            Return _CONTACT_DataTable
        End Get
        Set(ByVal value As dst_Contact.CONTACTDataTable)
            _CONTACT_DataTable = value
        End Set
    End Property

    Public Property Interlocuteurs_Valnenia As dst_Contact.CONTACT_INTERLOCUTEURDataTable
        Get
            Return _CONTACT_INTERLOCUTEUR_DataTable
        End Get
        Set(ByVal value As dst_Contact.CONTACT_INTERLOCUTEURDataTable)
            _CONTACT_INTERLOCUTEUR_DataTable = value
        End Set
    End Property

    Public Property Affaires_Valnenia As dst_Affaire.AFFAIREDataTable
        Get
            Return _AFFAIRE_DataTable
        End Get
        Set(ByVal value As dst_Affaire.AFFAIREDataTable)
            _AFFAIRE_DataTable = value
        End Set
    End Property

    ''' <summary>
    ''' Second IMAP session. Its getter caches and reconnects its own object independently of _Imap,
    ''' so the two properties can hold different sessions.
    ''' </summary>
    Private _Imap_Selection As Chilkat.Imap
    Public Property ConnexionIMAP_Selection() As Chilkat.Imap
        Get
            ' On first read a session is opened. After that, Noop makes a round trip to the
            ' server, and a failed NOOP triggers a full reconnect. The second argument is the
            ' inverse of the user's auto-mark-as-read setting: IndiquerMessageCommeLuAuto = True
            ' passes False.
            If _Imap_Selection Is Nothing Then
                _Imap_Selection = Defaut.Connecter_Imap(m_Connexion_Valnenia, Not Me.Connexion_Valnenia.Utilisateur.IndiquerMessageCommeLuAuto)
            Else
                If Not _Imap_Selection.Noop Then
                    _Imap_Selection = Defaut.Connecter_Imap(m_Connexion_Valnenia, Not Me.Connexion_Valnenia.Utilisateur.IndiquerMessageCommeLuAuto)
                End If
            End If
            ' When Connecter_Imap gives nothing, the event reports the last connection error and
            ' the getter still returns Nothing, so every caller must test the result.
            If _Imap_Selection Is Nothing Then
                Dim Erreur As Defaut.sErrorConnexion = Defaut.GetLastErrorConnexion()
                RaiseEvent RafraichirAvancementMessage(Erreur.Titre, Nothing, Defaut.tModeRafraichirEtatMessage.Erreur, Erreur.Contenu)
            End If
            Return _Imap_Selection
        End Get
        Set(value As Chilkat.Imap)
            _Imap_Selection = value
        End Set
    End Property


    Private _Imap As Chilkat.Imap
    Public Property ConnexionIMAP() As Chilkat.Imap
        Get
            ' Same cache-and-revalidate pattern as ConnexionIMAP_Selection. This is the session
            ' given to windows opened by Afficher and NouveauMessage, and the one
            ' Sortir_Dic_Dossier lists mailboxes from.
            If _Imap Is Nothing Then
                _Imap = Defaut.Connecter_Imap(m_Connexion_Valnenia, Not Me.Connexion_Valnenia.Utilisateur.IndiquerMessageCommeLuAuto)
            Else
                If Not _Imap.Noop Then
                    _Imap = Defaut.Connecter_Imap(m_Connexion_Valnenia, Not Me.Connexion_Valnenia.Utilisateur.IndiquerMessageCommeLuAuto)
                End If
            End If
            If _Imap Is Nothing Then
                Dim Erreur As Defaut.sErrorConnexion = Defaut.GetLastErrorConnexion()
                RaiseEvent RafraichirAvancementMessage(Erreur.Titre, Nothing, Defaut.tModeRafraichirEtatMessage.Erreur, Erreur.Contenu)
            End If
            Return _Imap
        End Get
        Set(value As Chilkat.Imap)
            _Imap = value
        End Set
    End Property

    Private _ExchangeService_Selection As Microsoft.Exchange.WebServices.Data.ExchangeService
    Public Property ConnexionExchange_Selection() As Microsoft.Exchange.WebServices.Data.ExchangeService
        Get
            ' On first read this takes the object from ConnexionExchange itself, so both Exchange
            ' properties refer to the same service until a setter replaces one. Unlike IMAP, no
            ' liveness check is made on later reads.
            If _ExchangeService_Selection Is Nothing Then
                _ExchangeService_Selection = Me.ConnexionExchange
            End If
            If _ExchangeService_Selection Is Nothing Then
                Dim Erreur As Defaut.sErrorConnexion = Defaut.GetLastErrorConnexion()
                RaiseEvent RafraichirAvancementMessage(Erreur.Titre, Nothing, Defaut.tModeRafraichirEtatMessage.Erreur, Erreur.Contenu)
            End If
            Return _ExchangeService_Selection
        End Get
        Set(value As Microsoft.Exchange.WebServices.Data.ExchangeService)
            _ExchangeService_Selection = value
        End Set
    End Property

    Private _ExchangeService As Microsoft.Exchange.WebServices.Data.ExchangeService
    Public Property ConnexionExchange() As Microsoft.Exchange.WebServices.Data.ExchangeService
        Get
            ' Connecter_Exchange is called only while nothing is cached. If it yields Nothing the
            ' field stays Nothing, and the next read tries again.
            If _ExchangeService Is Nothing Then _ExchangeService = Connecter_Exchange()
            Return _ExchangeService
        End Get
        Set(ByVal value As Microsoft.Exchange.WebServices.Data.ExchangeService)
            _ExchangeService = value
        End Set
    End Property

    ''' <summary>
    ''' Runs autodiscover for the user's address with at most four attempts. n is incremented before
    ''' each call. After failures with n = 1, 2 or 3 the thread sleeps 2 seconds and retries. A
    ''' fourth failure (n = 4) leaves the loop with False. In the worst case the calling thread
    ''' blocks for 6 seconds of sleeps plus four server calls. A success sets True and exits at
    ''' once.
    ''' </summary>
    Public Function AutodiscoverUrl(service As Microsoft.Exchange.WebServices.Data.ExchangeService, user As cls_Utilisateur
  ) As Boolean
        Dim ret As Boolean = False
        Dim n As Integer = 0
        While True
            Try
                n = n + 1
                ' The validation callback decides whether autodiscover may follow a redirection
                ' URL returned by the server.
                service.AutodiscoverUrl(user.Mail, New Microsoft.Exchange.WebServices.Autodiscover.AutodiscoverRedirectionUrlValidationCallback(AddressOf Messages.CallbackMethods.CallbackMethods.RedirectionUrlValidationCallback))
                ret = True
            Catch ex As Exception
                If n <= 3 Then
                    Thread.Sleep(2000)
                    Continue While
                End If
            End Try
            Exit While
        End While
        Return ret
    End Function

    ''' <summary>
    ''' Handler for streaming-subscription notifications. Only Created item events load the message
    ''' and hand it to g_Liste_Message, and Moved reloads the whole list. The other event types only
    ''' write a banner to the console.
    ''' </summary>
    Private Sub OnNotificationEvent(sender As Object, args As Microsoft.Exchange.WebServices.Data.NotificationEventArgs)
        Dim subscription As Microsoft.Exchange.WebServices.Data.StreamingSubscription = args.Subscription

        ' Loop through all item-related events.
        For Each notification As Microsoft.Exchange.WebServices.Data.NotificationEvent In args.Events
            Select Case notification.EventType
                Case Microsoft.Exchange.WebServices.Data.EventType.NewMail
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------New Mail:-------------")

                Case Microsoft.Exchange.WebServices.Data.EventType.Created
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------Mail created:-------------")
                    ' A Created notification that is not an item event (a folder event) makes the
                    ' handler return at once, so any later events in the same batch are not
                    ' processed.
                    If TypeOf notification Is Microsoft.Exchange.WebServices.Data.ItemEvent Then

                        Dim itemId As Microsoft.Exchange.WebServices.Data.ItemId = DirectCast(notification, Microsoft.Exchange.WebServices.Data.ItemEvent).ItemId
                        ' The following code illustrates how to retrieve additional

                        ' properties on demand. This method requires an extra call

                        ' to the server.

                        Dim parentFolderId As Microsoft.Exchange.WebServices.Data.FolderId = notification.ParentFolderId
                        Try

                            ' Bind fetches the message from the server, one round trip per created
                            ' item. Any failure is swallowed, so a message that cannot be loaded
                            ' is simply not added.
                            Dim item As Microsoft.Exchange.WebServices.Data.EmailMessage = Microsoft.Exchange.WebServices.Data.EmailMessage.Bind(args.Subscription.Service, itemId)
                            If item IsNot Nothing Then
                                Declaration.g_Liste_Message.NouveauMessage(item)
                            End If
                        Catch ex As Exception

                        End Try

                    Else
                        Exit Sub
                    End If

                Case Microsoft.Exchange.WebServices.Data.EventType.Copied
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------New Copied:-------------")

                Case Microsoft.Exchange.WebServices.Data.EventType.Deleted
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------New Deleted:-------------")

                Case Microsoft.Exchange.WebServices.Data.EventType.FreeBusyChanged
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------New FreeBusyChanged:-------------")

                Case Microsoft.Exchange.WebServices.Data.EventType.Modified
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------New Modified:-------------")

                Case Microsoft.Exchange.WebServices.Data.EventType.Moved
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------New Moved:-------------")
                    ' A move refreshes the whole message list instead of updating a single entry.
                    Declaration.g_Liste_Message.Actualiser()
                Case Microsoft.Exchange.WebServices.Data.EventType.Status
                    System.Console.WriteLine(vbCr + vbLf)
                    System.Console.WriteLine("-------------New Status:-------------")


            End Select
        Next
    End Sub

    Private Sub OnSubscriptionError(sender As Object, args As Microsoft.Exchange.WebServices.Data.SubscriptionErrorEventArgs)
        ' Handle error conditions.
        Try
            ' Let the user know what went wrong.

            MsgBox("Email error")
        Catch ex As System.Exception
            ' Reached only if showing the generic dialog above fails. The subscription error
            ' itself is not inspected.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "OnSubscriptionError", MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub OnDisconnect(sender As Object, args As Microsoft.Exchange.WebServices.Data.SubscriptionErrorEventArgs)
        Try
            ' Clearing the cache forces ConnexionExchange to call Connecter_Exchange again, so
            ' later readers get a new service. _ExchangeService_Selection is not touched and keeps
            ' the previous object.
            _ExchangeService = Nothing
            _ExchangeService = ConnexionExchange
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "OnDisconnect", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Définir la position du menu aperçu.
    ''' </summary>
    Friend WriteOnly Property PositionApercu As Integer
        Set(ByVal _Valeur As Integer)
            ' Stored in memory only. EnregistrerParametres persists it under the PositionApercu
            ' registry value.
            m_Options.Message.PositionApercu = _Valeur
        End Set
    End Property

    ''' <summary>
    ''' Définir la position du splitter de l'aperçu.
    ''' </summary>
    Friend WriteOnly Property PositionSplitter As Integer
        Set(ByVal _Valeur As Integer)
            ' Stored in memory only. EnregistrerParametres persists it as SplitterPositionApercu.
            m_Options.Message.SplitterPositionApercu = _Valeur
        End Set
    End Property


    ''' <summary>
    ''' Définir s'il faut avertir l'utilisateur avant d'ouvrir une pièce jointe, ou si lui spécifie directement le dossier, ou on veut le ramener.
    ''' </summary>
    Friend WriteOnly Property ToujoursDemanderAvantAfficherPJ As Boolean
        Set(ByVal _Valeur As Boolean)
            ' Unlike the options above, this preference is written to the database at once: both
            ' the in-memory user and that login's UTILISATEURS row are updated.
            m_Connexion_Valnenia.Utilisateur.AvertirAvantOuvrirPJ = _Valeur

            ' Opens the shared connection if needed and leaves it open after the update.
            If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()

            ' In VB CInt(True) is -1, so Math.Abs turns True into 1 and False into 0. The only
            ' values placed in the SQL text are therefore 0 or 1, while the login goes in as a
            ' parameter, with Nothing sent as an empty string.
            Using ExecuteCommande As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE UTILISATEURS SET Message_AvertirAvantOuvrirPJ=" & Math.Abs(CInt(_Valeur)) & " WHERE Login = @Login", m_Connexion_Valnenia.Connection)
                ExecuteCommande.Parameters.AddWithValue("@Login", If(m_Connexion_Valnenia.Utilisateur.Login, ""))
                ExecuteCommande.ExecuteNonQuery()
            End Using

        End Set
    End Property


    ''' <summary>
    ''' Accéder aux options de la classe. N'est pas enregistrer tant qu'on appel pas la fonction EnregistrerParametres
    ''' </summary>
    Public Property Options As Defaut.tOptions
        Get
            Return m_Options
        End Get
        Set(ByVal _Valeur As Defaut.tOptions)
            m_Options = _Valeur
        End Set
    End Property

    Public Property Connexion_Valnenia As Defaut.tConnexion
        Get
            Return m_Connexion_Valnenia
        End Get
        Set(ByVal value As Defaut.tConnexion)
            m_Connexion_Valnenia = value
        End Set
    End Property

    ''' <summary>
    ''' Liste des utilisateurs de la base de données évitant une surcharge du serveur.
    ''' </summary>
    Public ReadOnly Property Utilisateurs As List(Of cls_Utilisateur)
        Get
            ' Returns the list cached by Initialiser, or Nothing if the database step failed.
            Return m_User
        End Get
    End Property

    ''' <summary>
    ''' Set to True only when Initialiser reaches its end without an exception escaping to its outer
    ''' handler. The login and machine-registration steps catch their own errors, so True does not
    ''' prove that the user row was read.
    ''' </summary>
    Private m_bln_EstInitialiser As Boolean = False
    Public ReadOnly Property EstInitialise As Boolean
        Get
            Return m_bln_EstInitialiser
        End Get
    End Property

    Public Sub New(_Serveur As String, _Base As String, _Login As String)
        ' Creates the global registry accessor g_o_Registre, which Initialiser and
        ' EnregistrerParametres use. It then seeds the connection with a fresh user that carries
        ' only the login, and runs Initialiser synchronously, so construction waits for the
        ' registry, database and temp-folder work.
        g_o_Registre = New Registre.Registre(True)
        With m_Connexion_Valnenia
            .Utilisateur = New cls_Utilisateur
            .Utilisateur.Login = _Login
            .str_Nom_Serveur = _Serveur
            .str_Nom_Base_Donnees = _Base
        End With

        Initialiser()
    End Sub

    Private Sub Initialiser()
        Try
            ' Each option is read with a default used when the registry value is missing. VB
            ' converts the returned value to the option's type: "11" becomes the size 11, and
            ' "True" or "False" become Booleans.
            m_Options.Message.FontMessageDefaut = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "FontMessage", "Arial", Nothing)
            m_Options.Message.FontTailleMessageDefaut = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "FontTailleMessage", "11", Nothing)
            m_Options.Message.AfficherChampsCc = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "AfficherChampsCc", "True", Nothing)
            m_Options.Message.AfficherChampsCci = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "AfficherChampsCci", "True", Nothing)

            m_Options.Message.PositionApercu = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "PositionApercu", "2", Nothing) ' Défaut on affiche à droite.
            m_Options.Message.SplitterPositionApercu = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "SplitterPositionApercu", "65", Nothing) ' Défaut 65%.

            m_Options.Message.Activer_AffichageNonLu = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Activer_AffichageNonLu", "False", Nothing)
            m_Options.Message.Affichage_NonLu_Font_Family = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_FontFamily", "Arial", Nothing).ToString
            m_Options.Message.Affichage_NonLu_Font_Style = CInt(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_Font_Style", "0", Nothing)) ' Défaut normal
            m_Options.Message.Affichage_NonLu_Font_Taille = CSng(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_Font_Taille", "8", Nothing))
            ' Colours are stored as signed ARGB integers. Color.Black.ToArgb is -16777216, and
            ' EnregistrerParametres writes ToArgb.ToString back, so reading and writing use the
            ' same form.
            m_Options.Message.Affichage_NonLu_Font_Color = System.Drawing.Color.FromArgb(CInt(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_Font_Color", System.Drawing.Color.Black.ToArgb, Nothing)))

            m_Options.Message.Activer_AffichageLu = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Activer_AffichageLu", "False", Nothing)
            m_Options.Message.Affichage_Lu_Font_Family = g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Family", "Arial", Nothing).ToString
            m_Options.Message.Affichage_Lu_Font_Style = CInt(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Style", "0", Nothing)) ' Défaut normal
            m_Options.Message.Affichage_Lu_Font_Taille = CSng(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Taille", "8", Nothing))
            m_Options.Message.Affichage_Lu_Font_Color = System.Drawing.Color.FromArgb(CInt(g_o_Registre.Lire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Color", System.Drawing.Color.Black.ToArgb, Nothing)))

            ' InitialiserDictionnaire runs on its own thread and is never joined, so the rest of
            ' Initialiser does not wait for it.
            Dim Thread_DicoVerification As New System.Threading.Thread(AddressOf Fonctions.InitialiserDictionnaire)
            Thread_DicoVerification.Start()

            'Initialisation de la variable global de connexion m_Connexion_Valnenia et g_Liste_Utilisateur
            Dim lire As Boolean = False
            ' The database steps are tried only when server, database and login are all non-empty.
            ' Otherwise lire stays False and the folder paths are not set, but the temp cleanup,
            ' the background window and the table fills below still run.
            If m_Connexion_Valnenia.str_Nom_Serveur <> "" AndAlso m_Connexion_Valnenia.str_Nom_Base_Donnees <> "" AndAlso m_Connexion_Valnenia.Utilisateur.Login <> "" Then
                Try
                    ' Runs before the connection is opened here; the lines after it use
                    ' m_Connexion_Valnenia.Connection.
                    Fonctions.Lire_Table_Config(m_Connexion_Valnenia, Me)

                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()
                    Dim requete1 As String = "SELECT * FROM UTILISATEURS Where Login = @Login"
                    Using Commande_Lecture As New SqlClient.SqlCommand(requete1, m_Connexion_Valnenia.Connection)
                        Commande_Lecture.Parameters.AddWithValue("@Login", m_Connexion_Valnenia.Utilisateur.Login)
                        Using Lecture_table As SqlClient.SqlDataReader = Commande_Lecture.ExecuteReader()
                            If Lecture_table.HasRows Then
                                ' The user object is rebuilt from the current reader row. If
                                ' several rows share the login, the last row read wins.
                                While Lecture_table.Read
                                    Dim user As New cls_Utilisateur(Lecture_table, m_Connexion_Valnenia.Connection)
                                    m_Connexion_Valnenia.Utilisateur = user
                                End While
                            Else
                                lire = False
                            End If
                            Lecture_table.Close()

                            Commande_Lecture.Dispose()
                        End Using
                    End Using

                    lire = True

                    ' The user list is loaded once here. Any exception in this block, including
                    ' one from Lister_Utilisateur, sets lire to False, which skips machine
                    ' registration and path setup.
                    m_User = Fonctions.Lister_Utilisateur(m_Connexion_Valnenia, m_Connexion_Valnenia.str_Nom_Serveur, m_Connexion_Valnenia.str_Nom_Base_Donnees)

                Catch ex As Exception
                    lire = False
                End Try
            End If

            If lire Then

                Try
                    'Remet a vide le nom de la machine
                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()

                    ' Three updates run in sequence. The first clears NomMachine on every row
                    ' holding this machine's value, the second writes it on the current login's
                    ' row, and the third clears it on that login's row. Each step opens the
                    ' connection if it is closed and closes it in Finally. Errors in the first two
                    ' are ignored, and the third reports them through MessageErreur.
                    Using Action As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE UTILISATEURS SET NomMachine = '' WHERE NomMachine = @NomMachine", m_Connexion_Valnenia.Connection)
                        ' If() turns a Nothing value into an empty string, so the parameter is
                        ' never null.
                        Action.Parameters.AddWithValue("@NomMachine", If(m_Connexion_Valnenia.Utilisateur(False), ""))
                        Action.ExecuteNonQuery()
                    End Using

                Catch ex As Exception

                Finally
                    m_Connexion_Valnenia.Connection.Close()
                End Try

                Try
                    'Inscrit la machine dans la base de donnée
                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()

                    Using Action As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE UTILISATEURS SET NomMachine = @NomMachine WHERE Login = @Login", m_Connexion_Valnenia.Connection)
                        Action.Parameters.AddWithValue("@NomMachine", If(m_Connexion_Valnenia.Utilisateur(False), ""))
                        Action.Parameters.AddWithValue("@Login", If(m_Connexion_Valnenia.Utilisateur.Login, ""))
                        ' ExecuteScalar runs the UPDATE, and its return value is discarded.
                        Action.ExecuteScalar()
                    End Using

                Catch ex As Exception

                Finally
                    m_Connexion_Valnenia.Connection.Close()
                End Try

                Try
                    'Remet a vide le nom de la machine
                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()

                    Using Action As SqlClient.SqlCommand = New SqlClient.SqlCommand("UPDATE UTILISATEURS SET NomMachine = '' WHERE Login = @Login", m_Connexion_Valnenia.Connection)
                        Action.Parameters.AddWithValue("@Login", If(m_Connexion_Valnenia.Utilisateur.Login, ""))
                        Action.ExecuteScalar()
                    End Using

                Catch ex As Exception
                    MessageErreur(ex.Message, "Démarrage", "MAIN", MessageBoxIcon.Hand)
                Finally
                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Closed Then
                        m_Connexion_Valnenia.Connection.Close()
                    End If
                End Try

                Try
                    'Configure l'emplacement de ValneNia
                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()

                    ' The root folder comes from the CONFIG query. If no row comes back,
                    ' ExecuteScalar returns Nothing and ToString throws. The error is reported,
                    ' and str_Soc keeps its previous value.
                    Using Action As SqlClient.SqlCommand = New SqlClient.SqlCommand("SELECT REPERTOIRE_ValneNia FROM CONFIG", m_Connexion_Valnenia.Connection)
                        m_Connexion_Valnenia.Path.str_Soc = Action.ExecuteScalar.ToString
                    End Using

                Catch ex As Exception
                    MessageErreur(ex.Message, "Démarrage", "MAIN", MessageBoxIcon.Hand)
                Finally
                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Closed Then
                        m_Connexion_Valnenia.Connection.Close()
                    End If
                End Try

                ' Sub-paths are derived only when the root folder exists. For example, with
                ' str_Soc "D:\Soc" and login "abc", str_Profil becomes "D:\Soc\Profil\abc".
                If Directory.Exists(m_Connexion_Valnenia.Path.str_Soc) Then
                    With m_Connexion_Valnenia.Path
                        .str_Affaire = IO.Path.Combine(.str_Soc, "Affaires")
                        .str_AffaireArchive = IO.Path.Combine(.str_Soc, "Archives Affaires")
                        .str_Modele = IO.Path.Combine(.str_Soc, "Modeles")
                        .str_ConfigDefaut = IO.Path.Combine(.str_Soc, "Config\Structure(s) par defaut")
                        ' Built from str_Modele, which is set two lines above, so that line must
                        ' stay before this one.
                        .str_PageDeGarde_Fax = IO.Path.Combine(.str_Modele, "Page de garde Fax")
                        .str_DossierCommun = IO.Path.Combine(.str_Soc, "Dossier Commun")
                        .str_Contact = IO.Path.Combine(.str_Soc, "Contacts")
                        .str_Profil = IO.Path.Combine(.str_Soc, "Profil\" & m_Connexion_Valnenia.Utilisateur.Login)
                    End With
                End If


            End If

            ' CompressionTool is used later by AjouterElementEnvoye to compress POP attachments,
            ' so it must be created before any send records a copy.
            CompressionTool = New Chilkat.Compression
            CompressionTool.UnlockComponent("CHILKAT_UNLOCK_CODE")

            ' The temp folder is emptied at start-up, with files and subfolders deleted in
            ' parallel. Attributes are reset to Normal first so read-only files can be deleted.
            ' Errors on each item are swallowed, so a locked file simply stays.
            If m_Dir_Tmp_dir_tmp.Exists Then
                Dim ListeFichier As List(Of FileInfo) = m_Dir_Tmp_dir_tmp.GetFiles.ToList
                Dim listeDossier As List(Of DirectoryInfo) = m_Dir_Tmp_dir_tmp.GetDirectories.ToList
                Parallel.ForEach(ListeFichier, Sub(_Fichier As FileInfo)
                                                   Try
                                                       _Fichier.Attributes = FileAttributes.Normal
                                                       _Fichier.Delete()
                                                   Catch ex As Exception

                                                   End Try
                                                   Return
                                               End Sub)

                Parallel.ForEach(listeDossier, Sub(_Dossier As DirectoryInfo)
                                                   Try
                                                       ' Only the files directly inside each subfolder have
                                                       ' their attributes reset. Files nested deeper keep
                                                       ' theirs when Delete(True) removes the tree.
                                                       For Each Fichier As IO.FileInfo In _Dossier.GetFiles
                                                           Fichier.Attributes = FileAttributes.Normal
                                                       Next
                                                       _Dossier.Delete(True)
                                                   Catch ex As Exception
                                                   End Try
                                                   Return

                                               End Sub)

            End If

            ' Builds and closes a frm_Message with an empty address on a separate thread. WinForms
            ' controls need an STA thread. IsBackground lets the process exit without waiting, and
            ' Initialiser does not wait for this thread either.
            Dim t As Thread = New Threading.Thread(Sub()
                                                       Using Fenetre As New frm_Message("")
                                                           Fenetre.Close()
                                                           Fenetre.Dispose()
                                                       End Using
                                                       Return
                                                   End Sub)
            t.SetApartmentState(ApartmentState.STA)
            t.Priority = Threading.ThreadPriority.Highest
            t.IsBackground = True
            t.Start()

            'Créer les DataTable nécessaire
            Using CONTACT_Adapter As New Messages.dst_ContactTableAdapters.CONTACTTableAdapter
                ' Each typed adapter uses the shared SQL connection. An exception in any of the
                ' three fills escapes to the outer handler, so EstInitialise stays False.
                CONTACT_Adapter.Connection = m_Connexion_Valnenia.Connection
                CONTACT_Adapter.FillAll(Contacts_Valnenia)
            End Using


            Using CONTACT_INTERLOCUTEUR_Adapter As New Messages.dst_ContactTableAdapters.CONTACT_INTERLOCUTEURTableAdapter
                CONTACT_INTERLOCUTEUR_Adapter.Connection = m_Connexion_Valnenia.Connection
                CONTACT_INTERLOCUTEUR_Adapter.Fill(Interlocuteurs_Valnenia)
            End Using

            Using AFFAIRE_Adapter As New Messages.dst_AffaireTableAdapters.AFFAIRETableAdapter
                AFFAIRE_Adapter.Connection = m_Connexion_Valnenia.Connection
                AFFAIRE_Adapter.FillAll(Affaires_Valnenia)
            End Using

            m_bln_EstInitialiser = True

        Catch ex As Exception
            ' Failures are not reported to the user here; callers learn of them only through
            ' EstInitialise.
            m_bln_EstInitialiser = False
        End Try
    End Sub

    ''' <summary>
    ''' Appliquer les nouveaux paramètres du message.
    ''' </summary>
    Public Sub AppliquerNouveauxParametres(_FontMessage As String, _FontTailleMessage As Integer, _Memorisation_NonLu As Memorisation_Font, _Memorisation_Lu As Memorisation_Font)
        Try
            ' Updates the in-memory options and pushes the read and unread display styles to
            ' g_Liste_Message at once. Nothing reaches the registry until EnregistrerParametres
            ' runs. The Cc/Cci flags and preview positions are left unchanged.
            m_Options.Message.FontMessageDefaut = _FontMessage
            m_Options.Message.FontTailleMessageDefaut = _FontTailleMessage

            m_Options.Message.Activer_AffichageLu = _Memorisation_Lu.Activer
            m_Options.Message.Affichage_Lu_Font_Family = _Memorisation_Lu.FamilyName
            m_Options.Message.Affichage_Lu_Font_Taille = _Memorisation_Lu.Size
            m_Options.Message.Affichage_Lu_Font_Style = _Memorisation_Lu.Style
            m_Options.Message.Affichage_Lu_Font_Color = _Memorisation_Lu.Color

            m_Options.Message.Activer_AffichageNonLu = _Memorisation_NonLu.Activer
            m_Options.Message.Affichage_NonLu_Font_Family = _Memorisation_NonLu.FamilyName
            m_Options.Message.Affichage_NonLu_Font_Taille = _Memorisation_NonLu.Size
            m_Options.Message.Affichage_NonLu_Font_Style = _Memorisation_NonLu.Style
            m_Options.Message.Affichage_NonLu_Font_Color = _Memorisation_NonLu.Color

            g_Liste_Message.AppliquerAffichage(m_Options.Message)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "RechargerParametres", MessageBoxIcon.Hand)
        End Try
    End Sub

    Public Sub EnregistrerParametres()
        Try
            ' Writes the same registry values that Initialiser reads. Booleans are written as
            ' "True"/"False", font styles as integers and colours as ARGB integers. The value
            ' names differ in pattern ("Affichage_NonLu_FontFamily" but
            ' "Affichage_Lu_Font_Family"), so renaming one requires the same change in
            ' Initialiser.
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "FontMessage", m_Options.Message.FontMessageDefaut, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "FontTailleMessage", m_Options.Message.FontTailleMessageDefaut.ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "AfficherChampsCc", m_Options.Message.AfficherChampsCc.ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "AfficherChampsCci", m_Options.Message.AfficherChampsCci.ToString, Nothing)

            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "PositionApercu", m_Options.Message.PositionApercu.ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "SplitterPositionApercu", m_Options.Message.SplitterPositionApercu.ToString, Nothing)

            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Activer_AffichageNonLu", m_Options.Message.Activer_AffichageNonLu.ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_FontFamily", m_Options.Message.Affichage_NonLu_Font_Family.ToString, Nothing)
            ' FontStyle flags are stored as their integer sum: Bold plus Italic is 1 + 2 = 3.
            ' Initialiser reads this back with CInt.
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_Font_Style", CInt(m_Options.Message.Affichage_NonLu_Font_Style).ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_Font_Taille", m_Options.Message.Affichage_NonLu_Font_Taille.ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_NonLu_Font_Color", m_Options.Message.Affichage_NonLu_Font_Color.ToArgb.ToString, Nothing)

            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Activer_AffichageLu", m_Options.Message.Activer_AffichageLu.ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Family", m_Options.Message.Affichage_Lu_Font_Family, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Style", CInt(m_Options.Message.Affichage_Lu_Font_Style).ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Taille", m_Options.Message.Affichage_Lu_Font_Taille.ToString, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\ValneNia5\Options\Message", "Affichage_Lu_Font_Color", m_Options.Message.Affichage_Lu_Font_Color.ToArgb.ToString, Nothing)

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "EnregistrerParametres", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Fermer tous les messages ouverts.
    ''' </summary>
    Public Sub FermerTousLesMessages(Enregistrer As Boolean)
        Try
            If m_FenetresOuvertes IsNot Nothing Then
                ' The loop runs over a copy because each Fermer can raise MessageClosed, which
                ' removes the window from m_FenetresOuvertes while the loop is running.
                Dim ListeMessage As List(Of frm_Message) = m_FenetresOuvertes.ToList
                If m_FenetresOuvertes.Count > 0 Then
                    For Each Fenetre As frm_Message In ListeMessage
                        Fenetre.Fermer(Enregistrer)
                    Next
                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "FermerTousLesMessages", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Envoyer tous les messages ouverts.
    ''' </summary>
    Public Sub EnvoyerTousLesMessages()
        Try
            If m_FenetresOuvertes IsNot Nothing AndAlso m_FenetresOuvertes.Count > 0 Then
                For Each Fenetre As frm_Message In m_FenetresOuvertes
                    Fenetre.Envoyer()
                Next
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "EnvoyerTousLesMessages", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Mettre à jour l'utilisateur : les paramètres ont été modifiés lors de l'utilisation du messages avec le compte de l'utilisateur sélectionnée.
    ''' </summary>
    Public Sub RechargerUtilisateur()
        Try
            ' Rereads the current login's row and replaces the user object, so settings changed in
            ' the database apply to later sends and windows. If no row matches, the current user
            ' is kept. The connection is closed afterwards.
            If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()
            Dim Requete As String = "SELECT * FROM UTILISATEURS Where Login = @Login"
            Using CmdLecture As New SqlClient.SqlCommand(Requete, m_Connexion_Valnenia.Connection)
                CmdLecture.Parameters.AddWithValue("@Login", If(m_Connexion_Valnenia.Utilisateur.Login, ""))
                Using Table As SqlClient.SqlDataReader = CmdLecture.ExecuteReader()
                    If Table.HasRows Then
                        While Table.Read
                            Dim CurrentUser As New cls_Utilisateur(Table, m_Connexion_Valnenia.Connection)
                            Me.m_Connexion_Valnenia.Utilisateur = CurrentUser
                        End While
                    End If
                    Table.Close()
                    CmdLecture.Dispose()
                End Using
            End Using
            m_Connexion_Valnenia.Connection.Close()

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "RechargerUtilisateur", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Définir l'utilisateur par défaut.
    ''' </summary>
    Private Sub DefinirUtilisateur(_Login As String)
        Try
            ' An empty login does nothing. Otherwise the source is chosen in order: the cached
            ' user list if it has entries, then a direct query if a connection object exists, then
            ' a configuration read if only the server and database names are known. When the list
            ' has entries but none matches, the user is unchanged and the database is not
            ' consulted.
            If _Login <> "" Then
                If m_User IsNot Nothing AndAlso m_User.Count > 0 Then
                    ' String.Equals is an ordinal, case-sensitive comparison, so "Abc" does not
                    ' match "abc".
                    Dim Utilisateur As cls_Utilisateur = m_User.Find(Function(_Ligne) _Ligne.Login.Equals(_Login))
                    If Utilisateur IsNot Nothing Then
                        m_Connexion_Valnenia.Utilisateur = Utilisateur
                    End If
                ElseIf m_Connexion_Valnenia.Connection IsNot Nothing Then
                    If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()
                    Dim Requete_Lecture As String = "SELECT * FROM UTILISATEURS Where Login = @Login"
                    Dim Commande_Lecture As SqlClient.SqlCommand = New SqlClient.SqlCommand(Requete_Lecture, m_Connexion_Valnenia.Connection)
                    Commande_Lecture.Parameters.AddWithValue("@Login", _Login)
                    Dim Lecture_table As SqlClient.SqlDataReader = Commande_Lecture.ExecuteReader
                    If Lecture_table.HasRows Then
                        While Lecture_table.Read
                            Dim user As New cls_Utilisateur(Lecture_table, m_Connexion_Valnenia.Connection)
                            m_Connexion_Valnenia.Utilisateur = user
                        End While
                    End If
                    Lecture_table.Close()
                ElseIf m_Connexion_Valnenia.str_Nom_Serveur <> "" AndAlso m_Connexion_Valnenia.str_Nom_Base_Donnees <> "" Then

                    Try
                        ' Errors in this last branch are ignored without a message.
                        Fonctions.Lire_Table_Config(m_Connexion_Valnenia, Me)

                        If m_Connexion_Valnenia.Connection.State <> ConnectionState.Open Then m_Connexion_Valnenia.Connection.Open()
                        Dim requete1 As String = "SELECT * FROM UTILISATEURS Where Login = @Login"
                        Dim Commande_Lecture1 As SqlClient.SqlCommand = New SqlClient.SqlCommand(requete1, m_Connexion_Valnenia.Connection)
                        Commande_Lecture1.Parameters.AddWithValue("@Login", If(m_Connexion_Valnenia.Utilisateur.Login, ""))
                        Dim Lecture_table1 As SqlClient.SqlDataReader = Commande_Lecture1.ExecuteReader

                        If Lecture_table1.HasRows Then
                            While Lecture_table1.Read
                                Dim user As New cls_Utilisateur(Lecture_table1, m_Connexion_Valnenia.Connection)
                                m_Connexion_Valnenia.Utilisateur = user
                            End While
                        End If
                        Lecture_table1.Close()

                    Catch ex As Exception

                    End Try


                End If
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DefinirUtilisateur", MessageBoxIcon.Hand)
        End Try
    End Sub

    Public Property Repertoire_Messages As String
        Get
            ' Reads and writes the same field as Options.Dossier_Messages.
            Return m_Options.Dossier_Messages
        End Get
        Set(ByVal value As String)
            m_Options.Dossier_Messages = value
        End Set
    End Property

    Public Function OuvrirSMTP() As Chilkat.MailMan
        ' Configures a MailMan from the user's SMTP settings, the same way Creer_Mail does when it
        ' is given none. It returns Nothing both when verification fails and on any exception, so
        ' callers cannot tell the two apart. A MailMan from here can be passed to Envoyer and is
        ' released with FermerSMTP.
        Try
            Dim MailMan As New Chilkat.MailMan
            MailMan.UnlockComponent("CHILKAT_UNLOCK_CODE")
            MailMan.EnableEvents = True
            With m_Connexion_Valnenia.Utilisateur
                MailMan.SmtpPort = .PortSortant
                MailMan.SmtpSsl = .SSLSMTP
                MailMan.SmtpAuthMethod = .AuthMethod

                MailMan.SmtpHost = m_Connexion_Valnenia.Utilisateur.Serveur_SMTP
                MailMan.SmtpLoginDomain = m_Connexion_Valnenia.Utilisateur.Login
                MailMan.SmtpPassword = m_Connexion_Valnenia.Utilisateur.Password
            End With
            ' VerifySmtpConnection checks that the configured SMTP server can be reached before
            ' the object is handed out.
            Dim success As Boolean = MailMan.VerifySmtpConnection()
            If success <> True Then
                Return Nothing
            End If

            Return MailMan
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Sub FermerSMTP(_MailMan As Chilkat.MailMan)
        ' Closes the SMTP session and disposes the object. Because the parameter is ByVal, setting
        ' it to Nothing affects only the local copy; the caller's variable still refers to the
        ' disposed object.
        Try
            If _MailMan IsNot Nothing Then
                _MailMan.CloseSmtpConnection()
                _MailMan.Dispose()
                _MailMan = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Envoyer le message.
    ''' </summary>
    Public Sub Envoyer(ByVal _Message As MyMessage, Optional _MailMan As Chilkat.MailMan = Nothing)
        Try
            ' The sender display name is built from first and last name, each followed by a space,
            ' with blank parts left out. First name "P", last name "N" and address "m" give
            ' LoginDe "P N " and LoginDePlus "P N <m>".
            _Message.Mail_De = m_Connexion_Valnenia.Utilisateur.Mail
            _Message.LoginDe = IIf(m_Connexion_Valnenia.Utilisateur.Prenom.Trim = "", "", m_Connexion_Valnenia.Utilisateur.Prenom & " ") & IIf(m_Connexion_Valnenia.Utilisateur.Nom.Trim = "", "", m_Connexion_Valnenia.Utilisateur.Nom & " ")
            _Message.LoginDePlus = _Message.LoginDe & "<" & _Message.Mail_De & ">"

            ' The counter goes up on the caller's thread before the worker starts, so
            ' EnvoisEnCours counts the send at once. The worker lowers it when it finishes,
            ' including when Creer_Mail returns Nothing.
            CalculerNombreThread(True)
            ' Composing and sending happen on a new thread, and Envoyer returns at once. The Try
            ' around this code covers only starting the thread, not the work done inside it.
            Dim Thread As New Threading.Thread(Sub()
                                                   Dim Mail As Chilkat.Email = Creer_Mail(_Message, True, _MailMan)
                                                   If Mail Is Nothing Then
                                                   Else
                                                       ' After a successful send, how the copy is recorded
                                                       ' depends on the account. POP records it when
                                                       ' EnregistrerCopieEnvoi is set and the message is
                                                       ' not in a calendar state. IMAP records it with the
                                                       ' email's IMAP UID and Message-ID header when
                                                       ' EnregistrerCopieEnvoi is set. Exchange records
                                                       ' nothing here.
                                                       Select Case m_Connexion_Valnenia.Utilisateur.TypeMail
                                                           Case cls_Utilisateur.TtypeMail.Pop
                                                               If m_Connexion_Valnenia.Utilisateur.EnregistrerCopieEnvoi Then
                                                                   Select Case _Message.MessageLu
                                                                       Case MyMessage.tEtatMessage.Calendrier_Recu, MyMessage.tEtatMessage.Calendrier_Envoye, MyMessage.tEtatMessage.Calendrier_Accepte, MyMessage.tEtatMessage.Calendrier_AccepteProvisoire, MyMessage.tEtatMessage.Calendrier_Refuse, MyMessage.tEtatMessage.Calendrier_ProposerAutreDate

                                                                       Case Else
                                                                           AjouterElementEnvoye(_Message)
                                                                   End Select

                                                               End If

                                                           Case cls_Utilisateur.TtypeMail.Imap
                                                               Dim UID As Integer = Mail.GetImapUid()
                                                               Dim MessageID As String = Mail.GetHeaderField("Message-ID")
                                                               If m_Connexion_Valnenia.Utilisateur.EnregistrerCopieEnvoi Then
                                                                   AjouterElementEnvoye(_Message, , UID, MessageID)
                                                               End If

                                                       End Select

                                                   End If
                                                   CalculerNombreThread(False)
                                                   Return
                                               End Sub)
            Thread.Start()
            Return

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Envoyer", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Afficher le message.
    ''' </summary>
    Public Sub Afficher(ByVal _Message As MyMessage, Optional AfficherCc As Defaut.tValeur_Afficher = Defaut.tValeur_Afficher.Defaut, Optional AfficherCci As Defaut.tValeur_Afficher = Defaut.tValeur_Afficher.Defaut, Optional bln_Nous_Contacter As Boolean = False)
        Try
            _Message.Mail_De = m_Connexion_Valnenia.Utilisateur.Mail
            _Message.LoginDe = IIf(m_Connexion_Valnenia.Utilisateur.Prenom.Trim = "", "", m_Connexion_Valnenia.Utilisateur.Prenom & " ") & IIf(m_Connexion_Valnenia.Utilisateur.Nom.Trim = "", "", m_Connexion_Valnenia.Utilisateur.Nom & " ")
            _Message.LoginDePlus = _Message.LoginDe & "<" & _Message.Mail_De & ">"
            If m_FenetresOuvertes Is Nothing Then m_FenetresOuvertes = New List(Of frm_Message)

            ' Opens a window in AfficherMessage mode and gives it the connection for the account
            ' type, the SQL connection, the options, the shared tables and the user list. Only a
            ' window whose NewReussi is True gets handlers, a folder and the forced Cc/Cci
            ' display, and is shown and tracked. Otherwise it is neither shown nor added to the
            ' list.
            Dim Fenetre As New frm_Message(Messages.frm_Message.tModeOuverture.AfficherMessage, _Message, Nothing)
            If Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap Then
                Fenetre.ConnexionIMAP = Me.ConnexionIMAP
            ElseIf Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then
                Fenetre.ConnexionEXCHANGE = Me.ConnexionExchange
            End If

            Fenetre.Connnexion_SQL = Me.Connexion_Valnenia
            Fenetre.Options = Me.Options
            Fenetre.Contacts_Valnenia = Me.Contacts_Valnenia
            Fenetre.Affaires_Valnenia = Me.Affaires_Valnenia

            Fenetre.Users = m_User
            If Fenetre.NewReussi Then
                ' MessageClosed removes these four handlers. Any handler added here must also be
                ' removed there, or the closed window stays referenced by this class.
                AddHandler Fenetre.MessageClosed, AddressOf MessageClosed
                AddHandler Fenetre.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                AddHandler Fenetre.ThreadEnvoyer, AddressOf CalculerNombreThread
                AddHandler Fenetre.NouveauMessage, AddressOf NouveauMessage

                Select Case m_Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        ' POP drafts are identified by the standard folder id, IMAP drafts by the
                        ' folder name "Brouillons". Exchange leaves Dossier unset.
                        Fenetre.Dossier = Defaut.tClassementStandard.Brouillons
                    Case cls_Utilisateur.TtypeMail.Imap
                        Fenetre.Dossier = "Brouillons"
                End Select
                Fenetre.ForcerAfficherCc = AfficherCc
                Fenetre.ForcerAfficherCci = AfficherCci
                Fenetre.Show()
                m_FenetresOuvertes.Add(Fenetre)
            End If


        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Afficher", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Créer un mail : SMTP.
    ''' </summary>
    ''' <param name="_Envoyer">Envoyer le mail par la même occasion.</param>
    ''' <returns>Retourne un objet mail.</returns>
    Private Function Creer_Mail(ByVal _Message As MyMessage, _Envoyer As Boolean, Optional _MailMan As Chilkat.MailMan = Nothing) As Chilkat.Email
        ' Builds a library email from a MyMessage. It uses the MailMan it is given or configures a
        ' new one from the user's settings, and checks the SMTP connection before composing; a
        ' failed check shows LastErrorText and returns Nothing. The email is sent only when
        ' _Envoyer is True. The built email is returned on success, and Nothing on a failed send
        ' or any exception.
        Try
            Dim Envoi As Chilkat.Email = New Chilkat.Email

            ' Addresses are split on ";" and blank entries are skipped. "a@x; b@y;" gives "a@x", "
            ' b@y" and "". The second entry is added with its leading space, because Trim is used
            ' only for the blank test.
            Dim DestinataireSpliter As List(Of String) = _Message.Destinataire.Split(";").ToList
            Dim DestinataireCcSplitter As List(Of String) = _Message.DestinataireCc.Split(";").ToList
            Dim DestinataireCciSplitter As List(Of String) = _Message.DestinataireCci.Split(";").ToList

            Dim MailManConnecter As Boolean = False
            If _MailMan Is Nothing Then
                _MailMan = New Chilkat.MailMan
                _MailMan.UnlockComponent("CHILKAT_UNLOCK_CODE")
                _MailMan.EnableEvents = True
                With m_Connexion_Valnenia.Utilisateur
                    _MailMan.SmtpPort = .PortSortant
                    _MailMan.SmtpSsl = .SSLSMTP
                    _MailMan.SmtpAuthMethod = .AuthMethod

                    _MailMan.SmtpHost = m_Connexion_Valnenia.Utilisateur.Serveur_SMTP
                    _MailMan.SmtpLoginDomain = m_Connexion_Valnenia.Utilisateur.Login
                    _MailMan.SmtpPassword = m_Connexion_Valnenia.Utilisateur.Password
                End With
            Else
                MailManConnecter = True
            End If

            Dim success As Boolean = _MailMan.VerifySmtpConnection()
            If success <> True Then
                ' Under Envoyer this dialog is shown from the send worker thread, not the UI
                ' thread.
                XtraMessageBox.Show(_MailMan.LastErrorText, "Impossible de se connecter au serveur SMTP")
                Return Nothing
            End If

            Envoi = New Chilkat.Email
            Envoi.Subject = _Message.Objet

            ' If Login_Serveur_POP is set, From is "Login_Serveur_POP <mail>". Otherwise it uses
            ' the names as in Envoyer: first name "P", empty last name and address "m" give "P
            ' <m>". Replies always go to the user's own address.
            Envoi.From = IIf(m_Connexion_Valnenia.Utilisateur.Login_Serveur_POP <> "", m_Connexion_Valnenia.Utilisateur.Login_Serveur_POP & " <" & m_Connexion_Valnenia.Utilisateur.Mail & ">", IIf(m_Connexion_Valnenia.Utilisateur.Prenom.Trim <> "", m_Connexion_Valnenia.Utilisateur.Prenom & " ", "") & IIf(m_Connexion_Valnenia.Utilisateur.Nom.Trim <> "", m_Connexion_Valnenia.Utilisateur.Nom & " ", "") & "<" & m_Connexion_Valnenia.Utilisateur.Mail & ">")
            Envoi.ReplyTo = m_Connexion_Valnenia.Utilisateur.Mail

            For Each Add As String In DestinataireSpliter
                If Add.Trim <> "" Then Envoi.AddTo("", Add)
            Next

            For Each Add As String In DestinataireCcSplitter
                If Add.Trim <> "" Then Envoi.AddCC("", Add)
            Next

            For Each Add As String In DestinataireCciSplitter
                If Add.Trim <> "" Then Envoi.AddBcc("", Add)
            Next

            ' A read receipt only adds a header. A delivery receipt also sets the bounce address
            ' and asks the MailMan for success and failure notices. That DsnNotify setting stays
            ' on a MailMan reused from OuvrirSMTP for later messages.
            If _Message.AccuseLecture Then Envoi.AddHeaderField("Disposition-Notification-To", m_Connexion_Valnenia.Utilisateur.Mail)
            If _Message.AccuseReception Then
                Envoi.BounceAddress = m_Connexion_Valnenia.Utilisateur.Mail
                Envoi.AddHeaderField("Return-Receipt-To", m_Connexion_Valnenia.Utilisateur.Mail)
                Envoi.AddHeaderField("Return-Path", m_Connexion_Valnenia.Utilisateur.Mail)

                _MailMan.DsnNotify = "SUCCESS,FAILURE" ' Permet de capter le On UndeliverableMail et On DeliveryStatusReceived mais il y a un bug les reponse d'acquitement par thunderbird ne rentre pas

            End If

            ' Importance maps to X-Priority: 0 (low) gives 5 (lowest), 1 gives 3 (normal) and 2
            ' (high) gives 1 (highest). Any other value adds no X-Priority header.
            Select Case _Message.Importance
                Case 0
                    Envoi.AddHeaderField("X-Priority", 5)
                Case 1
                    Envoi.AddHeaderField("X-Priority", 3)
                Case 2
                    Envoi.AddHeaderField("X-Priority", 1)
            End Select

            ' The custom FLAGGED header is added in both cases, with value 1 or 0.
            If _Message.Flag = True Then
                Envoi.AddHeaderField("FLAGGED", 1)
            Else
                Envoi.AddHeaderField("FLAGGED", 0)
            End If

            ' RTF text is converted to HTML, and its embedded images become related parts. HTML is
            ' set as is, and plain text goes to Body. Any other text type leaves the body empty.
            Select Case _Message.TypeTexte
                Case MyMessage.tTypeTexte.RTF
                    Using mRTF As New DevExpress.XtraRichEdit.RichEditDocumentServer
                        mRTF.RtfText = _Message.Message
                        ' On extrait les images du texte pour les faire apparaitre dans le HTML.

                        Dim Fournisseur As New CustomUriProvider(mRTF)
                        ' The HTML and the image list must be read from the provider before it is
                        ' disposed. Each image is added from its file path under the name Nom &
                        ' Extension, for example "img1" & ".png".
                        Fournisseur.RecupererImagesIntegrees()
                        Envoi.SetHtmlBody(Fournisseur.BodyHTML)
                        Dim ListeImage As List(Of CustomUriProvider.MyImage) = Fournisseur.ImagesEmbedded

                        Fournisseur.Dispose()
                        Fournisseur = Nothing
                        For Each monImage In ListeImage
                            Envoi.AddRelatedFile2(monImage.CheminImage, monImage.Nom & monImage.Extension)
                        Next

                    End Using
                Case MyMessage.tTypeTexte.Html
                    Envoi.SetHtmlBody(_Message.Message)
                Case MyMessage.tTypeTexte.Texte
                    Envoi.Body = _Message.Message

            End Select

            'Ajouter des propriétés propres à ValneNia
            Envoi.AddHeaderField("ValneniaIdAffaire", _Message.IdAffaire)
            ' These custom headers are added to every sent message, carrying the contact and
            ' AFFAIRE ids even when they are -1.
            Envoi.AddHeaderField("ValneniaIdContact", _Message.IdContact)
            Envoi.AddHeaderField("ValneniaContenuCharge", True)

            'envoyer la pièce jointe.
            If _Message.PieceJointe Then
                ' Each attachment is added from its full path on disk.
                Dim ListePieceJointe As List(Of PiecesJointe) = _Message.Recuperer_PJ()
                For Each PJ In ListePieceJointe
                    Envoi.AddFileAttachment(PJ.CheminComplet)
                Next
            End If

            If _Message.Calendrier IsNot Nothing Then
                ' Builds a new event from the first event of the message's calendar. Timing,
                ' location, priority, UID, sequence and creation date are copied, so the outgoing
                ' iCalendar refers to the same event. Status starts as Confirmed and becomes
                ' Tentative only when another date is proposed.
                Dim CalendrierEvent As New DDay.iCal.Event
                CalendrierEvent.Start = New DDay.iCal.iCalDateTime(_Message.Calendrier.Events(0).Start)
                CalendrierEvent.End = New DDay.iCal.iCalDateTime(_Message.Calendrier.Events(0).End)
                CalendrierEvent.Status = DDay.iCal.EventStatus.Confirmed
                If _Message.ReponseCalendrierModifie Then CalendrierEvent.Description = _Message.Message
                CalendrierEvent.Location = _Message.Calendrier.Events(0).Location
                CalendrierEvent.IsAllDay = _Message.Calendrier.Events(0).IsAllDay
                CalendrierEvent.Priority = _Message.Calendrier.Events(0).Priority
                CalendrierEvent.Sequence = _Message.Calendrier.Events(0).Sequence
                CalendrierEvent.UID = _Message.Calendrier.Events(0).UID
                CalendrierEvent.Created = _Message.Calendrier.Events(0).Created
                CalendrierEvent.Transparency = DDay.iCal.TransparencyType.Opaque

                CalendrierEvent.Name = "VEVENT"
                CalendrierEvent.Summary = _Message.Objet

                ' Every attendee gets the same participation status, taken from MessageLu. States
                ' not listed, such as Calendrier_Envoye, leave each attendee's status as it was.
                For Each iCalAttendee As DDay.iCal.Attendee In _Message.Calendrier.Events(0).Attendees
                    Select Case _Message.MessageLu
                        Case MyMessage.tEtatMessage.Calendrier_Accepte
                            iCalAttendee.ParticipationStatus = "ACCEPTED"
                        Case MyMessage.tEtatMessage.Calendrier_AccepteProvisoire
                            iCalAttendee.ParticipationStatus = "TENTATIVE"
                        Case MyMessage.tEtatMessage.Calendrier_ProposerAutreDate
                            iCalAttendee.ParticipationStatus = "TENTATIVE"
                            CalendrierEvent.Status = DDay.iCal.EventStatus.Tentative
                        Case MyMessage.tEtatMessage.Calendrier_Refuse
                            iCalAttendee.ParticipationStatus = "DECLINED"
                    End Select
                    CalendrierEvent.Attendees.Add(iCalAttendee)
                Next

                Dim iCalendar As New DDay.iCal.iCalendar
                iCalendar.Events.Add(CalendrierEvent)
                ' The iCalendar method is REPLY by default, COUNTER when proposing another date
                ' and REQUEST for Calendrier_Envoye. The same word is passed with the alternative
                ' body.
                Dim Action As String = "REPLY"
                If _Message.MessageLu = MyMessage.tEtatMessage.Calendrier_ProposerAutreDate Then
                    Action = "COUNTER"
                ElseIf _Message.MessageLu = MyMessage.tEtatMessage.Calendrier_Envoye Then
                    Action = "REQUEST" 'Pour les mails de création
                End If
                iCalendar.Method = Action

                Dim serializer As New DDay.iCal.Serialization.iCalendar.iCalendarSerializer(iCalendar)
                Dim iCalString As String = serializer.SerializeToString(iCalendar)
                Envoi.AddiCalendarAlternativeBody(iCalString, Action)

                'Ajouter le message a la suite.
                If _Message.ReponseCalendrierModifie Then
                    Select Case _Message.TypeTexte
                        Case MyMessage.tTypeTexte.Html
                            Envoi.SetHtmlBody(_Message.Message)
                            Envoi.AddHtmlAlternativeBody(_Message.Message)
                        Case MyMessage.tTypeTexte.Texte
                            Envoi.Body = _Message.Message
                            Envoi.AddPlainTextAlternativeBody(_Message.Message)
                    End Select
                Else
                    Envoi.AddPlainTextAlternativeBody("")
                End If

                Envoi.Body = "" 'Permet de vider le body de l'objet mail.
            End If


            ' With _Envoyer False the composed email is returned without sending, although the
            ' SMTP connection check above has still run.
            Dim rep As Boolean = False
            If _Envoyer Then
                rep = _MailMan.SendEmail(Envoi)
            Else
                rep = True
            End If
            If rep Then
                Return Envoi
            Else
                Return Nothing
            End If


        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub NouveauMessage(_Adresse As String)
        ' Handler for a window's NouveauMessage event, also usable directly. It opens a compose
        ' window for the given address, wired like Afficher but without forcing Cc/Cci display.
        ' Since the new window is subscribed to this same handler, it can open further windows in
        ' turn.
        Try
            If m_FenetresOuvertes Is Nothing Then m_FenetresOuvertes = New List(Of frm_Message)
            Dim Fenetre As New frm_Message(_Adresse)
            If Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap Then
                Fenetre.ConnexionIMAP = Me.ConnexionIMAP
            ElseIf Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then
                Fenetre.ConnexionEXCHANGE = Me.ConnexionExchange
            End If

            Fenetre.Connnexion_SQL = Me.Connexion_Valnenia
            Fenetre.Options = Me.Options
            Fenetre.Contacts_Valnenia = Me.Contacts_Valnenia
            Fenetre.Affaires_Valnenia = Me.Affaires_Valnenia

            Fenetre.Users = m_User
            If Fenetre.NewReussi Then
                AddHandler Fenetre.MessageClosed, AddressOf MessageClosed
                AddHandler Fenetre.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                AddHandler Fenetre.ThreadEnvoyer, AddressOf CalculerNombreThread
                AddHandler Fenetre.NouveauMessage, AddressOf NouveauMessage

                Select Case m_Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        Fenetre.Dossier = Defaut.tClassementStandard.Brouillons
                    Case cls_Utilisateur.TtypeMail.Imap
                        Fenetre.Dossier = "Brouillons"
                End Select
                Fenetre.Show()
                m_FenetresOuvertes.Add(Fenetre)
            End If


        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "NouveauMessage", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    '''  Récupérer les messages ouverts
    ''' </summary>
    Private m_FenetresOuvertes As List(Of frm_Message)

    ''' <summary>
    ''' Reproduire la mise en forme de l'objet Message depuis le message qui l'a envoyé.
    ''' </summary>
    Private Sub MessageReproduireMeF()
        ' When any window raises ReproduireMiseEnForme, every open window, including the one that
        ' raised it, refreshes its reproduce-formatting button.
        Try
            For Each _Fenetre In m_FenetresOuvertes
                _Fenetre.RafraichirBoutonReproduireMeF()
            Next
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "MessageReproduireMeF", MessageBoxIcon.Hand)
        End Try
    End Sub

    Private Sub MessageClosed(ByVal _Fenetre As frm_Message)
        Try
            ' Undoes the four subscriptions made in Afficher and NouveauMessage, removes the
            ' window from the list and disposes it. Setting _Fenetre to Nothing affects only the
            ' parameter.
            RemoveHandler _Fenetre.MessageClosed, AddressOf MessageClosed
            RemoveHandler _Fenetre.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
            RemoveHandler _Fenetre.ThreadEnvoyer, AddressOf CalculerNombreThread
            RemoveHandler _Fenetre.NouveauMessage, AddressOf NouveauMessage

            m_FenetresOuvertes.Remove(_Fenetre)
            _Fenetre.Dispose()
            _Fenetre = Nothing
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "MessageClosed", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by Envoyer and by the windows' ThreadEnvoyer events, and exposed through
    ''' EnvoisEnCours.
    ''' </summary>
    Private m_int_NbThreadsEnCours As Integer = 0
    Private Sub CalculerNombreThread(_Debut As Boolean)
        ' True adds one and False subtracts one. The event fires only on the step down to zero.
        ' Two sends started give 2; the first finishing gives 1 with no event, and the second
        ' gives 0 and raises FinEnvoiMessage. The event runs on whichever thread made that last
        ' call, which for Envoyer is the send worker.
        If _Debut Then
            m_int_NbThreadsEnCours += 1
        Else
            m_int_NbThreadsEnCours -= 1
            If m_int_NbThreadsEnCours = 0 Then
                RaiseEvent FinEnvoiMessage()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ajouter le message envoyer a la table message et pjointe.
    ''' </summary>
    Friend Sub AjouterElementEnvoye(ByVal _Message As MyMessage, Optional _Classement As String = "", Optional _UID As Integer = 0, Optional _MessageID As String = "")
        Try

            ' Builds one MESSAGE row marked as sent, read and fully loaded, and saves it through
            ' Messages_Connection. For POP accounts the attachments are then stored compressed in
            ' FICHIER, linked by the new row's Id.
            Using Element As New Messages.dst_Messages.MESSAGEDataTable
                Dim NewRow As dst_Messages.MESSAGERow = Element.NewMESSAGERow
                NewRow.Objet = _Message.Objet
                NewRow.Uidl = _UID
                NewRow.MessageID = _MessageID

                NewRow.ListeDestinataire = _Message.Destinataire
                NewRow.ListeDestinataireCc = _Message.DestinataireCc
                NewRow.ListeDestinataireCci = _Message.DestinataireCci
                NewRow.Mail_De = m_Connexion_Valnenia.Utilisateur.Login
                'Regeler le bug de login envoyer qui inverse le login de : a.
                NewRow.LoginDe = m_Connexion_Valnenia.Utilisateur.Login
                NewRow.LoginA = m_Connexion_Valnenia.Utilisateur.Login
                NewRow.LoginDePlus = ""
                NewRow.AccuseLecture = _Message.AccuseLecture
                NewRow.AccuseReception = _Message.AccuseReception
                NewRow.Importance = _Message.Importance

                If _Message.Flag Then
                    NewRow.Flag = 1
                Else
                    NewRow.Flag = 0
                End If

                NewRow.Brouillon = False

                ' -1 means no contact or AFFAIRE, and the column keeps its default.
                If _Message.IdContact <> -1 Then NewRow.IdContact = _Message.IdContact
                If _Message.IdAffaire <> -1 Then NewRow.IdAffaire = _Message.IdAffaire

                ' An RTF message matches neither case, so Message, RelatedContent and TypeBody
                ' keep their defaults.
                Select Case _Message.TypeTexte
                    Case MyMessage.tTypeTexte.Html
                        NewRow.Message = _Message.Message
                        NewRow.RelatedContent = True
                        NewRow.TypeBody = MyMessage.tTypeTexte.Html
                    Case MyMessage.tTypeTexte.Texte
                        NewRow.Message = _Message.Message
                        NewRow.RelatedContent = False
                        NewRow.TypeBody = MyMessage.tTypeTexte.Texte
                End Select


                NewRow.MailEnvoi = True


                ' MessageInterne is False for POP and True for IMAP. Exchange accounts leave it at
                ' its default, as they do Classement and IdClassement below.
                Select Case m_Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        NewRow.MessageInterne = False
                    Case cls_Utilisateur.TtypeMail.Imap
                        NewRow.MessageInterne = True

                End Select


                NewRow.DateAjout = Now
                NewRow.DateReception = Now

                NewRow.MessageLu = 1
                NewRow.EstLu = True
                NewRow.ContenuCharge = True


                ' POP copies go to the standard sent-folder id. IMAP copies use _Classement when
                ' one is given. Otherwise the server's mailboxes are searched for the first one
                ' whose last path segment, in upper case, is a known sent-folder name. For
                ' example, "INBOX.Sent" with separator "." ends in "Sent", which matches, so
                ' Classement becomes "INBOX.Sent".
                Select Case m_Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        NewRow.IdClassement = Defaut.tClassementStandard.ElementEnvoyes
                    Case cls_Utilisateur.TtypeMail.Imap
                        'Determiner le dossier dans lequel se situe les élément envoyés.
                        If _Classement <> "" Then
                            NewRow.Classement = _Classement
                        Else
                            Dim TrouverDossierClassement As String = ""

                            ' The "*" pattern in an IMAP LIST matches at every depth, so nested
                            ' mailboxes are searched too.
                            Dim mail As Chilkat.Mailboxes = _Imap.ListMailboxes("", "*")
                            For i As Integer = 0 To mail.Count - 1
                                Dim val As String = mail.GetName(i)
                                Dim Nom As String = val.Split(ConnexionIMAP.SeparatorChar).Last
                                If Nom.ToUpper.Equals("OUTBOX") OrElse Nom.ToUpper.Equals("MESSAGES ENVOYÉS") OrElse Nom.ToUpper.Equals("MESSAGES ENVOYES") OrElse Nom.ToUpper.Equals("SENT") OrElse Nom.ToUpper.Equals("ELEMENTS ENVOYES") Then
                                    TrouverDossierClassement = val
                                    Exit For
                                End If
                            Next

                            If TrouverDossierClassement IsNot Nothing Then
                                NewRow.Classement = TrouverDossierClassement
                            End If
                        End If
                End Select
                NewRow.Compte = m_Connexion_Valnenia.Utilisateur.Mail
                NewRow.Imap = (m_Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap)
                NewRow.PieceJointe = _Message.PieceJointe
                Element.AddMESSAGERow(NewRow)

                'Mise a jour de la table Message
                Using MessageAdapter As New Messages.dst_MessagesTableAdapters.MESSAGETableAdapter
                    MessageAdapter.Connection = m_Connexion_Valnenia.Messages_Connection
                    ' The insert must give NewRow its Id, because the FICHIER rows below are
                    ' linked to NewRow.Id.
                    MessageAdapter.Update(NewRow)
                End Using

                If m_Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Pop Then
                    If _Message.PieceJointe Then
                        Dim ListPj As List(Of PiecesJointe) = _Message.Recuperer_PJ()
                        If ListPj.Count > 0 Then
                            'Ajout des piece jointe dans la databasae
                            Using dtFichier As New dst_Messages.FICHIERDataTable
                                Using FichierAdapt As New dst_MessagesTableAdapters.FICHIERTableAdapter
                                    FichierAdapt.Connection = m_Connexion_Valnenia.Messages_Connection
                                    ' Loads any rows already stored for this message id, then
                                    ' appends one row per attachment, and Update inserts the new
                                    ' ones.
                                    FichierAdapt.FillByIdMessage(dtFichier, NewRow.Id)
                                    For Each Fj As PiecesJointe In ListPj
                                        Dim NewRowPJ As dst_Messages.FICHIERRow = dtFichier.NewFICHIERRow
                                        NewRowPJ.IdMessage = NewRow.Id
                                        NewRowPJ.Libelle = Fj.Nom
                                        ' File bytes are compressed with CompressionTool from
                                        ' Initialiser, and IsCompressed marks the stored data as
                                        ' compressed.
                                        NewRowPJ.Data = CompressionTool.CompressBytes(Defaut.ConvertirFichierEnByte(Fj.CheminComplet))
                                        NewRowPJ.IsCompressed = True
                                        NewRowPJ.Extension = Fj.Extension
                                        NewRowPJ.TypePJ = True
                                        NewRowPJ.RelatedID = Fj.RelatedID
                                        dtFichier.AddFICHIERRow(NewRowPJ)
                                    Next
                                    FichierAdapt.Update(dtFichier)
                                End Using
                            End Using
                        End If
                    End If
                End If

            End Using

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AjouterElementEnvoye", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Donner le nombre de mail non lu dans le classement.
    ''' </summary>
    ''' <returns>Nombre de mail non lu.</returns>
    Public Function Sortir_Nb_Mail_Non_Lu(_Id As String) As Integer
        Try
            ' Delegates the count to g_Liste_Message according to account type. POP needs a
            ' numeric folder id: "3" is counted, while "Sent" falls through to 0.
            Select Case Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    If IsNumeric(_Id) Then
                        Return g_Liste_Message.Compter_NombreMessage_NonLu(_Id)
                    End If
                Case cls_Utilisateur.TtypeMail.Imap
                    Return g_Liste_Message.Compter_NombreMessage_NonLu_Imap(_Id, False)
                Case cls_Utilisateur.TtypeMail.Exchange
                    Return g_Liste_Message.Compter_NombreMessage_NonLu_Exchange(_Id, False)
            End Select
            Return 0
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Sortir_Nb_Mail_Non_Lu", MessageBoxIcon.Hand)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Donner la liste des dossier.
    ''' </summary>
    ''' <returns>Retourne la liste des dossier.</returns>
    Public Function Sortir_Dic_Dossier(list_Dossier As List(Of String)) As Dictionary(Of String, String)
        'On gere en amont le fait d'éviter de créer les dossiers standard (Boîte de réception, Éléments envoyés, Courrier indésirable et Éléments supprimés
        'Si jamais ceux ci sont en double ou triple avec des nom différents (pour ceux créer a la main). 
        Try
            ' Maps the requested folder keys to display labels. The result stays Nothing when the
            ' IMAP or Exchange connection is unavailable, and becomes an empty dictionary after an
            ' exception, so callers must handle both.
            Dim dic_Dossier As Dictionary(Of String, String) = Nothing

            Select Case m_Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    Using ClassementAdapt As New Messages.dst_MessagesTableAdapters.MESSAGE_CLASSEMENTTableAdapter
                        Using DtDossier As New dst_Messages.MESSAGE_CLASSEMENTDataTable

                            ' POP loads the account's stored folders and keeps those whose id was
                            ' requested. Any requested standard folder ids are then added with
                            ' fixed French labels.
                            ClassementAdapt.RecupererDossierParCompte(DtDossier, m_Connexion_Valnenia.Utilisateur.Login, m_Connexion_Valnenia.Utilisateur.Mail, m_Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap)

                            Dim vb = DtDossier.ToList.Where(Function(_Ligne) list_Dossier.Contains(_Ligne.IdClassement))

                            Dim vc = From ligne In vb
                                     Select CStr(ligne.IdClassement)
                            If vc.Count > 0 Then
                                Dim Reponse = DtDossier.Where(Function(key) vc.Contains(CStr(key.IdClassement))).ToDictionary(Function(key) key.IdClassement.ToString, Function(value) value.Libelle)
                                dic_Dossier = Reponse
                            Else
                                dic_Dossier = New Dictionary(Of String, String)
                            End If
                            If list_Dossier.Contains(CInt(tClassementStandard.BoiteReception).ToString) Then dic_Dossier.Add(CInt(tClassementStandard.BoiteReception).ToString, "Boîte de réception")
                            If list_Dossier.Contains(CInt(tClassementStandard.Brouillons).ToString) Then dic_Dossier.Add(CInt(tClassementStandard.Brouillons).ToString, "Brouillons")
                            If list_Dossier.Contains(CInt(tClassementStandard.ElementEnvoyes).ToString) Then dic_Dossier.Add(CInt(tClassementStandard.ElementEnvoyes).ToString, "Éléments envoyés")
                            If list_Dossier.Contains(CInt(tClassementStandard.CourrierIndesirable).ToString) Then dic_Dossier.Add(CInt(tClassementStandard.CourrierIndesirable).ToString, "Courrier indésirable")
                            If list_Dossier.Contains(CInt(tClassementStandard.ElementSupprimes).ToString) Then dic_Dossier.Add(CInt(tClassementStandard.ElementSupprimes).ToString, "Éléments supprimés")
                            If list_Dossier.Contains(CInt(tClassementStandard.DossierArchivage).ToString) Then dic_Dossier.Add(CInt(tClassementStandard.DossierArchivage).ToString, "Dossiers d'archivage")
                        End Using
                    End Using
                Case cls_Utilisateur.TtypeMail.Imap

                    ' Mailbox names are compared in upper case. The inbox id is added only if the
                    ' server has INBOX. Known junk, sent, trash and draft names map to their
                    ' standard id without checking the server, and any other name is kept only if
                    ' the server has it. Requesting two names that map to one standard id, such as
                    ' "JUNK" and "SPAM", makes Add throw, and the handler then returns an empty
                    ' dictionary.
                    If ConnexionIMAP IsNot Nothing AndAlso ConnexionIMAP IsNot DBNull.Value AndAlso ConnexionIMAP.IsConnected Then
                        dic_Dossier = New Dictionary(Of String, String)
                        Dim mail As Chilkat.Mailboxes = ConnexionIMAP.ListMailboxes("", "*") 'ou "%"
                        Dim ListeMailboxes As New List(Of String)
                        For Position As Integer = 0 To mail.Count - 1
                            ListeMailboxes.Add(mail.GetName(Position).ToUpper)
                        Next

                        For Each Dossier As String In list_Dossier
                            Select Case Dossier.ToUpper
                                Case CInt(tClassementStandard.BoiteReception).ToString
                                    If ListeMailboxes.Contains("INBOX") Then dic_Dossier.Add(CInt(tClassementStandard.BoiteReception).ToString, "Boîte de réception")
                                Case "COURRIER INDESIRABLE", "COURRIER INDÉSIRABLE", "JUNK", "SPAM", "QUARANTAINE" 'Plus le nom en imap pour Courrier indésirable.
                                    dic_Dossier.Add(CInt(tClassementStandard.CourrierIndesirable).ToString, "Courrier indésirable")
                                Case "OUTBOX", "MESSAGES ENVOYÉS", "MESSAGES ENVOYES", "SENT"
                                    dic_Dossier.Add(CInt(tClassementStandard.ElementEnvoyes).ToString, "Éléments envoyés")
                                Case "TRASH", "DELETED MESSAGES", "CORBEILLE"
                                    dic_Dossier.Add(CInt(tClassementStandard.ElementSupprimes).ToString, "Éléments supprimés")
                                Case "DRAFTS", "DRAFT", "BROUILLONS"
                                    dic_Dossier.Add(CInt(tClassementStandard.Brouillons).ToString, "Brouillons")
                                Case Else
                                    If ListeMailboxes.Contains(Dossier.ToUpper) Then dic_Dossier.Add(Dossier.ToString, Dossier)
                            End Select


                        Next
                    End If
                Case cls_Utilisateur.TtypeMail.Exchange
                    ' Exchange uses the same name mapping without asking the server, and keeps
                    ' every other requested name as both key and label.
                    If ConnexionExchange IsNot Nothing AndAlso ConnexionExchange IsNot DBNull.Value Then
                        dic_Dossier = New Dictionary(Of String, String)

                        For Each Dossier As String In list_Dossier
                            Select Case Dossier.ToUpper
                                Case CInt(tClassementStandard.BoiteReception).ToString
                                    dic_Dossier.Add(CInt(tClassementStandard.BoiteReception).ToString, "Boîte de réception")

                                Case "COURRIER INDESIRABLE", "COURRIER INDÉSIRABLE", "JUNK", "SPAM", "QUARANTAINE" 'Plus le nom en imap pour Courrier indésirable.
                                    dic_Dossier.Add(CInt(tClassementStandard.CourrierIndesirable).ToString, "Courrier indésirable")
                                Case "OUTBOX", "MESSAGES ENVOYÉS", "MESSAGES ENVOYES", "SENT"
                                    dic_Dossier.Add(CInt(tClassementStandard.ElementEnvoyes).ToString, "Éléments envoyés")
                                Case "TRASH", "DELETED MESSAGES", "CORBEILLE"
                                    dic_Dossier.Add(CInt(tClassementStandard.ElementSupprimes).ToString, "Éléments supprimés")
                                Case "DRAFTS", "DRAFT", "BROUILLONS"
                                    dic_Dossier.Add(CInt(tClassementStandard.Brouillons).ToString, "Brouillons")
                                Case Else
                                    dic_Dossier.Add(Dossier.ToString, Dossier)
                            End Select

                        Next
                    End If
            End Select
            Return dic_Dossier
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Sortir_Nb_Mail_Non_Lu", MessageBoxIcon.Hand)
            Return New Dictionary(Of String, String)
        End Try
    End Function

    Public Sub CreerCalendrier(_UidCalendrierMessage As String, _IdCalendrier As Integer)
        Try
            ' Inserts one MESSAGE_CALENDRIER row linking a calendar message's UID to a calendar
            ' id, through Messages_Connection.
            Using DT As New dst_Messages.MESSAGE_CALENDRIERDataTable
                Dim NewRow As dst_Messages.MESSAGE_CALENDRIERRow = DT.NewMESSAGE_CALENDRIERRow
                NewRow.Id_Calendrier = _IdCalendrier
                NewRow.Uid = _UidCalendrierMessage

                DT.AddMESSAGE_CALENDRIERRow(NewRow)
                Using MessageCalendrier_adapter As New Messages.dst_MessagesTableAdapters.MESSAGE_CALENDRIERTableAdapter
                    MessageCalendrier_adapter.Connection = m_Connexion_Valnenia.Messages_Connection
                    MessageCalendrier_adapter.Update(DT)
                End Using
            End Using

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "CreerCalendrier", MessageBoxIcon.Hand)
        End Try
    End Sub

    Private disposedValue As Boolean
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' On the first call it closes every window without saving, clears the user list, and
        ' clears and disposes the three shared tables. Later calls do nothing.
        If Not Me.disposedValue Then
            Me.FermerTousLesMessages(False)
            If Me.m_User IsNot Nothing Then Me.m_User.Clear()
            Me._CONTACT_DataTable.Clear()
            Me._CONTACT_DataTable.Dispose()
            Me._CONTACT_INTERLOCUTEUR_DataTable.Clear()
            Me._CONTACT_INTERLOCUTEUR_DataTable.Dispose()

            Me._AFFAIRE_DataTable.Clear()
            Me._AFFAIRE_DataTable.Dispose()
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs the cleanup, then tells the garbage collector not to run a finalizer for this
        ' object.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#Region "Struct"
    ''' <summary>
    ''' Carries one display style (read or unread) into AppliquerNouveauxParametres. Activer sets
    ''' whether that style is used, and the other fields set its font and colour.
    ''' </summary>
    Public Structure Memorisation_Font
        Dim Activer As Boolean
        Dim FamilyName As String
        Dim Size As Single
        Dim Color As Drawing.Color
        Dim Style As Drawing.FontStyle
    End Structure

#End Region
End Class

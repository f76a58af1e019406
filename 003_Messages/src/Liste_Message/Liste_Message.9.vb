' Polls for new mail and brings it into the message list, by the account type set on the current
' user: IMAP, POP or Exchange. Each pass reads the internal messages recorded since the last
' synchronisation. It then asks the remote server for messages that are not yet stored locally and
' saves them through the dataset table adapters or the ChangementDeDossier object. After that it
' refreshes either the grid or the matching folder node. Progress, per-message notifications,
' folder synchronisation and unread counts go out through events. Two shared busy flags and
' m_bln_Arreter_EnvoyerRecevoir coordinate this loop with other work and with runs the user
' starts.
Imports Messages.dst_Messages
Imports Messages.Defaut
Imports Messages.MailHelper
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Runtime.InteropServices
Imports DevExpress.XtraRichEdit
Imports DevExpress.Office.Utils
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Drawing.Imaging
Imports TallComponents.PDF.ReaderControls
Imports System.Text
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports TallComponents.PDF.Layout
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports Registre
Imports DevExpress.Utils
Imports System.Threading
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports Aspose.Email.Outlook
Imports DevExpress.Utils.Drawing
Imports System.ComponentModel
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.Xpo

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Blocks its caller until the loop ends. With _DemandeParUser False, it sleeps the configured
    ''' interval before each pass and repeats until m_bln_Arreter_EnvoyerRecevoir is set elsewhere.
    ''' With True, it runs one pass at once and then sets that flag itself so the loop stops. The
    ''' flag is cleared again after the loop so a later periodic run can start. When either busy
    ''' flag is already set, no pass runs in that iteration.
    ''' </summary>
    Private Sub RechercherNouveauMessage(_DemandeParUser As Boolean)
        ' On vérifie s'il existe un noeud sur lequel on pointe
        If _NoeudEnSelection IsNot Nothing Then
            ' Checkpoint text for the error report. The Exchange branch and the closing steps
            ' overwrite it as they go, and the generic catch appends it to the method name. A
            ' failure just after clef = "7" is therefore reported as RechercherNouveauMessage7.
            ' The IMAP and POP branches never set it, so their failures report the bare name, or
            ' the last value set by an earlier Exchange pass.
            Dim clef As String = ""
            Try


                ' Round-trips the user's synchronisation setting through TimeSpan minutes: a
                ' setting of 5 gives 5. The value serves two purposes: it is the sleep between
                ' periodic passes, and it is the age limit for the Exchange folder and item caches
                ' further down.
                Dim duree_attente As Integer = TimeSpan.FromMinutes(m_Messages.Connexion_Valnenia.Utilisateur.Temps_Synchro_Message).TotalMinutes
                ' A user-requested run whose pass cannot start because a busy flag is set goes
                ' round again straight away, since it neither sleeps nor sets the stop flag.
                While Not m_bln_Arreter_EnvoyerRecevoir
                    If Not _DemandeParUser Then
                        ' The sleep comes before the pass, so a periodic run first waits one full
                        ' interval before it checks anything.
                        System.Threading.Thread.Sleep(TimeSpan.FromMinutes(duree_attente))
                    End If
                    ' On verifie qu'on envoie pas deja un message
                    If m_ThreadEnvoiMessage_EnCours = False AndAlso m_ThreadActualiserMessage_EnCours = False Then
                        ' Claims the refresh slot so that no second pass overlaps this one. Every
                        ' way out of a pass resets it: the normal end, each early Exit Sub and
                        ' both catch blocks.
                        m_ThreadActualiserMessage_EnCours = True
                        ' Connexion au compte
                        ' Lancement de l'Avancement
                        RaiseEvent RafraichirAvancementMessage("Connexion au compte...", 0, tModeRafraichirEtatMessage.Debut, "")

                        ' Selectionner le compte email où on va chercher
                        Dim typeConnexionEmail As cls_Utilisateur.TtypeMail = m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                        ' Each branch fetches the internal messages on its own, then reads its own
                        ' server. Only IMAP and Exchange go through _SelectionDossier and raise
                        ' SynchroniserDossiers at the end.
                        Select Case typeConnexionEmail
                            Case cls_Utilisateur.TtypeMail.Imap

                                ' Created once, from the IMAP connection and the tree's focused
                                ' node at that moment. Later passes reuse the same object even if
                                ' the focus has moved.
                                If _SelectionDossier Is Nothing Then
                                    _SelectionDossier = New ChangementDeDossier(m_Messages.ConnexionIMAP, Arbre_Dossiers.Arbre.FocusedNode, UnitOfWork_Message)
                                End If

                                ' Messages is reassigned on every pass, so the object always works
                                ' with the current m_Messages, even though it was built during an
                                ' earlier pass.
                                _SelectionDossier.Messages = m_Messages
                                ' A folder change still running is stopped first, because it was
                                ' built on the same ConnexionIMAP that this pass is about to
                                ' select mailboxes on.
                                If _SelectionDossier.EnCours Then
                                    _SelectionDossier.Arreter()
                                End If

                                ' Autoriser stays False for the whole pass. It goes back to True
                                ' after SynchroniserDossiers, on the missing-connection exit, or
                                ' in either catch block.
                                _SelectionDossier.Autoriser = False


                                '-- Récupération sur Valnenia
                                'Récupération des messages non lus en Interne
                                Dim list_nouv_message As New List(Of MESSAGERow)
                                Using DtMessage As New dst_Messages.MESSAGEDataTable
                                    Using adpt_msg As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                        adpt_msg.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                        ' Reads internal messages for this login that are newer
                                        ' than m_HeureDerniereSynchronisation. The list stays
                                        ' empty when the table comes back with no rows.
                                        adpt_msg.RecupererNouveauxMessagesInterne(DtMessage, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_HeureDerniereSynchronisation)
                                        If DtMessage.Count > 0 Then
                                            list_nouv_message = DtMessage.ToList

                                        End If
                                    End Using


                                End Using
                                ' Despite its name, this holds only the number of internal
                                ' messages; the unseen IMAP messages are not counted here. It is
                                ' the value the notification threshold is checked against later.
                                Dim avec_imap As Integer = list_nouv_message.Count


                                '-- Récupération sur l'IMAP
                                ' Vérifier s'il y a annulation de la recherche
                                If _RechercheSuspendue Then
                                    ' Attendre is called at each point where _RechercheSuspendue
                                    ' can hold the pass, here before any mailbox is touched.
                                    Attendre()
                                End If

                                ' Vérifier s'il y a annulation de la recherche
                                If _RechercheSuspendue Then
                                    Attendre()
                                End If

                                ' faire une liste avec les dossiers IMAP
                                If m_Messages.ConnexionIMAP Is Nothing Then
                                    ' Without an IMAP connection the pass reports the last
                                    ' connection error as an Erreur progress event. It then
                                    ' releases the busy flag and re-enables folder changes.
                                    Dim erreur = GetLastErrorConnexion()
                                    RaiseEvent RafraichirAvancementMessage(erreur.Titre, 0, tModeRafraichirEtatMessage.Erreur, erreur.Contenu)
                                    m_ThreadActualiserMessage_EnCours = False
                                    _SelectionDossier.Autoriser = True
                                    ' Exit Sub leaves the While loop as well. Periodic polling
                                    ' therefore stops until the method is called again, and the
                                    ' stop flag keeps whatever value it had.
                                    Exit Sub
                                End If

                                ' The IMAP LIST pattern "*" with an empty reference returns every
                                ' mailbox at every level. Its count becomes the total for the
                                ' first progress phase.
                                Dim MyMailboxes = m_Messages.ConnexionIMAP.ListMailboxes("", "*")
                                ' Lancement de l'Avancement
                                RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", MyMailboxes.Count, tModeRafraichirEtatMessage.Debut, "")
                                ' Selectionner le dossier où on va chercher
                                Dim ListDesAJout As New Dictionary(Of String, Chilkat.MessageSet)
                                ' Sum of unseen messages across the mailboxes whose search
                                ' succeeded. It is used only to size the next progress phase.
                                Dim nb_messages_imap As Integer = 0
                                ' First sweep: this loop only collects unseen UID sets per
                                ' mailbox. Headers are fetched in the second loop, so the progress
                                ' bar can be sized before any download starts.
                                For i As Integer = 0 To MyMailboxes.Count - 1
                                    Dim namedossier As String = MyMailboxes.GetName(i)
                                    ' Vérifier s'il y a annulation de la recherche
                                    If _RechercheSuspendue Then
                                        Attendre()
                                    End If

                                    ' Select Folder
                                    If m_Messages.ConnexionIMAP.SelectMailbox(namedossier) Then
                                        ' Vérifier s'il y a annulation de la recherche
                                        If _RechercheSuspendue Then
                                            Attendre()
                                        End If

                                        ' Search open messages
                                        Dim messages As Chilkat.MessageSet = m_Messages.ConnexionIMAP.Search("UNSEEN", True)

                                        ' If failed, should we abort the current connection and try again?  An app may want to abort the connection,
                                        ' switch to a different dialup networking connection, and try the search again.
                                        ' This decision is app-dependent.

                                        If messages IsNot Nothing Then
                                            ' Search was called with its UID option set, so the
                                            ' set holds IMAP UIDs rather than sequence numbers.
                                            ' That lets the IDs stay valid when the mailbox is
                                            ' selected again in the second loop.
                                            nb_messages_imap += messages.Count
                                            ' Dictionary.Add throws on a duplicate key. Mailboxes
                                            ' that could not be selected or searched are left out,
                                            ' so the second loop does not visit them.
                                            ListDesAJout.Add(namedossier, messages)
                                        End If

                                    End If

                                    ' Lancement de l'Avancement
                                    RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", 1, tModeRafraichirEtatMessage.Avancement, "")
                                Next

                                ' Lancement de l'Avancement
                                RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", nb_messages_imap + avec_imap, tModeRafraichirEtatMessage.Initialisation, "")
                                ' Ajouter les nouveaux messages au bon dossiers
                                For Each kvp In ListDesAJout
                                    ' Second sweep: each mailbox is selected again, because the
                                    ' first loop left only the last one selected.
                                    Dim messages As Chilkat.MessageSet = kvp.Value
                                    Dim namedossier As String = kvp.Key
                                    ' Vérifier s'il y a annulation de la recherche
                                    If _RechercheSuspendue Then
                                        Attendre()
                                    End If
                                    ' Select Folder
                                    If m_Messages.ConnexionIMAP.SelectMailbox(namedossier) Then
                                        For i = 0 To messages.Count - 1
                                            ' Because the set was built from a UID search, GetId
                                            ' returns a UID. That UID is the Uidl value stored in
                                            ' the MESSAGE table.
                                            Dim numMessage = messages.GetId(i)
                                            ' Counts stored rows with this UID filed under this
                                            ' folder name. A UID alone is only unique within one
                                            ' mailbox, so both values are needed to tell whether
                                            ' the message is already known.
                                            Dim objClassementImap As Integer = UnitOfWork_Message.ExecuteScalar("SELECT COUNT(*) FROM MESSAGE WHERE Uidl=@p0 AND Classement=@p1", _
                                                New DevExpress.Xpo.DB.QueryParameterCollection(New DevExpress.Data.Filtering.OperandValue(numMessage.ToString), _
                                                                                               New DevExpress.Data.Filtering.OperandValue(namedossier)))

                                            ' Only unknown messages are fetched. Known ones still
                                            ' advance the progress bar below, so the counter
                                            ' reaches the total set by the Initialisation event.
                                            If objClassementImap = 0 Then
                                                ' Vérifier s'il y a annulation de la recherche
                                                If _RechercheSuspendue Then
                                                    Attendre()
                                                End If

                                                ' Fetch the email's header using Uidl (Unique Id)
                                                Dim email = m_Messages.ConnexionIMAP.FetchSingleHeader(numMessage, True)

                                                ' A failed header fetch is skipped silently for this
                                                ' UID. It will come up again on the next pass
                                                ' because it is still unseen and still absent from
                                                ' MESSAGE.
                                                If email IsNot Nothing Then
                                                    ' The Message-ID header is passed along with the
                                                    ' header object. Ajouter mode, the folder name, -1
                                                    ' and True tell SynchroniserMessageImap how to file
                                                    ' the new message.
                                                    Dim idemail As String = email.GetHeaderField("Message-ID")
                                                    ' Synchornisation du dossier dans LES DEUX SENS (à faire dans le +tard possible pour éviter les lags.)
                                                    _SelectionDossier.SynchroniserMessageImap(email, idemail, ChangementDeDossier.tModeSynchronisation.Ajouter, namedossier, -1, True)

                                                    ' Vérifier s'il y a annulation de la recherche
                                                    If _RechercheSuspendue Then
                                                        Attendre()
                                                    End If

                                                    ' Set the 'new' flag
                                                    m_Messages.ConnexionIMAP.SetMailFlag(email, "NEW", 0)
                                                End If

                                            End If
                                            ' Lancement de l'Avancement
                                            RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", 1, tModeRafraichirEtatMessage.Avancement, "")

                                        Next
                                    End If

                                    ' Mise à jour du noeud en cours s'il est visible sur le dossier
                                    ' Dans la même boucle car confirme de toujours exécuter la boucle ci-dessus.

                                    If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -1 Then


                                        ' A numeric Tag of -1 on the selected node causes a grid
                                        ' refresh only for INBOX. Every other mailbox refreshes
                                        ' only its own node in the folder tree.
                                        If namedossier = "INBOX" Then
                                            Rafraichir_Donnees(True)
                                        Else

                                            ' RechercherDossierParTag finds the tree node whose
                                            ' tag is the mailbox name. Its first display column is
                                            ' the key that RafraichirDossier expects.
                                            Dim NodeDossier = Arbre_Dossiers.RechercherDossierParTag(namedossier, Nothing)
                                            If NodeDossier IsNot Nothing Then
                                                Arbre_Dossiers.RafraichirDossier(NodeDossier.GetDisplayText(0).ToString)

                                            End If
                                        End If

                                    ElseIf _NoeudEnSelection.Tag.ToString = namedossier Then
                                        ' The mailbox being synchronised is the one on screen, so
                                        ' the grid itself is reloaded.
                                        Rafraichir_Donnees(True)

                                    Else
                                        ' In every other case it is the selected node's folder
                                        ' that gets refreshed, not the mailbox just processed, and
                                        ' only if a node for that tag exists.
                                        Dim NodeDossier = Arbre_Dossiers.RechercherDossierParTag(_NoeudEnSelection.Tag, Nothing)
                                        If NodeDossier IsNot Nothing Then
                                            Arbre_Dossiers.RafraichirDossier(NodeDossier.GetDisplayText(0).ToString)

                                        End If
                                    End If

                                Next

                                ' Restores the selection on the IMAP connection to what the screen
                                ' shows, because the loops above left the last visited mailbox
                                ' selected. Tag -1 maps to INBOX, a text tag to the mailbox of
                                ' that name, and any other numeric tag leaves the selection as it
                                ' is.
                                If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -1 Then


                                    If m_Messages.ConnexionIMAP.SelectedMailbox <> "INBOX" Then
                                        m_Messages.ConnexionIMAP.SelectMailbox("INBOX")
                                    End If
                                ElseIf Not IsNumeric(_NoeudEnSelection.Tag) Then


                                    If m_Messages.ConnexionIMAP.SelectedMailbox <> _NoeudEnSelection.Tag.ToString Then
                                        m_Messages.ConnexionIMAP.SelectMailbox(_NoeudEnSelection.Tag.ToString)
                                    End If
                                End If

                                '-- On met à jour la base de données sur Valnenia
                                Using adpt_msg As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                    ' Internal messages are saved only after the IMAP work. The
                                    ' progress total announced earlier already included them, so
                                    ' their steps complete the bar.
                                    adpt_msg.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                    For Each v_data_row As MESSAGERow In list_nouv_message
                                        ' Ajouter à la table Message
                                        Using tbl_message As New dst_Messages.MESSAGEDataTable
                                            ' Changing fields on the fetched row marks it
                                            ' Modified. ImportRow carries that row state into the
                                            ' fresh table, so Update writes an UPDATE to the
                                            ' existing record rather than an insert.
                                            v_data_row.DateReception = Now
                                            v_data_row.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                                            v_data_row.Imap = False
                                            ' Internal messages are always filed under Classement
                                            ' -7 here. That value then decides whether the grid or
                                            ' a tree folder is refreshed.
                                            v_data_row.Classement = -7

                                            tbl_message.ImportRow(v_data_row)

                                            adpt_msg.Update(tbl_message)
                                            ' The Id is read from the original row, which keeps
                                            ' the key of the stored record.
                                            Dim id_message As Integer = v_data_row.Id
                                            ' Trouve le message IMAP importé
                                            Dim Nouv_Classement = v_data_row.Classement


                                            ' Loads the saved record back through the XPO unit of
                                            ' work as a MyMessage_Imap. It is wrapped in a
                                            ' MyMessage for the notification event.
                                            Dim data_message_imap = (From _ligne In UnitOfWork_Message.Query(Of MyMessage_Imap) Where _ligne.Id = id_message).First

                                            ' Il n'y a de message
                                            If data_message_imap IsNot Nothing Then

                                                ' The Tag is compared late-bound with -7. When the
                                                ' open folder is not that classification, the tree
                                                ' node tagged -7 is refreshed instead.
                                                If _NoeudEnSelection.Tag IsNot Nothing AndAlso _NoeudEnSelection.Tag = Nouv_Classement Then
                                                    Rafraichir_Donnees(True)
                                                Else

                                                    Dim NodeDossier = Arbre_Dossiers.RechercherDossierParTag(Nouv_Classement, Nothing).GetDisplayText(0)

                                                    Arbre_Dossiers.RafraichirDossier(NodeDossier)
                                                End If

                                                ' Notifications are raised one per message only when
                                                ' fewer than 10 internal messages came in. For
                                                ' example, 3 messages give 3 MessageRecieved events,
                                                ' while 12 give none.
                                                If avec_imap < 10 Then
                                                    RaiseEvent MessageRecieved(New MyMessage(data_message_imap), Nouv_Classement)
                                                End If
                                            End If


                                        End Using

                                        ' Lancement de l'Avancement
                                        RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", 1, tModeRafraichirEtatMessage.Avancement, "")

                                    Next

                                End Using

                                ' SynchroniserDossiers is raised only after both the IMAP
                                ' additions and the internal updates are written. Folder changes
                                ' are allowed again only after that.
                                RaiseEvent SynchroniserDossiers()
                                _SelectionDossier.Autoriser = True


                            ' The POP branch does not use _SelectionDossier. It tracks which
                            ' server messages were already downloaded through the MESSAGE_UIDL
                            ' table, keyed by login and account address.
                            Case cls_Utilisateur.TtypeMail.Pop

                                '-- Récupération sur Valnenia
                                'Récupération des messages non lus en Interne
                                Dim list_nouv_message As New List(Of MESSAGERow)

                                'Table de Tempo avec les messages imap
                                Dim Email_Bundle As New Chilkat.EmailBundle

                                '-- Suppression de la JOINTURE
                                Dim lst_uidl_pop As New List(Of String)


                                Using dtb_uidl As New dst_Messages.MESSAGE_UIDLDataTable
                                    Using adp_uidl As New dst_MessagesTableAdapters.MESSAGE_UIDLTableAdapter
                                        adp_uidl.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                        ' A return of -1 from FillByCompte is treated as a failed
                                        ' load of known UIDLs. The pass stops there, because
                                        ' without that list every message on the server would look
                                        ' new.
                                        If adp_uidl.FillByCompte(dtb_uidl, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail) = -1 Then
                                            Dim erreur As New sErrorConnexion

                                            erreur.Titre = "Erreur UIDL"
                                            erreur.Contenu = "Erreur au niveau de la récupération des UIDL existants. (FillByCompte)"


                                            RaiseEvent RafraichirAvancementMessage(erreur.Titre, 0, tModeRafraichirEtatMessage.Erreur, erreur.Contenu)
                                            m_ThreadActualiserMessage_EnCours = False

                                            Exit Sub
                                        End If

                                        If dtb_uidl.Count > 0 Then
                                            ' Only the UIDL strings are kept. They are the lookup
                                            ' list for deciding which server messages still need
                                            ' downloading.
                                            lst_uidl_pop = (From _Ligne As dst_Messages.MESSAGE_UIDLRow In dtb_uidl Select _Ligne.Uidl).ToList

                                        End If


                                    End Using
                                End Using


                                Using DtMessage As New dst_Messages.MESSAGEDataTable
                                    Using adpt_msg As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                        adpt_msg.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                        ' Same internal-message query as the other branches, with
                                        ' the same lower bound taken from
                                        ' m_HeureDerniereSynchronisation.
                                        adpt_msg.RecupererNouveauxMessagesInterne(DtMessage, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_HeureDerniereSynchronisation)
                                        If DtMessage.Count > 0 Then
                                            list_nouv_message = DtMessage.ToList

                                        End If
                                    End Using


                                End Using

                                '-- Rechargement du POP
                                ' Gestion des avancements
                                Dim nb_ligneTotal As Integer = list_nouv_message.Count

                                '-- On vérifie si l'utilisateur récupère les mails via son serveur ou via la vision client
                                If m_Messages.Connexion_Valnenia.Utilisateur.RecevoirMessageExterne AndAlso (m_Messages.Connexion_Valnenia.Utilisateur.Mail.Trim <> "") Then

                                    ' The server is read only when the user receives external mail
                                    ' and has a non-blank address. Otherwise the branch goes
                                    ' straight on to saving internal messages.
                                    Using MyMailMan As New Chilkat.MailMan
                                        'Chilkat _ unlock code
                                        MyMailMan.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
                                        MyMailMan.EnableEvents = True

                                        ' Set the POP3 server's hostname.
                                        MyMailMan.MailHost = m_Messages.Connexion_Valnenia.Utilisateur.Serveur_POP
                                        ' The account address doubles as the POP user name. Host,
                                        ' password, timeouts, SSL and port all come from the same
                                        ' user settings.
                                        MyMailMan.PopUsername = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                                        MyMailMan.PopPassword = m_Messages.Connexion_Valnenia.Utilisateur.Password_Serveur_POP


                                        ' The same MailTimeout value is used both for connecting
                                        ' and for each read on the session.
                                        MyMailMan.ConnectTimeout = m_Messages.Connexion_Valnenia.Utilisateur.MailTimeout
                                        MyMailMan.ReadTimeout = m_Messages.Connexion_Valnenia.Utilisateur.MailTimeout

                                        MyMailMan.PopSsl = m_Messages.Connexion_Valnenia.Utilisateur.PopSsl
                                        MyMailMan.MailPort = m_Messages.Connexion_Valnenia.Utilisateur.PortServeur

                                        ' Try to connect to the POP server.
                                        Dim success As Boolean = MyMailMan.VerifyPopConnection()
                                        ' On a failed connection the error is reported first. An
                                        ' Initialisation event sized to the internal messages
                                        ' alone follows, so the progress bar still matches the
                                        ' updates written later in this branch.
                                        If (success <> True) Then
                                            RaiseEvent RafraichirAvancementMessage("Impossible de se connecter au serveur.", 0, tModeRafraichirEtatMessage.Erreur, MyMailMan.LastErrorText)
                                            RaiseEvent RafraichirAvancementMessage("Actualisation des messages...", nb_ligneTotal, tModeRafraichirEtatMessage.Initialisation, "")

                                        Else


                                            ' Try to log in.


                                            Dim mesUidlMessages As Chilkat.StringArray = Nothing
                                            ' Login is checked separately from connecting, so the
                                            ' user sees either a server error or an authentication
                                            ' error.
                                            success = MyMailMan.VerifyPopLogin()
                                            If (success <> True) Then
                                                ' Renvoyer une erreur au niveau de l'utilisateur


                                                RaiseEvent RafraichirAvancementMessage("Erreur d'authentification.", 0, tModeRafraichirEtatMessage.Erreur, MyMailMan.LastErrorText)
                                                RaiseEvent RafraichirAvancementMessage("Actualisation des messages...", nb_ligneTotal, tModeRafraichirEtatMessage.Initialisation, "")
                                            Else


                                                'Récupération de la liste des mails sur le serveur POP
                                                mesUidlMessages = MyMailMan.GetUidls()
                                                ' A null UIDL list means the listing itself failed,
                                                ' and no download is tried.
                                                If mesUidlMessages Is Nothing Then
                                                    RaiseEvent RafraichirAvancementMessage("Erreur d'actualisation des messages", 0, tModeRafraichirEtatMessage.Erreur, MyMailMan.LastErrorText)
                                                    RaiseEvent RafraichirAvancementMessage("Actualisation des messages...", nb_ligneTotal, tModeRafraichirEtatMessage.Initialisation, "")
                                                Else

                                                    Dim lst_uidl_Newmail As New List(Of String)

                                                    ' The new-UIDL filter runs in parallel, and List.Add
                                                    ' is not thread-safe, so the adds are serialized
                                                    ' under SyncLock. The order of lst_uidl_Newmail can
                                                    ' therefore differ from the server's order.
                                                    Parallel.For(0, mesUidlMessages.Count, _
                                                            Sub(i)
                                                                If lst_uidl_pop.Contains(mesUidlMessages.GetString(i)) = False Then
                                                                    SyncLock lst_uidl_Newmail
                                                                        lst_uidl_Newmail.Add(mesUidlMessages.GetString(i))
                                                                    End SyncLock
                                                                End If
                                                            End Sub)


                                                    ' The total covers both the downloads and the
                                                    ' internal updates. For example, 3 internal messages
                                                    ' and 4 new UIDLs give a bar of 7 steps.
                                                    nb_ligneTotal += lst_uidl_Newmail.Count
                                                    RaiseEvent RafraichirAvancementMessage("Actualisation des messages...", nb_ligneTotal, tModeRafraichirEtatMessage.Initialisation, "")
                                                    '-- On vient le télécharger si il n'existe pas
                                                    Dim j As Integer = 0
                                                    ' The counter loop walks the new UIDLs one by one on
                                                    ' a single POP session.
                                                    While j < (lst_uidl_Newmail.Count)
                                                        Dim v_uidlMessage As String = lst_uidl_Newmail(j)
                                                        Dim email = MyMailMan.FetchEmail(v_uidlMessage)
                                                        ' Telecharge records whether either attempt returned
                                                        ' a message. The delete step after the branches
                                                        ' depends on it.
                                                        Dim Telecharge As Boolean = email IsNot Nothing

                                                        If email IsNot Nothing Then
                                                            ' AjouterNouveauMessage gets True as its last
                                                            ' argument only when the whole pass counts fewer
                                                            ' than 5 items. For example, 2 internal and 2 new
                                                            ' messages give 4, so True. The email object is
                                                            ' disposed right after it is handed over.
                                                            AjouterNouveauMessage(email, "", nb_ligneTotal < 5)
                                                            email.Dispose()
                                                            email = Nothing
                                                        Else

                                                            ' One retry is made for a non-empty UIDL. An empty
                                                            ' UIDL goes straight to the delete test with
                                                            ' Telecharge still False.
                                                            If v_uidlMessage <> "" Then
                                                                email = MyMailMan.FetchEmail(v_uidlMessage)
                                                                Telecharge = email IsNot Nothing
                                                                If email IsNot Nothing Then
                                                                    AjouterNouveauMessage(email, "", nb_ligneTotal < 5)
                                                                    email.Dispose()
                                                                    email = Nothing
                                                                Else
                                                                    '-- Message en anomalie.
                                                                    Using the_datatable As New dst_Messages.MESSAGE_UIDLDataTable
                                                                        ' A UIDL that fails twice is recorded for this
                                                                        ' account and login. On later passes it appears in
                                                                        ' lst_uidl_pop and is no longer treated as new.
                                                                        Dim UidlRow = the_datatable.NewMESSAGE_UIDLRow
                                                                        UidlRow.Uidl = v_uidlMessage
                                                                        UidlRow.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                                                                        UidlRow.Login = m_Messages.Connexion_Valnenia.Utilisateur.Login
                                                                        the_datatable.AddMESSAGE_UIDLRow(UidlRow)
                                                                        ' A failure while saving the anomaly record is
                                                                        ' caught and ignored. The loop carries on with the
                                                                        ' next UIDL, and this UIDL will be tried again on a
                                                                        ' later pass.
                                                                        Try
                                                                            Using adpt_message As New dst_MessagesTableAdapters.MESSAGE_UIDLTableAdapter
                                                                                adpt_message.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                                                                                adpt_message.Update(the_datatable)
                                                                            End Using
                                                                        Catch ex As Exception

                                                                        End Try

                                                                    End Using
                                                                End If
                                                            End If
                                                        End If

                                                        ' Only a fetched message leaves the server; one recorded
                                                        ' as an anomaly stays there.
                                                        If Telecharge AndAlso Not m_Messages.Connexion_Valnenia.Utilisateur.GarderMessageServeur Then
                                                            MyMailMan.DeleteByUidl(v_uidlMessage)
                                                        End If
                                                        RaiseEvent RafraichirAvancementMessage("Actualisation des messages...", 1, tModeRafraichirEtatMessage.Avancement, "")


                                                        j += 1
                                                    End While


                                                End If
                                            End If
                                        End If

                                        ' Ending the POP3 session is when the server applies the
                                        ' deletions requested with DeleteByUidl. It runs on every
                                        ' path inside the Using, including the error paths.
                                        MyMailMan.Pop3EndSession()
                                    End Using
                                End If

                                '-- On met à jour la base de données sur Valnenia
                                Using adpt_msg As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                    adpt_msg.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                    For Each v_data_row As MESSAGERow In list_nouv_message
                                        ' Ajouter à la table Message
                                        Using tbl_message As New dst_Messages.MESSAGEDataTable

                                            ' As in the IMAP branch, these field changes leave the
                                            ' row Modified, so Update writes the existing record.
                                            ' No Classement is forced here; TraiterRegles receives
                                            ' the row before it is saved.
                                            v_data_row.DateReception = Now
                                            v_data_row.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                                            v_data_row.Imap = False

                                            tbl_message.ImportRow(v_data_row)
                                            ' Rules run on the imported copy in tbl_message,
                                            ' together with the original row, before Update.
                                            ' Whatever they change in that table is written in the
                                            ' same call.
                                            TraiterRegles(tbl_message, v_data_row, Nothing)

                                            adpt_msg.Update(tbl_message)

                                            ' Every row left in tbl_message after the rules is
                                            ' handled. Its IdClassement decides which view is
                                            ' refreshed.
                                            For Each item_messagebdd As dst_Messages.MESSAGERow In tbl_message
                                                Dim id_message As Integer = item_messagebdd.Id
                                                ' Trouve le message IMAP importé
                                                Dim Nouv_Classement As Integer = item_messagebdd.IdClassement

                                                ' Here the record is queried directly as MyMessage,
                                                ' so it is raised as it is, with no wrapper.
                                                Dim data_message_imap = (From _ligne In UnitOfWork_Message.Query(Of MyMessage) Where _ligne.Id = id_message).First

                                                ' Il n'y a de message
                                                If data_message_imap IsNot Nothing Then

                                                    If _NoeudEnSelection.Tag IsNot Nothing AndAlso _NoeudEnSelection.Tag = Nouv_Classement Then
                                                        Rafraichir_Donnees(True)
                                                    Else

                                                        Dim NodeDossier = Arbre_Dossiers.RechercherDossierParTag(Nouv_Classement, Nothing).GetDisplayText(0)

                                                        Arbre_Dossiers.RafraichirDossier(NodeDossier)
                                                    End If

                                                    ' The threshold here is nb_ligneTotal, the count of
                                                    ' internal plus downloaded messages. It is not the
                                                    ' internal count used by the other branches.
                                                    If nb_ligneTotal < 10 Then
                                                        RaiseEvent MessageRecieved(data_message_imap, Nouv_Classement)
                                                    End If
                                                End If
                                            Next
                                        End Using
                                        ' Lancement de l'Avancement
                                        RaiseEvent RafraichirAvancementMessage("Actualisation des messages...", 1, tModeRafraichirEtatMessage.Avancement, "")

                                    Next

                                End Using


                            ' The Exchange branch follows the IMAP outline. The server listing is
                            ' cached in m_Messages between passes, and clef marks each step for
                            ' the error report.
                            Case cls_Utilisateur.TtypeMail.Exchange

                                clef = "0"
                                ' Si c'est le premier, on le crée

                                If _SelectionDossier Is Nothing Then
                                    ' Built on the Exchange connection on first use. As in IMAP,
                                    ' the same instance is reused and gets m_Messages again on
                                    ' every pass.
                                    _SelectionDossier = New ChangementDeDossier(m_Messages.ConnexionExchange, Arbre_Dossiers.Arbre.FocusedNode, UnitOfWork_Message)
                                End If

                                _SelectionDossier.Messages = m_Messages
                                If _SelectionDossier.EnCours Then
                                    _SelectionDossier.Arreter()
                                End If

                                ' Folder changes are blocked while the pass runs. They are
                                ' re-enabled only at the end of the branch or in a catch block.
                                _SelectionDossier.Autoriser = False
                                clef = "1"


                                Dim list_nouv_message As New List(Of MESSAGERow)
                                Using DtMessage As New dst_Messages.MESSAGEDataTable
                                    Using adpt_msg As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                        adpt_msg.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                        adpt_msg.RecupererNouveauxMessagesInterne(DtMessage, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_HeureDerniereSynchronisation)
                                        If DtMessage.Count > 0 Then
                                            list_nouv_message = DtMessage.ToList

                                        End If
                                    End Using


                                End Using

                                clef = "2"

                                ' Counts only the internal messages found so far. Messages added
                                ' to the list later from Exchange do not change it, so the
                                ' notification threshold rests on this number.
                                Dim avec_imap As Integer = list_nouv_message.Count

                                ' Vérifier s'il y a annulation de la recherche
                                If _RechercheSuspendue Then
                                    Attendre()
                                End If
                                clef = "3"

                                ' Vérifier s'il y a annulation de la recherche
                                If _RechercheSuspendue Then
                                    Attendre()
                                End If

                                'Si le type de connexion n'aboutit pas on sort
                                If m_Messages.ConnexionExchange Is Nothing Then
                                    ' On a missing Exchange connection the last connection error
                                    ' is reported, the busy flag is released, and the whole loop
                                    ' ends.
                                    Dim erreur = GetLastErrorConnexion()
                                    RaiseEvent RafraichirAvancementMessage(erreur.Titre, 0, tModeRafraichirEtatMessage.Erreur, erreur.Contenu)
                                    m_ThreadActualiserMessage_EnCours = False
                                    Exit Sub
                                End If

                                clef = "4"

                                'On commence sur la récupération des dossiers
                                If m_Messages.ListEmailFolders Is Nothing OrElse m_HeureDerniereSynchronisation < Date.Now.AddMinutes(-duree_attente) Then
                                    m_Messages.ListEmailFolders = New List(Of Microsoft.Exchange.WebServices.Data.Folder)
                                    MailHelper.MailHelper.GetAllFolders(m_Messages.ConnexionExchange, m_Messages.ListEmailFolders, Nothing)
                                End If

                                ' Lancement de l'Avancement
                                RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", m_Messages.ListEmailFolders.Count, tModeRafraichirEtatMessage.Debut, "")

                                'on récupère le liste des informations nécessaires
                                Dim mailPropertySet As New Microsoft.Exchange.WebServices.Data.PropertySet
                                ' GetSchemaList maps property definitions to strings. Only its
                                ' keys are used, and they form the property set requested for
                                ' every mail item.
                                Dim listProprietes As Dictionary(Of Microsoft.Exchange.WebServices.Data.PropertyDefinitionBase, String) = MailHelper.MailHelper.GetSchemaList

                                mailPropertySet.AddRange(listProprietes.Keys)

                                clef = "5"

                                ' Items are reloaded under the same time test as the folders, so
                                ' both caches are refreshed on the same passes.
                                If m_Messages.ListEmailFolders Is Nothing OrElse m_HeureDerniereSynchronisation < Date.Now.AddMinutes(-duree_attente) Then
                                    m_Messages.ListEmailItems = New List(Of Microsoft.Exchange.WebServices.Data.EmailMessage)()
                                    m_Messages.ListEmailItems = MailHelper.MailHelper.GetMailsItems(m_Messages.ConnexionExchange, mailPropertySet, Nothing)
                                End If

                                ' The per-folder scan runs only when an item list is available.
                                ' Internal messages are still saved below either way.
                                If m_Messages.ListEmailItems IsNot Nothing Then
                                    clef = "6"
                                    For Each emailFolder As Microsoft.Exchange.WebServices.Data.Folder In m_Messages.ListEmailFolders
                                        ' The folder's Exchange Id is turned into text. That text
                                        ' is one of the two classification values looked up in
                                        ' MESSAGE, and it is also compared against the selected
                                        ' node's Tag.
                                        Dim NomClassement As String = emailFolder.Id.ToString
                                        ' Vérifier s'il y a annulation de la recherche
                                        If _RechercheSuspendue Then
                                            Attendre()
                                        End If

                                        ' Items are matched to the folder by ParentFolderId. An
                                        ' item whose parent is not in the cached folder list is
                                        ' never looked at.
                                        For Each email As Microsoft.Exchange.WebServices.Data.EmailMessage In m_Messages.ListEmailItems.Where(Function(ligne) ligne.ParentFolderId = emailFolder.Id)
                                            Dim messlid As String = DirectCast(email, Microsoft.Exchange.WebServices.Data.Item).Id.UniqueId


                                            clef = "7"
                                            ' Counts unread local rows with this item's unique Id,
                                            ' filed under either the folder Id or its display
                                            ' name. A message is fetched only when no such row
                                            ' exists.
                                            Dim objClassement As Integer = UnitOfWork_Message.ExecuteScalar("SELECT COUNT(*) FROM MESSAGE WHERE MessageLu = 0 AND Uidl=@p0 AND (Classement=@p1 OR Classement=@p2)", _
                                                New DevExpress.Xpo.DB.QueryParameterCollection(New DevExpress.Data.Filtering.OperandValue(messlid), _
                                                                                               New DevExpress.Data.Filtering.OperandValue(NomClassement), _
                                                                                               New DevExpress.Data.Filtering.OperandValue(emailFolder.DisplayName)))

                                            'Modif 17223 Suppression message non lu du dossier racine qui efface tous les messages 
                                            'S'il  n'existe aucun message 
                                            If objClassement = 0 Then
                                                ' Vérifier s'il y a annulation de la recherche
                                                If _RechercheSuspendue Then
                                                    Attendre()
                                                End If

                                                clef = "8"
                                                Using DtMessage As New dst_Messages.MESSAGEDataTable
                                                    Using adpt_msg As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                                        adpt_msg.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                                        ' Reads the matching rows by login and unique Id.
                                                        ' Any rows found are added to the list that is saved
                                                        ' and notified at the end of the branch.
                                                        adpt_msg.RecupererNouveauxMessages(DtMessage, m_Messages.Connexion_Valnenia.Utilisateur.Login, messlid)
                                                        If DtMessage.Count > 0 Then
                                                            list_nouv_message.AddRange(DtMessage.ToList)
                                                        End If
                                                    End Using


                                                End Using
                                                clef = "9"

                                                If _RechercheSuspendue Then
                                                    Attendre()
                                                End If


                                            End If
                                            ' Lancement de l'Avancement
                                            RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", 1, tModeRafraichirEtatMessage.Avancement, "")
                                        Next
                                        clef = "10"

                                        ' Mise à jour du noeud en cours s'il est visible sur le dossier
                                        ' Dans la même boucle car confirme de toujours exécuter la boucle ci-dessus.
                                        If _NoeudEnSelection IsNot Nothing Then
                                            ' Same refresh rules as the IMAP branch, with the
                                            ' folder Id text playing the role of the mailbox name.
                                            ' A null selection is skipped here.
                                            If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -1 Then


                                                If NomClassement = "INBOX" Then
                                                    Rafraichir_Donnees(True)
                                                Else

                                                    Dim NodeDossier = Arbre_Dossiers.RechercherDossierParTag(NomClassement, Nothing)
                                                    If NodeDossier IsNot Nothing Then
                                                        Arbre_Dossiers.RafraichirDossier(NodeDossier.GetDisplayText(0).ToString)

                                                    End If
                                                End If

                                            ElseIf _NoeudEnSelection.Tag.ToString = NomClassement Then
                                                Rafraichir_Donnees(True)

                                            Else
                                                Dim NodeDossier = Arbre_Dossiers.RechercherDossierParTag(_NoeudEnSelection.Tag, Nothing)
                                                If NodeDossier IsNot Nothing Then
                                                    Arbre_Dossiers.RafraichirDossier(NodeDossier.GetDisplayText(0).ToString)

                                                End If
                                            End If
                                        End If
                                        clef = "11"

                                    Next



                                End If



                                Using adpt_msg As New dst_MessagesTableAdapters.MESSAGETableAdapter
                                    adpt_msg.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                                    For Each v_data_row As MESSAGERow In list_nouv_message
                                        ' Ajouter à la table Message
                                        Using tbl_message As New dst_Messages.MESSAGEDataTable
                                            ' Setting these fields marks the row Modified before
                                            ' it is imported, so Update writes the existing
                                            ' record. The rules then see the copy before it is
                                            ' saved.
                                            v_data_row.DateReception = Now
                                            v_data_row.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                                            v_data_row.Imap = False
                                            clef = "12"
                                            tbl_message.ImportRow(v_data_row)
                                            TraiterRegles(tbl_message, v_data_row, Nothing)


                                            adpt_msg.Update(tbl_message)
                                            For Each item_messagebdd As dst_Messages.MESSAGERow In tbl_message
                                                clef = "12.05"
                                                Dim id_message As Integer = item_messagebdd.Id
                                                ' Trouve le message IMAP importé
                                                Dim Nouv_Classement As String = item_messagebdd.Classement
                                                ' Loads the saved record as MyMessage_Exchange. It
                                                ' is wrapped in a MyMessage when notified.
                                                Dim data_message_imap = (From _ligne In UnitOfWork_Message.Query(Of MyMessage_Exchange) Where _ligne.Id = id_message).First
                                                ' In the following test, a Tag that is not a String
                                                ' counts as a match. For example, a selected node
                                                ' tagged with the integer -1 always reloads the
                                                ' grid. A String tag reloads it only when it equals
                                                ' the row's Classement.
                                                clef = "12.1"
                                                ' Il n'y a de message
                                                If data_message_imap IsNot Nothing Then
                                                    ' Si le dossier est sélectionné.
                                                    If _NoeudEnSelection.Tag IsNot Nothing AndAlso If(TypeOf _NoeudEnSelection.Tag Is String, _NoeudEnSelection.Tag.ToString = Nouv_Classement, True) Then
                                                        clef = "12.2"
                                                        Rafraichir_Donnees(True)
                                                        clef = "12.3"
                                                    Else
                                                        clef = "12.4"
                                                        ' The node is looked up once to check that it
                                                        ' exists, and again to take its display text. The
                                                        ' tree is refreshed only when a node for this
                                                        ' classification exists.
                                                        If Arbre_Dossiers.RechercherDossierParTag(Nouv_Classement, Nothing) IsNot Nothing Then
                                                            Arbre_Dossiers.RafraichirDossier(Arbre_Dossiers.RechercherDossierParTag(Nouv_Classement, Nothing).GetDisplayText(0))
                                                        End If
                                                        clef = "12.5"

                                                    End If
                                                    clef = "12.6"
                                                    ' Same rule as IMAP: per-message notifications only
                                                    ' when fewer than 10 internal messages were found at
                                                    ' the start of the branch.
                                                    If avec_imap < 10 Then
                                                        RaiseEvent MessageRecieved(New MyMessage(data_message_imap), Nouv_Classement)
                                                    End If

                                                    clef = "12.7"
                                                End If

                                                clef = "13"
                                            Next
                                        End Using


                                        ' Lancement de l'Avancement
                                        RaiseEvent RafraichirAvancementMessage("Recherche des nouveaux messages...", 1, tModeRafraichirEtatMessage.Avancement, "")

                                    Next
                                End Using
                                clef = "14"
                                ' Raised after all rows are saved. Folder changes are allowed
                                ' again only afterwards.
                                RaiseEvent SynchroniserDossiers()
                                clef = "15"
                                _SelectionDossier.Autoriser = True

                        End Select

                        ' The closing steps run for every account type once a pass is not cut
                        ' short by an Exit Sub.
                        clef = "16"

                        ' Lancement de l'Avancement
                        RaiseEvent RafraichirAvancementMessage("Tous les dossiers sont à jour.", 0, tModeRafraichirEtatMessage.Fin, "")
                        clef = "17"
                        ' Update_NonLu is raised once per pass, after the Fin event, so the unread
                        ' counts reflect everything saved above.
                        RaiseEvent Update_NonLu()

                        clef = "18"

                        ' The time is taken at the end of the pass. It becomes the lower bound for
                        ' the next internal-message query and the reference for the Exchange cache
                        ' age test.
                        m_HeureDerniereSynchronisation = Now

                        'Si RecevoirMail a généré la recherche ou fin de l'application alors on quitte SEULEMENT si arret_funct est true
                        If _DemandeParUser Then
                            ' A user-requested run stops after this single pass.
                            m_bln_Arreter_EnvoyerRecevoir = True
                        End If
                        ' Released last, so a new pass cannot start while the closing events are
                        ' still being raised.
                        m_ThreadActualiserMessage_EnCours = False

                    End If
                End While


                ' Reached only when the loop ends normally. It clears the stop request so that a
                ' later periodic call is not ended at once.
                m_bln_Arreter_EnvoyerRecevoir = False
            Catch ex1 As System.Threading.ThreadAbortException
                ' On ferme le thread d'écriture
                m_ThreadActualiserMessage_EnCours = False
                ' ThreadAbortException is raised again automatically when this block ends. The
                ' block only releases the busy flag and re-enables folder changes before the
                ' thread goes down.
                If _SelectionDossier IsNot Nothing Then _SelectionDossier.Autoriser = True

            Catch ex As Exception
                ' On ferme le thread d'écriture
                m_ThreadActualiserMessage_EnCours = False
                If _SelectionDossier IsNot Nothing Then _SelectionDossier.Autoriser = True
                ' Any other exception ends the whole loop after resetting the shared state. The
                ' error is shown with the last clef checkpoint appended to the method name.
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "RechercherNouveauMessage" & clef, MessageBoxIcon.Error)

            End Try
        End If

    End Sub


End Class
End Namespace

' Builds or refreshes the folder tree of the Arbre_Dossier control from the user's mail account,
' and the account's mail type decides where folders come from: database rows for Pop, the server
' mailbox list for Imap, and a cached folder list for Exchange. Every change to the tree goes
' through GererTree with a mode (Vider, Ajouter, Expand or Selectionner), and the added node it
' returns is used as the parent of later nodes. Progress goes out through the
' RafraichirAvancementMessage event as one Initialisation total followed by Avancement steps of 1.
' When _Synchroniser is true, Pop only refreshes unread counts, while Imap and Exchange first
' compare server folders with the tags already in the tree and rebuild only when some folder
' cannot be matched. Whenever m_Checked_Arbre is set, checked states are restored from
' m_lst_Dossier_Check by each node's tag.
Imports Messages.Fonctions
Imports Messages.cls_Dossier


Imports DevExpress.XtraTreeList.Nodes

Imports System.ComponentModel
Imports DevExpress.XtraSpellChecker
Imports Messages.MailHelper
Imports Microsoft.Exchange.WebServices.Data

Partial Public Class Arbre_Dossier
    Inherits UserControl

    ''' <summary>
    ''' _Synchroniser false means a full rebuild bracketed by Debut and Fin progress events. True
    ''' means a quieter pass that, for Pop, only updates unread counts and, for Imap and Exchange,
    ''' rebuilds only when the server has a folder the tree cannot match.
    ''' </summary>
    Friend Sub GenererDossierMails(_Synchroniser As Boolean)

        ' Any exception from the database, the server or the tree work lands in the Catch below
        ' and is shown as an error message, and the Finally still runs afterwards.
        Try
            ' Debut is raised only for a full rebuild, and the Fin in Finally uses the same test,
            ' so a synchronising call neither opens nor closes the progress display.
            If _Synchroniser = False Then
                RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 0, tModeRafraichirEtatMessage.Debut, "")
            End If

            ' A mail type other than Pop, Imap or Exchange matches no Case and leaves the tree
            ' untouched.
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    If _Synchroniser = True Then
                        ' Synchronising a Pop account keeps the tree structure as it is and only
                        ' calls Actualiser_NonLus on each top-level node.
                        For Each treeNode As TreeListNode In monTree_DossierBAL.Nodes
                            Actualiser_NonLus(treeNode)
                        Next
                    Else

                        ' The tree is emptied first so that nodes from a previous load are not
                        ' kept beside the new ones.
                        GererTree(tMode_GererDossiers.Vider, Nothing, Nothing, "", 0, 0)

                        'Dans le cas ou le serveur mail est un POP, la récupération des dossiers 
                        'se fait depuis la base de données. On magouille avec la BDD pour créer des dossiers fictifs
                        'les dossiers d'archivage. Ex: (Messages envoyés, Messages reçus, Brouillons, etc...).
                        Dim tblMessage_Classement As New dst_Messages.MESSAGE_CLASSEMENTDataTable
                        ' The adapter uses the shared Messages connection and is disposed by Using
                        ' once it has filled tblMessage_Classement, which is used after the
                        ' adapter is gone.
                        Using message_Classement As New dst_MessagesTableAdapters.MESSAGE_CLASSEMENTTableAdapter
                            message_Classement.Connection = m_Messages.Connexion_Valnenia.Messages_Connection

                            ' The last argument compares the type with Imap, so inside this Pop
                            ' branch it is always False.
                            message_Classement.RecupererDossierParCompte(tblMessage_Classement, m_Messages.Connexion_Valnenia.Utilisateur.Login, m_Messages.Connexion_Valnenia.Utilisateur.Mail, m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap)

                        End Using
                        ' The total is the row count plus 6, matching the six Avancement steps of
                        ' 1 raised further down in this branch; with 10 rows, for example, the bar
                        ' is set to 16.
                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", tblMessage_Classement.Rows.Count + 6, tModeRafraichirEtatMessage.Initialisation, "")

                        ' The inbox root carries tag -1. Every fixed node in this branch has a
                        ' negative integer tag, and the checked list is searched with that tag as
                        ' a string, so a saved entry "-1" restores the check.
                        Dim NodeMaBoite_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeMaBoite_flk.Tag = -1
                        ' The checked state is set on the node before it is handed to GererTree,
                        ' so it is already in place when the node is added.
                        If m_Checked_Arbre Then
                            NodeMaBoite_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-1))
                        End If
                        ' The returned node is kept because it is the parent passed when the four
                        ' sub-folders are attached further down.
                        NodeMaBoite_flk = GererTree(tMode_GererDossiers.Ajouter, NodeMaBoite_flk, Nothing, "Boîte de réception - " & m_Messages.Connexion_Valnenia.Utilisateur.Login, 0, 0)

                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                        ' Tag -5 is the node later labelled Brouillons with image 5. It is only
                        ' created here and is attached to the inbox root after the other
                        ' sub-folder nodes exist.
                        Dim NodeArchive_Recu_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeArchive_Recu_flk.Tag = -5
                        If m_Checked_Arbre Then
                            NodeArchive_Recu_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-5))
                        End If

                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                        ' Tag -2 becomes Éléments envoyés with image 4 once attached.
                        Dim NodeArchive_Envoye_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeArchive_Envoye_flk.Tag = -2
                        If m_Checked_Arbre Then
                            NodeArchive_Envoye_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-2))
                        End If
                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                        ' Tag -6 becomes Courrier indésirable with image 3 once attached.
                        Dim NodeArchive_SPAM_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeArchive_SPAM_flk.Tag = -6

                        If m_Checked_Arbre Then
                            NodeArchive_SPAM_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-6))
                        End If
                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                        ' Tag -4 becomes Éléments supprimés with image 2 once attached.
                        Dim NodeArchive_Supprime_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeArchive_Supprime_flk.Tag = -4

                        If m_Checked_Arbre Then
                            NodeArchive_Supprime_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-4))
                        End If

                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                        ' The four fixed sub-folders are attached to the inbox root in this order,
                        ' each with the same image index for its normal and selected state.
                        NodeArchive_Recu_flk = GererTree(tMode_GererDossiers.Ajouter, NodeArchive_Recu_flk, NodeMaBoite_flk, "Brouillons", 5, 5)
                        NodeArchive_Envoye_flk = GererTree(tMode_GererDossiers.Ajouter, NodeArchive_Envoye_flk, NodeMaBoite_flk, "Éléments envoyés", 4, 4)
                        NodeArchive_SPAM_flk = GererTree(tMode_GererDossiers.Ajouter, NodeArchive_SPAM_flk, NodeMaBoite_flk, "Courrier indésirable", 3, 3)
                        NodeArchive_Supprime_flk = GererTree(tMode_GererDossiers.Ajouter, NodeArchive_Supprime_flk, NodeMaBoite_flk, "Éléments supprimés", 2, 2)

                        ' Tag -3 is a second top-level node, labelled Dossiers d'archivage with
                        ' image 1.
                        Dim NodeArchivage As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeArchivage.Tag = -3

                        If m_Checked_Arbre Then
                            NodeArchivage.Checked = m_lst_Dossier_Check.Contains(CStr(-3))
                        End If

                        ' Nothing as the parent places the archive node beside the inbox root
                        ' rather than under it.
                        NodeArchivage = GererTree(tMode_GererDossiers.Ajouter, NodeArchivage, Nothing, "Dossiers d'archivage", 1, 1)

                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                        ' With no rows the tree keeps only the fixed nodes built above, and the
                        ' listing calls are skipped.
                        If tblMessage_Classement.Rows.Count > 0 Then
                            ' The sorted rows are stored in a class field before the three
                            ' Lister_Dossier_Fils calls, which receive only a parent tag; -1 and
                            ' -3 are the tags of the inbox and archive nodes built above.
                            m_ListeDossierGlobalePasAjoute = tblMessage_Classement.ToList
                            m_ListeDossierGlobalePasAjoute.Sort(AddressOf Trier_Dossier)

                            Lister_Dossier_Fils(-1) 'Dossier BAL
                            Lister_Dossier_Fils(-3) 'Dossier Archive
                            Lister_Dossier_Fils(-7) 'Dossier Courrier client
                        End If

                        'Selection Boîte de réception
                        tblMessage_Classement.Dispose()
                        ' Both roots are expanded before the inbox is selected, so selection is
                        ' the last change made to the tree in a full Pop load.
                        GererTree(tMode_GererDossiers.Expand, NodeMaBoite_flk, Nothing, "", 0, 0)
                        GererTree(tMode_GererDossiers.Expand, NodeArchivage, Nothing, "", 0, 0)
                        GererTree(tMode_GererDossiers.Selectionner, NodeMaBoite_flk, Nothing, "", 0, 0)
                    End If
                ' For Imap, each server folder node is tagged with its full mailbox path, so a
                ' child's parent is found by looking up the shorter path as a tag.
                Case cls_Utilisateur.TtypeMail.Imap
                    'dans le cadre de l'IMAP, les dossiers ne sont pas sauvegardé sur les serveur mais ont un tag qui 
                    'est le path du dossier permettant de gérer leurs sous dossiers.
                    If m_Messages.ConnexionIMAP Is Nothing Then
                        'Au premier lancement du gestionnaire de message, 
                        'la connexion IMAP peut ne pas être établie et donc on va afficher uniquement la boite de réception
                        'Pour pouvoir afficher l'ensemble des dossiers.
                        'Il faudrait faire un lancement sur le thread a la connexion de la page d'accueil.
                        GererTree(tMode_GererDossiers.Vider, Nothing, Nothing, "", 0, 0)
                        ' Without an IMAP connection only the inbox root and the internal-message
                        ' folder are shown. A call made once ConnexionIMAP is set takes the other
                        ' branch and lists the server folders.
                        Dim NodeMaBoite_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeMaBoite_flk.Tag = -1
                        If m_Checked_Arbre Then
                            NodeMaBoite_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-1))
                        End If
                        NodeMaBoite_flk = GererTree(tMode_GererDossiers.Ajouter, NodeMaBoite_flk, Nothing, "Boîte de réception - " & m_Messages.Connexion_Valnenia.Utilisateur.Login, 0, 0)

                        ' The internal-message folder is added under the inbox root before the
                        ' root is expanded and selected.
                        AjouterDossierInterne(tTypeDossier.Message_Interne, NodeMaBoite_flk)

                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                        GererTree(tMode_GererDossiers.Expand, NodeMaBoite_flk, Nothing, "", 0, 0)
                        GererTree(tMode_GererDossiers.Selectionner, NodeMaBoite_flk, Nothing, "", 0, 0)
                    Else
                        ' Load the entire tree under the "Inbox" by listing subfolder names..
                        Dim mboxes As Chilkat.Mailboxes = m_Messages.ConnexionIMAP.ListMailboxes("", "*")
                        ' mboxes comes from a listing with an empty reference and the "*" pattern,
                        ' which covers every hierarchy level and may come back as Nothing. The
                        ' flag starts True so that a full call, or a sync without a mailbox list,
                        ' always rebuilds.
                        Dim bActualiserLaListe As Boolean = True

                        ' The comparison runs only when synchronising and the server returned a
                        ' list. If mboxes is Nothing during a sync, the flag stays True and the
                        ' tree is rebuilt with only the fixed nodes.
                        If _Synchroniser = True AndAlso Not mboxes Is Nothing Then
                            ' Nodes(0) requires the tree to already have a first root; on an empty
                            ' tree the index throws and the outer Catch reports it.
                            Dim listDossierArbre As List(Of String) = ListerTousLesTagsFils(monTree_DossierBAL.Nodes(0))
                            Dim listeDossierIMAP As New List(Of String)
                            For index As Integer = 0 To mboxes.Count - 1
                                listeDossierIMAP.Add(mboxes.GetName(index))
                            Next

                            'Récupération des folder qui ne sont pas trouvés dans l'arbre
                            Dim lstDossier_Except As List(Of String) = listeDossierIMAP.Except(listDossierArbre).ToList

                            'Comparaison des DataTable pour voir si elles sont différentes...
                            Dim lstTag_TrouveDansArbre As New List(Of String)
                            ' Except keeps each server path that is not among the tree's tags, and
                            ' because it is a set operation it also drops duplicate paths. The
                            ' paths that remain are then checked segment by segment.
                            Dim caractere As Char = m_Messages.ConnexionIMAP.SeparatorChar
                            For Each strTag_flk In lstDossier_Except

                                ' Each path is split on the server's hierarchy separator; with '/'
                                ' as the separator, INBOX/Projets/Alpha gives three segments that
                                ' are searched in turn.
                                Dim arrTag_flk As List(Of String) = strTag_flk.Split(caractere).ToList
                                Dim nodeTrouve_flk As TreeListNode = Nothing
                                Dim dossierTrouve_flk As Boolean = True

                                For Each strTag_Recherche In arrTag_flk
                                    ' Each segment is searched from the node found for the
                                    ' previous segment (Nothing for the first), so a path counts
                                    ' as present only if every step resolves.
                                    nodeTrouve_flk = RechercheDossierMessage(strTag_Recherche, nodeTrouve_flk)

                                    If IsNothing(nodeTrouve_flk) = True Then
                                        'Bloquage de la recherche
                                        dossierTrouve_flk = False
                                        ' Stopping at the first missing segment leaves
                                        ' dossierTrouve_flk False, so that path stays among the
                                        ' unmatched ones.
                                        Exit For
                                    End If
                                Next

                                If dossierTrouve_flk = True Then
                                    lstTag_TrouveDansArbre.Add(strTag_flk)
                                End If
                            Next

                            ' The paths left here exist on the server but were matched in the tree
                            ' neither by tag nor by segment search.
                            Dim lstDossier_PasTrouveArbre As List(Of String) = lstDossier_Except.Except(lstTag_TrouveDansArbre).ToList


                            ' When every server path is accounted for, the rebuild is skipped and
                            ' only Rechercher_MailsNonLus runs, so the existing nodes, expansion
                            ' and selection stay as they were.
                            If lstDossier_PasTrouveArbre.Count = 0 Then
                                bActualiserLaListe = False

                                Rechercher_MailsNonLus()
                            End If
                        End If


                        If bActualiserLaListe = True Then
                            ' The total is the mailbox count (0 when Nothing) plus 3: one step
                            ' after the root, one per non-empty name, and two after the loop. With
                            ' 4 mailboxes the bar is set to 7.
                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", If(mboxes Is Nothing, 0, mboxes.Count) + 3, tModeRafraichirEtatMessage.Initialisation, "")

                            ' The rebuild always starts from an empty tree, so the whole IMAP
                            ' hierarchy is added again from the server list.
                            GererTree(tMode_GererDossiers.Vider, Nothing, Nothing, "", 0, 0)

                            Dim NodeMaBoite_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                            NodeMaBoite_flk.Tag = -1
                            If m_Checked_Arbre Then
                                NodeMaBoite_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-1))
                            End If
                            NodeMaBoite_flk = GererTree(tMode_GererDossiers.Ajouter, NodeMaBoite_flk, Nothing, "Boîte de réception - " & m_Messages.Connexion_Valnenia.Utilisateur.Login, 0, 0)

                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                            If (Not mboxes Is Nothing) Then
                                ' Load the entire tree under the "Inbox" by listing subfolder names..
                                Dim listDossierBAL As New List(Of String)
                                ' The names keep the server's order, and that order matters: a
                                ' parent must already be in the tree for a child to find it by
                                ' tag.
                                For index As Integer = 0 To mboxes.Count - 1
                                    listDossierBAL.Add(mboxes.GetName(index))
                                Next

                                ' The separator is read from the connection, so paths are split
                                ' the way this server builds them.
                                Dim caractere As Char = m_Messages.ConnexionIMAP.SeparatorChar

                                For Each strTagComplet In listDossierBAL
                                    'Boucle permettant de déterminer son folder parent

                                    Dim nodeFEnComplte As TreeListNode = Nothing

                                    ' Entries that are Nothing are skipped without a progress
                                    ' step, one step fewer than the Initialisation total counted
                                    ' for each such entry.
                                    If IsNothing(strTagComplet) = False Then
                                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                                        'Récupération du dernier tag
                                        Dim lstTag_Complet As List(Of String) = strTagComplet.Split(caractere).ToList
                                        ' strTagRecherche starts as the full path and, for a
                                        ' nested path, is narrowed to its last segment. That
                                        ' segment is the displayed name, while the full path stays
                                        ' the tag.
                                        Dim strTagRecherche As String = strTagComplet

                                        If lstTag_Complet.Count > 1 Then
                                            strTagRecherche = lstTag_Complet.Last

                                            ' The parent is found by dropping the last segment and
                                            ' looking up what remains by tag, again and again
                                            ' until a node is found. For A/B/C it tries A/B, then
                                            ' A, then an empty string, and if none matches it
                                            ' falls back to the inbox root.
                                            While IsNothing(nodeFEnComplte) = True
                                                'et on supprime le dernier tag pour remove le dossier trouve
                                                If lstTag_Complet.Count = 0 Then
                                                    ' The list is empty only after every ancestor lookup
                                                    ' has failed, so a folder whose parents are missing
                                                    ' ends up directly under the inbox root instead of
                                                    ' being lost.
                                                    nodeFEnComplte = NodeMaBoite_flk
                                                    Exit While
                                                Else
                                                    ' LastIndexOf of the last value always returns the
                                                    ' final position, so this removes exactly the last
                                                    ' segment even when an earlier segment has the same
                                                    ' text.
                                                    lstTag_Complet.RemoveAt(lstTag_Complet.LastIndexOf(lstTag_Complet.Last))
                                                    Dim strTagTrouve As String = String.Join(caractere, lstTag_Complet.ToArray)

                                                    nodeFEnComplte = RechercherDossierParTag(strTagTrouve, Nothing)
                                                End If
                                            End While
                                        Else
                                            ' A single-segment path such as INBOX or Archives is
                                            ' attached directly to the inbox root.
                                            nodeFEnComplte = NodeMaBoite_flk
                                        End If

                                        'Ajout du dossier

                                        If IsNothing(nodeFEnComplte) = False Then

                                            ' A folder named INBOX whose parent resolved to the
                                            ' root gets no node, since the root already stands for
                                            ' it. This also covers a nested path ending in INBOX
                                            ' whose ancestors were not found.
                                            If strTagRecherche.ToUpper.Equals("INBOX") = True AndAlso nodeFEnComplte.Tag.ToString = NodeMaBoite_flk.Tag.ToString Then
                                                'Ne pas ajouter la boite de reception elle est deja ajouté
                                            Else

                                                'ajout du dossier dans le bon parent...
                                                Dim couleurImage As Integer = 6

                                                ' Images 6 and 7 are the normal and selected icons
                                                ' for an ordinary folder. The well-known folders
                                                ' below replace both with one shared index.
                                                Dim couleurImageSelected As Integer = 7
                                                Dim TagDossierCourant As String = strTagComplet

                                                ' Well-known names from several servers and
                                                ' languages are compared after ToUpper and mapped to
                                                ' one French label and a dedicated image. Only the
                                                ' label changes; the tag remains the server path.
                                                If strTagRecherche.ToUpper.Equals("COURRIER INDESIRABLE") OrElse strTagRecherche.ToUpper.Equals("COURRIER INDÉSIRABLE") OrElse strTagRecherche.ToUpper.Equals("JUNK") OrElse strTagRecherche.ToUpper.Equals("SPAM") OrElse strTagRecherche.ToUpper.Equals("QUARANTAINE") Then
                                                    strTagRecherche = "Courrier indésirable"

                                                    couleurImage = 3
                                                    couleurImageSelected = 3
                                                ElseIf strTagRecherche.ToUpper.Equals("OUTBOX") OrElse strTagRecherche.ToUpper.Equals("MESSAGES ENVOYÉS") OrElse strTagRecherche.ToUpper.Equals("MESSAGES ENVOYES") OrElse strTagRecherche.ToUpper.Equals("SENT") Then
                                                    strTagRecherche = "Éléments envoyés"
                                                    couleurImage = 4
                                                    couleurImageSelected = 4
                                                ElseIf strTagRecherche.ToUpper.Equals("TRASH") OrElse strTagRecherche.ToUpper.Equals("DELETED MESSAGES") OrElse strTagRecherche.ToUpper.Equals("CORBEILLE") Then
                                                    strTagRecherche = "Éléments supprimés"
                                                    couleurImage = 2
                                                    couleurImageSelected = 2
                                                ElseIf strTagRecherche.ToUpper.Equals("DRAFTS") OrElse strTagRecherche.ToUpper.Equals("DRAFT") OrElse strTagRecherche.ToUpper.Equals("BROUILLONS") Then
                                                    strTagRecherche = "Brouillons"
                                                    couleurImage = 5
                                                    couleurImageSelected = 5
                                                End If

                                                Dim nodeFils As New DevExpress.XtraTreeList.Nodes.TreeListNode
                                                ' The full server path is the tag, which is what
                                                ' RechercherDossierParTag matches for later children
                                                ' and what the checked list is compared with.
                                                nodeFils.Tag = TagDossierCourant
                                                If m_Checked_Arbre Then
                                                    nodeFils.Checked = m_lst_Dossier_Check.Contains(TagDossierCourant)
                                                End If
                                                ' Adding under nodeFEnComplte puts the new node
                                                ' where later paths that extend this one can find it
                                                ' by tag.
                                                nodeFils = GererTree(tMode_GererDossiers.Ajouter, nodeFils, nodeFEnComplte, strTagRecherche, couleurImage, couleurImageSelected)
                                            End If
                                        End If
                                    End If
                                Next

                            End If

                            ' These two steps, around adding the internal-message folder, are the
                            ' last part of the +3 in the Initialisation total.
                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                            AjouterDossierInterne(tTypeDossier.Message_Interne, NodeMaBoite_flk)
                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                            ' As in the other branches, the inbox root is expanded and then
                            ' selected last.
                            GererTree(tMode_GererDossiers.Expand, NodeMaBoite_flk, Nothing, "", 0, 0)
                            GererTree(tMode_GererDossiers.Selectionner, NodeMaBoite_flk, Nothing, "", 0, 0)

                        End If
                    End If
                ' For Exchange, nodes are tagged with the folder Id as a string, and parents are
                ' resolved through ParentFolderId in the cached folder list.
                Case cls_Utilisateur.TtypeMail.Exchange
                    If m_Messages.ConnexionExchange Is Nothing Then
                        'Au premier lancement du gestionnaire de message,
                        'la connexion Exchange peut ne pas être établie et donc on va afficher uniquement la boite de réception
                        'Pour pouvoir afficher l'ensemble des dossiers.
                        'Il faudrait faire un lancement sur le thread a la connexion de la page d'accueil.
                        GererTree(tMode_GererDossiers.Vider, Nothing, Nothing, "", 0, 0)

                        ' Without an Exchange connection only the inbox root and the
                        ' internal-message folder are built, the same as the unconnected Imap
                        ' case.
                        Dim NodeMaBoite_flk As New DevExpress.XtraTreeList.Nodes.TreeListNode
                        NodeMaBoite_flk.Tag = -1

                        If m_Checked_Arbre Then
                            NodeMaBoite_flk.Checked = m_lst_Dossier_Check.Contains(CStr(-1))
                        End If

                        NodeMaBoite_flk = GererTree(tMode_GererDossiers.Ajouter, NodeMaBoite_flk, Nothing, "Boîte de réception - " & m_Messages.Connexion_Valnenia.Utilisateur.Login, 0, 0)

                        AjouterDossierInterne(tTypeDossier.Message_Interne, NodeMaBoite_flk)
                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                        GererTree(tMode_GererDossiers.Expand, NodeMaBoite_flk, Nothing, "", 0, 0)
                        GererTree(tMode_GererDossiers.Selectionner, NodeMaBoite_flk, Nothing, "", 0, 0)
                    Else

                        Dim setOfValues As PropertySet = New PropertySet()
                        Dim schemaExchange As Dictionary(Of PropertyDefinitionBase, String) = MailHelper.MailHelper.GetSchemaListFolder()

                        setOfValues.AddRange(schemaExchange.Keys)

                        Dim Temps_Synchro_Mail As Integer = 0

                        ' The synchronisation delay is read as minutes and stored back as a whole
                        ' number of minutes, which becomes the age limit for the cached folder
                        ' list.
                        Dim span As TimeSpan = TimeSpan.FromMinutes(m_Messages.Connexion_Valnenia.Utilisateur.Temps_Synchro_Message)
                        Temps_Synchro_Mail = span.TotalMinutes

                        ' The folder list is fetched again when there is no cache or the last
                        ' fetch is older than the delay. With a 15-minute delay and a fetch at
                        ' 10:00, a call at 10:10 goes straight to LoadExchange with the cache,
                        ' while a call at 10:20 fetches again.
                        If m_Messages.ListEmailFolders Is Nothing OrElse m_Messages.m_HeureDerniereSynchronisation < Date.Now.AddMinutes(-Temps_Synchro_Mail) Then

                        Else
                            GoTo LoadExchange
                        End If

                        ' The wait form is closed in Finally, so a failure in GetAllFolders still
                        ' removes it before the exception reaches the outer Catch.
                        ShowWaitForm("Veuillez patienter...", "Connexion au serveur de messagerie.")

                        Try
                            ' A new empty list replaces the cache before the fetch, and the
                            ' timestamp is updated only after GetAllFolders returns, so a failed
                            ' fetch leaves the timestamp unchanged.
                            m_Messages.ListEmailFolders = New List(Of Folder)

                            MailHelper.MailHelper.GetAllFolders(m_Messages.ConnexionExchange, m_Messages.ListEmailFolders, Nothing)

                            m_Messages.m_HeureDerniereSynchronisation = Now
                        Finally
                            CloseWaitForm()
                        End Try

' The fresh path and the cached path both continue here with m_Messages.ListEmailFolders filled.
LoadExchange:
                        Dim bActualiserLaListe As Boolean = True

                        ' On a sync, the display names of the cached folders are compared with the
                        ' tags under the tree's first root. This uses the same Except and segment
                        ' search as the Imap branch but splits on ';', and it needs the tree to
                        ' already have a first root.
                        If _Synchroniser = True Then
                            Dim listDossierArbre As List(Of String) = ListerTousLesTagsFils(monTree_DossierBAL.Nodes(0))
                            Dim listeDossierExchange As New List(Of String)
                            For index As Integer = 0 To m_Messages.ListEmailFolders.Count - 1
                                listeDossierExchange.Add(m_Messages.ListEmailFolders.Item(index).DisplayName)
                            Next

                            'Récupération des folder qui ne sont pas trouvés dans l'arbre
                            Dim lstDossier_Except As List(Of String) = listeDossierExchange.Except(listDossierArbre).ToList

                            'Comparaison des DataTable pour voir si elles sont différentes...
                            Dim lstTag_TrouveDansArbre As New List(Of String)
                            For Each strTag_flk In lstDossier_Except

                                Dim nodeTrouve_flk As TreeListNode = Nothing
                                Dim dossierTrouve_flk As Boolean = True
                                Dim arrTag_flk As List(Of String) = strTag_flk.Split(";"c).ToList

                                For Each strTag_Recherche In arrTag_flk
                                    nodeTrouve_flk = RechercheDossierMessage(strTag_Recherche, nodeTrouve_flk)

                                    If IsNothing(nodeTrouve_flk) = True Then
                                        'Bloquage de la recherche
                                        dossierTrouve_flk = False

                                        Exit For
                                    End If
                                Next

                                If dossierTrouve_flk = True Then
                                    lstTag_TrouveDansArbre.Add(strTag_flk)
                                End If
                            Next

                            Dim lstDossier_PasTrouveArbre As List(Of String) = lstDossier_Except.Except(lstTag_TrouveDansArbre).ToList

                            ' When nothing is left unmatched the flag is cleared and the call ends
                            ' without touching the tree.
                            If lstDossier_PasTrouveArbre.Count = 0 Then
                                bActualiserLaListe = False
                            End If

                        End If


                        If bActualiserLaListe = True Then
                            ' The total is the folder count plus 3. Steps are raised once after
                            ' the tree is emptied, once per non-null folder, once more per folder
                            ' that gets a node, and twice at the end.
                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", m_Messages.ListEmailFolders.Count + 3, tModeRafraichirEtatMessage.Initialisation, "")

                            GererTree(tMode_GererDossiers.Vider, Nothing, Nothing, "", 0, 0)

                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                            If (Not m_Messages.ListEmailFolders Is Nothing) Then

                                ShowWaitForm("Veuillez patienter...", "Chargement des dossiers en cours.")

                                ' Each folder's parent is looked up among nodes that already
                                ' exist, so a child placed before its parent in the cached list
                                ' finds no parent node.
                                For Each obj_Folder As Folder In m_Messages.ListEmailFolders
                                    Dim nodeFils As New DevExpress.XtraTreeList.Nodes.TreeListNode
                                    If IsNothing(obj_Folder) = False Then
                                        RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                                        Dim titreDossier As String = obj_Folder.DisplayName

                                        ' The inbox, or any folder that is its own parent, becomes
                                        ' a top-level node tagged with its Id and using images 6
                                        ' and 7. nodeFils is then reset to Nothing, so the code
                                        ' below treats this folder as one without a found parent.
                                        If obj_Folder.WellKnownFolderName = WellKnownFolderName.Inbox Or obj_Folder.Id.ToString = obj_Folder.ParentFolderId.ToString Then

                                            'ajout du dossier dans le bon parent...

                                            nodeFils.Tag = obj_Folder.Id.ToString
                                            nodeFils = GererTree(tMode_GererDossiers.Ajouter, nodeFils, Nothing, obj_Folder.DisplayName, 6, 7)
                                            nodeFils = Nothing
                                        Else
                                            'Tous le temps passer par l'arbre pour avoir l'ordre alphanumérique
                                            nodeFils = Nothing

                                            ' Otherwise the cached list is scanned for the folder
                                            ' whose Id equals this folder's ParentFolderId, and
                                            ' the node tagged with that Id is looked up; the node
                                            ' exists only if the parent was processed earlier.
                                            Dim tagParent As String = String.Empty
                                            For Each obj As Folder In m_Messages.ListEmailFolders
                                                If obj.Id.ToString = obj_Folder.ParentFolderId.ToString Then

                                                    tagParent = obj.Id.ToString

                                                    nodeFils = RechercherDossierParTag(tagParent, Nothing)

                                                    Exit For

                                                End If
                                            Next
                                        End If

                                        ' When a parent node was found, every folder except one
                                        ' titled INBOX is added under it, relabelled if its name
                                        ' is well known.
                                        If IsNothing(nodeFils) = False Then
                                            If titreDossier.ToUpper.Equals("INBOX") = False Then

                                                'ajout du dossier dans le bon parent...
                                                Dim couleurImage As Integer = 6

                                                Dim couleurImageSelected As Integer = 7
                                                ' The tag is the folder Id as a string, the same
                                                ' form used for parent lookup and for the checked
                                                ' list.
                                                Dim TagDossierCourant_Path As Microsoft.Exchange.WebServices.Data.FolderId

                                                TagDossierCourant_Path = obj_Folder.Id

                                                ' The same name mapping as in the Imap branch
                                                ' decides the label and the image index.
                                                If titreDossier.ToUpper.Equals("COURRIER INDESIRABLE") OrElse titreDossier.ToUpper.Equals("COURRIER INDÉSIRABLE") OrElse titreDossier.ToUpper.Equals("JUNK") OrElse titreDossier.ToUpper.Equals("SPAM") OrElse titreDossier.ToUpper.Equals("QUARANTAINE") Then
                                                    titreDossier = "Courrier indésirable"

                                                    couleurImage = 3
                                                    couleurImageSelected = 3

                                                ElseIf titreDossier.ToUpper.Equals("OUTBOX") OrElse titreDossier.ToUpper.Equals("MESSAGES ENVOYÉS") OrElse titreDossier.ToUpper.Equals("MESSAGES ENVOYES") OrElse titreDossier.ToUpper.Equals("SENT") Then
                                                    titreDossier = "Éléments envoyés"
                                                    couleurImage = 4
                                                    couleurImageSelected = 4
                                                ElseIf titreDossier.ToUpper.Equals("TRASH") OrElse titreDossier.ToUpper.Equals("DELETED MESSAGES") OrElse titreDossier.ToUpper.Equals("CORBEILLE") Then
                                                    titreDossier = "Éléments supprimés"
                                                    couleurImage = 2
                                                    couleurImageSelected = 2
                                                ElseIf titreDossier.ToUpper.Equals("DRAFTS") OrElse titreDossier.ToUpper.Equals("DRAFT") OrElse titreDossier.ToUpper.Equals("BROUILLONS") Then
                                                    titreDossier = "Brouillons"
                                                    couleurImage = 5
                                                    couleurImageSelected = 5
                                                End If

                                                Dim nodeFilsSeul As New DevExpress.XtraTreeList.Nodes.TreeListNode
                                                nodeFilsSeul.Tag = TagDossierCourant_Path.ToString
                                                If m_Checked_Arbre Then
                                                    nodeFilsSeul.Checked = m_lst_Dossier_Check.Contains(TagDossierCourant_Path.ToString)
                                                End If

                                                nodeFilsSeul = GererTree(tMode_GererDossiers.Ajouter, nodeFilsSeul, nodeFils, titreDossier, couleurImage, couleurImageSelected)

                                                RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                                            End If
                                        Else

                                            ' Without a parent node, only folders whose name is
                                            ' well known are kept, and they are added at the top
                                            ' level. This list also recognises ÉLÉMENTS ENVOYÉS
                                            ' and ÉLÉMENTS SUPPRIMÉS.
                                            Dim couleurImage As Integer = 6

                                            Dim couleurImageSelected As Integer = 7
                                            Dim TagDossierCourant_Path As FolderId

                                            TagDossierCourant_Path = obj_Folder.Id

                                            If titreDossier.ToUpper.Equals("COURRIER INDESIRABLE") OrElse titreDossier.ToUpper.Equals("COURRIER INDÉSIRABLE") OrElse titreDossier.ToUpper.Equals("JUNK") OrElse titreDossier.ToUpper.Equals("SPAM") OrElse titreDossier.ToUpper.Equals("QUARANTAINE") Then
                                                titreDossier = "Courrier indésirable"

                                                couleurImage = 3
                                                couleurImageSelected = 3

                                            ElseIf titreDossier.ToUpper.Equals("OUTBOX") OrElse titreDossier.ToUpper.Equals("MESSAGES ENVOYÉS") OrElse titreDossier.ToUpper.Equals("ÉLÉMENTS ENVOYÉS") OrElse titreDossier.ToUpper.Equals("MESSAGES ENVOYES") OrElse titreDossier.ToUpper.Equals("SENT") Then
                                                titreDossier = "Éléments envoyés"
                                                couleurImage = 4
                                                couleurImageSelected = 4

                                            ElseIf titreDossier.ToUpper.Equals("TRASH") OrElse titreDossier.ToUpper.Equals("DELETED MESSAGES") OrElse titreDossier.ToUpper.Equals("ÉLÉMENTS SUPPRIMÉS") OrElse titreDossier.ToUpper.Equals("CORBEILLE") Then
                                                titreDossier = "Éléments supprimés"
                                                couleurImage = 2
                                                couleurImageSelected = 2

                                            ElseIf titreDossier.ToUpper.Equals("DRAFTS") OrElse titreDossier.ToUpper.Equals("DRAFT") OrElse titreDossier.ToUpper.Equals("BROUILLONS") Then
                                                titreDossier = "Brouillons"
                                                couleurImage = 5
                                                couleurImageSelected = 5
                                            Else

                                                ' Any other folder without a parent node, including
                                                ' one just added as a top-level node above, gets no
                                                ' node here.
                                                Continue For
                                            End If

                                            Dim nodeFilsSeul As New DevExpress.XtraTreeList.Nodes.TreeListNode
                                            nodeFilsSeul.Tag = TagDossierCourant_Path.ToString
                                            If m_Checked_Arbre = True Then
                                                nodeFilsSeul.Checked = m_lst_Dossier_Check.Contains(TagDossierCourant_Path.ToString)
                                            End If

                                            ' nodeFils is Nothing at this point, so GererTree
                                            ' receives no parent for this node.
                                            nodeFilsSeul = GererTree(tMode_GererDossiers.Ajouter, nodeFilsSeul, nodeFils, titreDossier, couleurImage, couleurImageSelected)

                                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                                        End If
                                    End If
                                Next

                                CloseWaitForm()

                            End If

                            ' These two steps complete the +3 of the Initialisation total.
                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")

                            RaiseEvent RafraichirAvancementMessage("Actualisation des dossiers...", 1, tModeRafraichirEtatMessage.Avancement, "")
                        End If
                    End If
            End Select

        Catch ex As Exception
            ' The error is shown with the method name and its message only. Nothing is rethrown,
            ' so the caller continues with whatever the tree held when the failure happened.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "GenererDossierMails", MessageBoxIcon.Error)
        Finally
            ' Fin is raised even after an error, so for a full rebuild the progress display opened
            ' by Debut is closed in every case.
            If _Synchroniser = False Then
                RaiseEvent RafraichirAvancementMessage("Tous les dossiers sont à jour.", 0, tModeRafraichirEtatMessage.Fin, "")
            End If
        End Try

    End Sub

End Class

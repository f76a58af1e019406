' Hosts the delete, reply, forward and new-message actions of the message list, branching on the
' user's mail type (IMAP, Exchange or POP) and on the mode of the selected messages. Deletion
' either moves the message to the deleted-items folder or removes it for good, inside a
' transaction on UnitOfWork_Message for server mailboxes, then refreshes the grid and the folder
' counters in Arbre_Dossiers. Reply, forward and new all build a frm_Message the same way:
' register it in m_tbl_Form_Message, give it a fresh negative temporary id from
' RecupererPlusPetitId, then wire the shared connections and event handlers before showing it. If
' the form reports a failed construction, it is removed from the collection and disposed instead
' of being shown.
Imports Valnenia_Library
Imports Valnenia_Library.ClientExchange

Imports TallComponents.PDF.ReaderControls
Imports TallComponents.PDF
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraScheduler
Imports ChilkatDotNet45
Imports DevExpress.XtraEditors
Imports DDay.iCal
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Xpo
Imports DevExpress.XtraPrinting.Export
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraView
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraLayout
Imports Aspose.Email
Imports Aspose.Email.Mail
Imports Aspose.Email.Clients.Exchange
Imports System.Windows.Forms
Imports System.IO
Imports System.Text.RegularExpressions
Imports Microsoft.Exchange.WebServices.Data
Imports SautinSoft.RtfToHtml
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraSpellChecker
Imports System.Threading.Tasks
Imports Messages.Liste_Message
Imports System.Runtime.InteropServices

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Supprimer"

    ''' <summary>
    ''' Returns True only when the message was deleted or moved and the views were refreshed, and
    ''' False when the user cancels, a server or local operation fails, or any exception is caught
    ''' and shown. _Dossier is the tag of the folder the message came from; it is compared with the
    ''' selected node's tag and used to find the source node whose counter must be refreshed.
    ''' </summary>
    Public Function SupprimerMessage(_Message As MyMessage, _Dossier As String) As Boolean
        Try
            ' The user's configured mail type picks the branch, and the message's own Mode must
            ' agree with it; a mismatch throws, which the Catch below turns into an error box and
            ' a False result.
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Imap
                    Dim NoeudElementsSupprimes As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                    Dim SuppressionDefinitive As Boolean = False
                    ' For IMAP the choice between moving and deleting for good depends only on
                    ' whether the folder tree contains a node named "Éléments supprimés": if it is
                    ' present the message is moved there, otherwise it is deleted for good.
                    Select Case _Message.Mode
                        Case MyMessage.tMode.Base
                            Throw New Exception("Mode interne pour un message IMAP ???")
                        Case MyMessage.tMode.Imap
                            ' The node found here is reused below, since its Tag holds the server
                            ' folder name passed to Deplacer.
                            NoeudElementsSupprimes = Arbre_Dossiers.RechercheDossierMessage("Éléments supprimés", Nothing)
                            If NoeudElementsSupprimes IsNot Nothing Then
                                SuppressionDefinitive = False
                            Else
                                SuppressionDefinitive = True
                            End If
                        Case MyMessage.tMode.Exchange
                            Throw New Exception("Mode exchange pour un message POP ???")
                    End Select

                    Dim Msg As String = ""
                    If SuppressionDefinitive Then
                        Msg = "Êtes vous sûr de vouloir supprimer le message ?" & vbCrLf & vbCrLf & "Le message sera définitivement supprimé."
                    Else
                        Msg = "Êtes vous sûr de vouloir supprimer le message ?" & vbCrLf & vbCrLf & "Le message sera déplacé dans le dossier 'Eléments supprimés'."
                    End If
                    ' Cancelling returns before any database or server change, so nothing needs to
                    ' be undone.
                    If DevExpress.XtraEditors.XtraMessageBox.Show(Msg, "Supprimer message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Return False

                    '-> Supprimer le message
                    Dim NewMessage As MyMessage_Imap = (From Ligne As MyMessage_Imap In UnitOfWork_Message.Query(Of MyMessage_Imap)()
                                                        Where Ligne.MessageID = _Message.MessageId
                                                        ).FirstOrDefault
                    ' The message is looked up again by MessageID in UnitOfWork_Message so that
                    ' the delete or move is tracked by that unit of work; if no row matches,
                    ' nothing is deleted but the commit and refreshes below still run.
                    If NewMessage IsNot Nothing Then
                        ' A transaction is started only if one is not already open, so a
                        ' surrounding caller's transaction is joined instead of nested.
                        If Not UnitOfWork_Message.InTransaction Then UnitOfWork_Message.BeginTransaction()
                        If SuppressionDefinitive Then
                            ' On failure the transaction is rolled back before returning False, so
                            ' no partial local change is committed.
                            If Not NewMessage.Supprimer(m_Messages.ConnexionIMAP, False) Then UnitOfWork_Message.RollbackTransaction() : Return False
                        Else
                            ' The Tag of the deleted-items node gives the target folder on the
                            ' IMAP server; after a successful move that folder is refreshed so its
                            ' list and count show the new message.
                            If Not NewMessage.Deplacer(m_Messages.ConnexionIMAP, NoeudElementsSupprimes.Tag.ToString, False) Then UnitOfWork_Message.RollbackTransaction() : Return False
                            Arbre_Dossiers.RafraichirDossier("Éléments supprimés")
                        End If
                    End If

                    ' Committing comes before the expunge so the local records are saved before
                    ' the server permanently removes messages flagged for deletion.
                    UnitOfWork_Message.CommitChanges()
                    '-> on supprime definitivement le message au serveur dans le cas d'un deplacement dans le dossier éléments supprimés
                    m_Messages.ConnexionIMAP.Expunge()

                    '-> Mise à jour des données
                    If CStr(_Dossier) = CStr(_NoeudEnSelection.Tag) Then
                        ' The grid is reloaded only when the message's folder is the one currently
                        ' displayed; otherwise the visible list is unaffected.
                        Rafraichir_Donnees(True)
                    End If

                    '-> Rafraichir l'affichage du nombre de messages non lus
                    Dim NoeudSource As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercherDossierParTag(_Dossier, Nothing)
                    ' The source folder node is found by its tag and refreshed by its display
                    ' text, which updates its unread message count.
                    Arbre_Dossiers.RafraichirDossier(NoeudSource.GetDisplayText(0).ToString)

                    Return True

                ' The Exchange branch mirrors the IMAP one, with the same tree check deciding
                ' between move and permanent deletion, but it does not expunge afterwards.
                Case cls_Utilisateur.TtypeMail.Exchange
                    Dim NoeudElementsSupprimes As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                    Dim SuppressionDefinitive As Boolean = False
                    Select Case _Message.Mode
                        Case MyMessage.tMode.Base
                            Throw New Exception("Mode interne pour un message EXCHANGE ???")
                        Case MyMessage.tMode.Imap
                            Throw New Exception("Mode IMAP pour un message EXCHANGE ???")
                        Case MyMessage.tMode.Exchange
                            ' The tree node only decides whether to move; unlike IMAP, its Tag is
                            ' not used as the destination.
                            NoeudElementsSupprimes = Arbre_Dossiers.RechercheDossierMessage("Éléments supprimés", Nothing)
                            If NoeudElementsSupprimes IsNot Nothing Then
                                SuppressionDefinitive = False
                            Else
                                SuppressionDefinitive = True
                            End If
                    End Select

                    Dim Msg As String = ""
                    If SuppressionDefinitive Then
                        Msg = "Êtes vous sûr de vouloir supprimer le message ?" & vbCrLf & vbCrLf & "Le message sera définitivement supprimé."
                    Else
                        Msg = "Êtes vous sûr de vouloir supprimer le message ?" & vbCrLf & vbCrLf & "Le message sera déplacé dans le dossier 'Eléments supprimés'."
                    End If
                    If DevExpress.XtraEditors.XtraMessageBox.Show(Msg, "Supprimer message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Return False

                    '-> Supprimer le message
                    Dim NewMessage As MyMessage_Exchange = (From Ligne As MyMessage_Exchange In UnitOfWork_Message.Query(Of MyMessage_Exchange)()
                                                            Where Ligne.MessageID = _Message.MessageId
                                                            ).FirstOrDefault
                    If NewMessage IsNot Nothing Then
                        If Not UnitOfWork_Message.InTransaction Then UnitOfWork_Message.BeginTransaction()
                        If SuppressionDefinitive Then
                            If Not NewMessage.Supprimer(m_Messages.ConnexionExchange, False) Then UnitOfWork_Message.RollbackTransaction() : Return False
                        Else
                            ' The destination is bound through the Exchange Web Services
                            ' well-known DeletedItems folder on the server connection, so the move
                            ' targets the mailbox's own deleted-items folder.
                            If Not NewMessage.Deplacer(m_Messages.ConnexionExchange, Microsoft.Exchange.WebServices.Data.Folder.Bind(m_Messages.ConnexionExchange, Microsoft.Exchange.WebServices.Data.WellKnownFolderName.DeletedItems), False) Then UnitOfWork_Message.RollbackTransaction() : Return False
                            Arbre_Dossiers.RafraichirDossier("Éléments supprimés")
                        End If
                    End If

                    ' The commit runs whether or not a matching local row was found, closing any
                    ' transaction opened above.
                    UnitOfWork_Message.CommitChanges()

                    '-> Mise à jour des données
                    If CStr(_Dossier) = CStr(_NoeudEnSelection.Tag) Then
                        Rafraichir_Donnees(True)
                    End If

                    '-> Rafraichir l'affichage du nombre de messages non lus
                    Dim NoeudSource As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercherDossierParTag(_Dossier, Nothing)
                    ' As in the IMAP branch, the source folder is looked up by tag to refresh its
                    ' unread count.
                    Arbre_Dossiers.RafraichirDossier(NoeudSource.GetDisplayText(0).ToString)

                    Return True

                ' For POP mailboxes messages live in the local database and folders are identified
                ' by numeric classification values, so _Dossier must convert to an integer.
                Case cls_Utilisateur.TtypeMail.Pop
                    Dim NoeudElementsSupprimes As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                    Dim SuppressionDefinitive As Boolean = False
                    ' A message already in the deleted-items classification is deleted for good;
                    ' from any other folder it is moved there.
                    Select Case CInt(_Dossier)
                        Case Defaut.tClassementStandard.ElementSupprimes
                            SuppressionDefinitive = True
                        Case Else
                            SuppressionDefinitive = False
                    End Select

                    Dim Msg As String = ""
                    If SuppressionDefinitive Then
                        Msg = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera définitivement supprimé."
                    Else
                        Msg = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera déplacé dans le dossier 'Eléments supprimés'."
                    End If
                    If DevExpress.XtraEditors.XtraMessageBox.Show(Msg, "Supprimer message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then Return False

                    '-> Supprimer le message
                    If SuppressionDefinitive Then
                        ' The POP path works on the message object itself, with no unit-of-work
                        ' transaction; a False result from Supprimer ends the method with False.
                        If Not CType(_Message, MyMessage).Supprimer() Then Return False
                    Else
                        ' Deplacer moves the message into the deleted-items classification, after
                        ' which that folder node is refreshed.
                        If Not CType(_Message, MyMessage).Deplacer(Defaut.tClassementStandard.ElementSupprimes, True) Then Return False
                        Arbre_Dossiers.RafraichirDossier("Éléments supprimés")
                    End If


                    '-> Mise à jour des données
                    XpServerCollectionSource_Messages.Reload()
                    ' The server collection source is reloaded first; the grid data is then
                    ' refreshed only if the deleted message's folder is the one being shown,
                    ' compared as integers.
                    If CInt(_Dossier) = CInt(_NoeudEnSelection.Tag) Then
                        Rafraichir_Donnees(True)
                    End If

                    '-> Rafraichir l'affichage du nombre de messages non lus
                    Dim NoeudSource As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercherDossierParTag(_Dossier, Nothing)
                    ' Refreshing the source folder node updates its unread count after the message
                    ' left it.
                    Arbre_Dossiers.RafraichirDossier(NoeudSource.GetDisplayText(0).ToString)

                    Return True

                Case Else
                    Throw New Exception("Mailbox Type NON valide")
            End Select

        Catch ex As Exception
            ' Every failure in any branch, including the mode-mismatch exceptions, is reported in
            ' a message box and turned into a False result.
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SupprimerMessage", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region

#Region "Repondre"

    ''' <summary>
    ''' Replies to the first selected message; with _Tous set the reply goes to all recipients.
    ''' </summary>
    Public Sub Repondre(Optional _Tous As Boolean = False)
        Try

            Dim _Message As MyMessage = Nothing
            ' _Selection_Mode says which of the three selection lists is filled; IMAP and Exchange
            ' items are wrapped in a new MyMessage, while internal messages are already MyMessage.
            ' If the mode matches none of the cases, _Message stays Nothing.
            Select Case _Selection_Mode

                Case tModeSelection.Imap
                    _Message = New MyMessage(_Selection_Messages_Imap.First)

                Case tModeSelection.Exchange
                    _Message = New MyMessage(_Selection_Messages_Exchange.First)

                Case tModeSelection.Interne
                    _Message = _Selection_Messages.First

            End Select

            ' First throws on an empty selection, which the Catch reports as an error.
            RepondreMessage(_Message, _Tous)

        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Repondre", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds and shows a reply form for _Message; the form's construction result decides whether
    ''' it is shown or discarded.
    ''' </summary>
    Private Sub RepondreMessage(_Message As MyMessage, _Tous As Boolean)
        Try
            ' Adding the form to m_tbl_Form_Message before computing its id means the id scan
            ' below also sees this new form.
            Dim frm As Messages.frm_Message = New frm_Message(frm_Message.tModeOuverture.Repondre, _Message, m_Messages)

            '-> Ajouter la forme dans la collection
            m_tbl_Form_Message.Add(frm)

            ' A negative temporary id, smaller than every other open form's id, keeps unsaved
            ' messages apart from stored ones.
            frm.MessageId = RecupererPlusPetitId()

            ' NewReussi reports whether the form built itself correctly; only then are the
            ' connections, folder and handlers assigned.
            If frm.NewReussi Then
                frm.Arbre_Dossiers = Arbre_Dossiers
                If m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap Then
                    frm.ConnexionIMAP = m_Messages.ConnexionIMAP
                ElseIf m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then
                    frm.ConnexionEXCHANGE = m_Messages.ConnexionExchange
                End If

                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Imap
                        '-> Trouver le dossier
                        If _NoeudEnSelection IsNot Nothing Then
                            ' A folder node tagged -1 stands for the inbox in the tree, so for
                            ' IMAP it is mapped to the server folder name "INBOX"; with no folder
                            ' selected the inbox is used too.
                            If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -1 Then
                                frm.Dossier = "INBOX"
                            Else
                                frm.Dossier = _NoeudEnSelection.Tag.ToString
                            End If
                        Else
                            frm.Dossier = "INBOX"
                        End If
                    Case cls_Utilisateur.TtypeMail.Exchange
                        ' For Exchange the selected node's tag is used directly as the folder, so
                        ' a node must be selected here.
                        frm.Dossier = _NoeudEnSelection.Tag.ToString
                    Case cls_Utilisateur.TtypeMail.Pop
                        If _NoeudEnSelection IsNot Nothing Then
                            frm.Dossier = _NoeudEnSelection.Tag.ToString
                        Else
                            ' For POP with no selected node, the reply is filed under the standard
                            ' inbox classification.
                            frm.Dossier = Defaut.tClassementStandard.BoiteReception
                        End If
                End Select

                frm.Connnexion_SQL = m_Messages.Connexion_Valnenia
                frm.Options = m_Messages.Options
                frm.Contacts_Valnenia = m_Messages.Contacts_Valnenia
                frm.Affaires_Valnenia = m_Messages.Affaires_Valnenia
                frm.Users = m_Messages.Utilisateurs
                If _Tous Then frm.RepondreATous = True

                ' Each form's events are routed back to this control so the list, drafts and send
                ' progress stay in step with what the form does; the same set is attached in
                ' TransfererMessage and Nouveau.
                AddHandler frm.MessageClosed, AddressOf MessageClosed
                AddHandler frm.MessageEnvoye, AddressOf MessageEnvoye
                AddHandler frm.Ajouter_Message_Journal, AddressOf Ajouter_Message_Journal
                AddHandler frm.BrouillonSupprime, AddressOf BrouillonSupprime
                AddHandler frm.MessageUpdated, AddressOf MessageUpdated
                AddHandler frm.MessageDeleted, AddressOf MessageDeleted
                AddHandler frm.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                AddHandler frm.RepondreTransferer, AddressOf MessageRepondreTransferer
                AddHandler frm.MessageDeplace, AddressOf MessageDeplace
                AddHandler frm.AvancementEnvoiMessage, AddressOf Message_AvancementEnvoi
                AddHandler frm.RafraichirAvancementMessage, AddressOf Message_AfficherErreur
                AddHandler frm.BrouillonAdded, AddressOf Message_BrouillonAdded
                AddHandler frm.BrouillonUpdated, AddressOf Message_BrouillonUpdated
                AddHandler frm.BrouillonAdded_Exchange, AddressOf Message_BrouillonAdded_Exchange
                AddHandler frm.BrouillonUpdated_Exchange, AddressOf Message_BrouillonUpdated_Exchange
                AddHandler frm.NouveauMessage, AddressOf Message_Nouveau

                frm.Show()

            Else

                ' A form that failed to build is taken out of the collection so it no longer
                ' counts in later id scans, and is then disposed.
                m_tbl_Form_Message.Remove(frm)
                frm.Dispose()

            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Repondre", MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Returns the next temporary message id as a string: one less than the smallest numeric id at
    ''' or below -1 among open forms. Example: open forms with ids -2 and -5 give PlusPetitId -5 and
    ''' a result of "-6"; with no such form the result is "-2".
    ''' </summary>
    Private Function RecupererPlusPetitId() As String
        Try
            ' Starting at -1 means ids above -1 are ignored, so the returned id is always -2 or
            ' lower.
            Dim PlusPetitId As Integer = -1
            For Each _Form As Messages.frm_Message In m_tbl_Form_Message
                ' DBNull and non-numeric ids are skipped so CInt never sees them; the <= test
                ' keeps the smallest value seen so far.
                If _Form.MessageId IsNot System.DBNull.Value AndAlso IsNumeric(_Form.MessageId) AndAlso CInt(_Form.MessageId) <= PlusPetitId Then
                    PlusPetitId = CInt(_Form.MessageId)
                End If
            Next

            ' Subtracting one makes the new id strictly smaller than any existing one, so two open
            ' forms never share a temporary id.
            Return (PlusPetitId - 1).ToString

        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "RecupererPlusPetitId", MessageBoxIcon.Error)
            ' On error "-1" is returned, which lies outside the range the normal path produces.
            Return "-1"
        End Try
    End Function

#End Region

#Region "Transferer"

    ''' <summary>
    ''' Forwards the selection. A single message opens a forward form. With several messages,
    ''' nothing is forwarded; a new message is opened to all their addresses.
    ''' </summary>
    Public Sub Transferer()
        Try

            Dim _Multiple As Boolean = False
            Dim _ListeAdresse As New List(Of String)
            ' Builds a regex character class from the characters not allowed in file names;
            ' backslash is doubled so it is taken literally inside the brackets, and every
            ' matching character is removed from each address.
            Dim _AdresseNonAutorise As String = "[" & New String(Path.GetInvalidFileNameChars()).Replace("\", "\\") & "]"

            Dim _Message As MyMessage = Nothing
            Select Case _Selection_Mode

                Case tModeSelection.Imap
                    If _Selection_Messages_Imap.Count > 1 Then
                        _Multiple = True

                        ' With several IMAP messages the addresses are gathered in parallel; the
                        ' forward form is not used and the addresses go to a new message instead.
                        Parallel.ForEach(_Selection_Messages_Imap, Sub(_Msg)
                                                                       Dim _MessageATransferer As New MyMessage(_Msg)

                                                                       For Each _Email In _MessageATransferer.AdressesMail.Distinct
                                                                           Dim _Adresse As String = Regex.Replace(_Email, _AdresseNonAutorise, "")

                                                                           ' List(Of T) is not thread-safe, so the lock makes
                                                                           ' the duplicate check and the add one atomic step
                                                                           ' across parallel workers; the order of addresses in
                                                                           ' the final list depends on thread timing.
                                                                           SyncLock _ListeAdresse
                                                                               If Not _ListeAdresse.Contains(_Adresse) Then
                                                                                   ' An address is added only once, and only if
                                                                                   ' IsValidEmail accepts it after the forbidden
                                                                                   ' characters were removed.
                                                                                   If _Adresse IsNot Nothing AndAlso IsValidEmail(_Adresse) Then
                                                                                       _ListeAdresse.Add(_Adresse)
                                                                                   End If
                                                                               End If
                                                                           End SyncLock

                                                                       Next

                                                                   End Sub)
                    Else
                        _Message = New MyMessage(_Selection_Messages_Imap.First)
                    End If

                Case tModeSelection.Exchange
                    If _Selection_Messages_Exchange.Count > 1 Then
                        _Multiple = True

                        Parallel.ForEach(_Selection_Messages_Exchange, Sub(_Msg)
                                                                           Dim _MessageATransferer As New MyMessage(_Msg)

                                                                           For Each _Email In _MessageATransferer.AdressesMail.Distinct
                                                                               Dim _Adresse As String = Regex.Replace(_Email, _AdresseNonAutorise, "")

                                                                               SyncLock _ListeAdresse
                                                                                   If Not _ListeAdresse.Contains(_Adresse) Then
                                                                                       If _Adresse IsNot Nothing AndAlso IsValidEmail(_Adresse) Then
                                                                                           _ListeAdresse.Add(_Adresse)
                                                                                       End If
                                                                                   End If
                                                                               End SyncLock

                                                                           Next

                                                                       End Sub)
                    Else
                        _Message = New MyMessage(_Selection_Messages_Exchange.First)
                    End If

                Case tModeSelection.Interne
                    If _Selection_Messages.Count > 1 Then
                        _Multiple = True

                        Parallel.ForEach(_Selection_Messages, Sub(_MessageInterne)

                                                                  For Each _Email In _MessageInterne.AdressesMail.Distinct
                                                                      Dim _Adresse As String = Regex.Replace(_Email, _AdresseNonAutorise, "")

                                                                      SyncLock _ListeAdresse
                                                                          If Not _ListeAdresse.Contains(_Adresse) Then
                                                                              If _Adresse IsNot Nothing AndAlso IsValidEmail(_Adresse) Then
                                                                                  _ListeAdresse.Add(_Adresse)
                                                                              End If
                                                                          End If
                                                                      End SyncLock

                                                                  Next

                                                              End Sub)
                    Else
                        _Message = _Selection_Messages.First
                    End If

            End Select

            ' A single selected message opens a forward form; several messages produce one new
            ' message addressed to all collected addresses, joined with semicolons.
            If Not _Multiple Then
                TransfererMessage(_Message)
            Else

                ' If no address passed validation, the joined string is empty and Nouveau opens a
                ' blank new message.
                Nouveau(String.Join(";", _ListeAdresse))

            End If

        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Transferer", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds and shows a forward form for _Message, following the same registration, id and
    ''' handler steps as RepondreMessage.
    ''' </summary>
    Private Sub TransfererMessage(_Message As MyMessage)
        Try
            Dim frm As Messages.frm_Message = New frm_Message(frm_Message.tModeOuverture.Transferer, _Message, m_Messages)
            m_tbl_Form_Message.Add(frm)

            ' The form is already in m_tbl_Form_Message, so the id computed here is below every
            ' other open form's id.
            frm.MessageId = RecupererPlusPetitId()

            If frm.NewReussi Then
                frm.Arbre_Dossiers = Arbre_Dossiers
                If m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap Then
                    frm.ConnexionIMAP = m_Messages.ConnexionIMAP
                ElseIf m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then
                    frm.ConnexionEXCHANGE = m_Messages.ConnexionExchange
                End If

                ' Only IMAP and POP set a default folder here: the IMAP -1 tag maps to "INBOX" and
                ' POP falls back to the standard inbox classification.
                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Imap
                        '-> Trouver le dossier
                        If _NoeudEnSelection IsNot Nothing Then
                            If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -1 Then
                                frm.Dossier = "INBOX"
                            Else
                                frm.Dossier = _NoeudEnSelection.Tag.ToString
                            End If
                        Else
                            frm.Dossier = "INBOX"
                        End If

                    Case cls_Utilisateur.TtypeMail.Pop
                        If _NoeudEnSelection IsNot Nothing Then
                            frm.Dossier = _NoeudEnSelection.Tag.ToString
                        Else
                            frm.Dossier = Defaut.tClassementStandard.BoiteReception
                        End If
                End Select

                frm.Connnexion_SQL = m_Messages.Connexion_Valnenia
                frm.Options = m_Messages.Options
                frm.Contacts_Valnenia = m_Messages.Contacts_Valnenia
                frm.Affaires_Valnenia = m_Messages.Affaires_Valnenia
                frm.Users = m_Messages.Utilisateurs

                AddHandler frm.MessageClosed, AddressOf MessageClosed
                AddHandler frm.MessageEnvoye, AddressOf MessageEnvoye
                AddHandler frm.Ajouter_Message_Journal, AddressOf Ajouter_Message_Journal
                AddHandler frm.BrouillonSupprime, AddressOf BrouillonSupprime
                AddHandler frm.MessageUpdated, AddressOf MessageUpdated
                AddHandler frm.MessageDeleted, AddressOf MessageDeleted
                AddHandler frm.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                AddHandler frm.RepondreTransferer, AddressOf MessageRepondreTransferer
                AddHandler frm.MessageDeplace, AddressOf MessageDeplace
                AddHandler frm.AvancementEnvoiMessage, AddressOf Message_AvancementEnvoi
                AddHandler frm.RafraichirAvancementMessage, AddressOf Message_AfficherErreur
                AddHandler frm.BrouillonAdded, AddressOf Message_BrouillonAdded
                AddHandler frm.BrouillonUpdated, AddressOf Message_BrouillonUpdated
                AddHandler frm.BrouillonAdded_Exchange, AddressOf Message_BrouillonAdded_Exchange
                AddHandler frm.BrouillonUpdated_Exchange, AddressOf Message_BrouillonUpdated_Exchange
                AddHandler frm.NouveauMessage, AddressOf Message_Nouveau

                frm.Show()

            Else

                m_tbl_Form_Message.Remove(frm)
                frm.Dispose()

            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Transferer", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Nouveau"

    ''' <summary>
    ''' Opens a new message form, optionally prefilled with an address string, attachments, a
    ''' business record id and a contact id; -1 for either id means no link is set.
    ''' </summary>
    Public Sub Nouveau(Optional _AdresseMail As String = "", Optional _PJ As List(Of String) = Nothing, Optional _IdAffaire As Integer = -1, Optional _IdContact As Integer = -1)
        Try

            Dim frm As Messages.frm_Message = Nothing
            ' An empty address string selects the parameterless constructor, so callers such as
            ' Transferer that pass an empty joined list get a blank form.
            If _AdresseMail <> "" Then
                frm = New frm_Message(_AdresseMail)
            Else
                frm = New frm_Message()
            End If

            '-> Ajouter la forme dans la collection
            m_tbl_Form_Message.Add(frm)

            '-> Récupérer l'Id du plus petit élément
            frm.MessageId = RecupererPlusPetitId()

            ' As with reply and forward, settings and handlers are applied only when the form
            ' built itself correctly.
            If frm.NewReussi Then
                frm.Contacts_Valnenia = m_Messages.Contacts_Valnenia
                frm.Connnexion_SQL = m_Messages.Connexion_Valnenia
                If m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap Then
                    frm.ConnexionIMAP = m_Messages.ConnexionIMAP
                ElseIf m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then
                    frm.ConnexionEXCHANGE = m_Messages.ConnexionExchange
                End If
                frm.Affaires_Valnenia = m_Messages.Affaires_Valnenia
                frm.Options = m_Messages.Options
                frm.Arbre_Dossiers = Arbre_Dossiers
                frm.Users = m_Messages.Utilisateurs
                ' Passing attachments also sets UniquementInterne on the form.
                If _PJ IsNot Nothing Then
                    frm.AjouterPiecesJointes(_PJ)
                    frm.UniquementInterne = True
                End If

                ' The contact and business ids are assigned only when given, leaving the form's
                ' own values otherwise.
                If _IdContact <> -1 Then
                    frm.IdContact = _IdContact
                End If
                If _IdAffaire <> -1 Then
                    frm.IdAffaire = _IdAffaire
                End If

                ' A new message is filed under drafts: the "Brouillons" server folder for IMAP, or
                ' the standard drafts classification for POP.
                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Imap
                        frm.Dossier = "Brouillons"
                    Case cls_Utilisateur.TtypeMail.Pop
                        frm.Dossier = Defaut.tClassementStandard.Brouillons
                End Select

                ' The same handler set as for reply and forward lets the list react to sends,
                ' draft changes, moves and deletions made from this form.
                AddHandler frm.MessageClosed, AddressOf MessageClosed
                AddHandler frm.MessageEnvoye, AddressOf MessageEnvoye
                AddHandler frm.Ajouter_Message_Journal, AddressOf Ajouter_Message_Journal
                AddHandler frm.BrouillonSupprime, AddressOf BrouillonSupprime
                AddHandler frm.MessageUpdated, AddressOf MessageUpdated
                AddHandler frm.MessageDeleted, AddressOf MessageDeleted
                AddHandler frm.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                AddHandler frm.RepondreTransferer, AddressOf MessageRepondreTransferer
                AddHandler frm.MessageDeplace, AddressOf MessageDeplace
                AddHandler frm.AvancementEnvoiMessage, AddressOf Message_AvancementEnvoi
                AddHandler frm.RafraichirAvancementMessage, AddressOf Message_AfficherErreur
                AddHandler frm.BrouillonAdded, AddressOf Message_BrouillonAdded
                AddHandler frm.BrouillonUpdated, AddressOf Message_BrouillonUpdated
                AddHandler frm.BrouillonAdded_Exchange, AddressOf Message_BrouillonAdded_Exchange
                AddHandler frm.BrouillonUpdated_Exchange, AddressOf Message_BrouillonUpdated_Exchange
                AddHandler frm.NouveauMessage, AddressOf Message_Nouveau

                frm.Show()

            Else

                ' A form that failed to build is removed from the collection before disposal so it
                ' does not affect later temporary ids.
                m_tbl_Form_Message.Remove(frm)
                frm.Dispose()

            End If
        Catch ex As Exception
            Call Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Nouveau", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace

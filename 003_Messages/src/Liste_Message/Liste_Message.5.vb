Imports Chilkat
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Gestion de la disposition de l'aperçu"

#End Region ' Gestion de la disposition de l'aperçu

#Region "Méthodes"


    ''' <summary>
    '''     Mise à jour du message lors de la sauvegarde d'un brouillon
    ''' </summary>
    Private Sub Message_BrouillonUpdated(_Mail As Email, _MessageId_Origine As String, _Uid As Integer, _Uid_Origine As Integer, _Fiche As frm_Message)
        ' Reconciles a saved IMAP draft. The local row found by the original Message-ID is
        ' rewritten from the new mail and the form. The previous server copy, known by its old
        ' UID, is deleted and expunged. The grid, the preview and the folder tree are refreshed
        ' when the draft's folder is known. Any exception, including a missing row, jumps to the
        ' Catch and shows an error box, so every later step, such as the server deletion, is
        ' skipped.
        Try
            Dim _NoeudDeplace As DevExpress.XtraTreeList.Nodes.TreeListNode

            ' Finds the tree node for the folder held by the form. When none is found, the local
            ' row is left untouched, but the server-side deletion below still runs.
            _NoeudDeplace = Arbre_Dossiers.RechercheDossierMessage(_Fiche.Dossier, Nothing)
            If Not _NoeudDeplace Is Nothing Then
                ' Consultation du message
                ' ***********************

                ' Sauvegarde du message
                ' =====================

                ' Préparation du message
                Dim _ListeDestinataire As String = ""
                ' Addresses are joined with ";" and no trailing separator. Two To addresses A and
                ' B give "A;B", one gives "A", and none leaves the empty string. The Cc and Cci
                ' loops follow the same rule.
                For ii As Integer = 0 To _Mail.NumTo - 1
                    If ii = 0 Then
                        _ListeDestinataire = _Mail.GetToAddr(ii)
                    Else
                        _ListeDestinataire = _ListeDestinataire & ";" & _Mail.GetToAddr(ii)
                    End If
                Next

                Dim _ListeDestinataireCc As String = ""
                For ii As Integer = 0 To _Mail.NumCC - 1
                    If ii = 0 Then
                        _ListeDestinataireCc = _Mail.GetCcAddr(ii)
                    Else
                        _ListeDestinataireCc = _ListeDestinataireCc & ";" & _Mail.GetCcAddr(ii)
                    End If
                Next

                Dim _ListeDestinataireCci As String = ""
                For ii As Integer = 0 To _Mail.NumBcc - 1
                    If ii = 0 Then
                        _ListeDestinataireCci = _Mail.GetBccAddr(ii)
                    Else
                        _ListeDestinataireCci = _ListeDestinataireCci & ";" & _Mail.GetBccAddr(ii)
                    End If
                Next

                ' First throws when no stored IMAP message has the original Message-ID. The Catch
                ' then reports the error, and nothing after this point runs.
                Dim _Message As MyMessage_Imap = (From _Ligne As MyMessage_Imap In UnitOfWork_Message.Query(Of MyMessage_Imap)() Where _Ligne.MessageID = _MessageId_Origine).First()

                ' The row takes the Message-ID header and the UID of the newly saved copy,
                ' replacing the values of the previous draft.
                _Message.DefinirMessageID(_Mail.GetHeaderField("Message-ID").ToString())
                _Message.Uidl = _Uid
                _Message.Objet = _Mail.Subject
                ' The reception date is set to the current local time at each save, not kept from
                ' the first version of the draft.
                _Message.DateReception = Now
                _Message.Importance = _Fiche.Importance
                ' The attachment flag is true as soon as the mail holds one attachment.
                _Message.PieceJointe = _Mail.NumAttachments > 0
                _Message.AccuseLecture = _Fiche.AccuseLecture
                _Message.SetFlag(_Fiche.Flag, True)
                _Message.DefinirIdContact(_Fiche.IdContact)
                _Message.DefinirIdAffaire(_Fiche.IdAffaire)
                _Message.ListeDestinataire = _ListeDestinataire
                _Message.ListeDestinataireCc = _ListeDestinataireCc
                _Message.ListeDestinataireCci = _ListeDestinataireCci
                ' The row is saved before the full mail is passed on, so the header fields are
                ' stored even if the next call throws.
                _Message.Save()

                ' Sauvegarde des PJ du message
                _Message.Recuperer_Message_Complet(_Mail)
            End If

            ' Suppression du message Origine
            Dim _MailboxBrouillon As String = m_Messages.ConnexionIMAP.SelectedMailbox
            ' The mailbox selected on entry is remembered. The form's folder is selected only when
            ' it differs, because the UID given to SetFlag is resolved within the currently
            ' selected mailbox.
            If Not m_Messages.ConnexionIMAP.SelectedMailbox = _Fiche.Dossier Then
                m_Messages.ConnexionIMAP.SelectMailbox(_Fiche.Dossier)
            End If

            ' With the second argument True, the number is read as a UID. Setting the DELETED flag
            ' to 1 and then calling Expunge removes the old copy from the server for good, leaving
            ' only the newly saved draft.
            m_Messages.ConnexionIMAP.SetFlag(_Uid_Origine, True, "DELETED", 1)
            m_Messages.ConnexionIMAP.Expunge()

            ' Selects the mailbox that was active on entry again, so the shared connection is left
            ' as it was found.
            If Not m_Messages.ConnexionIMAP.SelectedMailbox = _MailboxBrouillon Then
                m_Messages.ConnexionIMAP.SelectMailbox(_MailboxBrouillon)
            End If

            ' The list is reloaded only when the folder shown in the grid is the draft's folder,
            ' compared through the node tags as text. AndAlso stops the tag access when no node
            ' was found.
            If Not _NoeudDeplace Is Nothing AndAlso _NoeudEnSelection.Tag.ToString() = _NoeudDeplace.Tag.ToString() Then
                Rafraichir_Donnees(True)
                If (Not _Selection_Messages_Imap Is Nothing AndAlso _Selection_Messages_Imap.Count > 0) Then
                    ' Find returns Nothing when the reloaded list has no message with the original
                    ' ID. In that case no preview is started.
                    Dim _MessageSelectionne As MyMessage_Imap = _Selection_Messages_Imap.Find(Function(_Ligne As MyMessage_Imap)
                                                                                                  Return _Ligne.MessageID = _MessageId_Origine
                                                                                              End Function)
                    If Not _MessageSelectionne Is Nothing Then
                        ' Reload pulls the stored values back into the object. The preview is then
                        ' drawn by AfficherApercu on a new thread, so this handler returns without
                        ' waiting for it.
                        _MessageSelectionne.Reload()

                        Dim _Thread As New System.Threading.Thread(AddressOf AfficherApercu)
                        _Thread.Start()
                    End If
                End If

            End If

            ' Refreshes the tree entry of the draft's folder, identified by its tag text. Nothing
            ' happens here when the folder was not found.
            If Not _NoeudDeplace Is Nothing Then Arbre_Dossiers.RafraichirDossier(_NoeudDeplace.Tag.ToString())
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Message_BrouillonUpdated", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    '''     Création d'un nouveau message dans le dossier Brouillon
    ''' </summary>
    Private Sub Message_BrouillonAdded(_Mail As Email, _MessageId As String, _Uid As Integer, _Fiche As frm_Message)
        ' Records a newly created IMAP draft. The Brouillons folder node is looked up by name, and
        ' a row is written directly with SQL rather than through a mapped object. The grid, the
        ' preview and the tree are then refreshed. When that folder is not in the tree, nothing is
        ' stored or refreshed. Errors are shown in a message box.
        Try
            Dim _NoeudDeplace As DevExpress.XtraTreeList.Nodes.TreeListNode

            ' Consultation du message
            ' ***********************
            _NoeudDeplace = Arbre_Dossiers.RechercheDossierMessage("Brouillons", Nothing)
            If Not _NoeudDeplace Is Nothing Then

                ' Sauvegarde du message
                ' =====================

                ' Préparation du message
                Dim _ListeDestinataire As String = ""
                ' Uses the same joining rule as the update path: addresses separated by ";", and
                ' the empty string when a list is empty.
                For ii As Integer = 0 To _Mail.NumTo - 1
                    If ii = 0 Then
                        _ListeDestinataire = _Mail.GetToAddr(ii)
                    Else
                        _ListeDestinataire = _ListeDestinataire & ";" & _Mail.GetToAddr(ii)
                    End If
                Next

                Dim _ListeDestinataireCc As String = ""
                For ii As Integer = 0 To _Mail.NumCC - 1
                    If ii = 0 Then
                        _ListeDestinataireCc = _Mail.GetCcAddr(ii)
                    Else
                        _ListeDestinataireCc = _ListeDestinataireCc & ";" & _Mail.GetCcAddr(ii)
                    End If
                Next

                Dim _ListeDestinataireCci As String = ""
                For ii As Integer = 0 To _Mail.NumBcc - 1
                    If ii = 0 Then
                        _ListeDestinataireCci = _Mail.GetBccAddr(ii)
                    Else
                        _ListeDestinataireCci = _ListeDestinataireCci & ";" & _Mail.GetBccAddr(ii)
                    End If
                Next

                ' Values are positional and must stay aligned with the 26 column names. Brouillon
                ' is set and EstLu is cleared. Classement gets the folder tag. Mail_De and Compte
                ' get the user's mail, and LoginDePlus and LoginA the user's login. Imap and
                ' ContenuCharge are set. CInt turns True into -1 and False into 0 in Visual Basic.
                ' Both dates are Now converted to text with the current culture. Text values pass
                ' through DoubleQuote and are then wrapped in single quotes.
                Dim _Sql As String = "INSERT INTO MESSAGE (MessageID,Uidl,Objet,DateReception,DateAjout,Importance,PieceJointe,ListeDestinataire,ListeDestinataireCc,ListeDestinataireCci," &
                                "AccuseLecture,AccuseReception,Flag,Brouillon,EstLu,MessageLu,Mail_De,Classement,LoginDePlus,Compte,LoginA,IdContact,IdAffaire,Imap,MailEnvoi,ContenuCharge) VALUES (" &
                                "'" & DoubleQuote(_MessageId) & "'," &
                                _Uid & "," &
                                "'" & DoubleQuote(_Mail.Subject) & "'," &
                                "'" & Now & "'," &
                                "'" & Now & "'," &
                                _Fiche.Importance & "," &
                                CInt(_Mail.NumAttachments > 0) & "," &
                                "'" & DoubleQuote(_ListeDestinataire) & "'," &
                                "'" & DoubleQuote(_ListeDestinataireCc) & "'," &
                                "'" & DoubleQuote(_ListeDestinataireCci) & "'," &
                                CInt(_Fiche.AccuseLecture) & "," &
                                CInt(_Fiche.AccuseReception) & "," &
                                CInt(_Fiche.Flag) & "," &
                                CInt(True) & "," &
                                CInt(False) & "," &
                                5 & "," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "'," &
                                "'" & DoubleQuote(_NoeudDeplace.Tag.ToString()) & "'," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "'," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "'," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "'," &
                                _Fiche.IdContact & "," &
                                _Fiche.IdAffaire & "," &
                                CInt(True) & "," &
                                CInt(False) & "," &
                                CInt(True) & ")"
                ' Runs the insert through the unit of work. The new draft is looked up afterwards
                ' only from the reloaded selection list.
                UnitOfWork_Message.ExecuteNonQuery(_Sql)

                ' No null check on the node is needed, because this block runs only when the
                ' Brouillons node was found.
                If _NoeudEnSelection.Tag.ToString() = _NoeudDeplace.Tag.ToString() Then
                    Rafraichir_Donnees(True)
                    If (Not _Selection_Messages_Imap Is Nothing AndAlso _Selection_Messages_Imap.Count > 0) Then
                        ' Matches the new row by the Message-ID it was inserted with. Find gives
                        ' Nothing when the reloaded list lacks it.
                        Dim _MessageSelectionne As MyMessage_Imap = _Selection_Messages_Imap.Find(Function(_Ligne As MyMessage_Imap)
                                                                                                      Return _Ligne.MessageID = _MessageId
                                                                                                  End Function)
                        If Not _MessageSelectionne Is Nothing Then
                            ' Refreshes the object's values before the preview is drawn on a
                            ' separate thread, so this handler does not wait for it.
                            _MessageSelectionne.Reload()

                            Dim _Thread As New System.Threading.Thread(AddressOf AfficherApercu)
                            _Thread.Start()
                        End If
                    End If

                End If

                ' Refreshes the Brouillons entry in the folder tree after the insert, whether or
                ' not the grid was showing that folder.
                Arbre_Dossiers.RafraichirDossier(_NoeudDeplace.Tag.ToString())
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Message_BrouillonAdded", MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    '''     Mise à jour du message lors de la sauvegarde d'un brouillon
    ''' </summary>
    Private Sub Message_BrouillonUpdated_Exchange(_Mail As Microsoft.Exchange.WebServices.Data.EmailMessage, _MessageId_Origine As String, _Uid As Integer, _Uid_Origine As Integer, _Fiche As frm_Message)
        ' Exchange version of the draft update. The same local row update by the original
        ' Message-ID is built from the EWS recipient collections, followed by the grid, preview
        ' and tree refresh. This method has no mailbox deletion step. A missing row, or any other
        ' exception, ends it with an error box.
        Try
            Dim _NoeudDeplace As DevExpress.XtraTreeList.Nodes.TreeListNode

            ' When the form's folder has no node, the row update and the list refresh are both
            ' skipped.
            _NoeudDeplace = Arbre_Dossiers.RechercheDossierMessage(_Fiche.Dossier, Nothing)
            If Not _NoeudDeplace Is Nothing Then
                ' Consultation du message
                ' ***********************

                ' Sauvegarde du message
                ' =====================

                ' Préparation du message
                Dim _ListeDestinataire As String = ""
                ' Joins the Address of each entry in ToRecipients, CcRecipients and BccRecipients
                ' with ";". An empty collection gives the empty string.
                For ii As Integer = 0 To _Mail.ToRecipients.Count - 1
                    If ii = 0 Then
                        _ListeDestinataire = _Mail.ToRecipients(ii).Address
                    Else
                        _ListeDestinataire = _ListeDestinataire & ";" & _Mail.ToRecipients(ii).Address
                    End If
                Next

                Dim _ListeDestinataireCc As String = ""
                For ii As Integer = 0 To _Mail.CcRecipients.Count - 1
                    If ii = 0 Then
                        _ListeDestinataireCc = _Mail.CcRecipients(ii).Address
                    Else
                        _ListeDestinataireCc = _ListeDestinataireCc & ";" & _Mail.CcRecipients(ii).Address
                    End If
                Next

                Dim _ListeDestinataireCci As String = ""
                For ii As Integer = 0 To _Mail.BccRecipients.Count - 1
                    If ii = 0 Then
                        _ListeDestinataireCci = _Mail.BccRecipients(ii).Address
                    Else
                        _ListeDestinataireCci = _ListeDestinataireCci & ";" & _Mail.BccRecipients(ii).Address
                    End If
                Next

                ' First throws when no stored Exchange message has the original ID. The error is
                ' reported by the Catch.
                Dim _Message As MyMessage_Exchange = (From _Ligne As MyMessage_Exchange In UnitOfWork_Message.Query(Of MyMessage_Exchange)() Where _Ligne.MessageID = _MessageId_Origine).First()

                ' Here the text of the Exchange item id becomes the stored Message-ID, where the
                ' IMAP path uses the Message-ID header.
                _Message.DefinirMessageID(_Mail.Id.ToString())
                _Message.Uidl = _Uid
                _Message.Objet = _Mail.Subject
                _Message.DateReception = Now
                _Message.Importance = _Fiche.Importance
                ' The attachment flag is true as soon as the item's Attachments collection holds
                ' one entry.
                _Message.PieceJointe = _Mail.Attachments.Count > 0
                _Message.AccuseLecture = _Fiche.AccuseLecture
                _Message.SetFlag(_Fiche.Flag, True)
                _Message.DefinirIdContact(_Fiche.IdContact)
                _Message.DefinirIdAffaire(_Fiche.IdAffaire)
                _Message.ListeDestinataire = _ListeDestinataire
                _Message.ListeDestinataireCc = _ListeDestinataireCc
                _Message.ListeDestinataireCci = _ListeDestinataireCci
                ' Saves the fields first, so they persist even if the call that reads the full
                ' mail throws.
                _Message.Save()

                ' Sauvegarde des PJ du message
                _Message.Recuperer_Message_Complet(_Mail)
            End If

            ' Refreshes only when the grid shows the draft's folder. AndAlso prevents a tag access
            ' on a missing node.
            If Not _NoeudDeplace Is Nothing AndAlso _NoeudEnSelection.Tag.ToString() = _NoeudDeplace.Tag.ToString() Then
                Rafraichir_Donnees(True)
                ' Searches the Exchange selection list. When no row carries the original ID, no
                ' preview thread is started.
                If (Not _Selection_Messages_Exchange Is Nothing AndAlso _Selection_Messages_Exchange.Count > 0) Then
                    Dim _MessageSelectionne As MyMessage_Exchange = _Selection_Messages_Exchange.Find(Function(_Ligne As MyMessage_Exchange)
                                                                                                          Return _Ligne.MessageID = _MessageId_Origine
                                                                                                      End Function)
                    If Not _MessageSelectionne Is Nothing Then
                        _MessageSelectionne.Reload()

                        Dim _Thread As New System.Threading.Thread(AddressOf AfficherApercu)
                        _Thread.Start()
                    End If
                End If

            End If

            ' Refreshes the tree entry of the draft's folder, identified by its tag text, when a
            ' node was found.
            If Not _NoeudDeplace Is Nothing Then Arbre_Dossiers.RafraichirDossier(_NoeudDeplace.Tag.ToString())
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Message_BrouillonUpdated_Exchange", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    '''     Création d'un nouveau message dans le dossier Brouillon
    ''' </summary>
    Private Sub Message_BrouillonAdded_Exchange(_Mail As Microsoft.Exchange.WebServices.Data.EmailMessage, _MessageId As String, _Uid As Integer, _Fiche As frm_Message)
        ' Exchange version of the draft creation. The Brouillons node is required. The row is
        ' inserted with the same 26 columns, with the attachment flag taken from the item's
        ' Attachments count. Errors go to a message box.
        Try
            Dim _NoeudDeplace As DevExpress.XtraTreeList.Nodes.TreeListNode

            ' Consultation du message
            ' ***********************
            _NoeudDeplace = Arbre_Dossiers.RechercheDossierMessage("Brouillons", Nothing)
            If Not _NoeudDeplace Is Nothing Then

                ' Sauvegarde du message
                ' =====================

                ' Préparation du message
                Dim _ListeDestinataire As String = ""
                ' Same joining rule: addresses separated by ";", and the empty string when a
                ' collection is empty.
                For ii As Integer = 0 To _Mail.ToRecipients.Count - 1
                    If ii = 0 Then
                        _ListeDestinataire = _Mail.ToRecipients(ii).Address
                    Else
                        _ListeDestinataire = _ListeDestinataire & ";" & _Mail.ToRecipients(ii).Address
                    End If
                Next

                Dim _ListeDestinataireCc As String = ""
                For ii As Integer = 0 To _Mail.CcRecipients.Count - 1
                    If ii = 0 Then
                        _ListeDestinataireCc = _Mail.CcRecipients(ii).Address
                    Else
                        _ListeDestinataireCc = _ListeDestinataireCc & ";" & _Mail.CcRecipients(ii).Address
                    End If
                Next

                Dim _ListeDestinataireCci As String = ""
                For ii As Integer = 0 To _Mail.BccRecipients.Count - 1
                    If ii = 0 Then
                        _ListeDestinataireCci = _Mail.BccRecipients(ii).Address
                    Else
                        _ListeDestinataireCci = _ListeDestinataireCci & ";" & _Mail.BccRecipients(ii).Address
                    End If
                Next

                ' Same positional layout as the IMAP insert, including the Imap column written as
                ' CInt(True), that is -1. Any column added must be added at the same position in
                ' both lists.
                Dim _Sql As String = "INSERT INTO MESSAGE (MessageID,Uidl,Objet,DateReception,DateAjout,Importance,PieceJointe,ListeDestinataire,ListeDestinataireCc,ListeDestinataireCci," &
                                "AccuseLecture,AccuseReception,Flag,Brouillon,EstLu,MessageLu,Mail_De,Classement,LoginDePlus,Compte,LoginA,IdContact,IdAffaire,Imap,MailEnvoi,ContenuCharge) VALUES (" &
                                "'" & DoubleQuote(_MessageId) & "'," &
                                _Uid & "," &
                                "'" & DoubleQuote(_Mail.Subject) & "'," &
                                "'" & Now & "'," &
                                "'" & Now & "'," &
                                _Fiche.Importance & "," &
                                CInt(_Mail.Attachments.Count > 0) & "," &
                                "'" & DoubleQuote(_ListeDestinataire) & "'," &
                                "'" & DoubleQuote(_ListeDestinataireCc) & "'," &
                                "'" & DoubleQuote(_ListeDestinataireCci) & "'," &
                                CInt(_Fiche.AccuseLecture) & "," &
                                CInt(_Fiche.AccuseReception) & "," &
                                CInt(_Fiche.Flag) & "," &
                                CInt(True) & "," &
                                CInt(False) & "," &
                                5 & "," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "'," &
                                "'" & DoubleQuote(_NoeudDeplace.Tag.ToString()) & "'," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "'," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "'," &
                                "'" & DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "'," &
                                _Fiche.IdContact & "," &
                                _Fiche.IdAffaire & "," &
                                CInt(True) & "," &
                                CInt(False) & "," &
                                CInt(True) & ")"
                ' Runs the SQL through the unit of work, then the reloaded list is searched for
                ' the inserted Message-ID.
                UnitOfWork_Message.ExecuteNonQuery(_Sql)

                ' Reloads and previews only when the grid currently shows the Brouillons folder.
                If _NoeudEnSelection.Tag.ToString() = _NoeudDeplace.Tag.ToString() Then
                    Rafraichir_Donnees(True)
                    If (Not _Selection_Messages_Exchange Is Nothing AndAlso _Selection_Messages_Exchange.Count > 0) Then
                        Dim _MessageSelectionne As MyMessage_Exchange = _Selection_Messages_Exchange.Find(Function(_Ligne As MyMessage_Exchange)
                                                                                                              Return _Ligne.MessageID = _MessageId
                                                                                                          End Function)
                        If Not _MessageSelectionne Is Nothing Then
                            _MessageSelectionne.Reload()

                            Dim _Thread As New System.Threading.Thread(AddressOf AfficherApercu)
                            _Thread.Start()
                        End If
                    End If

                End If

                ' Refreshes the Brouillons entry in the tree after the insert.
                Arbre_Dossiers.RafraichirDossier(_NoeudDeplace.Tag.ToString())
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Message_BrouillonAdded_Exchange", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    '''     Lance la création d'un nouveau message
    ''' </summary>
    Private Sub Message_Nouveau(_Mail As String)
        ' Starts a new message for the given address. Nothing and -1 fill the remaining arguments
        ' of Nouveau.
        Nouveau(_Mail, Nothing, -1, -1)
    End Sub

#End Region ' Méthodes

#Region "Evènements"

    ''' <summary>
    ''' Stores the splitter position as a percentage of the size it divides: the height when the
    ''' preview is below, the width when it is on the left or right. For example, with the preview
    ''' below, a height of 400 and a splitter at 100 give 100*100/400 = 25. The division is done in
    ''' floating point, and CType rounds to the nearest integer.
    ''' </summary>
    Private Sub SplitContainerControl_SplitterPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainerControl.SplitterPositionChanged

        ' Skipped while m_bln_ChargementEnCours is set, so positions applied during loading do not
        ' overwrite the stored value.
        If Not m_bln_ChargementEnCours Then
            Dim _intLargeur As Integer = 0
            Select Case Disposition
                ' With no preview the size stays 0, and nothing is stored.
                Case tModeDispositionApercu.Aucun
                Case tModeDispositionApercu.Bas : _intLargeur = SplitContainerControl.Height
                Case tModeDispositionApercu.Droite : _intLargeur = SplitContainerControl.Width
                Case tModeDispositionApercu.Gauche : _intLargeur = SplitContainerControl.Width
            End Select

            ' Also keeps the division from running when the control has zero height or width.
            If Not _intLargeur = 0 Then
                m_Messages.PositionSplitter = CType((SplitContainerControl.SplitterPosition * 100) / _intLargeur, Integer)
            End If
        End If
    End Sub

#Region "Déplacement des messages"

    ''' <summary>
    ''' Refuses drops as soon as a drag enters, so nothing can be dropped onto the message grid.
    ''' </summary>
    Private Sub gridControl_Message_DragEnter(sender As Object, e As DragEventArgs) Handles gridControl_Message.DragEnter
        e.Effect = DragDropEffects.None
    End Sub

    ''' <summary>
    ''' Keeps the effect at None on every move as well, since the effect is evaluated again while
    ''' the drag moves.
    ''' </summary>
    Private Sub gridControl_Message_DragOver(sender As Object, e As DragEventArgs) Handles gridControl_Message.DragOver
        e.Effect = DragDropEffects.None
    End Sub

    ''' <summary>
    ''' A left click on a groupable column header regroups the active view by that column alone. The
    ''' previous grouping and sorting are cleared first.
    ''' </summary>
    Private Sub gridControl_Message_MouseDown(sender As Object, e As MouseEventArgs) Handles gridControl_Message.MouseDown
        ' Any exception raised while regrouping is caught and dropped without a message.
        Try
            ' Keeps the hit information for the click point in m_HitInfo_DragDrop.
            m_HitInfo_DragDrop = gridControl_Message.MainView.CalcHitInfo(New System.Drawing.Point(e.X, e.Y))

            ' Requires the left button, a header with a column, grouping not set to False for that
            ' column (Default or True pass), and a GroupIndex other than 0. An ungrouped column
            ' has -1 and qualifies. A column already at the first group level does not.
            If e.Button = MouseButtons.Left AndAlso m_HitInfo_DragDrop.InColumn AndAlso Not m_HitInfo_DragDrop.Column Is Nothing AndAlso
                m_HitInfo_DragDrop.Column.OptionsColumn.AllowGroup <> DevExpress.Utils.DefaultBoolean.False AndAlso m_HitInfo_DragDrop.Column.GroupIndex <> 0 Then

                ' Identifies the active main view by name, so the matching view has its grouping
                ' and sorting cleared. Another view falls through with its settings kept.
                Select Case gridControl_Message.MainView.Name

                    Case GridView_ClassementDossier.Name
                        GridView_ClassementDossier.ClearGrouping()
                        GridView_ClassementDossier.ClearSorting()
                    Case AdvBandedView_Messages.Name
                        AdvBandedView_Messages.ClearGrouping()
                        AdvBandedView_Messages.ClearSorting()

                End Select
                ' Groups by the clicked column. After the clearing above, it becomes the only
                ' grouping level.
                m_HitInfo_DragDrop.Column.Group()
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#End Region

End Class
End Namespace

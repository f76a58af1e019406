' Handles the events of a message-list control: right-clicks on its two grid views and the
' notifications raised by open frm_Message windows. Most handlers branch on the user's mail type
' (Pop, Imap or Exchange) and do two things. They reload the grid through Rafraichir_Donnees,
' usually only when the affected folder is the node held in _NoeudEnSelection. They also refresh
' folder nodes through Arbre_Dossiers.RafraichirDossier. m_tbl_Form_Message holds the open
' windows; a window is detached from each handler below and disposed when it closes or its message
' is deleted. The Exchange branches of several handlers are empty.
Imports Messages.MailKit

Imports Messages.Liste_Message
Imports System.Threading
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.Xpo.DB
Imports Microsoft.Exchange.WebServices.Data
Imports Messages.frm_Message
Imports DevExpress.XtraEditors
Imports Microsoft.SqlServer.Management.Smo

Namespace Liste_Message

    Partial Public Class Liste_Message
        Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Evènements"

        ''' <summary>
        ''' Shared by both grid views, and it reacts only to the right button. It raises
        ''' AfficherMessageMenu with the selection list that matches _Selection_Mode, plus the two
        ''' group flags. If _Selection_Mode is none of the three listed modes, no menu event is
        ''' raised.
        ''' </summary>
        Private Sub View_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles AdvBandedView_Messages.RowClick, GridView_ClassementDossier.RowClick
            Try
                If e.Button = Windows.Forms.MouseButtons.Right Then
                    Select Case _Selection_Mode
                        Case tModeSelection.Imap
                            ' The click point is converted to screen coordinates through
                            ' gridControl_Message, whichever of the two views raised the click.
                            RaiseEvent AfficherMessageMenu(gridControl_Message.PointToScreen(e.Location), _Selection_Messages_Imap, _Selection_UniquementGroupe, _Selection_PossedeUnGroupe, tModeSelection.Imap)
                        Case tModeSelection.Exchange
                            RaiseEvent AfficherMessageMenu(gridControl_Message.PointToScreen(e.Location), _Selection_Messages_Exchange, _Selection_UniquementGroupe, _Selection_PossedeUnGroupe, tModeSelection.Exchange)
                        Case tModeSelection.Interne
                            RaiseEvent AfficherMessageMenu(gridControl_Message.PointToScreen(e.Location), _Selection_Messages, _Selection_UniquementGroupe, _Selection_PossedeUnGroupe, tModeSelection.Interne)
                    End Select
                End If
            Catch ex As Exception
                ' Errors are reported in a dialog and not rethrown, so a failing menu never breaks
                ' the grid's event chain.
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "View_RowClick", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Looks for the first open window whose MessageId equals the closing window's MessageId.
        ''' It unsubscribes every handler of this control from that window, removes the window from
        ''' m_tbl_Form_Message and disposes it. Only the first match is handled; other windows with
        ''' the same MessageId stay registered.
        ''' </summary>
        Private Sub MessageClosed(ByVal _Fenetre As frm_Message)
            Try
                For Each Fenetre As frm_Message In m_tbl_Form_Message
                    If Fenetre.MessageId.Equals(_Fenetre.MessageId) Then
                        ' Each RemoveHandler here has a matching entry in MessageDeleted. An event
                        ' added to the window must be removed in both places, or the disposed
                        ' window keeps a delegate into this control.
                        RemoveHandler Fenetre.MessageClosed, AddressOf MessageClosed
                        RemoveHandler Fenetre.MessageEnvoye, AddressOf MessageEnvoye
                        RemoveHandler Fenetre.Ajouter_Message_Journal, AddressOf Ajouter_Message_Journal
                        RemoveHandler Fenetre.BrouillonSupprime, AddressOf BrouillonSupprime
                        RemoveHandler Fenetre.MessageUpdated, AddressOf MessageUpdated
                        RemoveHandler Fenetre.MessageDeleted, AddressOf MessageDeleted
                        RemoveHandler Fenetre.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                        RemoveHandler Fenetre.RepondreTransferer, AddressOf MessageRepondreTransferer
                        RemoveHandler Fenetre.MessageDeplace, AddressOf MessageDeplace
                        RemoveHandler Fenetre.AvancementEnvoiMessage, AddressOf Message_AvancementEnvoi
                        RemoveHandler Fenetre.RafraichirAvancementMessage, AddressOf Message_AfficherErreur

                        RemoveHandler Fenetre.BrouillonAdded, AddressOf Message_BrouillonAdded
                        RemoveHandler Fenetre.BrouillonUpdated, AddressOf Message_BrouillonUpdated
                        RemoveHandler Fenetre.BrouillonAdded_Exchange, AddressOf Message_BrouillonAdded_Exchange
                        RemoveHandler Fenetre.BrouillonUpdated_Exchange, AddressOf Message_BrouillonUpdated_Exchange

                        RemoveHandler Fenetre.NouveauMessage, AddressOf Message_Nouveau
                        RemoveHandler Fenetre.Action_Calendrier, AddressOf Message_Calendrier

                        ' Exit For follows the removal, because continuing to enumerate a standard
                        ' .NET collection after removing from it throws.
                        m_tbl_Form_Message.Remove(Fenetre)
                        Fenetre.Dispose()
                        ' Clears only the loop variable; the list entry was already removed.
                        Fenetre = Nothing

                        Exit For
                    End If
                Next
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageClosed", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Reloads the grid only when the selected tree node is the sent-items folder. Pop finds
        ''' that folder by its tag -2, and Imap finds it by its display name. Whatever the type, the
        ''' sent-items node of the tree is refreshed at the end, unless an exception occurred
        ''' earlier.
        ''' </summary>
        Private Sub MessageEnvoye(ByVal _Fenetre As frm_Message, Optional ByVal _UniquementInterne As Boolean = False)
            Try
                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        Dim cl_Dossier As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercherDossierParTag(CStr(-2), Nothing)
                        If cl_Dossier IsNot Nothing Then
                            ' Tags are compared as strings: a node whose tag holds -2 matches when
                            ' the selected node's tag also prints as "-2". The grid is reloaded
                            ' only when the window reports a sent message (NouveauMessageEnvoye is
                            ' set).
                            If _NoeudEnSelection IsNot Nothing AndAlso _NoeudEnSelection.Tag.ToString().Equals(cl_Dossier.Tag.ToString()) AndAlso _Fenetre.NouveauMessageEnvoye IsNot Nothing Then
                                Rafraichir_Donnees(True)
                            End If
                        End If
                    Case cls_Utilisateur.TtypeMail.Imap
                        ' For IMAP, the NouveauMessageEnvoye condition applies only to
                        ' internal-only sends; a normal send reloads the grid whenever the sent
                        ' folder is selected.
                        If _UniquementInterne Then
                            Dim cl_Dossier As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercheDossierMessage("Éléments envoyés", Nothing)
                            If cl_Dossier IsNot Nothing Then
                                If _NoeudEnSelection IsNot Nothing AndAlso _NoeudEnSelection.Tag.ToString().Equals(cl_Dossier.Tag.ToString()) AndAlso _Fenetre.NouveauMessageEnvoye IsNot Nothing Then
                                    Rafraichir_Donnees(True)
                                End If
                            End If
                        Else
                            Dim cl_Dossier As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercheDossierMessage("Éléments envoyés", Nothing)
                            If cl_Dossier IsNot Nothing Then
                                If _NoeudEnSelection IsNot Nothing AndAlso _NoeudEnSelection.Tag.ToString().Equals(cl_Dossier.Tag.ToString()) Then
                                    Rafraichir_Donnees(True)
                                End If
                            End If
                        End If
                    ' No grid reload for Exchange; only the tree refresh below runs.
                    Case cls_Utilisateur.TtypeMail.Exchange
                End Select

                Arbre_Dossiers.RafraichirDossier("Éléments envoyés")
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageEnvoye", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Called from the draft window, possibly off the UI thread. In that case Invoke marshals
        ''' the call through _Brouillon_Supprimer and blocks until the UI thread has run it. The
        ''' Else branch holds the real work, which deletes the draft row matching the window's
        ''' MessageId and then refreshes the Brouillons folder.
        ''' </summary>
        Private Sub BrouillonSupprime(ByVal _Fenetre As frm_Message)
            If Me.InvokeRequired Then
                Me.Invoke(_Brouillon_Supprimer, _Fenetre)
            Else
                Try
                    Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                        Case cls_Utilisateur.TtypeMail.Pop
                            ' If no row matches, First raises an exception, which the Catch below
                            ' reports, and nothing is committed.
                            Dim _Ligne As MyMessage = (From _Message As MyMessage In New DevExpress.Xpo.XPQuery(Of MyMessage)(UnitOfWork_Message) Where _Message.MessageId = _Fenetre.MessageId).First
                            If _Ligne IsNot Nothing Then
                                _Ligne.Supprimer()
                            End If
                            ' Commits the deletion before reloading the server collection source,
                            ' so the grid reads data without the removed draft. The grid is then
                            ' reloaded whatever folder is selected.
                            UnitOfWork_Message.CommitChanges()
                            XpServerCollectionSource_Messages.Reload()

                            Rafraichir_Donnees(True)

                            Arbre_Dossiers.RafraichirDossier("Brouillons")

                        Case cls_Utilisateur.TtypeMail.Imap
                            Dim _Ligne As MyMessage_Imap = (From _Message As MyMessage_Imap In New DevExpress.Xpo.XPQuery(Of MyMessage_Imap)(UnitOfWork_Message) Where _Message.MessageID = _Fenetre.MessageId).First
                            If _Ligne IsNot Nothing Then
                                ' The IMAP deletion goes through the live IMAP connection. Unlike
                                ' the Pop case, this method does not commit the unit of work. The
                                ' grid is reloaded only when Brouillons is the selected node.
                                _Ligne.Supprimer(m_Messages.ConnexionIMAP, True)
                            End If
                            Dim cl_Dossier As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercheDossierMessage("Brouillons", Nothing)
                            If cl_Dossier IsNot Nothing Then
                                If _NoeudEnSelection IsNot Nothing AndAlso _NoeudEnSelection.Tag.ToString().Equals(cl_Dossier.Tag.ToString()) Then
                                    Rafraichir_Donnees(True)
                                End If
                            End If

                            Arbre_Dossiers.RafraichirDossier("Brouillons")
                        Case cls_Utilisateur.TtypeMail.Exchange
                    End Select
                Catch ex As Exception
                    Fonctions.MessageErreur(ex.Message, MSG_TITLE, "BrouillonSupprime", MessageBoxIcon.Error)
                End Try
            End If

        End Sub

        ''' <summary>
        ''' Reloads the grid when the edited message's folder is the one on display. It then reloads
        ''' that message from the new selection and redraws the preview on a separate thread, so the
        ''' handler returns without waiting for the preview.
        ''' </summary>
        Private Sub MessageUpdated(ByVal _Fenetre As frm_Message)
            Try
                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        ' Pop folders are integer tags; the selected node's tag is converted with
                        ' CType and compared to the window's Dossier.
                        If CType(_NoeudEnSelection.Tag, Integer) = _Fenetre.Dossier Then
                            Rafraichir_Donnees(True)

                            If _Selection_Messages IsNot Nothing AndAlso _Selection_Messages.Count > 0 Then
                                Dim _MessageASelectionner As MyMessage = _Selection_Messages.Find(Function(p) p.Id = _Fenetre.MessageId)
                                If _MessageASelectionner IsNot Nothing Then
                                    _MessageASelectionner.Reload()
                                    Dim thr As New Thread(Sub() AfficherApercu())
                                    thr.Start()
                                End If
                            End If
                        End If
                        ' With no folder on the window, Exit Select skips the tree refresh below;
                        ' otherwise the node with that tag is looked up and refreshed by its
                        ' display text.
                        If _Fenetre.Dossier Is Nothing Then
                            Exit Select
                        End If
                        Arbre_Dossiers.RafraichirDossier(Arbre_Dossiers.RechercherDossierParTag(_Fenetre.Dossier, Nothing).GetDisplayText(0))
                    Case cls_Utilisateur.TtypeMail.Imap
                        Dim _ResultatRechargement As Boolean = False
                        ' A selected node with tag -1 stands for the inbox and matches only a
                        ' window folder of "INBOX". Any other node matches when its tag string
                        ' equals the window folder. Example: selected tag -1 with folder "INBOX"
                        ' reloads; selected tag "Archives" with folder "Archives" reloads; tag -1
                        ' with "Archives" does not.
                        If IsNumeric(_NoeudEnSelection.Tag) AndAlso CType(_NoeudEnSelection.Tag, Integer) = -1 Then
                            If _Fenetre.Dossier = "INBOX" Then
                                _ResultatRechargement = True

                            End If
                        ElseIf _Fenetre.Dossier IsNot Nothing AndAlso _NoeudEnSelection.Tag.ToString() = _Fenetre.Dossier.ToString() Then
                            _ResultatRechargement = True
                        End If

                        If _ResultatRechargement Then
                            ' Recharge toujours le contenu car il existe des suppressions et créations de messages
                            Rafraichir_Donnees(True)
                            If _Selection_Messages_Imap IsNot Nothing AndAlso _Selection_Messages_Imap.Count > 0 Then
                                ' IMAP messages are matched through GetMessageID(), Pop and
                                ' Exchange messages through Id.
                                Dim _MessageASelectionner As MyMessage_Imap = _Selection_Messages_Imap.Find(Function(p) p.GetMessageID() = _Fenetre.MessageId)
                                If _MessageASelectionner IsNot Nothing Then
                                    _MessageASelectionner.Reload()
                                    Dim thr As New Thread(Sub() AfficherApercu())
                                    thr.Start()
                                End If
                            End If
                        End If
                    Case cls_Utilisateur.TtypeMail.Exchange
                        Dim _ResultatRechargement As Boolean = False
                        If IsNumeric(_NoeudEnSelection.Tag) AndAlso CType(_NoeudEnSelection.Tag, Integer) = -1 Then
                            If _Fenetre.Dossier = "INBOX" Then
                                _ResultatRechargement = True
                            End If
                        Else
                            ' A window with no folder is assumed to be in the Exchange inbox.
                            ' Binding the well-known Inbox makes a server call, and the id it
                            ' returns is written back onto the window, so later comparisons reuse
                            ' it.
                            If _Fenetre.Dossier Is Nothing Then
                                _Fenetre.Dossier = Folder.Bind(m_Messages.ConnexionExchange, WellKnownFolderName.Inbox).Id.ToString
                            End If
                            If _Fenetre.Dossier IsNot Nothing AndAlso _NoeudEnSelection.Tag.ToString() = _Fenetre.Dossier.ToString() Then
                                _ResultatRechargement = True
                            End If
                        End If

                        If _ResultatRechargement Then
                            Rafraichir_Donnees(True)
                            If _Selection_Messages_Exchange IsNot Nothing AndAlso _Selection_Messages_Exchange.Count > 0 Then
                                Dim _MessageASelectionner As MyMessage_Exchange = _Selection_Messages_Exchange.Find(Function(p) p.Id = _Fenetre.MessageId)
                                If _MessageASelectionner IsNot Nothing Then
                                    _MessageASelectionner.Reload()
                                    Dim thr As New Thread(Sub() AfficherApercu())
                                    thr.Start()
                                End If
                            End If
                        End If
                End Select
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageUpdated", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Deletes the window's message through SupprimerMessage and, only on success, detaches and
        ''' disposes the matching window, in the same way as MessageClosed. If the deletion returns
        ''' False, the window stays open and subscribed.
        ''' </summary>
        Private Sub MessageDeleted(ByVal _Fenetre As frm_Message)
            Try
                If SupprimerMessage(_Fenetre.Message, _Fenetre.Dossier) Then
                    For Each Fenetre As frm_Message In m_tbl_Form_Message
                        If Fenetre.MessageId.Equals(_Fenetre.MessageId) Then
                            RemoveHandler Fenetre.MessageClosed, AddressOf MessageClosed
                            RemoveHandler Fenetre.MessageEnvoye, AddressOf MessageEnvoye
                            RemoveHandler Fenetre.Ajouter_Message_Journal, AddressOf Ajouter_Message_Journal
                            RemoveHandler Fenetre.BrouillonSupprime, AddressOf BrouillonSupprime
                            RemoveHandler Fenetre.MessageUpdated, AddressOf MessageUpdated
                            RemoveHandler Fenetre.MessageDeleted, AddressOf MessageDeleted
                            RemoveHandler Fenetre.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                            RemoveHandler Fenetre.RepondreTransferer, AddressOf MessageRepondreTransferer
                            RemoveHandler Fenetre.MessageDeplace, AddressOf MessageDeplace
                            RemoveHandler Fenetre.AvancementEnvoiMessage, AddressOf Message_AvancementEnvoi
                            RemoveHandler Fenetre.RafraichirAvancementMessage, AddressOf Message_AfficherErreur

                            RemoveHandler Fenetre.BrouillonAdded, AddressOf Message_BrouillonAdded
                            RemoveHandler Fenetre.BrouillonUpdated, AddressOf Message_BrouillonUpdated
                            RemoveHandler Fenetre.BrouillonAdded_Exchange, AddressOf Message_BrouillonAdded_Exchange
                            RemoveHandler Fenetre.BrouillonUpdated_Exchange, AddressOf Message_BrouillonUpdated_Exchange

                            RemoveHandler Fenetre.NouveauMessage, AddressOf Message_Nouveau
                            RemoveHandler Fenetre.Action_Calendrier, AddressOf Message_Calendrier

                            m_tbl_Form_Message.Remove(Fenetre)
                            Fenetre.Dispose()
                            Fenetre = Nothing

                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageDeleted", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Forwarded from any window: every open window re-evaluates its format-copy button, so all
        ''' windows show the same state.
        ''' </summary>
        Private Sub MessageReproduireMeF()
            Try
                For Each _Form As frm_Message In m_tbl_Form_Message
                    _Form.RafraichirBoutonReproduireMeF()
                Next
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageReproduireMeF", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Turns a window's reply/forward request into the list's own actions. Repondre and
        ''' RepondreTous differ only in the reply-all flag passed to RepondreMessage. Any other mode
        ''' does nothing.
        ''' </summary>
        Private Sub MessageRepondreTransferer(ByVal _Message As MyMessage, ByVal _Mode As frm_Message.tModeRepondreTransfert)
            Try
                Select Case _Mode
                    Case frm_Message.tModeRepondreTransfert.Repondre
                        RepondreMessage(_Message, False)
                    Case frm_Message.tModeRepondreTransfert.RepondreTous
                        RepondreMessage(_Message, True)
                    Case frm_Message.tModeRepondreTransfert.Transfert
                        TransfererMessage(_Message)
                End Select
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageRepondreTransferer", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Moves the window's message to the chosen tree node. The destination node is refreshed
        ''' only if the move succeeds. The source node (found from the window's Dossier) and the
        ''' grid are refreshed in every case. Exchange does nothing.
        ''' </summary>
        Private Sub MessageDeplace(_Fiche As frm_Message, _Dossier As DevExpress.XtraTreeList.Nodes.TreeListNode)
            Try
                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        ' Pop folder tags are integer ids passed straight to Deplacer.
                        Dim _Id As Integer = CType(_Dossier.Tag, Integer)

                        If _Fiche.Message.Deplacer(_Id, True) Then
                            Arbre_Dossiers.RafraichirDossier(_Dossier.GetDisplayText(0).ToString())
                        End If

                        ' If no node carries the window's folder tag, GetDisplayText is called on
                        ' Nothing and the Catch reports the error; the grid is then not reloaded.
                        Dim _Dossier_Source As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercherDossierParTag(_Fiche.Dossier, Nothing)
                        Arbre_Dossiers.RafraichirDossier(_Dossier_Source.GetDisplayText(0).ToString())

                        Rafraichir_Donnees(True)
                    Case cls_Utilisateur.TtypeMail.Imap
                        ' Only a message whose Mode is Imap is moved here; other messages fall
                        ' through with no refresh at all.
                        If _Fiche.Message.Mode = MyMessage.tMode.Imap Then
                            Dim _MessageIMAP As MyMessage_Imap = GetMessage(_Fiche.MessageId)

                            Dim _MessageDeplace As Boolean = False
                            If _MessageIMAP IsNot Nothing Then
                                ' As in MessageUpdated, tag -1 means the inbox and is sent to the
                                ' server as "INBOX"; any other tag is used as the IMAP folder
                                ' name.
                                If IsNumeric(_Dossier.Tag) AndAlso CType(_Dossier.Tag, Integer) = -1 Then
                                    _MessageDeplace = _MessageIMAP.Deplacer(m_Messages.ConnexionIMAP, "INBOX", True)
                                Else
                                    _MessageDeplace = _MessageIMAP.Deplacer(m_Messages.ConnexionIMAP, CType(_Dossier.Tag, String), True)
                                End If
                            End If

                            If _MessageDeplace Then
                                Arbre_Dossiers.RafraichirDossier(_Dossier.GetDisplayText(0).ToString())
                            End If

                            Dim _Dossier_Source As DevExpress.XtraTreeList.Nodes.TreeListNode = Arbre_Dossiers.RechercherDossierParTag(_Fiche.Dossier, Nothing)
                            Arbre_Dossiers.RafraichirDossier(_Dossier_Source.GetDisplayText(0).ToString())

                            Rafraichir_Donnees(True)
                        End If

                    Case cls_Utilisateur.TtypeMail.Exchange
                End Select
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageDeplace", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Progress callback for sending, fed with Chilkat percentages. Any value above 0 marks a
        ''' send in progress, and 100 clears the mark after the event is raised. Example: 0 raises
        ''' progress without setting the flag; 50 sets it; 100 raises progress at 100, then clears
        ''' it.
        ''' </summary>
        Private Sub Message_AvancementEnvoi(sender As Object, args As Chilkat.PercentDoneEventArgs)
            Try
                If args.PercentDone > 0 Then
                    m_ThreadEnvoiMessage_EnCours = True
                End If
                ' While m_ThreadActualiserMessage_EnCours is set, sending progress is not
                ' forwarded to the shared status display, though the sending flag is still
                ' updated.
                If Not m_ThreadActualiserMessage_EnCours Then
                    RaiseEvent RafraichirAvancementMessage("Envoi du message", args.PercentDone, Defaut.tModeRafraichirEtatMessage.EnvoiMessage, "")
                End If
                If args.PercentDone = 100 Then
                    m_ThreadEnvoiMessage_EnCours = False
                End If
            Catch ex As Exception
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Message_AvancementEnvoi", MessageBoxIcon.Error)
            End Try
        End Sub

        ''' <summary>
        ''' Reuses the progress event to show an error, with 0 percent and the error mode, passing
        ''' the detail text as the last argument.
        ''' </summary>
        Private Sub Message_AfficherErreur(_Texte As String, _Contenu As String)
            RaiseEvent RafraichirAvancementMessage(_Texte, 0, Defaut.tModeRafraichirEtatMessage.Erreur, _Contenu)
        End Sub
#End Region


#Region "Propriétés"


#End Region
#Region "Evènements personalisés"

#End Region


    End Class


End Namespace

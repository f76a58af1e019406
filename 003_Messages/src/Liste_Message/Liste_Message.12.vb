' Opens mail messages in their own windows and deletes the messages selected in the list. Ouvrir
' by Id looks the record up through UnitOfWork_Message, while the object overload and
' OuvrirMailDepuisFichier hand a message straight to OuvrirMessage. OuvrirMessage sends any
' pending read receipt and reuses a window already showing the same MessageId. Otherwise it
' fetches the full content if needed, builds a frm_Message, keeps it in m_tbl_Form_Message, passes
' it the shared connections and a folder name, and subscribes this control to its events.
' Supprimer branches on the user's mail type, chooses between permanent deletion and a move to the
' deleted-items folder, asks for confirmation, applies the change in one transaction, then reloads
' the grid and refreshes the folder tree.
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars.Navigation
Imports System.Net.Mail
Imports DevExpress.XtraEditors
Imports DevExpress.Xpo

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns True once a record with this Id is found and handed to OuvrirMessage. True does not
    ''' mean a window opened, because OuvrirMessage catches and reports its own errors. First throws
    ''' when no row matches, so an unknown Id lands in the Catch and returns False. The error box is
    ''' suppressed when bln_Silent is True.
    ''' </summary>
    Public Function Ouvrir(_Id As Integer, Optional bln_Silent As Boolean = False) As Boolean
        Try
            Dim Message = (From _Ligne As MyMessage In UnitOfWork_Message.Query(Of MyMessage)() Where _Ligne.Id = _Id).First
            If Message IsNot Nothing Then
                OuvrirMessage(Message)
            Else
                Return False
            End If
            Return True
        Catch ex As Exception
            If bln_Silent = False Then
                MessageErreur(ex.Message, MSG_TITLE, "Ouvrir", MessageBoxIcon.Hand)
            End If
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Overload for a message object already in hand. It returns nothing, and any exception is
    ''' shown in an error box.
    ''' </summary>
    Public Sub Ouvrir(_Message As MyMessage)
        Try
            OuvrirMessage(_Message)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ouvrir", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' The read-receipt step runs before the duplicate-window check, so it is attempted even when
    ''' the message is already open. A receipt is sent only for a message whose MailEnvoi is False
    ''' and whose AccuseLecture is True.
    ''' </summary>
    Private Sub OuvrirMessage(_Message As MyMessage)
        Try
            'Message Reçues
            'Envoie de l'accusé de lecture
            If _Message.MailEnvoi = False Then
                'Envoyer l'accusé de lecture
                If _Message.AccuseLecture Then
                    Envoyer_AccuseLecture(_Message)
                End If
            End If

            ' Windows are matched on MessageId, not on the database Id. On a match the user is
            ' told, the existing window is activated and brought to the front, and no new window
            ' is created.
            For Each _form In m_tbl_Form_Message
                If (_form.MessageId.Equals(_Message.MessageId)) Then
                    XtraMessageBox.Show("Le message [" & _Message.Objet & "] est déjà ouvert", "Ouvrir message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    _form.Activate()
                    _form.BringToFront()
                    Exit Sub
                End If
            Next


            Dim TypeMail = m_Messages.Connexion_Valnenia.Utilisateur.TypeMail


            'Message non récupéré
            Dim bln_Resultat As Boolean = False
            ' A message whose content has not been fetched yet is downloaded through
            ' Recuperer_Message_Complet. If that returns False, the Else branch shows the
            ' message's Erreur text instead of opening a window.
            If (_Message.EstRecupere = False) Then
                bln_Resultat = _Message.Recuperer_Message_Complet(Nothing)
            Else
                bln_Resultat = True
            End If
            If bln_Resultat Then
                Dim form As New frm_Message(frm_Message.tModeOuverture.Ouvrir, _Message, m_Messages)
                ' The window joins the list before NewReussi is checked. When construction failed,
                ' it is removed and disposed below, so a dead window cannot make the duplicate
                ' check refuse a later open.
                m_tbl_Form_Message.Add(form)
                If form.NewReussi Then
                    form.Contacts_Valnenia = m_Messages.Contacts_Valnenia
                    form.Connnexion_SQL = m_Messages.Connexion_Valnenia
                    ' Only the connection that matches the user's mail type is passed to the
                    ' window. A Pop user gets neither the IMAP nor the Exchange connection.
                    If m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Imap Then
                        form.ConnexionIMAP = m_Messages.ConnexionIMAP
                    ElseIf m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Exchange Then
                        form.ConnexionEXCHANGE = m_Messages.ConnexionExchange
                    End If
                    form.Affaires_Valnenia = m_Messages.Affaires_Valnenia
                    form.Options = m_Messages.Options
                    form.Arbre_Dossiers = Me.Arbre_Dossiers
                    form.Users = m_Messages.Utilisateurs

                    ' Picks the folder name for the window from the selected tree node's Tag. For
                    ' Imap and Exchange, a numeric Tag of -1 or no selected node gives "INBOX",
                    ' and any other Tag is passed as text. For example, Tag -1 gives "INBOX" and
                    ' Tag 5 gives "5".
                    Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                        Case cls_Utilisateur.TtypeMail.Imap
                            If _NoeudEnSelection IsNot Nothing Then
                                If IsNumeric(_NoeudEnSelection.Tag) Then
                                    If CInt(_NoeudEnSelection.Tag) = -1 Then
                                        form.Dossier = "INBOX"
                                    Else
                                        form.Dossier = _NoeudEnSelection.Tag.ToString
                                    End If
                                Else
                                    form.Dossier = _NoeudEnSelection.Tag.ToString
                                End If
                            Else
                                form.Dossier = "INBOX"
                            End If
                        Case cls_Utilisateur.TtypeMail.Exchange
                            If _NoeudEnSelection IsNot Nothing Then
                                If IsNumeric(_NoeudEnSelection.Tag) Then
                                    If CInt(_NoeudEnSelection.Tag) = -1 Then
                                        form.Dossier = "INBOX"
                                    Else
                                        form.Dossier = _NoeudEnSelection.Tag.ToString
                                    End If
                                Else
                                    form.Dossier = _NoeudEnSelection.Tag.ToString
                                End If
                            Else
                                form.Dossier = "INBOX"
                            End If
                        ' Pop passes the Tag unchanged, and the text "-1" when no node is
                        ' selected, with no INBOX mapping.
                        Case cls_Utilisateur.TtypeMail.Pop
                            If _NoeudEnSelection IsNot Nothing Then
                                form.Dossier = _NoeudEnSelection.Tag.ToString
                            Else
                                form.Dossier = CStr(-1)
                            End If
                    End Select
                    ' Every handler is attached before Show, so events raised by the window while
                    ' it is visible reach this control.
                    AddHandler form.MessageClosed, AddressOf MessageClosed
                    AddHandler form.MessageEnvoye, AddressOf MessageEnvoye
                    AddHandler form.Ajouter_Message_Journal, AddressOf Ajouter_Message_Journal
                    AddHandler form.BrouillonSupprime, AddressOf BrouillonSupprime
                    AddHandler form.MessageUpdated, AddressOf MessageUpdated
                    AddHandler form.MessageDeleted, AddressOf MessageDeleted
                    AddHandler form.ReproduireMiseEnForme, AddressOf MessageReproduireMeF
                    AddHandler form.RepondreTransferer, AddressOf MessageRepondreTransferer
                    AddHandler form.MessageDeplace, AddressOf MessageDeplace
                    AddHandler form.AvancementEnvoiMessage, AddressOf Message_AvancementEnvoi
                    AddHandler form.RafraichirAvancementMessage, AddressOf Message_AfficherErreur
                    AddHandler form.BrouillonAdded, AddressOf Message_BrouillonAdded
                    AddHandler form.BrouillonUpdated, AddressOf Message_BrouillonUpdated
                    AddHandler form.BrouillonAdded_Exchange, AddressOf Message_BrouillonAdded_Exchange
                    AddHandler form.BrouillonUpdated_Exchange, AddressOf Message_BrouillonUpdated_Exchange
                    AddHandler form.NouveauMessage, AddressOf Message_Nouveau
                    AddHandler form.Action_Calendrier, AddressOf Message_Calendrier
                    form.Show()
                Else
                    m_tbl_Form_Message.Remove(form)
                    form.Dispose()
                End If
            Else
                XtraMessageBox.Show("Impossible de charger le message [" & _Message.Objet & "]" & vbCrLf & vbCrLf & _Message.Erreur, "Ouvrir message", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "OuvrirMessage", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a MyMessage from the file path and opens it through the object overload, with no
    ''' database lookup.
    ''' </summary>
    Public Sub OuvrirMailDepuisFichier(_FileName As String)
        Try
            Dim Mail = New MyMessage(_FileName)
            Ouvrir(Mail)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "OuvrirMailDepuisFichier", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current selection for the user's mail type, then restores the grid focus and
    ''' refreshes the affected folders. Any exception shows an error box and rolls back a
    ''' transaction that is still open.
    ''' </summary>
    Public Sub Supprimer()
        Try
            Dim NombreSelection As Integer = 0
            Dim Definitivement As Boolean = False

            Dim TypeMail = m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
            Dim strMessage As String
            Select Case TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    ' Pop always counts _Selection_Messages, whatever _Selection_Mode says.
                    NombreSelection = _Selection_Messages.Count
                    ' CInt throws on a non-numeric Tag, and a missing node also throws; both end
                    ' in the Catch. A Tag of -4 selects permanent deletion, and any other value
                    ' moves the messages to deleted items.
                    Dim TagValue As Integer = CInt(_NoeudEnSelection.Tag)
                    If TagValue = -4 Then
                        Definitivement = True
                    Else
                        Definitivement = False
                    End If
                    strMessage = ""
                    If Definitivement Then
                        If NombreSelection = 1 Then
                            strMessage = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera définitivement supprimé."
                        Else
                            strMessage = "Êtes vous sûr de vouloir supprimer les message sélectionnés ?" & vbCrLf & vbCrLf & "Les message seront définitivement supprimés."
                        End If
                    Else
                        If NombreSelection = 1 Then
                            strMessage = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera déplacé dans le dossier 'Éléments supprimés'."
                        Else
                            strMessage = "Êtes vous sûr de vouloir supprimer les message sélectionnés ?" & vbCrLf & vbCrLf & "Les messages seront déplacés dans le dossier 'Éléments supprimés'."
                        End If
                    End If
                    ' Choosing Cancel leaves before any transaction is started, so nothing
                    ' changes.
                    If (XtraMessageBox.Show(strMessage, "Supprimer message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel) Then
                        Exit Sub
                    End If


                    Dim QueryMessages = From _Prm In UnitOfWork_Message.Query(Of MyMessage)()
                    ' A transaction is begun only when none is open, and CommitChanges then saves
                    ' every deletion or move together.
                    If UnitOfWork_Message.InTransaction = False Then
                        UnitOfWork_Message.BeginTransaction()
                    End If
                    For Each _Message In _Selection_Messages
                        ' Permanent deletion removes the persistent object. Otherwise Deplacer
                        ' moves the message to the standard deleted-items folder.
                        If Definitivement Then _Message.Delete() Else _Message.Deplacer(Defaut.tClassementStandard.ElementSupprimes, False)
                    Next

                    UnitOfWork_Message.CommitChanges()
                Case cls_Utilisateur.TtypeMail.Imap
                    ' The count and the source list depend on _Selection_Mode. Deletion is
                    ' permanent when the current node's Tag equals that of the "Éléments
                    ' supprimés" folder, or when that folder cannot be found. The Interne mode is
                    ' always permanent. NoeudDelete is passed to each Delete call as the folder
                    ' target.
                    Dim NoeudDelete As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                    Select Case _Selection_Mode
                        Case tModeSelection.Imap
                            NombreSelection = _Selection_Messages_Imap.Count
                            NoeudDelete = Arbre_Dossiers.RechercheDossierMessage("Éléments supprimés", Nothing)
                            If NoeudDelete IsNot Nothing Then
                                If _NoeudEnSelection.Tag.ToString = NoeudDelete.Tag.ToString Then
                                    Definitivement = True
                                Else
                                    Definitivement = False
                                End If
                            Else
                                Definitivement = True
                            End If
                        Case tModeSelection.Exchange
                            NombreSelection = _Selection_Messages_Exchange.Count
                            NoeudDelete = Arbre_Dossiers.RechercheDossierMessage("Éléments supprimés", Nothing)
                            If NoeudDelete IsNot Nothing Then
                                If _NoeudEnSelection.Tag.ToString = NoeudDelete.Tag.ToString Then
                                    Definitivement = True
                                Else
                                    Definitivement = False
                                End If
                            Else
                                Definitivement = True
                            End If
                        Case tModeSelection.Interne
                            NombreSelection = _Selection_Messages.Count
                            Definitivement = True
                    End Select
                    ' An empty selection leaves quietly, before the confirmation box.
                    If NombreSelection = 0 Then
                        Exit Sub
                    End If
                    strMessage = ""
                    If Definitivement Then
                        If NombreSelection = 1 Then
                            strMessage = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera définitivement supprimé."
                        Else
                            strMessage = "Êtes vous sûr de vouloir supprimer les message sélectionnés ?" & vbCrLf & vbCrLf & "Les messages seront définitivement supprimés."
                        End If
                    Else
                        If NombreSelection = 1 Then
                            strMessage = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera déplacé dans le dossier 'Eléments supprimés'."
                        Else
                            strMessage = "Êtes vous sûr de vouloir supprimer les messages sélectionnés ?" & vbCrLf & vbCrLf & "Les messages seront déplacés dans le dossier 'Eléments supprimés'."
                        End If
                    End If
                    If (XtraMessageBox.Show(strMessage, "Supprimer message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel) Then
                        Exit Sub
                    End If

                    If UnitOfWork_Message.InTransaction = False Then
                        UnitOfWork_Message.BeginTransaction()
                    End If
                    For Each _Message In _Selection_Messages_Imap
                        _Message.Delete(Definitivement, NoeudDelete)
                    Next
                    UnitOfWork_Message.CommitChanges()
                    ' After the local commit, Expunge asks the IMAP server to remove the messages
                    ' flagged as deleted. It runs only in the Imap branch.
                    m_Messages.ConnexionIMAP.Expunge()

                ' Same selection and confirmation rules as the Imap branch, but the loop walks
                ' _Selection_Messages_Exchange and no expunge follows the commit.
                Case cls_Utilisateur.TtypeMail.Exchange
                    Dim NoeudDelete As DevExpress.XtraTreeList.Nodes.TreeListNode = Nothing
                    Select Case _Selection_Mode
                        Case tModeSelection.Imap
                            NombreSelection = _Selection_Messages_Imap.Count
                            NoeudDelete = Arbre_Dossiers.RechercheDossierMessage("Éléments supprimés", Nothing)
                            If NoeudDelete IsNot Nothing Then
                                If _NoeudEnSelection.Tag.ToString = NoeudDelete.Tag.ToString Then
                                    Definitivement = True
                                Else
                                    Definitivement = False
                                End If
                            Else
                                Definitivement = True
                            End If
                        Case tModeSelection.Exchange
                            NombreSelection = _Selection_Messages_Exchange.Count
                            NoeudDelete = Arbre_Dossiers.RechercheDossierMessage("Éléments supprimés", Nothing)
                            If NoeudDelete IsNot Nothing Then
                                If _NoeudEnSelection.Tag.ToString = NoeudDelete.Tag.ToString Then
                                    Definitivement = True
                                Else
                                    Definitivement = False
                                End If
                            Else
                                Definitivement = True
                            End If
                        Case tModeSelection.Interne
                            NombreSelection = _Selection_Messages.Count
                            Definitivement = True
                    End Select
                    If NombreSelection = 0 Then
                        Exit Sub
                    End If
                    strMessage = ""
                    If Definitivement Then
                        If NombreSelection = 1 Then
                            strMessage = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera définitivement supprimé."
                        Else
                            strMessage = "Êtes vous sûr de vouloir supprimer les message sélectionnés ?" & vbCrLf & vbCrLf & "Les messages seront définitivement supprimés."
                        End If
                    Else
                        If NombreSelection = 1 Then
                            strMessage = "Êtes vous sûr de vouloir supprimer le message sélectionné ?" & vbCrLf & vbCrLf & "Le message sera déplacé dans le dossier 'Eléments supprimés'."
                        Else
                            strMessage = "Êtes vous sûr de vouloir supprimer les messages sélectionnés ?" & vbCrLf & vbCrLf & "Les messages seront déplacés dans le dossier 'Eléments supprimés'."
                        End If
                    End If
                    If (XtraMessageBox.Show(strMessage, "Supprimer message", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel) Then
                        Exit Sub
                    End If

                    If UnitOfWork_Message.InTransaction = False Then
                        UnitOfWork_Message.BeginTransaction()
                    End If

                    For Each _Message In _Selection_Messages_Exchange
                        _Message.Delete(Definitivement, NoeudDelete)
                    Next
                    UnitOfWork_Message.CommitChanges()
            End Select

            ' The flag stays True while the grid reloads and the row is reselected. It is cleared
            ' before View_SelectionChanged is called directly, so that call runs once.
            bln_RafraichirDonnees = True
            ' Remembers the focused row handle of whichever of the two views is the grid's main
            ' view. The value stays -1 when neither view is active.
            Dim idxLigneASelectionner As Integer = -1
            Select Case gridControl_Message.MainView.Name
                Case GridView_ClassementDossier.Name
                    idxLigneASelectionner = GridView_ClassementDossier.FocusedRowHandle
                Case AdvBandedView_Messages.Name
                    idxLigneASelectionner = AdvBandedView_Messages.FocusedRowHandle
            End Select
            XpServerCollectionSource_Messages.Reload()
            gridControl_Message.RefreshDataSource()
            ' Moves the focus back by the number of rows removed. For example, with the focus on
            ' row 10 and 3 messages deleted, row 7 is selected. The handle can become negative:
            ' row 1 with 2 deleted gives -1.
            idxLigneASelectionner = idxLigneASelectionner - NombreSelection
            Select Case gridControl_Message.MainView.Name
                Case GridView_ClassementDossier.Name
                    GridView_ClassementDossier.SelectRow(idxLigneASelectionner)
                    GridView_ClassementDossier.FocusedRowHandle = idxLigneASelectionner
                Case AdvBandedView_Messages.Name
                    AdvBandedView_Messages.SelectRow(idxLigneASelectionner)
                    AdvBandedView_Messages.FocusedRowHandle = idxLigneASelectionner
            End Select

            bln_RafraichirDonnees = False
            ' Called with Nothing arguments so the display that depends on the selection updates
            ' for the new focused row.
            View_SelectionChanged(Nothing, Nothing)

            ' The deleted-items folder is refreshed only when messages were moved into it. The
            ' current folder is refreshed in every case, found by the display text of the selected
            ' node.
            If Not Definitivement Then
                Arbre_Dossiers.RafraichirDossier("Éléments supprimés")
            End If
            Arbre_Dossiers.RafraichirDossier(_NoeudEnSelection.GetDisplayText(0))

        Catch ex As Exception
            ' Changes are rolled back only if the transaction is still open. After CommitChanges
            ' has succeeded, for example when Expunge fails, the deletions stay saved.
            MessageErreur(ex.Message, MSG_TITLE, "Supprimer", MessageBoxIcon.Hand)
            If UnitOfWork_Message IsNot Nothing Then
                If UnitOfWork_Message.InTransaction Then
                    UnitOfWork_Message.RollbackTransaction()
                End If
            End If
        End Try
    End Sub
End Class
End Namespace

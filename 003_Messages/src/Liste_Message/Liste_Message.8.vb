' Moves the selected mail messages between folders, and starts or stops the background search for
' new messages. The parameterless Deplacer shows a folder picker. It then passes IMAP and Exchange
' selections to the typed overloads and reassigns POP messages to a folder id locally. Every move
' path works inside the shared UnitOfWork_Message transaction, commits, reloads the server
' collection source, clears the grid selection and refreshes the source and target folder nodes. A
' message whose id matches the Tag of an open message form is skipped and reported afterwards.
' Actualiser and Demarrer_ActualiserMessage both run RechercherNouveauMessage on a new thread,
' passing True and False respectively.
Imports DevComponents.DotNetBar
Imports DevExpress.Office.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraSpellChecker.Native
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports DDay.iCal
Imports DDay.iCal.Serialization.iCalendar
Imports DevExpress.Data.Filtering
Imports DevExpress.Utils
Imports DevExpress.Xpo
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Threading
Imports DevExpress.Utils.Paint
Imports Sautinsoft
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraRichEdit.Model
Imports DevExpress.XtraScheduler
Imports Aspose.Email
Imports Aspose.Email.Mime
Imports Organigramme
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports Microsoft.Exchange.WebServices.Data
Imports Outils


Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl
#Region ""

#End Region


#Region "Deplacer"
    ''' <summary>
    ''' Moves IMAP messages from the folder of _NoeudEnSelection to the folder of _Noeud. The
    ''' mailbox of the currently shown node is selected first, because the per-message move and the
    ''' Expunge below act on the selected mailbox. A numeric tag of -1 means INBOX and a non-numeric
    ''' tag is the mailbox name. Any other numeric tag leaves the current selection unchanged.
    ''' </summary>
    Public Sub Deplacer(ByVal _Mails As List(Of MyMessage_Imap), ByVal _Noeud As TreeListNode)
        Dim objet As MyMessage_Imap
        Dim _DossierActuel As String
        Dim _tout_deplacer As Boolean
        Try
            'On se positionne sur la boite use
            If IsNumeric(_NoeudEnSelection.Tag) Then 'Dossier racine
                If CInt(_NoeudEnSelection.Tag) = -1 Then 'INBOX
                    If m_Messages.ConnexionIMAP.SelectedMailbox <> "INBOX" Then  'on selectionne la boite d'arriver
                        m_Messages.ConnexionIMAP.SelectMailbox("INBOX")
                    End If
                End If
            Else
                If m_Messages.ConnexionIMAP.SelectedMailbox <> _NoeudEnSelection.Tag Then  'on selectionne la boite d'arriver
                    m_Messages.ConnexionIMAP.SelectMailbox(CStr(_NoeudEnSelection.Tag))
                End If
            End If
            ' Moving to the folder already shown returns at once, with no transaction and no
            ' progress event, although the mailbox selection above has already happened.
            If _Noeud.Tag.Equals(_NoeudEnSelection.Tag) Then
                Exit Sub
            End If
            _DossierActuel = ""
            ' Maps the target tag to a server folder name. Tag -1 becomes "INBOX", and a tag such
            ' as "Archives" is used as it stands.
            If IsNumeric(_Noeud.Tag) AndAlso CInt(_Noeud.Tag = -1) Then
                _DossierActuel = "INBOX"
            Else
                _DossierActuel = _Noeud.Tag.ToString
            End If
            ' Joins a transaction that is already open rather than starting a second one. The
            ' CommitChanges below ends it in either case.
            If Not UnitOfWork_Message.InTransaction Then
                UnitOfWork_Message.BeginTransaction()
            End If
            _tout_deplacer = True


            ' The progress events follow a fixed sequence: Debut with the total count, then one
            ' Avancement of 1 per message whether it is moved or skipped, then Fin with -1. Fin is
            ' also raised in the Catch, so the indicator is always closed.
            RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", _Mails.Count, Defaut.tModeRafraichirEtatMessage.Debut, "")
            For Each objet In _Mails
                Dim CurrentMail As MyMessage_Imap = objet
                Dim _id As String = CurrentMail.MessageID
                Dim res As Boolean = True
                ' Scans the open message forms for one whose Tag equals this message id. A match
                ' leaves the message where it is and clears _tout_deplacer. For example, with
                ' three messages selected and one of them open, two are moved and the warning
                ' below appears.
                Parallel.ForEach(m_tbl_Form_Message, Sub(x)
                                                         If CStr(x.Tag) = _id Then
                                                             res = False
                                                         End If
                                                     End Sub)

                If res Then
                    objet.Deplacer(m_Messages.ConnexionIMAP, _DossierActuel, False)
                Else
                    _tout_deplacer = False
                End If
                RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", 1, Defaut.tModeRafraichirEtatMessage.Avancement, "")
            Next

            'On supprime du serveur IMAP
            m_Messages.ConnexionIMAP.Expunge()


            'On soumet
            UnitOfWork_Message.CommitChanges()
            ' Reloads after the commit so the server-mode source queries the changed folder
            ' contents again before the grid is refreshed.
            XpServerCollectionSource_Messages.Reload()
            'On rafraichit
            gridControl_Message.RefreshDataSource()
            ' Clears selection and focus in whichever of the two views is the grid's main view, so
            ' no row stays selected after the rows under it have changed.
            Select Case gridControl_Message.MainView.Name
                Case GridView_ClassementDossier.Name
                    GridView_ClassementDossier.SelectRow(-1)
                    GridView_ClassementDossier.FocusedRowHandle = -1
                Case AdvBandedView_Messages.Name
                    AdvBandedView_Messages.SelectRow(-1)
                    AdvBandedView_Messages.FocusedRowHandle = -1
            End Select

            If Not _tout_deplacer Then
                XtraMessageBox.Show("Les messages ouverts ne peuvent pas être déplacés." & vbCrLf & vbCrLf & "Veuillez les fermer avant de les déplacer.", "Déplacer", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)

            End If

            ' Refreshes the target folder node first and then the source folder node, both found
            ' by their display text, so both folders show their new contents.
            Arbre_Dossiers.RafraichirDossier(_Noeud.GetDisplayText(0).ToString)
            Arbre_Dossiers.RafraichirDossier(_NoeudEnSelection.GetDisplayText(0).ToString)
            RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", -1, Defaut.tModeRafraichirEtatMessage.Fin, "")
        Catch ex As System.Exception
            ' Rolls back only when a transaction is still open. The progress Fin and the error
            ' message follow even when nothing was started.
            If UnitOfWork_Message IsNot Nothing AndAlso UnitOfWork_Message.InTransaction Then
                UnitOfWork_Message.RollbackTransaction()
            End If
            RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", -1, Defaut.tModeRafraichirEtatMessage.Fin, "")
            Fonctions.MessageErreur(ex.Message, Liste_Message.MSG_TITLE, "Deplacer", System.Windows.Forms.MessageBoxIcon.Error)

        End Try
    End Sub


    ''' <summary>
    ''' Exchange version of the move. It needs no mailbox selection and no Expunge; each message
    ''' moves itself to the target folder name. The same-folder check, open-form skip, progress
    ''' sequence and refresh steps match the IMAP overload.
    ''' </summary>
    Public Sub Deplacer(ByVal _Mails As List(Of MyMessage_Exchange), ByVal _Noeud As TreeListNode)
        Try
            Dim objet As MyMessage_Exchange
            Dim _DossierActuel As String
            Dim _tout_deplacer As Boolean

            If _Noeud.Tag.Equals(_NoeudEnSelection.Tag) Then
                Exit Sub
            End If

            _DossierActuel = ""
            ' Same mapping as for IMAP: tag -1 becomes "INBOX", and any other tag is used as its
            ' text.
            If IsNumeric(_Noeud.Tag) AndAlso CInt(_Noeud.Tag = -1) Then
                _DossierActuel = "INBOX"
            Else
                _DossierActuel = _Noeud.Tag.ToString
            End If

            If Not UnitOfWork_Message.InTransaction Then
                UnitOfWork_Message.BeginTransaction()
            End If

            _tout_deplacer = True
            RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", _Mails.Count, Defaut.tModeRafraichirEtatMessage.Debut, "")

            For Each objet In _Mails

                Dim CurrentMail As MyMessage_Exchange = objet
                Dim _id As String = CurrentMail.MessageID
                Dim res As Boolean = True
                Parallel.ForEach(m_tbl_Form_Message, Sub(x)
                                                         If CStr(x.Tag) = _id Then
                                                             res = False
                                                         End If
                                                     End Sub)

                If res Then
                    ' Each move runs in turn, before the commit, reload and folder refresh below.
                    CurrentMail.Deplacer(_DossierActuel)
                Else
                    _tout_deplacer = False
                End If
                RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", 1, Defaut.tModeRafraichirEtatMessage.Avancement, "")
            Next

            'On soumet
            UnitOfWork_Message.CommitChanges()
            XpServerCollectionSource_Messages.Reload()
            'On rafraichit
            gridControl_Message.RefreshDataSource()
            Select Case gridControl_Message.MainView.Name
                Case GridView_ClassementDossier.Name
                    GridView_ClassementDossier.SelectRow(-1)
                    GridView_ClassementDossier.FocusedRowHandle = -1
                Case AdvBandedView_Messages.Name
                    AdvBandedView_Messages.SelectRow(-1)
                    AdvBandedView_Messages.FocusedRowHandle = -1
            End Select

            If Not _tout_deplacer Then
                XtraMessageBox.Show("Les messages ouverts ne peuvent pas être déplacés." & vbCrLf & vbCrLf & "Veuillez les fermer avant de les déplacer.", "Déplacer", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)

            End If

            Arbre_Dossiers.RafraichirDossier(_Noeud.GetDisplayText(0).ToString)
            Arbre_Dossiers.RafraichirDossier(_NoeudEnSelection.GetDisplayText(0).ToString)
            RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", -1, Defaut.tModeRafraichirEtatMessage.Fin, "")
        Catch ex As System.Exception
            If UnitOfWork_Message IsNot Nothing AndAlso UnitOfWork_Message.InTransaction Then
                UnitOfWork_Message.RollbackTransaction()
            End If
            RaiseEvent RafraichirAvancementMessage("Déplacement des messages en cours...", -1, Defaut.tModeRafraichirEtatMessage.Fin, "")
            Fonctions.MessageErreur(ex.Message, Liste_Message.MSG_TITLE, "Deplacer", System.Windows.Forms.MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the folder picker in message-move mode. The dialog's new-folder events are wired to
    ''' Arbre_Dossiers so that a folder created in the picker also appears in the tree. The handlers
    ''' are removed before the Using block disposes the dialog.
    ''' </summary>
    Public Sub Deplacer()
        Try
            Using _FormDeplacer As New frm_DeplacerDossier
                AddHandler _FormDeplacer.NouveauDossier, AddressOf Arbre_Dossiers.Message_CreerNouveauDossier
                AddHandler _FormDeplacer.NouveauDossier_Imap, AddressOf Arbre_Dossiers.Message_CreerNouveauDossierImap
                AddHandler _FormDeplacer.NouveauDossier_Exchange, AddressOf Arbre_Dossiers.Message_CreerNouveauDossierExchange
                _FormDeplacer.Mode = frm_DeplacerDossier.tModeOuverture.Deplacer_Message
                _FormDeplacer.ConnexionSQL = m_Messages.Connexion_Valnenia
                _FormDeplacer.Arbre = Arbre_Dossiers.Arbre
                ' Chooses the path by the user's mail type. Only IMAP and Exchange pass a server
                ' connection to the dialog. POP keeps everything local, and any other type does
                ' nothing.
                Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Imap
                        _FormDeplacer.ConnexionIMAP = m_Messages.ConnexionIMAP
                        If _FormDeplacer.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            Deplacer(_Selection_Messages_Imap, _FormDeplacer.DossierSelectionne)
                        End If
                    Case cls_Utilisateur.TtypeMail.Exchange
                        _FormDeplacer.ConnexionEXCHANGE = m_Messages.ConnexionExchange
                        If _FormDeplacer.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            Deplacer(_Selection_Messages_Exchange, _FormDeplacer.DossierSelectionne)
                        End If
                    Case cls_Utilisateur.TtypeMail.Pop
                        If _FormDeplacer.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            ' For POP, the chosen node's Tag is converted to an integer folder id.
                            Dim _DossierActuel As Integer = CInt(_FormDeplacer.DossierSelectionne.Tag)

                            If Not UnitOfWork_Message.InTransaction Then
                                UnitOfWork_Message.BeginTransaction()
                            End If

                            ' A POP move only changes IdDossier on each non-null selected message,
                            ' and the commit persists it. Unlike the IMAP and Exchange paths, it
                            ' does not check for open forms and raises no progress events.
                            For Each _mail As MyMessage In _Selection_Messages
                                If _mail IsNot Nothing Then
                                    _mail.IdDossier = _DossierActuel
                                End If
                            Next

                            UnitOfWork_Message.CommitChanges()
                            XpServerCollectionSource_Messages.Reload()

                            gridControl_Message.RefreshDataSource()
                            Select Case gridControl_Message.MainView.Name
                                Case GridView_ClassementDossier.Name
                                    GridView_ClassementDossier.SelectRow(-1)
                                    GridView_ClassementDossier.FocusedRowHandle = -1
                                Case AdvBandedView_Messages.Name
                                    AdvBandedView_Messages.SelectRow(-1)
                                    AdvBandedView_Messages.FocusedRowHandle = -1
                            End Select
                            ' Refreshes the chosen target node and the current node, as the typed
                            ' overloads do.
                            Arbre_Dossiers.RafraichirDossier(_FormDeplacer.DossierSelectionne.GetDisplayText(0).ToString)
                            Arbre_Dossiers.RafraichirDossier(_NoeudEnSelection.GetDisplayText(0).ToString)
                        End If
                End Select
                RemoveHandler _FormDeplacer.NouveauDossier, AddressOf Arbre_Dossiers.Message_CreerNouveauDossier
                RemoveHandler _FormDeplacer.NouveauDossier_Imap, AddressOf Arbre_Dossiers.Message_CreerNouveauDossierImap
                RemoveHandler _FormDeplacer.NouveauDossier_Exchange, AddressOf Arbre_Dossiers.Message_CreerNouveauDossierExchange
            End Using
        Catch ex As System.Exception
            Fonctions.MessageErreur(ex.Message, Liste_Message.MSG_TITLE, "Deplacer", System.Windows.Forms.MessageBoxIcon.Error)
            ' This overload also rolls back an open transaction on error.
            If UnitOfWork_Message IsNot Nothing Then
                If UnitOfWork_Message.InTransaction Then
                    UnitOfWork_Message.RollbackTransaction()
                End If
            End If
        End Try
    End Sub
#End Region

#Region "Actualiser"
    ''' <summary>
    ''' Starts a search for new messages only when m_ThreadActualiserMessage_EnCours shows none
    ''' running, passing True to RechercherNouveauMessage. The thread is not stored in
    ''' m_Thread_EnvoyerRecevoir, so Arreter_ActualiserMessage does not affect it.
    ''' </summary>
    Public Sub Actualiser()
        If Not m_ThreadActualiserMessage_EnCours Then
            Dim threadMessage = New Thread(AddressOf RechercherNouveauMessage)
            threadMessage.Start(True)
        End If
    End Sub

#Region "synchro"

    Public Sub Arreter_ActualiserMessage()
        Try
            ' Acts only on the synchronisation thread started by Demarrer_ActualiserMessage, and
            ' only while it is alive. A missing or finished thread is ignored.
            If m_Thread_EnvoyerRecevoir IsNot Nothing AndAlso m_Thread_EnvoyerRecevoir.IsAlive Then
                m_Thread_EnvoyerRecevoir.Abort()

            End If
        Catch ex As System.Exception
            Fonctions.MessageErreur(ex.Message, Liste_Message.MSG_TITLE, "Arreter_ActualiserMessage", System.Windows.Forms.MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Runs only when the user has message synchronisation enabled. Any live synchronisation thread
    ''' is stopped first, so at most one is held in m_Thread_EnvoyerRecevoir. The start time is
    ''' recorded in m_HeureDerniereSynchronisation, and the thread is started with False. As a
    ''' background thread it does not keep the process alive on exit.
    ''' </summary>
    Public Sub Demarrer_ActualiserMessage()
        Try
            If m_Messages.Connexion_Valnenia.Utilisateur.Activer_Synchro_Message Then

                If m_Thread_EnvoyerRecevoir IsNot Nothing AndAlso m_Thread_EnvoyerRecevoir.IsAlive Then
                    Arreter_ActualiserMessage()
                End If
                m_HeureDerniereSynchronisation = Now
                m_Thread_EnvoyerRecevoir = New Thread(AddressOf RechercherNouveauMessage)
                m_Thread_EnvoyerRecevoir.Name = "Thread_Message_EnvoyerRecevoir"
                m_Thread_EnvoyerRecevoir.Priority = ThreadPriority.Lowest
                m_Thread_EnvoyerRecevoir.IsBackground = True
                m_Thread_EnvoyerRecevoir.Start(False)
            End If
        Catch ex As System.Exception
            Fonctions.MessageErreur(ex.Message, Liste_Message.MSG_TITLE, "Demarrer_ActualiserMessage", System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Blocks the calling thread while _RechercheSuspendue is True, checking again every 100 ms. It
    ''' returns immediately when the flag is already False.
    ''' </summary>
    Private Sub Attendre()
        While _RechercheSuspendue
            Thread.Sleep(100)
        End While
    End Sub

#End Region


End Class
End Namespace

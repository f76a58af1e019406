' Handles the message grid of the mail control: it starts drags of the selected messages,
' refreshes the grid when a background folder change reports progress, relays events from the
' preview pane, filters the grid by the folder chosen in the tree, and moves IMAP messages between
' folders. SelectionnerMails is the central path. It stores the selected node, rewrites the fixed
' filter of the server collection source, reloads it and clears the grid selection. For IMAP and
' Exchange it also stops any running ChangementDeDossier worker, then starts one whose DataChanged
' event comes back through _SelectionDossier_DataChanged. _Selection_Mode records which protocol's
' selection list the drag code reads.
Imports DevExpress.XtraTreeList.Nodes
Imports Messages.Defaut
Imports DevExpress.Xpo
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraTreeList.ViewInfo
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.BandedGrid.ViewInfo

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    '*************************************************************
    '* RafraichirAvancementMessageEvent : Defini l'évènement afin de
    '*                                    rafraichir les messages
    '*************************************************************
    '**************************************************************
    '************************************************************
    '************************************************************
    '* Update_NonLuEvent : Défini l'évènement afin  de diminuer
    '*                     du nb de message non lu
    '************************************************************
    '************************************************************
    '************************************************************
    '************************************************************

    '************************************************************
    '************************************************************
    Private Sub gridControl_Message_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles gridControl_Message.MouseMove
        ' A drag starts only when a hit point has been stored, the left button is held and the
        ' press was not on the column panel. The data dragged is the selection list that matches
        ' the user's mail type.
        Try

            ' With no stored hit point there is no press to measure the drag distance from, so the
            ' move is ignored.
            If (m_HitInfo_DragDrop Is Nothing) Then Return
            If e.Button <> MouseButtons.Left Then Return
            If m_HitInfo_DragDrop.InColumnPanel Then Return
            ' POP drags _Selection_Messages unconditionally. IMAP and Exchange drag their own
            ' lists only when _Selection_Mode matches the account type, so a list from another
            ' mode is never dragged.
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    If _Selection_Messages.Count > 0 Then
                        ' Builds a rectangle the size of SystemInformation.DragSize, centred on
                        ' the press point. With a 4x4 drag size and a press at (100,50), the
                        ' rectangle spans (98,48) to (102,54) exclusive, so moving to (103,50)
                        ' starts the drag.
                        Dim dragRect As New Rectangle(New Point(m_HitInfo_DragDrop.HitPoint.X - SystemInformation.DragSize.Width \ 2, m_HitInfo_DragDrop.HitPoint.Y - SystemInformation.DragSize.Height \ 2), SystemInformation.DragSize)

                        If Not dragRect.Contains(New Point(e.X, e.Y)) Then

                            ' The selection collection object itself is passed as the drag data,
                            ' so the drop target receives that collection. DoDragDrop does not
                            ' return until the drop ends.
                            gridControl_Message.DoDragDrop(_Selection_Messages, DragDropEffects.All)
                        End If
                    End If
                Case cls_Utilisateur.TtypeMail.Imap
                    If (_Selection_Mode = tModeSelection.Imap) Then
                        If (_Selection_Messages_Imap.Count > 0) Then
                            Dim dragRect As New Rectangle(New Point(m_HitInfo_DragDrop.HitPoint.X - SystemInformation.DragSize.Width \ 2, m_HitInfo_DragDrop.HitPoint.Y - SystemInformation.DragSize.Height \ 2), SystemInformation.DragSize)

                            If Not dragRect.Contains(New Point(e.X, e.Y)) Then


                                gridControl_Message.DoDragDrop(_Selection_Messages_Imap, DragDropEffects.All)
                            End If
                        End If
                    End If
                Case cls_Utilisateur.TtypeMail.Exchange
                    If (_Selection_Mode = tModeSelection.Exchange) Then
                        ' This list is checked for Nothing before its Count is read.
                        If Not _Selection_Messages_Exchange Is Nothing AndAlso _Selection_Messages_Exchange.Count > 0 Then
                            Dim dragRect As New Rectangle(New Point(m_HitInfo_DragDrop.HitPoint.X - SystemInformation.DragSize.Width \ 2, m_HitInfo_DragDrop.HitPoint.Y - SystemInformation.DragSize.Height \ 2), SystemInformation.DragSize)

                            If Not dragRect.Contains(New Point(e.X, e.Y)) Then


                                gridControl_Message.DoDragDrop(_Selection_Messages_Exchange, DragDropEffects.All)
                            End If
                        End If
                    End If
            End Select

        Catch ex As Exception
            ' Errors are shown in a message box and are not rethrown, so the mouse move simply
            ' ends.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "gridControl_Message_MouseMove", MessageBoxIcon.Hand)
        End Try
    End Sub
    '************************************************************
    '************************************************************
    '************************************************************
    Private Sub _SelectionDossier_DataChanged(ByVal _Etat As Defaut.tModeRafraichirEtatMessage, ByVal _Avancement As Integer) Handles _SelectionDossier.DataChanged
        ' The event can arrive from the worker thread. In that case the same arguments are handed
        ' to the _SelectionDesMails delegate on the UI thread through Invoke, which waits for it.
        ' The method then returns so the refresh below is not also run on the worker thread. A
        ' ThreadAbortException is swallowed, so aborting the worker shows no error box.
        Try
            If InvokeRequired Then
                Me.Invoke(_SelectionDesMails, _Etat, _Avancement)
                Exit Sub
            End If
            ' Reloads the grid data first, so the host sees progress only after the rows are
            ' updated.
            Rafraichir_Donnees(False)

            ' Forwards the worker's state and percentage to the host with a fixed label and an
            ' empty last argument.
            RaiseEvent RafraichirAvancementMessage("Synchronisation des messages", _Avancement, _Etat, "")

        Catch ex As System.Threading.ThreadAbortException

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "_SelectionDossier_DataChanged", MessageBoxIcon.Hand)
        End Try
    End Sub
    '************************************************************
    '************************************************************
    Private Sub Apercu_Message_MessageCharge(ByVal _MessageID As String) Handles Apercu_Message.MessageCharge
        Try
            ' Every open message form whose MessageId equals the loaded id is notified, so several
            ' windows on the same message are all updated.
            For Each _FormMessage As frm_Message In m_tbl_Form_Message
                If _FormMessage.MessageId.Equals(_MessageID) Then
                    _FormMessage.DefinirMessageCharge()
                End If

            Next
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MessageCharge", MessageBoxIcon.Hand)
        End Try
    End Sub
    '************************************************************
    '************************************************************
    Private Sub Apercu_Message_NouveauMessage(ByVal _Adresse As String) Handles Apercu_Message.NouveauMessage
        ' Opens a new message addressed to the given address. Nothing and the two -1 values are
        ' the fixed remaining arguments for this case.
        Nouveau(_Adresse, Nothing, -1, -1)
    End Sub
    '************************************************************
    Private Sub Apercu_Message_Update_NonLu() Handles Apercu_Message.Update_NonLu
        ' Relays the preview pane's unread-count change to the host of this control.
        RaiseEvent Update_NonLu()
    End Sub
    '************************************************************
    Public Sub SelectionnerMails(ByVal _NoeudEnCours As TreeListNode)
        Try


            ' The node is stored in the field so that later code works on the same folder.
            _NoeudEnSelection = _NoeudEnCours
            Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    bln_RafraichirDonnees = True
                    ' POP folders are filtered by their numeric Tag as IdClassement, for example
                    ' Tag 12 gives "IdClassement=12 AND LoginA LIKE '...'". Login and mail pass
                    ' through DoubleQuote before being put between quotes. A non-numeric Tag makes
                    ' CInt throw, and the handler below reports it.
                    XpServerCollectionSource_Messages.FixedFilterString = "IdClassement=" & CInt(_NoeudEnSelection.Tag) & " AND LoginA LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "' AND (Compte LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "' OR MessageInterne=1)"
                    XpServerCollectionSource_Messages.Reload()
                    Select Case gridControl_Message.MainView.Name
                        Case GridView_ClassementDossier.Name
                            ' Row handle -1 clears selection and focus in whichever view is
                            ' active, so no row from the previous folder stays selected after the
                            ' reload.
                            GridView_ClassementDossier.SelectRow(-1)
                            GridView_ClassementDossier.FocusedRowHandle = -1
                        Case AdvBandedView_Messages.Name
                            AdvBandedView_Messages.SelectRow(-1)
                            AdvBandedView_Messages.FocusedRowHandle = -1
                    End Select

                    ' The flag is cleared before View_SelectionChanged is called by hand with
                    ' Nothing arguments, so dependent state is updated for the now-empty
                    ' selection.
                    bln_RafraichirDonnees = False
                    View_SelectionChanged(Nothing, Nothing)
                    gridControl_Message.AllowDrop = True

                Case cls_Utilisateur.TtypeMail.Imap

                    ' A running worker is stopped, and the thread then polls every 100 ms until
                    ' EnCours is False. This blocks the caller until the previous folder change
                    ' has fully ended, before the source is reloaded for the new folder.
                    If Not _SelectionDossier Is Nothing Then
                        If _SelectionDossier.EnCours Then
                            _SelectionDossier.Arreter()
                        End If
                        Do While (_SelectionDossier.EnCours)
                            System.Threading.Thread.Sleep(100)
                        Loop
                    End If
                    ' The Tag is compared as a number but written into the filter as the text '-7'
                    ' on Classement. For this node only the local rows are shown and no worker is
                    ' started.
                    If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -7 Then
                        bln_RafraichirDonnees = True
                        XpServerCollectionSource_Messages.FixedFilterString = "Classement='" & -7 & "' AND LoginA LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "' AND (Compte LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "' OR MessageInterne=1)"
                        XpServerCollectionSource_Messages.Reload()
                        Select Case gridControl_Message.MainView.Name
                            Case GridView_ClassementDossier.Name
                                GridView_ClassementDossier.SelectRow(-1)
                                GridView_ClassementDossier.FocusedRowHandle = -1
                            Case AdvBandedView_Messages.Name
                                AdvBandedView_Messages.SelectRow(-1)
                                AdvBandedView_Messages.FocusedRowHandle = -1
                        End Select

                        bln_RafraichirDonnees = False
                        View_SelectionChanged(Nothing, Nothing)
                        gridControl_Message.AllowDrop = True

                    Else
                        bln_RafraichirDonnees = True
                        ' Tag -1 stands for the IMAP folder INBOX. Any other Tag is used as the
                        ' folder name through ToString, after DoubleQuote.
                        If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -1 Then
                            XpServerCollectionSource_Messages.FixedFilterString = "Classement = 'INBOX' AND LoginA LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "' AND (Compte LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "' OR MessageInterne=1)"
                        Else
                            XpServerCollectionSource_Messages.FixedFilterString = "Classement = '" & Fonctions.DoubleQuote(_NoeudEnSelection.Tag.ToString) & "' AND LoginA LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "' AND (Compte LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "' OR MessageInterne=1)"
                        End If
                        XpServerCollectionSource_Messages.Reload()
                        Select Case gridControl_Message.MainView.Name
                            Case GridView_ClassementDossier.Name
                                GridView_ClassementDossier.SelectRow(-1)
                                GridView_ClassementDossier.FocusedRowHandle = -1
                            Case AdvBandedView_Messages.Name
                                AdvBandedView_Messages.SelectRow(-1)
                                AdvBandedView_Messages.FocusedRowHandle = -1
                        End Select

                        bln_RafraichirDonnees = False
                        View_SelectionChanged(Nothing, Nothing)
                        gridControl_Message.AllowDrop = True

                        ' The mode is set before the worker starts, so drags during
                        ' synchronisation use the IMAP selection list.
                        _Selection_Mode = tModeSelection.Imap
                        ' A new worker is built when none exists or when the current one has
                        ' Autoriser set. Otherwise the existing, already stopped instance is
                        ' restarted as it is.
                        If _SelectionDossier Is Nothing Then

                            _SelectionDossier = New ChangementDeDossier(m_Messages.ConnexionIMAP, _NoeudEnCours, UnitOfWork_Message)

                        ElseIf _SelectionDossier.Autoriser Then

                            _SelectionDossier = New ChangementDeDossier(m_Messages.ConnexionIMAP, _NoeudEnCours, UnitOfWork_Message)
                        End If
                        ' Messages must be assigned before Demarrer so the worker can reach the
                        ' shared connections.
                        _SelectionDossier.Messages = m_Messages
                        _SelectionDossier.Demarrer()
                        gridControl_Message.AllowDrop = True
                    End If

                ' Exchange sets the mode first and then follows the same stop-and-wait, filter and
                ' reload sequence as IMAP. Its filters lack the MessageInterne=1 alternative, so
                ' internal messages are not shown.
                Case cls_Utilisateur.TtypeMail.Exchange
                    _Selection_Mode = tModeSelection.Exchange
                    If Not _SelectionDossier Is Nothing Then
                        If _SelectionDossier.EnCours Then
                            _SelectionDossier.Arreter()
                        End If
                        Do While (_SelectionDossier.EnCours)
                            System.Threading.Thread.Sleep(100)
                        Loop
                    End If
                    If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -7 Then
                        bln_RafraichirDonnees = True
                        ' Same '-7' text filter as for IMAP but limited to the account's mail. No
                        ' worker is started for this node.
                        XpServerCollectionSource_Messages.FixedFilterString = "Classement='" & -7 & "' AND LoginA LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "' AND (Compte LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "')"
                        XpServerCollectionSource_Messages.Reload()
                        Select Case gridControl_Message.MainView.Name
                            Case GridView_ClassementDossier.Name
                                GridView_ClassementDossier.SelectRow(-1)
                                GridView_ClassementDossier.FocusedRowHandle = -1
                            Case AdvBandedView_Messages.Name
                                AdvBandedView_Messages.SelectRow(-1)
                                AdvBandedView_Messages.FocusedRowHandle = -1
                        End Select

                        bln_RafraichirDonnees = False
                        View_SelectionChanged(Nothing, Nothing)
                        gridControl_Message.AllowDrop = True

                    Else
                        bln_RafraichirDonnees = True
                        If IsNumeric(_NoeudEnSelection.Tag) AndAlso CInt(_NoeudEnSelection.Tag) = -1 Then
                            XpServerCollectionSource_Messages.FixedFilterString = "Classement = 'INBOX' AND LoginA LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "' AND (Compte LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "')"
                        Else
                            XpServerCollectionSource_Messages.FixedFilterString = "Classement = '" & Fonctions.DoubleQuote(_NoeudEnSelection.Tag.ToString) & "' AND LoginA LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Login) & "' AND (Compte LIKE '" & Fonctions.DoubleQuote(m_Messages.Connexion_Valnenia.Utilisateur.Mail) & "')"
                        End If
                        XpServerCollectionSource_Messages.Reload()
                        Select Case gridControl_Message.MainView.Name
                            Case GridView_ClassementDossier.Name
                                GridView_ClassementDossier.SelectRow(-1)
                                GridView_ClassementDossier.FocusedRowHandle = -1
                            Case AdvBandedView_Messages.Name
                                AdvBandedView_Messages.SelectRow(-1)
                                AdvBandedView_Messages.FocusedRowHandle = -1
                        End Select

                        bln_RafraichirDonnees = False
                        View_SelectionChanged(Nothing, Nothing)
                        gridControl_Message.AllowDrop = True

                        ' A worker is created only when an Exchange connection exists. Without one
                        ' and with no earlier worker, _SelectionDossier stays Nothing and the
                        ' start block below is skipped.
                        If _SelectionDossier Is Nothing Then
                            If Not m_Messages.ConnexionExchange Is Nothing Then
                                _SelectionDossier = New ChangementDeDossier(m_Messages.ConnexionExchange, _NoeudEnCours, UnitOfWork_Message)

                                _Selection_Mode = tModeSelection.Exchange
                            End If
                        ElseIf _SelectionDossier.Autoriser Then
                            If Not m_Messages.ConnexionExchange Is Nothing Then

                                _SelectionDossier = New ChangementDeDossier(m_Messages.ConnexionExchange, _NoeudEnCours, UnitOfWork_Message)

                                _Selection_Mode = tModeSelection.Exchange
                            End If
                        End If


                        If Not _SelectionDossier Is Nothing Then
                            _SelectionDossier.Messages = m_Messages
                            ' Autoriser is set True before starting. Unless the worker clears it,
                            ' the next folder selection therefore builds a fresh worker instead of
                            ' reusing this one.
                            _SelectionDossier.Autoriser = True
                            _SelectionDossier.Demarrer()
                        End If
                        gridControl_Message.AllowDrop = True
                    End If
            End Select
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SelectionnerMails", MessageBoxIcon.Hand)
        End Try
    End Sub
    '****************************************************************************
    '* Fonction permettant de deplacer le list de message d'un dossier à un autre
    '****************************************************************************
    Friend Sub DeplacerMessages(ByVal _DossierOrigine As String, ByVal _DossierDestination As String)
        ' Moves every stored IMAP message of the user's account from one folder to another, on the
        ' server and in the local store, inside one unit-of-work transaction.
        Try
            ' The origin folder is selected on the IMAP connection first, since each Deplacer call
            ' below works on that connection.
            m_Messages.ConnexionIMAP.SelectMailbox(_DossierOrigine)

            ' The query is lazy. It is run by the For Each and matches rows by folder name and
            ' account mail, not by login. An empty folder yields no rows, and the commit then
            ' saves nothing.
            Dim _Messages = From _Ligne In UnitOfWork_Message.Query(Of MyMessage_Imap)() Where _Ligne.Classement = _DossierOrigine AndAlso _Ligne.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
            ' An already open transaction is joined rather than nested, so the commit below also
            ' saves any pending changes made earlier in that transaction.
            If Not UnitOfWork_Message.InTransaction Then
                UnitOfWork_Message.BeginTransaction()
            End If
            For Each _Ligne As MyMessage_Imap In _Messages
                ' Each message is moved through the IMAP connection to the destination folder. The
                ' third argument is passed as False for every message.
                _Ligne.Deplacer(m_Messages.ConnexionIMAP, _DossierDestination, False)
            Next
            ' All moved rows are saved together in a single commit after the loop.
            UnitOfWork_Message.CommitChanges()
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "DeplacerMessages", MessageBoxIcon.Hand)
        End Try
    End Sub
End Class
End Namespace

' Folder-level actions for the message list: moving messages locally or on an Exchange server,
' sending a POP folder's messages to deleted items, emptying the selected folder, opening the
' rules and distribution-list dialogs, and approving or blocking a sender through junk-mail rules.
' Message changes go through the shared UnitOfWork_Message. Each method opens a transaction only
' if none is already open, commits once after its loop, and rolls back in its error handler. The
' sender actions read and write MESSAGE_REGLE rows through a table adapter on the user's
' connection, then pass the selected messages to Deplacer. Deplacer and Vider reload the data
' source and refresh the grid and folder tree after committing, so the display matches the stored
' folders.
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports Microsoft.Exchange.WebServices.Data
Imports DevExpress.Spreadsheet

Namespace Liste_Message
Partial Public Class Liste_Message
    Inherits XtraUserControl

    ''' <summary>
    ''' déplace un message du dossier <paramref name="_DossierOrigine"/> vers le dossier <paramref name="_DossierDestination"/>
    ''' </summary>
    ''' <param name="_DossierOrigine">Dossier d'origine du message</param>
    ''' <param name="_DossierDestination">Dossier finale du message</param>
    ''' <remarks></remarks>
    Friend Sub DeplacerMessages_Exchange(_DossierOrigine As Folder, _DossierDestination As Folder)
        Try
            ' A message counts as being in the origin folder when its Classement holds either the
            ' folder's Exchange Id or its display name. Only messages for the connected user's
            ' mail account are taken.
            Dim query = From _Ligne As MyMessage_Exchange In UnitOfWork_Message _
                        Where (_Ligne.Classement = _DossierOrigine.Id.ToString Or
                               _Ligne.Classement = _DossierOrigine.DisplayName) _
                        And _Ligne.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
            ' The transaction is opened before the lazy query is enumerated. All moves then commit
            ' together at the end, or none of them do if an exception reaches the outer handler.
            If UnitOfWork_Message.InTransaction = False Then _
                    UnitOfWork_Message.BeginTransaction()
            For Each _Message In query

                ' Each message gets the current Exchange connection before it is bound, because
                ' both the Bind call and the move below read it from the message.
                _Message.ExchangeService = m_Messages.ConnexionExchange
                Dim MimeMessage As EmailMessage
                Try
                    ' The stored Uidl is used as the server ItemId. Binding fails when the item no
                    ' longer exists under that Id.
                    MimeMessage = EmailMessage.Bind(_Message.ExchangeService, New ItemId(_Message.Uidl))
                Catch ex As Exception
                    ' A message that can no longer be bound on the server stays where it is;
                    ' the others are still moved.
                    Continue For
                End Try

                ' The full content is loaded from the bound item only when the local object does
                ' not already hold it, so it is filled in before the move.
                If _Message.EmailMessage Is Nothing Then
                    _Message.Recuperer_Message_Complet(MimeMessage)
                End If


                _Message.Deplacer(_Message.ExchangeService, _DossierDestination, False)

            Next
            ' A single commit after the loop covers every message moved in this call.
            UnitOfWork_Message.CommitChanges()
        Catch ex As Exception
            ' A failure inside the loop undoes the local changes already made to earlier messages
            ' in this call.
            If UnitOfWork_Message.InTransaction Then UnitOfWork_Message.RollbackTransaction()
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "DeplacerMessages_Exchange", MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True on success and also when the user is not a POP account, in which case nothing
    ''' is changed. Returns False only after an exception, with no message shown to the user.
    ''' </summary>
    Public Function MettreDansCorbeille(IdDossier As Integer) As Boolean

        Try
            If m_Messages.Connexion_Valnenia.Utilisateur.TypeMail = cls_Utilisateur.TtypeMail.Pop Then
                ' Selects the messages in the given folder that belong to the current login and to
                ' the user's mail account. Messages with no account set are also included.
                Dim query = From _Ligne As MyMessage In UnitOfWork_Message _
                                Where _Ligne.IdClassement = IdDossier _
                            And (_Ligne.Compte Is Nothing Or
                                 _Ligne.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail) _
                            And _Ligne.LoginA = m_Messages.Connexion_Valnenia.Utilisateur.Login


                If UnitOfWork_Message.InTransaction = False Then _
                    UnitOfWork_Message.BeginTransaction()

                For Each _Message In query
                    ' Each message is reassigned to the standard deleted-items folder. The single
                    ' commit after the loop makes the whole folder move as one unit.
                    _Message.Deplacer(Defaut.tClassementStandard.ElementSupprimes)
                Next

                UnitOfWork_Message.CommitChanges()

            End If

            Return True
        Catch ex As Exception
            If UnitOfWork_Message IsNot Nothing Then _
                   If UnitOfWork_Message.InTransaction Then _
                   UnitOfWork_Message.RollbackTransaction()
            Return False
        End Try
    End Function

    Public Sub Vider()
        Dim Message As String
        Try
            ' The folder name shown in the confirmation is read from the first column of the
            ' selected tree node.
            Message = "Êtes-vous sûr de vouloir supprimer définitivememnt tous les éléments du dossier '" & _NoeudEnSelection.GetDisplayText(0).ToString & "' ?"
            If XtraMessageBox.Show(Message, "Vider la corbeille",
                                   MessageBoxButtons.YesNo,
                                   MessageBoxIcon.Exclamation,
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Select Case _Selection_Mode
                    Case tModeSelection.Interne
                        ' The node's Tag holds the folder id. Messages with no account set are
                        ' deleted along with those of the current user's mail account.
                        Dim query = From _Ligne As MyMessage In UnitOfWork_Message _
                                    Where _Ligne.IdClassement = _NoeudEnSelection.Tag _
                                    And (_Ligne.Compte Is Nothing Or
                                         _Ligne.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail) _
                                    And _Ligne.LoginA = m_Messages.Connexion_Valnenia.Utilisateur.Login


                        If UnitOfWork_Message.InTransaction = False Then _
                                UnitOfWork_Message.BeginTransaction()
                        For Each _Message In query
                            _Message.Supprimer()
                        Next

                        ' Deletions are committed before the reload, so the reloaded source no
                        ' longer contains the removed messages.
                        UnitOfWork_Message.CommitChanges()
                        XpServerCollectionSource_Messages.Reload()

                        Select Case m_Messages.Connexion_Valnenia.Utilisateur.TypeMail
                            Case cls_Utilisateur.TtypeMail.Pop
                                ' POP users get the unread count of the emptied folder only. IMAP
                                ' users get a recount of all internal unread messages.
                                Arbre_Dossiers.RafraichirNonLu(tModeSelection.Interne, Compter_NombreMessage_NonLu(_NoeudEnSelection.Tag))
                            Case cls_Utilisateur.TtypeMail.Imap
                                Arbre_Dossiers.RafraichirNonLu(tModeSelection.Interne, Compter_MessagesInterne_NonLu())
                        End Select

                    Case tModeSelection.Imap

                    Case tModeSelection.Mixe

                    Case tModeSelection.Exchange

                End Select
                ' The grid is refreshed whether or not a branch changed data, as long as the user
                ' confirmed.
                gridControl_Message.RefreshDataSource()
            End If

        Catch ex As Exception
            If UnitOfWork_Message IsNot Nothing Then _
                   If UnitOfWork_Message.InTransaction Then _
                    UnitOfWork_Message.RollbackTransaction()

            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Vider", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub GererRegles()
        Try
            ' The Using block disposes the dialog after it closes. The dialog receives the shared
            ' message context and the folder tree.
            Using R As New frm_FiltreMessage
                R.Messages = m_Messages
                R.Arbre = Arbre_Dossiers
                R.ShowDialog()
            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "GererRegles", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub GererListes()
        ' This method has no Try block, so an exception from the dialog is passed up to the
        ' caller.
        Using R As New frm_ListeDistribution(m_Messages)
            R.ShowDialog()
        End Using
    End Sub

    Public Sub ApprouverExpediteur()
        Dim MailSender As String
        Try
            ' The sender is taken from the first selected message only. With no selection, First
            ' throws, and the handler below reports the error.
            MailSender = _Selection_Messages.First.Expediteur_Mail()
            Using M_t As New dst_Messages.MESSAGE_REGLEDataTable
                Using Ta As New Messages.dst_MessagesTableAdapters.MESSAGE_REGLETableAdapter
                    Ta.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                    ' Loads the junk rules that match this login, account and sender, which are
                    ' the rows BloquerExpediteur creates.
                    Ta.RechercherRegleIndesirable(M_t,
                              m_Messages.Connexion_Valnenia.Utilisateur.Login,
                              m_Messages.Connexion_Valnenia.Utilisateur.Mail,
                              MailSender)

                    ' The row count is used as a Boolean, so any nonzero count enters the loop.
                    ' Delete only marks loaded rows, so the enumeration stays valid, and Update
                    ' sends the deletions to the database.
                    If M_t.Rows.Count Then
                        For Each R As dst_Messages.MESSAGE_REGLERow In M_t.Rows
                            R.Delete()
                        Next
                    End If

                    Ta.Update(M_t)
                End Using
            End Using
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "ApprouverExpediteur", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub BloquerExpediteur()
        Try
            Dim MailSender As String = _Selection_Messages.First.Expediteur_Mail()
            Using Ta As New Messages.dst_MessagesTableAdapters.MESSAGE_REGLETableAdapter
                Using M_t As New dst_Messages.MESSAGE_REGLEDataTable
                    Ta.Connection = m_Messages.Connexion_Valnenia.Messages_Connection
                    Ta.RechercherRegleIndesirable(M_t,
                              m_Messages.Connexion_Valnenia.Utilisateur.Login,
                              m_Messages.Connexion_Valnenia.Utilisateur.Mail,
                              MailSender)

                    ' A rule is added only when none exists for this sender, so blocking the same
                    ' sender twice does not create a duplicate.
                    If M_t.Rows.Count = 0 Then
                        Dim nouv_Ligne As dst_Messages.MESSAGE_REGLERow = M_t.NewMESSAGE_REGLERow

                        nouv_Ligne.Ordre = 0
                        nouv_Ligne.Login = m_Messages.Connexion_Valnenia.Utilisateur.Login
                        nouv_Ligne.Compte = m_Messages.Connexion_Valnenia.Utilisateur.Mail
                        nouv_Ligne.Libelle = [MailSender]
                        nouv_Ligne.Active = True
                        ' The same sender match is stored twice: as a filter expression in
                        ' Condition and as a SQL LIKE clause in Condition_SQL.
                        nouv_Ligne.Condition = "[Mail_De] = '" & DoubleQuote([MailSender]) & "'"
                        nouv_Ligne.Condition_SQL = "Mail_De LIKE '" & DoubleQuote([MailSender]) & "'"
                        ' The rule's action moves matching messages into the standard junk-mail
                        ' folder, identified by Action_Valeur.
                        nouv_Ligne.Action = Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier
                        nouv_Ligne.Action_Valeur = Defaut.tClassementStandard.CourrierIndesirable

                        M_t.AddMESSAGE_REGLERow(nouv_Ligne)
                    End If

                    Ta.Update(M_t)
                End Using
            End Using

            ' Every selected message is moved to the junk folder, not just the one whose sender
            ' was blocked. Deplacer makes no change if the junk folder is already the current
            ' folder.
            Deplacer(_Selection_Messages,
                 Arbre_Dossiers.RechercherDossierParTag(Defaut.tClassementStandard.CourrierIndesirable, Nothing))
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "BloquerExpediteur", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub MarquerCommeLegitime()
        Try
            Dim Message As String = "Ce message va retourner dans le dossier 'Boîte de réception'."
            If XtraMessageBox.Show(Message, "Marquer comme légitime",
                                   MessageBoxButtons.OKCancel,
                                   MessageBoxIcon.Information,
                                   MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.OK Then
                ' The messages go back to the inbox node found by its standard tag. If the inbox
                ' is the folder currently shown, Deplacer returns without moving anything.
                Deplacer(_Selection_Messages,
                        Arbre_Dossiers.RechercherDossierParTag(Defaut.tClassementStandard.BoiteReception, Nothing))

            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "MarquerCommeLegitime", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub Deplacer(_Mails As List(Of MyMessage), _Noeud As TreeListNode)
        Try

            ' Moving into the folder that is already selected is a no-op, so no transaction is
            ' opened and nothing is refreshed.
            If _Noeud.Tag.Equals(_NoeudEnSelection.Tag) Then Exit Sub
            If UnitOfWork_Message.InTransaction = False Then _
                UnitOfWork_Message.BeginTransaction()
            For Each _Mail In _Mails
                ' The node's Tag is passed as the destination folder for each message. The commit
                ' below applies all the moves at once.
                _Mail.Deplacer(_Noeud.Tag)
            Next
            UnitOfWork_Message.CommitChanges()
            XpServerCollectionSource_Messages.Reload()
            gridControl_Message.RefreshDataSource()

            ' Selection and focus are cleared on whichever view is active, using row handle -1.
            ' Otherwise a row that has just moved out of the folder would stay selected.
            Select Case gridControl_Message.MainView.Name
                Case GridView_ClassementDossier.Name
                    GridView_ClassementDossier.SelectRow(-1)
                    GridView_ClassementDossier.FocusedRowHandle = -1
                Case AdvBandedView_Messages.Name
                    AdvBandedView_Messages.SelectRow(-1)
                    AdvBandedView_Messages.FocusedRowHandle = -1
            End Select

            ' Both the destination folder and the source folder are refreshed by their displayed
            ' names, so their counts reflect the move.
            Arbre_Dossiers.RafraichirDossier(_Noeud.GetDisplayText(0).ToString)
            Arbre_Dossiers.RafraichirDossier(_NoeudEnSelection.GetDisplayText(0).ToString)

        Catch ex As Exception
            ' The error is shown before the rollback, so the user sees it while any uncommitted
            ' moves are still pending.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Deplacer", MessageBoxIcon.Error)
            If UnitOfWork_Message IsNot Nothing Then _
               If UnitOfWork_Message.InTransaction Then _
                   UnitOfWork_Message.RollbackTransaction()

        End Try
    End Sub

End Class
End Namespace

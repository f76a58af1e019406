' Shows, in a grid, the other stored messages from the sender of one given message, and opens any
' of them on double-click. The constructor takes that message, and the caller must set the
' write-only connection properties before the form loads, because the Load handler reads them at
' once. The user's mail type (Pop, Imap or Exchange) decides which persistent class, session and
' filter the server-side grid source uses. The same type decides how a row is opened: by database
' Id, or by fetching the full content from the IMAP server or Exchange service first. Group
' headers show localised folder names by splitting the folder path on the IMAP separator.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Xpo
Imports DevExpress.Xpo.Metadata

Public Class frm_Mails_Expediteur
    ' Titre des messages de la classe
    Private Const MSG_TITLE As String = "Mails de l'expediteur"

    Private m_Message As MyMessage
    ''' <summary>
    ''' Defaults to "/" and is replaced by the server's separator only in Imap mode, so Pop and
    ''' Exchange rows split folder paths on "/".
    ''' </summary>
    Private _Separator_Imap As Char = "/"c

    ''' <summary>
    ''' Read in Chargement and OuvrirMail only when the user's mail type is Imap; it must already
    ''' have a mailbox selected so OuvrirMail can restore it.
    ''' </summary>
    Private m_Connexion_IMAP As Chilkat.Imap
    Public WriteOnly Property Connexion_IMAP() As Chilkat.Imap
        Set(Value As Chilkat.Imap)
            m_Connexion_IMAP = Value
        End Set
    End Property

    ''' <summary>
    ''' Used only by OuvrirMail, to bind a not-yet-retrieved Exchange row to its full message.
    ''' </summary>
    Private m_Connexion_Exchange As Microsoft.Exchange.WebServices.Data.ExchangeService
    Public WriteOnly Property Connexion_Exchagne() As Microsoft.Exchange.WebServices.Data.ExchangeService
        Set(Value As Microsoft.Exchange.WebServices.Data.ExchangeService)
            m_Connexion_Exchange = Value
        End Set
    End Property

    ''' <summary>
    ''' Required for every mail type: its user supplies the mail type, login, account address and
    ''' the messages database connection string.
    ''' </summary>
    Private m_Connexion_SQL As Defaut.tConnexion
    Public WriteOnly Property Connexion_SQL() As Defaut.tConnexion
        Set(Value As Defaut.tConnexion)
            m_Connexion_SQL = Value
        End Set

    End Property

#Region "Enum"
    Private Enum tTypeRafraichir
        Depart
        Ajouter
        Rafraichir
        Terminer
    End Enum
#End Region

    ''' <summary>
    ''' The message is kept as is; it only serves as the reference whose sender and Id drive the
    ''' filters in Chargement.
    ''' </summary>
    Public Sub New(ByVal _Message As MyMessage)
        InitializeComponent()

        m_Message = _Message
    End Sub

    ' Double les apostrophes d'une valeur placee entre quotes dans un filtre
    Private Shared Function Echapper(ByVal Valeur As Object) As String
        ' Only apostrophes are doubled, so a value such as l'ami becomes l''ami and the quoted
        ' literal stays closed; other characters reach the LIKE pattern unchanged.
        Return Replace(CStr(Valeur), "'", "''")
    End Function

    ''' <summary>
    ''' Runs once on Load: it sets the title, then builds a read-only server-mode source for the
    ''' user's mail type, sets its fixed filter and reloads before hiding the progress panel.
    ''' </summary>
    Private Sub Chargement(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' When the display name is the address itself it is shown once; otherwise name N and
            ' address M give "Messages de N [M]", and a blank address leaves just the name.
            If m_Message.Expediteur.Equals(m_Message.Expediteur_Mail) Then
                Me.Text = "Messages de " & m_Message.Expediteur
            Else
                Me.Text = "Messages de " & m_Message.Expediteur & IIf(m_Message.Expediteur_Mail.Trim = "", "", " [" & m_Message.Expediteur_Mail & "]")
            End If

            ' Each branch must set FixedFilterString before Reload, since the source is created
            ' fresh and would otherwise query every row of the class.
            Select Case m_Connexion_SQL.Utilisateur.TypeMail
                Case cls_Utilisateur.TtypeMail.Pop
                    Dim ClassInfo As XPClassInfo

                    ' Pop rows are MessageAvecDossier objects read through Session_Message, not
                    ' the Imap unit of work used by the other two types.
                    Me.Session_Message.ConnectionString = m_Connexion_SQL.str_Messages_Chaine_Connexion
                    ClassInfo = Me.Session_Message.GetClassInfo(GetType(MessageAvecDossier))

                    ' Creation de la source de donnée pour le grid
                    Me.XpServerCollectionSource_Messages = New XPServerCollectionSource(Me.Session_Message, ClassInfo)
                    Me.XpServerCollectionSource_Messages.AllowEdit = False

                    Me.gridControl_Mails.DataSource = Me.XpServerCollectionSource_Messages
                    ' A file message opened from a base message still excludes itself by Id; one
                    ' from Imap or Exchange gets no Id clause, and any other origin leaves no
                    ' filter set.
                    If m_Message.Mode = MyMessage.tMode.Fichier Then
                        Select Case m_Message.ModeOrigine
                            Case MyMessage.tMode.Base
                                ' Rows must be received under the user's login, and either come
                                ' from the sender's address into the user's account or be internal
                                ' messages whose LoginDe is that address; unfiled rows (null
                                ' Classement) are left out.
                                Me.XpServerCollectionSource_Messages.FixedFilterString = "Id <> " & m_Message.MessageId & " AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND ((Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') OR (LoginDe LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND MessageInterne=1)) AND Classement IS NOT NULL"
                            Case MyMessage.tMode.Imap, MyMessage.tMode.Exchange
                                Me.XpServerCollectionSource_Messages.FixedFilterString = "LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND ((Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') OR (LoginDe LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND MessageInterne=1)) AND Classement IS NOT NULL"
                        End Select
                    Else
                        ' Here Id is compared without quotes, unlike the Imap and Exchange
                        ' filters, which quote it.
                        Me.XpServerCollectionSource_Messages.FixedFilterString = "Id <> " & m_Message.MessageId & " AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND ((Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') OR (LoginDe LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND MessageInterne=1)) AND Classement IS NOT NULL"
                    End If

                    Me.XpServerCollectionSource_Messages.Reload()
                    Me.pan_ProgressBar.Visible = False

                Case cls_Utilisateur.TtypeMail.Imap
                    ' Taken from the live connection so group headers split the server's own
                    ' folder paths correctly.
                    _Separator_Imap = m_Connexion_IMAP.SeparatorChar

                    ' Binding the folder column to Classement lets the grid group rows by their
                    ' stored folder, which the display-text handler then renames.
                    Me.gcDossier.FieldName = "Classement"
                    Me.gcDossier.UnboundType = DevExpress.Data.UnboundColumnType.Bound

                    Dim ClassInfo As XPClassInfo

                    Me.UnitOfWork_Imap.ConnectionString = m_Connexion_SQL.str_Messages_Chaine_Connexion
                    ClassInfo = Me.UnitOfWork_Imap.GetClassInfo(GetType(MyMessage_Imap))

                    ' Creation de la source de donnée pour le grid
                    Me.XpServerCollectionSource_Messages = New XPServerCollectionSource(Me.UnitOfWork_Imap, ClassInfo)
                    Me.XpServerCollectionSource_Messages.AllowEdit = False

                    Me.gridControl_Mails.DataSource = Me.XpServerCollectionSource_Messages

                    ' The current message is excluded by Id when it came from the base or is
                    ' internal, and by _MessageID when it came from the server; unlike Pop there
                    ' is no internal-message clause.
                    If m_Message.Mode = MyMessage.tMode.Base OrElse m_Message.MessageInterne Then
                        Me.XpServerCollectionSource_Messages.FixedFilterString = "Id <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') AND Classement IS NOT NULL"
                    Else
                        If m_Message.Mode = MyMessage.tMode.Fichier Then
                            If m_Message.ModeOrigine = MyMessage.tMode.Base Then
                                Me.XpServerCollectionSource_Messages.FixedFilterString = "Id <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') AND Classement IS NOT NULL"
                            Else
                                Me.XpServerCollectionSource_Messages.FixedFilterString = "_MessageID <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') AND Classement IS NOT NULL"
                            End If
                        Else
                            ' Only a live server message drops the Classement IS NOT NULL clause,
                            ' so unfiled rows from the sender also appear.
                            Me.XpServerCollectionSource_Messages.FixedFilterString = "_MessageID <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "')"
                        End If

                    End If

                    Me.XpServerCollectionSource_Messages.Reload()

                    Me.pan_ProgressBar.Visible = False

                ' Exchange uses the same session as Imap, with its rows as MyMessage_Exchange, but
                ' keeps "/" as the separator.
                Case cls_Utilisateur.TtypeMail.Exchange
                    Me.gcDossier.FieldName = "Classement"
                    Me.gcDossier.UnboundType = DevExpress.Data.UnboundColumnType.Bound

                    Dim ClassInfo As XPClassInfo

                    Me.UnitOfWork_Imap.ConnectionString = m_Connexion_SQL.str_Messages_Chaine_Connexion
                    ClassInfo = Me.UnitOfWork_Imap.GetClassInfo(GetType(MyMessage_Exchange))

                    ' Creation de la source de donnée pour le grid
                    Me.XpServerCollectionSource_Messages = New XPServerCollectionSource(Me.UnitOfWork_Imap, ClassInfo)
                    Me.XpServerCollectionSource_Messages.AllowEdit = False

                    Me.gridControl_Mails.DataSource = Me.XpServerCollectionSource_Messages

                    ' Same choice of filter as the Imap branch, applied to MyMessage_Exchange
                    ' rows.
                    If m_Message.Mode = MyMessage.tMode.Base OrElse m_Message.MessageInterne Then
                        Me.XpServerCollectionSource_Messages.FixedFilterString = "Id <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') AND Classement IS NOT NULL"
                    Else
                        If m_Message.Mode = MyMessage.tMode.Fichier Then
                            If m_Message.ModeOrigine = MyMessage.tMode.Base Then
                                Me.XpServerCollectionSource_Messages.FixedFilterString = "Id <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') AND Classement IS NOT NULL"
                            Else
                                Me.XpServerCollectionSource_Messages.FixedFilterString = "_MessageID <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "') AND Classement IS NOT NULL"
                            End If
                        Else
                            Me.XpServerCollectionSource_Messages.FixedFilterString = "_MessageID <> '" & Echapper(m_Message.MessageId) & "' AND LoginA LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Login) & "' AND (Mail_De LIKE '" & Echapper(m_Message.Expediteur_Mail) & "' AND Compte LIKE '" & Echapper(m_Connexion_SQL.Utilisateur.Mail) & "')"
                        End If

                    End If

                    Me.XpServerCollectionSource_Messages.Reload()

                    Me.pan_ProgressBar.Visible = False

            End Select

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Chargement", MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Only the first selected row is opened; with no selection nothing happens, and errors are
    ''' reported rather than thrown.
    ''' </summary>
    Private Sub OuvrirMail(ByVal sender As Object, ByVal e As EventArgs) Handles gridView_Mails.DoubleClick
        Try
            Dim Message_Imap As MyMessage_Imap
            Dim BoiteOrigine As String
            Dim Message_Exchange As MyMessage_Exchange
            ' Vérifie si l'on a bien effectue un choix

            If gridView_Mails.SelectedRowsCount > 0 Then
                Select Case m_Connexion_SQL.Utilisateur.TypeMail
                    Case cls_Utilisateur.TtypeMail.Pop
                        Dim Message As MessageAvecDossier = gridView_Mails.GetRow(gridView_Mails.GetSelectedRows(0))

                        ' Pop messages are already stored, so they are opened by database Id
                        ' alone.
                        g_Liste_Message.Ouvrir(Message.Id, False)
                        Message = Nothing

                    Case cls_Utilisateur.TtypeMail.Imap
                        Message_Imap = gridView_Mails.GetRow(gridView_Mails.GetSelectedRows(0))
                        If Not Message_Imap Is Nothing Then
                            ' Si le message n'est pas recupere on le charge le contenu
                            If Not Message_Imap.EstRecupere Then
                                ' Affectation de la connexion imap
                                Message_Imap.Imap = m_Connexion_IMAP

                                ' Remembered so the connection ends on the mailbox it started on,
                                ' since fetching below may need to switch folders.
                                BoiteOrigine = m_Connexion_IMAP.SelectedMailbox

                                If Not Message_Imap.Classement = BoiteOrigine Then
                                    ' The Uidl is fetched as a UID (second argument True), which
                                    ' only has meaning inside the message's own folder, so that
                                    ' folder is selected first when it differs.
                                    m_Connexion_IMAP.SelectMailbox(Message_Imap.Classement)
                                End If

                                ' Recupere le message
                                Message_Imap.Recuperer_Message_Complet(m_Connexion_IMAP.FetchSingle(Message_Imap.Uidl, True))

                                ' Restores the original mailbox for the rest of the application
                                ' once the fetch is done.
                                If Not m_Connexion_IMAP.SelectedMailbox = BoiteOrigine Then
                                    m_Connexion_IMAP.SelectMailbox(BoiteOrigine)
                                End If
                            End If

                            ' The IMAP row is wrapped in a new MyMessage before being handed to
                            ' the shared message list.
                            g_Liste_Message.Ouvrir(New MyMessage(Message_Imap))
                        End If
                        Message_Imap = Nothing

                    Case cls_Utilisateur.TtypeMail.Exchange
                        Message_Exchange = gridView_Mails.GetRow(gridView_Mails.GetSelectedRows(0))
                        If Not Message_Exchange Is Nothing Then
                            ' Si le message n'est pas recupere on le charge le contenu
                            If Not Message_Exchange.EstRecupere Then
                                ' Affectation de la connexion exchange
                                Message_Exchange.ExchangeService = m_Connexion_Exchange

                                ' Recupere le message
                                Message_Exchange.Recuperer_Message_Complet(Microsoft.Exchange.WebServices.Data.EmailMessage.Bind(Message_Exchange.ExchangeService, Message_Exchange.Uidl))

                            End If

                            g_Liste_Message.Ouvrir(New MyMessage(Message_Exchange))
                        End If
                        Message_Exchange = Nothing

                End Select
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "OuvrirMail", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Only group rows are rewritten; data cells keep their default text.
    ''' </summary>
    Private Sub gridView_Mails_CustomColumnDisplayText(sender As Object, e As CustomColumnDisplayTextEventArgs) Handles gridView_Mails.CustomColumnDisplayText
        Try
            ' Changement du nom de la boite
            If gridView_Mails.IsGroupRow(e.ListSourceRowIndex) = True Then
                Dim Dossier As String = CStr(e.Value)

                ' Only the last path segment is kept, so with "/" a value "INBOX/Clients" shows
                ' "Clients", while "INBOX" alone becomes the inbox label with the user's login.
                Dim Dossiers As String() = Dossier.Split(Me._Separator_Imap)

                Dim NomDossier As String = Dossiers.Last()

                Dim result As String = NomDossier

                ' Matching is case-insensitive through ToUpper; names outside these lists are
                ' shown unchanged.
                If NomDossier.ToUpper.Equals("INBOX") Then
                    result = "Boîte de réception - " & m_Connexion_SQL.Utilisateur.Login
                ElseIf NomDossier.ToUpper.Equals("COURRIER INDESIRABLE") OrElse NomDossier.ToUpper.Equals("COURRIER INDÉSIRABLE") OrElse NomDossier.ToUpper.Equals("JUNK") OrElse NomDossier.ToUpper.Equals("SPAM") OrElse NomDossier.ToUpper.Equals("QUARANTAINE") Then
                    result = "Courrier indésirable"
                ElseIf NomDossier.ToUpper.Equals("OUTBOX") OrElse NomDossier.ToUpper.Equals("MESSAGES ENVOYÉS") OrElse NomDossier.ToUpper.Equals("MESSAGES ENVOYES") OrElse NomDossier.ToUpper.Equals("SENT") Then
                    result = "Éléments envoyés"
                ElseIf NomDossier.ToUpper.Equals("TRASH") OrElse NomDossier.ToUpper.Equals("DELETED MESSAGES") OrElse NomDossier.ToUpper.Equals("CORBEILLE") Then
                    result = "Éléments supprimés"
                ElseIf NomDossier.ToUpper.Equals("DRAFTS") OrElse NomDossier.ToUpper.Equals("DRAFT") OrElse NomDossier.ToUpper.Equals("BROUILLONS") Then
                    result = "Brouillons"
                End If

                e.DisplayText = result
            End If

        Catch ex As Exception
            ' Errors here are reported under the name "CustomColumnDisplayText" and leave the
            ' default header text in place.
            MessageErreur(ex.Message, MSG_TITLE, "CustomColumnDisplayText", MessageBoxIcon.Hand)
        End Try
    End Sub
End Class

' Shows one e-mail in the preview pane. The incoming object (an IMAP or Exchange wrapper, or an
' object used as it is) becomes _MessageCourant, and its full content is fetched if it has not
' been retrieved yet. The method then fills, in order, the date and reply banner, the recipient
' fields, the sender, the linked contact and affaire, the calendar invitation bar, the body and
' the attachments, and finally recomputes the layout. Each stage sets _Index, so an error report
' names the step that failed. When no message is passed, or the fetch fails, res stays False and
' the closing block hides the whole preview.
Imports System.Web
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit
Imports System.io
Imports DevComponents.DotNetBar

Partial Public Class Apercu_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Evènements"

#End Region

#Region "Déclaration des variables"

#End Region

#Region "Contrôles"

    ''' <summary>
    ''' Declared WithEvents so that handlers in the class can bind to their clicks; AfficherMessage
    ''' only switches their Visibility according to the calendar state of the displayed message.
    ''' </summary>
    Private WithEvents btn_Calendrier_Provisoire As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Calendrier_Refuser As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Calendrier_PropositionNouvelHoraire As DevExpress.XtraBars.BarButtonItem
    Private WithEvents btn_Calendrier_Supprimer As DevExpress.XtraBars.BarButtonItem

#End Region

#Region "Méthodes"

    ''' <summary>
    ''' Can be called from any thread. Passing Nothing (the default) clears the preview instead of
    ''' showing a message; when a message is passed, res records whether its content could be
    ''' obtained.
    ''' </summary>
    Friend Sub AfficherMessage(Optional ByVal _Message As Object = Nothing)
        Dim res As Boolean

        ' Progress marker. Each stage overwrites it before running, so the catch block can report
        ' the stage reached; for example "AfficherMessage[18]" means the failure happened while
        ' reading the attached calendar.
        Dim _Index As Integer = 0

        ' From a worker thread, the call and its argument go to the UI thread through the
        ' _AfficherMessage_Simple delegate; Control.Invoke blocks until the UI thread has run it,
        ' so callers see the preview updated on return.
        If Me.InvokeRequired Then
            _Index = 1

            Me.Invoke(_AfficherMessage_Simple, New Object() {_Message})
        Else
            Try
                _Index = 2
                ' Cleared first so that a failure at any later step leaves no message from the
                ' previous call behind.
                _MessageCourant = Nothing

                res = False

                _Index = 3

                If _Message IsNot Nothing Then

                    ' Dispatch compares simple type names, not types. IMAP and Exchange wrappers
                    ' are converted into a new MyMessage, so all later code works on one common
                    ' shape.
                    Select Case _Message.GetType.Name
                        Case GetType(MyMessage_Imap).Name
                            _MessageCourant = New MyMessage(CType(_Message, MyMessage_Imap))
                        Case GetType(MyMessage_Exchange).Name
                            _MessageCourant = New MyMessage(CType(_Message, MyMessage_Exchange))
                        Case Else
                            ' Any other object, such as an existing MyMessage, is used directly;
                            ' every later member access assumes it exposes the MyMessage members.
                            _MessageCourant = _Message
                    End Select

                    _Index = 4

                    ' Only a message whose content is already present is marked as read here; the
                    ' fetch branch below never triggers the automatic read marking.
                    If _MessageCourant.EstRecupere Then
                        res = True

                        ' The user preference decides whether simply opening a retrieved message
                        ' marks it as read.
                        If m_MesMessages.Connexion_Valnenia.Utilisateur.IndiquerMessageCommeLuAuto Then
                            _MessageCourant.DefinirCommeLu(True, True)

                            ' Update_NonLu is raised on a new thread, so handlers run off the UI
                            ' thread and must marshal any control updates themselves; the preview
                            ' does not wait for them.
                            Dim _Thread As New Threading.Thread(
                                Sub()
                                    RaiseEvent Update_NonLu()
                                End Sub)

                            _Thread.Start()
                        End If
                    Else
                        ' With Chilkat, FetchSingle's second argument True means the number is an
                        ' IMAP UID rather than a sequence number; the raw e-mail is then parsed
                        ' into _MessageCourant.
                        Dim _Message_Brut As Chilkat.Email = m_MesMessages.ConnexionIMAP.FetchSingle(CInt(_MessageCourant.Uidl), True)

                        ' If completing the message fails, res stays False, the display steps are
                        ' skipped and the cleanup block at the end hides the preview.
                        res = _MessageCourant.Recuperer_Message_Complet(_Message_Brut)
                    End If

                    _Index = 5

                    If res Then
                        ' Produces text such as the long date followed by " à 14:05", using the
                        ' current culture for the date part.
                        lblDate.Text = _MessageCourant.DateReception.ToLongDateString & " à " & Format(_MessageCourant.DateReception, "HH:mm")

                        _Index = 6

                        ' The banner is shown only for replied or forwarded messages. A
                        ' DateReponse equal to New Date (the default Date value) is treated as "no
                        ' date recorded", and the banner is then hidden.
                        Select Case _MessageCourant.MessageLu
                            Case MyMessage.tEtatMessage.MessageRepondu
                                If Not _MessageCourant.DateReponse.Equals(New Date) Then
                                    lbl_DateReponse.Text = "Vous avez répondu le " & Format(_MessageCourant.DateReponse, "dd/MM/yyyy à HH:mm") & "."
                                    lbl_DateReponse.Visible = True
                                Else
                                    lbl_DateReponse.Visible = False
                                End If
                                _Index = 7
                            Case MyMessage.tEtatMessage.MessageTransfere
                                If Not _MessageCourant.DateReponse.Equals(New Date) Then
                                    lbl_DateReponse.Text = "Vous avez transféré ce message le " & Format(_MessageCourant.DateReponse, "dd/MM/yyyy à HH:mm") & "."
                                    lbl_DateReponse.Visible = True
                                Else
                                    lbl_DateReponse.Visible = False
                                End If
                            Case Else
                                lbl_DateReponse.Visible = False
                        End Select

                        _Index = 8

                        MemoEdit_A.Text = String.Join("; ", _MessageCourant.Destinataire.Split(CType(";", Char)))
                        ' Matching the control's back colour makes the memo look like a label.
                        MemoEdit_A.BackColor = Me.BackColor
                        If MemoEdit_A.Text.Trim = "" Then
                            MemoEdit_A.Properties.AllowFocused = False
                            MemoEdit_A.Enabled = False
                        Else
                            MemoEdit_A.Properties.AllowFocused = True
                            MemoEdit_A.Enabled = True
                        End If
                        pan_OUVERTURE_A.Visible = True

                        _Index = 9

                        MemoEdit_Cc.Text = String.Join("; ", _MessageCourant.DestinataireCc.Split(CType(";", Char)))
                        MemoEdit_Cc.BackColor = Me.BackColor
                        If MemoEdit_Cc.Text.Trim = "" Then
                            MemoEdit_Cc.Properties.AllowFocused = False
                            MemoEdit_Cc.Enabled = False
                            pan_OUVERTURE_Cc.Visible = False
                        Else
                            MemoEdit_Cc.Properties.AllowFocused = True
                            MemoEdit_Cc.Enabled = True
                            pan_OUVERTURE_Cc.Visible = True
                        End If

                        _Index = 10

                        ' For a sent message the Bcc panel is hidden outright and its text is not
                        ' refreshed. The Bcc list is shown only for other messages.
                        If _MessageCourant.MailEnvoi Then
                            MemoEdit_Cci.Properties.AllowFocused = False
                            MemoEdit_Cci.Enabled = False
                            pan_OUVERTURE_Cci.Visible = False
                        Else
                            MemoEdit_Cci.Text = String.Join("; ", _MessageCourant.DestinataireCci.Split(CType(";", Char)))
                            MemoEdit_Cci.BackColor = Me.BackColor
                            If MemoEdit_Cci.Text.Trim = "" Then
                                MemoEdit_Cci.Properties.AllowFocused = False
                                MemoEdit_Cci.Enabled = False
                                pan_OUVERTURE_Cci.Visible = False
                            Else
                                MemoEdit_Cci.Properties.AllowFocused = True
                                MemoEdit_Cci.Enabled = True
                                pan_OUVERTURE_Cci.Visible = True
                            End If
                        End If

                        _Index = 11

                        ' The sender box is sized to its content but never wider than the To memo;
                        ' for example, a best width of 320 against a memo 250 wide gives 250.
                        Be_De.BackColor = Me.BackColor
                        Be_De.Text = _MessageCourant.Expediteur
                        If Be_De.CalcBestSize().Width >= MemoEdit_A.Width Then
                            Be_De.Width = MemoEdit_A.Width
                        Else
                            Be_De.Width = Be_De.CalcBestSize().Width
                        End If

                        _Index = 12

                        ' The header height depends on the panel visibilities set just above, so
                        ' this must run after the Cc and Bcc steps. The To panel is always
                        ' counted; Cc and Bcc are counted only when visible.
                        Dim _Hauteur_Totale As Integer = 0

                        _Hauteur_Totale = _Hauteur_Totale + Me.pan_OUVERTURE_A.Height

                        If Me.pan_OUVERTURE_Cc.Visible Then
                            _Hauteur_Totale = _Hauteur_Totale + Me.pan_OUVERTURE_Cc.Height
                        End If

                        If Me.pan_OUVERTURE_Cci.Visible Then
                            _Hauteur_Totale = _Hauteur_Totale + Me.pan_OUVERTURE_Cci.Height
                        End If

                        _Index = 13

                        Me.LayoutControl1.Height = Me.pan_OUVERTURE_Date.Height + Me.pan_OUVERTURE_De.Height + _Hauteur_Totale

                        lcTitle.Visible = True
                        ' The subject is wrapped in DevExpress HTML-style size and bold tags for
                        ' the title label.
                        lcTitle.Text = String.Format("<size=+7> <size=-5><b>{0}</b>", _MessageCourant.Objet)

                        _Index = 14

                        ' An IdContact of -1 means no linked contact. Otherwise the contact row is
                        ' loaded through the main connection; its display name (Affiche_Comme) is
                        ' used when non-null and non-blank, and Nom is used otherwise.
                        If _MessageCourant.IdContact <> -1 Then
                            Using _dt As New dst_Contact.CONTACTDataTable
                                Using _Ta As New dst_ContactTableAdapters.CONTACTTableAdapter
                                    _Ta.Connection = m_MesMessages.Connexion_Valnenia.Connection
                                    _Ta.FillByIdContact(_dt, _MessageCourant.IdContact)

                                    If _dt.Rows.Count > 0 Then
                                        Dim _dr_Contact As dst_Contact.CONTACTRow = _dt.Rows(0)

                                        If Not _dr_Contact.IsAffiche_CommeNull() AndAlso _dr_Contact.Affiche_Comme.Trim() <> "" Then
                                            Me.bte_Contact.Text = _dr_Contact.Affiche_Comme
                                        Else
                                            Me.bte_Contact.Text = _dr_Contact.Nom
                                        End If

                                        Me.bte_Contact.Properties.Buttons(0).Enabled = True
                                    Else
                                        ' The id points to no row, so a placeholder is shown and
                                        ' the open button is disabled.
                                        Me.bte_Contact.Text = "(Contact inconnu)"
                                        Me.bte_Contact.Properties.Buttons(0).Enabled = False
                                    End If
                                End Using
                            End Using

                            ' Either link being present makes the layout and link panel visible.
                            ' This code never hides them when both ids are -1; LayoutControlItem2
                            ' below handles that case.
                            Me.LayoutControl1.Visible = True
                            Me.pan_AffaireContact.Visible = True
                        Else
                            Me.bte_Contact.Text = ""
                            Me.bte_Contact.Properties.Buttons(0).Enabled = False
                        End If

                        _Index = 15

                        ' Same lookup pattern as the contact, with -1 meaning no linked affaire
                        ' and a placeholder for an id with no matching row.
                        If _MessageCourant.IdAffaire <> -1 Then
                            Using _dt As New dst_Affaire.AFFAIREDataTable
                                Using _Ta As New dst_AffaireTableAdapters.AFFAIRETableAdapter
                                    _Ta.Connection = m_MesMessages.Connexion_Valnenia.Connection
                                    _Ta.FillByIdAffaire(_dt, _MessageCourant.IdAffaire)

                                    If _dt.Rows.Count > 0 Then
                                        Dim _dr_Affaire As dst_Affaire.AFFAIRERow = _dt.Rows(0)

                                        Me.bte_Affaire.Text = _dr_Affaire.NomAffaire
                                        Me.bte_Affaire.Properties.Buttons(0).Enabled = True
                                    Else
                                        Me.bte_Affaire.Text = "(Affaire inconnu)"
                                        Me.bte_Affaire.Properties.Buttons(0).Enabled = False
                                    End If
                                End Using
                            End Using

                            Me.LayoutControl1.Visible = True
                            Me.pan_AffaireContact.Visible = True
                        Else
                            Me.bte_Affaire.Text = ""
                            Me.bte_Affaire.Properties.Buttons(0).Enabled = False
                        End If

                        _Index = 16

                        ' The link row is collapsed only when neither a contact nor an affaire is
                        ' linked.
                        If _MessageCourant.IdAffaire = -1 AndAlso _MessageCourant.IdContact = -1 Then
                            LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                        Else
                            LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Always
                        End If

                        _Index = 17

                        ' Every calendar state first gets the four reply buttons and no delete
                        ' button. The cases below then refine this per state; for any non-calendar
                        ' state, all calendar UI is hidden.
                        Select Case _MessageCourant.MessageLu
                            Case MyMessage.tEtatMessage.Calendrier_Accepte,
                                 MyMessage.tEtatMessage.Calendrier_Refuse,
                                 MyMessage.tEtatMessage.Calendrier_Annule,
                                 MyMessage.tEtatMessage.Calendrier_AccepteProvisoire,
                                 MyMessage.tEtatMessage.Calendrier_Envoye,
                                 MyMessage.tEtatMessage.Calendrier_ProposerAutreDate,
                                 MyMessage.tEtatMessage.Calendrier_Recu

                                btn_Calendrier_Accepter.Visibility = BarItemVisibility.Always
                                btn_Calendrier_PropositionNouvelHoraire.Visibility = BarItemVisibility.Always
                                btn_Calendrier_Provisoire.Visibility = BarItemVisibility.Always
                                btn_Calendrier_Refuser.Visibility = BarItemVisibility.Always
                                btn_Calendrier_Supprimer.Visibility = BarItemVisibility.Never

                                _Index = 18

                                If _MessageCourant.Calendrier IsNot Nothing Then
                                    If _MessageCourant.Calendrier.Events.Count > 0 Then
                                        ' Only the first VEVENT is examined; any further events in
                                        ' the calendar are ignored.
                                        Dim _Event As DDay.iCal.Event = _MessageCourant.Calendrier.Events.First()

                                        _Index = 19

                                        Select Case _MessageCourant.MessageLu
                                            Case MyMessage.tEtatMessage.Calendrier_Recu
                                                _Index = 20

                                                ' A received invitation shows the answer bar only
                                                ' while the first attendee's participation status is
                                                ' NEEDS-ACTION. Once answered, the bar and panel are
                                                ' hidden, and only the first attendee is checked.
                                                If _Event.Attendees.Count > 0 Then
                                                    Dim _Attendee As DDay.iCal.Attendee = _Event.Attendees.First()

                                                    If _Attendee.ParticipationStatus.Equals("NEEDS-ACTION") Then
                                                        ' The RSVP flag decides whether proposing a new time
                                                        ' is offered.
                                                        If _Attendee.RSVP Then
                                                            btn_Calendrier_PropositionNouvelHoraire.Visibility = BarItemVisibility.Always
                                                        Else
                                                            btn_Calendrier_PropositionNouvelHoraire.Visibility = BarItemVisibility.Never
                                                        End If

                                                        BarCalendrier.Visible = True
                                                        pan_Calendrier.Visible = True
                                                        lbl_Calendrier.Visible = False
                                                    Else
                                                        BarCalendrier.Visible = False
                                                        pan_Calendrier.Visible = False
                                                        lbl_Calendrier.Visible = False
                                                    End If
                                                Else
                                                    BarCalendrier.Visible = False
                                                    pan_Calendrier.Visible = False
                                                    lbl_Calendrier.Visible = False
                                                End If
                                            ' For a cancellation, the calendar entry to delete is
                                            ' taken from IdCalendrier; if that id is 0 or less, it
                                            ' is looked up by the event's UID in
                                            ' MESSAGE_CALENDRIER on the messages connection.
                                            Case MyMessage.tEtatMessage.Calendrier_Annule
                                                _Index = 21

                                                Dim _Id_Calendrier As Integer = _MessageCourant.IdCalendrier

                                                If _Id_Calendrier <= 0 Then
                                                    Dim _Uid_Property As DDay.iCal.CalendarProperty = Fonctions.RecuperePropriete(_Event, "UID")

                                                    If _Uid_Property IsNot Nothing Then
                                                        Dim _Uid As String = _Uid_Property.Value.ToString

                                                        Using _dt As New dst_Messages.MESSAGE_CALENDRIERDataTable
                                                            Using _Ta As New dst_MessagesTableAdapters.MESSAGE_CALENDRIERTableAdapter
                                                                _Ta.Connection = m_MesMessages.Connexion_Valnenia.Messages_Connection
                                                                ' The adapter is disposed right after filling; the
                                                                ' rows remain in _dt, which is read after the inner
                                                                ' Using block.
                                                                _Ta.FillByUid(_dt, _Uid)
                                                            End Using

                                                            If _dt.Rows.Count > 0 Then
                                                                _Id_Calendrier = _dt(0).Id_Calendrier
                                                            End If
                                                        End Using
                                                    End If
                                                End If

                                                pan_Calendrier.Visible = True
                                                lbl_Calendrier.Visible = False

                                                ' When an entry is found, only the Delete button is
                                                ' offered, and the id is saved on the message
                                                ' through Enregistrer, so later displays skip the
                                                ' UID lookup. With no entry, the panel stays visible
                                                ' but the bar is hidden.
                                                If _Id_Calendrier > 0 Then
                                                    BarCalendrier.Visible = True
                                                    btn_Calendrier_Accepter.Visibility = BarItemVisibility.Never
                                                    btn_Calendrier_PropositionNouvelHoraire.Visibility = BarItemVisibility.Never
                                                    btn_Calendrier_Provisoire.Visibility = BarItemVisibility.Never
                                                    btn_Calendrier_Refuser.Visibility = BarItemVisibility.Never
                                                    btn_Calendrier_Supprimer.Visibility = BarItemVisibility.Always

                                                    _MessageCourant.IdCalendrier = _Id_Calendrier
                                                    _MessageCourant.Enregistrer()
                                                Else
                                                    BarCalendrier.Visible = False
                                                End If
                                            ' Replies to an invitation show a status sentence
                                            ' naming the sender instead of the action bar.
                                            Case MyMessage.tEtatMessage.Calendrier_Accepte,
                                                 MyMessage.tEtatMessage.Calendrier_AccepteProvisoire,
                                                 MyMessage.tEtatMessage.Calendrier_Refuse,
                                                 MyMessage.tEtatMessage.Calendrier_ProposerAutreDate
                                                _Index = 22

                                                pan_Calendrier.Visible = True
                                                lbl_Calendrier.Visible = True
                                                BarCalendrier.Visible = False

                                                Select Case _MessageCourant.MessageLu
                                                    Case MyMessage.tEtatMessage.Calendrier_Accepte
                                                        lbl_Calendrier.Text = _MessageCourant.Expediteur & " a accepté."
                                                    Case MyMessage.tEtatMessage.Calendrier_AccepteProvisoire
                                                        lbl_Calendrier.Text = _MessageCourant.Expediteur & " a accepté provisoirement."
                                                    Case MyMessage.tEtatMessage.Calendrier_Refuse
                                                        lbl_Calendrier.Text = _MessageCourant.Expediteur & " a refusé."
                                                    Case MyMessage.tEtatMessage.Calendrier_ProposerAutreDate
                                                        lbl_Calendrier.Text = _MessageCourant.Expediteur & " a accepté provisoirement et proposé une nouvelle heure de réunion."
                                                End Select
                                        End Select

                                        _Index = 23

                                        ' Event details are drawn for every calendar state that
                                        ' has an event, after the bar and label have been decided.
                                        AfficherInformationsCalendrier(_Event)
                                    Else
                                        _Index = 24

                                        BarCalendrier.Visible = False
                                        pan_Calendrier.Visible = False
                                        lbl_Calendrier.Visible = False
                                    End If
                                Else
                                    _Index = 25

                                    BarCalendrier.Visible = False
                                    pan_Calendrier.Visible = False
                                    lbl_Calendrier.Visible = False
                                End If
                            Case Else
                                _Index = 26

                                BarCalendrier.Visible = False
                                pan_Calendrier.Visible = False
                                lbl_Calendrier.Visible = False
                        End Select

                        _Index = 27

                        ' A blank body clears the editor. Otherwise the body type decides how it
                        ' is loaded: RTF, HTML, or plain text.
                        If _MessageCourant.Message.Trim <> "" Then
                            _Index = 28

                            Select Case _MessageCourant.TypeTexte
                                Case MyMessage.tTypeTexte.RTF
                                    _Index = 29

                                    ' The RTF passes through ExporterRtfenHtmlsansimage, and only
                                    ' the StringRtf part of its result is shown.
                                    Dim _Conv As Fonctions.tRetourConversion = Fonctions.ExporterRtfenHtmlsansimage(_MessageCourant.Message)

                                    Me.RichEditControl_Message.RtfText = _Conv.StringRtf
                                Case MyMessage.tTypeTexte.Html
                                    _Index = 30

                                    ' HTML with content already loaded, or a user who
                                    ' auto-downloads images, is rendered through ChargerMessage,
                                    ' and the "show images" button is hidden.
                                    If _MessageCourant.ContenuCharge Then
                                        ChargerMessage()
                                        btn_AfficherImages.Visible = False
                                    Else
                                        If m_MesMessages.Connexion_Valnenia.Utilisateur.TelechargerImageAuto Then
                                            ' Recording the loaded state (SetContenuCharge) makes
                                            ' the next display of this message take the
                                            ' ContenuCharge branch directly.
                                            _MessageCourant.SetContenuCharge(True, True)
                                            ChargerMessage()
                                            btn_AfficherImages.Visible = False
                                        Else
                                            ' The "show images" button is offered only when the
                                            ' message has related content that could be loaded.
                                            If _MessageCourant.RelatedContent Then
                                                btn_AfficherImages.Visible = True
                                            Else
                                                btn_AfficherImages.Visible = False
                                            End If

                                            ' The custom URI service is switched off before
                                            ' setting HtmlText, so the raw HTML is loaded without
                                            ' resolving its images.
                                            If _CustomUriService IsNot Nothing Then
                                                _CustomUriService.Desactiver()
                                            End If

                                            Me.RichEditControl_Message.HtmlText = _MessageCourant.Message
                                        End If
                                    End If
                                Case MyMessage.tTypeTexte.Texte
                                    _Index = 31

                                    ' Plain text goes straight into Text, so no markup is
                                    ' interpreted.
                                    Me.RichEditControl_Message.Text = _MessageCourant.Message

                                    btn_AfficherImages.Visible = False
                            End Select
                        Else
                            _Index = 32

                            Me.RichEditControl_Message.Text = ""

                            btn_AfficherImages.Visible = False
                        End If

                        _Index = 33

                        ' The attachment manager is created once, bound to ListViewExPj and
                        ' ImageList, and is emptied on every display so files from the previous
                        ' message do not remain.
                        If _GestionPJ Is Nothing Then
                            _GestionPJ = New GestionPiecesJointes(ListViewExPj, ImageList)
                        End If

                        If _GestionPJ IsNot Nothing Then
                            _GestionPJ.Vider()
                        End If

                        If _MessageCourant.PossedePJ Then
                            _Index = 34

                            ' When PossedePJ is set but Recuperer_PJ returns an empty list, the
                            ' list is only resized instead of filled.
                            Dim _ListePJ As List(Of PiecesJointe) = _MessageCourant.Recuperer_PJ()

                            If _ListePJ.Count > 0 Then
                                For Each _PJ As PiecesJointe In _ListePJ
                                    If _GestionPJ IsNot Nothing Then
                                        ' The second argument False is passed for every attachment
                                        ' of a received message.
                                        _GestionPJ.AjouterFichier(_PJ, False)
                                    End If
                                Next
                            Else
                                If _GestionPJ IsNot Nothing Then
                                    _GestionPJ.RedimensionnerListePJ()
                                End If
                            End If
                        End If

                        _Index = 35

                        If _GestionPJ IsNot Nothing Then
                            ' Runs after all files are added, so the attachment pane layout
                            ' reflects the final list.
                            _GestionPJ.GererAffichage()
                        End If

                        _Index = 36

                        ' Whenever the attachment pane ends up visible, the message checkbox and
                        ' its backing field _EstCoche are set together to True.
                        If pan_PJs.Visible Then
                            _EstCoche = True
                            chk_Message.Checked = _EstCoche
                        End If

                        _Index = 37

                        ' Runs after the attachment pane is settled, since it also depends on
                        ' pan_PJs.
                        GererAffichageApercuFichier()

                        Me.LayoutControl1.Visible = True
                        Me.pan_Destinataires.Visible = True
                    End If
                Else
                    '27/10/2015 modif pour le volet aperçu message
                    _Index = 38

                    ' Path for Nothing: no header or body is filled, res stays False, and the
                    ' cleanup block below hides the preview; only the attachment checkbox and file
                    ' preview are updated, and the title is hidden.
                    If pan_PJs.Visible Then
                        _EstCoche = True
                        chk_Message.Checked = _EstCoche
                    End If

                    _Index = 39

                    GererAffichageApercuFichier()
                    lcTitle.Visible = False
                End If

                _Index = 40

                ' Reached when nothing was passed or when fetching the full message failed: every
                ' message area is hidden and emptied, and HtmlText is cleared.
                If res = False Then
                    Me.LayoutControl1.Visible = False
                    Me.LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    Me.pan_Destinataires.Visible = False
                    Me.pan_PJs.Visible = False
                    Me.ListViewExPj.Items.Clear()
                    Me.btn_AfficherImages.Visible = False
                    Me.RichEditControl_Message.HtmlText = ""
                End If

                _Index = 41

                ' The size handler is called directly with Nothing arguments to re-flow the layout
                ' after the visibility changes; it must not rely on its sender or event arguments.
                ApercuMessage_SizeChanged(Nothing, Nothing)
            Catch ex As Exception
                ' Errors are shown with the step reached, such as "AfficherMessage[29]", and are
                ' not rethrown; controls filled before the failure keep their new values.
                Fonctions.MessageErreur(ex.Message, MSG_TITLE, "AfficherMessage[" & _Index & "]", MessageBoxIcon.Hand)
            End Try
        End If
    End Sub

#End Region
End Class

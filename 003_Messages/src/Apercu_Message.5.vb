Imports DevExpress.XtraEditors
Imports DevExpress.XtraRichEdit

Partial Public Class Apercu_Message
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private WithEvents lbl_Calendrier_Emplacement_Valeur As LabelControl
    Private WithEvents lbl_Calendrier_Date_Valeur As LabelControl

#Region "Variables privées"
    ' Gestion des messagesen memoire

#End Region

#Region "Délégués"

    ''' <summary>
    ''' The third argument is NePasEnvoyer when no dialog was shown, and Aucun for display and
    ''' delete actions.
    ''' </summary>
    Public Delegate Sub Action_CalendrierEventHandler(ByVal _Message As MyMessage, ByVal _Action As Defaut.tAction_Calendrier, ByVal _ModeReponse As frm_CalendrierRepondre.tReponse)
    Private Delegate Sub AfficherMessage_Groupe(ByVal _Messages As List(Of Object))
    Private Delegate Sub AfficherMessage_Simple(ByVal _Message As Object)
    Public Delegate Sub MessageChargeEventHandler(ByVal _MessageID As String)
    Public Delegate Sub NouveauMessageEventHandler(ByVal _Adresse As String)
    Public Delegate Sub Update_NonLuEventHandler()

#End Region

#Region "Private"


#Region "Gestion des événements invités"


    ''' <summary>
    ''' Fills the date and location labels of an invitation. Only the first recurrence rule is
    ''' described. Any exception is reported through MessageErreur. The location label is set last,
    ''' so an error while building the date leaves it unchanged.
    ''' </summary>
    Private Sub AfficherInformationsCalendrier(ByVal _Evenement As DDay.iCal.Event)


        Try
            ' Date de l'événement
            If _Evenement.RecurrenceRules.Count > 0 Then

                Dim _RecurrencePattern As DDay.iCal.RecurrencePattern = _Evenement.RecurrenceRules.First
                Dim _Periodicite As String = "A lieu"

                ' The text is built by appending fragments in a fixed order: frequency, days or
                ' months, start date, end date, hours. Changing the order changes the sentence.
                ' Hourly, minutely and secondly frequencies add no fragment here, giving "A lieu à
                ' compter du ...".
                Select Case _RecurrencePattern.Frequency
                    Case DDay.iCal.FrequencyType.Daily
                        ' Example: Interval 1 gives "A lieu tous les jours ", Interval 3 gives "A
                        ' lieu tous les 3 jours ".
                        If _RecurrencePattern.Interval = 1 Then
                            _Periodicite &= " tous les jours "
                        Else
                            _Periodicite &= " tous les " & _RecurrencePattern.Interval & " jours "
                        End If

                    Case DDay.iCal.FrequencyType.Monthly

                        Dim _Compteur As Integer
                        ' ByMonthDay takes precedence over ByDay. When both are present, only the
                        ' month days are listed.
                        If _RecurrencePattern.ByMonthDay.Count > 0 Then

                            _Compteur = 0

                            ' The first item gets the " le " prefix and later items only a comma,
                            ' with no space. Example: 1 and 15 give " le 1,15".
                            For Each _jour In _RecurrencePattern.ByMonthDay
                                If _Compteur = 0 Then
                                    _Periodicite &= " le " & _jour
                                Else
                                    _Periodicite &= "," & _jour
                                End If
                                _Compteur += 1
                            Next

                        ElseIf _RecurrencePattern.ByDay.Count > 0 Then

                            _Compteur = 0

                            For Each _jour As DDay.iCal.WeekDay In _RecurrencePattern.ByDay

                                Select Case _jour.DayOfWeek
                                    Case DayOfWeek.Monday
                                        If _Compteur = 0 Then
                                            _Periodicite &= " le lundi"
                                        Else
                                            _Periodicite &= ",lundi"
                                        End If

                                    Case DayOfWeek.Tuesday
                                        If _Compteur = 0 Then
                                            _Periodicite &= " le mardi"
                                        Else
                                            _Periodicite &= ",mardi"
                                        End If

                                    Case DayOfWeek.Wednesday
                                        If _Compteur = 0 Then
                                            _Periodicite &= " le mercredi"
                                        Else
                                            _Periodicite &= ",mercredi"
                                        End If

                                    Case DayOfWeek.Thursday
                                        If _Compteur = 0 Then
                                            _Periodicite &= " le jeudi"
                                        Else
                                            _Periodicite &= ",jeudi"
                                        End If

                                    Case DayOfWeek.Friday
                                        If _Compteur = 0 Then
                                            _Periodicite &= " le vendredi"
                                        Else
                                            _Periodicite &= ",vendredi"
                                        End If

                                    Case DayOfWeek.Saturday
                                        If _Compteur = 0 Then
                                            _Periodicite &= " le samedi"
                                        Else
                                            _Periodicite &= ",samedi"
                                        End If

                                    Case DayOfWeek.Sunday
                                        If _Compteur = 0 Then
                                            _Periodicite &= " le dimanche"
                                        Else
                                            _Periodicite &= ",dimanche"
                                        End If

                                End Select

                                _Compteur += 1

                            Next

                        End If

                        ' This fragment is appended even when Interval is 1. Example: " le 1,15
                        ' tous les 1 mois ".
                        _Periodicite &= " tous les " & _RecurrencePattern.Interval & " mois "


                    Case DDay.iCal.FrequencyType.Weekly

                        ' With Interval 1 the day names follow " chaque " directly, giving "A lieu
                        ' chaque lundi,mercredi". Otherwise the result reads "toutes les 2
                        ' semaines le lundi".
                        Select Case _RecurrencePattern.Interval
                            Case 1
                                _Periodicite &= " chaque "

                            Case Else
                                _Periodicite &= " toutes les " & _RecurrencePattern.Interval & " semaines le "

                        End Select

                        Dim _Compteur As Integer = 0

                        ' With no ByDay entries the sentence stops at " chaque " or " le " before
                        ' the start date.
                        If _RecurrencePattern.ByDay.Count > 0 Then
                            For Each _jour As DDay.iCal.WeekDay In _RecurrencePattern.ByDay

                                Select Case _jour.DayOfWeek
                                    Case DayOfWeek.Monday
                                        If _Compteur = 0 Then
                                            _Periodicite &= "lundi"
                                        Else
                                            _Periodicite &= ",lundi"
                                        End If

                                    Case DayOfWeek.Tuesday
                                        If _Compteur = 0 Then
                                            _Periodicite &= "mardi"
                                        Else
                                            _Periodicite &= ",mardi"
                                        End If

                                    Case DayOfWeek.Wednesday
                                        If _Compteur = 0 Then
                                            _Periodicite &= "mercredi"
                                        Else
                                            _Periodicite &= ",mercredi"
                                        End If

                                    Case DayOfWeek.Thursday
                                        If _Compteur = 0 Then
                                            _Periodicite &= "jeudi"
                                        Else
                                            _Periodicite &= ",jeudi"
                                        End If

                                    Case DayOfWeek.Friday
                                        If _Compteur = 0 Then
                                            _Periodicite &= "vendredi"
                                        Else
                                            _Periodicite &= ",vendredi"
                                        End If

                                    Case DayOfWeek.Saturday
                                        If _Compteur = 0 Then
                                            _Periodicite &= "samedi"
                                        Else
                                            _Periodicite &= ",samedi"
                                        End If

                                    Case DayOfWeek.Sunday
                                        If _Compteur = 0 Then
                                            _Periodicite &= "dimanche"
                                        Else
                                            _Periodicite &= ",dimanche"
                                        End If

                                End Select

                                _Compteur += 1

                            Next

                        End If


                    Case DDay.iCal.FrequencyType.Yearly

                        Select Case _RecurrencePattern.Interval
                            Case 1
                                _Periodicite &= " chaque année "

                            Case Else
                                _Periodicite &= " tous les " & _RecurrencePattern.Interval & " ans "

                        End Select


                        ' Example: Interval 1, ByMonthDay 14 and ByMonth 7 give "A lieu chaque
                        ' année le 14 juillet".
                        Dim _Compteur As Integer
                        If _RecurrencePattern.ByMonthDay.Count > 0 Then

                            _Compteur = 0

                            For Each _jour In _RecurrencePattern.ByMonthDay
                                If _Compteur = 0 Then
                                    _Periodicite &= "le " & _jour
                                Else
                                    _Periodicite &= "," & _jour
                                End If
                                _Compteur += 1
                            Next

                        End If

                        If _RecurrencePattern.ByMonth.Count > 0 Then

                            _Compteur = 0

                            For Each _mois In _RecurrencePattern.ByMonth

                                ' Month numbers outside 1 to 12 match no case and add nothing, but
                                ' they still advance the counter. A following month then gets a
                                ' leading comma.
                                Select Case _mois
                                    Case 1
                                        If _Compteur = 0 Then
                                            _Periodicite &= " janvier"
                                        Else
                                            _Periodicite &= ",janvier"
                                        End If

                                    Case 2
                                        If _Compteur = 0 Then
                                            _Periodicite &= " février"
                                        Else
                                            _Periodicite &= ",février"
                                        End If

                                    Case 3
                                        If _Compteur = 0 Then
                                            _Periodicite &= " mars"
                                        Else
                                            _Periodicite &= ",mars"
                                        End If

                                    Case 4
                                        If _Compteur = 0 Then
                                            _Periodicite &= " avril"
                                        Else
                                            _Periodicite &= ",avril"
                                        End If

                                    Case 5
                                        If _Compteur = 0 Then
                                            _Periodicite &= " mai"
                                        Else
                                            _Periodicite &= ",mai"
                                        End If

                                    Case 6
                                        If _Compteur = 0 Then
                                            _Periodicite &= " juin"
                                        Else
                                            _Periodicite &= ",juin"
                                        End If

                                    Case 7
                                        If _Compteur = 0 Then
                                            _Periodicite &= " juillet"
                                        Else
                                            _Periodicite &= ",juillet"
                                        End If

                                    Case 8
                                        If _Compteur = 0 Then
                                            _Periodicite &= " août"
                                        Else
                                            _Periodicite &= ",août"
                                        End If

                                    Case 9
                                        If _Compteur = 0 Then
                                            _Periodicite &= " septembre"
                                        Else
                                            _Periodicite &= ",septembre"
                                        End If

                                    Case 10
                                        If _Compteur = 0 Then
                                            _Periodicite &= " octobre"
                                        Else
                                            _Periodicite &= ",octobre"
                                        End If

                                    Case 11
                                        If _Compteur = 0 Then
                                            _Periodicite &= " novembre"
                                        Else
                                            _Periodicite &= ",novembre"
                                        End If

                                    Case 12
                                        If _Compteur = 0 Then
                                            _Periodicite &= " décembre"
                                        Else
                                            _Periodicite &= ",décembre"
                                        End If

                                End Select

                                _Compteur += 1

                            Next

                        End If

                End Select

                ' Both ToShortDateString and ToLongDateString use the current culture. Hours use
                ' the 24-hour "HH:mm" pattern.
                _Periodicite &= " à compter du " & _Evenement.Start.Date.ToShortDateString

                ' New Date is midnight on 1/1/0001, so Until counts as set only when its date is
                ' later than that. A set Until wins over Count, and when neither is set no end
                ' date is written.
                If _RecurrencePattern.Until.Date > New Date Then

                    _Periodicite &= " jusqu'au " & _RecurrencePattern.Until.Date.ToShortDateString

                ElseIf _RecurrencePattern.Count > 0 Then

                    ' The end date is the start plus (Count - 1) intervals of the frequency. Example:
                    ' weekly with Count 5 and interval 1 starting 03/02 gives 03/02 + 28 days. Other
                    ' frequencies leave Date.MinValue.
                    Dim _Date_Fin As Date = Date.MinValue

                    Select Case _RecurrencePattern.Frequency
                        Case DDay.iCal.FrequencyType.Daily
                            _Date_Fin = _Evenement.Start.Date.AddDays((_RecurrencePattern.Count - 1) * _RecurrencePattern.Interval)

                        Case DDay.iCal.FrequencyType.Weekly
                            _Date_Fin = _Evenement.Start.Date.AddDays((_RecurrencePattern.Count - 1) * _RecurrencePattern.Interval * 7)

                        Case DDay.iCal.FrequencyType.Monthly
                            _Date_Fin = _Evenement.Start.Date.AddMonths((_RecurrencePattern.Count - 1) * _RecurrencePattern.Interval)

                        Case DDay.iCal.FrequencyType.Yearly
                            _Date_Fin = _Evenement.Start.Date.AddYears((_RecurrencePattern.Count - 1) * _RecurrencePattern.Interval)

                    End Select

                    _Periodicite &= " jusqu'au " & _Date_Fin.ToShortDateString

                End If

                ' The hours come from the first occurrence's Start and End and are the same for
                ' every recurrence.
                _Periodicite &= " de " & _Evenement.Start.ToString("HH:mm") & " à " & _Evenement.End.ToString("HH:mm")

                lbl_Calendrier_Date_Valeur.Text = _Periodicite


            Else
                If _Evenement.IsAllDay Then
                    lbl_Calendrier_Date_Valeur.Text = _Evenement.Start.Date.ToLongDateString & " (journée entière)"

                Else
                    Dim _EvenementSurJournee As DDay.iCal.CalendarProperty = RecuperePropriete(_Evenement, "X-MICROSOFT-CDO-ALLDAYEVENT")

                    ' Some invitations mark all-day events only through this property. The
                    ' comparison with "TRUE" is case-sensitive, so "true" falls through to the
                    ' timed display. The property is checked for Nothing before its value is read.
                    If Not _EvenementSurJournee Is Nothing AndAlso _EvenementSurJournee.Value.Equals("TRUE") Then
                        lbl_Calendrier_Date_Valeur.Text = _Evenement.Start.Date.ToLongDateString & " (journée entière)"
                    Else
                        Dim EvenementSurMemeJour As Boolean = True

                        ' A same-day event shows one date with two hours. Otherwise both ends show
                        ' a full date and hour.
                        If _Evenement.Start.Date.CompareTo(_Evenement.End.Date) = 0 Then
                            EvenementSurMemeJour = True
                        Else
                            EvenementSurMemeJour = False
                        End If

                        If EvenementSurMemeJour Then
                            lbl_Calendrier_Date_Valeur.Text = _Evenement.Start.Date.ToLongDateString & " de " & _Evenement.Start.ToString("HH:mm") & " à " & _Evenement.End.ToString("HH:mm")
                        Else
                            lbl_Calendrier_Date_Valeur.Text = _Evenement.Start.Date.ToLongDateString & " " & _Evenement.Start.ToString("HH:mm") & " à " & _Evenement.End.Date.ToLongDateString & " " & _Evenement.End.ToString("HH:mm")
                        End If
                    End If
                End If

            End If

            ' Emplacement
            lbl_Calendrier_Emplacement_Valeur.Text = _Evenement.Location

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "AfficherInformationsCalendrier", MessageBoxIcon.Hand)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Chooses between the message body and the attachment preview; exactly one of the two is
    ''' visible afterwards. Whenever the body is shown, the preview gets a new empty list, so it
    ''' keeps no attachments from an earlier selection.
    ''' </summary>
    Private Sub GererAffichageApercuFichier()

        Try

            If _MessageCourant Is Nothing Then

                RichEditControl_Message.Visible = True
                btn_AfficherImages.Visible = False

                Apercu_Fichier.Visible = False
                Apercu_Fichier.PiecesJointes = New List(Of Messages.PiecesJointe)

            Else

                ' With the attachment preview disabled for the user, the body is always shown,
                ' whatever the flat-display flag or the attachment panel state.
                If m_MesMessages.Connexion_Valnenia.Utilisateur.ActiverApercuPJ Then
                    ' Si affichage messages à plat
                    If _EstCoche Then
                        ' On réaffiche le contenu du message

                        RichEditControl_Message.Visible = True

                        ' On regarde si on affiche la bar des images bloquées 
                        If _MessageCourant.RelatedContent AndAlso Not _MessageCourant.ContenuCharge Then
                            ' The images button is shown only when the message has related content
                            ' that has not been loaded yet.
                            btn_AfficherImages.Visible = True

                        Else
                            btn_AfficherImages.Visible = False

                        End If

                        Apercu_Fichier.Visible = False
                        Apercu_Fichier.PiecesJointes = New List(Of Messages.PiecesJointe)

                    ElseIf pan_PJs.Visible Then 'Si les pieces jointes sont afficher
                        Dim _Listes_PJ As List(Of Messages.PiecesJointe) = New List(Of Messages.PiecesJointe)
                        ' Attachments are passed in the order of ListViewExPj.SelectedItems.
                        For _IndexItem As Integer = 0 To ListViewExPj.SelectedItems.Count - 1
                            _Listes_PJ.Add(CType(ListViewExPj.SelectedItems(_IndexItem).Tag, Messages.PiecesJointe))
                        Next

                        Apercu_Fichier.Visible = True
                        Apercu_Fichier.PiecesJointes = _Listes_PJ

                        RichEditControl_Message.Visible = False
                        btn_AfficherImages.Visible = False

                    Else
                        ' On réaffiche le contenu du message

                        RichEditControl_Message.Visible = True

                        ' On regarde si on affiche la bar des images bloquées 
                        If _MessageCourant.RelatedContent AndAlso Not _MessageCourant.ContenuCharge Then
                            btn_AfficherImages.Visible = True

                        Else
                            btn_AfficherImages.Visible = False

                        End If

                        Apercu_Fichier.Visible = False
                        Apercu_Fichier.PiecesJointes = New List(Of Messages.PiecesJointe)

                    End If

                Else
                    RichEditControl_Message.Visible = True

                    ' On regarde si on affiche la bar des images bloquées 
                    If Not _MessageCourant.ContenuCharge AndAlso _MessageCourant.RelatedContent Then
                        btn_AfficherImages.Visible = True

                    Else
                        btn_AfficherImages.Visible = False

                    End If

                    Apercu_Fichier.Visible = False
                    Apercu_Fichier.PiecesJointes = New List(Of Messages.PiecesJointe)

                End If


            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "GererAffichageApercuFichier", MessageBoxIcon.Hand)
        End Try

    End Sub

#End Region

#Region "Gestion des contacts"

    Private Sub AjouterSelectionAuxContacts_A(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The selected text is trimmed before it is added. A blank or whitespace-only selection
        ' adds nothing.
        Dim TexteSelectionne As String = MemoEdit_A.SelectedText
        If Not TexteSelectionne.Trim.Equals("") Then
            g_Liste_Message.AjouterNouveauContact(TexteSelectionne.Trim)
        End If

    End Sub

    Private Sub AjouterSelectionAuxContacts_Cc(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TexteSelectionne As String = MemoEdit_Cc.SelectedText
        If Not TexteSelectionne.Trim.Equals("") Then
            g_Liste_Message.AjouterNouveauContact(TexteSelectionne.Trim)
        End If

    End Sub

    Private Sub AjouterSelectionAuxContacts_Cci(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TexteSelectionne As String = MemoEdit_Cci.SelectedText
        If Not TexteSelectionne.Trim.Equals("") Then
            g_Liste_Message.AjouterNouveauContact(TexteSelectionne.Trim)
        End If

    End Sub

    Private Sub AjouterSelectionAuxContacts_De(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Uses the sender address of the current message rather than a selection.
        Dim TexteSelectionne As String = _MessageCourant.Expediteur_Mail
        If Not TexteSelectionne.Trim.Equals("") Then
            g_Liste_Message.AjouterNouveauContact(TexteSelectionne.Trim)
        End If

    End Sub

#End Region

#Region "Calendrier"

    ' Evènement 

#Region "Repondre à un calendrier"

    ''' <summary>
    ''' Decides whether the reply dialog is shown, based on the RSVP flag of the first attendee of
    ''' the first event. Any exception returns False, including a Nothing message or calendar, or an
    ''' empty Events or Attendees sequence. The callers then raise the action with NePasEnvoyer
    ''' without asking the user.
    ''' </summary>
    Private Function OuvrirFenetre() As Boolean
        Try

            ' This check only catches a Nothing first entry. An empty collection throws instead
            ' and ends in the Catch.
            If Not _MessageCourant.Calendrier.Events.First Is Nothing Then
                Dim _Attendee As DDay.iCal.Attendee = _MessageCourant.Calendrier.Events.First().Attendees.First
                If Not _Attendee Is Nothing Then
                    Return _Attendee.RSVP
                Else
                    Return True
                End If
            Else
                Return True
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    ' Lance la fenetre de selection du reponse
    Private Function RecupererModeReponse(ByVal _Mode As frm_CalendrierRepondre.tModeReponse) As frm_CalendrierRepondre.tReponse


        Try

            Using _Fenetre As New frm_CalendrierRepondre(_Mode)
                If _Fenetre.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Return _Fenetre.Reponse
                Else
                    Return frm_CalendrierRepondre.tReponse.Aucun
                End If
            End Using

        Catch ex As Exception

        End Try

        Return frm_CalendrierRepondre.tReponse.Aucun

    End Function

    ' Accepter
    Private Sub Accepter_Calendrier(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Calendrier_Accepter.ItemClick

        Try

            ' When no reply is requested, the action is still raised, with NePasEnvoyer and
            ' without asking the user.
            If OuvrirFenetre() Then

                Dim _ModeReponse As frm_CalendrierRepondre.tReponse = RecupererModeReponse(frm_CalendrierRepondre.tModeReponse.Accepter)

                ' A cancelled dialog raises nothing, so the invitation keeps its current state.
                If _ModeReponse <> frm_CalendrierRepondre.tReponse.Aucun Then
                    RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.Accepter, _ModeReponse)
                End If
            Else
                RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.Accepter, frm_CalendrierRepondre.tReponse.NePasEnvoyer)


            End If


        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Accepter_Calendrier", MessageBoxIcon.Hand)
        End Try

    End Sub

    ' Provisoire
    Private Sub Calendrier_Provisoire(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Calendrier_Provisoire.ItemClick

        Try
            If OuvrirFenetre() Then
                ' Same flow as Accepter_Calendrier, with the tentative mode.
                Dim _ModeReponse As frm_CalendrierRepondre.tReponse = RecupererModeReponse(frm_CalendrierRepondre.tModeReponse.Provisoire)

                If _ModeReponse <> frm_CalendrierRepondre.tReponse.Aucun Then
                    RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.AccepterProvisoire, _ModeReponse)
                End If
            Else
                RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.AccepterProvisoire, frm_CalendrierRepondre.tReponse.NePasEnvoyer)

            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Calendrier_Provisoire", MessageBoxIcon.Hand)

        End Try

    End Sub

    ' Refuser
    Private Sub Calendrier_Refuser(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Calendrier_Refuser.ItemClick

        Try
            If OuvrirFenetre() Then

                ' Same flow as Accepter_Calendrier, with the decline mode.
                Dim _ModeReponse As frm_CalendrierRepondre.tReponse = RecupererModeReponse(frm_CalendrierRepondre.tModeReponse.Refuser)
                If _ModeReponse <> frm_CalendrierRepondre.tReponse.Aucun Then
                    RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.Refuser, _ModeReponse)
                End If
            Else
                RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.Refuser, frm_CalendrierRepondre.tReponse.NePasEnvoyer)

            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Calendrier_Refuser", MessageBoxIcon.Hand)

        End Try

    End Sub

#End Region

#Region "Proposer un nouvel horaire"

    ' Proposer un nouvel horaire (Modifier l'heure et renvoyer)
    Private Sub Calendrier_ProposerNouvelHoraire(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Calendrier_PropositionNouvelHoraire.ItemClick

        Try
            ' The proposal dialog is seeded with the first event only.
            Dim _Evenement As DDay.iCal.Event = _MessageCourant.Calendrier.Events.First

            If Not _Evenement Is Nothing Then

                Using _Fenetre As New frm_Calendrier_ProposerNouvelHoraire(_Evenement)
                    If _Fenetre.ShowDialog() = Windows.Forms.DialogResult.OK Then

                        Dim _NouvelEvenement As New DDay.iCal.Event

                        _NouvelEvenement.Start = New DDay.iCal.iCalDateTime(_Fenetre.Nouvelle_Heure_Debut)
                        _NouvelEvenement.End = New DDay.iCal.iCalDateTime(_Fenetre.Nouvelle_Heure_Fin)

                        ' The proposal is appended to the current message's own calendar, so
                        ' Action_Calendrier handlers find it in _MessageCourant rather than in a
                        ' parameter. Every confirmed dialog adds one more event to the same
                        ' calendar. The new event carries only Start and End.
                        _MessageCourant.Calendrier.Events.Add(_NouvelEvenement)

                        ' The reply mode is always Modifier here. The reply dialog of the other
                        ' actions is not shown.
                        RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.Proposer, frm_CalendrierRepondre.tReponse.Modifier)

                    End If
                End Using

            End If


        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Calendrier_ProposerNouvelHoraire", MessageBoxIcon.Hand)

        End Try

    End Sub

#End Region

#Region "Afficher le calendrier ou le supprimer de la base de données"

    ' Afficher le calendrier
    Private Sub Calendrier_AfficherCalendrier(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Calendrier_Calendrier.ItemClick

        Try

            ' Display is requested only when the message carries a parsed calendar.
            If Not _MessageCourant.Calendrier Is Nothing Then
                RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.Calendrier, frm_CalendrierRepondre.tReponse.Aucun)
            End If

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Calendrier_AfficherCalendrier", MessageBoxIcon.Hand)
        End Try

    End Sub

    ' Supprimer le calendrier
    Private Sub Calendrier_Supprimer(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btn_Calendrier_Supprimer.ItemClick

        Try

            ' Deletion is requested only for a positive IdCalendrier. Zero or a negative value
            ' raises nothing.
            If _MessageCourant.IdCalendrier > 0 Then
                RaiseEvent Action_Calendrier(_MessageCourant, Defaut.tAction_Calendrier.Supprimer, frm_CalendrierRepondre.tReponse.Aucun)
            End If


        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Calendrier_Supprimer", MessageBoxIcon.Hand)

        End Try

    End Sub

#End Region

#End Region

End Class

' Calendar invitations of part 003: an invitation shown in the preview, accepted, accepted
' tentatively, declined, answered with another time; the link of an accepted meeting to the host's
' calendar (MESSAGE_CALENDRIER) that a cancellation uses. The replies are checked as composed: their send stops at
' Chilkat's licence check.
Imports System.Reflection
Imports Messages

Public Class CalendrierTests
    ''' <summary>
    ''' The one UID every invitation here carries; the composed replies must echo it, and the
    ''' cancellation test links this UID to an appointment through CreerCalendrier.
    ''' </summary>
    Private Const Uid As String = "g-reunion@exemple.local"

    ''' <summary>
    ''' Builds the iCalendar text with CRLF line ends: methode fills METHOD, partstat and rsvp fill
    ''' the single attendee's PARTSTAT and RSVP, statut fills STATUS, and debut replaces the whole
    ''' DTSTART line so a test can add a TZID. The meeting runs from 09:00 to 10:30, and LOCATION
    ''' escapes its comma as "\,".
    ''' </summary>
    Private Shared Function Invitation(methode As String, partstat As String, rsvp As Boolean, Optional statut As String = "CONFIRMED", Optional debut As String = "DTSTART:20261217T090000") As String
        Return String.Join(vbCrLf, {"BEGIN:VCALENDAR", "VERSION:2.0", "PRODID:-//Tests//G//FR", "METHOD:" & methode, "BEGIN:VEVENT", "UID:" & Uid,
            debut, "DTEND:20261217T103000", "SUMMARY:Réunion de chantier", "LOCATION:Bureau\, salle 2", "STATUS:" & statut,
            "ORGANIZER;CN=""Luc Bernard"":mailto:test2@exemple.local",
            "ATTENDEE;CN=""Claire Martin"";PARTSTAT=" & partstat & ";RSVP=" & If(rsvp, "TRUE", "FALSE") & ":mailto:demo@messages.local", "END:VEVENT", "END:VCALENDAR"})
    End Function

    ''' <summary>The state the receive must give the invitation sent last (Ouvrir).</summary>
    Private Shared sEtat As Integer

    ''' <summary>The invitation (or answer) test2 sends to demo by SMTP, and the state its receive must give it; demo sends
    ''' through the local SMTP server.</summary>
    Private Shared Function Ouvrir(etat As Integer, ical As String) As MesMessages
        ' Kept in a shared field because AfficherInvitation, not this function, compares the
        ' received message's MessageLu with it later in the same test.
        sEtat = etat
        Dim calendrier As New MimeKit.TextPart("calendar") With {.Text = ical}
        ' The Content-Type's method parameter copies the text's METHOD value: the first line
        ' starting with "METHOD:" loses its 7 characters, so "METHOD:REQUEST" gives "REQUEST".
        ' First throws if the text has no METHOD line.
        calendrier.ContentType.Parameters.Add("method", ical.Split({vbCrLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("METHOD:")).Substring(7))
        ' A multipart/alternative with the plain part first and the calendar part second; the
        ' receive later finds it by this subject.
        ReceptionTests.Envoyer("Réunion de chantier", New MimeKit.Multipart("alternative") From {New MimeKit.TextPart("plain") With {.Text = "Jeudi 9 h."}, calendrier})
        ' Points demo's outgoing port at 2525, the same port Composer's MailMan uses, before the
        ' MesMessages for demo is built.
        Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [PortSortant] = 2525 WHERE [Login] = 'demo'")
        ' The caller owns the returned MesMessages; each test disposes it in its Using block.
        Return New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
    End Function

    ''' <summary>The host's part (tree, list and its preview); the invitation received (fetched behind Chilkat's licence check, handed
    ''' to the POP receive's storing) with the state its calendar gives, and shown in the preview.</summary>
    Private Shared Function AfficherInvitation(banc As Banc, m As MesMessages) As (Liste As Liste_Message.Liste_Message, Apercu As Object, Invite As MyMessage)
        ' Only the list of the mounted host part is kept; the preview is reached through its
        ' fields.
        Dim liste = banc.Monter(m).Liste
        ' Fetches the mail by subject and stores it through the list, as the POP receive does.
        ReceptionTests.Stocker(liste, ReceptionTests.Recu("Réunion de chantier"))
        ' The list's XPO source is private, so it is read by reflection.
        Dim source = CType(Banc.Champ(liste, "XpServerCollectionSource_Messages"), DevExpress.Xpo.XPServerCollectionSource)
        ' First throws if the store did not put a message with this subject in the source.
        Dim invite = source.GetList.Cast(Of MyMessage).First(Function(x) x.Objet = "Réunion de chantier")
        ' MessageLu carries the invitation's tEtatMessage state, which must equal the state the
        ' test passed to Ouvrir.
        Assert.Equal(sEtat, invite.MessageLu)
        Dim apercu = Banc.Champ(liste, "Apercu_Message")
        ' The lookup asks for an AfficherMessage with a single Object parameter among public and
        ' non-public instance methods, so no overload with other parameters is chosen.
        apercu.GetType.GetMethod("AfficherMessage", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {GetType(Object)}, Nothing).Invoke(apercu, {invite})
        ' Waits for the preview's work to settle before the caller reads its controls.
        Banc.Attendre()
        Return (liste, apercu, invite)
    End Function

    ''' <summary>
    ''' Reads a private bar button of the preview by field name; the cast throws if the field is of
    ''' another type.
    ''' </summary>
    Private Shared Function Bouton(apercu As Object, nom As String) As DevExpress.XtraBars.BarButtonItem
        Return CType(Banc.Champ(apercu, nom), DevExpress.XtraBars.BarButtonItem)
    End Function

    ''' <summary>Answers the next dialog of type T when it shows (the user's part).</summary>
    Private Shared Sub QuandFenetre(Of T As Form)(action As Action(Of T))
        ' A WinForms Timer ticks on the UI thread, so the dialog is found and answered on the
        ' thread that shows it. Because the timer polls every 100 ms, the caller can arm it before
        ' the click that opens the dialog.
        Dim minuteur As New Timer With {.Interval = 100}
        AddHandler minuteur.Tick, Sub()
                                      Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
                                      ' No dialog of type T yet: the next tick tries again.
                                      If f Is Nothing Then Exit Sub
                                      ' Stopped before the action, so this timer never answers a
                                      ' second dialog of T.
                                      minuteur.Stop()
                                      action(f)
                                  End Sub
        minuteur.Start()
    End Sub

    ''' <summary>
    ''' choix is the index set on rg_Commande (callers pass a tReponse value), and valider picks
    ''' btn_OK or btn_Annuler. This must run before the click that opens frm_CalendrierRepondre.
    ''' </summary>
    Private Shared Sub Repondre(choix As Integer, Optional valider As Boolean = True)
        QuandFenetre(Of frm_CalendrierRepondre)(Sub(f)
                                                    CType(Banc.Champ(f, "rg_Commande"), DevExpress.XtraEditors.RadioGroup).SelectedIndex = choix
                                                    CType(Banc.Champ(f, If(valider, "btn_OK", "btn_Annuler")), Button).PerformClick()
                                                End Sub)
    End Sub

    Private Shared Function CalendrierEnBase() As String
        ' The stored calendar of the invitation, found by subject; tests read its PARTSTAT to see
        ' which answer was kept.
        Return CStr(Banc.Lire(Banc.CatalogueMessages, "SELECT [CalendrierRecu] FROM [MESSAGE] WHERE [Objet] = N'Réunion de chantier'"))
    End Function

    ''' <summary>The mail the module composes for a message, behind Chilkat's licence check (the test hands it a MailMan), and its calendar part.</summary>
    Private Shared Function Composer(m As MesMessages, message As MyMessage) As (Mail As Chilkat.Email, Calendrier As String)
        ' Invokes the private Creer_Mail with the message, False, and a MailMan aimed at the local
        ' port 2525 set in Ouvrir.
        Dim mail = CType(GetType(MesMessages).GetMethod("Creer_Mail", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(m, {message, False, New Chilkat.MailMan With {.SmtpHost = "127.0.0.1", .SmtpPort = 2525}}), Chilkat.Email)
        ' Of the mail's alternatives, keeps the one body typed text/calendar; Single throws if
        ' there is none or more than one.
        Return (mail, Enumerable.Range(0, mail.NumAlternatives).Where(Function(i) mail.GetAlternativeContentType(i) = "text/calendar").Select(AddressOf mail.GetAlternativeBody).Single)
    End Function

    <Fact>
    Public Sub Apercu_MontreLInvitationEtSesReponses()
        ' REQUEST with RSVP TRUE in state Calendrier_Recu is an invitation awaiting an answer, so
        ' the preview must show its answer bar.
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True))
            Dim vue = AfficherInvitation(banc, m)
            Assert.True(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.True(CType(Banc.Champ(vue.Apercu, "pan_Calendrier"), Control).Visible)
            ' With RSVP requested, the counter-proposal button shows, while the delete button
            ' stays hidden; the cancellation test shows the reverse.
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, Bouton(vue.Apercu, "btn_Calendrier_PropositionNouvelHoraire").Visibility)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, Bouton(vue.Apercu, "btn_Calendrier_Supprimer").Visibility)
            ' DTSTART 09:00 and DTEND 10:30 give the end of the date label; the day it starts with
            ' is not checked.
            Assert.EndsWith(" de 09:00 à 10:30", CType(Banc.Champ(vue.Apercu, "lbl_Calendrier_Date_Valeur"), Control).Text)
            ' The "\," escape of the LOCATION line must be shown as a plain comma.
            Assert.Equal("Bureau, salle 2", CType(Banc.Champ(vue.Apercu, "lbl_Calendrier_Emplacement_Valeur"), Control).Text)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Accepter_EnvoieLaReponseEtPlaceLaReunionAuCalendrier()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True))
            Dim vue = AfficherInvitation(banc, m)
            Dim places As New List(Of MyMessage)
            ' Collects each meeting the list hands to the host's calendar through
            ' Creer_Nouveau_RDV.
            AddHandler vue.Liste.Creer_Nouveau_RDV, Sub(x) places.Add(x)
            ' Armed before the click, so the answer dialog that Accepter opens is answered
            ' NePasModifier and OK.
            Repondre(frm_CalendrierRepondre.tReponse.NePasModifier)
            Bouton(vue.Apercu, "btn_Calendrier_Accepter").PerformClick()
            Banc.Attendre()
            ' Exactly one meeting placed, and it is the invitation object itself.
            Assert.Same(vue.Invite, places.Single)
            Assert.Contains("PARTSTAT=ACCEPTED", CalendrierEnBase())
            ' The reply's send stops at Chilkat's licence check, with the module's message.
            Assert.True(Banc.Attendre(Function() banc.Erreurs.Contains("Impossible de se connecter au serveur SMTP: UnlockComponent: no Chilkat licence is available; the component stays locked.")))
        End Using
    End Sub

    <Fact>
    Public Sub Provisoire_SansReponseDemandee_NOuvrePasDeFenetreEtNEnvoieRien()
        ' RSVP FALSE means no answer is requested.
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", False))
            Dim vue = AfficherInvitation(banc, m)
            ' Without RSVP, the counter-proposal button is hidden.
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, Bouton(vue.Apercu, "btn_Calendrier_PropositionNouvelHoraire").Visibility)
            Dim places As New List(Of MyMessage)
            AddHandler vue.Liste.Creer_Nouveau_RDV, Sub(x) places.Add(x)
            ' No answer for frm_CalendrierRepondre is armed here, since no dialog is expected
            ' without RSVP.
            Bouton(vue.Apercu, "btn_Calendrier_Provisoire").PerformClick()
            Banc.Attendre()
            ' Even a tentative answer places the meeting in the host's calendar.
            Assert.Single(places)
            Assert.Contains("PARTSTAT=TENTATIVE", CalendrierEnBase())
            Assert.Empty(Application.OpenForms.OfType(Of frm_Message))
            ' Shown again, the answered invitation no longer offers its answer bar.
            vue.Apercu.GetType.GetMethod("AfficherMessage", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {GetType(Object)}, Nothing).Invoke(vue.Apercu, {vue.Invite})
            Assert.False(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Refuser_AModifier_OuvreLaReponseDansUneFenetre_EtAnnuler_NeChangeRien()
        ' DTSTART carries TZID Europe/Paris, so the composed reply has to turn 09:00 local time
        ' into UTC.
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True, debut:="DTSTART;TZID=Europe/Paris:20261217T090000"))
            Dim vue = AfficherInvitation(banc, m)
            Dim places As New List(Of MyMessage)
            AddHandler vue.Liste.Creer_Nouveau_RDV, Sub(x) places.Add(x)
            ' First round: the dialog is cancelled, which must leave PARTSTAT at NEEDS-ACTION and
            ' open no reply window.
            Repondre(frm_CalendrierRepondre.tReponse.Modifier, valider:=False)
            Bouton(vue.Apercu, "btn_Calendrier_Refuser").PerformClick()
            Banc.Attendre()
            Assert.Contains("PARTSTAT=NEEDS-ACTION", CalendrierEnBase())
            Assert.Empty(Application.OpenForms.OfType(Of frm_Message))

            ' Second round: Modifier with OK opens the reply in a frm_Message window instead of
            ' sending it.
            Repondre(frm_CalendrierRepondre.tReponse.Modifier)
            Bouton(vue.Apercu, "btn_Calendrier_Refuser").PerformClick()
            Banc.Attendre()
            ' Single also checks that exactly one reply window is open.
            Dim fenetre = Application.OpenForms.OfType(Of frm_Message).Single
            ' Finally closes the window even when an assertion fails, so it does not stay open.
            Try
                Dim reponse = CType(Banc.Champ(fenetre, "m_Message"), MyMessage)
                Assert.Equal("Refusé : Réunion de chantier", reponse.Objet)
                ' The reply's first event has its first attendee DECLINED.
                Assert.Equal("DECLINED", reponse.Calendrier.Events(0).Attendees(0).ParticipationStatus)
                Assert.Equal(MyMessage.tEtatMessage.Calendrier_Refuse, CType(reponse.MessageLu, MyMessage.tEtatMessage))
                Assert.Contains("PARTSTAT=DECLINED", CalendrierEnBase())
                ' Declining places nothing in the host's calendar.
                Assert.Empty(places)
                ' The reply as composed: 09:00 in Paris is 08:00 UTC in winter; low importance gives X-Priority 5.
                Dim mail = Composer(m, reponse)
                Assert.Equal("5", mail.Mail.GetHeaderField("X-Priority"))
                Assert.Contains("METHOD:REPLY", mail.Calendrier)
                Assert.Contains("UID:" & Uid, mail.Calendrier)
                Assert.Contains("DTSTART:20261217T080000Z", mail.Calendrier)
            Finally
                fenetre.Close()
            End Try
            ' The declined invitation is in "Éléments supprimés" (-4).
            Assert.Equal(-4, CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT [IdClassement] FROM [MESSAGE] WHERE [Objet] = N'Réunion de chantier'")))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub ProposerUnNouvelHoraire_EnvoieLaContrePropositionALOrganisateur()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True))
            Dim vue = AfficherInvitation(banc, m)
            ' Armed before the click that opens the dialog.
            QuandFenetre(Of frm_Calendrier_ProposerNouvelHoraire)(
                Sub(f)
                    Dim debut = CType(Banc.Champ(f, "DateHeure_Debut"), MyDateEdit), fin = CType(Banc.Champ(f, "DateHeure_Fin"), MyDateEdit)
                    ' An end before the start is refused; a new start moves the end with it.
                    fin.DateTime = New Date(2026, 12, 17, 8, 0, 0)
                    ' An end of 08:00, before the 09:00 start, is refused, and the end stays at
                    ' 10:30.
                    Assert.Equal(New Date(2026, 12, 17, 10, 30, 0), fin.DateTime)
                    debut.DateTime = New Date(2026, 12, 18, 14, 0, 0)
                    ' A start of 14:00 on the next day carries the end to 15:30, keeping the
                    ' meeting's 1 h 30 length.
                    Assert.Equal(New Date(2026, 12, 18, 15, 30, 0), fin.DateTime)
                    CType(Banc.Champ(f, "btn_Valider"), Button).PerformClick()
                End Sub)
            Bouton(vue.Apercu, "btn_Calendrier_PropositionNouvelHoraire").PerformClick()
            Banc.Attendre()
            ' The refused end is reported once, through the bench's errors.
            Assert.Single(banc.Erreurs, Function(x) x.Contains("La date de fin a lieu avant la date de début"))
            Dim fenetre = Application.OpenForms.OfType(Of frm_Message).Single
            ' The counter-proposal is read from the reply window and composed.
            Dim reponse = Composer(m, CType(Banc.Champ(fenetre, "m_Message"), MyMessage)).Calendrier
            ' Closed before the assertions, so a failing assertion leaves no window open.
            fenetre.Close()
            Assert.Contains("METHOD:COUNTER", reponse)
            ' The expected DTSTART converts the new local start with the machine's time zone, so
            ' the check holds in any zone.
            Assert.Contains("DTSTART:" & New Date(2026, 12, 18, 14, 0, 0).ToUniversalTime.ToString("yyyyMMdd'T'HHmmss'Z'"), reponse)
            ' The invitation keeps its single event; only the reply carries the new time.
            Assert.Single(vue.Invite.Calendrier.Events)
        End Using
    End Sub

    <Fact>
    Public Sub ReunionAnnulee_RetrouveLeRendezVousParSonUid_EtLeSupprime_CalendrierMontreLeJour()
        ' CANCEL with STATUS CANCELLED in state Calendrier_Annule.
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Annule, Invitation("CANCEL", "NEEDS-ACTION", True, "CANCELLED"))
            ' The host linked the accepted meeting to its appointment 42.
            Banc.Executer(Banc.CatalogueMessages, "DELETE FROM [MESSAGE_CALENDRIER]")
            ' Linked before the invitation is shown, so the preview finds IdCalendrier 42.
            m.CreerCalendrier(Uid, 42)
            Dim vue = AfficherInvitation(banc, m)
            Assert.True(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, Bouton(vue.Apercu, "btn_Calendrier_Supprimer").Visibility)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, Bouton(vue.Apercu, "btn_Calendrier_Accepter").Visibility)
            Assert.Equal(42, vue.Invite.IdCalendrier)
            Dim supprimes As New List(Of Integer)
            ' Before the host is wired, the delete button only raises SupprimerCalendrier with the
            ' appointment id.
            AddHandler vue.Liste.SupprimerCalendrier, Sub(id) supprimes.Add(id)
            Bouton(vue.Apercu, "btn_Calendrier_Supprimer").PerformClick()
            Assert.Equal({42}, supprimes)
            ' "Calendrier..." asks the host to show its calendar on the meeting's day.
            Dim jours As New List(Of Date)
            AddHandler vue.Liste.AfficherCalendrier, Sub(d) jours.Add(d)
            Bouton(vue.Apercu, "btn_Calendrier_Calendrier").PerformClick()
            ' The day carries the meeting's 09:00 start.
            Assert.Equal({New Date(2026, 12, 17, 9, 0, 0)}, jours)
            ' The host's calendar deletes the meeting with its link: the invitation no longer offers the deletion.
            Assembly.Load("MessagesDemarrage").GetType("MessagesDemarrage.Calendrier_Hote").GetMethod("Brancher").Invoke(Nothing, {vue.Liste, m})
            Bouton(vue.Apercu, "btn_Calendrier_Supprimer").PerformClick()
            ' The link row is gone from MESSAGE_CALENDRIER.
            Assert.Equal(0, CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT COUNT(*) FROM [MESSAGE_CALENDRIER]")))
            Assert.False(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    ' An invitation made from an appointment of the host with a reminder, for a POP and an IMAP user: the reminder
    ' goes with it, and the attendee is asked to answer.
    <Fact>
    Public Sub Invitation_GardeSonRappel()
        ' An appointment from 09:00 to 10:30, with a reminder 15 minutes before its start.
        Dim rdv As New DevExpress.XtraScheduler.Appointment(DevExpress.XtraScheduler.AppointmentType.Normal) With {.Subject = "Réunion de chantier", .Start = New Date(2026, 12, 17, 9, 0, 0), .[End] = New Date(2026, 12, 17, 10, 30, 0)}
        ' Custom fields set on the appointment before Definir_Calendrier turns it into a calendar.
        rdv.CustomFields("DateModif") = New Date(2026, 12, 14, 10, 0, 0)
        rdv.CustomFields("Auteur") = "demo@messages.local"
        rdv.Reminders.Add(New DevExpress.XtraScheduler.Reminder With {.Subject = "Réunion de chantier", .AlertTime = New Date(2026, 12, 17, 8, 45, 0)})
        ' The same check for a plain MyMessage and for one built on a MyMessage_Imap.
        For Each m In {New MyMessage With {.ListeDestinataire = "collegue@messages.local"}, New MyMessage(New MyMessage_Imap With {.ListeDestinataire = "collegue@messages.local"})}
            m.Definir_Calendrier(rdv)
            ' Its text, lines unfolded.
            Dim ical = New DDay.iCal.Serialization.iCalendar.iCalendarSerializer().SerializeToString(m.Calendrier).Replace(vbCrLf & " ", "")
            Assert.Contains("BEGIN:VALARM", ical)
            Assert.Contains("PARTSTAT=NEEDS-ACTION", ical)
        Next
    End Sub

    <Fact>
    Public Sub ReponseRecue_DitLaReponseDeLInviteSansBarre()
        ' A REPLY from the attendee with ACCEPTED, received in state Calendrier_Accepte.
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Accepte, Invitation("REPLY", "ACCEPTED", False))
            Dim vue = AfficherInvitation(banc, m)
            ' A reply asks for no answer, so the answer bar stays hidden.
            Assert.False(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.EndsWith(" a accepté.", CType(Banc.Champ(vue.Apercu, "lbl_Calendrier"), Control).Text)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub
End Class

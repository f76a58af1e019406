' Calendar invitations of part 003 (group G): an invitation shown in the preview, accepted, accepted
' tentatively, declined, answered with another time; the link of an accepted meeting to the host's
' calendar (MESSAGE_CALENDRIER) that a cancellation uses. The replies go to test2 of the mail servers.
Imports System.Reflection
Imports Messages

Public Class CalendrierTests
    Private Const Uid As String = "g-reunion@valnenia.local"

    Private Shared Function Invitation(methode As String, partstat As String, rsvp As Boolean, Optional statut As String = "CONFIRMED") As String
        Return String.Join(vbCrLf, {"BEGIN:VCALENDAR", "VERSION:2.0", "PRODID:-//Tests//G//FR", "METHOD:" & methode, "BEGIN:VEVENT", "UID:" & Uid,
            "DTSTART:20261217T090000", "DTEND:20261217T103000", "SUMMARY:Réunion de chantier", "LOCATION:Bureau\, salle 2", "STATUS:" & statut,
            "ORGANIZER;CN=""Luc Bernard"":mailto:test2@valnenia.local",
            "ATTENDEE;CN=""Claire Martin"";PARTSTAT=" & partstat & ";RSVP=" & If(rsvp, "TRUE", "FALSE") & ":mailto:demo@messages.local", "END:VEVENT", "END:VCALENDAR"})
    End Function

    ''' <summary>The invitation (or answer) in demo's inbox, from test2; demo sends through the local SMTP server.</summary>
    Private Shared Function Ouvrir(etat As Integer, ical As String) As MesMessages
        Using c As New SqlConnection(Banc.Connexion(Banc.CatalogueMessages))
            c.Open()
            Dim cmd As New SqlCommand("INSERT INTO [MESSAGE] ([DateAjout], [MessageLu], [Flag], [DateReception], [Objet], [Message], [Importance], [PieceJointe], [LoginA], [LoginDe], [LoginDePlus], [Mail_De], [MessageInterne], [ListeDestinataire], [IdClassement], [Compte], [EstLu], [TypeBody], [MailEnvoi], [CalendrierRecu], [IdCalendrier]) " &
                                      "VALUES (@d, @etat, 0, @d, N'Réunion de chantier', N'Jeudi 9 h.', 1, 0, 'demo', '', N'Luc Bernard', 'test2@valnenia.local', 0, 'demo@messages.local', -1, 'demo@messages.local', 0, 2, 0, @ical, 0)", c)
            cmd.Parameters.AddWithValue("@d", New Date(2026, 12, 15, 8, 0, 0))
            cmd.Parameters.AddWithValue("@etat", etat)
            cmd.Parameters.AddWithValue("@ical", ical)
            cmd.ExecuteNonQuery()
        End Using
        Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [PortSortant] = 2525 WHERE [Login] = 'demo'")
        Return New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
    End Function

    ''' <summary>The host's part (tree, list and its preview), the invitation shown in the preview.</summary>
    Private Shared Function Monter(banc As Banc, m As MesMessages) As (Liste As Liste_Message.Liste_Message, Apercu As Object, Invite As MyMessage)
        Dim arbre As New Arbre_Dossier
        Dim liste As New Liste_Message.Liste_Message
        banc.Afficher(arbre, liste)
        arbre.Messages = m
        liste.Messages = m
        liste.Arbre_Dossiers = arbre
        liste.Initialiser()
        arbre.GenererDossier()
        Banc.Attendre()
        Dim source = CType(Banc.Champ(liste, "XpServerCollectionSource_Messages"), DevExpress.Xpo.XPServerCollectionSource)
        Dim invite = source.GetList.Cast(Of MyMessage).First(Function(x) x.Objet = "Réunion de chantier")
        Dim apercu = Banc.Champ(liste, "Apercu_Message")
        apercu.GetType.GetMethod("AfficherMessage", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {GetType(Object)}, Nothing).Invoke(apercu, {invite})
        Banc.Attendre()
        Return (liste, apercu, invite)
    End Function

    Private Shared Function Bouton(apercu As Object, nom As String) As DevExpress.XtraBars.BarButtonItem
        Return CType(Banc.Champ(apercu, nom), DevExpress.XtraBars.BarButtonItem)
    End Function

    ''' <summary>Answers the next dialog of type T when it shows (the user's part).</summary>
    Private Shared Sub QuandFenetre(Of T As Form)(action As Action(Of T))
        Dim minuteur As New Timer With {.Interval = 100}
        AddHandler minuteur.Tick, Sub()
                                      Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
                                      If f Is Nothing Then Exit Sub
                                      minuteur.Stop()
                                      action(f)
                                  End Sub
        minuteur.Start()
    End Sub

    Private Shared Sub Repondre(choix As Integer, Optional valider As Boolean = True)
        QuandFenetre(Of frm_CalendrierRepondre)(Sub(f)
                                                    CType(Banc.Champ(f, "rg_Commande"), DevExpress.XtraEditors.RadioGroup).SelectedIndex = choix
                                                    CType(Banc.Champ(f, If(valider, "btn_OK", "btn_Annuler")), Button).PerformClick()
                                                End Sub)
    End Sub

    Private Shared Function CalendrierEnBase() As String
        Return CStr(Banc.Lire(Banc.CatalogueMessages, "SELECT [CalendrierRecu] FROM [MESSAGE] WHERE [Objet] = N'Réunion de chantier'"))
    End Function

    ''' <summary>The calendar part of the mail that reached test2 with this subject (waits for the send thread), Nothing if none.</summary>
    Private Shared Function RecuParOrganisateur(objet As String) As String
        Dim racine As String = Path.GetDirectoryName(GetType(CalendrierTests).Assembly.Location)
        While Not Directory.Exists(Path.Combine(racine, ".run"))
            racine = Path.GetDirectoryName(racine.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Dim dossier = Path.Combine(racine, ".run", "mail", "mail", "valnenia.local", "test2", "Maildir", "new")
        Dim depuis = Now.AddSeconds(-2)
        For i = 1 To 100
            If Directory.Exists(dossier) Then
                For Each f In New DirectoryInfo(dossier).GetFiles.Where(Function(x) x.LastWriteTime >= depuis)
                    Dim mail = MimeKit.MimeMessage.Load(f.FullName)
                    If mail.Subject = objet Then Return mail.BodyParts.OfType(Of MimeKit.TextPart).Single(Function(x) x.ContentType.MediaSubtype = "calendar").Text
                Next
            End If
            Banc.Attendre()
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub Apercu_MontreLInvitationEtSesReponses()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True))
            Dim vue = Monter(banc, m)
            Assert.True(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.True(CType(Banc.Champ(vue.Apercu, "pan_Calendrier"), Control).Visible)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, Bouton(vue.Apercu, "btn_Calendrier_PropositionNouvelHoraire").Visibility)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, Bouton(vue.Apercu, "btn_Calendrier_Supprimer").Visibility)
            Assert.EndsWith(" de 09:00 à 10:30", CType(Banc.Champ(vue.Apercu, "lbl_Calendrier_Date_Valeur"), Control).Text)
            Assert.Equal("Bureau, salle 2", CType(Banc.Champ(vue.Apercu, "lbl_Calendrier_Emplacement_Valeur"), Control).Text)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Accepter_EnvoieLaReponseEtPlaceLaReunionAuCalendrier()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True))
            Dim vue = Monter(banc, m)
            Dim places As New List(Of MyMessage)
            AddHandler vue.Liste.Creer_Nouveau_RDV, Sub(x) places.Add(x)
            Repondre(frm_CalendrierRepondre.tReponse.NePasModifier)
            Bouton(vue.Apercu, "btn_Calendrier_Accepter").PerformClick()
            Banc.Attendre()
            Assert.Same(vue.Invite, places.Single)
            Assert.Contains("PARTSTAT=ACCEPTED", CalendrierEnBase())
            Dim reponse = RecuParOrganisateur("Accepté : Réunion de chantier")
            Assert.NotNull(reponse)
            Assert.Contains("METHOD:REPLY", reponse)
            Assert.Contains("PARTSTAT=ACCEPTED", reponse)
            Assert.Contains("UID:" & Uid, reponse)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Provisoire_SansReponseDemandee_NOuvrePasDeFenetreEtNEnvoieRien()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", False))
            Dim vue = Monter(banc, m)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, Bouton(vue.Apercu, "btn_Calendrier_PropositionNouvelHoraire").Visibility)
            Dim places As New List(Of MyMessage)
            AddHandler vue.Liste.Creer_Nouveau_RDV, Sub(x) places.Add(x)
            Bouton(vue.Apercu, "btn_Calendrier_Provisoire").PerformClick()
            Banc.Attendre()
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
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True))
            Dim vue = Monter(banc, m)
            Dim places As New List(Of MyMessage)
            AddHandler vue.Liste.Creer_Nouveau_RDV, Sub(x) places.Add(x)
            Repondre(frm_CalendrierRepondre.tReponse.Modifier, valider:=False)
            Bouton(vue.Apercu, "btn_Calendrier_Refuser").PerformClick()
            Banc.Attendre()
            Assert.Contains("PARTSTAT=NEEDS-ACTION", CalendrierEnBase())
            Assert.Empty(Application.OpenForms.OfType(Of frm_Message))

            Repondre(frm_CalendrierRepondre.tReponse.Modifier)
            Bouton(vue.Apercu, "btn_Calendrier_Refuser").PerformClick()
            Banc.Attendre()
            Dim fenetre = Application.OpenForms.OfType(Of frm_Message).Single
            Try
                Dim reponse = CType(Banc.Champ(fenetre, "m_Message"), MyMessage)
                Assert.Equal("Refusé : Réunion de chantier", reponse.Objet)
                Assert.Equal("DECLINED", reponse.Calendrier.Events(0).Attendees(0).ParticipationStatus)
                Assert.Equal(MyMessage.tEtatMessage.Calendrier_Refuse, CType(reponse.MessageLu, MyMessage.tEtatMessage))
                Assert.Contains("PARTSTAT=DECLINED", CalendrierEnBase())
                Assert.Empty(places)
            Finally
                fenetre.Close()
            End Try
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub ProposerUnNouvelHoraire_EnvoieLaContrePropositionALOrganisateur()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Recu, Invitation("REQUEST", "NEEDS-ACTION", True))
            Dim vue = Monter(banc, m)
            QuandFenetre(Of frm_Calendrier_ProposerNouvelHoraire)(
                Sub(f)
                    Dim debut = CType(Banc.Champ(f, "DateHeure_Debut"), MyDateEdit), fin = CType(Banc.Champ(f, "DateHeure_Fin"), MyDateEdit)
                    ' An end before the start is refused; a new start moves the end with it.
                    fin.DateTime = New Date(2026, 12, 17, 8, 0, 0)
                    Assert.Equal(New Date(2026, 12, 17, 10, 30, 0), fin.DateTime)
                    debut.DateTime = New Date(2026, 12, 18, 14, 0, 0)
                    Assert.Equal(New Date(2026, 12, 18, 15, 30, 0), fin.DateTime)
                    CType(Banc.Champ(f, "btn_Valider"), Button).PerformClick()
                End Sub)
            Bouton(vue.Apercu, "btn_Calendrier_PropositionNouvelHoraire").PerformClick()
            Banc.Attendre()
            Assert.Single(banc.Erreurs, Function(x) x.Contains("La date de fin a lieu avant la date de début"))
            Dim fenetre = Application.OpenForms.OfType(Of frm_Message).Single
            fenetre.Envoyer()
            Dim reponse = RecuParOrganisateur("Nouvel horaire proposé : Réunion de chantier")
            Assert.NotNull(reponse)
            Assert.Contains("METHOD:COUNTER", reponse)
            Assert.Contains("DTSTART:" & New Date(2026, 12, 18, 14, 0, 0).ToUniversalTime.ToString("yyyyMMdd'T'HHmmss'Z'"), reponse)
            Assert.Single(vue.Invite.Calendrier.Events)
        End Using
    End Sub

    <Fact>
    Public Sub ReunionAnnulee_RetrouveLeRendezVousParSonUid_EtLeSupprime_CalendrierMontreLeJour()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Annule, Invitation("CANCEL", "NEEDS-ACTION", True, "CANCELLED"))
            ' The host linked the accepted meeting to its appointment 42.
            Banc.Executer(Banc.CatalogueMessages, "DELETE FROM [MESSAGE_CALENDRIER]")
            m.CreerCalendrier(Uid, 42)
            Dim vue = Monter(banc, m)
            Assert.True(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Always, Bouton(vue.Apercu, "btn_Calendrier_Supprimer").Visibility)
            Assert.Equal(DevExpress.XtraBars.BarItemVisibility.Never, Bouton(vue.Apercu, "btn_Calendrier_Accepter").Visibility)
            Assert.Equal(42, vue.Invite.IdCalendrier)
            Dim supprimes As New List(Of Integer)
            AddHandler vue.Liste.SupprimerCalendrier, Sub(id) supprimes.Add(id)
            Bouton(vue.Apercu, "btn_Calendrier_Supprimer").PerformClick()
            Assert.Equal({42}, supprimes)
            ' "Calendrier..." asks the host to show its calendar on the meeting's day.
            Dim jours As New List(Of Date)
            AddHandler vue.Liste.AfficherCalendrier, Sub(d) jours.Add(d)
            Bouton(vue.Apercu, "btn_Calendrier_Calendrier").PerformClick()
            Assert.Equal({New Date(2026, 12, 17, 9, 0, 0)}, jours)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub ReponseRecue_DitLaReponseDeLInviteSansBarre()
        Using banc As New Banc, m = Ouvrir(MyMessage.tEtatMessage.Calendrier_Accepte, Invitation("REPLY", "ACCEPTED", False))
            Dim vue = Monter(banc, m)
            Assert.False(CType(Banc.Champ(vue.Apercu, "BarCalendrier"), DevExpress.XtraBars.Bar).Visible)
            Assert.EndsWith(" a accepté.", CType(Banc.Champ(vue.Apercu, "lbl_Calendrier"), Control).Text)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub
End Class

' Calendar ⇄ Google: the rules the sync rests on (links of new appointments, which side is newer,
' deletions, visibility and status), run from FrmPrincipal's Calendrier button (see Banc).
Imports Google.GData.Calendar

<Collection("009")>
Public Class CalendrierTests

    ''' <summary>
    ''' Returns Nothing when the appointment has no link row.
    ''' </summary>
    Private Shared Function Lien(ByVal idRdv As Object) As Object
        Return Banc.Executer("SELECT IdGmail FROM SYNCHRO_GMAIL_CALENDAR WHERE IdRDV = @p0", idRdv)
    End Function

    <Fact>
    Public Sub EvenementGoogle_LieAuRendezVousEnregistre_EtCategoriePriveeProvisoire()
        Dim b As New Banc()
        Dim demain As Date = Now.Date.AddDays(1)
        ' A category marked private; its new Id comes from SCOPE_IDENTITY.
        Dim prive As Integer = CInt(Banc.Executer("INSERT INTO RENDEZVOUS_CATEGORIES (Libelle, Estprivee) VALUES ('Privé', 1); SELECT SCOPE_IDENTITY()"))
        Dim medecin As Integer = Banc.AjouterRendezVous("Médecin", demain.AddHours(17), demain.AddHours(18))
        ' Gives "Médecin" the private category and Status 1.
        Banc.Executer("UPDATE RENDEZVOUS SET Label = @p0, Status = 1 WHERE Id = @p1", prive, medecin)
        ' The newest appointment goes before the sync: the database's next Id is not the table's.
        Banc.Executer("DELETE FROM RENDEZVOUS WHERE Id = @p0", Banc.AjouterRendezVous("Annulé", demain, demain.AddHours(1)))
        b.Synchroniser(calendrier:=True)
        Dim ev As EventEntry = b.Evenements().Single()
        ' The private category is expected to make the event private.
        Assert.Equal("http://schemas.google.com/g/2005#event.private", ev.EventVisibility.Value)
        ' Status 1 is expected to make the event tentative.
        Assert.Equal(EventEntry.EventStatus.TENTATIVE.Value, ev.Status.Value)
        Dim nouvel As New EventEntry
        nouvel.Title.Text = "Déjeuner"
        nouvel.Times.Add(New Google.GData.Extensions.When With {.StartTime = demain.AddHours(12), .EndTime = demain.AddHours(13)})
        Dim service As New CalendarService("tests")
        service.setUserCredentials(b.Login, "secret")
        ' Inserts into the calendar's feed, whose URI is the event's self URI cut at its last "/".
        service.Insert(New Uri(ev.SelfUri.ToString().Substring(0, ev.SelfUri.ToString().LastIndexOf("/"c))), nouvel)

        b.Synchroniser(calendrier:=True)

        Assert.Empty(b.Messages)
        Dim id As Object = Banc.Executer("SELECT Id FROM RENDEZVOUS WHERE Sujet = 'Déjeuner'")
        Dim dejeuner As EventEntry = b.Evenements().Single(Function(e) e.Title.Text = "Déjeuner")
        ' The link must point to the imported row's real Id.
        Assert.Equal(dejeuner.SelfUri.ToString(), Lien(id))
        ' The event's extended property "OI" must carry that same real Id.
        Assert.Contains(dejeuner.ExtensionElements.OfType(Of Google.GData.Extensions.ExtendedProperty)(), Function(p) p.Name = "OI" AndAlso p.Value = CStr(id))
    End Sub

    <Fact>
    Public Sub ChangementLocal_DeuxHeuresApresLEnvoi_GagneSurGoogle()
        Dim b As New Banc()
        Dim demain As Date = Now.Date.AddDays(1)
        Dim reunion As Integer = Banc.AjouterRendezVous("Réunion", demain.AddHours(10), demain.AddHours(11))
        b.Synchroniser(calendrier:=True)
        ' Sent two hours ago, changed in the ERP now.
        Dim envoi As Date = Now.AddHours(-2)
        ' Sets Updated to two hours ago in every stored entry of this login.
        For Each f As String In Directory.GetFiles(Path.Combine(Environment.GetEnvironmentVariable("GDATA_STORE"), b.Login), "*.xml", SearchOption.AllDirectories)
            Dim x As XElement = XElement.Load(f)
            x.SetAttributeValue("Updated", envoi.ToString("o"))
            x.Save(f)
        Next
        ' DateModif is the send time plus two hours, which is now, so the ERP side is the newer
        ' one.
        Banc.Executer("UPDATE RENDEZVOUS SET Sujet = 'Réunion de chantier', DateModif = @p0 WHERE Id = @p1", envoi.AddHours(2), reunion)

        b.Synchroniser(calendrier:=True)

        Assert.Equal("Réunion de chantier", b.Evenements().Single().Title.Text)
        ' Both sides end up with the ERP's subject.
        Assert.Equal("Réunion de chantier", Banc.Executer("SELECT Sujet FROM RENDEZVOUS WHERE Id = @p0", reunion))
    End Sub

    <Fact>
    Public Sub Suppressions_DansLErpEtDansGoogleQuandLErpNeSupprimeJamais()
        Dim b As New Banc()
        Dim demain As Date = Now.Date.AddDays(1)
        Dim visite As Integer = Banc.AjouterRendezVous("Visite", demain.AddHours(14), demain.AddHours(15))
        Dim appel As Integer = Banc.AjouterRendezVous("Appel", demain.AddHours(16), demain.AddHours(17))
        Try
            ' Set inside the Try so that the Finally sets it back; the settings are shared by the
            ' process and would otherwise carry into later tests.
            Banc.Reglage("CalendrierJamaisSupprimerDansValnenia") = True
            b.Synchroniser(calendrier:=True)
            ' "Appel" is deleted in the ERP only.
            Banc.Executer("DELETE FROM RENDEZVOUS WHERE Id = @p0", appel)
            ' "Visite" is deleted in Google only.
            b.Evenements().Single(Function(e) e.Title.Text = "Visite").Delete()

            b.Synchroniser(calendrier:=True)

            ' Deleted in the ERP: gone from Google. Deleted in Google: kept, unlinked, sent again next time.
            Assert.Empty(b.Evenements())
            ' With the setting on, the Google deletion leaves the ERP row in place.
            Assert.Equal("Visite", Banc.Executer("SELECT Sujet FROM RENDEZVOUS WHERE Id = @p0", visite))
            Assert.Null(Lien(visite))
            b.Synchroniser(calendrier:=True)
            ' The next run sends "Visite" again and links it to the new event.
            Assert.Equal(b.Evenements().Single().SelfUri.ToString(), Lien(visite))
        Finally
            ' Restores the setting even when an assert fails.
            Banc.Reglage("CalendrierJamaisSupprimerDansValnenia") = False
        End Try
    End Sub

End Class

' Calendar ⇄ Google, run from FrmPrincipal's Calendrier button against the SQL Server and Google stand-ins.
Imports Google.GData.Calendar

''' <summary>
''' xUnit runs the tests of one collection one after another. These tests need that, because Banc
''' shares one database, the same settings and the store folders.
''' </summary>
<Collection("009")>
Public Class CalendrierGmailTests

    <Fact>
    Public Sub PremierPassage_EnvoieLesRendezVousSimplesJourneeEtRecurrents()
        Dim b As New Banc()
        Dim demain As Date = Now.Date.AddDays(1)
        ' A weekly rule in the ERP's XML form: three occurrences, starting tomorrow at 09:00.
        Dim regle As String = "<RecurrenceInfo Type=""Weekly"" Periodicity=""1"" Range=""OccurrenceCount"" OccurrenceCount=""3"" Start=""" & demain.AddHours(9).ToString("s") &
            """ End=""0001-01-01T00:00:00"" WeekDays=""4"" WeekOfMonth=""None"" DayNumber=""1"" Month=""1"" />"
        ' The reminder "00:15:00" is expected back as a 15-minute reminder on the event.
        Dim reunion As Integer = Banc.AjouterRendezVous("Réunion", demain.AddHours(10), demain.AddHours(11), rappel:="00:15:00")
        ' An all-day appointment from tomorrow to the day after.
        Banc.AjouterRendezVous("Séminaire", demain, demain.AddDays(1), journee:=True)
        Banc.AjouterRendezVous("Point hebdo", demain.AddHours(9), demain.AddHours(10), recurrence:=regle)

        b.Synchroniser(calendrier:=True)

        ' No message box was shown during the run.
        Assert.Empty(b.Messages)
        Dim ev As List(Of EventEntry) = b.Evenements()
        ' Titles are sorted so that the order of the feed does not matter.
        Assert.Equal({"Point hebdo", "Réunion", "Séminaire"}, ev.Select(Function(e) e.Title.Text).OrderBy(Function(t) t).ToArray())
        Dim r As EventEntry = ev.First(Function(e) e.Title.Text = "Réunion")
        Assert.Equal(demain.AddHours(10), r.Times(0).StartTime)
        Assert.Equal(15, r.Reminder.Minutes)
        Assert.True(ev.First(Function(e) e.Title.Text = "Séminaire").Times(0).AllDay)
        Dim serie As EventEntry = ev.First(Function(e) e.Title.Text = "Point hebdo")
        ' The recurring event carries no times of its own, only its recurrence rule.
        Assert.Empty(serie.Times)
        Assert.Contains("RRULE:FREQ=WEEKLY;INTERVAL=1;BYDAY=TU;COUNT=3", serie.Recurrence.Value)
        ' The link row stores the event's self URI under the appointment's Id and the account's
        ' login.
        Assert.Equal(r.SelfUri.ToString(), Banc.Executer("SELECT IdGmail FROM SYNCHRO_GMAIL_CALENDAR WHERE IdRDV = @p0 AND Compte = @p1", reunion, b.Login))
        Assert.Contains("Valnenia", b.Agendas)
    End Sub

    <Fact>
    Public Sub ChangementsDeChaqueCoteSuppressionEtAjoutDansGoogle()
        Dim b As New Banc()
        Dim demain As Date = Now.Date.AddDays(1)
        Dim reunion As Integer = Banc.AjouterRendezVous("Réunion", demain.AddHours(10), demain.AddHours(11))
        Dim visite As Integer = Banc.AjouterRendezVous("Visite", demain.AddHours(14), demain.AddHours(15))
        Dim appel As Integer = Banc.AjouterRendezVous("Appel", demain.AddHours(16), demain.AddHours(17))
        b.Synchroniser(calendrier:=True)
        ' DateModif is set 5 minutes ahead, so the ERP change is newer than the last sync.
        Banc.Executer("UPDATE RENDEZVOUS SET Sujet = 'Réunion déplacée', Datedebut = @p0, Datefin = @p1, DateModif = @p2 WHERE Id = @p3", demain.AddHours(12), demain.AddHours(13), Now.AddMinutes(5), reunion)
        Dim ev As List(Of EventEntry) = b.Evenements()
        Dim v As EventEntry = ev.First(Function(e) e.Title.Text = "Visite")
        v.Title.Text = "Visite client"
        v.Locations.Add(New Google.GData.Extensions.Where("", "", "Nantes"))
        ' Renames "Visite" in Google and gives it a location.
        v.Update()
        ' "Appel" is deleted in Google only.
        ev.First(Function(e) e.Title.Text = "Appel").Delete()
        Dim nouvel As New EventEntry
        nouvel.Title.Text = "Déjeuner"
        nouvel.Times.Add(New Google.GData.Extensions.When With {.StartTime = demain.AddHours(12), .EndTime = demain.AddHours(13)})
        Dim service As New CalendarService("tests")
        service.setUserCredentials(b.Login, "secret")
        ' The feed URI is the self URI cut at its last "/", for example ".../full/abc" becomes
        ' ".../full", so the new event goes into the same calendar.
        service.Insert(New Uri(v.SelfUri.ToString().Substring(0, v.SelfUri.ToString().LastIndexOf("/"c))), nouvel)

        b.Synchroniser(calendrier:=True)

        Assert.Empty(b.Messages)
        ev = b.Evenements()
        ' The title of "Réunion" has changed, so its event is found through the stored link
        ' instead.
        Dim r As EventEntry = ev.First(Function(e) Banc.Executer("SELECT IdGmail FROM SYNCHRO_GMAIL_CALENDAR WHERE IdRDV = @p0", reunion).Equals(e.SelfUri.ToString()))
        Assert.Equal("Réunion déplacée", r.Title.Text)
        Assert.Equal(demain.AddHours(12), r.Times(0).StartTime)
        ' Google's changes to "Visite" are expected back in the ERP row.
        Assert.Equal("Visite client", Banc.Executer("SELECT Sujet FROM RENDEZVOUS WHERE Id = @p0", visite))
        Assert.Equal("Nantes", Banc.Executer("SELECT Location FROM RENDEZVOUS WHERE Id = @p0", visite))
        ' Executer returns Nothing when no row matches, so the appointment must have been deleted
        ' in the ERP.
        Assert.Null(Banc.Executer("SELECT Id FROM RENDEZVOUS WHERE Id = @p0", appel))
        Dim idDejeuner As Object = Banc.Executer("SELECT Id FROM RENDEZVOUS WHERE Sujet = 'Déjeuner'")
        Assert.NotNull(idDejeuner)
        ' The event created in Google must be imported and linked to its new ERP row.
        Assert.Equal(ev.First(Function(e) e.Title.Text = "Déjeuner").SelfUri.ToString(), Banc.Executer("SELECT IdGmail FROM SYNCHRO_GMAIL_CALENDAR WHERE IdRDV = @p0", idDejeuner))
    End Sub

End Class

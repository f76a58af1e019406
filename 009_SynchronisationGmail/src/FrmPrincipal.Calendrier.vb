' The caller's part of the calendar dialog: the Calendrier page gets a button, as the Contacts page,
' that opens Synchronisation_Calendrier on a SchedulerStorage bound to the ERP's RENDEZVOUS table
' (RENDEZVOUSTableAdapter: FillBy the window, Fill, Update; a new appointment saved at once), with
' the options from the settings and the appointment's author as its ERP description; the account's
' calendars are then listed on the page (GetAllUserCalendars).
Imports DevExpress.XtraScheduler

Partial Class FrmPrincipal

    Private WithEvents BtnSynchroCalendrier As DevExpress.XtraEditors.SimpleButton
    Private lblAgendas As DevExpress.XtraEditors.LabelControl
    Private ReadOnly Dst_RDV1 As New Dst_RDV
    Private ReadOnly RendezVousTableAdapter1 As New Dst_RDVTableAdapters.RENDEZVOUSTableAdapter

    Private Sub FrmPrincipal_Load_Calendrier(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        BtnSynchroCalendrier = New DevExpress.XtraEditors.SimpleButton With {.Name = "BtnSynchroCalendrier", .Text = "Synchroniser le Calendrier", .Location = BtnSynchroContact.Location, .Size = BtnSynchroContact.Size}
        lblAgendas = New DevExpress.XtraEditors.LabelControl With {.Name = "lblAgendas", .Location = New Point(10, BtnSynchroContact.Bottom + 12), .AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None, .Size = New Size(380, 40), .Text = ""}
        XtraTabPageCalendrier.Controls.Add(BtnSynchroCalendrier)
        XtraTabPageCalendrier.Controls.Add(lblAgendas)
    End Sub

    Private Sub BtnSynchroCalendrier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSynchroCalendrier.Click
        Dim s As My.MySettings = My.Settings
        Dim storage As New SchedulerStorage()
        With storage.Appointments.Mappings
            .Start = "Datedebut" : .End = "Datefin" : .Subject = "Sujet" : .Description = "Description" : .Location = "Location"
            .AllDay = "Journee" : .Label = "Label" : .Status = "Status" : .Type = "Type" : .ResourceId = "Ressource"
            .RecurrenceInfo = "Recurrence" : .ReminderInfo = "Reminder"
        End With
        For Each champ As String In {"Id", "DateModif", "Auteur"}
            storage.Appointments.CustomFieldMappings.Add(New AppointmentCustomFieldMapping(champ, champ))
        Next
        storage.Appointments.DataSource = Dst_RDV1.RENDEZVOUS
        ' An appointment added by the sync is saved at once, so that its row holds the database's Id
        ' when the dialog links it to its Gmail event.
        AddHandler storage.AppointmentsInserted, Sub(o As Object, ev As PersistentObjectsEventArgs) RendezVousTableAdapter1.Update(ev.Objects.Cast(Of Appointment)().Select(Function(a) a.GetRow(storage)).ToArray())
        RendezVousTableAdapter1.Fill(Dst_RDV1.RENDEZVOUS)
        Using dialogue As New Synchronisation_Calendrier(storage, s.UtilisateurEnCours, SkinenCours)
            dialogue.ConnexionSql = s.Valnenia3ConnectionString
            Dim options As New Synchronisation_Calendrier.OptionsSynchroCalendrierGmail
            options.Login = s.GmailLogin
            options.Password = s.GmailPassword
            options.NomCalendrier = s.CalendrierNom
            options.RangeDebut = CType(s.CalendrierPeriodeAvant, Synchronisation_Calendrier.casdateRange)
            options.RangeFin = CType(s.CalendrierPeriodeApres, Synchronisation_Calendrier.casdateRange)
            options.Delai_Minutes_Entre_Synchro = s.DelaiMinutesEntreSynchro
            options.TypeAlerteGmail = Google.GData.Extensions.Reminder.ReminderMethod.alert
            options.mblnNePasTraiterReccurent = s.CalendrierNePasTraiterRecurrents
            options.blnJAMAISsupprimerDansValnenia = s.CalendrierJamaisSupprimerDansValnenia
            options.blnInclureEvenementsSansRessources = True
            options.LoginRessourceDefaut = Synchronisation_Calendrier.TypeRessourcedefaut.Aucune
            options.IdCategoriePriveeParDefaut = -1
            options.BlnMoiAuteurNouveauxEvents = True
            options.BlnUtiliserDescriptionPourInfoValnenia = s.CalendrierDescriptionInfosValnenia
            dialogue.mOptionsSynchroCalendrierGmail = options
            AddHandler dialogue.FillDataSourceSelonDate, Sub(debut As Date, fin As Date) RendezVousTableAdapter1.FillBy(Dst_RDV1.RENDEZVOUS, debut, fin)
            AddHandler dialogue.FillDataNormal, Sub() RendezVousTableAdapter1.Fill(Dst_RDV1.RENDEZVOUS)
            AddHandler dialogue.EnregistrerDataSource, Sub() RendezVousTableAdapter1.Update(Dst_RDV1.RENDEZVOUS)
            AddHandler dialogue.RecupCustomDescription, AddressOf DescriptionRendezVous
            dialogue.ShowDialog(Me)
            Dim agendas As List(Of String) = dialogue.GetAllUserCalendars()
            If agendas IsNot Nothing Then lblAgendas.Text = "Agendas du compte : " & String.Join(", ", agendas)
        End Using
    End Sub

    ''' <summary>The ERP's information on an appointment for its Gmail description: its author.</summary>
    Private Sub DescriptionRendezVous(ByVal apt As Appointment, ByRef StrDescription As String)
        If apt.CustomFields("Auteur") IsNot DBNull.Value Then StrDescription = "Auteur : " & CStr(apt.CustomFields("Auteur"))
    End Sub

End Class

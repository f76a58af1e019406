' Two-way synchronisation between the appointments in a DevExpress SchedulerStorage and one named
' calendar of a Gmail account, using the Google GData calendar API, shown in a small progress
' form. Load turns the chosen ranges into a date window. The first timer tick then signs in, finds
' or creates the Gmail calendar, and runs a pass over the local appointments followed by a pass
' over the Gmail events in that window. A mapping table, keyed by account, local appointment Id
' and calendar name, stores the Gmail entry URI of each pair, and an "OI" extended property on
' each Gmail event carries the local Id back. The host supplies data through events it must
' handle: narrowing the storage to the window, saving it, reloading it in full, and building an
' optional description.
Imports System.IO
Imports Google.GData.Client
Imports Google.GData.Extensions
Imports Google.GData.Calendar
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraScheduler.iCalendar
Imports DevExpress.XtraScheduler.iCalendar.Components
Imports DevExpress.XtraScheduler.iCalendar.Native
Imports DevExpress.Schedule
Imports System.Text

''' <summary>
''' One instance performs one synchronisation. The first timer tick clears mblnpremierpassage, so
''' later ticks do nothing, and the fields below hold the state of that single run.
''' </summary>
Public Class Synchronisation_Calendrier

    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Identifiant de l'agenda Valnenia sur Gmail (la clé sert à se connecter)
    ''' </summary>
    ''' <remarks></remarks>
    Private IdCalendrierValnenia As String = ""
    ''' <summary>
    ''' Settings the host must assign to mOptionsSynchroCalendrierGmail before the form loads. Load
    ''' copies the login, password and calendar name into fields, and the sync methods read the
    ''' other members straight from the structure while they run.
    ''' </summary>
    Public Structure OptionsSynchroCalendrierGmail
        Public Delai_Minutes_Entre_Synchro As Int32
        ''' <summary>
        ''' Reminder method given to every reminder that CreateEventEntry or UpdateEventEntry writes
        ''' to Gmail.
        ''' </summary>
        Public TypeAlerteGmail As Google.GData.Extensions.Reminder.ReminderMethod
        ''' <summary>
        ''' When True, recurring local appointments are skipped in the local pass, and Gmail events
        ''' with a Recurrence or an OriginalEvent are skipped in the Gmail pass, so none of them is
        ''' created, compared or deleted.
        ''' </summary>
        Public mblnNePasTraiterReccurent As Boolean
        ''' <summary>
        ''' Returned by TestSiRdvTraiteRessources for an appointment with no resource; it only
        ''' matters while a resource filter is active.
        ''' </summary>
        Public blnInclureEvenementsSansRessources As Boolean
        ''' <summary>
        ''' Moi gives appointments created from Gmail events the current user name as ResourceId;
        ''' Aucune leaves the resource unset.
        ''' </summary>
        Public LoginRessourceDefaut As TypeRessourcedefaut
        ''' <summary>
        ''' When True, a mapped appointment whose Gmail event is gone stays in the storage and only
        ''' its mapping row is removed, so the next run sees it as unmapped and inserts it into
        ''' Gmail again.
        ''' </summary>
        Public blnJAMAISsupprimerDansValnenia As Boolean
        ''' <summary>
        ''' Resource names to keep. Nothing or an empty list turns the resource filter off, as
        ''' isFiltreRessource shows.
        ''' </summary>
        Public RessourcesValneniaASynchroniser As List(Of String)
        ''' <summary>
        ''' Category ids to keep. Label 0 always passes, and Nothing or an empty list turns the
        ''' filter off.
        ''' </summary>
        Public CategoriesValneniaASynchroniser As List(Of Int32)
        ''' <summary>
        ''' When True, Gmail descriptions are built from RecupCustomDescription plus the local
        ''' notes, so descriptions are neither compared nor copied back into local appointments.
        ''' </summary>
        Public BlnUtiliserDescriptionPourInfoValnenia As Boolean
        Public NomCalendrier As String
        Public Login As String
        Public Password As String
        ''' <summary>
        ''' RangeDebut counts back from today and RangeFin counts forward; Load turns them into
        ''' m_DateDebut and m_DateFin.
        ''' </summary>
        Public RangeDebut As casdateRange
        Public RangeFin As casdateRange
        ''' <summary>
        ''' Label given locally to Gmail events marked private or confidential when they are
        ''' imported or updated; -1 means label 0 is used instead.
        ''' </summary>
        Public IdCategoriePriveeParDefaut As Int32
        ''' <summary>
        ''' When True, appointments created from Gmail events get the current user name in their
        ''' Auteur custom field.
        ''' </summary>
        Public BlnMoiAuteurNouveauxEvents As Boolean
    End Structure

    Public Enum TypeRessourcedefaut
        Aucune
        Moi
    End Enum

    ''' <summary>
    ''' Offsets from today's date: _1S, _2S and _3S are 7, 14 and 21 days, and _1M, _2M and _3M are
    ''' calendar months. For example, RangeDebut _2S with RangeFin _1M gives a window from 14 days
    ''' before today to the same day next month, and GetGoogleCalendarEntries stretches the end by
    ''' one more day.
    ''' </summary>
    Public Enum casdateRange
        _Aujourdhui
        _1S
        _2S
        _3S
        _1M
        _2M
        _3M
    End Enum

    ''' <summary>
    ''' Result of QuelEstPlusRecent. When AreEqual finds a difference it tells the local pass which
    ''' copy overwrites the other, and Pareil changes neither.
    ''' </summary>
    Private Enum TypeComparaisonRecent
        Pareil
        Valnenia
        Gmail
    End Enum

    ''' <summary>
    ''' One VEVENT produced by exporting a recurring appointment: either the pattern itself
    ''' (isMaster) or another occurrence. CreateEventEntry reads only isMaster and ChaineComplete,
    ''' the serialized properties without the BEGIN and END lines.
    ''' </summary>
    Private Structure elementssupp
        Public DTSTART As String
        Public DTEND As String
        Public Uid As String
        Public RECURRENCEID As String
        Public Rule As String
        Public isMaster As Boolean
        Public ChaineComplete As String
    End Structure

    ''' <summary>
    ''' Raised once, after a run completes, so the host can save the storage with the appointments
    ''' created, updated or deleted here.
    ''' </summary>
    Public Event EnregistrerDataSource()
    ''' <summary>
    ''' The host must load only the appointments between the two dates into m_SchedulerStorage,
    ''' because both local loops walk Appointments.Items as the set to synchronise.
    ''' </summary>
    Public Event FillDataSourceSelonDate(ByVal Datedebut As Date, ByVal Datefin As Date)
    ''' <summary>
    ''' Raised in the Finally of SynchroniserCalendrierAvecGmail whatever the outcome, so the host
    ''' reloads the storage without the date limit.
    ''' </summary>
    Public Event FillDataNormal()
    ''' <summary>
    ''' Handlers write the extra text into the ByRef StrDescription; a blank result leaves only the
    ''' appointment's own description in the Gmail event.
    ''' </summary>
    Public Event RecupCustomDescription(ByVal apt As DevExpress.XtraScheduler.Appointment, ByRef StrDescription As String)

    Public mOptionsSynchroCalendrierGmail As OptionsSynchroCalendrierGmail
    Public StrNomCalendrierValnenia As String
    ''' <summary>
    ''' Incremented by CreateValneniaAppointment and UpdateValneniaAppointment and exposed through
    ''' NbCalendrierValneniamodif.
    ''' </summary>
    Private m_NbCalendrierValneniamodif As Integer = 0
    Private LoginGmail As String
    Private PasswordGmail As String
    ''' <summary>
    ''' Lets TimerdebutSync_Tick start the synchronisation on the first tick only.
    ''' </summary>
    Private mblnpremierpassage As Boolean = True
    ''' <summary>
    ''' Created in TimerdebutSync_Tick, so methods that append to the log need that tick to have run
    ''' first.
    ''' </summary>
    Private StrDernierLogCalendrier As StringBuilder
    ''' <summary>
    ''' Signed-in service set by InitialiserConnexionGmail and used for the calendar and event
    ''' queries and inserts.
    ''' </summary>
    Private oCalendarService As CalendarService
    ''' <summary>
    ''' Requesting the token in InitialiserConnexionGmail makes the sign-in happen there rather than
    ''' on the first query.
    ''' </summary>
    Private AuthToken As String
    ''' <summary>
    ''' Date min de sychro
    ''' </summary>
    ''' <remarks></remarks>
    Private m_DateDebut As Date = Now.Date
    ''' <summary>
    ''' Date max de synchro
    ''' </summary>
    ''' <remarks></remarks>

    Private m_DateFin As Date = System.DateTime.Now.Date.AddMonths(3)
    ''' <summary>
    ''' Storage
    ''' </summary>
    ''' <remarks></remarks>
    Private m_SchedulerStorage As DevExpress.XtraScheduler.SchedulerStorage
    ''' <summary>
    ''' Current user name, used as ResourceId and as Auteur for appointments created from Gmail,
    ''' depending on the options.
    ''' </summary>
    Private m_auteur_en_cours As String
    ''' <summary>
    ''' Target URI compared by RechercheGmailEntry; it must be set just before each
    ''' tabIdGmailTraite.Find, because the predicate takes no other input.
    ''' </summary>
    Private m_UrlRecherche As String
    ''' <summary>
    ''' Reused to hand a single appointment to iCalendarExporter, and cleared before each use.
    ''' </summary>
    Private aptCollection As DevExpress.XtraScheduler.AppointmentBaseCollection = New DevExpress.XtraScheduler.AppointmentBaseCollection()
    ''' <summary>
    ''' Set by CreerCalendrierValneniaDansGmail. True means the calendar had to be created, which
    ''' turns the run into a one-way push of local appointments.
    ''' </summary>
    Private mblnAgendaJusteCree As Boolean = False
    ''' <summary>
    ''' SelfUri strings of Gmail events already matched or created in this run; the Gmail pass
    ''' creates or deletes only entries missing from this list. It is reset at the start of each
    ''' synchronisation.
    ''' </summary>
    Private tabIdGmailTraite As List(Of String)

#Region "--------------------------Propriétés publiques--------------------------"
    ''' <summary>
    ''' Optional. When set, its BeginUpdate and EndUpdate wrap the run so the control does not
    ''' redraw while the storage is refilled and edited.
    ''' </summary>
    Public mSchedulerControl As DevExpress.XtraScheduler.SchedulerControl = Nothing
#End Region

#Region "--------------------------Routines-------------------------"
    ''' <summary>
    ''' Only stores the storage reference and the user name; nothing is synchronised until Load, and
    ''' the options structure has to be assigned before the form is shown.
    ''' </summary>
    Public Sub New(ByRef objSchedulerStorage As DevExpress.XtraScheduler.SchedulerStorage, ByVal Utilisateurencours As String, ByVal SkinenCours As String)

        ' Cet appel est requis par la conception.
        InitializeComponent()
        Try
            ' An empty skin name keeps the default look. The storage is held by reference and
            ' edited directly during synchronisation.
            If SkinenCours <> "" Then DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(SkinenCours)
            DevExpress.UserSkins.BonusSkins.Register()
            m_SchedulerStorage = objSchedulerStorage
            m_auteur_en_cours = Utilisateurencours
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Synchronisation Calendrier Gmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Ajoutez tout code d'initialisation après l'appel InitializeComponent().

    End Sub

    ''' <summary>
    ''' Copies the credentials and calendar name, turns the two range options into the date window,
    ''' then starts TimerdebutSync, so the blocking work runs from the first tick after Load rather
    ''' than inside it. A Nothing NomCalendrier makes Trim throw, and the Catch then shows a message
    ''' before the timer is started.
    ''' </summary>
    Private Sub Synchronisation_Contact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            LabelControlInfosCompteGmail.Text = "Compte Gmail : " & mOptionsSynchroCalendrierGmail.Login
            LoginGmail = mOptionsSynchroCalendrierGmail.Login
            PasswordGmail = mOptionsSynchroCalendrierGmail.Password
            StrNomCalendrierValnenia = mOptionsSynchroCalendrierGmail.NomCalendrier
            ' A blank calendar name falls back to "Valnenia", which also keys the mapping table.
            If StrNomCalendrierValnenia.Trim = "" Then StrNomCalendrierValnenia = "Valnenia"

            ' An unexpected value falls back to today for the start of the window.
            Select Case mOptionsSynchroCalendrierGmail.RangeDebut
                Case casdateRange._Aujourdhui
                    m_DateDebut = Now.Date
                Case casdateRange._1S
                    m_DateDebut = Now.Date.AddDays(-7)
                Case casdateRange._2S
                    m_DateDebut = Now.Date.AddDays(-14)
                Case casdateRange._3S
                    m_DateDebut = Now.Date.AddDays(-21)
                Case casdateRange._1M
                    m_DateDebut = Now.Date.AddMonths(-1)
                Case casdateRange._2M
                    m_DateDebut = Now.Date.AddMonths(-2)
                Case casdateRange._3M
                    m_DateDebut = Now.Date.AddMonths(-3)
                Case Else
                    m_DateDebut = Now.Date
            End Select

            ' The end of the window falls back to one month ahead, not to today as the start does.
            Select Case mOptionsSynchroCalendrierGmail.RangeFin
                Case casdateRange._Aujourdhui
                    m_DateFin = Now.Date
                Case casdateRange._1S
                    m_DateFin = Now.Date.AddDays(7)
                Case casdateRange._2S
                    m_DateFin = Now.Date.AddDays(14)
                Case casdateRange._3S
                    m_DateFin = Now.Date.AddDays(21)
                Case casdateRange._1M
                    m_DateFin = Now.Date.AddMonths(1)
                Case casdateRange._2M
                    m_DateFin = Now.Date.AddMonths(2)
                Case casdateRange._3M
                    m_DateFin = Now.Date.AddMonths(3)
                Case Else
                    m_DateFin = Now.Date.AddMonths(1)
            End Select

            TimerdebutSync.Enabled = True
            TimerdebutSync.Start()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Synchronisation Calendrier Gmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "--------------------------Propriétés-------------------------"

#Region "-------------------------SynchrO_GMAIL_CALENDAR-------------------------"

    ''' <summary>
    ''' Each Get or Set reloads the mapping table from the database, filtered on account, local Id
    ''' and calendar name, so rows read earlier in the run are discarded. Get returns the IdGmail of
    ''' the first matching row, or an empty string when the appointment has never been synchronised.
    ''' </summary>
    Private Property IdGmailDuRdvValnenia(ByVal IdValnenia As Integer) As String
        Get
            SynchrO_GMAIL_CALENDARTableAdapter1.FillBy(SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR, LoginGmail, IdValnenia, StrNomCalendrierValnenia)
            If SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.Rows.Count > 0 Then
                Return SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.Rows(0).Item("IdGmail")
            Else
                Return ""
            End If
        End Get
        Set(ByVal value As String)
            ' Set updates the first matching row, or adds a row holding account, local Id,
            ' calendar name and URI, then calls Update, so every mapping change is written to the
            ' database at once.
            SynchrO_GMAIL_CALENDARTableAdapter1.FillBy(SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR, LoginGmail, IdValnenia, StrNomCalendrierValnenia)
            If SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.Rows.Count > 0 Then
                Try
                    ' A failure to assign the value is only logged, and the Update below still
                    ' runs.
                    SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.Rows(0).Item("IdGmail") = value
                Catch ex As Exception
                    StrDernierLogCalendrier.Append("<!> ERREUR IdGmail : " & ex.Message & vbCrLf)
                    StrDernierLogCalendrier.Append("<!> VALUE IdGmail : " & value & vbCrLf)
                End Try
            Else
                Dim RowNew As SynchrO_GMAIL_CALENDAR.SYNCHRO_GMAIL_CALENDARRow = SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.NewRow
                RowNew.Compte = LoginGmail
                RowNew.IdRDV = IdValnenia
                RowNew.Calendrier = StrNomCalendrierValnenia
                RowNew.IdGmail = value
                SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.Rows.Add(RowNew)
            End If
            SynchrO_GMAIL_CALENDARTableAdapter1.Update(SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR)
        End Set
    End Property

    Public WriteOnly Property ConnexionSql() As String
        Set(ByVal value As String)
            ' Overwrites the application setting under this key at run time.
            My.MySettings.Default.Item("Valnenia3ConnectionString") = value
        End Set
    End Property

    ''' <summary>
    ''' Retourne le nombre de rdv valnenia modifié par la synchro
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property NbCalendrierValneniamodif() As Integer
        Get
            Return m_NbCalendrierValneniamodif
        End Get
        Set(ByVal value As Integer)
            m_NbCalendrierValneniamodif = value
        End Set
    End Property

    ''' <summary>
    ''' Ressources Valnenia à traiter
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property RessourcesValneniaASynchroniser() As List(Of String)
        Get
            Return mOptionsSynchroCalendrierGmail.RessourcesValneniaASynchroniser
        End Get
        Set(ByVal value As List(Of String))
            mOptionsSynchroCalendrierGmail.RessourcesValneniaASynchroniser = value
        End Set
    End Property

    ReadOnly Property isFiltreRessource() As Boolean
        Get
            ' Nothing and an empty list both mean that no resource filter applies.
            If mOptionsSynchroCalendrierGmail.RessourcesValneniaASynchroniser Is Nothing OrElse mOptionsSynchroCalendrierGmail.RessourcesValneniaASynchroniser.Count = 0 Then Return False Else Return True
        End Get
    End Property

    ''' <summary>
    ''' Catégories Valnenia à traiter
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks>Il ne doit pas y avoir de filtre sur les catégories !</remarks>
    Public Property CategoriesValneniaASynchroniser() As List(Of Int32)
        Get
            Return mOptionsSynchroCalendrierGmail.CategoriesValneniaASynchroniser
        End Get
        Set(ByVal value As List(Of Int32))
            mOptionsSynchroCalendrierGmail.CategoriesValneniaASynchroniser = value
        End Set
    End Property

    ReadOnly Property isFiltreCategories() As Boolean
        Get
            If mOptionsSynchroCalendrierGmail.CategoriesValneniaASynchroniser Is Nothing OrElse mOptionsSynchroCalendrierGmail.CategoriesValneniaASynchroniser.Count = 0 Then Return False Else Return True
        End Get
    End Property

#End Region

#End Region

#Region "--------------------------Routines-------------------------"
    ''' <summary>
    ''' Creates a new CalendarService on each call, replacing the previous one. Asking for the
    ''' authentication token forces the sign-in here, so bad credentials raise
    ''' InvalidCredentialsException at this point. Both failure paths log, show a message and return
    ''' False, and the logging needs StrDernierLogCalendrier to exist already.
    ''' </summary>
    Private Function InitialiserConnexionGmail(ByVal StrLogin As String, ByVal StrPassWord As String) As Boolean
        Try
            oCalendarService = New CalendarService("Valnenia")
            oCalendarService.setUserCredentials(StrLogin, StrPassWord)
            AuthToken = oCalendarService.QueryAuthenticationToken
            Return True
        Catch ex As Google.GData.Client.InvalidCredentialsException
            StrDernierLogCalendrier.Append("<!> ERREUR : Erreur de connexion à votre compte gmail : " & ex.Message & vbCrLf)
            XtraMessageBox.Show("Erreur de connexion à votre compte gmail : " & ex.Message, "InitialiserConnexionGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        Catch ex As Exception
            StrDernierLogCalendrier.Append("<!> ERREUR : " & ex.Message & vbCrLf)
            XtraMessageBox.Show(ex.Message, "InitialiserConnexionGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Finds the calendar by exact title, and the first match wins. If none matches, the calendar
    ''' is created. IdCalendrierValnenia receives the calendar's content URI, which is the event
    ''' feed used for every later query and insert.
    ''' </summary>
    Private Function CreerCalendrierValneniaDansGmail() As Boolean
        Try
            Dim newCalendar As CalendarEntry = Nothing
            Dim myEntry As CalendarEntry

            Dim query As CalendarQuery = New CalendarQuery
            ' Titles are compared with =, and the first equal title wins. A calendar renamed in
            ' Gmail is therefore not found, and a new one is created under the configured name.
            query.Uri = New Uri("https://www.google.com/calendar/feeds/default/allcalendars/full")
            Dim resultFeed As CalendarFeed = Me.oCalendarService.Query(query)
            For Each myEntry In resultFeed.Entries
                ' Calendar Data
                If myEntry.Title.Text = StrNomCalendrierValnenia Then
                    IdCalendrierValnenia = myEntry.Content.AbsoluteUri
                    mblnAgendaJusteCree = False
                    Return True
                End If
            Next
            '------ Si le calendrier n'existe pas le créer ------
            mblnAgendaJusteCree = True
            ' From here the calendar did not exist, and mblnAgendaJusteCree is True, so the caller
            ' pushes every local appointment that passes the filters without comparing.
            newCalendar = New CalendarEntry()
            newCalendar.Title.Text = StrNomCalendrierValnenia
            newCalendar.Summary.Text = "Agenda synchronisé avec l'application Valnenia"
            ' Set the location
            newCalendar.TimeZone = "Europe/Paris"
            ' Sets the Color of the calendar
            newCalendar.Color = "#705770"
            ' Sets the Location of the calendar
            newCalendar.Location = New Where("", "", "Nantes")

            ' Définit l'uri ou l'on doit créer le nouvel agenda gmail
            Dim postUri As Uri = New Uri("https://www.google.com/calendar/feeds/default/owncalendars/full")
            ' Send the request and receive the response:
            Dim insertedEntry As CalendarEntry = Me.oCalendarService.Insert(postUri, newCalendar)
            IdCalendrierValnenia = insertedEntry.Content.AbsoluteUri

            ' The new calendar is looked up again by title and its time zone is set again with
            ' Update on the listed entry. If the title is not found, the method logs and returns
            ' False even though the insert succeeded.
            Dim query2 As CalendarQuery = New CalendarQuery
            query2.Uri = New Uri("https://www.google.com/calendar/feeds/default/allcalendars/full")
            Dim resultFeed2 As CalendarFeed = Me.oCalendarService.Query(query2)
            For Each myEntry2 As CalendarEntry In resultFeed2.Entries
                ' Calendar Data
                If myEntry2.Title.Text = StrNomCalendrierValnenia Then
                    myEntry2.TimeZone = "Europe/Paris"
                    myEntry2.Update()
                    Return True
                End If
            Next
            StrDernierLogCalendrier.Append("<!> ERREUR : Impossible de créer l'agenda [" & StrNomCalendrierValnenia & "]" & vbCrLf)
            Return False
        Catch ex As Exception
            StrDernierLogCalendrier.Append("<!> ERREUR : " & ex.Message & vbCrLf)
            XtraMessageBox.Show(ex.Message, "CreerCalendrierValneniaDansGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs one full synchronisation and returns True when it completes. Categories are loaded
    ''' first because CreateEventEntry, UpdateEventEntry and AreEqual look them up. The storage is
    ''' narrowed before the calendar is found, and it is reloaded in Finally whatever the outcome.
    ''' </summary>
    Private Function SynchroniserCalendrierAvecGmail() As Boolean
        Try
            RendezvouS_CATEGORIESTableAdapter1.Fill(Dst_RDV1.RENDEZVOUS_CATEGORIES)

            ' Constraints are removed and Id is made plain so that a row with Id 0 can be added
            ' without autoincrement renumbering it. The primary key is then set again so FindById
            ' works, including FindById(0) for appointments without a label. If the loaded
            ' categories already use Id 0, setting the key throws and the run ends in the Catch.
            Dst_RDV1.RENDEZVOUS_CATEGORIES.Constraints.Clear()
            Dst_RDV1.RENDEZVOUS_CATEGORIES.Columns("Id").AutoIncrement = False
            Dst_RDV1.RENDEZVOUS_CATEGORIES.Columns("Id").Unique = False

            Dim RowAucune As Dst_RDV.RENDEZVOUS_CATEGORIESRow = Dst_RDV1.RENDEZVOUS_CATEGORIES.NewRENDEZVOUS_CATEGORIESRow
            RowAucune.Id = 0
            RowAucune.Libelle = "Aucune"
            Dst_RDV1.RENDEZVOUS_CATEGORIES.Rows.Add(RowAucune)

            Dim keysRowAucune(0) As DataColumn
            keysRowAucune(0) = Dst_RDV1.RENDEZVOUS_CATEGORIES.Columns("Id")
            Dst_RDV1.RENDEZVOUS_CATEGORIES.PrimaryKey = keysRowAucune

            StrDernierLogCalendrier.Append("DEBUT de la synchronisation : " & Now & vbCrLf)

            If mSchedulerControl IsNot Nothing Then
                mSchedulerControl.BeginUpdate()
            End If

            'Remplir le storage avec les rdv dont les dates correspondent
            RaiseEvent FillDataSourceSelonDate(m_DateDebut, m_DateFin)

            'Recherche du calendrier Valnenia dans la liste des agendas Google
            StrDernierLogCalendrier.Append("Recherche du calendrier [" & StrNomCalendrierValnenia & "] dans Gmail" & vbCrLf)

            ' Refresh is called explicitly throughout because the whole run executes on the UI
            ' thread inside the timer tick, and the form cannot repaint between steps otherwise.
            lblInfosActionContacts.Refresh()
            ' This call also sets IdCalendrierValnenia and mblnAgendaJusteCree, which everything
            ' below relies on.
            If CreerCalendrierValneniaDansGmail() = False Then
                'Clic sur l'interruption
                lblInfosActionContacts.Text = "Synchronisation terminée (Cliquez ici pour visualiser le rapport)"
                lblInfosActionContacts.Refresh()
                Return False
            End If

            ' Sleep(0) only gives up the rest of the time slice; it does not let the form process
            ' its messages.
            ProgressBarControl_GmailCalendrier.EditValue = 0
            System.Threading.Thread.Sleep(0)

            ' Appointments whose Gmail event has disappeared are collected here and handled after
            ' the loop instead of inside it.
            Dim tabofRdvToDelete As New List(Of DevExpress.XtraScheduler.Appointment)
            tabIdGmailTraite = New List(Of String)
            ' The filter flags are read once, and each filter test below runs only when its list
            ' is non-empty.
            Dim Ressources As Boolean = isFiltreRessource
            Dim Categorie As Boolean = isFiltreCategories

            ' New calendar: each appointment that passes the filters is inserted into Gmail
            ' without looking up any mapping, and no Gmail pass follows because the calendar has
            ' just been created.
            If mblnAgendaJusteCree Then

                Dim intcounteventsvalnenia As Integer = 1
                ProgressBarControl_GmailCalendrier.Properties.Maximum = m_SchedulerStorage.Appointments.Count
                lblInfosActionContacts.Text = "Synchronisation du calendrier Gmail et Valnenia"
                lblInfosActionContacts.Refresh()
                'Cas du premier lancement, le calendrier valnenia n'existe pas dans Gmail
                'la totalité du calendrier valnenia est synchronisé 
                For Each Appointment As DevExpress.XtraScheduler.Appointment In m_SchedulerStorage.Appointments.Items

                    ' A filtered-out appointment has any leftover mapping row removed and is then
                    ' skipped.
                    If Ressources AndAlso Not TestSiRdvTraiteRessources(Appointment) Then
                        'Ce rdv ne doit pas être traité s'il comprend une mauvaise ressource
                        'Si l'agenda gmail comporte un event existant
                        'on le supprime de la base des synchros
                        SupprimerCetEventdeGmailCalendar(Appointment.CustomFields("Id"))
                        GoTo ProgressBarControlcomplèterendezvous
                    End If

                    If Categorie AndAlso Not TestSiRdvTraiteCategories(Appointment) Then
                        'Ce rdv ne doit pas être traité s'il n'est pas associé a une bonne catégorie
                        'Si l'agenda gmail comporte un event existant
                        'on le supprime de la base des synchros
                        SupprimerCetEventdeGmailCalendar(Appointment.CustomFields("Id"))
                        GoTo ProgressBarControlcomplèterendezvous
                    End If

                    ' And evaluates both operands. With the option off, recurring appointments go
                    ' on to CreateEventEntry, which adds their recurrence.
                    If Appointment.IsRecurring And mOptionsSynchroCalendrierGmail.mblnNePasTraiterReccurent Then
                        GoTo ProgressBarControlcomplèterendezvous
                    End If

                    StrDernierLogCalendrier.Append(String.Format("Vérification Valnenia {0}", Appointment.Subject) & vbCrLf)
                    Try
                        ' CreateEventEntry returns Nothing on failure, after its own message.
                        ' SetGoogleId and the SelfUri read then fail, the error is logged here,
                        ' and the appointment stays unmapped, so the next run tries again.
                        Dim oEntry As Google.GData.Calendar.EventEntry = CreateEventEntry(Appointment)
                        'Créer l'équivalence dans la table SynchroGmail
                        SetGoogleId(Appointment, oEntry)
                        tabIdGmailTraite.Add(oEntry.SelfUri.ToString())
                        StrDernierLogCalendrier.Append("     => AJOUT dans Gmail" & vbCrLf)
                    Catch ex As Exception
                        StrDernierLogCalendrier.Append(ex.Message & vbCrLf)
                    End Try

' Every appointment, skipped or processed, reaches this label, so the progress bar advances once
' per appointment.
ProgressBarControlcomplèterendezvous:
                    'Affichage de la progression
                    ProgressBarControl_GmailCalendrier.EditValue = intcounteventsvalnenia
                    ProgressBarControl_GmailCalendrier.Refresh()
                    System.Threading.Thread.Sleep(0)
                    intcounteventsvalnenia += 1
                Next

            Else
                ' Existing calendar: the local pass updates, creates or queues deletions, then the
                ' Gmail pass decides the fate of the events the local pass did not touch.
                Dim intcounteventsvalnenia As Integer = 1
                ProgressBarControl_GmailCalendrier.Properties.Maximum = m_SchedulerStorage.Appointments.Count
                lblInfosActionContacts.Text = "Synchronisation des évènements Valnenia"
                lblInfosActionContacts.Refresh()
                'Synchronisation des events d'Valnenia
                For Each Appointment As DevExpress.XtraScheduler.Appointment In m_SchedulerStorage.Appointments.Items

                    ' For a rejected appointment only the mapping row is deleted here. Its Gmail
                    ' event, if any, is removed later by the Gmail pass, because its URI never
                    ' enters tabIdGmailTraite and it carries an OI property.
                    If Ressources AndAlso Not TestSiRdvTraiteRessources(Appointment) Then
                        'Ce rdv ne doit pas être traité s'il comprend une mauvaise ressource
                        'Si l'agenda gmail comporte un event existant
                        'on le supprime de la base des synchros
                        SupprimerCetEventdeGmailCalendar(Appointment.CustomFields("Id"))
                        GoTo ProgressBarControl
                    End If

                    If Categorie AndAlso Not TestSiRdvTraiteCategories(Appointment) Then
                        'Ce rdv ne doit pas être traité s'il n'est pas associé a une bonne catégorie
                        'Si l'agenda gmail comporte un event existant
                        'on le supprime de la base des synchros
                        SupprimerCetEventdeGmailCalendar(Appointment.CustomFields("Id"))
                        GoTo ProgressBarControl
                    End If

                    If Appointment.IsRecurring And mOptionsSynchroCalendrierGmail.mblnNePasTraiterReccurent Then
                        GoTo ProgressBarControl
                    End If

                    StrDernierLogCalendrier.Append(String.Format("Vérification Valnenia {0}", Appointment.Subject) & vbCrLf)
                    ' A non-empty result means the pair was synchronised before; an empty one
                    ' means this appointment has never been sent to Gmail.
                    Dim gEntryId As String = Me.IdGmailDuRdvValnenia(Appointment.CustomFields("Id"))

                    If gEntryId <> "" Then
                        'Le rdv valnenia a déjà été synchronisé avec Gmail
                        Dim gEvent As EventEntry = GetGoogleEvent(gEntryId)
                        If gEvent IsNot Nothing Then
                            ' The URI is recorded before the comparison, so the Gmail pass skips
                            ' this event whatever the comparison decides.
                            tabIdGmailTraite.Add(gEvent.SelfUri.ToString())
                            'Délicat, comment on sait que c'est un rdv reccurent ou de série à Valnenia
                            If Not AreEqual(Appointment, gEvent) Then
                                ' Only pairs that differ get here. The side modified later
                                ' overwrites the other, and Pareil, which includes appointments
                                ' without DateModif, leaves both as they are.
                                Select Case QuelEstPlusRecent(Appointment, gEvent)
                                    Case TypeComparaisonRecent.Pareil
                                    Case TypeComparaisonRecent.Gmail
                                        UpdateValneniaAppointment(Appointment, gEvent)
                                        StrDernierLogCalendrier.Append("     => MAJ dans Valnenia" & vbCrLf)
                                    Case TypeComparaisonRecent.Valnenia
                                        UpdateEventEntry(gEvent, Appointment)
                                        StrDernierLogCalendrier.Append("     => MAJ dans Gmail" & vbCrLf)
                                End Select
                            End If
                        Else
                            'L'evènement a été supprimé dans Gmail, il faut le supprimer d'Valnenia?
                            tabofRdvToDelete.Add(Appointment)
                            ' The log line is written only when deletion is allowed. With
                            ' blnJAMAISsupprimerDansValnenia set, the appointment is still queued,
                            ' but after the loop only its mapping row is dropped.
                            If mOptionsSynchroCalendrierGmail.blnJAMAISsupprimerDansValnenia = False Then StrDernierLogCalendrier.Append("     => SUPPR dans Valnenia" & vbCrLf)
                        End If

                    Else
                        'Le rdv valnenia n'a pas encore été synchronisé avec Gmail
                        Try
                            Dim oEntry As Google.GData.Calendar.EventEntry = CreateEventEntry(Appointment)
                            'Créer l'équivalence dans la table SynchroGmail
                            SetGoogleId(Appointment, oEntry)
                            ' Recording the new event's URI keeps the Gmail pass from deleting it,
                            ' which would otherwise happen because the event carries an OI
                            ' property.
                            tabIdGmailTraite.Add(oEntry.SelfUri.ToString())
                            StrDernierLogCalendrier.Append("     => AJOUT dans Gmail" & vbCrLf)
                        Catch ex As Exception
                            StrDernierLogCalendrier.Append(ex.Message & vbCrLf)
                        End Try
                    End If

ProgressBarControl:
                    'Affichage de la progression
                    ProgressBarControl_GmailCalendrier.EditValue = intcounteventsvalnenia
                    ProgressBarControl_GmailCalendrier.Refresh()
                    System.Threading.Thread.Sleep(0)
                    intcounteventsvalnenia += 1
                Next

                'Suppression des events manquant ?
                lblInfosActionContacts.Text = "Supression des évènements Valnenia"
                lblInfosActionContacts.Refresh()
                ' The queued appointments are removed only now, once enumeration of
                ' Appointments.Items has finished.
                If mOptionsSynchroCalendrierGmail.blnJAMAISsupprimerDansValnenia = False Then
                    For Each Apt As DevExpress.XtraScheduler.Appointment In tabofRdvToDelete
                        Apt.Delete()
                    Next
                Else
                    For Each Apt As DevExpress.XtraScheduler.Appointment In tabofRdvToDelete
                        'Supprimer cet event de la table de synchro
                        SupprimerCetEventdeGmailCalendar(Apt.CustomFields("Id"))
                    Next
                End If

                'Synchronisation des events de Gmail
                ProgressBarControl_GmailCalendrier.EditValue = 0
                lblInfosActionContacts.Text = "Synchronisation des évènements Gmail"
                lblInfosActionContacts.Refresh()
                ' Events come from the same date window, with the end extended by one day. If the
                ' query fails, this returns Nothing, feed.Count throws, and the run ends in the
                ' Catch.
                Dim feed As AtomEntryCollection = GetGoogleCalendarEntries(m_DateDebut, m_DateFin)

                Dim intcounteventsgmail As Integer = 1
                ProgressBarControl_GmailCalendrier.Properties.Maximum = feed.Count
                For Each entrya As AtomEntry In feed
                    Dim Ente As EventEntry = CType(entrya, EventEntry)

                    ' Or and And evaluate every operand. A Gmail event counts as recurring when it
                    ' has a Recurrence or is an occurrence linked through OriginalEvent.
                    If (Ente.Recurrence IsNot Nothing Or Ente.OriginalEvent IsNot Nothing) And mOptionsSynchroCalendrierGmail.mblnNePasTraiterReccurent Then GoTo ProgressBarControl2

                    ' Adds recurring events and single event to resultList
                    m_UrlRecherche = entrya.SelfUri.ToString()
                    Dim ResultSearch As String = tabIdGmailTraite.Find(AddressOf Me.RechercheGmailEntry)
                    ' Find returns Nothing when no recorded URI equals m_UrlRecherche, and only
                    ' these untouched events need a decision.
                    If tabIdGmailTraite.Find(AddressOf Me.RechercheGmailEntry) Is Nothing Then
                        'Le rdv avec l'Url n'a pas été trouvé
                        'l'entry gmail n'est pas passé dans le cas Valnenia alors
                        'il faut soit créer l'event dans Valnenia soit le supprimer de Gmail
                        StrDernierLogCalendrier.Append(String.Format("Vérification Gmail {0}", entrya.Title.Text) & vbCrLf)
                        ' An OI property means the event was linked to a local appointment that
                        ' the local pass did not record, for example one deleted locally or
                        ' filtered out, so the Gmail copy is deleted. An event without it was
                        ' created in Gmail and is imported.
                        Dim mon_id_valnenia As String = GetValneniaId(entrya)
                        If mon_id_valnenia IsNot Nothing Then
                            'L'evènement avait été créé auparavant dans Valnenia puis supprimé
                            StrDernierLogCalendrier.Append("     => SUPPR dans Gmail" & vbCrLf)
                            entrya.Delete()
                        Else
                            'L'evènement a été créé dans Gmail, il faut l'ajouter dans Valnenia
                            StrDernierLogCalendrier.Append("     => AJOUT dans Valnenia" & vbCrLf)
                            ' CreateValneniaAppointment writes the mapping row and also gives the
                            ' Gmail event its OI property.
                            CreateValneniaAppointment(entrya)
                        End If
                        tabIdGmailTraite.Add(entrya.SelfUri.ToString())
                    End If

ProgressBarControl2:
                    'Affichage de la progression
                    ProgressBarControl_GmailCalendrier.EditValue = intcounteventsgmail
                    ProgressBarControl_GmailCalendrier.Refresh()
                    System.Threading.Thread.Sleep(0)
                    intcounteventsgmail += 1
                Next
            End If

            lblInfosActionContacts.Text = "Synchronisation terminée (Cliquez ici pour visualiser le rapport)"
            lblInfosActionContacts.Refresh()

            'Sauvegarde de la base de synchronisation
            RaiseEvent EnregistrerDataSource()

            StrDernierLogCalendrier.Append("FIN de la synchronisation : " & Now & vbCrLf)

            ' True only when both passes have finished; errors handled inside the helper methods
            ' do not change it.
            Return True

        Catch ex As Exception
            StrDernierLogCalendrier.Append("<!> ERREUR : " & ex.Message & vbCrLf)
            XtraMessageBox.Show(ex.Message, "SynchroniserCalendrierAvecGmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False

        Finally
            'Refill du storage avec tous les rdv
            RaiseEvent FillDataNormal()
            If mSchedulerControl IsNot Nothing Then
                mSchedulerControl.EndUpdate()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fonction de recherche utilisée par tabIdGmailTraite.Find(AddressOf Me.RechercheGmailEntry)
    ''' </summary>
    ''' <param name="urlEntry"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RechercheGmailEntry(ByVal urlEntry As String) As Boolean
        ' Exact comparison of whole SelfUri strings against m_UrlRecherche, which the caller sets
        ' before calling Find.
        If urlEntry = m_UrlRecherche Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Crée un rdv valnenia dans le storage à partir d'un event gmail
    ''' </summary>
    ''' <param name="entry"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateValneniaAppointment(ByVal entry As Google.GData.Calendar.EventEntry) As DevExpress.XtraScheduler.Appointment
        ' Only the first When of the event is used, and an event without Times throws at Times(0)
        ' before anything is added. An exception after Appointments.Add leaves the new appointment
        ' in the storage, while the Catch returns Nothing.
        Try
            'Créer le rdv
            Dim apt As DevExpress.XtraScheduler.Appointment = m_SchedulerStorage.CreateAppointment(DevExpress.XtraScheduler.AppointmentType.Normal)
            With apt
                .Subject = entry.Title.Text
                .Start = entry.Times(0).StartTime
                .End = entry.Times(0).EndTime
                .AllDay = entry.Times(0).AllDay
                .Description = entry.Content.Content
                If entry.Locations.Count > 0 Then .Location = entry.Locations(0).ValueString

                'Ressource par défaut
                'ps : ce traitement serait à vérifier 
                Select Case mOptionsSynchroCalendrierGmail.LoginRessourceDefaut
                    Case TypeRessourcedefaut.Aucune
                    Case TypeRessourcedefaut.Moi
                        .ResourceId = m_auteur_en_cours
                End Select
            End With

            'Ajouter le rdv au storage
            m_SchedulerStorage.Appointments.Add(apt)

            'Créer l'équivalence dans la table SynchroGmail
            Dim intIdValnenia As Integer = apt.GetRow(m_SchedulerStorage)("Id")
            Me.IdGmailDuRdvValnenia(intIdValnenia) = entry.SelfUri.ToString

            'Créer les custom fields <-- cette MAJ devrait déclencher la routine d'update qui devrait suffire !!!!
            apt.CustomFields("DateModif") = entry.Updated

            If mOptionsSynchroCalendrierGmail.BlnMoiAuteurNouveauxEvents Then
                apt.CustomFields("Auteur") = m_auteur_en_cours
            End If

            'Créer les alerts
            If entry.Reminder IsNot Nothing Then
                ' Days, hours and minutes of the Gmail reminder form one TimeSpan; for example 0
                ' days, 1 hour and 30 minutes gives a reminder 90 minutes before the start.
                Dim rmd As DevExpress.XtraScheduler.Reminder = apt.CreateNewReminder
                rmd.TimeBeforeStart = New TimeSpan(entry.Reminder.Days, entry.Reminder.Hours, entry.Reminder.Minutes, 0)
                apt.Reminders.Add(rmd)
            End If

            'Convertir l'EventVisibility en Label Valnenia
            If entry.EventVisibility IsNot Nothing Then
                ' Private and confidential events get the configured private label when there is
                ' one. Public events and any other value get label 0, and a missing visibility
                ' leaves the label untouched.
                Select Case CType(entry.EventVisibility, EnumConstruct).Value
                    Case "http://schemas.google.com/g/2005#event.public"
                        apt.LabelId = 0
                    Case "http://schemas.google.com/g/2005#event.private", _
                         "http://schemas.google.com/g/2005#event.confidential"
                        If mOptionsSynchroCalendrierGmail.IdCategoriePriveeParDefaut <> -1 Then
                            apt.LabelId = mOptionsSynchroCalendrierGmail.IdCategoriePriveeParDefaut
                        Else
                            apt.LabelId = 0
                        End If
                    Case Else
                        apt.LabelId = 0
                End Select
            End If

            'Convertir la disponibilité gmail 
            'en status valnenia
            '   Status1 = libre
            '   Status-1 = provisoire
            '   Status0 ou 2 = occupé
            '   Status3 = hors bureau
            apt.StatusId = 2
            ' Status starts at 2. Transparent with confirmed gives 0, tentative gives 1 on either
            ' transparency, opaque with confirmed gives 2, and a canceled event keeps 2. A Nothing
            ' EventTransparency or Status throws here, after the appointment has been added.
            Select Case CType(entry.EventTransparency, EnumConstruct).Value
                Case "http://schemas.google.com/g/2005#event.transparent"

                    Select Case CType(entry.Status, EnumConstruct).Value
                        Case "http://schemas.google.com/g/2005#event.canceled"
                        Case "http://schemas.google.com/g/2005#event.confirmed"
                            apt.StatusId = 0
                        Case "http://schemas.google.com/g/2005#event.tentative"
                            apt.StatusId = 1
                    End Select
                Case "http://schemas.google.com/g/2005#event.opaque"

                    Select Case CType(entry.Status, EnumConstruct).Value
                        Case "http://schemas.google.com/g/2005#event.canceled"
                            Exit Select
                        Case "http://schemas.google.com/g/2005#event.confirmed"
                            apt.StatusId = 2
                        Case "http://schemas.google.com/g/2005#event.tentative"
                            apt.StatusId = 1
                    End Select
            End Select

            'Mettre à jour l'Id Valnenia dans le rdv Gmail
            SetValneniaId(entry, intIdValnenia)
            ' Update sends the new OI property to Gmail, so later runs recognise this event as
            ' linked to a local appointment.
            entry.Update()

            Return apt

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "CreateValneniaAppointment", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            ' The count is taken in Finally, so failed attempts are included in
            ' NbCalendrierValneniamodif.
            m_NbCalendrierValneniamodif = m_NbCalendrierValneniamodif + 1
        End Try
    End Function


    ''' <summary>
    ''' MAJ Rdv Valnenia à partir des données d'un Event Gmail
    ''' </summary>
    ''' <param name="apt"></param>
    ''' <param name="entry"></param>
    ''' <remarks></remarks>
    Private Sub UpdateValneniaAppointment(ByVal apt As DevExpress.XtraScheduler.Appointment, ByVal entry As Google.GData.Calendar.EventEntry)
        ' Overwrites the local appointment field by field from the event. Unlike creation, the
        ' status has no default, so a canceled or unknown combination leaves StatusId as it was,
        ' and the location is cleared when the event has none.
        Try
            With apt
                .Subject = entry.Title.Text
                .Start = entry.Times(0).StartTime
                .End = entry.Times(0).EndTime
                .AllDay = entry.Times(0).AllDay
                ' With custom descriptions on, the Gmail text holds the extra composed
                ' information, so it is not copied back.
                If mOptionsSynchroCalendrierGmail.BlnUtiliserDescriptionPourInfoValnenia = False Then
                    .Description = entry.Content.Content
                End If
                If entry.Locations.Count > 0 Then
                    apt.Location = entry.Locations(0).ValueString
                Else
                    apt.Location = ""
                End If

                ' Rewrites the mapping with the event's SelfUri, which costs another database
                ' round trip per update.
                Me.IdGmailDuRdvValnenia(apt.CustomFields("Id")) = entry.SelfUri.ToString

                'Créer les custom fields <-- cette MAJ devrait déclencher la routine d'update qui devrait suffire !!!!
                apt.CustomFields("DateModif") = entry.Updated

                'Créer les alerts
                If entry.Reminder IsNot Nothing Then
                    ' Local reminders are replaced by at most one, built from the event's main
                    ' Reminder, or all cleared when the event has none.
                    .Reminders.Clear()
                    Dim rmd As DevExpress.XtraScheduler.Reminder = apt.CreateNewReminder
                    rmd.TimeBeforeStart = New TimeSpan(entry.Reminder.Days, entry.Reminder.Hours, entry.Reminder.Minutes, 0)
                    apt.Reminders.Add(rmd)
                Else
                    .Reminders.Clear()
                End If

                'Convertir l'EventVisibility en Label Valnenia
                If entry.EventVisibility IsNot Nothing Then
                    Select Case CType(entry.EventVisibility, EnumConstruct).Value
                        Case "http://schemas.google.com/g/2005#event.public"
                            apt.LabelId = 0
                        Case "http://schemas.google.com/g/2005#event.private", _
                             "http://schemas.google.com/g/2005#event.confidential"
                            If mOptionsSynchroCalendrierGmail.IdCategoriePriveeParDefaut <> -1 Then
                                apt.LabelId = mOptionsSynchroCalendrierGmail.IdCategoriePriveeParDefaut
                            Else
                                apt.LabelId = 0
                            End If
                        Case Else
                            apt.LabelId = 0
                    End Select
                End If

                'Convertir la disponibilité gmail 
                'en status valnenia
                '   Status1 = libre
                '   Status-1 = provisoire
                '   Status0 ou 2 = occupé
                '   Status3 = hors bureau
                Select Case CType(entry.EventTransparency, EnumConstruct).Value
                    Case "http://schemas.google.com/g/2005#event.transparent"

                        Select Case CType(entry.Status, EnumConstruct).Value
                            Case "http://schemas.google.com/g/2005#event.canceled"
                            Case "http://schemas.google.com/g/2005#event.confirmed"
                                apt.StatusId = 0
                            Case "http://schemas.google.com/g/2005#event.tentative"
                                apt.StatusId = 1
                        End Select
                    Case "http://schemas.google.com/g/2005#event.opaque"

                        Select Case CType(entry.Status, EnumConstruct).Value
                            Case "http://schemas.google.com/g/2005#event.canceled"
                                Exit Select
                            Case "http://schemas.google.com/g/2005#event.confirmed"
                                apt.StatusId = 2
                            Case "http://schemas.google.com/g/2005#event.tentative"
                                apt.StatusId = 1
                        End Select
                End Select
            End With

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "UpdateValneniaAppointment", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            m_NbCalendrierValneniamodif = m_NbCalendrierValneniamodif + 1
        End Try
    End Sub


    ''' <summary>
    ''' Stores the event's SelfUri as the mapping for the appointment's Id custom field. A Nothing
    ''' entry throws inside; the only result is a message, and the mapping is left unchanged.
    ''' </summary>
    Private Sub SetGoogleId(ByVal rdvValnenia As DevExpress.XtraScheduler.Appointment, ByVal entry As Google.GData.Calendar.EventEntry)
        Try
            IdGmailDuRdvValnenia(rdvValnenia.CustomFields("Id")) = entry.SelfUri.ToString
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "SetGoogleId", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' NumberToRetrieve at Integer.MaxValue asks for the whole window in one response, and the
    ''' results are sorted by ascending start.
    ''' </summary>
    Private Function GetGoogleCalendarEntries(ByVal Datedeb As Date, ByVal Datefin As Date) As AtomEntryCollection
        Try
            Dim query As EventQuery = New EventQuery(Me.IdCalendrierValnenia)
            query.NumberToRetrieve = Integer.MaxValue
            query.SortOrder = CalendarSortOrder.ascending
            query.StartTime = Datedeb
            ' Datefin is a date at midnight, so one day is added. For a window ending on day N,
            ' events during day N still fall before the query end at midnight of day N+1.
            query.EndTime = Datefin.AddDays(1)

            '' Send the request and receive the response:
            Dim feed As EventFeed = Me.oCalendarService.Query(query)

            Return feed.Entries

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GetGoogleCalendarEntries", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the value of the first extended property named OI, or Nothing when the event has
    ''' none; callers only test for Nothing.
    ''' </summary>
    Private Function GetValneniaId(ByVal entry As Google.GData.Calendar.EventEntry) As String
        Try
            Dim id As String = Nothing
            Dim o As Object
            Dim ep As ExtendedProperty
            For Each o In entry.ExtensionElements
                If TypeOf o Is ExtendedProperty Then
                    ep = TryCast(o, ExtendedProperty)
                    If ep.Name = "OI" Then
                        id = ep.Value
                        Exit For
                    End If
                End If
            Next
            Return id
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GetValneniaId", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies the appointment onto an existing Gmail event and sends it with Update. The first When
    ''' and the first location are overwritten in place. A location is added only when the event has
    ''' none and the local one is not blank, while an existing one can be set to blank. A reminder
    ''' is written only when the appointment has one, so a reminder removed locally stays in Gmail.
    ''' </summary>
    Private Sub UpdateEventEntry(ByVal googleEntry As Google.GData.Calendar.EventEntry, ByVal Apt As DevExpress.XtraScheduler.Appointment)
        Try
            googleEntry.Title.Text = Apt.Subject

            ' The description is built exactly as in CreateEventEntry.
            If mOptionsSynchroCalendrierGmail.BlnUtiliserDescriptionPourInfoValnenia Then
                Dim StrDesc As String = ""
                RaiseEvent RecupCustomDescription(Apt, StrDesc)
                Dim StrNouvelleDescription As String = ""
                If StrDesc.Trim <> "" Then
                    StrNouvelleDescription = "Information sur l'évènement :" & vbCrLf & vbCrLf
                    StrNouvelleDescription &= StrDesc
                    If Apt.Description <> "" Then StrNouvelleDescription &= vbCrLf & "Notes :" & vbCrLf & vbCrLf
                End If
                StrNouvelleDescription &= Apt.Description
                googleEntry.Content.Content = StrNouvelleDescription
            Else
                googleEntry.Content.Content = Apt.Description
            End If

            'Google ne supporte qu'un seul temp par appointment gmail
            If googleEntry.Times.Count = 0 Then
                Dim newWhen As [When] = New [When]()
                newWhen.StartTime = Apt.Start
                newWhen.EndTime = Apt.End
                newWhen.AllDay = Apt.AllDay
                googleEntry.Times.Add(newWhen)
            Else
                googleEntry.Times(0).StartTime = Apt.Start
                googleEntry.Times(0).EndTime = Apt.End
                googleEntry.Times(0).AllDay = Apt.AllDay
            End If

            'Valnenia peut avoir plusieurs localisations
            If googleEntry.Locations.Count = 0 Then
                If Apt.Location.Trim <> "" Then
                    Dim Locat As New Google.GData.Extensions.Where
                    Locat.ValueString = Apt.Location
                    googleEntry.Locations.Add(Locat)
                End If
            Else
                googleEntry.Locations(0).ValueString = Apt.Location
            End If

            'Mettre à jour les Reminder
            If Apt.HasReminder Then
                googleEntry.Reminder = New Google.GData.Extensions.Reminder()
                googleEntry.Reminder.Method = mOptionsSynchroCalendrierGmail.TypeAlerteGmail
                googleEntry.Reminder.Days = Apt.Reminder.TimeBeforeStart.Days
                googleEntry.Reminder.Hours = Apt.Reminder.TimeBeforeStart.Hours
                googleEntry.Reminder.Minutes = Apt.Reminder.TimeBeforeStart.Minutes
            End If

            'Convertir la catégorie valnenia en visibility gmail
            Dim rowcategorie As Dst_RDV.RENDEZVOUS_CATEGORIESRow = Dst_RDV1.RENDEZVOUS_CATEGORIES.FindById(Apt.LabelId)
            If rowcategorie IsNot Nothing Then
                If Not rowcategorie.IsEstpriveeNull AndAlso rowcategorie.Estprivee = True Then
                    googleEntry.EventVisibility = New Google.GData.Calendar.EventEntry.Visibility("http://schemas.google.com/g/2005#event.private")
                Else
                    googleEntry.EventVisibility = New Google.GData.Calendar.EventEntry.Visibility("http://schemas.google.com/g/2005#event.public")
                End If
            Else
                'Si le rdv n'a pas de Categorie alors l'appointment est public par défaut
                googleEntry.EventVisibility = New Google.GData.Calendar.EventEntry.Visibility("http://schemas.google.com/g/2005#event.public")
            End If

            'Convertir les statuts valnenia en Disponibilité gmail
            Select Case Apt.StatusId
                ' StatusId 1 changes only the status and keeps the current transparency, and a
                ' StatusId outside 0 to 3 leaves both untouched.
                Case 0 'Occupé transparent
                    googleEntry.Status = Google.GData.Calendar.EventEntry.EventStatus.CONFIRMED
                    googleEntry.EventTransparency = New Google.GData.Calendar.EventEntry.Transparency("http://schemas.google.com/g/2005#event.transparent")
                Case 1 'Provisoire
                    googleEntry.Status = Google.GData.Calendar.EventEntry.EventStatus.TENTATIVE
                Case 2 'Occupé
                    googleEntry.Status = Google.GData.Calendar.EventEntry.EventStatus.CONFIRMED
                    googleEntry.EventTransparency = New Google.GData.Calendar.EventEntry.Transparency("http://schemas.google.com/g/2005#event.opaque")
                Case 3 'Absent (gérer ce cas comme Occupé je pense)
                    googleEntry.Status = Google.GData.Calendar.EventEntry.EventStatus.CONFIRMED
                    googleEntry.EventTransparency = New Google.GData.Calendar.EventEntry.Transparency("http://schemas.google.com/g/2005#event.opaque")
            End Select

            ' The OI property is added after Update, so it is not part of this request; the Gmail
            ' event keeps the OI it received when it was created.
            googleEntry.Update()
            SetValneniaId(googleEntry, Apt.CustomFields("Id"))

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "UpdateEventEntry", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Each call adds a new "OI" element without removing earlier ones, and GetValneniaId reads the
    ''' first. The change stays local to the entry until the entry is inserted or updated.
    ''' </summary>
    Private Sub SetValneniaId(ByVal entry As Google.GData.Calendar.EventEntry, ByVal IdValnenia As Integer)
        ' CStr gives the decimal text of the Id (42 becomes "42"), which GetValneniaId later
        ' returns unchanged.
        Try
            Dim ep As New ExtendedProperty()
            ep.Name = "OI"
            ep.Value = CStr(IdValnenia)
            entry.ExtensionElements.Add(ep)

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "SetValneniaId", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Queries the stored SelfUri directly and takes the first entry of the result. A
    ''' GDataRequestException returns Nothing silently; any other exception shows a message and also
    ''' returns Nothing.
    ''' </summary>
    Private Function GetGoogleEvent(ByVal id As String) As EventEntry
        Try
            Dim entry As EventEntry = Nothing
            Try
                Dim query As EventQuery = New EventQuery()
                query.Uri = New Uri(id)
                Dim resultFeed As EventFeed = Me.oCalendarService.Query(query)

                If resultFeed.Entries.Count > 0 Then
                    entry = TryCast(resultFeed.Entries(0), EventEntry)
                End If
            Catch ex As GDataRequestException
                Return Nothing
            End Try
            Return entry
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GetGoogleEvent", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Builds a Gmail event from the appointment, inserts it into the calendar's event feed, and
    ''' returns the entry as stored by Gmail, whose SelfUri the caller records. Non-recurring
    ''' appointments get one When. Recurring ones get none, and their timing is then set as a
    ''' Recurrence on the inserted event, with other occurrences inserted as separate events.
    ''' Nothing is returned when any step before or during the insert fails.
    ''' </summary>
    Private Function CreateEventEntry(ByVal rdvValnenia As DevExpress.XtraScheduler.Appointment) As Google.GData.Calendar.EventEntry
        Try
            Dim oCompleteEvent As Google.GData.Calendar.EventEntry = Nothing
            Dim Event_JustCreate As Google.GData.Calendar.EventEntry = New Google.GData.Calendar.EventEntry

            With Event_JustCreate
                'Propriétés de base
                .Title.Text = rdvValnenia.Subject
                ' With custom text X and description Y, the content is a header line, a blank
                ' line, X, a Notes header, a blank line and Y. With blank custom text it is Y
                ' alone, and with an empty Y the Notes header is left out.
                If mOptionsSynchroCalendrierGmail.BlnUtiliserDescriptionPourInfoValnenia Then
                    Dim StrDesc As String = ""
                    RaiseEvent RecupCustomDescription(rdvValnenia, StrDesc)
                    Dim StrNouvelleDescription As String = ""
                    If StrDesc.Trim <> "" Then
                        StrNouvelleDescription = "Information sur l'évènement :" & vbCrLf & vbCrLf
                        StrNouvelleDescription &= StrDesc
                        If rdvValnenia.Description <> "" Then StrNouvelleDescription &= vbCrLf & "Notes :" & vbCrLf & vbCrLf
                    End If

                    StrNouvelleDescription &= rdvValnenia.Description
                    .Content.Content = StrNouvelleDescription
                Else
                    .Content.Content = rdvValnenia.Description
                End If

                'Google ne supporte qu'un seul temp par appointment gmail
                Dim newWhen As [When] = New [When]()
                newWhen.StartTime = rdvValnenia.Start
                newWhen.EndTime = rdvValnenia.End
                newWhen.AllDay = rdvValnenia.AllDay
                If rdvValnenia.IsRecurring = False Then .Times.Add(newWhen)

                'Valnenia peut avoir plusieurs localisations
                If rdvValnenia.Location.Trim <> "" Then
                    Dim Locat As New Google.GData.Extensions.Where
                    Locat.ValueString = rdvValnenia.Location
                    .Locations.Add(Locat)
                End If

                'Créer les alerts
                If rdvValnenia.HasReminder Then
                    .Reminder = New Google.GData.Extensions.Reminder()
                    .Reminder.Method = mOptionsSynchroCalendrierGmail.TypeAlerteGmail
                    .Reminder.Days = rdvValnenia.Reminder.TimeBeforeStart.Days
                    .Reminder.Hours = rdvValnenia.Reminder.TimeBeforeStart.Hours
                    .Reminder.Minutes = rdvValnenia.Reminder.TimeBeforeStart.Minutes
                End If

                'Convertir la catégorie valnenia en visibility gmail
                Dim rowcategorie As Dst_RDV.RENDEZVOUS_CATEGORIESRow = Dst_RDV1.RENDEZVOUS_CATEGORIES.FindById(rdvValnenia.LabelId)
                ' A LabelId with no row in the loaded categories is treated as public, and label 0
                ' finds the Aucune row added at the start of the run.
                If rowcategorie IsNot Nothing Then
                    If Not rowcategorie.IsEstpriveeNull AndAlso rowcategorie.Estprivee = True Then
                        .EventVisibility = New Google.GData.Calendar.EventEntry.Visibility("http://schemas.google.com/g/2005#event.private")
                    Else
                        .EventVisibility = New Google.GData.Calendar.EventEntry.Visibility("http://schemas.google.com/g/2005#event.public")
                    End If
                Else
                    'Si le rdv n'a pas de Categorie alors l'appointment est public par défaut
                    .EventVisibility = New Google.GData.Calendar.EventEntry.Visibility("http://schemas.google.com/g/2005#event.public")
                End If


                'Convertir les statuts valnenia en Disponibilité gmail
                Select Case rdvValnenia.StatusId
                    ' StatusId 0 becomes confirmed and transparent, 2 and 3 become confirmed and
                    ' opaque, and 1 becomes tentative with no transparency set; other values set
                    ' neither.
                    Case 0 'Occupé transparent
                        .Status = Google.GData.Calendar.EventEntry.EventStatus.CONFIRMED
                        .EventTransparency = New Google.GData.Calendar.EventEntry.Transparency("http://schemas.google.com/g/2005#event.transparent")
                    Case 1 'Provisoire
                        .Status = Google.GData.Calendar.EventEntry.EventStatus.TENTATIVE
                    Case 2 'Occupé
                        .Status = Google.GData.Calendar.EventEntry.EventStatus.CONFIRMED
                        .EventTransparency = New Google.GData.Calendar.EventEntry.Transparency("http://schemas.google.com/g/2005#event.opaque")
                    Case 3 'Absent (gérer ce cas comme Occupé je pense)
                        .Status = Google.GData.Calendar.EventEntry.EventStatus.CONFIRMED
                        .EventTransparency = New Google.GData.Calendar.EventEntry.Transparency("http://schemas.google.com/g/2005#event.opaque")
                End Select
            End With

            ' The OI property lets the Gmail pass tell events linked to local appointments from
            ' events created in Gmail.
            SetValneniaId(Event_JustCreate, rdvValnenia.CustomFields("Id"))

            ' Insert returns the stored entry, with the SelfUri and EditUri that the mapping and
            ' the recurrence step below need.
            oCompleteEvent = Me.oCalendarService.Insert(New Uri(IdCalendrierValnenia), Event_JustCreate)

            mstrchainereccuring = ""
            ' Exports only this appointment to iCalendar. The loop reads tabsupp after Export,
            ' which relies on GetRRULE having filled it from CalendarStructureCreated during the
            ' export.
            If rdvValnenia.IsRecurring Then
                ' Any failure in this block is swallowed, and the event already inserted is still
                ' returned, possibly without its Recurrence.
                Try
                    aptCollection.Clear()
                    aptCollection.Add(rdvValnenia)
                    Dim mastr As New iCalendarExporter(m_SchedulerStorage, aptCollection)

                    AddHandler mastr.CalendarStructureCreated, AddressOf GetRRULE
                    Dim strInMemoryStream As New MemoryStream()
                    mastr.Export(strInMemoryStream)
                    Dim currentpos As Object = strInMemoryStream.Position
                    strInMemoryStream.Position = 0
                    Dim reader As New StreamReader(strInMemoryStream)
                    Dim strText As Object = reader.ReadToEnd()
                    strInMemoryStream.Position = currentpos
                    reader.Close()
                    ' les traitements

                    For Each elem As elementssupp In tabsupp
                        ' The pattern's serialized properties become the Recurrence of the
                        ' inserted event, and Update sends them.
                        If elem.isMaster = True Then
                            Dim masterid As String = elem.ChaineComplete
                            Dim oCalRuleExtension As New Google.GData.Extensions.Recurrence
                            oCalRuleExtension.Value = masterid
                            oCompleteEvent.Recurrence = oCalRuleExtension
                            oCompleteEvent.Update()
                        Else
                            ' Other VEVENTs are inserted as separate events linked to the master
                            ' through OriginalEvent, using the last path segment of the master's
                            ' edit URI as its id. Their URIs are recorded so the Gmail pass leaves
                            ' them alone.
                            Dim objEntry As New EventEntry()
                            Dim newWhen2 As New Google.GData.Extensions.When()
                            newWhen2.StartTime = rdvValnenia.Start
                            newWhen2.EndTime = rdvValnenia.End
                            objEntry.Times.Add(newWhen2)
                            Dim ori As New Google.GData.Extensions.OriginalEvent
                            Dim mastr2 As New Google.GData.Extensions.When
                            mastr2.StartTime = rdvValnenia.Start.AddDays(1)
                            ori.OriginalStartTime = mastr2
                            Dim splitString As String() = oCompleteEvent.EditUri.Content.Split(CChar("/"))
                            Dim idmaster As String = splitString(splitString.Length - 1)
                            ori.IdOriginal = idmaster
                            ori.Href = oCompleteEvent.EditUri.Content()
                            objEntry.OriginalEvent = ori
                            ' As for the master, the link is set before Insert so that it travels
                            ' with the event, and the entry as stored is kept.
                            SetValneniaId(objEntry, rdvValnenia.CustomFields("Id"))
                            objEntry = Me.oCalendarService.Insert(New Uri(IdCalendrierValnenia), objEntry)
                            tabIdGmailTraite.Add(objEntry.SelfUri.ToString())
                        End If

                    Next
                Catch ex As Exception
                End Try
            End If

            Return oCompleteEvent
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "CreateEventEntry", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

    Dim mstrchainereccuring As String = ""
    ''' <summary>
    ''' Filled by GetRRULE during an export and read right after by CreateEventEntry; each export
    ''' replaces the list.
    ''' </summary>
    Private tabsupp As List(Of elementssupp)

    ''' <summary>
    ''' Handler for CalendarStructureCreated that describes each event of the first generated
    ''' calendar. Pattern events are marked as master and take Rule from the first recurrence rule
    ''' of the first event; the others keep their start as RECURRENCEID. Every entry also gets its
    ''' whole serialized text, which CreateEventEntry sends.
    ''' </summary>
    Private Sub GetRRULE(ByVal sender As Object, ByVal e As iCalendarStructureCreatedEventArgs)
        tabsupp = New List(Of elementssupp)
        Try
            For i As Integer = 0 To e.Calendars(0).Events.Count() - 1
                Dim teste As VEvent = e.Calendars(0).Events(i)
                Dim objcons As New elementssupp
                objcons.DTSTART = teste.Start.Value
                objcons.DTEND = teste.End.Value
                objcons.Uid = teste.UniqueIdentifier.Value

                If teste.IsPattern Then
                    objcons.isMaster = True
                    objcons.RECURRENCEID = ""
                    Dim objwriter2 As New StringWriter()
                    Dim cWriter2 As New Native.iCalendarWriter(objwriter2)
                    e.Calendars(0).Events(0).RecurrenceRules(0).Value.WriteToStream(cWriter2)
                    objwriter2.Close()
                    Dim objreader As New StringReader(objwriter2.ToString)
                    objcons.Rule = objreader.ReadToEnd()
                Else
                    objcons.isMaster = False
                    objcons.RECURRENCEID = teste.Start.Value
                End If
                Dim objwriter As New StringWriter()
                Dim cWriter As New Native.iCalendarWriter(objwriter)
                teste.WriteToStream(cWriter)
                objwriter.Close()
                Dim objreader2 As New StringReader(objwriter.ToString)
                objcons.ChaineComplete = objreader2.ReadToEnd()
                ' Only the two wrapper lines are removed, and only when a CRLF follows them, so
                ' the property lines stay as written.
                objcons.ChaineComplete = objcons.ChaineComplete.Replace("BEGIN:VEVENT" & vbCrLf, "").Replace("END:VEVENT" & vbCrLf, "")
                tabsupp.Add(objcons)

            Next
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GetRRULE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Returns False at the first difference between the appointment and the event, and True when
    ''' none is found. It also returns True if anything throws, so an error counts as no change and
    ''' nothing is updated. Times and location are compared only when the event has them, and
    ''' descriptions are skipped when custom descriptions are on.
    ''' </summary>
    Private Function AreEqual(ByVal Apt As DevExpress.XtraScheduler.Appointment, ByVal googleEntry As Google.GData.Calendar.EventEntry) As Boolean
        Try
            'Comparaison 
            If Apt.Subject <> googleEntry.Title.Text Then Return False
            If mOptionsSynchroCalendrierGmail.BlnUtiliserDescriptionPourInfoValnenia = False AndAlso Apt.Description <> googleEntry.Content.Content Then Return False
            If googleEntry.Times.Count > 0 Then
                If Date.Compare(googleEntry.Times(0).StartTime, Apt.Start) <> 0 Then Return False
                If Date.Compare(googleEntry.Times(0).EndTime, Apt.End) <> 0 Then Return False
                'Si All day Gmail, toujours vide
                If googleEntry.Times(0).AllDay <> Apt.AllDay Then Return False
            End If
            'Little problems to single eval of valnenia locations for one location Gmail 
            If googleEntry.Locations.Count > 0 Then
                If googleEntry.Locations(0).ValueString <> Apt.Location Then Return False
            End If

            'Quelques compléments 
            'Convertir la disponibilité gmail 
            'en status valnenia
            '   Status1 = libre
            '   Status-1 = provisoire
            '   Status0 ou 2 = occupé
            '   Status3 = hors bureau
            Select Case CType(googleEntry.EventTransparency, Google.GData.Extensions.EnumConstruct).Value
                ' The expected StatusId follows the mapping used when writing: confirmed
                ' transparent is 0, tentative is 1, confirmed opaque is 2 or 3, and canceled
                ' accepts any status.
                Case "http://schemas.google.com/g/2005#event.transparent"

                    Select Case CType(googleEntry.Status, EnumConstruct).Value
                        Case "http://schemas.google.com/g/2005#event.canceled"
                        Case "http://schemas.google.com/g/2005#event.confirmed"
                            If Apt.StatusId <> 0 Then Return False
                        Case "http://schemas.google.com/g/2005#event.tentative"
                            If Apt.StatusId <> 1 Then Return False
                    End Select
                Case "http://schemas.google.com/g/2005#event.opaque"

                    Select Case CType(googleEntry.Status, EnumConstruct).Value
                        Case "http://schemas.google.com/g/2005#event.canceled"
                            Exit Select
                        Case "http://schemas.google.com/g/2005#event.confirmed"
                            If Apt.StatusId <> 2 And Apt.StatusId <> 3 Then Return False
                        Case "http://schemas.google.com/g/2005#event.tentative"
                            If Apt.StatusId <> 1 Then Return False
                    End Select
            End Select

            'Si EventVisibility public 
            'alors si Apt la cat associée n'est pas privée
            'Si EventVisibility private 
            'alors si Apt la cat associée est privée
            'sinon retourner false
            Select Case CType(googleEntry.EventVisibility, EnumConstruct).Value
                ' Public or default visibility matches any category not flagged private, or a
                ' missing one; private or confidential requires an existing category flagged
                ' private.
                Case "http://schemas.google.com/g/2005#event.public", _
                     "http://schemas.google.com/g/2005#event.default"
                    Dim rowcategorie As Dst_RDV.RENDEZVOUS_CATEGORIESRow = Dst_RDV1.RENDEZVOUS_CATEGORIES.FindById(Apt.LabelId)
                    If rowcategorie IsNot Nothing Then
                        If Not rowcategorie.IsEstpriveeNull AndAlso rowcategorie.Estprivee = True Then
                            Return False
                        End If
                    End If

                Case "http://schemas.google.com/g/2005#event.private", _
                     "http://schemas.google.com/g/2005#event.confidential"

                    Dim rowcategorie As Dst_RDV.RENDEZVOUS_CATEGORIESRow = Dst_RDV1.RENDEZVOUS_CATEGORIES.FindById(Apt.LabelId)
                    If rowcategorie IsNot Nothing Then
                        If rowcategorie.IsEstpriveeNull OrElse rowcategorie.Estprivee = False Then
                            Return False
                        End If
                    Else
                        Return False
                    End If
            End Select

            ' A reminder on one side only counts as a difference. When both have one, the local
            ' reminder must equal one of the Gmail reminders in days, hours and minutes.
            If googleEntry.Reminder Is Nothing And Apt.Reminder IsNot Nothing Then Return False
            If googleEntry.Reminder IsNot Nothing And Apt.Reminder Is Nothing Then Return False
            If googleEntry.Reminder IsNot Nothing And Apt.Reminder IsNot Nothing Then
                'Comparaison des rappels
                Dim Trouver As Boolean = 0
                Dim k As Google.GData.Extensions.Reminder
                For Each k In googleEntry.Reminders
                    Dim jour As New TimeSpan(k.Days, k.Hours, k.Minutes, 0)
                    If TimeSpan.Compare(jour, Apt.Reminder.TimeBeforeStart) = 0 Then
                        Trouver = 1
                        Exit For
                    End If
                Next
                If Trouver = 0 Then Return False
            End If

            'C'est pareil...
            Return True

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "AreEqual", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return True
        End Try

    End Function


    Private Function QuelEstPlusRecent(ByVal Apt As DevExpress.XtraScheduler.Appointment, ByVal googleEntry As Google.GData.Calendar.EventEntry) As TypeComparaisonRecent
        Try
            ' Without a local DateModif, or if the conversion throws, the result is Pareil and the
            ' caller changes neither side.
            If Apt.CustomFields("DateModif") IsNot DBNull.Value Then
                'Vérifier si la date de modif google est postérieure ou égale à valnenia 
                Dim timediff As TimeSpan = CDate(Apt.CustomFields("DateModif")).Subtract(googleEntry.Updated)
                ' timediff is the local DateModif minus the Gmail Updated time. For example, +20 s
                ' or +2 h returns Valnenia, +2 s or -3 min returns Gmail, and exactly +5 s returns
                ' Pareil.
                If (timediff.Days > 0) Or (timediff.Hours > 0) Or (timediff.Minutes > 0) Or (timediff.Seconds > 5) Then
                    Return TypeComparaisonRecent.Valnenia
                ElseIf (timediff.Days < 0) Or (timediff.Minutes < 0) Or (timediff.Seconds < 5) Then
                    Return TypeComparaisonRecent.Gmail
                Else
                    Return TypeComparaisonRecent.Pareil
                End If
            Else
                Return TypeComparaisonRecent.Pareil
            End If
        Catch ex As Exception
            Return TypeComparaisonRecent.Pareil
        End Try
    End Function

    ''' <summary>
    ''' Détermine si le rendez-vous doit être traité en fonction de la catégorie
    ''' </summary>
    ''' <param name="apt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function TestSiRdvTraiteCategories(ByVal apt As DevExpress.XtraScheduler.Appointment) As Boolean
        ' Called only while the category list is non-empty. Label 0 always passes; any other
        ' LabelId must appear in the list. After an exception the function ends without a Return
        ' and so yields False, which skips the appointment.
        Try

            'Label Aucune = 0
            'Catégorie "Aucune" toujours traitée
            If apt.LabelId = 0 Then Return True

            For Each CateOpti As Int32 In mOptionsSynchroCalendrierGmail.CategoriesValneniaASynchroniser
                If apt.LabelId = CateOpti Then
                    Return True
                End If
            Next

            'Si aucune catégorie ne correspond, ne pas traiter le rendez-vous
            Return False

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "TestSiRdvTraiteCategoeries", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Détermine si le rendez-vous doit être traité en fonction de sa ressource
    ''' </summary>
    ''' <param name="apt"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function TestSiRdvTraiteRessources(ByVal apt As DevExpress.XtraScheduler.Appointment) As Boolean
        ' Called only while the resource list is non-empty. An appointment without a resource
        ' passes according to blnInclureEvenementsSansRessources; otherwise it passes as soon as
        ' any configured resource appears among its ResourceIds. After an exception the function
        ' yields False.
        Try

            'Aucune ressource affectée
            If apt.ResourceId Is DevExpress.XtraScheduler.Resource.Empty.Id Then
                Return mOptionsSynchroCalendrierGmail.blnInclureEvenementsSansRessources
            End If

            For Each RessourceOpti As String In mOptionsSynchroCalendrierGmail.RessourcesValneniaASynchroniser
                If apt.ResourceIds.IndexOf(RessourceOpti) = -1 Then
                    'La Boucle tente dans tous les cas une nouvelle instance 
                Else
                    'Dès que l'on trouve une bonne correspondance, alors on synchronise
                    Return True
                End If
            Next

            'Si aucune ressource ne correspond, ne pas traiter le rendez-vous
            Return False

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "TestSiRdvTraiteRessources", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function


    ''' <summary>
    ''' Supprime le LigneSynchro de la table SynchroGmail
    ''' </summary>
    ''' <param name="IdValneNia"></param>
    ''' <remarks></remarks>
    Private Sub SupprimerCetEventdeGmailCalendar(ByVal IdValnenia As Integer)
        ' Deletes every mapping row for this account, local Id and calendar, and leaves the Gmail
        ' event itself alone. Delete on rows loaded from the database only marks them as deleted
        ' and keeps them in Rows, so the index loop reaches each row before Update removes them
        ' from the database.
        Try
            SynchrO_GMAIL_CALENDARTableAdapter1.FillBy(SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR, LoginGmail, IdValnenia, StrNomCalendrierValnenia)

            Dim isDelete As Boolean = False
            Dim intrefolo As Integer
            For intrefolo = 0 To SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.Rows.Count - 1
                isDelete = True
                SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR.Rows(intrefolo).Delete()
            Next
            ' Update runs only when at least one row was found.
            If isDelete = True Then
                SynchrO_GMAIL_CALENDARTableAdapter1.Update(SynchrO_GMAIL_CALENDAR1._SYNCHRO_GMAIL_CALENDAR)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "SupprimerCetEventdeGmailCalendar", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "--------------------------Routines Publiques-------------------------"

    ''' <summary>
    ''' Signs in with the login and password copied in Load, so Load must have run first. Returns
    ''' the titles of calendars whose access level is owner, an empty list when sign-in fails, and
    ''' Nothing on any other exception. Sign-in failure logging needs StrDernierLogCalendrier, which
    ''' TimerdebutSync_Tick creates.
    ''' </summary>
    Public Function GetAllUserCalendars() As System.Collections.Generic.List(Of String)
        Try
            Dim tabretour As New List(Of String)

            If InitialiserConnexionGmail(LoginGmail, PasswordGmail) Then
                Dim query As CalendarQuery = New CalendarQuery
                query.Uri = New Uri("https://www.google.com/calendar/feeds/default/allcalendars/full")
                Dim resultFeed As CalendarFeed = Me.oCalendarService.Query(query)
                For Each myEntry As CalendarEntry In resultFeed.Entries
                    If myEntry.AccessLevel = "owner" Then
                        tabretour.Add(myEntry.Title.Text)
                    End If
                Next
            End If

            Return tabretour

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "GetAllUserCalendars", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function

#End Region
    
    ''' <summary>
    ''' Stops the timer and clears mblnpremierpassage before anything else, so the blocking run
    ''' below cannot start twice. The log is created before connecting, so connection errors are
    ''' recorded in it. The label then shows the outcome: dark blue italic after success, red italic
    ''' after failure, and clickable in both cases to open the log.
    ''' </summary>
    Private Sub TimerdebutSync_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerdebutSync.Tick
        'Au premier passage, lancer la synchronisation du compte Google
        If mblnpremierpassage Then
            mblnpremierpassage = False
            TimerdebutSync.Stop()
            Dim mblnSynchroReussie As Boolean = False
            StrDernierLogCalendrier = New StringBuilder("Connexion au compte Gmail : " & LoginGmail & vbCrLf)
            If Not InitialiserConnexionGmail(LoginGmail, PasswordGmail) Then
                lblInfosActionContacts.Text = "Erreur de connexion au service Gmail (Cliquez ici pour visualiser le rapport)"
                lblInfosActionContacts.Cursor = Cursors.Hand
                lblInfosActionContacts.ForeColor = Color.Red
                lblInfosActionContacts.Font = New System.Drawing.Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Italic)
                lblInfosActionContacts.Refresh()
            Else
                Try
                    lblInfosActionContacts.Cursor = Cursors.Default
                    lblInfosActionContacts.Text = ""
                    lblInfosActionContacts.Refresh()
                    'Rétablir la couleur d'origine du label
                    lblInfosActionContacts.ForeColor = Color.Black
                    lblInfosActionContacts.Font = New System.Drawing.Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Regular)

                    'Remettre le progress a zero
                    ProgressBarControl_GmailCalendrier.EditValue = 0
                    'gestion de la progress bar
                    lblInfosActionContacts.Visible = True
                    ProgressBarControl_GmailCalendrier.Visible = True

                    mblnSynchroReussie = SynchroniserCalendrierAvecGmail()

                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "Debut Synchronisation Calendrier", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    ' mblnSynchroReussie stays False when SynchroniserCalendrierAvecGmail throws
                    ' or returns False.
                    If mblnSynchroReussie And Not StrDernierLogCalendrier Is Nothing Then
                        lblInfosActionContacts.Cursor = Cursors.Hand
                        lblInfosActionContacts.ForeColor = Color.DarkBlue
                        lblInfosActionContacts.Font = New System.Drawing.Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Italic)
                    ElseIf Not StrDernierLogCalendrier Is Nothing Then
                        lblInfosActionContacts.Cursor = Cursors.Hand
                        lblInfosActionContacts.ForeColor = Color.Red
                        lblInfosActionContacts.Font = New System.Drawing.Font(lblInfosActionContacts.Font.FontFamily, lblInfosActionContacts.Font.Size, FontStyle.Italic)
                    Else
                        lblInfosActionContacts.Cursor = Cursors.Default
                        lblInfosActionContacts.Text = ""
                        lblInfosActionContacts.Refresh()
                    End If
                End Try
                mblnpremierpassage = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a header and the log to Log_Sync_Contacts.txt in the temp folder, replacing any
    ''' earlier file of that name, then passes the path to Process.Start so the system opens it with
    ''' the program associated with the file type.
    ''' </summary>
    Private Sub lblInfosActionContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfosActionContacts.Click
        If StrDernierLogCalendrier IsNot Nothing Then
            Try
                Dim StrMonTempPath As String = System.IO.Path.Combine(IO.Path.GetTempPath(), "Log_Sync_Contacts.txt")
                Using sw As StreamWriter = New StreamWriter(StrMonTempPath)
                    sw.WriteLine("---------------------------------------------------------------------------------")
                    sw.WriteLine("Journal de synchronisation du Calendrier Valnenia et Gmail")
                    sw.WriteLine("Compte Gmail : " & LoginGmail)
                    sw.WriteLine("Calendrier : " & StrNomCalendrierValnenia)
                    sw.WriteLine("Date : " & Now)
                    sw.WriteLine("---------------------------------------------------------------------------------")
                    sw.WriteLine("")
                    sw.Write(StrDernierLogCalendrier.ToString)
                    sw.Close()
                End Using
                Try
                    Cursor.Current = Cursors.WaitCursor
                    Dim p As System.Diagnostics.Process = New System.Diagnostics.Process()
                    Dim procStartInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo(StrMonTempPath)
                    p.StartInfo = procStartInfo
                    p.Start()
                Catch ex As Exception
                    XtraMessageBox.Show(ex.Message, "Ouvrir Journal", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Finally
                    Cursor.Current = Cursors.Default
                End Try
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "Ouvrir Journal", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the Google Calendar web page by giving its address to Process.Start, which hands it to
    ''' the default browser.
    ''' </summary>
    Private Sub LabelControlInfosCompteGmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelControlInfosCompteGmail.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            Dim p As System.Diagnostics.Process = New System.Diagnostics.Process()

            Dim procStartInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo("http://www.google.com/calendar/render")
            p.StartInfo = procStartInfo
            p.Start()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "Ouvrir Lien gmail", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

End Class

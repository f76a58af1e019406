' Test bench of part 009: a catalog of the SQL Server stand-in with the ERP schema (sql/), a Google
' stand-in folder of its own, the program's settings, and a run of the Contacts button of
' FrmPrincipal that answers the message boxes and closes the dialog once its work has ended.
Imports System.Reflection
Imports System.Threading
Imports Google.Contacts
Imports Google.GData.Client
Imports Google.GData.Contacts
Imports Synchronisation_Gmail

''' <summary>
''' Each New empties the ERP tables and resets the settings, so every test starts from no data.
''' Database creation and the environment variables are done once per process, through the shared
''' flag sPret.
''' </summary>
Public Class Banc
    Public Const Catalogue As String = "Sync009Tests"
    ''' <summary>
    ''' The port comes from SQLSERVER_PORT when it is set, and is 1433 otherwise.
    ''' </summary>
    Public Shared ReadOnly Connexion As String = "Data Source=127.0.0.1," & If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "1433") & ";Initial Catalog=" & Catalogue & ";User ID=sa;Password=sa"
    ''' <summary>
    ''' Set only once the whole one-time setup has succeeded. If an exception stops the setup, the
    ''' next Banc tries again.
    ''' </summary>
    Private Shared sPret As Boolean

    ''' <summary>
    ''' A fresh login for each bench: "t" plus 10 hex digits of a new GUID. Each test therefore
    ''' reads and writes its own Google account folder, with nothing left over from earlier tests.
    ''' </summary>
    Public ReadOnly Login As String = "t" & Guid.NewGuid().ToString("N").Substring(0, 10) & "@gmail.com"
    ''' <summary>
    ''' Texts of the message boxes answered during Synchroniser, in the order they were seen.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Text of FrmPrincipal's lblAgendas, read after a calendar run.
    ''' </summary>
    Public Agendas As String

    Public Sub New()
        If Not sPret Then
            ' The store folders include the process Id, so separate test processes do not share
            ' them. Vieillir and New read these variables back.
            Environment.SetEnvironmentVariable("GDATA_STORE", Path.Combine(Path.GetTempPath(), "gdata009-" & Process.GetCurrentProcess().Id))
            Environment.SetEnvironmentVariable("OUTLOOK_STORE", Path.Combine(Path.GetTempPath(), "outlook009-" & Process.GetCurrentProcess().Id))
            ' Swapping the catalog name for master opens a connection that works before the test
            ' database exists.
            Using c As New SqlConnection(Connexion.Replace(Catalogue, "master"))
                c.Open()
                Dim creation As New SqlCommand("CREATE DATABASE " & Catalogue, c)
                Try
                    ' An "already exists" error is ignored, so a database left by an earlier run
                    ' is reused.
                    creation.ExecuteNonQuery()
                Catch ex As SqlException When ex.Message.Contains("already exists")
                End Try
            End Using
            Dim racine As String = AppDomain.CurrentDomain.BaseDirectory
            ' Climbs from the test binaries' folder, one parent at a time, until a folder
            ' containing "sql" is found.
            While Not Directory.Exists(Path.Combine(racine, "sql"))
                racine = Path.GetDirectoryName(racine.TrimEnd(Path.DirectorySeparatorChar))
            End While
            ' Takes the first script whose text mentions SYNCHRO_GMAIL; First throws if there is
            ' none.
            Dim script As String = Directory.GetFiles(Path.Combine(racine, "sql"), "*.sql").First(Function(f) File.ReadAllText(f).Contains("SYNCHRO_GMAIL"))
            Using c As New SqlConnection(Connexion)
                c.Open()
                ' The schema is created only when no CONTACT object exists, so a reused database
                ' keeps its tables.
                If CInt(New SqlCommand("SELECT COUNT(*) FROM sys.objects WHERE name = 'CONTACT'", c).ExecuteScalar()) = 0 Then
                    ' GO separates batches for SQL tools but is not T-SQL, so the script is split
                    ' on lines holding only GO (Multiline makes ^ and $ match each line) and each
                    ' batch runs on its own.
                    For Each lot As String In Text.RegularExpressions.Regex.Split(File.ReadAllText(script), "^\s*GO\s*$", Text.RegularExpressions.RegexOptions.Multiline Or Text.RegularExpressions.RegexOptions.IgnoreCase)
                        Dim cmd As New SqlCommand(lot, c)
                        ' Empty pieces, such as the text after a final GO, are skipped.
                        If lot.Trim() <> "" Then cmd.ExecuteNonQuery()
                    Next
                End If
            End Using
            sPret = True
        End If
        ' Runs on every New, so each test starts without contacts, appointments, categories or
        ' sync links.
        For Each t As String In {"CONTACT", "CONTACT_INTERLOCUTEUR", "CONTACT_CATEGORIES", "SYNCHRO_GMAIL", "RENDEZVOUS", "RENDEZVOUS_CATEGORIES", "SYNCHRO_GMAIL_CALENDAR"}
            Executer("DELETE FROM " & t)
        Next
        Dim contactsOutlook As String = Path.Combine(Environment.GetEnvironmentVariable("OUTLOOK_STORE"), "Dossiers personnels", "Contacts")
        ' Deletes the Contacts folder and its content under the Outlook store, so contacts from
        ' earlier tests disappear.
        If Directory.Exists(contactsOutlook) Then Directory.Delete(contactsOutlook, True)
        ' Points the program at the test database and at this bench's login.
        Reglage("Valnenia3ConnectionString") = Connexion
        Reglage("GmailLogin") = Login
        Reglage("GmailPassword") = "secret"
        Reglage("TimeoutSecondes") = 0
        Reglage("CategorieValneniaASynchroniser") = -1
    End Sub

    ''' <summary>The program's settings (My.Settings), as its config file would give them.</summary>
    Public Shared Property Reglage(ByVal nom As String) As Object
        Get
            Return Reglages(nom)
        End Get
        Set(ByVal value As Object)
            ' The settings object is shared by the whole process, so a value set here lasts into
            ' later tests unless it is set back.
            Reglages(nom) = value
        End Set
    End Property

    Private Shared ReadOnly Property Reglages As System.Configuration.SettingsBase
        Get
            ' MySettings lives inside the program's assembly, so it is found by its full name
            ' through reflection.
            Dim t As Type = GetType(FrmPrincipal).Assembly.GetType("Synchronisation_Gmail.My.MySettings")
            ' Default is a Shared property, hence GetValue with no target instance.
            Return CType(t.GetProperty("Default").GetValue(Nothing, Nothing), System.Configuration.SettingsBase)
        End Get
    End Property

    Public Shared Function Executer(ByVal sql As String, ByVal ParamArray valeurs() As Object) As Object
        Using c As New SqlConnection(Connexion)
            c.Open()
            Dim cmd As New SqlCommand(sql, c)
            For i As Integer = 0 To valeurs.Length - 1
                ' Nothing becomes DBNull.Value so that the parameter is sent as SQL NULL. Boxed
                ' values such as False are not Nothing and pass through unchanged.
                cmd.Parameters.AddWithValue("@p" & i, If(valeurs(i), DBNull.Value))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Shared Function AjouterContact(ByVal nom As String, ByVal prenom As String, ByVal mail As String, ByVal tel As String, Optional ByVal archive As Boolean = False, Optional ByVal categories As String = Nothing) As Integer
        ' SCOPE_IDENTITY in the same batch returns the new row's identity, which CInt turns into
        ' the contact's Id. Affiche_Comme is the name, a space, then the first name.
        Return CInt(Executer("INSERT INTO CONTACT (Affiche_Comme, Nom, Prenom, Mail_1, Tel_Bureau, Rue_Bureau, CP_Bureau, Ville_Bureau, Archive, Categories) " &
                             "VALUES (@p0, @p1, @p2, @p3, @p4, '3 rue Haute', '44000', 'Nantes', @p5, @p6); SELECT SCOPE_IDENTITY()",
                             nom & " " & prenom, nom, prenom, mail, tel, archive, categories))
    End Function

    ''' <summary>The account's contacts in the Valnenia group of the Google stand-in.</summary>
    Public Function Requete() As ContactsRequest
        ' A new request for this bench's login.
        Return New ContactsRequest(New RequestSettings("tests", Login, "secret"))
    End Function

    Public Function ContactsGmail() As List(Of Contact)
        Dim cr As ContactsRequest = Requete()
        ' Looks for the group titled "Valnenia" among the account's groups.
        Dim groupe As Group = cr.Get(Of Group)(New GroupsQuery(GroupsQuery.CreateGroupsUri("default"))).Entries.FirstOrDefault(Function(g) g.Title = "Valnenia")
        ' No such group means nothing was synced yet, so the result is an empty list.
        If groupe Is Nothing Then Return New List(Of Contact)
        Dim q As New ContactsQuery(ContactsQuery.CreateContactsUri("default"))
        ' Restricts the query to that group's contacts.
        q.Group = groupe.Id
        Return cr.Get(Of Contact)(q).Entries.ToList()
    End Function

    ''' <summary>The events of the account's calendar "Valnenia" in the Google stand-in.</summary>
    Public Function Evenements() As List(Of Google.GData.Calendar.EventEntry)
        Dim service As New Google.GData.Calendar.CalendarService("tests")
        service.setUserCredentials(Login, "secret")
        Dim q As New Google.GData.Calendar.CalendarQuery With {.Uri = New Uri("https://www.google.com/calendar/feeds/default/allcalendars/full")}
        ' Looks for the calendar titled "Valnenia"; if there is none, the result is an empty list.
        Dim cal As Google.GData.Calendar.CalendarEntry = service.Query(q).Entries.Cast(Of Google.GData.Calendar.CalendarEntry)().FirstOrDefault(Function(c) c.Title.Text = "Valnenia")
        If cal Is Nothing Then Return New List(Of Google.GData.Calendar.EventEntry)
        ' Events are read from the feed at the calendar's content URI.
        Return service.Query(New Google.GData.Calendar.EventQuery(cal.Content.AbsoluteUri)).Entries.Cast(Of Google.GData.Calendar.EventEntry)().ToList()
    End Function

    Public Shared Function AjouterRendezVous(ByVal sujet As String, ByVal debut As Date, ByVal fin As Date, Optional ByVal journee As Boolean = False, Optional ByVal recurrence As String = Nothing, Optional ByVal rappel As String = Nothing) As Integer
        ' Type is 1 only when a recurrence rule is given, and 0 otherwise. DateModif is set 30
        ' minutes before now. SCOPE_IDENTITY gives the returned Id.
        Return CInt(Executer("INSERT INTO RENDEZVOUS (Sujet, Datedebut, Datefin, Description, Location, Journee, Type, Status, Label, Recurrence, Reminder, DateModif) " &
                             "VALUES (@p0, @p1, @p2, '', '', @p3, @p4, 2, 0, @p5, @p6, @p7); SELECT SCOPE_IDENTITY()",
                             sujet, debut, fin, journee, If(recurrence Is Nothing, 0, 1), recurrence, rappel, Now.AddMinutes(-30)))
    End Function

    ''' <summary>The default contacts folder of the Outlook stand-in.</summary>
    Public Shared Function DossierOutlook() As Redemption.RDOFolder
        ' Opens the Contacts folder under "Dossiers personnels" through a new Redemption session.
        Return New Redemption.RDOSession().GetFolderFromPath("\\Dossiers personnels\Contacts")
    End Function

    Public Shared Function ContactsOutlook() As List(Of Redemption.RDOContactItem)
        Return DossierOutlook().Items.Cast(Of Redemption.RDOContactItem)().ToList()
    End Function

    ''' <summary>Puts the last synchronisation and the Google entries ten minutes back, as if time had passed.</summary>
    Public Sub Vieillir()
        ' Moves the last sync time to 10 minutes ago.
        Executer("UPDATE SYNCHRO_GMAIL SET LastmailUpdate = @p0", Now.AddMinutes(-10))
        ' Goes over every XML entry stored for this login, in every subfolder.
        For Each f As String In Directory.GetFiles(Path.Combine(Environment.GetEnvironmentVariable("GDATA_STORE"), Login), "*.xml", SearchOption.AllDirectories)
            Dim x As XElement = XElement.Load(f)
            If x.Attribute("Updated") IsNot Nothing Then
                ' Reads the round-trip ("o") date with its Kind, subtracts 20 minutes and writes
                ' it back in the same format. For example, an entry updated just now ends up 20
                ' minutes back, before the sync time set 10 minutes back, so it looks older than
                ' the last sync.
                x.SetAttributeValue("Updated", Date.Parse(x.Attribute("Updated").Value, Nothing, Globalization.DateTimeStyles.RoundtripKind).AddMinutes(-20).ToString("o"))
                x.Save(f)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks the Contacts button of FrmPrincipal (the program's own handler), answers every message
    ''' box (kept in Messages) and closes the dialog once its synchronisation thread has ended (after a
    ''' click on its log link when asked).
    ''' </summary>
    Public Sub Synchroniser(Optional ByVal calendrier As Boolean = False, Optional ByVal journal As Boolean = False)
        ' Forms already handled. The timer ticks every 100 ms, so without this set each box or
        ' dialog would be acted on again.
        Dim vus As New HashSet(Of Form)
        ' After 3 minutes, the contacts dialog is closed even if its thread is still running.
        Dim limite As Date = Now.AddMinutes(3)
        Using f As New FrmPrincipal()
            ' A Windows Forms timer: its ticks also run inside the modal loops of the boxes and
            ' dialogs the click handler opens, while Invoke below is still blocked.
            Dim minuteur As New System.Windows.Forms.Timer With {.Interval = 100}
            AddHandler minuteur.Tick,
                Sub()
                    Dim boiteOuverte As Boolean = False
                    ' A copy of OpenForms, because closing forms changes it.
                    For Each o As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If vus.Contains(o) Then Continue For
                        Dim boite As DevExpress.XtraEditors.XtraMessageBoxForm = TryCast(o, DevExpress.XtraEditors.XtraMessageBoxForm)
                        If boite IsNot Nothing Then
                            vus.Add(o)
                            ' Records that a box was seen in this tick; the calendar branch below
                            ' waits while one is open.
                            boiteOuverte = True
                            ' The lock guards Messages; the answer itself is posted with
                            ' BeginInvoke so that it runs on the box's own thread.
                            SyncLock Messages
                                Messages.Add(boite.Message)
                            End SyncLock
                            ' Setting DialogResult on a modal form closes it; Cancel is the answer
                            ' given to every box.
                            boite.BeginInvoke(New MethodInvoker(Sub() boite.DialogResult = DialogResult.Cancel))
                        ElseIf TypeOf o Is Synchronisation_Contact Then
                            ' The thread field read depends on the login setting: an empty
                            ' GmailLogin selects the Outlook thread, and any other value selects
                            ' the Gmail thread.
                            Dim champ As String = If(CStr(Reglage("GmailLogin")) = "", "m_ThreadSynchronisation_Outlook", "m_Thread_SynchronisationGmail")
                            Dim th As Thread = CType(GetType(Synchronisation_Contact).GetField(champ, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o), Thread)
                            ' ThreadState is a set of flags, so the Stopped bit is tested with
                            ' And.
                            If (th.ThreadState And ThreadState.Stopped) = ThreadState.Stopped OrElse Now > limite Then
                                vus.Add(o)
                                Dim lien As Control = o.Controls.Find("lblInfosActionContacts", True)(0)
                                o.BeginInvoke(New MethodInvoker(Sub()
                                                                    ' OnClick is Protected, so it is called through
                                                                    ' reflection to raise the link's Click as a user
                                                                    ' would, and only when journal is True. Closing
                                                                    ' follows on the same thread.
                                                                    If journal Then GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(lien, {EventArgs.Empty})
                                                                    o.Close()
                                                                End Sub))
                            End If
                        ElseIf TypeOf o Is Synchronisation_Calendrier AndAlso Not boiteOuverte Then
                            ' The calendar sync runs on this thread: when this tick runs outside a message box, it has ended.
                            If Not CBool(GetType(Synchronisation_Calendrier).GetField("mblnpremierpassage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(o)) Then
                                ' The dialog is closed only once its private field
                                ' mblnpremierpassage reads False.
                                vus.Add(o)
                                o.BeginInvoke(New MethodInvoker(AddressOf o.Close))
                            End If
                        End If
                    Next
                End Sub
            ' Started before the click, so ticks are already running when the handler opens its
            ' dialog.
            minuteur.Start()
            f.Show()
            ' Calls the program's private click handler through reflection, with f as sender.
            ' Invoke returns only when the handler returns, that is, after the ticks have closed
            ' whatever it opened.
            GetType(FrmPrincipal).GetMethod(If(calendrier, "BtnSynchroCalendrier_Click", "BtnSynchroContact_Click"), BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
            minuteur.Stop()
            ' lblAgendas is a private field of FrmPrincipal, read through reflection after a
            ' calendar run.
            If calendrier Then Agendas = CType(GetType(FrmPrincipal).GetField("lblAgendas", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Control).Text
        End Using
    End Sub
End Class

' Represents one mail message that XPO maps to the MESSAGE table, and gives callers a single API
' whichever source the message was built from. The constructor fixes that source in _Mode: an XPO
' UnitOfWork or a typed MESSAGE row (Base), an XML export file (Fichier), an IMAP or Exchange
' wrapper object, or nothing at all (Autre). Most accessors and actions then branch on _Mode.
' Depending on the source, they read or write local fields, rewrite the XML file, or forward the
' call to m_Mail_Imap or m_Mail_Exchange. Attachments and embedded images come from the FICHIER
' table in Base mode, from the wrappers in IMAP and Exchange mode, and from in-memory lists
' otherwise. Exporter writes the XML layout that the file constructor parses back, and
' Definir_Calendrier turns a scheduler appointment into an iCalendar request.
Imports System.IO
Imports System.Xml
Imports DevExpress.Xpo
Imports Microsoft.VisualBasic.FileIO
Imports Messages.dst_MessagesTableAdapters

''' <summary>
''' Maps the class to the MESSAGE table through XPO; Id below is the key column, and attributes on
''' individual members name their columns.
''' </summary>
<PersistentAttribute("MESSAGE")>
Public Class MyMessage
    Inherits XPLiteObject
#Region "Declaration"
    ''' <summary>
    ''' Caption passed to MessageErreur by most error handlers here, so the user can tell which
    ''' class raised the message box.
    ''' </summary>
    Private Const MSG_TITLE As String = "MyMessage"
    ''' <summary>
    ''' Set only by the constructors and never changed afterwards. The UnitOfWork and row
    ''' constructors choose Base, the parameterless one Autre, the file one Fichier, and the wrapper
    ''' constructors Imap or Exchange. Nearly every Select Case below dispatches on it.
    ''' </summary>
    Private _Mode As tMode
    ''' <summary>
    ''' Assigned only by the UnitOfWork constructor. Each CommitChanges call is guarded by a Nothing
    ''' check, so in every other mode a requested save does nothing at the XPO level.
    ''' </summary>
    Private m_UnitOfWork As UnitOfWork
    ''' <summary>
    ''' Path of the XML file in Fichier mode. The IdAffaire, IdContact and ContenuCharge setters
    ''' reload and resave this file on each change, so it must stay writable for the lifetime of the
    ''' object.
    ''' </summary>
    Private m_FileName As String
    Private m_Mail As Chilkat.Email
    Private m_MailExchange As Microsoft.Exchange.WebServices.Data.EmailMessage
    Private m_Uid_Imap As Integer
    Private m_Imap As Chilkat.Imap
    Private m_ExchangeService As Microsoft.Exchange.WebServices.Data.ExchangeService
    ''' <summary>
    ''' Assigned only by the row constructor. The FICHIER table adapters in Recuperer_PJ, Supprimer,
    ''' EnregistrerPJ and Exporter read Messages_Connection from it.
    ''' </summary>
    Private m_Connexion As Defaut.tConnexion = Nothing
    ''' <summary>
    ''' Row passed to the row constructor, replaced by a freshly fetched row for the same Id when
    ''' the database still has one.
    ''' </summary>
    Private m_Message As dst_Messages.MESSAGERow
    ''' <summary>
    ''' IMAP wrapper that holds the real state in Imap mode. Calendrier, Uidl, MessageId,
    ''' EstRecupere and attachments delegate to it.
    ''' </summary>
    Private m_Mail_Imap As MyMessage_Imap
    ''' <summary>
    ''' Exchange wrapper used in Exchange mode; GetMailMessage and GetEmailMessage expose it or its
    ''' EmailMessage.
    ''' </summary>
    Private m_Mail_Exchange As MyMessage_Exchange
#End Region

#Region "Champs"
    <Key>
    Public Id As Long

    Public DateAjout As DateTime

    ''' <summary>
    ''' Values kept in MessageLu. DefinirCommeLu only switches between MessageNonLu and MessageLu.
    ''' Brouillon (5) is also reported by the MessageLu getter whenever the Brouillon flag is set,
    ''' whatever value is stored.
    ''' </summary>
    Public Enum tEtatMessage As Integer
        MessageNonLu = 0
        MessageLu = 1
        MessageRepondu = 2
        MessageTransfere = 3
        AccuseReception = 4
        Brouillon = 5
        Calendrier_Recu = 6
        Calendrier_Envoye = 7
        Calendrier_Accepte = 8
        Calendrier_AccepteProvisoire = 9
        Calendrier_Refuse = 10
        Calendrier_ProposerAutreDate = 11
        Calendrier_Annule = 12
    End Enum

    ''' <summary>
    ''' Integer values of this enum are written to the ModeOrigine element by Exporter and read back
    ''' into _ModeOrigine by the file constructor, so renumbering would misread existing export
    ''' files.
    ''' </summary>
    Protected Friend Enum tMode As Integer
        Base = 0
        Fichier = 1
        Imap = 2
        Autre = 3
        Exchange = 4
    End Enum

    Private _MessageLu As Integer
    ''' <summary>
    ''' Filled only by the file constructor, from the ModeOrigine element. It records which mode the
    ''' message was in when it was exported, while _Mode itself is Fichier.
    ''' </summary>
    Private _ModeOrigine As tMode
    Private _AccuseReception As Boolean
    Private _DateReception As Date
    Private _Objet As String
    Private _Message As String
    Private _Importance As Integer
    Private _PieceJointe As Boolean
    Private _IdAffaire As Integer
    Private _IdContact As Integer

    Public LoginA As String
    Public LoginDe As String
    Public MessageInterne As Boolean
    Public ListeDestinataire As String
    Public ListeDestinataireCc As String
    Public ListeDestinataireCci As String
    Public Mail_De As String
    ''' <summary>
    ''' Filled by the row and file constructors. The Uidl property returns it only in Fichier mode;
    ''' Base and Autre report CStr(Id) instead.
    ''' </summary>
    Private _Uidl As String
    Public RelatedContent As Boolean
    Public MailEnvoi As Boolean
    Private _IdClassement As Integer
    Public LoginDePlus As String
    Public Brouillon As Boolean
    Public Compte As String
    Public Imap As Boolean

    Private _AccuseLecture As Boolean

    Private _TypeBody As Integer
    Private _Expediteur As String = ""
    Private _MessageID As String
    ''' <summary>
    ''' Read from the EstRecupere element of an export file; Fichier and Autre modes report it
    ''' through EstRecupere and Recuperer_Message_Complet.
    ''' </summary>
    Private _EstRecupere As Boolean = False
    Private m_TypeTexte As tTypeTexte = tTypeTexte.Texte
    Private _DateReponse As Date
    Public Enum tTypeDestinataire
        A = 0
        Cc = 1
        Cci = 2
    End Enum
    ''' <summary>
    ''' In-memory attachment list filled by the file constructor and Ajouter_PJ. Recuperer_PJ
    ''' returns it only in Fichier and Autre modes; Base mode reads the FICHIER table instead and
    ''' ignores this list.
    ''' </summary>
    Private m_PiecesJointes As List(Of PiecesJointe) = New List(Of PiecesJointe)
    ''' <summary>
    ''' Size read from the Taille element of an export file; the Taille property reports it only in
    ''' Fichier and Autre modes and 0 otherwise.
    ''' </summary>
    Private _Taille As Integer = 0
    Private m_MessagePresent As Boolean = False
#End Region

#Region "Calendrier"
    ''' <summary>
    ''' Returns the Exchange wrapper typed as Object, not its EmailMessage. It is Nothing unless the
    ''' object was built from a MyMessage_Exchange.
    ''' </summary>
    Public ReadOnly Property GetMailMessage As Object
        Get
            Return m_Mail_Exchange
        End Get
    End Property

    Public IdCalendrier As Integer
    Private _Calendrier_Valnenia As dst_RendezVous.RENDEZVOUSRow
    ''' <summary>
    ''' Raw iCalendar text persisted through CalendrierRecu; _Calendrier below is the parsed cache
    ''' built from it.
    ''' </summary>
    Private _CalendrierRecu As String

    Private _Calendrier As DDay.iCal.iCalendar

    Public Property ReponseCalendrierModifie As Boolean

    ''' <summary>
    ''' Exposes the raw iCalendar text received with the message. Writing it also starts a
    ''' background parse into _Calendrier.
    ''' </summary>
    Public Property CalendrierRecu As String
        Get
            Return _CalendrierRecu
        End Get
        Set(value As String)
            ' The text is stored through SetPropertyValue first, so XPO sees the change even if
            ' the parse that follows fails.
            SetPropertyValue(Of String)("CalendrierRecu", _CalendrierRecu, value)
            Try
                ' Parsing runs on its own thread so the setter returns at once. A Calendrier read
                ' made before the thread finishes still finds _Calendrier empty and parses the
                ' same text itself; both paths assign the same field. Any parse error is
                ' swallowed, leaving the previous cache in place.
                Dim _Calendar As New Threading.Thread(Sub()
                                                          Try
                                                              ' A Nothing value exits before parsing, so the
                                                              ' calendar cached from an earlier text stays as it
                                                              ' was.
                                                              If _CalendrierRecu Is Nothing Then Exit Sub
                                                              Dim serializer = New DDay.iCal.Serialization.iCalendar.iCalendarSerializer
                                                              Dim textReader As TextReader = New StringReader(_CalendrierRecu)
                                                              Dim ical As Object = serializer.Deserialize(textReader)
                                                              If Not ical Is Nothing Then
                                                                  ' Only the first calendar of the deserialized
                                                                  ' collection is kept; any further VCALENDAR blocks
                                                                  ' in the text are ignored.
                                                                  Dim _Calendrier_Temp As DDay.iCal.iCalendar = CType(CType(ical, DDay.iCal.iCalendarCollection).Item(0), DDay.iCal.iCalendar)
                                                                  _Calendrier = _Calendrier_Temp
                                                              End If
                                                              textReader.Close()
                                                              textReader.Dispose()
                                                          Catch ex As Exception
                                                          End Try
                                                      End Sub)
                _Calendar.Start()
            Catch ex As Exception
            End Try
        End Set
    End Property
    ''' <summary>
    ''' In Imap mode the wrapper owns the calendar. Other modes parse _CalendrierRecu lazily on
    ''' first read, reusing the cached result until Vider_Calendrier clears it. A parse failure
    ''' returns whatever is cached, possibly Nothing.
    ''' </summary>
    Public ReadOnly Property Calendrier As DDay.iCal.iCalendar
        Get
            Select Case _Mode
                Case tMode.Imap
                    Return m_Mail_Imap.Calendrier
                Case Else
                    Try
                        If _Calendrier Is Nothing AndAlso _CalendrierRecu IsNot Nothing Then
                            Dim serializer = New DDay.iCal.Serialization.iCalendar.iCalendarSerializer
                            Dim textReader As TextReader = New StringReader(_CalendrierRecu)
                            Dim ical As Object = serializer.Deserialize(textReader)
                            If Not ical Is Nothing Then
                                Dim _Calendrier_Temp As DDay.iCal.iCalendar = CType(CType(ical, DDay.iCal.iCalendarCollection).Item(0), DDay.iCal.iCalendar)
                                _Calendrier = _Calendrier_Temp
                            End If
                            textReader.Close()
                            textReader.Dispose()
                        End If
                    Catch ex As Exception

                    End Try
                    Return _Calendrier
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Clearing only drops the parsed cache; _CalendrierRecu is kept, so in non-IMAP modes the next
    ''' Calendrier read parses the received text again.
    ''' </summary>
    Public Sub Vider_Calendrier()
        Try
            _Calendrier = Nothing
            If _Mode = tMode.Imap Then m_Mail_Imap.Vider_Calendrier()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Vider_Calendrier", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the cached calendar. In Imap mode the wrapper receives the same object as well,
    ''' because Calendrier reads it from there.
    ''' </summary>
    Public Sub Definir_Calendrier(_RendezVous As DDay.iCal.iCalendar)
        Try
            _Calendrier = _RendezVous
            If _Mode = tMode.Imap Then m_Mail_Imap.Definir_Calendrier(_RendezVous)
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Definir_Calendrier", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a scheduler appointment into an iCalendar meeting request. In Imap mode the wrapper
    ''' does the conversion and its result is copied into the cache; other modes build a single
    ''' VEVENT locally.
    ''' </summary>
    Public Sub Definir_Calendrier(_RendezVous As DevExpress.XtraScheduler.Appointment)
        Try
            If _Mode = tMode.Imap Then
                m_Mail_Imap.Definir_Calendrier(_RendezVous)
                _Calendrier = m_Mail_Imap.Calendrier
            Else
                ' A new calendar replaces any previous one, so calling this twice leaves only the
                ' last appointment's event.
                _Calendrier = New DDay.iCal.iCalendar
                'création du calendrier

                Dim _Event As New DDay.iCal.Event
                _Event.Summary = _RendezVous.Subject
                _Event.DTStart = New DDay.iCal.iCalDateTime(_RendezVous.Start)
                _Event.DTEnd = New DDay.iCal.iCalDateTime(_RendezVous.End)
                _Event.IsAllDay = _RendezVous.AllDay
                _Event.Description = _RendezVous.Description
                _Event.Location = _RendezVous.Location

                ' StatusKey 0 to 3 map to FREE, TENTATIVE, OOF and BUSY in the Microsoft
                ' busy-status property. Any other key adds the property without a value.
                Dim _EventBusy = New DDay.iCal.CalendarProperty("X-MICROSOFT-CDO-BUSYSTATUS")
                Select Case _RendezVous.StatusKey
                    Case 0
                        _EventBusy.Value = "FREE"
                    Case 1
                        _EventBusy.Value = "TENTATIVE"
                    Case 2
                        _EventBusy.Value = "OOF"
                    Case 3
                        _EventBusy.Value = "BUSY"
                End Select
                _Event.Properties.Add(_EventBusy)

                ' Status
                _Event.Status = DDay.iCal.EventStatus.Tentative

                ' The last-modified stamp comes from the DateModif custom field when the
                ' appointment carries one, otherwise from the current time at conversion.
                Dim _DateModif As Date = Now
                If Not _RendezVous.CustomFields("DateModif") Is Nothing Then _DateModif = CType(_RendezVous.CustomFields("DateModif"), Date)
                _Event.LastModified = New DDay.iCal.iCalDateTime(_DateModif)

                ' The organizer is taken from the Auteur custom field as plain text; without that
                ' field the event has no organizer.
                If Not _RendezVous.CustomFields("Auteur") Is Nothing Then _Event.Organizer = New DDay.iCal.Organizer(_RendezVous.CustomFields("Auteur").ToString)

                ' Transparency
                _Event.Transparency = DDay.iCal.TransparencyType.Opaque

                '' Exchange Properties
                _Event.Name = "VEVENT"

                ' Only recurring appointments get an RRULE. Interval copies the appointment's
                ' periodicity, so Periodicity 2 with Weekly type gives every second week.
                If _RendezVous.IsRecurring Then
                    Dim _RecurrencePattern As New DDay.iCal.RecurrencePattern

                    ' The event repeats every x [days/weeks/months/years] (depending on the frequency)
                    _RecurrencePattern.Interval = _RendezVous.RecurrenceInfo.Periodicity

                    ' Set the repeat frequency
                    Select Case _RendezVous.RecurrenceInfo.Type
                        Case DevExpress.XtraScheduler.RecurrenceType.Daily
                            _RecurrencePattern.Frequency = DDay.iCal.FrequencyType.Daily

                        ' Weekly days come from the scheduler bit mask, tested bit by bit: Sunday
                        ' 1, Monday 2, Tuesday 4, Wednesday 8, Thursday 16, Friday 32, Saturday
                        ' 64. A mask of 10 (Monday plus Wednesday) passes the And 2 and And 8
                        ' tests and yields BYDAY=MO,WE.
                        Case DevExpress.XtraScheduler.RecurrenceType.Weekly
                            _RecurrencePattern.Frequency = DDay.iCal.FrequencyType.Weekly

                            ' weekdays depends on the type of recursion (daily, monthly, week, etc)

                            If (_RendezVous.RecurrenceInfo.WeekDays And 2) = 2 OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Monday Then
                                _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                            End If
                            If (_RendezVous.RecurrenceInfo.WeekDays And 4) = 4 OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Tuesday Then
                                _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                            End If
                            If (_RendezVous.RecurrenceInfo.WeekDays And 8) = 8 OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Wednesday Then
                                _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                            End If
                            If (_RendezVous.RecurrenceInfo.WeekDays And 16) = 16 OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Thursday Then
                                _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                            End If
                            If (_RendezVous.RecurrenceInfo.WeekDays And 32) = 32 OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Friday Then
                                _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                            End If
                            If (_RendezVous.RecurrenceInfo.WeekDays And 64) = 64 OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Saturday Then
                                _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                            End If
                            If (_RendezVous.RecurrenceInfo.WeekDays And 1) = 1 OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Sunday Then
                                _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                            End If

                        ' Monthly recurrence uses either a fixed day number or a weekday plus
                        ' week-of-month, depending on whether WeekOfMonth is None.
                        Case DevExpress.XtraScheduler.RecurrenceType.Monthly
                            _RecurrencePattern.Frequency = DDay.iCal.FrequencyType.Monthly

                            ' Determine which week the event occurs on;
                            ' WeekOfMonth is either 1,2, 3, 4 or 5) (Last week)
                            If _RendezVous.RecurrenceInfo.WeekOfMonth = DevExpress.XtraScheduler.WeekOfMonth.None Then
                                ' With no week of month the rule repeats on a fixed day, e.g.
                                ' DayNumber 15 gives BYMONTHDAY=15.
                                _RecurrencePattern.ByMonthDay.Add(_RendezVous.RecurrenceInfo.DayNumber)
                            Else
                                ' Here WeekDays is matched as a whole value, so the composite
                                ' WorkDays, WeekendDays and EveryDay values expand to their days.
                                ' Any other combination adds no weekday.
                                Select Case _RendezVous.RecurrenceInfo.WeekDays
                                    Case DevExpress.XtraScheduler.WeekDays.Monday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                    Case DevExpress.XtraScheduler.WeekDays.Tuesday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                    Case DevExpress.XtraScheduler.WeekDays.Wednesday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                    Case DevExpress.XtraScheduler.WeekDays.Thursday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                    Case DevExpress.XtraScheduler.WeekDays.Friday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                    Case DevExpress.XtraScheduler.WeekDays.WorkDays
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                    Case DevExpress.XtraScheduler.WeekDays.WeekendDays
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                    Case DevExpress.XtraScheduler.WeekDays.Saturday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                    Case DevExpress.XtraScheduler.WeekDays.Sunday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                    Case DevExpress.XtraScheduler.WeekDays.EveryDay
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                End Select

                                ' Numéro de la semaine dans le mois.
                                AjouterSemaineDuMois(_RecurrencePattern, _RendezVous.RecurrenceInfo.WeekOfMonth)
                            End If

                        ' Yearly recurrence always fixes the month and then, like the monthly
                        ' case, picks either a day number or weekdays in a given week.
                        Case DevExpress.XtraScheduler.RecurrenceType.Yearly
                            _RecurrencePattern.Frequency = DDay.iCal.FrequencyType.Yearly

                            ' Set the month 'BYMONTH' to recur on (the day of the week with the month)
                            ' 'BYDAY' = TU;BYMONTH = 9  .. OR, Monthly scheduling.
                            If _RendezVous.RecurrenceInfo.WeekOfMonth = DevExpress.XtraScheduler.WeekOfMonth.None Then
                                ' For example Month 9 and DayNumber 5 give BYMONTH=9;BYMONTHDAY=5,
                                ' one occurrence each year on that date.
                                _RecurrencePattern.ByMonthDay.Add(_RendezVous.RecurrenceInfo.DayNumber)
                                _RecurrencePattern.ByMonth.Add(_RendezVous.RecurrenceInfo.Month)
                            Else
                                _RecurrencePattern.ByMonth.Add(_RendezVous.RecurrenceInfo.Month)
                                Select Case _RendezVous.RecurrenceInfo.WeekDays
                                    Case DevExpress.XtraScheduler.WeekDays.Monday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                    Case DevExpress.XtraScheduler.WeekDays.Tuesday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                    Case DevExpress.XtraScheduler.WeekDays.Wednesday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                    Case DevExpress.XtraScheduler.WeekDays.Thursday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                    Case DevExpress.XtraScheduler.WeekDays.Friday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                    Case DevExpress.XtraScheduler.WeekDays.WeekendDays
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                    Case DevExpress.XtraScheduler.WeekDays.Saturday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                    Case DevExpress.XtraScheduler.WeekDays.Sunday
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                    Case DevExpress.XtraScheduler.WeekDays.WorkDays
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                    Case DevExpress.XtraScheduler.WeekDays.EveryDay
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                        _RecurrencePattern.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                End Select

                                AjouterSemaineDuMois(_RecurrencePattern, _RendezVous.RecurrenceInfo.WeekOfMonth)
                            End If

                    End Select

                    ' RECURRENCE_RANGE
                    'BEGIN:VEVENT
                    'DTSTART;TZID=US-Eastern:19980105T083000
                    'RRULE:FREQ=MONTHLY;INTERVAL=2;COUNT=5;BYDAY=1SU,-1SU

                    Select Case _RendezVous.RecurrenceInfo.Range
                        ' NoEndDate leaves the rule open, OccurrenceCount sets COUNT, and
                        ' EndByDate sets UNTIL to the recurrence end date.
                        Case DevExpress.XtraScheduler.RecurrenceRange.NoEndDate

                        Case DevExpress.XtraScheduler.RecurrenceRange.OccurrenceCount
                            _RecurrencePattern.Count = _RendezVous.RecurrenceInfo.OccurrenceCount

                        Case DevExpress.XtraScheduler.RecurrenceRange.EndByDate
                            _RecurrencePattern.Until = _RendezVous.RecurrenceInfo.End
                    End Select
                    ' The pattern is added only after the frequency, days and range are all set,
                    ' so the event carries one complete rule.
                    _Event.RecurrenceRules.Add(_RecurrencePattern)
                End If

                ' Every resource id except the scheduler's empty-resource marker is copied into
                ' the event's resources.
                For Each ResourceId In _RendezVous.ResourceIds
                    If Not ResourceId.Equals(DevExpress.XtraScheduler.ResourceEmpty.Resource) Then
                        _Event.Resources.Add(ResourceId)
                    End If
                Next

                'Alerte
                If _RendezVous.HasReminder Then
                    ' Each reminder becomes a display alarm whose trigger is the reminder's
                    ' absolute alert time rather than an offset from the start.
                    For Each Reminder As DevExpress.XtraScheduler.Reminder In _RendezVous.Reminders
                        Dim _Alarm As New DDay.iCal.Alarm
                        _Alarm.Summary = Reminder.Subject
                        _Alarm.Action = DDay.iCal.AlarmAction.Display
                        _Alarm.Description = Reminder.Subject
                        Dim _Trigger As New DDay.iCal.Trigger
                        _Trigger.DateTime = New DDay.iCal.iCalDateTime(Reminder.AlertTime)
                        _Alarm.Trigger = _Trigger
                        _Event.Alarms.Add(_Alarm)
                    Next
                End If

                ' A single attendee is added whose common name is the whole ListeDestinataire
                ' string, so "a@x;b@y" becomes one attendee named with both addresses. It is
                ' marked as required and awaiting a reply.
                Dim _Copie As New DDay.iCal.Attendee
                _Copie.ParticipationStatus = "NEEDS-ACTION"
                _Copie.RSVP = True
                _Copie.Role = "REQ-PARTICIPANT"
                _Copie.CommonName = ListeDestinataire
                _Event.Attendees.Add(_Copie)

                _Calendrier.Events.Add(_Event)

                ' REQUEST marks the calendar as a meeting invitation rather than a published
                ' event.
                _Calendrier.Method = "REQUEST"
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Definir_Calendrier", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "PJ"
    ''' <summary>
    ''' Nothing until the file constructor or EnregistrerPJ fills it; in Imap and Exchange modes
    ''' EnregistrerPJ replaces it with the list the wrapper returns.
    ''' </summary>
    Public ReadOnly Property ImagesEmbedded As List(Of PiecesJointe)
        Get
            Return _ImagesEmbedded
        End Get
    End Property
#End Region

#Region "Accesseurs"
    Private _ImagesEmbedded As List(Of PiecesJointe)

    ''' <summary>
    ''' Mode the message had before export; meaningful only for objects loaded from a file.
    ''' </summary>
    Friend ReadOnly Property ModeOrigine() As tMode
        Get
            Return _ModeOrigine
        End Get
    End Property

    Friend ReadOnly Property Mode() As tMode
        Get
            Return _Mode
        End Get
    End Property

    ''' <summary>
    ''' While Brouillon is set, the getter reports tEtatMessage.Brouillon (5) whatever value is
    ''' stored, so DefinirCommeLu's comparisons against 0 and 1 do nothing for drafts.
    ''' </summary>
    <PersistentAttribute("MessageLu")>
    Public Property MessageLu As Integer
        Get
            If Brouillon Then
                Return tEtatMessage.Brouillon
            Else
                Return _MessageLu
            End If
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("MessageLu", _MessageLu, value)
        End Set
    End Property

    <PersistentAttribute("Flag")>
    Private _Flag As Integer
    ''' <summary>
    ''' Nonzero stored values read as True; SetFlag only ever stores 1 or 0.
    ''' </summary>
    Public ReadOnly Property Flag As Boolean
        Get
            If _Flag = 0 Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public Property AccuseReception() As Boolean
        Get
            Return _AccuseReception
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("AccuseReception", _AccuseReception, value)
        End Set
    End Property

    Public Property DateReception() As Date
        Get
            Return _DateReception
        End Get
        Set(value As Date)
            SetPropertyValue(Of Date)("DateReception", _DateReception, value)
        End Set
    End Property

    Public Property DateReponse() As Date
        Get
            Return _DateReponse
        End Get
        Set(value As Date)
            SetPropertyValue(Of Date)("DateReponse", _DateReponse, value)
        End Set
    End Property

    Public Property Objet() As String
        Get
            Return _Objet
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Objet", _Objet, value)
        End Set
    End Property

    ''' <summary>
    ''' A Nothing body reads as an empty string. Both branches of the mode switch return the stored
    ''' text unchanged.
    ''' </summary>
    Public Property Message() As String
        Get
            If _Message Is Nothing Then Return ""
            Select Case Mode
                Case tMode.Base
                    Return _Message
                Case Else
                    Return _Message
            End Select
        End Get
        Set(value As String)
            SetPropertyValue(Of String)("Message", _Message, value)
        End Set
    End Property

    Public Property Importance() As Integer
        Get
            Return _Importance
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("Importance", _Importance, value)
        End Set
    End Property

    Public Property PieceJointe() As Boolean
        Get
            Return _PieceJointe
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("PieceJointe", _PieceJointe, value)
        End Set
    End Property

    ''' <summary>
    ''' After storing the value, Imap and Exchange modes forward it to the wrapper and commit when a
    ''' UnitOfWork exists. Fichier mode writes it into the export file. Base and Autre keep it in
    ''' the object only.
    ''' </summary>
    Public Property IdAffaire() As Integer
        Get
            Return _IdAffaire
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("IdAffaire", _IdAffaire, value)
            Select Case _Mode
                Case tMode.Imap
                    m_Mail_Imap.DefinirIdAffaire(value)
                    If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
                Case tMode.Exchange
                    m_Mail_Exchange.DefinirIdAffaire(value)
                    If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
                Case tMode.Fichier
                    ' The file is reloaded and resaved on each assignment, including the one made
                    ' while the file constructor is still reading it. The IdAffaire element must
                    ' already hold a text node, because only FirstChild.Value is replaced.
                    Dim m_Doc As XmlDocument = New XmlDocument
                    m_Doc.Load(m_FileName)
                    CType(CType(m_Doc.GetElementsByTagName("Mail").Item(0), XmlElement).GetElementsByTagName("IdAffaire").Item(0), XmlElement).FirstChild.Value = CStr(_IdAffaire)
                    m_Doc.Save(m_FileName)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Same propagation as IdAffaire: Imap and Exchange forward and commit, Fichier rewrites the
    ''' IdContact element of the export file.
    ''' </summary>
    Public Property IdContact() As Integer
        Get
            Return _IdContact
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("IdContact", _IdContact, value)
            Select Case _Mode
                Case tMode.Imap
                    m_Mail_Imap.DefinirIdContact(value)
                    If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
                Case tMode.Exchange
                    m_Mail_Exchange.DefinirIdContact(value)
                    If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
                Case tMode.Fichier
                    Dim m_Doc As XmlDocument = New XmlDocument
                    m_Doc.Load(m_FileName)
                    CType(CType(m_Doc.GetElementsByTagName("Mail").Item(0), XmlElement).GetElementsByTagName("IdContact").Item(0), XmlElement).FirstChild.Value = CStr(_IdContact)
                    m_Doc.Save(m_FileName)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Imap and Exchange ask their wrapper, Fichier returns the stored UID text, and Base and Autre
    ''' fall back to the numeric Id as a string. Exporter relies on that fallback in Base mode.
    ''' </summary>
    Public ReadOnly Property Uidl As String
        Get
            Select Case _Mode
                Case tMode.Imap
                    Return m_Mail_Imap.Uidl
                Case tMode.Fichier
                    Return _Uidl
                Case tMode.Exchange
                    Return m_Mail_Exchange.Uidl
                Case Else
                    Return CStr(Id)
            End Select
        End Get
    End Property
    Public Property IdClassement() As Integer
        Get
            Return _IdClassement
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("IdClassement", _IdClassement, value)
        End Set
    End Property

    ''' <summary>
    ''' In Imap and Exchange modes the wrapper is updated before the local field, so both sides hold
    ''' the same receipt setting.
    ''' </summary>
    Public Property AccuseLecture As Boolean
        Get
            Return _AccuseLecture
        End Get
        Set(value As Boolean)
            Select Case _Mode
                Case tMode.Imap
                    m_Mail_Imap.AccuseLecture = value
                    SetPropertyValue(Of Boolean)("AccuseLecture", _AccuseLecture, value)
                Case tMode.Exchange
                    m_Mail_Exchange.AccuseLecture = value
                    SetPropertyValue(Of Boolean)("AccuseLecture", _AccuseLecture, value)
                Case Else
                    SetPropertyValue(Of Boolean)("AccuseLecture", _AccuseLecture, value)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' When the stored flag is False, the read state is inferred from MessageLu: 0 gives False and
    ''' 1 gives True. Other states such as replied (2) or draft (5) fall through to the stored
    ''' False.
    ''' </summary>
    <PersistentAttribute("EstLu")> _
    Public Property EstLu As Boolean
        Get
            If _EstLu = False Then
                Select Case MessageLu
                    Case tEtatMessage.MessageNonLu
                        Return False
                    Case tEtatMessage.MessageLu
                        Return True
                End Select
            End If
            Return _EstLu
        End Get
        Set(value As Boolean)
            SetPropertyValue(Of Boolean)("EstLu", _EstLu, value)
        End Set
    End Property
    Private _EstLu As Boolean

    Public Property TypeBody As Integer
        Get
            Return _TypeBody
        End Get
        Set(value As Integer)
            SetPropertyValue(Of Integer)("TypeBody", _TypeBody, value)
        End Set
    End Property

    ''' <summary>
    ''' Set through SetContenuCharge, or directly by the constructors; there is no public setter.
    ''' </summary>
    <PersistentAttribute("ContenuCharge")>
    Private _ContenuCharge As Boolean
    Public ReadOnly Property ContenuCharge() As Boolean
        Get
            Return _ContenuCharge
        End Get
    End Property

    ''' <summary>
    ''' Mirrors PieceJointe; Exporter checks it to decide whether to call Recuperer_PJ at all.
    ''' </summary>
    Public ReadOnly Property PossedePJ As Boolean
        Get
            Return _PieceJointe
        End Get
    End Property

    ''' <summary>
    ''' File-loaded messages return the stored sender text. Otherwise the first non-blank value
    ''' wins, in order LoginDePlus, LoginDe, then Mail_De. For example LoginDePlus "" and LoginDe "
    ''' " give Mail_De.
    ''' </summary>
    Public ReadOnly Property Expediteur As String
        Get
            If _Mode = tMode.Fichier Then Return _Expediteur
            If Not LoginDePlus Is Nothing AndAlso LoginDePlus.Trim <> "" Then Return LoginDePlus
            If LoginDe.Trim = "" Then Return Mail_De
            Return LoginDe
        End Get
    End Property

    ''' <summary>
    ''' The persistent alias repeats the Expediteur rule as an XPO criteria expression, so XPO can
    ''' evaluate the same choice. The getter evaluates it in every mode except Fichier, where the
    ''' stored sender is returned directly.
    ''' </summary>
    <PersistentAlias("iif(LoginDePlus is not null AND Trim(LoginDePlus) <> '',LoginDePlus,iif( trim(LoginDe) = '',Mail_De,LoginDe))")> _
    Public ReadOnly Property Expediteur_Affiche As String
        Get
            Dim res As Object
            If _Mode = tMode.Fichier Then Return _Expediteur
            res = MyBase.EvaluateAlias("Expediteur_Affiche")
            If res IsNot Nothing Then Return res.ToString
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Normalises a missing sender address to an empty string so callers and Exporter never receive
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property Expediteur_Mail As String
        Get
            If Mail_De Is Nothing Then Return ""
            Return Mail_De
        End Get
    End Property

    ''' <summary>
    ''' Blank or whitespace-only lists read as empty. Ajouter_Destinataire relies on this to decide
    ''' whether a separator is needed.
    ''' </summary>
    Public ReadOnly Property Destinataire() As String
        Get
            If ListeDestinataire Is Nothing OrElse ListeDestinataire.Trim = "" Then Return ""
            Return ListeDestinataire
        End Get
    End Property

    Public ReadOnly Property DestinataireCc() As String
        Get
            If ListeDestinataireCc Is Nothing OrElse ListeDestinataireCc.Trim = "" Then Return ""
            Return ListeDestinataireCc
        End Get
    End Property

    Public ReadOnly Property DestinataireCci() As String
        Get
            If ListeDestinataireCci Is Nothing OrElse ListeDestinataireCci.Trim = "" Then Return ""
            Return ListeDestinataireCci
        End Get
    End Property

    ''' <summary>
    ''' Imap asks the wrapper, Fichier and Autre return the stored header value, and Base and
    ''' Exchange report the numeric Id instead.
    ''' </summary>
    Public ReadOnly Property MessageId As String
        Get
            Select Case _Mode
                Case tMode.Imap
                    Return m_Mail_Imap.MessageID
                Case tMode.Fichier, tMode.Autre
                    Return _MessageID
                Case Else
                    Return CStr(Id)
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Base and Exchange always report the message as fully retrieved; only Imap, Fichier and Autre
    ''' can report False.
    ''' </summary>
    Public ReadOnly Property EstRecupere As Boolean
        Get
            Select Case _Mode
                Case tMode.Imap
                    Return m_Mail_Imap.EstRecupere
                Case tMode.Fichier, tMode.Autre
                    Return _EstRecupere
                Case Else
                    Return True
            End Select
        End Get
    End Property

    Public ReadOnly Property Erreur As String
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property FileName As String
        Get
            Return m_FileName
        End Get
    End Property

    Public Enum tTypeTexte
        Html
        RTF
        Texte
    End Enum

    ''' <summary>
    ''' Casts the stored TypeBody integer, so 0, 1 and 2 map to Html, RTF and Texte. Any other value
    ''' yields an undeclared enum value.
    ''' </summary>
    Public ReadOnly Property TypeTexte As tTypeTexte
        Get
            Return CType(TypeBody, tTypeTexte)
        End Get
    End Property

    ''' <summary>
    ''' Only Fichier and Autre modes report a size; every other mode returns 0.
    ''' </summary>
    Public ReadOnly Property Taille As Integer
        Get
            Select Case _Mode
                Case tMode.Base
                    Return 0
                Case tMode.Fichier, tMode.Autre
                    Return _Taille
                Case Else
                    Return 0
            End Select
        End Get
    End Property

    Public ReadOnly Property MessagePresent As Boolean
        Get
            Return m_MessagePresent
        End Get
    End Property

    ''' <summary>
    ''' Returns the underlying Chilkat email only for IMAP-backed messages, otherwise Nothing.
    ''' </summary>
    Public Function GetChilkatMail() As Chilkat.Email
        GetChilkatMail = Nothing
        If _Mode = tMode.Imap AndAlso m_Mail_Imap IsNot Nothing Then Return m_Mail_Imap.ChilkatMail
    End Function

    ''' <summary>
    ''' Returns the underlying EWS message only for Exchange-backed messages, otherwise Nothing.
    ''' </summary>
    Public Function GetEmailMessage() As Microsoft.Exchange.WebServices.Data.EmailMessage
        GetEmailMessage = Nothing
        If _Mode = tMode.Exchange AndAlso m_Mail_Exchange IsNot Nothing Then Return m_Mail_Exchange.EmailMessage
    End Function

#End Region

#Region "Constructeurs"
    ''' <summary>
    ''' Session-bound constructor used for XPO loads and new records. It is the only one that keeps
    ''' a UnitOfWork, so only objects built this way can commit their own changes.
    ''' </summary>
    Public Sub New(_UnitOfWork As UnitOfWork)
        MyBase.New(_UnitOfWork)
        _Mode = tMode.Base
        m_UnitOfWork = _UnitOfWork
    End Sub

    ''' <summary>
    ''' Detached message with no session, file or wrapper; attachments added with Ajouter_PJ stay in
    ''' memory.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _Mode = tMode.Autre
    End Sub

    ''' <summary>
    ''' Builds a Base-mode message from a typed row. The row is fetched again by its Id so the
    ''' fields reflect the current database content; if no row comes back, the passed row is used as
    ''' it is.
    ''' </summary>
    Public Sub New(_Message As dst_Messages.MESSAGERow, _Connexion As Defaut.tConnexion)
        _Mode = tMode.Base
        m_Connexion = _Connexion
        m_Message = _Message
        Using _Ds_Messages As New dst_Messages.MESSAGEDataTable,
            _Da_Messages As New dst_MessagesTableAdapters.MESSAGETableAdapter
            ' m_Connexion must be set here, because the adapter takes its connection from it
            ' before the query runs.
            _Da_Messages.Connection = m_Connexion.Messages_Connection
            _Da_Messages.FillById(_Ds_Messages, CInt(_Message.Id))
            If _Ds_Messages.Rows.Count > 0 Then m_Message = _Ds_Messages.First
        End Using
        If Not m_Message Is Nothing Then
            Id = m_Message.Id
            If Not m_Message.IsMessageIDNull Then _MessageID = m_Message.MessageID
            If Not m_Message.IsUidlNull Then _Uidl = m_Message.Uidl
            DateAjout = m_Message.DateAjout
            MessageLu = m_Message.MessageLu
            ' False suppresses the commit inside SetFlag, since this object has no UnitOfWork and
            ' is only being populated.
            SetFlag(m_Message.Flag <> 0, False)
            If Not m_Message.IsAccuseReceptionNull Then AccuseReception = m_Message.AccuseReception
            If Not m_Message.IsAccuseLectureNull Then AccuseLecture = m_Message.AccuseLecture
            If Not m_Message.IsDateReceptionNull Then DateReception = m_Message.DateReception
            If Not m_Message.IsObjetNull Then Objet = m_Message.Objet
            If Not m_Message.IsMessageNull Then Message = m_Message.Message
            If Not m_Message.IsImportanceNull Then Importance = m_Message.Importance
            If Not m_Message.IsPieceJointeNull Then PieceJointe = m_Message.PieceJointe
            ' In Base mode the IdAffaire and IdContact setters have no side effects, so these
            ' assignments only fill fields.
            If Not m_Message.IsIdAffaireNull Then IdAffaire = m_Message.IdAffaire
            If Not m_Message.IsIdContactNull Then IdContact = m_Message.IdContact
            If Not m_Message.IsListeDestinataireNull Then ListeDestinataire = m_Message.ListeDestinataire
            If Not m_Message.IsListeDestinataireCcNull Then ListeDestinataireCc = m_Message.ListeDestinataireCc
            If Not m_Message.IsListeDestinataireCciNull Then ListeDestinataireCci = m_Message.ListeDestinataireCci
            If Not m_Message.IsBrouillonNull Then Brouillon = m_Message.Brouillon
            If Not m_Message.IsMailEnvoiNull Then MailEnvoi = m_Message.MailEnvoi
            If Not m_Message.IsRelatedContentNull Then RelatedContent = m_Message.RelatedContent
            If Not m_Message.IsEstLuNull Then EstLu = m_Message.EstLu
            ' False keeps SetContenuCharge from trying to commit while the object is still being
            ' filled.
            If Not m_Message.IsContenuChargeNull Then SetContenuCharge(m_Message.ContenuCharge, False)
            LoginA = m_Message.LoginA
            If Not m_Message.IsLoginDeNull Then LoginDe = m_Message.LoginDe
            If Not m_Message.IsLoginDePlusNull Then LoginDePlus = m_Message.LoginDePlus
            If Not m_Message.IsMail_DeNull Then Mail_De = m_Message.Mail_De
            If Not m_Message.IsTypeBodyNull Then TypeBody = m_Message.TypeBody
            If Not m_Message.IsContenuChargeNull Then _ContenuCharge = m_Message.ContenuCharge
            If Not m_Message.IsMessageInterneNull Then MessageInterne = m_Message.MessageInterne
            If Not m_Message.IsIdClassementNull Then IdClassement = m_Message.IdClassement
            If Not m_Message.IsCompteNull Then Compte = m_Message.Compte
            If Not m_Message.IsImapNull Then Imap = m_Message.Imap
        End If
    End Sub

    ''' <summary>
    ''' Loads a message from the XML layout written by Exporter. Any exception, such as a missing
    ''' element or a bad conversion, is swallowed, and the object keeps whatever fields were read
    ''' before it.
    ''' </summary>
    Public Sub New(_FileName As String)
        Try
            _Mode = tMode.Fichier
            m_FileName = _FileName
            Dim m_Doc As XmlDocument = New XmlDocument
            m_Doc.Load(_FileName)

            ' Only the first Mail element is read. Each lookup below needs its element to exist,
            ' and skips the value only when the element is empty.
            Dim m_Mail As XmlElement = m_Doc.GetElementsByTagName("Mail").Item(0)

            If m_Mail.GetElementsByTagName("ModeOrigine").Item(0).FirstChild IsNot Nothing Then
                ' The integer is stored as tMode, so an exported "2" reloads as Imap for
                ' ModeOrigine.
                _ModeOrigine = CInt(m_Mail.GetElementsByTagName("ModeOrigine").Item(0).FirstChild.Value)
            End If

            If m_Mail.GetElementsByTagName("MessageID").Item(0).FirstChild IsNot Nothing Then _MessageID = m_Mail.GetElementsByTagName("MessageID").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("UID").Item(0).FirstChild IsNot Nothing Then _Uidl = CInt(m_Mail.GetElementsByTagName("UID").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("Message").Item(0).FirstChild IsNot Nothing Then Message = m_Mail.GetElementsByTagName("Message").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("MessageLu").Item(0).FirstChild IsNot Nothing Then MessageLu = CInt(m_Mail.GetElementsByTagName("MessageLu").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("EstLu").Item(0).FirstChild IsNot Nothing Then EstLu = CBool(m_Mail.GetElementsByTagName("EstLu").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("Importance").Item(0).FirstChild IsNot Nothing Then Importance = CInt(m_Mail.GetElementsByTagName("Importance").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("PossedePJ").Item(0).FirstChild IsNot Nothing Then _PieceJointe = CBool(m_Mail.GetElementsByTagName("PossedePJ").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("Objet").Item(0).FirstChild IsNot Nothing Then Objet = m_Mail.GetElementsByTagName("Objet").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("Expediteur").Item(0).FirstChild IsNot Nothing Then _Expediteur = m_Mail.GetElementsByTagName("Expediteur").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("Expediteur_Mail").Item(0).FirstChild IsNot Nothing Then Mail_De = m_Mail.GetElementsByTagName("Expediteur_Mail").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("Destinataire").Item(0).FirstChild IsNot Nothing Then ListeDestinataire = m_Mail.GetElementsByTagName("Destinataire").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("DestinataireCc").Item(0).FirstChild IsNot Nothing Then ListeDestinataireCc = m_Mail.GetElementsByTagName("DestinataireCc").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("DestinataireCci").Item(0).FirstChild IsNot Nothing Then ListeDestinataireCci = m_Mail.GetElementsByTagName("DestinataireCci").Item(0).FirstChild.Value
            If m_Mail.GetElementsByTagName("DateReception").Item(0).FirstChild IsNot Nothing Then DateReception = CDate(m_Mail.GetElementsByTagName("DateReception").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("Flag").Item(0).FirstChild IsNot Nothing Then SetFlag(CBool(m_Mail.GetElementsByTagName("Flag").Item(0).FirstChild.Value), False)
            ' _Mode is already Fichier and m_FileName set, so these IdContact and IdAffaire
            ' assignments go through setters that reload and rewrite the same file.
            If m_Mail.GetElementsByTagName("IdContact").Item(0).FirstChild IsNot Nothing Then IdContact = CInt(m_Mail.GetElementsByTagName("IdContact").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("IdAffaire").Item(0).FirstChild IsNot Nothing Then IdAffaire = CInt(m_Mail.GetElementsByTagName("IdAffaire").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("Taille").Item(0).FirstChild IsNot Nothing Then _Taille = CInt(m_Mail.GetElementsByTagName("Taille").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("ContenuCharge").Item(0).FirstChild IsNot Nothing Then _ContenuCharge = CBool(m_Mail.GetElementsByTagName("ContenuCharge").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("MessagePresent").Item(0).FirstChild IsNot Nothing Then m_MessagePresent = CBool(m_Mail.GetElementsByTagName("MessagePresent").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("EstRecupere").Item(0).FirstChild IsNot Nothing Then _EstRecupere = CBool(m_Mail.GetElementsByTagName("EstRecupere").Item(0).FirstChild.Value)
            ' The TypeTexte element holds the numeric enum value written by Exporter and is stored
            ' back as TypeBody.
            If m_Mail.GetElementsByTagName("TypeTexte").Item(0).FirstChild IsNot Nothing Then TypeBody = CInt(m_Mail.GetElementsByTagName("TypeTexte").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("RelatedContent").Item(0).FirstChild IsNot Nothing Then RelatedContent = CBool(m_Mail.GetElementsByTagName("RelatedContent").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("Brouillon").Item(0).FirstChild IsNot Nothing Then Brouillon = CBool(m_Mail.GetElementsByTagName("Brouillon").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("AccuseLecture").Item(0).FirstChild IsNot Nothing Then AccuseLecture = CBool(m_Mail.GetElementsByTagName("AccuseLecture").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("AccuseReception").Item(0).FirstChild IsNot Nothing Then AccuseReception = CBool(m_Mail.GetElementsByTagName("AccuseReception").Item(0).FirstChild.Value)
            If m_Mail.GetElementsByTagName("MailEnvoi").Item(0).FirstChild IsNot Nothing Then MailEnvoi = CBool(m_Mail.GetElementsByTagName("MailEnvoi").Item(0).FirstChild.Value)
            ' Attachments are rebuilt from the PiecesJointes block: each PJ child has a name, an
            ' extension, a compression flag, an optional RelatedID, and base64 data. Entries with
            ' empty Data are skipped.
            m_PiecesJointes = New List(Of PiecesJointe)
            Dim _PJ As XmlElement = m_Doc.GetElementsByTagName("PiecesJointes").Item(0)
            If Not _PJ Is Nothing Then
                For Each _Node As XmlElement In _PJ.ChildNodes
                    Dim _Nom As String = _Node.GetElementsByTagName("Nom").Item(0).FirstChild.Value
                    Dim _Extension As String = _Node.GetElementsByTagName("Extension").Item(0).FirstChild.Value
                    Dim _IsCompressed As Boolean = CBool(_Node.GetElementsByTagName("IsCompressed").Item(0).FirstChild.Value)
                    Dim _RelatedID As String = ""
                    If _Node.GetElementsByTagName("RelatedID").Item(0) IsNot Nothing AndAlso _Node.GetElementsByTagName("RelatedID").Item(0).FirstChild IsNot Nothing Then _RelatedID = _Node.GetElementsByTagName("RelatedID").Item(0).FirstChild.Value
                    Dim _Data As XmlNode = _Node.GetElementsByTagName("Data").Item(0).FirstChild
                    If Not _Data Is Nothing Then
                        Dim _ByteData As Byte() = Nothing
                        If _IsCompressed Then
                            ' Compressed entries are base64-decoded first and then decompressed;
                            ' Exporter always writes attachments and images compressed.
                            _ByteData = CompressionTool.DecompressBytes(Convert.FromBase64String(_Data.Value))
                        Else
                            _ByteData = Convert.FromBase64String(_Data.Value)
                        End If
                        m_PiecesJointes.Add(New PiecesJointe(_Nom, _Extension, _ByteData, _RelatedID, False))
                    End If
                Next
            End If
            ' Embedded images use the same layout under ImagesEmbedded, except that the name
            ' element is Libelle instead of Nom.
            _ImagesEmbedded = New List(Of PiecesJointe)
            Dim _ImagesEmb As XmlElement = m_Doc.GetElementsByTagName("ImagesEmbedded").Item(0)
            If Not _ImagesEmb Is Nothing Then
                For Each _Node As XmlElement In _ImagesEmb.ChildNodes
                    Dim _Libelle As String = _Node.GetElementsByTagName("Libelle").Item(0).FirstChild.Value
                    Dim _Extension As String = _Node.GetElementsByTagName("Extension").Item(0).FirstChild.Value
                    Dim _IsCompressed As Boolean = CBool(_Node.GetElementsByTagName("IsCompressed").Item(0).FirstChild.Value)
                    Dim _RelatedID As String = ""
                    If _Node.GetElementsByTagName("RelatedID").Item(0) IsNot Nothing AndAlso _Node.GetElementsByTagName("RelatedID").Item(0).FirstChild IsNot Nothing Then _RelatedID = _Node.GetElementsByTagName("RelatedID").Item(0).FirstChild.Value
                    Dim _Data As XmlNode = _Node.GetElementsByTagName("Data").Item(0).FirstChild
                    If Not _Data Is Nothing Then
                        Dim _ByteData As Byte() = Nothing
                        If _IsCompressed Then
                            _ByteData = CompressionTool.DecompressBytes(Convert.FromBase64String(_Data.Value))
                        Else
                            _ByteData = Convert.FromBase64String(_Data.Value)
                        End If
                        _ImagesEmbedded.Add(New PiecesJointe(_Libelle, _Extension, _ByteData, _RelatedID, False))
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' IMAP-backed message; InitialiserMessage copies the wrapper's state into the local fields
    ''' right away.
    ''' </summary>
    Public Sub New(_Mail As MyMessage_Imap)
        _Mode = tMode.Imap
        m_Mail_Imap = _Mail
        InitialiserMessage()
    End Sub

    ''' <summary>
    ''' Exchange-backed message; InitialiserMessageExchange copies the wrapper's state into the
    ''' local fields right away.
    ''' </summary>
    Public Sub New(_Mail As MyMessage_Exchange)
        _Mode = tMode.Exchange
        m_Mail_Exchange = _Mail
        InitialiserMessageExchange()
    End Sub
#End Region

#Region "Fonctions Freres"
    ''' <summary>
    ''' Copies each wrapper property through the public setters, so IdAffaire, IdContact,
    ''' AccuseLecture and SetFlag also write the same values back to the wrapper while initialising.
    ''' </summary>
    Private Sub InitialiserMessage()
        Try
            Id = m_Mail_Imap.Id
            MessageLu = m_Mail_Imap.MessageLu
            ' With the default save argument True, the flag is pushed to the wrapper as a saving
            ' call; no local commit follows because the mode is not Base.
            SetFlag(m_Mail_Imap.Flag)
            AccuseLecture = m_Mail_Imap.AccuseLecture
            DateReception = m_Mail_Imap.DateReception
            DateReponse = m_Mail_Imap.DateReponse
            Objet = m_Mail_Imap.Objet
            Message = m_Mail_Imap.Message
            Importance = m_Mail_Imap.Importance
            PieceJointe = m_Mail_Imap.PossedePJ
            IdAffaire = m_Mail_Imap.IdAffaire
            IdContact = m_Mail_Imap.IdContact
            ListeDestinataire = m_Mail_Imap.Destinataire
            ListeDestinataireCc = m_Mail_Imap.DestinataireCc
            ListeDestinataireCci = m_Mail_Imap.DestinataireCci
            Brouillon = m_Mail_Imap.Brouillon
            MailEnvoi = m_Mail_Imap.MailEnvoi
            RelatedContent = m_Mail_Imap.RelatedContent
            EstLu = m_Mail_Imap.EstLu
            ' In Imap mode SetContenuCharge forwards to the wrapper without saving and reads the
            ' wrapper's value back into _ContenuCharge.
            SetContenuCharge(m_Mail_Imap.ContenuCharge)
            LoginDe = m_Mail_Imap.Expediteur
            Mail_De = m_Mail_Imap.Expediteur_Mail
            TypeBody = m_Mail_Imap.TypeBody
            _ContenuCharge = m_Mail_Imap.ContenuCharge
            MessageInterne = m_Mail_Imap.MessageInterne
            IdCalendrier = m_Mail_Imap.IdCalendrier
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "InitialiserMessage", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same copy as the IMAP version, except that MessageInterne is always False for Exchange
    ''' messages.
    ''' </summary>
    Private Sub InitialiserMessageExchange()
        Try
            Id = m_Mail_Exchange.Id
            MessageLu = m_Mail_Exchange.MessageLu
            SetFlag(m_Mail_Exchange.Flag)
            AccuseLecture = m_Mail_Exchange.AccuseLecture
            DateReception = m_Mail_Exchange.DateReception
            DateReponse = m_Mail_Exchange.DateReponse
            Objet = m_Mail_Exchange.Objet
            Message = m_Mail_Exchange.Message
            Importance = m_Mail_Exchange.Importance
            PieceJointe = m_Mail_Exchange.PossedePJ
            IdAffaire = m_Mail_Exchange.IdAffaire
            IdContact = m_Mail_Exchange.IdContact
            ListeDestinataire = m_Mail_Exchange.Destinataire
            ListeDestinataireCc = m_Mail_Exchange.DestinataireCc
            ListeDestinataireCci = m_Mail_Exchange.DestinataireCci
            Brouillon = m_Mail_Exchange.Brouillon
            MailEnvoi = m_Mail_Exchange.MailEnvoi
            RelatedContent = m_Mail_Exchange.RelatedContent
            EstLu = m_Mail_Exchange.EstLu
            SetContenuCharge(m_Mail_Exchange.ContenuCharge)
            LoginDe = m_Mail_Exchange.Expediteur
            Mail_De = m_Mail_Exchange.Expediteur_Mail
            TypeBody = m_Mail_Exchange.TypeBody
            _ContenuCharge = m_Mail_Exchange.ContenuCharge
            MessageInterne = False
            IdCalendrier = m_Mail_Exchange.IdCalendrier
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "InitialiserMessage", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Stores 1 or 0 through SetPropertyValue so XPO tracks the change. Only Imap mode forwards the
    ''' flag, and only Base mode with a UnitOfWork commits when _Enregistrer is True.
    ''' </summary>
    Public Sub SetFlag(_Valeur As Boolean, Optional _Enregistrer As Boolean = True)
        If _Valeur Then
            SetPropertyValue(Of Integer)("Flag", _Flag, 1)
        Else
            SetPropertyValue(Of Integer)("Flag", _Flag, 0)
        End If
        If _Mode = tMode.Imap Then
            m_Mail_Imap.SetFlag(_Valeur, _Enregistrer)
        End If
        If _Enregistrer Then
            If _Mode = tMode.Base Then
                If Not m_UnitOfWork Is Nothing Then m_UnitOfWork.CommitChanges()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Base mode reads the FICHIER rows for this message and keeps those with TypePJ=1 as
    ''' attachments; TypePJ=0 rows are the embedded images written by EnregistrerPJ. Any database
    ''' error yields an empty list.
    ''' </summary>
    Friend Function Recuperer_PJ() As List(Of PiecesJointe)
        Select Case _Mode
            Case tMode.Base
                Try
                    Dim _PJ As New List(Of PiecesJointe)
                    Using _Ds_Fichier As New dst_Messages.FICHIERDataTable,
                        _Da_Fichier As New FICHIERTableAdapter
                        If m_Connexion.Messages_Connection IsNot Nothing Then _Da_Fichier.Connection = m_Connexion.Messages_Connection
                        _Da_Fichier.FillByIdMessage(_Ds_Fichier, Id)
                        ' Select returns DataRow(), so the cast to the typed row array is needed
                        ' before converting each row into a PiecesJointe.
                        _PJ.AddRange(CType(CType(_Ds_Fichier.Select("TypePJ=1"), dst_Messages.FICHIERRow()).ToList, List(Of dst_Messages.FICHIERRow)).ConvertAll(Of PiecesJointe)(Function(_Ligne As dst_Messages.FICHIERRow) New PiecesJointe(_Ligne)))
                    End Using
                    Return _PJ
                Catch ex As Exception
                    Return New List(Of PiecesJointe)
                End Try
            Case tMode.Imap
                Return m_Mail_Imap.Recuperer_PJ
            Case tMode.Fichier, tMode.Autre
                Return m_PiecesJointes
            Case tMode.Exchange
                ' The Exchange wrapper needs its own Classement value to locate the attachments.
                Return m_Mail_Exchange.Recuperer_PJ(m_Mail_Exchange.Classement)
        End Select
        Return New List(Of PiecesJointe)
    End Function

    ''' <summary>
    ''' Deletes every FICHIER row of this message through the adapter first, then deletes the XPO
    ''' object. It returns False after showing an error if either step throws.
    ''' </summary>
    Public Function Supprimer() As Boolean
        Try
            Using _Ds_Fichier As New dst_Messages.FICHIERDataTable,
            _Da_Fichier As New dst_MessagesTableAdapters.FICHIERTableAdapter
                If m_Connexion.Messages_Connection IsNot Nothing Then _Da_Fichier.Connection = m_Connexion.Messages_Connection
                _Da_Fichier.FillByIdMessage(_Ds_Fichier, Id)
                Dim _PJ As List(Of dst_Messages.FICHIERRow)
                _PJ = CType(_Ds_Fichier.Select(), dst_Messages.FICHIERRow()).ToList
                For Each _Ligne As dst_Messages.FICHIERRow In _PJ
                    _Ligne.Delete()
                Next
                _Da_Fichier.Update(_Ds_Fichier)
            End Using
            'Enfin on se supprime
            MyBase.Delete()
            Return True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Supprimer", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Moves the message by changing IdClassement through SetPropertyValue, bypassing the public
    ''' setter; the commit happens only when asked and a UnitOfWork exists.
    ''' </summary>
    Public Function Deplacer(_IdDossier As Integer, Optional _Enregistrer As Boolean = True) As Boolean
        Try
            SetPropertyValue(Of Integer)("IdClassement", _IdClassement, _IdDossier)
            If _Enregistrer Then If Not m_UnitOfWork Is Nothing Then m_UnitOfWork.CommitChanges()
            Return True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Deplacer", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Base and Autre update the local field only, Imap and Exchange let the wrapper decide and
    ''' read its value back, and Fichier also rewrites the ContenuCharge element in the export file.
    ''' </summary>
    Public Sub SetContenuCharge(_Valeur As Boolean, Optional _Enregistrer As Boolean = False)
        Try
            Select Case _Mode
                Case tMode.Base
                    SetPropertyValue(Of Boolean)("ContenuCharge", _ContenuCharge, _Valeur)
                    If _Enregistrer Then If Not m_UnitOfWork Is Nothing Then m_UnitOfWork.CommitChanges()
                Case tMode.Imap
                    m_Mail_Imap.SetContenuCharge(_Valeur, _Enregistrer)
                    _ContenuCharge = m_Mail_Imap.ContenuCharge
                Case tMode.Exchange
                    m_Mail_Exchange.SetContenuCharge(_Valeur, _Enregistrer)
                    _ContenuCharge = m_Mail_Exchange.ContenuCharge
                Case tMode.Fichier
                    SetPropertyValue(Of Boolean)("ContenuCharge", _ContenuCharge, _Valeur)
                    Dim m_Doc As XmlDocument = New XmlDocument
                    m_Doc.Load(m_FileName)
                    CType(CType(m_Doc.GetElementsByTagName("Mail").Item(0), XmlElement).GetElementsByTagName("ContenuCharge").Item(0), XmlElement).FirstChild.Value = CStr(True)
                    m_Doc.Save(m_FileName)
                Case tMode.Autre
                    SetPropertyValue(Of Boolean)("ContenuCharge", _ContenuCharge, _Valeur)
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "SetContenuCharge", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Imap mode can hand over a freshly downloaded Chilkat email for the wrapper to absorb, then
    ''' reports whether the wrapper now holds the full message. Base and Exchange always return
    ''' True.
    ''' </summary>
    Friend Function Recuperer_Message_Complet(Optional _MailImap As Chilkat.Email = Nothing) As Boolean
        Select Case _Mode
            Case tMode.Base
                Return True
            Case tMode.Fichier, tMode.Autre
                Return _EstRecupere
            Case tMode.Imap
                If _MailImap IsNot Nothing Then m_Mail_Imap.Recuperer_Message_Complet(_MailImap)
                Return m_Mail_Imap.EstRecupere
            Case Else
                Return True
        End Select
    End Function

    ''' <summary>
    ''' Only the plain unread/read states are switched. A message in another state, e.g. replied
    ''' (2), keeps that state, while EstLu is set to the requested value in every case.
    ''' </summary>
    Friend Sub DefinirCommeLu(_Lu As Boolean, Optional _Enregistrer As Boolean = False)
        Try
            If _Lu Then
                If Me.MessageLu = tEtatMessage.MessageNonLu Then Me.MessageLu = tEtatMessage.MessageLu
            Else
                If Me.MessageLu = tEtatMessage.MessageLu Then Me.MessageLu = tEtatMessage.MessageNonLu
            End If
            If _Mode = tMode.Imap Then
                m_Mail_Imap.DefinirCommeLu(_Lu, _Enregistrer)
            ElseIf _Mode = tMode.Exchange Then
                m_Mail_Exchange.DefinirCommeLu(_Lu, _Enregistrer)
            End If
            EstLu = _Lu
            If _Enregistrer Then
                If Not m_UnitOfWork Is Nothing Then m_UnitOfWork.CommitChanges()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "DefinirCommeLu", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The IdAffaire setter already commits in Imap and Exchange modes; the optional commit here
    ''' adds a save for Base mode.
    ''' </summary>
    Public Sub SetAffaireLiee(AffaireLiee As Integer, Optional _Enregistrer As Boolean = False)
        Try
            Me.IdAffaire = AffaireLiee
            If _Enregistrer Then If Not m_UnitOfWork Is Nothing Then m_UnitOfWork.CommitChanges()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "SetAffaireLiee", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as SetAffaireLiee, applied to IdContact.
    ''' </summary>
    Public Sub SetContactLie(ContactLie As Integer, Optional _Enregistrer As Boolean = False)
        Try
            Me.IdContact = ContactLie
            If _Enregistrer Then If Not m_UnitOfWork Is Nothing Then m_UnitOfWork.CommitChanges()
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "SetContactLie", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the embedded images of the message into _Dossier. Base mode writes the TypePJ=0
    ''' FICHIER rows, Imap and Exchange let the wrapper write them and keep the list it returns, and
    ''' Fichier and Autre save the in-memory list.
    ''' </summary>
    Public Sub EnregistrerPJ(_Dossier As String)
        Try
            Select Case _Mode
                Case tMode.Base
                    Using _Ds_Fichier As New dst_Messages.FICHIERDataTable,
                        _DA_Fichier As New FICHIERTableAdapter
                        If m_Connexion.Messages_Connection IsNot Nothing Then _DA_Fichier.Connection = m_Connexion.Messages_Connection
                        _DA_Fichier.FillByIdMessage(_Ds_Fichier, Id)
                        If _Ds_Fichier.Rows.Count > 0 Then
                            ' Rows are written in parallel, one file per row named Libelle plus
                            ' Extension, both trimmed.
                            Parallel.ForEach(CType(_Ds_Fichier.Select("TypePJ=0"), dst_Messages.FICHIERRow()).ToList, Sub(_Image As dst_Messages.FICHIERRow)
                                                                                                                          Dim FileName As String = System.IO.Path.Combine(_Dossier, _Image.Libelle.Trim & _Image.Extension.Trim)
                                                                                                                          ' Rows whose combined path resolves outside _Dossier
                                                                                                                          ' are skipped, e.g. a Libelle of "..\x" with
                                                                                                                          ' extension ".png".
                                                                                                                          If Not EstDansDossier(_Dossier, FileName) Then Return
                                                                                                                          ' A null IsCompressed is treated as uncompressed
                                                                                                                          ' data and written as it is.
                                                                                                                          If Not _Image.IsIsCompressedNull AndAlso _Image.IsCompressed Then
                                                                                                                              CreerFichierDepuisByte(CompressionTool.DecompressBytes(_Image.Data), FileName)
                                                                                                                          Else
                                                                                                                              CreerFichierDepuisByte(_Image.Data, FileName)
                                                                                                                          End If
                                                                                                                      End Sub)
                        End If
                    End Using
                Case tMode.Imap
                    _ImagesEmbedded = m_Mail_Imap.Recuperer_ImagesEmbedded(_Dossier)
                Case tMode.Fichier, tMode.Autre
                    Parallel.ForEach(_ImagesEmbedded, Sub(_Image As PiecesJointe)
                                                          _Image.Enregistrer(_Dossier, "")
                                                      End Sub)
                Case tMode.Exchange
                    _ImagesEmbedded = m_Mail_Exchange.Recuperer_ImagesEmbedded(_Dossier)
            End Select
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "EnregistrerPJ", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Tests whether _Chemin resolves inside _Dossier, with an empty folder meaning the current
    ''' directory. The trailing separator stops "C:\tmp2\a.png" from matching "C:\tmp", and
    ''' "C:\tmp\..\a.png" resolves to "C:\a.png" and is rejected. Case is ignored.
    ''' </summary>
    Private Shared Function EstDansDossier(_Dossier As String, _Chemin As String) As Boolean
        Dim _Base As String = Path.GetFullPath(If(String.IsNullOrEmpty(_Dossier), ".", _Dossier))
        If Not _Base.EndsWith(Path.DirectorySeparatorChar.ToString()) Then _Base &= Path.DirectorySeparatorChar
        Return Path.GetFullPath(_Chemin).StartsWith(_Base, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Builds the message report around this object and hands it the optional connection. The
    ''' document is generated before previewing or printing so the print tool has pages to show.
    ''' </summary>
    Public Sub Imprimer(Optional _ShowPreview As Boolean = False, Optional _Connexion As Defaut.tConnexion = Nothing)
        Try
            'On imprime
            Dim _XtraReportEtatMessage As New Report_Message(Me)
            _XtraReportEtatMessage.Connexion_SQL = _Connexion

            Dim _XtraReportPrintTool As New DevExpress.XtraReports.UI.ReportPrintTool(_XtraReportEtatMessage)
            _XtraReportPrintTool.Report.CreateDocument()
            If _ShowPreview Then
                _XtraReportPrintTool.ShowPreview()
            Else
                _XtraReportPrintTool.Print()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Liste_Messages [MyMail]", "Imprimer", MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Fonctions"
    ''' <summary>
    ''' Writes the message as indented XML in the layout the file constructor reads. Booleans are
    ''' written with CStr as True or False so CBool can parse them back, and the date uses CStr so
    ''' CDate can read it back.
    ''' </summary>
    Public Sub Exporter(_NomFichier As String)
        Try
            Dim settings As New XmlWriterSettings()
            settings.Indent = True
            Using writer As XmlWriter = XmlWriter.Create(_NomFichier, settings)

                writer.WriteStartDocument()
                writer.WriteStartElement("Mail")
                writer.WriteElementString("MessageID", Me.MessageId)
                writer.WriteElementString("UID", Me.Uidl)
                ' The Mode element always says Fichier, while ModeOrigine keeps the mode the
                ' message really has; the file constructor reads only ModeOrigine.
                writer.WriteElementString("Mode", CStr(tMode.Fichier))
                writer.WriteElementString("ModeOrigine", CStr(Me.Mode))
                writer.WriteElementString("Message", Me.Message)
                writer.WriteElementString("MessageLu", CStr(Me.MessageLu))
                writer.WriteElementString("EstLu", CStr(Me.EstLu))
                writer.WriteElementString("Importance", CStr(Me.Importance))
                writer.WriteElementString("PossedePJ", CStr(Me.PossedePJ))
                writer.WriteElementString("Objet", Me.Objet)
                writer.WriteElementString("Expediteur", Me.Expediteur)
                writer.WriteElementString("Expediteur_Mail", Me.Expediteur_Mail)
                writer.WriteElementString("Destinataire", Me.Destinataire)
                writer.WriteElementString("DestinataireCc", Me.ListeDestinataireCc)
                writer.WriteElementString("DestinataireCci", Me.ListeDestinataireCci)
                writer.WriteElementString("DateReception", CStr(Me.DateReception))
                writer.WriteElementString("Flag", CStr(Me.Flag))
                writer.WriteElementString("IdContact", CStr(Me.IdContact))
                writer.WriteElementString("IdAffaire", CStr(Me.IdAffaire))
                writer.WriteElementString("Taille", CStr(Me.Taille))
                writer.WriteElementString("ContenuCharge", CStr(Me.ContenuCharge))
                writer.WriteElementString("MessagePresent", CStr(Me.MessagePresent))
                writer.WriteElementString("EstRecupere", CStr(Me.EstRecupere))
                writer.WriteElementString("RelatedContent", CStr(Me.RelatedContent))
                writer.WriteElementString("TypeTexte", CStr(Me.TypeTexte))

                writer.WriteElementString("Brouillon", CStr(Me.Brouillon))

                writer.WriteElementString("AccuseLecture", CStr(Me.AccuseLecture))
                writer.WriteElementString("AccuseReception", CStr(Me.AccuseReception))
                writer.WriteElementString("MailEnvoi", CStr(Me.MailEnvoi))

                ' Embedded images are exported only when the message has related content; the
                ' source depends on the current mode.
                If Me.RelatedContent Then
                    Select Case Me.Mode
                        ' Imap and Exchange messages first save their images into a new temporary
                        ' folder through EnregistrerPJ, which also fills _ImagesEmbedded with the
                        ' list written out below.
                        Case tMode.Imap, tMode.Exchange
                            '' Création d'un dossier temporaire qui servira à accueillir les documents externes (dossiers et fichiers)
                            Dim _DirTemp As DirectoryInfo = New DirectoryInfo(Path.Combine(m_Dir_Tmp_dir_tmp.FullName, Path.GetRandomFileName()))

                            '' On cherche un nom non utilisé pour notre dossier
                            Do While _DirTemp.Exists
                                ' Random names are retried until one does not exist yet, so each
                                ' export gets its own folder.
                                _DirTemp = New DirectoryInfo(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()))
                            Loop

                            '' On crée le dossier
                            _DirTemp.Create()

                            '' On lance la lecture des images embedded
                            Me.EnregistrerPJ(_DirTemp.FullName)
                            ' Each image is written with IsCompressed True and its data compressed
                            ' before base64, matching how the file constructor decompresses it.
                            If _ImagesEmbedded.Count > 0 Then
                                writer.WriteStartElement("ImagesEmbedded")
                                For Each _Image In _ImagesEmbedded
                                    writer.WriteStartElement("Image")
                                    writer.WriteElementString("Libelle", _Image.Nom)
                                    writer.WriteElementString("Extension", _Image.Extension)
                                    writer.WriteElementString("IsCompressed", CStr(True))
                                    writer.WriteElementString("RelatedID", _Image.RelatedID)
                                    writer.WriteElementString("Data", Convert.ToBase64String(CompressionTool.CompressBytes(_Image.GetData)))
                                    writer.WriteEndElement()
                                Next
                                writer.WriteEndElement()
                            End If

                        ' Base mode reads the embedded-image rows straight from FICHIER.
                        Case tMode.Base
                            Using _Ds_Fichier As New dst_Messages.FICHIERDataTable,
        _Da_Fichier As New FICHIERTableAdapter
                                If m_Connexion.Messages_Connection IsNot Nothing Then _Da_Fichier.Connection = m_Connexion.Messages_Connection
                                ' In Base mode Uidl returns CStr(Id), so this query selects the
                                ' FICHIER rows of this message.
                                _Da_Fichier.FillByIdMessage(_Ds_Fichier, CLng(Me.Uidl))
                                If _Ds_Fichier.Count > 0 Then
                                    Dim _PJ As List(Of dst_Messages.FICHIERRow)
                                    _PJ = CType(_Ds_Fichier.Select("TypePJ=False"), dst_Messages.FICHIERRow()).ToList
                                    If _PJ.Count > 0 Then
                                        writer.WriteStartElement("ImagesEmbedded")
                                        For Each _Image In _PJ
                                            writer.WriteStartElement("Image")
                                            writer.WriteElementString("Libelle", _Image.Libelle)
                                            writer.WriteElementString("Extension", _Image.Extension)
                                            writer.WriteElementString("IsCompressed", CStr(True))
                                            If Not _Image.IsRelatedIDNull Then
                                                writer.WriteElementString("RelatedID", _Image.RelatedID)
                                            Else
                                                writer.WriteElementString("RelatedID", "")
                                            End If
                                            ' Data already flagged as compressed is written
                                            ' unchanged, and anything else is compressed first, so
                                            ' every exported image agrees with its IsCompressed
                                            ' True marker.
                                            If Not _Image.IsIsCompressedNull Then
                                                If _Image.IsCompressed Then
                                                    writer.WriteElementString("Data", Convert.ToBase64String(_Image.Data))
                                                Else
                                                    '' Compression 
                                                    writer.WriteElementString("Data", Convert.ToBase64String(CompressionTool.CompressBytes(_Image.Data)))
                                                End If
                                            Else
                                                '' Compression 
                                                writer.WriteElementString("Data", Convert.ToBase64String(CompressionTool.CompressBytes(_Image.Data)))
                                            End If
                                            writer.WriteEndElement()
                                        Next
                                        writer.WriteEndElement()
                                    End If
                                End If
                            End Using
                    End Select
                End If

                ' Attachments come from Recuperer_PJ, so their source follows the mode. Both
                ' branches compress the data before base64, matching the IsCompressed True written
                ' for every entry.
                If Me.PossedePJ Then
                    Dim _PieceJointe As List(Of PiecesJointe) = Me.Recuperer_PJ
                    If _PieceJointe.Count > 0 Then
                        writer.WriteStartElement("PiecesJointes")
                        For Each _PJ In _PieceJointe
                            writer.WriteStartElement("PJ")
                            writer.WriteElementString("Nom", _PJ.Nom)
                            writer.WriteElementString("Extension", _PJ.Extension)
                            writer.WriteElementString("IsCompressed", CStr(True))
                            writer.WriteElementString("RelatedID", _PJ.RelatedID)
                            If _PJ.IsCompressed Then
                                writer.WriteElementString("Data", Convert.ToBase64String(CompressionTool.CompressBytes(_PJ.GetData)))
                            Else
                                '' Compression 
                                writer.WriteElementString("Data", Convert.ToBase64String(CompressionTool.CompressBytes(_PJ.GetData)))
                            End If
                            writer.WriteEndElement()
                        Next
                        writer.WriteEndElement()
                    End If
                End If
                ' Closes Mail and then the document; the Using block disposes the writer after the
                ' explicit Close.
                writer.WriteEndElement()
                writer.WriteEndDocument()
                writer.Close()
            End Using
        Catch ex As Exception
            MessageErreur(ex.Message, "Liste_Messages [MyMessage]", "Exporter", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Appends an address to the To, Cc or Bcc list, separated by semicolons. Adding "a@x" and then
    ''' "b@y" to an empty list gives "a@x;b@y"; a whitespace-only list is replaced, not appended to.
    ''' </summary>
    Public Sub Ajouter_Destinataire(_Destinataire As String, _TypeDest As tTypeDestinataire)
        Select Case _TypeDest
            Case tTypeDestinataire.A
                If Destinataire = "" Then
                    ListeDestinataire = _Destinataire
                Else
                    ListeDestinataire &= ";" & _Destinataire
                End If
            Case tTypeDestinataire.Cc
                If DestinataireCc = "" Then
                    ListeDestinataireCc = _Destinataire
                Else
                    ListeDestinataireCc &= ";" & _Destinataire
                End If
            Case tTypeDestinataire.Cci
                If DestinataireCci = "" Then
                    ListeDestinataireCci = _Destinataire
                Else
                    ListeDestinataireCci &= ";" & _Destinataire
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Adds the attachment to the in-memory list and sets PieceJointe. Only Fichier and Autre modes
    ''' read that list back through Recuperer_PJ.
    ''' </summary>
    Public Sub Ajouter_PJ(Nouvelle_PJ As PiecesJointe)
        Try
            If m_PiecesJointes Is Nothing Then m_PiecesJointes = New List(Of PiecesJointe)
            m_PiecesJointes.Add(Nouvelle_PJ)
            If m_PiecesJointes.Count > 0 Then Me.PieceJointe = True
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Ajouter_PJ", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Commits pending XPO changes only for objects built with a UnitOfWork; in other modes nothing
    ''' is saved.
    ''' </summary>
    Public Sub Enregistrer()
        Try
            If Not m_UnitOfWork Is Nothing Then
                m_UnitOfWork.CommitChanges()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Enregistrer", MessageBoxIcon.Error)
        End Try
    End Sub
#End Region
End Class

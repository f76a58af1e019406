' Keeps a local database record of a mailbox message, persisted by XPO in the "MESSAGE" table and
' linked at run time to a live Exchange EmailMessage. Plain fields and setters built on
' SetPropertyValue hold the local state, and several methods commit it straight away through the
' UnitOfWork given to the constructor. Recuperer_Message_Complet attaches the mailbox item and
' copies its body type and text. Supprimer, Recuperer_PJ and Recuperer_ImagesEmbedded read _Email
' with no check for Nothing, so Recuperer_Message_Complet must run before them. Read state, moves
' and deletions are sent to the mailbox through that item. Definir_Calendrier turns a DevExpress
' scheduler appointment into an iCalendar REQUEST with one event.
Imports DevExpress.Xpo
Imports Microsoft.Exchange.WebServices.Data
Imports DevExpress.XtraScheduler
Imports DDay.iCal

''' <summary> Classe qui permet de manipuler des elements de messagerie Exchange </summary>
<Persistent("MESSAGE")> _
Public Class MyMessage_Exchange
    Inherits XPLiteObject

    ''' <summary>
    ''' Caption passed to Fonctions.MessageErreur by some methods; Supprimer, Deplacer and
    ''' DefinirCommeLu pass an empty caption instead.
    ''' </summary>
    Private Const MSG_TITLE As String = "MyMessage_Exchange"
    ''' <summary>
    ''' Set only by the constructor that takes a UnitOfWork. With the parameterless constructor it
    ''' stays Nothing, and every commit step in this class is then skipped without error.
    ''' </summary>
    Private m_UnitOfWork As UnitOfWork

#Region "Propriétés"
    ''' <summary>
    ''' Live mailbox item. It stays Nothing until Recuperer_Message_Complet assigns it, and Deplacer
    ''' replaces it with the moved item. It is private and has no Persistent attribute, so it is
    ''' never stored.
    ''' </summary>
    Private _Email As Microsoft.Exchange.WebServices.Data.EmailMessage
    ''' <summary>
    ''' Service handed to each PiecesJointe built by Recuperer_PJ. Supprimer and Deplacer take a
    ''' service parameter but act through _Email.
    ''' </summary>
    Private m_ExchangeService As ExchangeService

    <Key()> _
    Public Id As Int64

    Public Objet As String
    ''' <summary>
    ''' Backing fields for DateReception and DateReponse; they are stored through those public
    ''' properties.
    ''' </summary>
    Private _DateReception As Date
    Private _DateReponse As Date

    Public Importance As Integer

    Public Mail_De As String
    Public Brouillon As Boolean
    Private _Classement As String
    Private _PieceJointe As Boolean
    Public ListeDestinataire As String
    Public ListeDestinataireCc As String
    Public ListeDestinataireCci As String

    Public Uidl As String
    Public LoginA As String
    Public Compte As String

    ''' <summary>
    ''' True once Recuperer_Message_Complet has attached a mail. Deplacer and RaZ_Recupere set it
    ''' back to False. It is not persisted, so every freshly loaded record starts at False.
    ''' </summary>
    Private _EstRecupere As Boolean = False
    ''' <summary>
    ''' Body text taken from the mailbox item. Message returns it only when the persisted _Message
    ''' is empty.
    ''' </summary>
    Private _MessageExchange As String
    Public LoginDePlus As String
    Public MailEnvoi As Boolean
    Private _AccuseLecture As Boolean
    Public IdCalendrier As Integer
    ''' <summary>
    ''' -1 means no linked record until DefinirIdAffaire or DefinirIdContact stores an id; the same
    ''' applies to _IdContact on the next line.
    ''' </summary>
    <Persistent("IdAffaire")> Private _IdAffaire As Integer = -1
    <Persistent("IdContact")> Private _IdContact As Integer = -1

    <Persistent("ContenuCharge")> Private _ContenuCharge As Boolean
    <Persistent("MessageID")> Private _MessageID As String
    Private _EstLu As Boolean
    Private _MessageLu As Integer
    ''' <summary>
    ''' Stored as an integer. The Flag property treats SansFlag as unflagged and every other value
    ''' as flagged.
    ''' </summary>
    <Persistent("Flag")> Private _Flag As Integer
    ''' <summary>
    ''' Starts as "". In VB, Nothing also compares equal to "", so Message falls back to
    ''' _MessageExchange in both cases.
    ''' </summary>
    <Persistent("Message")> Private _Message As String = ""
    <Persistent("TypeBody")> Private _TypeBody As MyMessage.tTypeTexte
    <Persistent("RelatedContent")> Private _RelatedContent As Boolean
    ''' <summary>
    ''' Set by either Definir_Calendrier overload and cleared by Vider_Calendrier.
    ''' </summary>
    Private _Calendrier As DDay.iCal.iCalendar
    ''' <summary>
    ''' Holds the string given to SetCalendrierRecu.
    ''' </summary>
    Private _CalendrierRecu As String

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The session goes to the base class so XPO can track the object. It is also kept in
    ''' m_UnitOfWork so the methods below can call CommitChanges on it.
    ''' </summary>
    Public Sub New(ByVal _UnitOfWork As UnitOfWork)
        MyBase.New(_UnitOfWork)

        Me.m_UnitOfWork = _UnitOfWork
    End Sub
#End Region

    Public ReadOnly Property IdAffaire As Integer
        Get
            Return _IdAffaire
        End Get

    End Property

    Public ReadOnly Property IdContact As Integer
        Get
            Return _IdContact
        End Get
    End Property

    Public ReadOnly Property ContenuCharge As Boolean
        Get
            Return _ContenuCharge
        End Get
    End Property

    Public Property ExchangeService As ExchangeService
        Get
            Return Me.m_ExchangeService
        End Get
        Set(ByVal _Value As ExchangeService)
            Me.m_ExchangeService = _Value
        End Set
    End Property

    ''' <summary>
    ''' Callers get "" instead of Nothing when no identifier was stored.
    ''' </summary>
    Public ReadOnly Property MessageID As String
        Get
            If _MessageID Is Nothing Then
                Return ""
            Else
                Return Me._MessageID
            End If
        End Get

    End Property

    Public Property DateReception As Date
        Get
            Return Me._DateReception
        End Get
        Set(ByVal value As Date)
            ' SetPropertyValue assigns the backing field and raises the XPO change notification,
            ' so the UnitOfWork includes the new value in its next commit.
            SetPropertyValue("DateReception", Me._DateReception, value)
        End Set
    End Property

    Public Property DateReponse As Date
        Get
            Return Me._DateReponse
        End Get
        Set(ByVal value As Date)
            SetPropertyValue("DateReponse", Me._DateReponse, value)
        End Set
    End Property

    ''' <summary>
    ''' When the stored flag is False, the read state is derived from MessageLu instead. For
    ''' example, _EstLu False with MessageLu equal to MessageLu returns True. For a draft, MessageLu
    ''' returns Brouillon, which matches neither case, so the stored False is returned.
    ''' </summary>
    <Persistent("EstLu")> _
    Public Property EstLu() As Boolean
        Get
            If Not _EstLu Then
                Select Case Me.MessageLu
                    Case MyMessage.tEtatMessage.MessageNonLu
                        Return False
                    Case MyMessage.tEtatMessage.MessageLu
                        Return True
                End Select
                Return Me._EstLu
            Else
                Return Me._EstLu
            End If
        End Get

        Set(ByVal value As Boolean)
            ' The local value is recorded first. The mailbox is changed only when an item is
            ' attached and its IsRead differs, which avoids a needless server call. Update sends
            ' the change at once with AlwaysOverwrite, independent of any local commit.
            SetPropertyValue("EstLu", Me._EstLu, value)
            If Me.EmailMessage IsNot Nothing Then
                If Me.EmailMessage.IsRead <> value Then
                    Me.EmailMessage.IsRead = value
                    Me.EmailMessage.Update(Microsoft.Exchange.WebServices.Data.ConflictResolutionMode.AlwaysOverwrite)
                End If

            End If
        End Set
    End Property

    Public Property Classement() As String
        Get
            Return Me._Classement
        End Get
        Set(ByVal value As String)
            SetPropertyValue("Classement", Me._Classement, value)
        End Set
    End Property

    <Persistent("MessageLu")> _
    Public Property MessageLu() As Integer
        Get
            ' A draft always reports the Brouillon state, whatever value is stored in _MessageLu.
            If Me.Brouillon Then
                Return MyMessage.tEtatMessage.Brouillon
            Else
                Return Me._MessageLu
            End If
        End Get

        Set(ByVal value As Integer)
            SetPropertyValue("MessageLu", Me._MessageLu, value)

        End Set
    End Property

    Public ReadOnly Property Flag As Boolean
        Get
            ' Any stored value other than SansFlag reads as True.
            If Me._Flag = MyMessage.tTypeFlag.SansFlag Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    Public Property PieceJointe() As Boolean
        Get
            Return Me._PieceJointe
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("PieceJointe", Me._PieceJointe, value)
        End Set
    End Property

    ''' <summary>
    ''' Read-only alias that returns the same field as PieceJointe.
    ''' </summary>
    Public ReadOnly Property PossedePJ As Boolean
        Get
            Return Me._PieceJointe
        End Get

    End Property

    Public ReadOnly Property Expediteur As String
        Get
            ' A non-blank LoginDePlus takes priority over the sender address. Expediteur_Affiche
            ' applies the same rule as a database expression.
            If Me.LoginDePlus IsNot Nothing AndAlso Me.LoginDePlus.Trim <> "" Then
                Return Me.LoginDePlus
            Else

                Return Me.Mail_De
            End If
        End Get
    End Property

    ''' <summary>
    ''' The alias states the LoginDePlus-or-Mail_De rule as a criteria expression, so XPO can use it
    ''' in queries and sorting.
    ''' </summary>
    <PersistentAlias("iif(LoginDePlus is not null AND Trim(LoginDePlus) <> '',LoginDePlus,Mail_De)")> _
    Public ReadOnly Property Expediteur_Affiche As String
        Get
            ' Evaluates the alias on this object. An exception or a null result both come back as
            ' "" so bindings never get Nothing.
            Try
                Dim _Result As Object = EvaluateAlias("Expediteur_Affiche")

                If _Result IsNot Nothing Then
                    Return _Result.ToString
                Else
                    Return ""
                End If

            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    Public ReadOnly Property Expediteur_Mail As String
        Get
            Return Me.Mail_De
        End Get
    End Property

    Public ReadOnly Property Destinataire As String
        Get
            ' Nothing, or a value made only of spaces, is returned as "". The Cc and Cci
            ' properties below follow the same rule.
            If Me.ListeDestinataire Is Nothing OrElse Me.ListeDestinataire.Trim = "" Then
                Return ""
            Else
                Return Me.ListeDestinataire
            End If
        End Get
    End Property

    Public ReadOnly Property DestinataireCc As String
        Get
            If Me.ListeDestinataireCc Is Nothing OrElse Me.ListeDestinataireCc.Trim = "" Then
                Return ""
            Else
                Return Me.ListeDestinataireCc
            End If
        End Get
    End Property

    Public ReadOnly Property DestinataireCci As String
        Get
            If Me.ListeDestinataireCci Is Nothing OrElse Me.ListeDestinataireCci.Trim = "" Then
                Return ""
            Else
                Return Me.ListeDestinataireCci
            End If
        End Get
    End Property

    Public ReadOnly Property EstRecupere As Boolean
        Get
            Return Me._EstRecupere
        End Get
    End Property

    Public ReadOnly Property Message As String
        Get
            ' For example, a record whose stored text is "" but that has been attached to a mail
            ' with body "Hello" returns "Hello".
            If Me._Message <> "" Then
                Return Me._Message
            Else
                Return Me._MessageExchange
            End If

        End Get
    End Property
    Public ReadOnly Property TypeBody As MyMessage.tTypeTexte
        Get
            Return Me._TypeBody
        End Get
    End Property
    Public ReadOnly Property RelatedContent As Boolean
        Get
            Return Me._RelatedContent
        End Get
    End Property

    Public Property AccuseLecture As Boolean
        Get
            Return Me._AccuseLecture
        End Get

        Set(ByVal value As Boolean)
            SetPropertyValue("AccuseLecture", Me._AccuseLecture, value)
        End Set

    End Property
    ''' <summary>
    ''' Nothing until Recuperer_Message_Complet has run; callers that use it must test for Nothing.
    ''' </summary>
    Public ReadOnly Property EmailMessage As Microsoft.Exchange.WebServices.Data.EmailMessage
        Get
            Return Me._Email
        End Get
    End Property

    ''' <summary>
    ''' Commits pending local changes when a UnitOfWork exists. Any exception is swallowed without a
    ''' report.
    ''' </summary>
    Public Sub AppliquerModificationImap()
        Try
            If Me.m_ExchangeService IsNot Nothing Then
                Dim _EmailMessage As Microsoft.Exchange.WebServices.Data.EmailMessage = Me._Email
                _EmailMessage = Nothing
            End If
            If Me.m_UnitOfWork IsNot Nothing Then
                Me.m_UnitOfWork.CommitChanges()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Stores the raw string only; no parsing happens here.
    ''' </summary>
    Public Sub SetCalendrierRecu(ByVal _Calendrier As String)
        Me._CalendrierRecu = _Calendrier
    End Sub

    ''' <summary>
    ''' Returns the calendar set by Definir_Calendrier, or Nothing if none was set or
    ''' Vider_Calendrier cleared it.
    ''' </summary>
    Public ReadOnly Property Calendrier As DDay.iCal.iCalendar
        Get
            Try
                If Me._Calendrier Is Nothing Then
                End If
                Return Me._Calendrier
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    Public Sub Vider_Calendrier()
        Me._Calendrier = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the caller's calendar object as given; no copy is made.
    ''' </summary>
    Public Sub Definir_Calendrier(ByVal _RendezVous As DDay.iCal.iCalendar)
        Try
            Me._Calendrier = _RendezVous
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Definir_Calendrier", System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh iCalendar with one VEVENT from the appointment and replaces any earlier
    ''' calendar. The event is added only at the end, so a failure partway leaves an empty calendar
    ''' in _Calendrier and reports the error.
    ''' </summary>
    Public Sub Definir_Calendrier(ByVal _RendezVous As DevExpress.XtraScheduler.Appointment)
        Try
            Me._Calendrier = New DDay.iCal.iCalendar
            Dim myEvent As DDay.iCal.Event = New DDay.iCal.Event
            myEvent.Summary = _RendezVous.Subject
            myEvent.DTStart = New iCalDateTime(_RendezVous.Start)
            myEvent.DTEnd = New iCalDateTime(_RendezVous.End)
            myEvent.IsAllDay = _RendezVous.AllDay
            myEvent.Description = _RendezVous.Description
            myEvent.Location = _RendezVous.Location
            ' StatusKey values 0 to 3 map to FREE, TENTATIVE, OOF and BUSY. Any other key leaves
            ' the value unset, but the property is still added to the event.
            Dim myProperty As New CalendarProperty("X-MICROSOFT-CDO-BUSYSTATUS")
            Select Case _RendezVous.StatusKey
                Case 0
                    myProperty.Value = "FREE"
                Case 1
                    myProperty.Value = "TENTATIVE"
                Case 2
                    myProperty.Value = "OOF"
                Case 3
                    myProperty.Value = "BUSY"
            End Select
            myEvent.Properties.Add(myProperty)
            ' The event status is always Tentative, whatever the appointment status is.
            myEvent.Status = EventStatus.Tentative
            ' LastModified comes from the "DateModif" custom field when present, and otherwise
            ' from the current time.
            Dim _DateHeure As Date = Now
            If _RendezVous.CustomFields("DateModif") IsNot Nothing Then
                _DateHeure = _RendezVous.CustomFields("DateModif")
            End If
            myEvent.LastModified = New iCalDateTime(_DateHeure)
            ' The organizer is built from the text of the "Auteur" custom field; without that
            ' field no organizer is set.
            If _RendezVous.CustomFields("Auteur") IsNot Nothing Then
                myEvent.Organizer = New Organizer(_RendezVous.CustomFields("Auteur").ToString)
            End If
            myEvent.Transparency = TransparencyType.Opaque
            myEvent.Name = "VEVENT"
            ' Periodicity becomes the interval. For example, a weekly appointment with periodicity
            ' 2 on Monday and Wednesday gives FREQ=WEEKLY;INTERVAL=2;BYDAY=MO,WE.
            If _RendezVous.IsRecurring Then
                Dim _ReccurencePattern As New DDay.iCal.RecurrencePattern
                _ReccurencePattern.Interval = _RendezVous.RecurrenceInfo.Periodicity
                Select Case _RendezVous.RecurrenceInfo.Type
                    Case DevExpress.XtraScheduler.RecurrenceType.Daily
                        _ReccurencePattern.Frequency = FrequencyType.Daily

                    Case DevExpress.XtraScheduler.RecurrenceType.Monthly
                        _ReccurencePattern.Frequency = FrequencyType.Monthly
                        ' With no week of the month, the rule repeats on a day number. For
                        ' example, DayNumber 15 gives BYMONTHDAY=15. Otherwise a weekday set is
                        ' combined with the week position.
                        If _RendezVous.RecurrenceInfo.WeekOfMonth = DevExpress.XtraScheduler.WeekOfMonth.None Then
                            _ReccurencePattern.ByMonthDay.Add(_RendezVous.RecurrenceInfo.DayNumber)
                        Else
                            ' This Select matches exact WeekDays values. A combination other than
                            ' WorkDays, EveryDay or WeekendDays, such as Monday plus Friday, adds
                            ' no BYDAY entry.
                            Select Case _RendezVous.RecurrenceInfo.WeekDays
                                Case WeekDays.Sunday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Sunday))
                                Case WeekDays.Monday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Monday))
                                Case WeekDays.Tuesday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Tuesday))
                                Case WeekDays.Wednesday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Wednesday))
                                Case WeekDays.Thursday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Thursday))
                                Case WeekDays.WorkDays
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Monday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Tuesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Wednesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Thursday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Friday))
                                Case WeekDays.EveryDay
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Monday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Tuesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Wednesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Thursday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Friday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Saturday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Sunday))
                                Case WeekDays.Friday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Friday))
                                Case WeekDays.Saturday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Saturday))
                                Case WeekDays.WeekendDays
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Saturday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Sunday))
                            End Select
                            ' Called after the ByDay entries are added, passing the appointment's
                            ' week position in the month.
                            AjouterSemaineDuMois(_ReccurencePattern, _RendezVous.RecurrenceInfo.WeekOfMonth)
                        End If

                    Case DevExpress.XtraScheduler.RecurrenceType.Weekly
                        _ReccurencePattern.Frequency = FrequencyType.Weekly
                        ' Weekly rules test each day bit on its own, so any combination works. For
                        ' example, Monday plus Friday adds two BYDAY entries, MO and FR.
                        If (_RendezVous.RecurrenceInfo.WeekDays And WeekDays.Monday) = WeekDays.Monday OrElse _RendezVous.RecurrenceInfo.WeekDays = WeekDays.Monday Then
                            _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Monday))
                        End If
                        If (_RendezVous.RecurrenceInfo.WeekDays And WeekDays.Tuesday) = WeekDays.Tuesday OrElse _RendezVous.RecurrenceInfo.WeekDays = WeekDays.Tuesday Then
                            _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Tuesday))
                        End If
                        If (_RendezVous.RecurrenceInfo.WeekDays And WeekDays.Wednesday) = WeekDays.Wednesday OrElse _RendezVous.RecurrenceInfo.WeekDays = WeekDays.Wednesday Then
                            _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Wednesday))
                        End If
                        If (_RendezVous.RecurrenceInfo.WeekDays And WeekDays.Thursday) = WeekDays.Thursday OrElse _RendezVous.RecurrenceInfo.WeekDays = WeekDays.Thursday Then
                            _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Thursday))
                        End If
                        If (_RendezVous.RecurrenceInfo.WeekDays And WeekDays.Friday) = WeekDays.Friday OrElse _RendezVous.RecurrenceInfo.WeekDays = WeekDays.Friday Then
                            _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Friday))
                        End If
                        If (_RendezVous.RecurrenceInfo.WeekDays And WeekDays.Saturday) = WeekDays.Saturday OrElse _RendezVous.RecurrenceInfo.WeekDays = WeekDays.Saturday Then
                            _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Saturday))
                        End If
                        If (_RendezVous.RecurrenceInfo.WeekDays And WeekDays.Sunday) = WeekDays.Sunday OrElse _RendezVous.RecurrenceInfo.WeekDays = WeekDays.Sunday Then
                            _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Sunday))
                        End If

                    Case DevExpress.XtraScheduler.RecurrenceType.Yearly
                        _ReccurencePattern.Frequency = FrequencyType.Yearly
                        ' Yearly rules set the month in both branches. For example, Month 3 with
                        ' DayNumber 10 gives BYMONTH=3;BYMONTHDAY=10.
                        If _RendezVous.RecurrenceInfo.WeekOfMonth = DevExpress.XtraScheduler.WeekOfMonth.None Then
                            _ReccurencePattern.ByMonthDay.Add(_RendezVous.RecurrenceInfo.DayNumber)
                            _ReccurencePattern.ByMonth.Add(_RendezVous.RecurrenceInfo.Month)
                        Else
                            _ReccurencePattern.ByMonth.Add(_RendezVous.RecurrenceInfo.Month)
                            ' As in the monthly case, only exact single days or the WorkDays,
                            ' WeekendDays and EveryDay sets add BYDAY entries.
                            Select Case _RendezVous.RecurrenceInfo.WeekDays
                                Case WeekDays.Monday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Monday))
                                Case WeekDays.Tuesday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Tuesday))
                                Case WeekDays.Wednesday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Wednesday))
                                Case WeekDays.Thursday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Thursday))
                                Case WeekDays.WorkDays
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Monday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Tuesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Wednesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Thursday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Friday))
                                Case WeekDays.WeekendDays
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Saturday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Sunday))
                                Case WeekDays.Friday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Friday))
                                Case WeekDays.Saturday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Saturday))
                                Case WeekDays.EveryDay
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Monday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Tuesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Wednesday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Thursday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Friday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Saturday))
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Sunday))
                                Case WeekDays.Sunday
                                    _ReccurencePattern.ByDay.Add(New WeekDay(DayOfWeek.Sunday))
                            End Select
                            AjouterSemaineDuMois(_ReccurencePattern, _RendezVous.RecurrenceInfo.WeekOfMonth)
                        End If
                End Select
                ' A count range sets COUNT and an end date sets UNTIL. Any other range sets
                ' neither, so the rule has no end.
                Select Case _RendezVous.RecurrenceInfo.Range
                    Case DevExpress.XtraScheduler.RecurrenceRange.OccurrenceCount
                        _ReccurencePattern.Count = _RendezVous.RecurrenceInfo.OccurrenceCount
                    Case DevExpress.XtraScheduler.RecurrenceRange.EndByDate
                        _ReccurencePattern.Until = _RendezVous.RecurrenceInfo.End
                End Select
                myEvent.RecurrenceRules.Add(_ReccurencePattern)
            End If

            ' Every resource id except the empty resource is copied to the event.
            For Each id In _RendezVous.ResourceIds
                If Not id.Equals(ResourceEmpty.Resource) Then
                    myEvent.Resources.Add(id)
                End If
            Next
            If _RendezVous.HasReminder Then
                ' Each reminder becomes a display alarm whose trigger is the absolute alert time,
                ' not an offset from the start.
                For Each _Reminder In _RendezVous.Reminders
                    Dim myAlarm As New Alarm
                    myAlarm.Summary = _Reminder.Subject
                    myAlarm.Action = AlarmAction.Display
                    myAlarm.Description = _Reminder.Subject
                    Dim myTrigger As New Trigger
                    myTrigger.DateTime = New iCalDateTime(_Reminder.AlertTime)
                    myAlarm.Trigger = myTrigger
                    myEvent.Alarms.Add(myAlarm)
                Next
            End If
            ' A single attendee is added, with the whole ListeDestinataire string as its common
            ' name, marked as a required participant with a reply requested.
            Dim attendee As New DDay.iCal.Attendee
            attendee.ParticipationStatus = "NEEDS-ACTION"
            attendee.RSVP = True
            attendee.Role = "REQ-PARTICIPANT"
            attendee.CommonName = Me.ListeDestinataire
            myEvent.Attendees.Add(attendee)
            Me._Calendrier.Events.Add(myEvent)
            ' Method REQUEST marks the calendar as an invitation to be answered.
            Me._Calendrier.Method = "REQUEST"
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Definir_Calendrier", System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary> Permet de definir l'identifiant du contact associe </summary>
    Public Sub DefinirIdContact(ByVal IdContact_New As Integer)
        Try
            ' The new id is committed at once when a UnitOfWork exists. Any exception, including a
            ' failed commit, is swallowed without a report.
            SetPropertyValue("IdContact", Me._IdContact, IdContact_New)
            If Me.m_UnitOfWork IsNot Nothing Then
                Me.m_UnitOfWork.CommitChanges()
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary> Permet de definir l'identifiant de l'affaire associee </summary>
    Public Sub DefinirIdAffaire(ByVal IdAffaire_New As Integer)
        Try
            ' Same immediate commit and silent failure as DefinirIdContact.
            SetPropertyValue("IdAffaire", Me._IdAffaire, IdAffaire_New)
            If Me.m_UnitOfWork IsNot Nothing Then
                Me.m_UnitOfWork.CommitChanges()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary> Permet de marquer si le contenu (Body) du message Exchange est charge </summary>
    ''' <param name="_Valeur"> TRUE si le corps est charge </param>
    ''' <param name="_Enregistrer"> TRUE pour sauvegarder le changement </param>
    Public Sub SetContenuCharge(ByVal _Valeur As Boolean, Optional ByVal _Enregistrer As Boolean = True)
        Try

            ' Without a UnitOfWork, or with _Enregistrer False, the change stays pending in the
            ' session.
            SetPropertyValue("ContenuCharge", Me._ContenuCharge, _Valeur)

            If _Enregistrer AndAlso (Me.m_UnitOfWork Is Nothing) = False Then

                Me.m_UnitOfWork.CommitChanges()
                ' After the commit, objects changed in the session are reloaded from the database.
                Me.m_UnitOfWork.ReloadChangedObjects()
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SetContenuCharge", System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary> Permet de definir l'identifiant unique du message, si perte </summary>
    Public Sub DefinirMessageID(ByVal _MessageID_New As String)
        ' The new identifier is only marked as changed; it is stored by the next commit.
        SetPropertyValue("MessageID", Me._MessageID, _MessageID_New)
    End Sub

    ''' <summary> Permet de supprimer le message </summary>
    ''' <param name="_ExchangeService"> Service Exchange </param>
    ''' <param name="_Enregistrer"> TRUE pour sauvegarder le changement </param>
    Public Function Supprimer(ByVal _ExchangeService As ExchangeService, Optional ByVal _Enregistrer As Boolean = True) As Boolean
        Try
            ' The local record is deleted only after the mailbox item. MoveToDeletedItems moves
            ' the item to the Deleted Items folder and does not purge it. Any failure is shown
            ' in a dialog and returns False.
            Me.EmailMessage.Delete(Microsoft.Exchange.WebServices.Data.DeleteMode.MoveToDeletedItems)
            ' Marks the record deleted in the session. It leaves the database only when the commit
            ' runs, either here or later when _Enregistrer is False.
            MyBase.Delete()
            If _Enregistrer AndAlso (Me.m_UnitOfWork Is Nothing) = False Then
                Me.m_UnitOfWork.CommitChanges()
            End If

            Return True
        Catch ex As Exception

            Fonctions.MessageErreur(ex.Message, "", "Supprimer", System.Windows.Forms.MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the fetched state so the next caller knows Recuperer_Message_Complet must run again.
    ''' </summary>
    Public Sub RaZ_Recupere()
        Me._EstRecupere = False
    End Sub

    ''' <summary> Permet de deplacer le message dans un nouveau classement </summary>
    ''' <param name="_ClassementNew"> Objet de classement </param>
    ''' <param name="_Enregistrer"> TRUE pour sauvegarder le changement </param>
    Public Function Deplacer(ByVal _ExchangeService As ExchangeService, ByVal _ClassementNew As Folder, Optional ByVal _Enregistrer As Boolean = True) As Boolean
        ' Returns True even when nothing happened because no mail or no target folder was given.
        ' Only exceptions return False.
        Try
            If Me._Email Is Nothing = False Then
                If _ClassementNew Is Nothing = False Then
                    ' Move returns a new item that the mailbox places in the target folder. It is
                    ' loaded and replaces _Email so that later reads and updates act on the moved
                    ' item.
                    Dim _ItemDeplace As Item = Me._Email.Move(_ClassementNew.Id)
                    If _ItemDeplace IsNot Nothing Then
                        _ItemDeplace.Load()
                        Me._Email = CType(_ItemDeplace, Microsoft.Exchange.WebServices.Data.EmailMessage)
                    End If

                    ' Records the folder's display name locally; it is not committed here.
                    Me.Classement = _ClassementNew.DisplayName

                    ' The replaced item has not been through Recuperer_Message_Complet, so the
                    ' fetched state is reset.
                    Me._EstRecupere = False
                End If

            End If
            Return True
        Catch ex As Exception

            Fonctions.MessageErreur(ex.Message, "", "Deplacer", System.Windows.Forms.MessageBoxIcon.Error)
            Return False

        End Try
    End Function

    ''' <summary> Permet de modifier le flag du message </summary>
    ''' <param name="_Valeur"> TRUE si le flag est modifie </param>
    ''' <param name="_Enregistrer"> TRUE pour sauvegarder le changement </param>
    Public Sub SetFlag(ByVal _Valeur As Boolean, Optional ByVal _Enregistrer As Boolean = True)
        ' Only the local flag changes; nothing is sent to the mailbox.
        If _Valeur Then
            SetPropertyValue("Flag", Me._Flag, MyMessage.tTypeFlag.AvecFlag)
        Else
            SetPropertyValue("Flag", Me._Flag, MyMessage.tTypeFlag.SansFlag)
        End If

        If _Enregistrer AndAlso (Me.m_UnitOfWork Is Nothing) = False Then
            Me.m_UnitOfWork.CommitChanges()
        End If
    End Sub

    ''' <summary> Permet de definir si le message est lu </summary>
    ''' <param name="_Lu"> TRUE si le message est lu </param>
    ''' <param name="_Enregistrer"> TRUE pour sauvegarder le changement </param>
    Friend Sub DefinirCommeLu(ByVal _Lu As Boolean, Optional ByVal _Enregistrer As Boolean = False)
        ' Only MessageNonLu and MessageLu are switched; a draft or any other state is left as it
        ' is. EstLu is then set, which also updates the mailbox item when one is attached. By
        ' default nothing is committed.
        Try
            If _Lu Then
                If Me.MessageLu = MyMessage.tEtatMessage.MessageNonLu Then
                    Me.MessageLu = MyMessage.tEtatMessage.MessageLu
                End If
            Else
                If Me.MessageLu = MyMessage.tEtatMessage.MessageLu Then
                    Me.MessageLu = MyMessage.tEtatMessage.MessageNonLu
                End If
            End If

            Me.EstLu = _Lu

            If _Enregistrer AndAlso (Me.m_UnitOfWork Is Nothing) = False Then
                Me.m_UnitOfWork.CommitChanges()
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "", "DefinirCommeLu", System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary> Permet de recuperer le contenu du message </summary>
    ''' <param name="_Mail"> Message Exchange </param>
    Public Sub Recuperer_Message_Complet(ByVal _Mail As Microsoft.Exchange.WebServices.Data.EmailMessage)
        Try

            ' The mail is stored first, so _Email becomes Nothing when _Mail is Nothing, and the
            ' rest is skipped.
            Me._Email = _Mail

            If Me._Email IsNot Nothing Then
                If _Mail.Body.BodyType = BodyType.HTML Then
                    Me._TypeBody = MyMessage.tTypeTexte.Html
                    Me._MessageExchange = _Mail.Body.Text
                ElseIf _Mail.Body.BodyType = BodyType.Text Then
                    Me._TypeBody = MyMessage.tTypeTexte.Texte
                    Me._MessageExchange = _Mail.Body.Text
                Else
                    ' For body types other than HTML and Text, text containing "{\rtf" is
                    ' tagged RTF and anything else is tagged plain text.
                    If _Mail.Body.Text.Contains("{\rtf") Then
                        Me._TypeBody = MyMessage.tTypeTexte.RTF
                        Me._MessageExchange = _Mail.Body
                    Else
                        Me._TypeBody = MyMessage.tTypeTexte.Texte
                        Me._MessageExchange = _Mail.Body
                    End If

                End If

                ' RelatedContent is True when the mail has at least one attachment.
                Me._RelatedContent = (Me._Email.Attachments.Count > 0)

                ' Verifie si le mail contient des pieces jointes
                If Me._Email.Attachments.Count = 0 Then
                    ' With no attachments, SetContenuCharge(True) commits and reloads right away.
                    ' With attachments, ContenuCharge keeps its previous value.
                    Me.SetContenuCharge(True)
                End If

                ' Set last, so it is True only when every step above succeeded.
                Me._EstRecupere = True
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Recuperer_Message_Complet", System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary> Permet de recuperer la liste des pieces jointe du message </summary>
    ''' <param name="strNomClassement"> Nom du classement </param>
    Public Function Recuperer_PJ(Optional ByVal strNomClassement As String = Nothing) As List(Of PiecesJointe)
        Try
            ' Builds one PiecesJointe per attachment, with its name, index, inline flag and
            ' service. The byte array passed is Nothing, so no content is downloaded here. Any
            ' exception returns an empty list.
            Dim _Collection As New List(Of PiecesJointe)
            If strNomClassement IsNot Nothing Then
                If Me._Email.ParentFolderId.FolderName.HasValue Then

                End If
            End If


            If Me._Email.Attachments.Count > 0 Then
                ' The count is read once before the loop and sets the range of indexes passed to
                ' each PiecesJointe.
                Dim _Nb As Integer = Me._Email.Attachments.Count


                If Me._Email.Attachments IsNot Nothing Then
                    For _Boucle As Integer = 0 To _Nb - 1

                        Dim _NomPieceJointe As String = Me._Email.Attachments(_Boucle).Name
                        Dim _Byte() As Byte = Nothing

                        _Collection.Add(New PiecesJointe(_NomPieceJointe, Me._Email, _Boucle, Me.m_ExchangeService, _Byte, Me._Email.Attachments(_Boucle).IsInline))

                    Next
                End If
            End If
            Return _Collection
        Catch ex As Exception
            Return New List(Of PiecesJointe)
        End Try
    End Function

    Public Function Recuperer_ImagesEmbedded(ByVal _CheminDossier As String) As List(Of PiecesJointe)
        ' Writes each inline attachment into _CheminDossier and returns a PiecesJointe with the
        ' file path and ContentId for each. Iterations run in parallel, so the list order need not
        ' follow attachment order. A failure in any iteration ends the loop, and the caught
        ' exception returns an empty list, while files already written remain on disk.
        Try
            Dim _Collection As New List(Of PiecesJointe)

            Parallel.For(0, Me._Email.Attachments.Count, _
            Sub(_Indice)
                If Me._Email.Attachments.Item(_Indice).IsInline Then
                    ' GetFileName keeps only the final name part of the attachment name. Two
                    ' inline attachments with the same name write to the same path.
                    Dim _CheminComplet As String = System.IO.Path.Combine(_CheminDossier, System.IO.Path.GetFileName(Me._Email.Attachments.Item(_Indice).Name))
                    Dim _PJ As FileAttachment = Me._Email.Attachments.Item(_Indice)
                    ' Load downloads the attachment content before Content is read.
                    _PJ.Load()
                    Dim _MyByte() As Byte = Nothing
                    _MyByte = _PJ.Content
                    If _MyByte IsNot Nothing Then
                        Defaut.CreerFichierDepuisByte(_MyByte, _CheminComplet)
                    End If

                    ' List is not thread-safe, so additions from the parallel iterations are
                    ' serialised under this lock.
                    SyncLock _Collection
                        _Collection.Add(New PiecesJointe(_CheminComplet, Me._Email.Attachments.Item(_Indice).ContentId))
                    End SyncLock
                End If
            End Sub)

            Return _Collection
        Catch ex As Exception
            Return New List(Of PiecesJointe)
        End Try
    End Function

End Class

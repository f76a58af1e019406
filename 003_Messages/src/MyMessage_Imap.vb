''' <summary>
''' Represents one mail message stored by XPO in the MESSAGE table, and links the stored row to the
''' live IMAP message fetched through Chilkat. Data enters through Recuperer_Message_Complet, which
''' keeps the Chilkat.Email and picks the body and its type. Calendrier, Recuperer_PJ and
''' Recuperer_ImagesEmbedded then read from that kept email, and Recuperer_PJ also needs the Imap
''' property to be set. Methods that change state go through SetPropertyValue and commit through the
''' constructor's UnitOfWork when there is one. Supprimer and Deplacer also flag and expunge on the
''' server, switching mailboxes and then reselecting the caller's. Internal messages
''' (MessageInterne) skip IMAP: their id, body and retrieval state come from stored fields.
''' </summary>
<DevExpress.Xpo.Persistent("MESSAGE")> _
Public Class MyMessage_Imap
    Inherits DevExpress.Xpo.XPLiteObject

    ''' <summary>
    ''' Title passed to Fonctions.MessageErreur by most error handlers here; Supprimer, Deplacer and
    ''' DefinirCommeLu pass an empty title instead.
    ''' </summary>
    Private Const MSG_TITLE As String = "MyMessage_Imap"

#Region "Constructeurs"

    ''' <summary>
    ''' Leaves m_UnitOfWork as Nothing, so every commit below that checks for a UnitOfWork is
    ''' skipped for objects built this way.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Binds the object to the XPO session and keeps the same UnitOfWork, so methods such as
    ''' DefinirIdContact, SetFlag or Supprimer can commit their own changes.
    ''' </summary>
    Sub New(ByVal _UnitOfWork As DevExpress.Xpo.UnitOfWork)
        MyBase.New(_UnitOfWork)
        m_UnitOfWork = _UnitOfWork
    End Sub

#End Region


#Region "Variables"

    ''' <summary>
    ''' Used only to call CommitChanges; it is Nothing when the parameterless constructor was used.
    ''' </summary>
    Private m_UnitOfWork As DevExpress.Xpo.UnitOfWork
    ''' <summary>
    ''' Set only by Recuperer_Message_Complet. Calendrier, Recuperer_PJ, Recuperer_ImagesEmbedded,
    ''' AppliquerModificationImap and ChilkatMail all read it, so they depend on that call having
    ''' run with a non-null email.
    ''' </summary>
    Private _Email As Chilkat.Email
    ' Variable manipulée par les autres threads.
    ' Elle représente l'actalisation du flag dans IMAP (donc la lecture)
    Private m_Imap As Chilkat.Imap
#End Region

    ''' <summary>
    ''' XPO key. For internal messages MessageID returns this value as the message identifier.
    ''' </summary>
    <DevExpress.Xpo.Key()>
    Public Id As Long
    Public Objet As String
    Private _DateReception As Date
    Private _DateReponse As Date

    Public Importance As Integer
    Public MessageInterne As Boolean
    Public Mail_De As String
    Public Brouillon As Boolean
    Private _Classement As String
    Private _PieceJointe As Boolean
    Public ListeDestinataire As String
    Public ListeDestinataireCc As String
    Public ListeDestinataireCci As String
    ''' <summary>
    ''' Server UID of the message, passed to SetFlag and Copy with the UID switch set to True. After
    ''' a successful copy, Deplacer replaces it with the destination's UIDNEXT.
    ''' </summary>
    Public Uidl As String
    Public LoginA As String  ' le login IMAP de la personne. Il sert aussi à identifier le compte e-mail.
    Public Compte As String  ' le Libellé du compte (nom du compte)
    ''' <summary>
    ''' Set to True only by Recuperer_Message_Complet. It is reset by RaZ_Recupere and by a
    ''' successful copy in Deplacer, and EstRecupere ignores it for internal messages.
    ''' </summary>
    Private _EstRecupere As Boolean = False ' Message est récupéré complètement.

    ''' <summary>
    ''' Body picked from the Chilkat email. Message returns it for non-internal messages, and no
    ''' Persistent attribute maps it.
    ''' </summary>
    Private _MessageImap As String   ' Body du message récupéré directement d'IMAP.
    ''' <summary>
    ''' When not blank, it takes precedence over Mail_De as the sender shown by Expediteur and
    ''' Expediteur_Affiche.
    ''' </summary>
    Public LoginDePlus As String
    Public MailEnvoi As Boolean
    Private _AccuseLecture As Boolean
    Public IdCalendrier As Integer

#Region "Champs à enregistrer en BDD"
    ' Affecter à des champs de la base.
    <DevExpress.Xpo.Persistent("IdAffaire")>
    Private _IdAffaire As Integer = -1
    ''' <summary>
    ''' Both ids default to -1. They are read through read-only properties and changed only by
    ''' DefinirIdContact and DefinirIdAffaire, which commit at once.
    ''' </summary>
    <DevExpress.Xpo.Persistent("IdContact")>
    Private _IdContact As Integer = -1
    <DevExpress.Xpo.Persistent("ContenuCharge")>
    Private _ContenuCharge As Boolean
    ''' <summary>
    ''' Written by DefinirMessageID, which does not commit; MessageID returns "" while this is
    ''' Nothing.
    ''' </summary>
    <DevExpress.Xpo.Persistent("MessageID")>
    Private _MessageID As String
    ' Champ deprecie au profit de MessageLu.
    Private _EstLu As Boolean
    ''' <summary>
    ''' Holds a MyMessage.tEtatMessage value as an integer; the MessageLu property carries the
    ''' persistent mapping.
    ''' </summary>
    Private _MessageLu As Integer
    ''' <summary>
    ''' Holds a MyMessage.tFlag value; the Flag property turns it into a Boolean.
    ''' </summary>
    <DevExpress.Xpo.Persistent("Flag")>
    Private _Flag As Integer
    ''' <summary>
    ''' Body for internal messages. Its "" default means Message returns "" rather than Nothing for
    ''' a new internal message.
    ''' </summary>
    <DevExpress.Xpo.Persistent("Message")>
    Private _Message As String = ""
    ''' <summary>
    ''' Written by Recuperer_Message_Complet together with _MessageImap, so readers know how to
    ''' render Message.
    ''' </summary>
    <DevExpress.Xpo.Persistent("TypeBody")>
    Private _TypeBody As MyMessage.tTypeTexte
    ''' <summary>
    ''' True when the fetched email has related (inline) items; set in Recuperer_Message_Complet.
    ''' </summary>
    <DevExpress.Xpo.Persistent("RelatedContent")>
    Private _RelatedContent As Boolean
#End Region

    ReadOnly Property IdAffaire As Integer
        Get
            Return _IdAffaire
        End Get
    End Property

    ReadOnly Property IdContact As Integer
        Get
            Return _IdContact
        End Get
    End Property

    ReadOnly Property ContenuCharge As Boolean
        Get
            Return _ContenuCharge
        End Get
    End Property

    ''' <summary>
    ''' Chilkat session used by Recuperer_PJ and AppliquerModificationImap. It must be set before
    ''' Recuperer_PJ; if it is Nothing, that call fails and returns an empty list.
    ''' </summary>
    Property Imap As Chilkat.Imap
        Get
            Return m_Imap
        End Get
        Set(ByVal value As Chilkat.Imap)
            m_Imap = value
        End Set
    End Property

    ''' <summary>
    ''' Internal messages return their numeric key, converted implicitly to text (Id 42 gives "42").
    ''' Others return the stored header id, or "" when none was set.
    ''' </summary>
    ReadOnly Property MessageID As String
        Get
            If MessageInterne Then
                Return Id
            ElseIf _MessageID Is Nothing Then
                Return ""
            Else
                Return _MessageID
            End If
        End Get
    End Property

    ''' <summary>
    ''' The setter goes through SetPropertyValue so XPO marks the object as changed; the change is
    ''' saved at the next CommitChanges on the UnitOfWork.
    ''' </summary>
    Property DateReception As Date
        Get
            Return _DateReception
        End Get
        Set(value As Date)
            SetPropertyValue("DateReception", _DateReception, value)
        End Set
    End Property

    Property DateReponse As Date
        Get
            Return _DateReponse
        End Get
        Set(value As Date)
            SetPropertyValue("DateReponse", _DateReponse, value)
        End Set
    End Property

    ''' <summary>
    ''' Combines the legacy boolean with MessageLu. A stored True always wins. When it is False,
    ''' MessageLu decides: MessageNonLu gives False and MessageLu gives True. Any other state, such
    ''' as Brouillon on a draft, falls back to the stored False.
    ''' </summary>
    <DevExpress.Xpo.Persistent("EstLu")>
    Public Property EstLu As Boolean
        Get
            If _EstLu = False Then
                Select Case MessageLu
                    Case MyMessage.tEtatMessage.MessageNonLu
                        Return False
                    Case MyMessage.tEtatMessage.MessageLu
                        Return True
                    Case Else
                        Return _EstLu
                End Select
            Else
                Return _EstLu
            End If
        End Get
        Set(value As Boolean)
            SetPropertyValue("EstLu", _EstLu, value)
        End Set
    End Property

    Property Classement As String
        Get
            Return _Classement
        End Get
        Set(value As String)
            SetPropertyValue("Classement", _Classement, value)
        End Set
    End Property

    ''' <summary>
    ''' Drafts always report Brouillon whatever is stored, so DefinirCommeLu never switches a draft
    ''' between read and unread.
    ''' </summary>
    <DevExpress.Xpo.Persistent("MessageLu")>
    Public Property MessageLu As Integer
        Get
            If Brouillon Then
                Return MyMessage.tEtatMessage.Brouillon
            Else
                Return _MessageLu
            End If
        End Get
        Set(value As Integer)
            SetPropertyValue("MessageLu", _MessageLu, value)
        End Set
    End Property

    ''' <summary>
    ''' Any _Flag value other than tFlag.Inactif counts as flagged.
    ''' </summary>
    ReadOnly Property Flag As Boolean
        Get
            If _Flag = MyMessage.tFlag.Inactif Then
                Return False
            Else
                Return True
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same value as PieceJointe, exposed read-only.
    ''' </summary>
    ReadOnly Property PossedePJ As Boolean
        Get
            Return _PieceJointe
        End Get
    End Property

    Public Property PieceJointe As Boolean
        Get
            Return _PieceJointe
        End Get
        Set(value As Boolean)
            SetPropertyValue("PieceJointe", _PieceJointe, value)
        End Set
    End Property

    ''' <summary>
    ''' A blank or whitespace-only LoginDePlus falls back to Mail_De. For example, LoginDePlus " "
    ''' gives Mail_De, while a non-blank LoginDePlus is returned as is.
    ''' </summary>
    ReadOnly Property Expediteur As String
        Get
            If LoginDePlus IsNot Nothing AndAlso LoginDePlus.Trim() <> "" Then Return LoginDePlus Else Return Mail_De
        End Get
    End Property

    ''' <summary>
    ''' Same rule as Expediteur, written as an XPO criteria expression so it can be used in queries
    ''' and sorting. The getter evaluates it in memory through EvaluateAlias and turns Nothing, or
    ''' any evaluation error, into "".
    ''' </summary>
    <DevExpress.Xpo.PersistentAlias("iif(LoginDePlus is not null AND Trim(LoginDePlus) <> '',LoginDePlus,Mail_De)")>
    ReadOnly Property Expediteur_Affiche As String
        Get
            Try
                Dim value As Object = EvaluateAlias("Expediteur_Affiche")
                If value IsNot Nothing Then
                    Return value.ToString()
                End If
                Return ""
            Catch ex As Exception
                Return ""
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Raw sender address, ignoring LoginDePlus.
    ''' </summary>
    ReadOnly Property Expediteur_Mail As String
        Get
            Return Mail_De
        End Get
    End Property

    ''' <summary>
    ''' Turns Nothing or a whitespace-only list into ""; any other list is returned untrimmed. The
    ''' Cc and Cci properties below follow the same rule.
    ''' </summary>
    ReadOnly Property Destinataire As String
        Get
            If ListeDestinataire Is Nothing OrElse ListeDestinataire.Trim() = "" Then Return "" Else Return ListeDestinataire
        End Get
    End Property

    ReadOnly Property DestinataireCc As String
        Get
            If ListeDestinataireCc Is Nothing OrElse ListeDestinataireCc.Trim() = "" Then Return "" Else Return ListeDestinataireCc
        End Get
    End Property

    ReadOnly Property DestinataireCci As String
        Get
            If ListeDestinataireCci Is Nothing OrElse ListeDestinataireCci.Trim() = "" Then Return "" Else Return ListeDestinataireCci
        End Get
    End Property

    ''' <summary>
    ''' Internal messages count as fully retrieved because their body is already stored.
    ''' </summary>
    ReadOnly Property EstRecupere As Boolean
        Get
            If MessageInterne Then Return True Else Return _EstRecupere
        End Get
    End Property

    ''' <summary>
    ''' Internal messages read the stored body. Others read the body loaded from IMAP, which is
    ''' Nothing until Recuperer_Message_Complet has run with an email.
    ''' </summary>
    ReadOnly Property Message As String
        Get
            If MessageInterne Then Return _Message Else Return _MessageImap
        End Get
    End Property

    ReadOnly Property TypeBody As MyMessage.tTypeTexte
        Get
            Return _TypeBody
        End Get
    End Property

    ReadOnly Property RelatedContent As Boolean
        Get
            Return _RelatedContent
        End Get
    End Property

    Public Property AccuseLecture() As Boolean
        Get
            Return _AccuseLecture
        End Get
        Set(ByVal value As Boolean)
            SetPropertyValue("AccuseLecture", _AccuseLecture, value)
        End Set
    End Property

    ''' <summary>
    ''' Nothing until Recuperer_Message_Complet receives an email.
    ''' </summary>
    ReadOnly Property ChilkatMail As Chilkat.Email
        Get
            Return _Email
        End Get
    End Property

    ''' <summary>
    ''' Sets the "$CALENDRIER_REPONDU" keyword on the server copy when both Imap and the fetched
    ''' email exist, then commits pending XPO changes. Any exception is swallowed, so callers get no
    ''' sign of failure.
    ''' </summary>
    Public Sub AppliquerModificationImap()
        Try
            If m_Imap IsNot Nothing AndAlso _Email IsNot Nothing Then
                ' True makes the GetImapUid value count as a UID rather than a sequence number,
                ' and 1 sets the flag rather than clearing it.
                m_Imap.SetFlag(_Email.GetImapUid(), True, "$CALENDRIER_REPONDU", 1)
            End If

            If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
        Catch ex As Exception

        End Try
    End Sub

    Private _CalendrierRecu As String
    ''' <summary>
    ''' Stores raw calendar text. The Calendrier getter writes the same field when it parses a
    ''' calendar alternative.
    ''' </summary>
    Sub SetCalendrierRecu(ByVal _Calendrier As String)
        _CalendrierRecu = _Calendrier
    End Sub

    Private _Calendrier As DDay.iCal.iCalendar
    ''' <summary>
    ''' Builds the calendar on first use and caches it. It returns the cached calendar if there is
    ''' one; otherwise it scans the email's MIME alternatives for one whose content type contains
    ''' "calendar", parses it with the DDay serializer and caches the first calendar found. It
    ''' returns Nothing when no such part exists, when parsing gives nothing, or when anything
    ''' throws, including when no email has been fetched.
    ''' </summary>
    ReadOnly Property Calendrier As DDay.iCal.iCalendar
        Get
            Try
                If _Calendrier IsNot Nothing Then
                    Return _Calendrier
                End If

                If _Email.NumAlternatives > 0 Then

                    'Parcourir les alternatives à la recherche du calendrier.
                    Dim Calendar_Alternative As Integer = -1
                    ' The loop does not stop at a match, so if two parts are calendars the later
                    ' index wins.
                    For i As Integer = 0 To _Email.NumAlternatives - 1
                        If _Email.GetAlternativeContentType(i).Contains("calendar") Then
                            Calendar_Alternative = i
                        End If

                        If _Email.GetAlternativeContentType(i).Contains("HTML") Then
                        End If

                    Next

                    If Calendar_Alternative >= 0 Then
                        Dim _Body As String = _Email.GetAlternativeBody(Calendar_Alternative)
                        ' The raw iCalendar text is kept before parsing, so it is still there if
                        ' deserialization throws.
                        _CalendrierRecu = _Body

                        Dim Serialiseur As New DDay.iCal.Serialization.iCalendar.iCalendarSerializer
                        Dim iCalString As New IO.StringReader(_Body)
                        Dim Objet As Object = Serialiseur.Deserialize(iCalString)

                        If Objet IsNot Nothing Then
                            ' The serializer's result is treated as a collection, and only its
                            ' first calendar is kept.
                            Dim iCaleldarCollection As DDay.iCal.iCalendarCollection = CType(Objet, DDay.iCal.iCalendarCollection)
                            If iCaleldarCollection.Count > 0 Then
                                _Calendrier = CType(iCaleldarCollection(0), DDay.iCal.iCalendar)
                            End If

                        End If

                        iCalString.Close()
                        iCalString.Dispose()

                    End If
                End If

                Return _Calendrier
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Clears the cache so the next Calendrier read parses the email again.
    ''' </summary>
    Public Sub Vider_Calendrier()
        _Calendrier = Nothing
    End Sub

    ''' <summary>
    ''' Replaces the cache directly, so later Calendrier reads return this object without looking at
    ''' the email.
    ''' </summary>
    Public Sub Definir_Calendrier(_RendezVous As DDay.iCal.iCalendar)
        Try
            _Calendrier = _RendezVous
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Definir_Calendrier", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a scheduler appointment into a new iCalendar holding one event with METHOD REQUEST.
    ''' The new calendar replaces the cache before conversion starts, so a failure partway leaves an
    ''' empty calendar cached. Mapped fields: subject, times, all-day, description, location, busy
    ''' status, recurrence, resources, reminders and one attendee. Errors are shown in a message
    ''' box.
    ''' </summary>
    Public Sub Definir_Calendrier(_RendezVous As DevExpress.XtraScheduler.Appointment)
        Try
            Dim RendezVous As DDay.iCal.Event
            _Calendrier = New DDay.iCal.iCalendar

            RendezVous = New DDay.iCal.Event()
            RendezVous.Summary = _RendezVous.Subject
            RendezVous.DTStart = New DDay.iCal.iCalDateTime(_RendezVous.Start)
            RendezVous.DTEnd = New DDay.iCal.iCalDateTime(_RendezVous.End)
            RendezVous.IsAllDay = _RendezVous.AllDay
            RendezVous.Description = _RendezVous.Description
            RendezVous.Location = _RendezVous.Location

            ' StatusKey 0 to 3 map to FREE, TENTATIVE, OOF and BUSY. Any other key leaves the
            ' property without a value, but it is still added to the event.
            Dim Statut As New DDay.iCal.CalendarProperty("X-MICROSOFT-CDO-BUSYSTATUS")
            Select Case _RendezVous.StatusKey
                Case 0
                    Statut.Value = "FREE"
                Case 1
                    Statut.Value = "TENTATIVE"
                Case 2
                    Statut.Value = "OOF"
                Case 3
                    Statut.Value = "BUSY"
            End Select
            RendezVous.Properties.Add(Statut)

            ' Important pour la planification de la synchronisation sans quoi Google rend tous dans le calendrier avec
            ' la date courante.
            RendezVous.Status = DDay.iCal.EventStatus.Tentative
            ' Last-modified comes from the "DateModif" custom field when it exists, otherwise from
            ' the current time.
            Dim DateModification As Date = Now
            If _RendezVous.CustomFields.Item("DateModif") IsNot Nothing Then
                DateModification = _RendezVous.CustomFields.Item("DateModif")
            End If

            RendezVous.LastModified = New DDay.iCal.iCalDateTime(DateModification)

            ' The organizer is set only when an "Auteur" custom field exists, using its string
            ' form.
            If _RendezVous.CustomFields.Item("Auteur") IsNot Nothing Then
                RendezVous.Organizer = New DDay.iCal.Organizer(_RendezVous.CustomFields.Item("Auteur").ToString())
            End If

            RendezVous.Transparency = DDay.iCal.TransparencyType.Opaque

            RendezVous.Name = "VEVENT"
            ' Permets d'indiquer au système de mailing que c'est un évènement de calendrier.
            ' Si non, ca ne le voit pas comme un évènement.

            If _RendezVous.IsRecurring = True Then
                ' C'est un rendez-vous récurrent
                Dim Recurrence_Iclal As New DDay.iCal.RecurrencePattern

                '---------------------------------------------------------------
                ' Propriétés de base
                ' Interval
                Recurrence_Iclal.Interval = _RendezVous.RecurrenceInfo.Periodicity

                '----------------------------------------------------------------------
                ' Propriétés de périodicités
                ' Type de périodicité
                Select Case _RendezVous.RecurrenceInfo.Type

                    Case DevExpress.XtraScheduler.RecurrenceType.Daily
                        Recurrence_Iclal.Frequency = DDay.iCal.FrequencyType.Daily
                        ' Period prises en compte par Recurrence_Iclal.Interval

                    Case DevExpress.XtraScheduler.RecurrenceType.Monthly
                        ' Monthly: with no week-of-month, the rule is a fixed day of the month, so
                        ' DayNumber 15 gives BYMONTHDAY=15. Otherwise weekdays are added, plus a
                        ' week position from AjouterSemaineDuMois.
                        Recurrence_Iclal.Frequency = DDay.iCal.FrequencyType.Monthly

                        If _RendezVous.RecurrenceInfo.WeekOfMonth = DevExpress.XtraScheduler.WeekOfMonth.None Then
                            Recurrence_Iclal.ByMonthDay.Add(_RendezVous.RecurrenceInfo.DayNumber)
                        Else : ' Par semaine
                            ' WeekDays is matched as a whole value. Single days and the WorkDays,
                            ' WeekendDays and EveryDay groups add BYDAY entries; any other
                            ' combination adds none.
                            Select Case _RendezVous.RecurrenceInfo.WeekDays
                                Case DevExpress.XtraScheduler.WeekDays.Monday

                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                Case DevExpress.XtraScheduler.WeekDays.Tuesday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                Case DevExpress.XtraScheduler.WeekDays.Wednesday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                Case DevExpress.XtraScheduler.WeekDays.Thursday

                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                Case DevExpress.XtraScheduler.WeekDays.Sunday

                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                Case DevExpress.XtraScheduler.WeekDays.WorkDays
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                Case DevExpress.XtraScheduler.WeekDays.WeekendDays
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                Case DevExpress.XtraScheduler.WeekDays.Friday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                Case DevExpress.XtraScheduler.WeekDays.Saturday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                Case DevExpress.XtraScheduler.WeekDays.EveryDay
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                            End Select

                            ' Numéro de la semaine dans le mois.
                            AjouterSemaineDuMois(Recurrence_Iclal, _RendezVous.RecurrenceInfo.WeekOfMonth)
                        End If

                    Case DevExpress.XtraScheduler.RecurrenceType.Weekly
                        ' Weekly: each day is tested as a bit of the WeekDays flags, so
                        ' combinations work. For example, Monday plus Friday adds MO and FR.
                        Recurrence_Iclal.Frequency = DDay.iCal.FrequencyType.Weekly

                        If (_RendezVous.RecurrenceInfo.WeekDays And DevExpress.XtraScheduler.WeekDays.Monday) = DevExpress.XtraScheduler.WeekDays.Monday OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Monday Then
                            Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                        End If

                        If (_RendezVous.RecurrenceInfo.WeekDays And DevExpress.XtraScheduler.WeekDays.Tuesday) = DevExpress.XtraScheduler.WeekDays.Tuesday OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Tuesday Then
                            Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                        End If

                        If (_RendezVous.RecurrenceInfo.WeekDays And DevExpress.XtraScheduler.WeekDays.Wednesday) = DevExpress.XtraScheduler.WeekDays.Wednesday OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Wednesday Then
                            Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                        End If

                        If (_RendezVous.RecurrenceInfo.WeekDays And DevExpress.XtraScheduler.WeekDays.Thursday) = DevExpress.XtraScheduler.WeekDays.Thursday OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Thursday Then
                            Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                        End If

                        If (_RendezVous.RecurrenceInfo.WeekDays And DevExpress.XtraScheduler.WeekDays.Friday) = DevExpress.XtraScheduler.WeekDays.Friday OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Friday Then
                            Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                        End If

                        If (_RendezVous.RecurrenceInfo.WeekDays And DevExpress.XtraScheduler.WeekDays.Saturday) = DevExpress.XtraScheduler.WeekDays.Saturday OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Saturday Then
                            Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                        End If

                        If (_RendezVous.RecurrenceInfo.WeekDays And DevExpress.XtraScheduler.WeekDays.Sunday) = DevExpress.XtraScheduler.WeekDays.Sunday OrElse _RendezVous.RecurrenceInfo.WeekDays = DevExpress.XtraScheduler.WeekDays.Sunday Then
                            Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                        End If

                    Case DevExpress.XtraScheduler.RecurrenceType.Yearly
                        ' Yearly: with no week-of-month, Month and DayNumber give a fixed date
                        ' (Month 3 and DayNumber 10 give every 10 March). Otherwise the month is
                        ' combined with weekdays and a week position.
                        Recurrence_Iclal.Frequency = DDay.iCal.FrequencyType.Yearly

                        If _RendezVous.RecurrenceInfo.WeekOfMonth = DevExpress.XtraScheduler.WeekOfMonth.None Then
                            Recurrence_Iclal.ByMonthDay.Add(_RendezVous.RecurrenceInfo.DayNumber)
                            Recurrence_Iclal.ByMonth.Add(_RendezVous.RecurrenceInfo.Month)
                        Else : ' Par semaine
                            Recurrence_Iclal.ByMonth.Add(_RendezVous.RecurrenceInfo.Month)
                            Select Case _RendezVous.RecurrenceInfo.WeekDays
                                Case DevExpress.XtraScheduler.WeekDays.Monday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                Case DevExpress.XtraScheduler.WeekDays.Tuesday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                Case DevExpress.XtraScheduler.WeekDays.Wednesday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                Case DevExpress.XtraScheduler.WeekDays.Thursday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                Case DevExpress.XtraScheduler.WeekDays.Sunday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                Case DevExpress.XtraScheduler.WeekDays.WorkDays
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                Case DevExpress.XtraScheduler.WeekDays.WeekendDays
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                                Case DevExpress.XtraScheduler.WeekDays.Friday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                Case DevExpress.XtraScheduler.WeekDays.Saturday
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                Case DevExpress.XtraScheduler.WeekDays.EveryDay
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Monday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Tuesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Wednesday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Thursday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Friday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Saturday))
                                    Recurrence_Iclal.ByDay.Add(New DDay.iCal.WeekDay(DayOfWeek.Sunday))
                            End Select

                            ' Numéro de la semaine dans le mois.
                            AjouterSemaineDuMois(Recurrence_Iclal, _RendezVous.RecurrenceInfo.WeekOfMonth)
                        End If
                End Select

                ' Gestion des dates d'arrêt de la périodicité.
                Select Case _RendezVous.RecurrenceInfo.Range
                    ' OccurrenceCount sets COUNT and EndByDate sets UNTIL. Any other range sets
                    ' neither, so the rule has no end.
                    Case DevExpress.XtraScheduler.RecurrenceRange.OccurrenceCount
                        ' Définir nombre d'occurence.
                        Recurrence_Iclal.Count = _RendezVous.RecurrenceInfo.OccurrenceCount

                    Case DevExpress.XtraScheduler.RecurrenceRange.EndByDate
                        'Date d'arrêt de la périodicité.
                        Recurrence_Iclal.Until = _RendezVous.RecurrenceInfo.End

                End Select

                ' The rule is attached only for recurring appointments.
                RendezVous.RecurrenceRules.Add(Recurrence_Iclal)

            End If

            Dim item As Object
            ' Copies each resource id except the scheduler's empty-resource placeholder.
            For Each item In _RendezVous.ResourceIds
                If Not item.Equals(DevExpress.XtraScheduler.ResourceEmpty.Resource) Then
                    RendezVous.Resources.Add(item)

                End If

            Next

            ' Each reminder becomes a display alarm that fires at its absolute AlertTime, not at
            ' an offset from the start.
            If _RendezVous.HasReminder Then
                Dim Reminder As DevExpress.XtraScheduler.Reminder
                For Each Reminder In _RendezVous.Reminders
                    Dim _Alarme As New DDay.iCal.Alarm
                    _Alarme.Summary = Reminder.Subject
                    _Alarme.Action = DDay.iCal.AlarmAction.Display
                    _Alarme.Description = Reminder.Subject

                    Dim _Trigger As New DDay.iCal.Trigger
                    _Trigger.DateTime = New DDay.iCal.iCalDateTime(Reminder.AlertTime)

                    _Alarme.Trigger = _Trigger
                    RendezVous.Alarms.Add(_Alarme)

                Next

            End If

            ' Invités
            Dim _Attendee As New DDay.iCal.Attendee
            ' One required attendee is added, with the whole ListeDestinataire string as its
            ' common name, RSVP requested and status NEEDS-ACTION.
            _Attendee.ParticipationStatus = "NEEDS-ACTION"
            _Attendee.RSVP = True
            _Attendee.Role = "REQ-PARTICIPANT"
            _Attendee.CommonName = ListeDestinataire
            RendezVous.Attendees.Add(_Attendee)


            _Calendrier.Events.Add(RendezVous)
            ' METHOD REQUEST marks the calendar as an invitation.
            _Calendrier.Method = "REQUEST"

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Definir_Calendrier", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try

    End Sub

    ''' <summary>
    ''' Permets de définir l'IdClient/Prospect Id associé à cet e-mail (Peut-être vide pour absence de lien).
    ''' UnitOfWork est utilisé pour modifier des données en BD mais c'est lui qui fait le commit via CommitChange.
    ''' (Pas de SetPropertyValue dans le process parent)
    ''' </summary>
    ''' <param name="IdContact_New"></param>
    Public Sub DefinirIdContact(ByVal IdContact_New As Integer)
        ' Commits at once when a UnitOfWork is attached; without one, the change stays pending on
        ' the object.
        SetPropertyValue("IdContact", _IdContact, IdContact_New)

        If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
    End Sub

    ''' <summary>
    ''' Same pattern as DefinirIdContact, with no exception handling, so commit errors reach the
    ''' caller.
    ''' </summary>
    Public Sub DefinirIdAffaire(ByVal IdAffaire_New As Integer)
        SetPropertyValue("IdAffaire", _IdAffaire, IdAffaire_New)

        If m_UnitOfWork IsNot Nothing Then m_UnitOfWork.CommitChanges()
    End Sub

    ''' <summary>
    ''' Passing False for _Enregistrer lets callers group this change with others before one later
    ''' commit. Errors are shown, not rethrown.
    ''' </summary>
    Public Sub SetContenuCharge(_Valeur As Boolean, Optional _Enregistrer As Boolean = True)
        Try
            SetPropertyValue("ContenuCharge", _ContenuCharge, _Valeur)

            If _Enregistrer AndAlso m_UnitOfWork IsNot Nothing Then
                m_UnitOfWork.CommitChanges()
            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "SetContenuCharge", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the change but never commits; it is saved by the next CommitChanges on the UnitOfWork.
    ''' </summary>
    Public Sub DefinirMessageID(ByVal _MessageID_New As String)
        SetPropertyValue("MessageID", _MessageID, _MessageID_New)
    End Sub

    ''' <summary>
    ''' Flags the message for deletion on the server by UID in its own folder (Classement),
    ''' reselects the previous mailbox and deletes the XPO object. When _Enregistrer is True it also
    ''' commits and expunges. With False, both the database delete and the expunge are left to the
    ''' caller, so several deletions can share one commit and one expunge. On any exception it shows
    ''' the error and returns False.
    ''' </summary>
    Public Function Supprimer(_Imap As Chilkat.Imap, Optional _Enregistrer As Boolean = True) As Boolean
        Try

            ' Si on est sur un mailbox différente que celle du message, on change le chemin puis on masque le message.
            Dim MailBox_Default As String = _Imap.SelectedMailbox
            If _Imap.SelectedMailbox <> _Classement Then
                _Imap.SelectMailbox(_Classement)
            End If

            ' True means Uidl is a UID, and 1 sets the flag.
            _Imap.SetFlag(Uidl, True, "DELETED", 1)

            If _Imap.SelectedMailbox <> MailBox_Default Then
                _Imap.SelectMailbox(MailBox_Default)
            End If

            ' Marks the persistent object for deletion in its session; the row is removed at the
            ' commit.
            Delete()

            ' Expunge removes every message flagged for deletion in the mailbox selected at that
            ' moment, not just this one.
            If _Enregistrer Then
                If m_UnitOfWork IsNot Nothing Then
                    m_UnitOfWork.CommitChanges()
                End If

                ' Supprime physiquement tous les messages marqués pour suppression.
                _Imap.Expunge()
            End If
            Return True
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "", "Supprimer", System.Windows.Forms.MessageBoxIcon.Hand)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Makes EstRecupere report False for non-internal messages until Recuperer_Message_Complet
    ''' runs again; the body and email are kept.
    ''' </summary>
    Public Sub RaZ_Recupere()
        _EstRecupere = False
    End Sub

    ''' <summary>
    ''' Déplace le message dans IMAP et met à jour le champ 'Classement'
    ''' </summary>
    ''' <param name="_ClassementNew"></param>
    ''' <returns></returns>
    Public Function Deplacer(_Imap As Chilkat.Imap, ByVal _ClassementNew As String, Optional _Enregistrer As Boolean = True) As Boolean
        ' Internal messages only get a new Classement, and this branch commits nothing even when
        ' _Enregistrer is True. For IMAP messages, the message is copied into the target folder,
        ' the original is flagged for deletion, and the local UID and folder are updated; then it
        ' commits, expunges and reselects the caller's mailbox.
        Try
            If MessageInterne Then
                Classement = _ClassementNew

            Else : ' mail Imap normal
                ' The caller's selection, reselected at the end.
                Dim MailBox_Default As String = _Imap.SelectedMailbox

                ' Temporaire - UIDNEXT - il faut que _UidlNew soit à jour pour pouvoir l'utiliser.
                _Imap.SelectMailbox(_ClassementNew)
                ' The destination is selected first so UidNext refers to it. Read before the copy,
                ' it is the UID the copy is expected to get: UIDNEXT 120 means the copy becomes
                ' UID 120.
                Dim _UidlNew As Integer = _Imap.UidNext

                ' On va sur le classement qu'il faut si différent.
                If _Imap.SelectedMailbox <> _Classement Then
                    _Imap.SelectMailbox(_Classement)
                End If

                Dim _MessageIds As New Chilkat.MessageSet

                ' The copy is by UID. Only when it succeeds is the original flagged and the local
                ' state updated; a failed copy leaves the message in place, but the commit and
                ' expunge below still run.
                If _Imap.Copy(Uidl, True, _ClassementNew) Then
                    ' Masquage du message à partir de son id.
                    _Imap.SetFlag(Uidl, True, "DELETED", 1)
                    ' Uidl is a String, so the integer is converted implicitly.
                    Uidl = _UidlNew ' Le nouvel id IMAP est celui-ci.
                    Classement = _ClassementNew
                    ' Pour forcer l'injection dans Xpo car avec l'absence d'id imap, skipRead est mis à True à tord.
                    _EstRecupere = False
                End If

                ' _Enregistrer False leaves both the commit and the expunge to the caller, as in
                ' Supprimer.
                If _Enregistrer Then
                    If m_UnitOfWork IsNot Nothing Then
                        m_UnitOfWork.CommitChanges()
                    End If

                    ' Supprime physiquement tous les messages marqués pour suppression.
                    _Imap.Expunge()
                End If

                If _Imap.SelectedMailbox <> MailBox_Default Then
                    _Imap.SelectMailbox(MailBox_Default)
                End If
            End If
            ' Returns True whatever Copy returned; only an exception gives False.
            Return True

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "", "Deplacer", System.Windows.Forms.MessageBoxIcon.Hand)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Changes only the local Flag column, with no IMAP call, and commits by default.
    ''' </summary>
    Public Sub SetFlag(_Valeur As Boolean, Optional _Enregistrer As Boolean = True)
        If _Valeur Then
            SetPropertyValue("Flag", _Flag, MyMessage.tFlag.Actif)
        Else
            SetPropertyValue("Flag", _Flag, MyMessage.tFlag.Inactif)
        End If

        If _Enregistrer AndAlso m_UnitOfWork IsNot Nothing Then
            m_UnitOfWork.CommitChanges()
        End If
    End Sub

    ''' <summary>
    ''' Moves MessageLu between MessageNonLu and MessageLu only from the opposite state, so drafts
    ''' and other states stay as they are; the legacy EstLu is then set to match. It works on the
    ''' database only and does not commit by default, unlike SetFlag and SetContenuCharge.
    ''' </summary>
    Friend Sub DefinirCommeLu(_Lu As Boolean, Optional _Enregistrer As Boolean = False)
        Try
            If _Lu Then
                If MessageLu = MyMessage.tEtatMessage.MessageNonLu Then
                    ' Si pas lu, on passe à lu
                    MessageLu = MyMessage.tEtatMessage.MessageLu
                End If
            Else
                If MessageLu = MyMessage.tEtatMessage.MessageLu Then
                    MessageLu = MyMessage.tEtatMessage.MessageNonLu
                End If
            End If

            ' Set whatever the state, so even a draft gets the legacy flag.
            EstLu = _Lu

            If _Enregistrer AndAlso m_UnitOfWork IsNot Nothing Then
                m_UnitOfWork.CommitChanges()
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, "", "DefinirCommeLu", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try
    End Sub


    ''' <summary>
    ''' Récupérer le message un à un. Récupération directe via IMAP, non stocké en local.
    ''' </summary>
    Public Sub Recuperer_Message_Complet(_Mail As Chilkat.Email)
        Try
            ' The email is stored first, so ChilkatMail and Calendrier see it even if body
            ' extraction throws. Passing Nothing clears it and leaves the other fields as they
            ' were.
            _Email = _Mail

            If _Email IsNot Nothing Then
                ' The body is chosen in this order: HTML, then plain text, then the raw Body. The
                ' raw Body is tagged RTF only if it contains "{\rtf".
                If _Mail.HasHtmlBody Then
                    _TypeBody = MyMessage.tTypeTexte.Html
                    _MessageImap = _Mail.GetHtmlBody
                Else
                    If _Mail.HasPlainTextBody Then
                        _TypeBody = MyMessage.tTypeTexte.Texte
                        _MessageImap = _Mail.GetPlainTextBody()
                    Else
                        If _Mail.Body.Contains("{\rtf") Then
                            _TypeBody = MyMessage.tTypeTexte.RTF
                            _MessageImap = _Mail.Body
                        Else
                            _TypeBody = MyMessage.tTypeTexte.Texte
                            _MessageImap = _Mail.Body
                        End If
                    End If
                End If

                ' Records whether there are inline parts; Recuperer_ImagesEmbedded works on those
                ' same items.
                _RelatedContent = _Email.NumRelatedItems > 0

                ' With no related items, ContenuCharge is set and committed at once.
                If _Email.NumRelatedItems = 0 Then
                    ' Si pas d'attachement, contenu chargé égal à true pour accélérer les chargements.
                    SetContenuCharge(True, True)
                End If

                ' Marked as retrieved only when every step above succeeded; an exception leaves
                ' EstRecupere unchanged.
                _EstRecupere = True
            End If

        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Recuperer_Message_Complet", System.Windows.Forms.MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Récupérer la liste des pièces jointes.
    ''' </summary>
    Public Function Recuperer_PJ() As List(Of PiecesJointe)
        ' Builds one PiecesJointe for each attachment counted by the Imap session, with filename
        ' and index but no data (a null byte array and False), so loading the content is left to
        ' PiecesJointe. It needs Imap and the fetched email; any exception gives an empty list.
        Try
            Dim ListePJ As New List(Of PiecesJointe)
            Dim _NumAttachments As Integer = m_Imap.GetMailNumAttach(_Email)
            If _NumAttachments > 0 Then
                ' Mémoriser le classement courant pour ne pas le modifier. Pas utile car l'index est imatérial par rapport au dossier en cours.
                Dim _DefaultMailBox As String = m_Imap.SelectedMailbox

                ' The message's folder is selected for the loop, and the caller's selection is
                ' restored afterwards.
                If _DefaultMailBox <> _Classement Then m_Imap.SelectMailbox(_Classement)

                For i As Integer = 0 To _NumAttachments - 1
                    Dim _NameAttach As String = m_Imap.GetMailAttachFilename(_Email, i)
                    Dim _DatasAttachment() As Byte = Nothing

                    ListePJ.Add(New PiecesJointe(_NameAttach, _Email, i, m_Imap, _DatasAttachment, False))

                Next

                If m_Imap.SelectedMailbox <> _DefaultMailBox Then m_Imap.SelectMailbox(_DefaultMailBox)

            End If

            Return ListePJ
        Catch ex As Exception
            Return New List(Of PiecesJointe)
        End Try

    End Function


    ''' <summary>
    ''' Il y a un risque que deux images soient enregistrées sous le même nom. Mais comme elles sont copiée dans un dossier temporaire,
    ''' cela devrait suffire.
    ''' La gestion est celle avec Lotus qui permet de gérer des URL sécurisées (https) sans obligation de Proxy.
    ''' </summary>
    ''' <param name="_CheminDossier"></param>
    ''' <returns></returns>
    Public Function Recuperer_ImagesEmbedded(ByVal _CheminDossier As String) As List(Of PiecesJointe)
        ' Saves each related (inline) item of the fetched email into _CheminDossier in parallel.
        ' It returns one PiecesJointe per saved file, carrying its content id. The list order
        ' follows completion, not item index. An exception from any worker, or before the loop,
        ' returns an empty list.
        Try
            Dim ListeImagesEmbedded As New List(Of PiecesJointe)

            ' Guards List.Add, which is not thread-safe, while the workers run at the same time.
            Dim Lock_PJ As New Object
            Threading.Tasks.Parallel.For(0, _Email.NumRelatedItems,
                                         Sub(_Indice)

                                             ' Only the file-name part of the related name is
                                             ' kept, so "img/logo.png" is saved as logo.png
                                             ' directly in the folder.
                                             Dim _NomRelatif As String = _Email.GetRelatedFilename(_Indice)
                                             Dim _NomCourt As String = System.IO.Path.GetFileName(_NomRelatif)
                                             Dim _NomFichier_ As String = System.IO.Path.Combine(_CheminDossier, _NomCourt)

                                             ' Skips an item whose target path resolves outside
                                             ' the folder; when the related name is empty, the
                                             ' check is not applied.
                                             If Not String.IsNullOrEmpty(_NomRelatif) AndAlso Not EstDansDossier(_CheminDossier, _NomFichier_) Then Return
                                             ' Renames the related item to its short name so
                                             ' SaveRelatedItem writes it directly in the folder
                                             ' rather than under a subpath.
                                             If _NomCourt <> _NomRelatif Then _Email.SetRelatedFilename(_Indice, _NomCourt)

                                             _Email.SaveRelatedItem(_Indice, _CheminDossier)
                                             Dim item As New PiecesJointe(_NomFichier_, _Email.GetRelatedContentID(_Indice))
                                             SyncLock Lock_PJ
                                                 ListeImagesEmbedded.Add(item)
                                             End SyncLock

                                         End Sub)
            Return ListeImagesEmbedded

        Catch ex As Exception
            Return New List(Of PiecesJointe)
        End Try
    End Function

    ''' <summary>
    ''' Resolves both paths to absolute form and compares prefixes, ignoring case. An empty folder
    ''' means the current directory. The trailing separator stops a sibling such as C:\tmpX\a from
    ''' matching the root C:\tmp.
    ''' </summary>
    Private Shared Function EstDansDossier(ByVal _Dossier As String, ByVal _Chemin As String) As Boolean
        Dim _Racine As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(_Dossier), ".", _Dossier))
        If Not _Racine.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString()) Then _Racine &= System.IO.Path.DirectorySeparatorChar
        Return System.IO.Path.GetFullPath(_Chemin).StartsWith(_Racine, StringComparison.OrdinalIgnoreCase)
    End Function

End Class

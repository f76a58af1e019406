' Stand-in for DevExpress.XtraScheduler (not served): the scheduler storage bound to a DataTable through
' its mappings, its appointments (reminders, recurrence, custom fields), the scheduler control's update
' lock and the iCalendar export that the calendar sync calls. An appointment of a bound storage reads and
' writes its DataRow; the storage's RecurrenceInfo and ReminderInfo columns hold this stand-in's own
' forms (an XML element of the recurrence's fields, the reminder's time before start). The iCalendar
' text is written here: the served Ical.Net can't be used on net48 (its netstandard2.0 build needs
' Portable.System.DateTimeOnly, which is not served).
Imports System.IO

Namespace DevExpress.XtraScheduler

    ''' <summary>
    ''' DevExpress also has Occurrence, ChangedOccurrence and DeletedOccurrence (2 to 4), which this
    ''' stub lacks. A Type column holding 2 to 4 therefore gives an unnamed value here, and
    ''' IsRecurring is False for it.
    ''' </summary>
    Public Enum AppointmentType
        Normal = 0
        Pattern = 1
    End Enum

    Public Enum RecurrenceType
        Daily
        Weekly
        Monthly
        Yearly
        Minutely
        Hourly
    End Enum

    Public Enum RecurrenceRange
        NoEndDate
        OccurrenceCount
        EndByDate
    End Enum

    <Flags>
    Public Enum WeekDays
        Sunday = 1
        Monday = 2
        Tuesday = 4
        Wednesday = 8
        Thursday = 16
        Friday = 32
        Saturday = 64
        WeekendDays = 65
        WorkDays = 62
        EveryDay = 127
    End Enum

    Public Enum WeekOfMonth
        None = 0
        First = 1
        Second = 2
        Third = 3
        Fourth = 4
        Last = 5
    End Enum

    Partial Public Class Reminder
        Public Property TimeBeforeStart As TimeSpan = TimeSpan.FromMinutes(15)
    End Class

    Partial Public Class Resource
        Public Shared ReadOnly Empty As New Resource
        Public Property Id As Object = Nothing
    End Class

    ''' <summary>A series' rule; Parse reads the form kept in the storage's RecurrenceInfo column.</summary>
    Partial Public Class RecurrenceInfo
        Public Property Type As RecurrenceType = RecurrenceType.Daily
        Public Property Periodicity As Integer = 1
        Public Property Range As RecurrenceRange = RecurrenceRange.NoEndDate
        Public Property OccurrenceCount As Integer = 1
        Public Property Start As Date
        Public Property [End] As Date
        Public Property WeekDays As WeekDays = WeekDays.Monday
        Public Property WeekOfMonth As WeekOfMonth = WeekOfMonth.None
        Public Property DayNumber As Integer = 1
        Public Property Month As Integer = 1

        Public Shared Function Parse(ByVal xml As String) As RecurrenceInfo
            Dim x As XElement = XElement.Parse(xml)
            Dim r As New RecurrenceInfo
            r.Type = CType([Enum].Parse(GetType(RecurrenceType), CStr(x.Attribute("Type"))), RecurrenceType)
            r.Periodicity = CInt(x.Attribute("Periodicity"))
            r.Range = CType([Enum].Parse(GetType(RecurrenceRange), CStr(x.Attribute("Range"))), RecurrenceRange)
            r.OccurrenceCount = CInt(x.Attribute("OccurrenceCount"))
            r.Start = Date.Parse(CStr(x.Attribute("Start")), Globalization.CultureInfo.InvariantCulture)
            r.End = Date.Parse(CStr(x.Attribute("End")), Globalization.CultureInfo.InvariantCulture)
            r.WeekDays = CType(CInt(x.Attribute("WeekDays")), WeekDays)
            r.WeekOfMonth = CType([Enum].Parse(GetType(WeekOfMonth), CStr(x.Attribute("WeekOfMonth"))), WeekOfMonth)
            r.DayNumber = CInt(x.Attribute("DayNumber"))
            r.Month = CInt(x.Attribute("Month"))
            Return r
        End Function

        ''' <summary>The RFC 5545 RRULE value of the rule.</summary>
        Public Function ToRRule() As String
            Dim jours As String = String.Join(",", {WeekDays.Monday, WeekDays.Tuesday, WeekDays.Wednesday, WeekDays.Thursday, WeekDays.Friday, WeekDays.Saturday, WeekDays.Sunday}.
                Where(Function(d) (Me.WeekDays And d) = d).Select(Function(d) d.ToString().Substring(0, 2).ToUpperInvariant()))
            Dim rang As String = If(WeekOfMonth = WeekOfMonth.Last, "-1", CInt(WeekOfMonth).ToString())
            Dim s As String = "FREQ=" & Type.ToString().ToUpperInvariant() & ";INTERVAL=" & Periodicity
            Select Case Type
                Case RecurrenceType.Weekly : s &= ";BYDAY=" & jours
                Case RecurrenceType.Monthly, RecurrenceType.Yearly
                    If Type = RecurrenceType.Yearly Then s &= ";BYMONTH=" & Month
                    s &= If(WeekOfMonth = WeekOfMonth.None, ";BYMONTHDAY=" & DayNumber, ";BYDAY=" & String.Join(",", jours.Split(","c).Select(Function(j) rang & j)))
            End Select
            If Range = RecurrenceRange.OccurrenceCount Then s &= ";COUNT=" & OccurrenceCount
            If Range = RecurrenceRange.EndByDate Then s &= ";UNTIL=" & [End].ToString("yyyyMMdd'T'HHmmss")
            Return s
        End Function
    End Class

    ''' <summary>Storage column names of the appointments' fields.</summary>
    Partial Public Class AppointmentMappingInfo
        Public Property Start As String
        Public Property [End] As String
        Public Property Subject As String
        Public Property Description As String
        Public Property Location As String
        Public Property AllDay As String
        Public Property Label As String
        Public Property Status As String
        Public Property Type As String
        Public Property ResourceId As String
        Public Property RecurrenceInfo As String
        Public Property ReminderInfo As String
    End Class

    Partial Public Class AppointmentCustomFieldMapping
        Public Sub New(ByVal name As String, ByVal member As String)
            Me.Name = name : Me.Member = member
        End Sub
        Public Property Name As String
        Public Property Member As String
    End Class

    Public Class AppointmentCustomFieldMappingCollection
        Inherits List(Of AppointmentCustomFieldMapping)
    End Class

    ''' <summary>Custom fields: the mapped columns of the appointment's row, else values of its own.</summary>
    Public Class CustomFieldCollection
        Private ReadOnly mApt As Appointment
        Private ReadOnly mValeurs As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        Friend Sub New(ByVal apt As Appointment)
            mApt = apt
        End Sub
        Default Public Property Item(ByVal name As String) As Object
            Get
                Dim colonne As String = mApt.Colonne(name, True)
                If colonne IsNot Nothing Then Return mApt.Row(colonne)
                Dim v As Object = Nothing
                If mValeurs.TryGetValue(name, v) Then Return v
                Return DBNull.Value
            End Get
            Set(ByVal value As Object)
                Dim colonne As String = mApt.Colonne(name, True)
                If colonne IsNot Nothing Then mApt.Row(colonne) = If(value, DBNull.Value) Else mValeurs(name) = value
            End Set
        End Property
    End Class

    Partial Public Class Appointment
        Friend Storage As SchedulerStorage
        Friend Row As DataRow
        Private ReadOnly mValeurs As New Dictionary(Of String, Object)
        Private mReminders As ReminderCollection

        Public Sub New(ByVal type As AppointmentType)
            mValeurs("Type") = CInt(type)
            CustomFields = New CustomFieldCollection(Me)
        End Sub

        ''' <summary>The row's column mapped to a field, when the appointment is bound.</summary>
        Friend Function Colonne(ByVal champ As String, Optional ByVal personnalise As Boolean = False) As String
            If Row Is Nothing OrElse Storage Is Nothing Then Return Nothing
            If personnalise Then
                Dim m As AppointmentCustomFieldMapping = Storage.Appointments.CustomFieldMappings.FirstOrDefault(Function(c) String.Equals(c.Name, champ, StringComparison.OrdinalIgnoreCase))
                Return If(m Is Nothing, Nothing, m.Member)
            End If
            Dim nom As String = CStr(GetType(AppointmentMappingInfo).GetProperty(champ).GetValue(Storage.Appointments.Mappings, Nothing))
            Return If(String.IsNullOrEmpty(nom), Nothing, nom)
        End Function

        Private Function Lire(ByVal champ As String) As Object
            Dim c As String = Colonne(champ)
            Dim v As Object = Nothing
            If c IsNot Nothing Then v = Row(c) Else mValeurs.TryGetValue(champ, v)
            Return If(v Is DBNull.Value, Nothing, v)
        End Function

        Private Sub Ecrire(ByVal champ As String, ByVal valeur As Object)
            Dim c As String = Colonne(champ)
            If c IsNot Nothing Then Row(c) = If(valeur, DBNull.Value) Else mValeurs(champ) = valeur
        End Sub

        Public ReadOnly Property Type As AppointmentType
            Get
                Return CType(If(Lire("Type"), 0), AppointmentType)
            End Get
        End Property
        Public Property Subject As String
            Get
                Return If(CStr(Lire("Subject")), "")
            End Get
            Set(ByVal value As String)
                Ecrire("Subject", value)
            End Set
        End Property
        Public Property Description As String
            Get
                Return If(CStr(Lire("Description")), "")
            End Get
            Set(ByVal value As String)
                Ecrire("Description", value)
            End Set
        End Property
        Public Property Location As String
            Get
                Return If(CStr(Lire("Location")), "")
            End Get
            Set(ByVal value As String)
                Ecrire("Location", value)
            End Set
        End Property
        Public Property Start As Date
            Get
                Return CDate(If(Lire("Start"), Date.MinValue))
            End Get
            Set(ByVal value As Date)
                Ecrire("Start", value)
            End Set
        End Property
        Public Property [End] As Date
            Get
                Return CDate(If(Lire("End"), Date.MinValue))
            End Get
            Set(ByVal value As Date)
                Ecrire("End", value)
            End Set
        End Property
        Public Property AllDay As Boolean
            Get
                Return CBool(If(Lire("AllDay"), False))
            End Get
            Set(ByVal value As Boolean)
                Ecrire("AllDay", value)
            End Set
        End Property
        Public Property LabelId As Integer
            Get
                Return CInt(If(Lire("Label"), 0))
            End Get
            Set(ByVal value As Integer)
                Ecrire("Label", value)
            End Set
        End Property
        Public Property StatusId As Integer
            Get
                Return CInt(If(Lire("Status"), 0))
            End Get
            Set(ByVal value As Integer)
                Ecrire("Status", value)
            End Set
        End Property
        Public Property ResourceId As Object
            Get
                Return If(Lire("ResourceId"), Resource.Empty.Id)
            End Get
            Set(ByVal value As Object)
                Ecrire("ResourceId", value)
            End Set
        End Property
        Public ReadOnly Property ResourceIds As List(Of Object)
            Get
                ' A new list is built on each read, so adding to it changes nothing stored.
                ' DevExpress's ResourceIds is the appointment's own collection, and ids added to
                ' it are kept.
                Return If(ResourceId Is Nothing, New List(Of Object), New List(Of Object) From {ResourceId})
            End Get
        End Property
        Public ReadOnly Property CustomFields As CustomFieldCollection

        Public ReadOnly Property RecurrenceInfo As RecurrenceInfo
            Get
                ' The rule is parsed anew from the column on every read, so setting fields of the
                ' returned object is not stored. In DevExpress, a pattern's RecurrenceInfo is the
                ' appointment's own, and changes to it are kept.
                Dim x As String = CStr(Lire("RecurrenceInfo"))
                Return If(String.IsNullOrEmpty(x), Nothing, RecurrenceInfo.Parse(x))
            End Get
        End Property

        ''' <summary>The reminders; those of a bound appointment are kept in its ReminderInfo column.</summary>
        Public ReadOnly Property Reminders As ReminderCollection
            Get
                If mReminders Is Nothing Then
                    Dim x As String = CStr(Lire("ReminderInfo"))
                    ' Only one reminder is kept. The column holds its TimeBeforeStart as TimeSpan
                    ' text (15 minutes gives "00:15:00"), not the reminders XML that DevExpress
                    ' keeps there. EcrireRappels writes back mReminders(0) alone, or Nothing when
                    ' the collection is empty.
                    mReminders = New ReminderCollection(Me, If(String.IsNullOrEmpty(x), Nothing, New Reminder With {.TimeBeforeStart = TimeSpan.Parse(x)}))
                End If
                Return mReminders
            End Get
        End Property

        Friend Sub EcrireRappels()
            Ecrire("ReminderInfo", If(mReminders.Count = 0, Nothing, mReminders(0).TimeBeforeStart.ToString()))
        End Sub

        Public ReadOnly Property IsRecurring As Boolean
            Get
                Return Type = AppointmentType.Pattern
            End Get
        End Property
        Public ReadOnly Property HasReminder As Boolean
            Get
                Return Reminders.Count > 0
            End Get
        End Property
        Public ReadOnly Property Reminder As Reminder
            Get
                Return Reminders.FirstOrDefault()
            End Get
        End Property
        Public Function CreateNewReminder() As Reminder
            Return New Reminder
        End Function
        ''' <summary>
        ''' The storage argument is ignored, and the appointment's own row is returned, which is
        ''' Nothing while the appointment is unbound. DevExpress returns the row bound to the
        ''' appointment in the storage passed.
        ''' </summary>
        Public Function GetRow(ByVal storage As SchedulerStorage) As DataRow
            Return Row
        End Function

        ''' <summary>Binds the appointment to a new row of the storage's table (its values go with it).</summary>
        Friend Sub Lier(ByVal storage As SchedulerStorage, ByVal table As DataTable)
            Me.Storage = storage
            If table Is Nothing Then Return
            Dim r As DataRow = table.NewRow()
            Row = r
            For Each kv As KeyValuePair(Of String, Object) In mValeurs.ToList()
                If Colonne(kv.Key) IsNot Nothing Then r(Colonne(kv.Key)) = If(kv.Value, DBNull.Value)
            Next
            table.Rows.Add(r)
            mReminders = Nothing
        End Sub

        Public Sub Delete()
            If Row IsNot Nothing Then
                Row.Delete()
            ElseIf Storage IsNot Nothing Then
                Storage.Appointments.Items.Remove(Me)
            End If
        End Sub

    End Class

    ''' <summary>An appointment's reminders; a change is written back to its ReminderInfo column.</summary>
    Public Class ReminderCollection
        Inherits System.Collections.ObjectModel.Collection(Of Reminder)
        Private ReadOnly mApt As Appointment
        Friend Sub New(ByVal apt As Appointment, ByVal premier As Reminder)
            If premier IsNot Nothing Then Items.Add(premier)
            mApt = apt
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Reminder)
            MyBase.InsertItem(index, item)
            mApt.EcrireRappels()
        End Sub
        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            mApt.EcrireRappels()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            mApt.EcrireRappels()
        End Sub
    End Class

    Public Class AppointmentBaseCollection
        Inherits List(Of Appointment)
    End Class

    Public Class AppointmentCollection
        Inherits List(Of Appointment)
    End Class

    Partial Public Class AppointmentStorage
        Private ReadOnly mStorage As SchedulerStorage
        Private mSource As DataTable
        Private mItems As New AppointmentCollection
        Private mAJour As Boolean = True

        Friend Sub New(ByVal storage As SchedulerStorage)
            mStorage = storage
        End Sub

        Public ReadOnly Property Mappings As New AppointmentMappingInfo
        Public ReadOnly Property CustomFieldMappings As New AppointmentCustomFieldMappingCollection

        ''' <summary>The DataTable the appointments are read from and written to.</summary>
        Public Property DataSource As Object
            Get
                Return mSource
            End Get
            Set(ByVal value As Object)
                If mSource IsNot Nothing Then
                    RemoveHandler mSource.RowChanged, AddressOf SourceModifiee
                    RemoveHandler mSource.RowDeleted, AddressOf SourceModifiee
                    RemoveHandler mSource.TableCleared, AddressOf SourceVidee
                End If
                ' Only a DataTable is taken here. Any other source fails the cast, and Nothing
                ' fails when the handlers are attached. DevExpress accepts other list sources and
                ' Nothing.
                mSource = CType(value, DataTable)
                AddHandler mSource.RowChanged, AddressOf SourceModifiee
                AddHandler mSource.RowDeleted, AddressOf SourceModifiee
                AddHandler mSource.TableCleared, AddressOf SourceVidee
                mAJour = False
            End Set
        End Property

        Private Sub SourceModifiee(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            If e.Action <> DataRowAction.Change Then mAJour = False
        End Sub

        Private Sub SourceVidee(ByVal sender As Object, ByVal e As DataTableClearEventArgs)
            mAJour = False
        End Sub

        ''' <summary>The appointments: one per live row of the bound table.</summary>
        Public ReadOnly Property Items As AppointmentCollection
            Get
                If Not mAJour AndAlso mSource IsNot Nothing Then
                    Dim anciens As Dictionary(Of DataRow, Appointment) = mItems.Where(Function(a) a.Row IsNot Nothing).ToDictionary(Function(a) a.Row)
                    Dim l As New AppointmentCollection
                    For Each r As DataRow In mSource.Rows
                        If r.RowState = DataRowState.Deleted OrElse r.RowState = DataRowState.Detached Then Continue For
                        Dim a As Appointment = Nothing
                        If Not anciens.TryGetValue(r, a) Then a = New Appointment(AppointmentType.Normal) With {.Storage = mStorage, .Row = r}
                        l.Add(a)
                    Next
                    mItems = l
                    mAJour = True
                End If
                Return mItems
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function Add(ByVal apt As Appointment) As Integer
            Dim l As AppointmentCollection = Items
            apt.Lier(mStorage, mSource)
            l.Add(apt)
            mStorage.SignalerAjout(apt)
            Return l.Count - 1
        End Function
    End Class

    Partial Public Class SchedulerStorage
        Inherits System.ComponentModel.Component
        Public Sub New()
            Appointments = New AppointmentStorage(Me)
        End Sub
        Public ReadOnly Property Appointments As AppointmentStorage
        Public Function CreateAppointment(ByVal type As AppointmentType) As Appointment
            Return New Appointment(type) With {.Storage = Me}
        End Function
        ''' <summary>Raised once appointments are added, so that the host saves their rows (and gets their keys) at once.</summary>
        Public Event AppointmentsInserted As PersistentObjectsEventHandler
        Friend Sub SignalerAjout(ByVal apt As Appointment)
            RaiseEvent AppointmentsInserted(Me, New PersistentObjectsEventArgs(apt))
        End Sub
    End Class

    Public Class PersistentObjectsEventArgs
        Inherits EventArgs
        Public ReadOnly Property Objects As New List(Of Object)
        Public Sub New(ByVal ParamArray objets() As Object)
            Objects.AddRange(objets)
        End Sub
    End Class

    Public Delegate Sub PersistentObjectsEventHandler(ByVal sender As Object, ByVal e As PersistentObjectsEventArgs)

    Partial Public Class SchedulerControl
        Inherits System.Windows.Forms.Control
        ''' <summary>
        ''' Only a nesting count is kept, since this control shows no appointments, unlike
        ''' DevExpress's scheduler. EndUpdate just repaints once the count is back to zero, and an
        ''' EndUpdate with no matching BeginUpdate leaves the count at zero.
        ''' </summary>
        Private mVerrous As Integer
        Public Sub BeginUpdate()
            mVerrous += 1
        End Sub
        Public Sub EndUpdate()
            If mVerrous > 0 Then mVerrous -= 1
            If mVerrous = 0 Then Invalidate()
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.iCalendar.Native

    Public Class iCalendarWriter
        Friend ReadOnly Sortie As TextWriter
        Public Sub New(ByVal writer As TextWriter)
            Sortie = writer
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.iCalendar.Components

    ''' <summary>One property line of an iCalendar component (NAME[;params]:value).</summary>
    Public Class iCalendarPropertyBase
        Public Property Name As String
        Public Property Value As String
        Public Sub WriteToStream(ByVal writer As Native.iCalendarWriter)
            writer.Sortie.Write(Name & ":" & Value & vbCrLf)
        End Sub
    End Class

    Public Class iCalendarProperty(Of T)
        Public Property Value As T
    End Class

    Public Class VEvent
        Public ReadOnly Property Start As New iCalendarProperty(Of String)
        Public ReadOnly Property [End] As New iCalendarProperty(Of String)
        Public ReadOnly Property UniqueIdentifier As New iCalendarProperty(Of String)
        Public ReadOnly Property RecurrenceRules As New List(Of iCalendarProperty(Of iCalendarPropertyBase))
        Public ReadOnly Property Lignes As New List(Of iCalendarPropertyBase)
        Public Property IsPattern As Boolean
        Public Sub WriteToStream(ByVal writer As Native.iCalendarWriter)
            writer.Sortie.Write("BEGIN:VEVENT" & vbCrLf)
            For Each l As iCalendarPropertyBase In Lignes
                l.WriteToStream(writer)
            Next
            writer.Sortie.Write("END:VEVENT" & vbCrLf)
        End Sub
    End Class

    Public Class VCalendar
        Public ReadOnly Property Events As New List(Of VEvent)
    End Class

End Namespace

Namespace DevExpress.XtraScheduler.iCalendar

    Public Class iCalendarStructureCreatedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Calendars As New List(Of Components.VCalendar)
    End Class

    Public Delegate Sub iCalendarStructureCreatedEventHandler(ByVal sender As Object, ByVal e As iCalendarStructureCreatedEventArgs)

    ''' <summary>Writes the appointments as one VCALENDAR: each a VEVENT (start, end, uid, summary, rule).</summary>
    Public Class iCalendarExporter
        Private ReadOnly mAppointments As AppointmentBaseCollection
        Public Event CalendarStructureCreated As iCalendarStructureCreatedEventHandler
        ''' <summary>
        ''' The storage argument is ignored: only the appointments passed in are exported, and their
        ''' rows are read through each appointment.
        ''' </summary>
        Public Sub New(ByVal storage As SchedulerStorage, ByVal appointments As AppointmentBaseCollection)
            mAppointments = appointments
        End Sub
        Public Sub Export(ByVal stream As Stream)
            Dim e As New iCalendarStructureCreatedEventArgs
            Dim cal As New Components.VCalendar
            For Each apt As Appointment In mAppointments
                Dim ev As New Components.VEvent With {.IsPattern = apt.IsRecurring}
                Dim fmt As String = If(apt.AllDay, "yyyyMMdd", "yyyyMMdd'T'HHmmss")
                Dim prefixe As String = If(apt.AllDay, ";VALUE=DATE", "")
                ev.Start.Value = apt.Start.ToString(fmt)
                ev.End.Value = apt.End.ToString(fmt)
                ev.UniqueIdentifier.Value = Guid.NewGuid().ToString()
                ' Only DTSTART, DTEND, RRULE, UID and SUMMARY are written, so an appointment's
                ' Description and Location are not exported. DevExpress's exporter writes them as
                ' DESCRIPTION and LOCATION.
                ev.Lignes.Add(New Components.iCalendarPropertyBase With {.Name = "DTSTART" & prefixe, .Value = ev.Start.Value})
                ev.Lignes.Add(New Components.iCalendarPropertyBase With {.Name = "DTEND" & prefixe, .Value = ev.End.Value})
                If apt.IsRecurring AndAlso apt.RecurrenceInfo IsNot Nothing Then
                    Dim regle As New Components.iCalendarPropertyBase With {.Name = "RRULE", .Value = apt.RecurrenceInfo.ToRRule()}
                    ev.RecurrenceRules.Add(New Components.iCalendarProperty(Of Components.iCalendarPropertyBase) With {.Value = regle})
                    ev.Lignes.Add(regle)
                End If
                ev.Lignes.Add(New Components.iCalendarPropertyBase With {.Name = "UID", .Value = ev.UniqueIdentifier.Value})
                ev.Lignes.Add(New Components.iCalendarPropertyBase With {.Name = "SUMMARY", .Value = apt.Subject})
                cal.Events.Add(ev)
            Next
            e.Calendars.Add(cal)
            ' Handlers run after every line has been built, and the output comes only from each
            ' VEvent's Lignes. A handler must therefore change Lignes: setting Start, End,
            ' UniqueIdentifier or RecurrenceRules at this point has no effect on the text. In
            ' DevExpress, those properties are what gets written.
            RaiseEvent CalendarStructureCreated(Me, e)
            Dim w As New StreamWriter(stream)
            w.Write("BEGIN:VCALENDAR" & vbCrLf & "VERSION:2.0" & vbCrLf)
            For Each ev As Components.VEvent In cal.Events
                ev.WriteToStream(New Native.iCalendarWriter(w))
            Next
            w.Write("END:VCALENDAR" & vbCrLf)
            w.Flush()
        End Sub
    End Class

End Namespace

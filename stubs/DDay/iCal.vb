' Stand-in for DDay.iCal (an iCalendar library, not served): the calendar, event, attendee, recurrence and alarm
' objects that 003_Messages uses, with a serializer that reads and writes the iCalendar text format (RFC 5545:
' folded lines, parameters, escaped text, UTC, TZID and local date-times, RRULE).
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace DDay.iCal

    Public Enum FrequencyType
        None = 0
        Secondly = 1
        Minutely = 2
        Hourly = 3
        Daily = 4
        Weekly = 5
        Monthly = 6
        Yearly = 7
    End Enum

    Public Enum EventStatus
        Tentative = 0
        Confirmed = 1
        Cancelled = 2
    End Enum

    Public Enum TransparencyType
        Opaque = 0
        Transparent = 1
    End Enum

    Public Enum AlarmAction
        Audio = 0
        Display = 1
        Email = 2
        Procedure = 3
    End Enum

    ''' <summary>A date-time value (local unless IsUniversalTime).</summary>
    Public Class iCalDateTime
        Public Sub New()
        End Sub
        Public Sub New(value As Date)
            Me.Value = value
            IsUniversalTime = value.Kind = DateTimeKind.Utc
        End Sub
        Public Sub New(other As iCalDateTime)
            Me.New(other.Value)
            HasTime = other.HasTime
        End Sub
        Public Property Value As Date
        Public Property IsUniversalTime As Boolean
        Public Property HasTime As Boolean = True
        Public Property TZID As String
        Public ReadOnly Property Local As Date
            Get
                Return If(IsUniversalTime, Value.ToLocalTime, Value)
            End Get
        End Property
        Public ReadOnly Property [Date] As Date
            Get
                Return Local.Date
            End Get
        End Property
        Public ReadOnly Property Hour As Integer
            Get
                Return Local.Hour
            End Get
        End Property
        Public ReadOnly Property Minute As Integer
            Get
                Return Local.Minute
            End Get
        End Property
        Public Shared Widening Operator CType(d As Date) As iCalDateTime
            Return New iCalDateTime(d)
        End Operator
        Public Shared Widening Operator CType(d As iCalDateTime) As Date
            Return If(d Is Nothing, Date.MinValue, d.Local)
        End Operator
        Public Overrides Function ToString() As String
            Return Local.ToString()
        End Function
        Public Overloads Function ToString(format As String) As String
            Return Local.ToString(format)
        End Function
    End Class

    ''' <summary>A property with its name, value and parameters.</summary>
    Public Class CalendarProperty
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
        Public Property Name As String = ""
        Public Property Value As Object
        Public ReadOnly Property Parameters As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    Public Class WeekDay
        Public Sub New()
        End Sub
        Public Sub New(day As DayOfWeek)
            DayOfWeek = day
            Offset = Integer.MinValue
        End Sub
        Public Sub New(day As DayOfWeek, offset As Integer)
            DayOfWeek = day
            Me.Offset = offset
        End Sub
        Public Property DayOfWeek As DayOfWeek
        ''' <summary>The occurrence in the month (1, 2, -1...); Integer.MinValue for none.</summary>
        Public Property Offset As Integer = Integer.MinValue
    End Class

    Public Class RecurrencePattern
        Public Sub New()
        End Sub
        Public Sub New(frequency As FrequencyType, interval As Integer)
            Me.Frequency = frequency
            Me.Interval = interval
        End Sub
        Public Property Frequency As FrequencyType
        Public Property Interval As Integer = 1
        Public Property Count As Integer = Integer.MinValue
        Public Property Until As Date = Date.MinValue
        Public Property ByDay As New List(Of WeekDay)
        Public Property ByMonth As New List(Of Integer)
        Public Property ByMonthDay As New List(Of Integer)
        Public Property ByWeekNo As New List(Of Integer)
        Public Property BySetPosition As New List(Of Integer)
    End Class

    Public Class Person
        Public Sub New()
        End Sub
        Public Sub New(value As String)
            Me.Value = If(value Is Nothing, Nothing, If(value.Contains(":"), value, "mailto:" & value))
        End Sub
        ''' <summary>The address as a URI ("mailto:a@b").</summary>
        Public Property Value As String
        Public Property CommonName As String
        Public ReadOnly Property Parameters As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    Public Class Organizer
        Inherits Person
        Public Sub New()
        End Sub
        Public Sub New(value As String)
            MyBase.New(value)
        End Sub
    End Class

    Public Class Attendee
        Inherits Person
        Public Sub New()
        End Sub
        Public Sub New(value As String)
            MyBase.New(value)
        End Sub
        ''' <summary>PARTSTAT; RFC 5545's default is NEEDS-ACTION.</summary>
        Public Property ParticipationStatus As String = "NEEDS-ACTION"
        Public Property RSVP As Boolean
        Public Property Role As String
        ''' <summary>
        ''' Type is neither read from CUTYPE nor written in this stub, unlike DDay.iCal, where it
        ''' maps to the CUTYPE parameter.
        ''' </summary>
        Public Property Type As String
    End Class

    Public Class Trigger
        Public Property DateTime As iCalDateTime
    End Class

    Public Class Alarm
        Public Property Action As AlarmAction = AlarmAction.Display
        Public Property Summary As String
        Public Property Description As String
        Public Property Trigger As Trigger
    End Class

    ''' <summary>An event (VEVENT).</summary>
    Public Class [Event]
        Public Property UID As String = Guid.NewGuid.ToString
        Public Property Summary As String
        Public Property Description As String
        Public Property Location As String
        Public Property DTStart As iCalDateTime
        Public Property DTEnd As iCalDateTime
        Public Property Created As iCalDateTime
        Public Property LastModified As iCalDateTime
        Public Property DTStamp As iCalDateTime = New iCalDateTime(Date.UtcNow)
        Public Property IsAllDay As Boolean
        Public Property Priority As Integer
        Public Property Sequence As Integer
        Public Property Status As EventStatus = EventStatus.Confirmed
        Public Property Transparency As TransparencyType = TransparencyType.Opaque
        Public Property Organizer As Organizer
        Public ReadOnly Property Attendees As New List(Of Attendee)
        Public ReadOnly Property RecurrenceRules As New List(Of RecurrencePattern)
        Public ReadOnly Property Resources As New List(Of String)
        Public ReadOnly Property Alarms As New List(Of Alarm)
        Public ReadOnly Property Properties As New List(Of CalendarProperty)

        Public Property Name As String = "VEVENT"

        Public Property Start As iCalDateTime
            Get
                Return DTStart
            End Get
            Set(value As iCalDateTime)
                DTStart = value
            End Set
        End Property

        Public Property [End] As iCalDateTime
            Get
                Return DTEnd
            End Get
            Set(value As iCalDateTime)
                DTEnd = value
            End Set
        End Property
    End Class

    ''' <summary>A calendar (VCALENDAR): its method and events.</summary>
    Public Class iCalendar
        Public Property Method As String
        Public Property Version As String = "2.0"
        Public Property ProductID As String = "-//Messages//Messages//FR"
        Public ReadOnly Property Events As New List(Of [Event])
        Public ReadOnly Property Properties As New List(Of CalendarProperty)
    End Class

    Public Class iCalendarCollection
        Inherits List(Of iCalendar)
    End Class

End Namespace

Namespace DDay.iCal.Serialization.iCalendar

    ''' <summary>Reads and writes the iCalendar text format.</summary>
    Public Class iCalendarSerializer
        Private ReadOnly m_Calendar As DDay.iCal.iCalendar

        Public Sub New()
        End Sub
        Public Sub New(calendar As DDay.iCal.iCalendar)
            m_Calendar = calendar
        End Sub

        ' ---- writing ----

        Public Function SerializeToString() As String
            Return SerializeToString(m_Calendar)
        End Function

        Public Function SerializeToString(calendar As DDay.iCal.iCalendar) As String
            Dim sb As New StringBuilder
            Dim w = Sub(line As String) Fold(sb, line)
            w("BEGIN:VCALENDAR")
            w("VERSION:" & calendar.Version)
            w("PRODID:" & calendar.ProductID)
            If Not String.IsNullOrEmpty(calendar.Method) Then w("METHOD:" & calendar.Method)
            For Each p In calendar.Properties
                w(PropertyLine(p))
            Next
            For Each e In calendar.Events
                w("BEGIN:VEVENT")
                w("UID:" & Escape(e.UID))
                w("DTSTAMP:" & FormatDate(e.DTStamp, False))
                ' DTSTART and DTEND are always written as UTC, or as a bare date for all-day
                ' events, and any TZID on the value is dropped. DDay.iCal instead writes the TZID
                ' parameter with that zone's local time.
                If e.DTStart IsNot Nothing Then w(DateLine("DTSTART", e.DTStart, e.IsAllDay))
                If e.DTEnd IsNot Nothing Then w(DateLine("DTEND", e.DTEnd, e.IsAllDay))
                If e.Created IsNot Nothing Then w("CREATED:" & FormatDate(e.Created, False))
                If e.LastModified IsNot Nothing Then w("LAST-MODIFIED:" & FormatDate(e.LastModified, False))
                If e.Summary IsNot Nothing Then w("SUMMARY:" & Escape(e.Summary))
                If e.Description IsNot Nothing Then w("DESCRIPTION:" & Escape(e.Description))
                If e.Location IsNot Nothing Then w("LOCATION:" & Escape(e.Location))
                w("STATUS:" & e.Status.ToString.ToUpperInvariant)
                w("TRANSP:" & e.Transparency.ToString.ToUpperInvariant)
                If e.Priority <> 0 Then w("PRIORITY:" & e.Priority)
                w("SEQUENCE:" & e.Sequence)
                If e.Organizer IsNot Nothing Then w(PersonLine("ORGANIZER", e.Organizer, Nothing))
                For Each a In e.Attendees
                    w(PersonLine("ATTENDEE", a, a))
                Next
                For Each r In e.RecurrenceRules
                    w("RRULE:" & RuleText(r))
                Next
                If e.Resources.Count > 0 Then w("RESOURCES:" & String.Join(",", e.Resources.Select(AddressOf Escape)))
                For Each p In e.Properties.Where(Function(x) x.Name <> "UID") ' the UID read is kept there too, for RecuperePropriete
                    w(PropertyLine(p))
                Next
                For Each al In e.Alarms
                    w("BEGIN:VALARM")
                    w("ACTION:" & al.Action.ToString.ToUpperInvariant)
                    If al.Summary IsNot Nothing Then w("SUMMARY:" & Escape(al.Summary))
                    If al.Description IsNot Nothing Then w("DESCRIPTION:" & Escape(al.Description))
                    If al.Trigger IsNot Nothing AndAlso al.Trigger.DateTime IsNot Nothing Then w("TRIGGER;VALUE=DATE-TIME:" & FormatDate(al.Trigger.DateTime, False))
                    w("END:VALARM")
                Next
                w("END:VEVENT")
            Next
            w("END:VCALENDAR")
            Return sb.ToString
        End Function

        Private Shared Sub Fold(sb As StringBuilder, line As String)
            Dim first = True
            While line.Length > 0
                Dim n = Math.Min(line.Length, If(first, 75, 74))
                If Not first Then sb.Append(" "c)
                sb.Append(line, 0, n).Append(vbCrLf)
                line = line.Substring(n)
                first = False
            End While
        End Sub

        Private Shared Function Escape(s As String) As String
            Return s.Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n")
        End Function

        Private Shared Function Unescape(s As String) As String
            Dim sb As New StringBuilder
            Dim i = 0
            While i < s.Length
                If s(i) = "\"c AndAlso i + 1 < s.Length Then
                    Dim c = s(i + 1)
                    sb.Append(If(c = "n"c OrElse c = "N"c, vbLf, c.ToString))
                    i += 2
                Else
                    sb.Append(s(i))
                    i += 1
                End If
            End While
            Return sb.ToString
        End Function

        Private Shared Function FormatDate(d As DDay.iCal.iCalDateTime, dateOnly As Boolean) As String
            If dateOnly Then Return d.Local.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
            Return d.Value.ToUniversalTime.ToString("yyyyMMdd'T'HHmmss'Z'", CultureInfo.InvariantCulture)
        End Function

        Private Shared Function DateLine(name As String, d As DDay.iCal.iCalDateTime, allDay As Boolean) As String
            If allDay Then Return name & ";VALUE=DATE:" & FormatDate(d, True)
            Return name & ":" & FormatDate(d, False)
        End Function

        Private Shared Function PersonLine(name As String, p As DDay.iCal.Person, a As DDay.iCal.Attendee) As String
            Dim sb As New StringBuilder(name)
            If Not String.IsNullOrEmpty(p.CommonName) Then sb.Append(";CN=""").Append(p.CommonName.Replace("""", "'")).Append("""")
            If a IsNot Nothing Then
                If Not String.IsNullOrEmpty(a.Role) Then sb.Append(";ROLE=").Append(a.Role)
                If Not String.IsNullOrEmpty(a.ParticipationStatus) Then sb.Append(";PARTSTAT=").Append(a.ParticipationStatus)
                If a.RSVP Then sb.Append(";RSVP=TRUE")
            End If
            Return sb.Append(":").Append(If(p.Value, "")).ToString
        End Function

        Private Shared Function PropertyLine(p As DDay.iCal.CalendarProperty) As String
            Dim sb As New StringBuilder(p.Name)
            For Each kv In p.Parameters
                sb.Append(";").Append(kv.Key).Append("=").Append(kv.Value)
            Next
            Return sb.Append(":").Append(Escape(If(p.Value?.ToString, ""))).ToString
        End Function

        Private Shared ReadOnly s_Days As String() = {"SU", "MO", "TU", "WE", "TH", "FR", "SA"}

        Private Shared Function RuleText(r As DDay.iCal.RecurrencePattern) As String
            Dim parts As New List(Of String) From {"FREQ=" & r.Frequency.ToString.ToUpperInvariant}
            If r.Interval > 1 Then parts.Add("INTERVAL=" & r.Interval)
            If r.Count > 0 AndAlso r.Count <> Integer.MinValue Then parts.Add("COUNT=" & r.Count)
            If r.Until > Date.MinValue Then parts.Add("UNTIL=" & r.Until.ToUniversalTime.ToString("yyyyMMdd'T'HHmmss'Z'", CultureInfo.InvariantCulture))
            If r.ByDay.Count > 0 Then parts.Add("BYDAY=" & String.Join(",", r.ByDay.Select(Function(d) If(d.Offset = Integer.MinValue, "", d.Offset.ToString) & s_Days(d.DayOfWeek))))
            If r.ByMonthDay.Count > 0 Then parts.Add("BYMONTHDAY=" & String.Join(",", r.ByMonthDay))
            If r.ByMonth.Count > 0 Then parts.Add("BYMONTH=" & String.Join(",", r.ByMonth))
            If r.ByWeekNo.Count > 0 Then parts.Add("BYWEEKNO=" & String.Join(",", r.ByWeekNo))
            If r.BySetPosition.Count > 0 Then parts.Add("BYSETPOS=" & String.Join(",", r.BySetPosition))
            Return String.Join(";", parts)
        End Function

        ' ---- reading ----

        Private Class Line
            Public Name As String
            Public Params As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Public Value As String
        End Class

        ''' <summary>Reads every VCALENDAR of the text; an iCalendarCollection (Nothing when there is none).</summary>
        Public Function Deserialize(reader As TextReader) As Object
            Dim lines = Unfold(reader.ReadToEnd)
            Dim result As New DDay.iCal.iCalendarCollection
            Dim cal As DDay.iCal.iCalendar = Nothing
            Dim ev As DDay.iCal.Event = Nothing
            Dim al As DDay.iCal.Alarm = Nothing
            For Each raw In lines
                Dim l = Parse(raw)
                If l Is Nothing Then Continue For
                ' Only VCALENDAR, VEVENT and VALARM are recognised. Lines of any other component,
                ' such as VTIMEZONE or VTODO, land in the enclosing event's or calendar's
                ' Properties, and their nested BEGIN/END lines are dropped, whereas DDay.iCal
                ' parses them as components of their own.
                Select Case l.Name
                    Case "BEGIN"
                        Select Case l.Value.ToUpperInvariant
                            Case "VCALENDAR" : cal = New DDay.iCal.iCalendar
                            Case "VEVENT" : ev = New DDay.iCal.Event With {.UID = Nothing}
                            Case "VALARM" : al = New DDay.iCal.Alarm
                        End Select
                    Case "END"
                        Select Case l.Value.ToUpperInvariant
                            Case "VCALENDAR"
                                If cal IsNot Nothing Then result.Add(cal)
                                cal = Nothing
                            Case "VEVENT"
                                If cal IsNot Nothing AndAlso ev IsNot Nothing Then cal.Events.Add(ev)
                                ev = Nothing
                            Case "VALARM"
                                If ev IsNot Nothing AndAlso al IsNot Nothing Then ev.Alarms.Add(al)
                                al = Nothing
                        End Select
                    Case Else
                        If al IsNot Nothing Then
                            ReadAlarm(al, l)
                        ElseIf ev IsNot Nothing Then
                            ReadEvent(ev, l)
                        ElseIf cal IsNot Nothing Then
                            Select Case l.Name
                                Case "METHOD" : cal.Method = l.Value
                                Case "VERSION" : cal.Version = l.Value
                                Case "PRODID" : cal.ProductID = l.Value
                                Case Else : cal.Properties.Add(ToProperty(l))
                            End Select
                        End If
                End Select
            Next
            Return If(result.Count = 0, Nothing, result)
        End Function

        Private Shared Function Unfold(text As String) As List(Of String)
            Dim r As New List(Of String)
            For Each s In text.Replace(vbCrLf, vbLf).Split(ChrW(10))
                If (s.StartsWith(" ") OrElse s.StartsWith(vbTab)) AndAlso r.Count > 0 Then
                    r(r.Count - 1) &= s.Substring(1)
                ElseIf s.Trim <> "" Then
                    r.Add(s.TrimEnd(ChrW(13)))
                End If
            Next
            Return r
        End Function

        Private Shared Function Parse(s As String) As Line
            Dim inQuote = False
            Dim colon = -1
            For i = 0 To s.Length - 1
                If s(i) = """"c Then inQuote = Not inQuote
                If s(i) = ":"c AndAlso Not inQuote Then
                    colon = i
                    Exit For
                End If
            Next
            If colon < 0 Then Return Nothing
            Dim l As New Line With {.Value = s.Substring(colon + 1)}
            Dim head = s.Substring(0, colon)
            Dim parts As New List(Of String)
            Dim cur As New StringBuilder
            inQuote = False
            For Each c In head
                If c = """"c Then inQuote = Not inQuote
                If c = ";"c AndAlso Not inQuote Then
                    parts.Add(cur.ToString)
                    cur.Clear()
                Else
                    cur.Append(c)
                End If
            Next
            parts.Add(cur.ToString)
            l.Name = parts(0).ToUpperInvariant
            For Each p In parts.Skip(1)
                Dim eq = p.IndexOf("="c)
                If eq > 0 Then l.Params(p.Substring(0, eq)) = p.Substring(eq + 1).Trim(""""c)
            Next
            Return l
        End Function

        Private Shared Function ParseDate(l As Line) As DDay.iCal.iCalDateTime
            Dim v = l.Value.Trim
            If v.Length = 8 Then
                Return New DDay.iCal.iCalDateTime(Date.ParseExact(v, "yyyyMMdd", CultureInfo.InvariantCulture)) With {.HasTime = False}
            End If
            Dim utc = v.EndsWith("Z")
            Dim d = Date.ParseExact(v.TrimEnd("Z"c), "yyyyMMdd'T'HHmmss", CultureInfo.InvariantCulture)
            ' A Z time is turned into this machine's local time, so the value comes back with
            ' IsUniversalTime False, where DDay.iCal keeps it flagged as universal.
            If utc Then Return New DDay.iCal.iCalDateTime(Date.SpecifyKind(d, DateTimeKind.Utc).ToLocalTime)
            ' A time with TZID is that zone's local time (the machine's zone of that id): kept as this machine's local time.
            Dim zone = If(l.Params.ContainsKey("TZID"), TimeZoneInfo.GetSystemTimeZones.FirstOrDefault(Function(z) z.Id = l.Params("TZID").TrimStart("/"c)), Nothing)
            If zone IsNot Nothing Then Return New DDay.iCal.iCalDateTime(TimeZoneInfo.ConvertTime(d, zone, TimeZoneInfo.Local))
            ' An id that no system zone carries leaves the clock time unconverted, tagged only by
            ' its TZID.
            Dim r As New DDay.iCal.iCalDateTime(d)
            If l.Params.ContainsKey("TZID") Then r.TZID = l.Params("TZID")
            Return r
        End Function

        Private Shared Function ToProperty(l As Line) As DDay.iCal.CalendarProperty
            Dim p As New DDay.iCal.CalendarProperty(l.Name, Unescape(l.Value))
            For Each kv In l.Params
                p.Parameters(kv.Key) = kv.Value
            Next
            Return p
        End Function

        Private Shared Sub ReadPerson(p As DDay.iCal.Person, l As Line)
            p.Value = l.Value
            If l.Params.ContainsKey("CN") Then p.CommonName = l.Params("CN")
            For Each kv In l.Params
                p.Parameters(kv.Key) = kv.Value
            Next
        End Sub

        Private Shared Sub ReadEvent(ev As DDay.iCal.Event, l As Line)
            Select Case l.Name
                Case "UID" : ev.UID = Unescape(l.Value)
                Case "SUMMARY" : ev.Summary = Unescape(l.Value)
                Case "DESCRIPTION" : ev.Description = Unescape(l.Value)
                Case "LOCATION" : ev.Location = Unescape(l.Value)
                Case "DTSTART"
                    ev.DTStart = ParseDate(l)
                    If Not ev.DTStart.HasTime Then ev.IsAllDay = True
                Case "DTEND" : ev.DTEnd = ParseDate(l)
                Case "DTSTAMP" : ev.DTStamp = ParseDate(l)
                Case "CREATED" : ev.Created = ParseDate(l)
                Case "LAST-MODIFIED" : ev.LastModified = ParseDate(l)
                Case "PRIORITY" : ev.Priority = CInt(Val(l.Value))
                Case "SEQUENCE" : ev.Sequence = CInt(Val(l.Value))
                Case "STATUS"
                    Select Case l.Value.ToUpperInvariant
                        Case "TENTATIVE" : ev.Status = DDay.iCal.EventStatus.Tentative
                        Case "CANCELLED" : ev.Status = DDay.iCal.EventStatus.Cancelled
                        Case Else : ev.Status = DDay.iCal.EventStatus.Confirmed
                    End Select
                Case "TRANSP" : ev.Transparency = If(l.Value.ToUpperInvariant = "TRANSPARENT", DDay.iCal.TransparencyType.Transparent, DDay.iCal.TransparencyType.Opaque)
                Case "ORGANIZER"
                    ev.Organizer = New DDay.iCal.Organizer
                    ReadPerson(ev.Organizer, l)
                Case "ATTENDEE"
                    Dim a As New DDay.iCal.Attendee
                    ReadPerson(a, l)
                    If l.Params.ContainsKey("PARTSTAT") Then a.ParticipationStatus = l.Params("PARTSTAT")
                    If l.Params.ContainsKey("ROLE") Then a.Role = l.Params("ROLE")
                    If l.Params.ContainsKey("RSVP") Then a.RSVP = l.Params("RSVP").Equals("TRUE", StringComparison.OrdinalIgnoreCase)
                    ev.Attendees.Add(a)
                Case "RRULE" : ev.RecurrenceRules.Add(ParseRule(l.Value))
                Case "RESOURCES" : ev.Resources.AddRange(l.Value.Split(","c).Select(AddressOf Unescape))
                Case Else : ev.Properties.Add(ToProperty(l))
            End Select
            If l.Name = "UID" Then ev.Properties.Add(ToProperty(l))
        End Sub

        Private Shared Sub ReadAlarm(al As DDay.iCal.Alarm, l As Line)
            Select Case l.Name
                Case "ACTION"
                    Dim a As DDay.iCal.AlarmAction
                    If [Enum].TryParse(l.Value, True, a) Then al.Action = a
                Case "SUMMARY" : al.Summary = Unescape(l.Value)
                Case "DESCRIPTION" : al.Description = Unescape(l.Value)
                Case "TRIGGER"
                    al.Trigger = New DDay.iCal.Trigger
                    ' Only absolute triggers are kept. A relative duration such as -PT15M leaves
                    ' Trigger.DateTime Nothing, so the alarm is written back without TRIGGER,
                    ' while DDay.iCal's Trigger holds such durations.
                    If l.Value.Contains("T") AndAlso Not l.Value.StartsWith("-") AndAlso Not l.Value.StartsWith("P") Then al.Trigger.DateTime = ParseDate(l)
            End Select
        End Sub

        Private Shared Function ParseRule(v As String) As DDay.iCal.RecurrencePattern
            Dim r As New DDay.iCal.RecurrencePattern
            For Each part In v.Split(";"c)
                Dim kv = part.Split("="c)
                If kv.Length <> 2 Then Continue For
                Dim val = kv(1)
                ' Other rule parts, such as WKST, BYHOUR, BYMINUTE or BYYEARDAY, are skipped here
                ' and so lost on writing, where DDay.iCal's RecurrencePattern keeps them.
                Select Case kv(0).ToUpperInvariant
                    Case "FREQ"
                        Dim f As DDay.iCal.FrequencyType
                        If [Enum].TryParse(val, True, f) Then r.Frequency = f
                    Case "INTERVAL" : r.Interval = CInt(val)
                    Case "COUNT" : r.Count = CInt(val)
                    Case "UNTIL"
                        Dim hasTime = val.Contains("T")
                        Dim d = Date.ParseExact(val.Substring(0, If(hasTime, 15, 8)), If(hasTime, "yyyyMMdd'T'HHmmss", "yyyyMMdd"), CultureInfo.InvariantCulture)
                        r.Until = If(val.EndsWith("Z"), Date.SpecifyKind(d, DateTimeKind.Utc).ToLocalTime, d)
                    Case "BYDAY"
                        For Each d In val.Split(","c)
                            Dim code = d.Substring(d.Length - 2).ToUpperInvariant
                            Dim offset = d.Substring(0, d.Length - 2)
                            Dim idx = Array.IndexOf(s_Days, code)
                            If idx >= 0 Then r.ByDay.Add(New DDay.iCal.WeekDay(CType(idx, DayOfWeek), If(offset = "", Integer.MinValue, CInt(offset))))
                        Next
                    Case "BYMONTHDAY" : r.ByMonthDay.AddRange(val.Split(","c).Select(Function(x) CInt(x)))
                    Case "BYMONTH" : r.ByMonth.AddRange(val.Split(","c).Select(Function(x) CInt(x)))
                    Case "BYWEEKNO" : r.ByWeekNo.AddRange(val.Split(","c).Select(Function(x) CInt(x)))
                    Case "BYSETPOS" : r.BySetPosition.AddRange(val.Split(","c).Select(Function(x) CInt(x)))
                End Select
            Next
            Return r
        End Function
    End Class

End Namespace

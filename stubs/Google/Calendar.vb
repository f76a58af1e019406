' Stand-in for Google.GData.Calendar: the account's calendars and their events in the local store
' (see Magasin.vb). A calendar's event feed is .../calendar/feeds/<calendar id>/private/full.
Imports Google.GData.Client
Imports Google.GData.Extensions

Namespace Google.GData.Calendar

    Public Enum CalendarSortOrder
        ascending
        descending
    End Enum

    ''' <summary>
    ''' CalendarQuery has only the implicit parameterless constructor here, so the feed URI must be
    ''' set through Uri; the library's class also accepts it as a constructor argument.
    ''' </summary>
    Public Class CalendarQuery
        Inherits FeedQuery
    End Class

    Public Class EventQuery
        Inherits FeedQuery
        ''' <summary>
        ''' StartTime, EndTime and SortOrder leave Uri unchanged here. Instead, Retenir and Trier
        ''' apply them in memory after every stored event has been read, whereas the library's query
        ''' puts them in the request URI for the server.
        ''' </summary>
        Public Property StartTime As Date
        Public Property EndTime As Date
        Public Property SortOrder As CalendarSortOrder
        Public Sub New()
        End Sub
        Public Sub New(ByVal feedUri As String)
            MyBase.New(feedUri)
        End Sub
        ''' <summary>Events that overlap the window; a series (no time of its own) always.</summary>
        Friend Overrides Function Retenir(ByVal e As AtomEntry) As Boolean
            Dim ev As EventEntry = CType(e, EventEntry)
            If ev.Times.Count = 0 Then Return True
            If StartTime <> Date.MinValue AndAlso ev.Times(0).EndTime <= StartTime AndAlso ev.Times(0).StartTime < StartTime Then Return False
            If EndTime <> Date.MinValue AndAlso ev.Times(0).StartTime >= EndTime Then Return False
            Return True
        End Function
        Friend Overrides Function Trier(ByVal l As IEnumerable(Of AtomEntry)) As IEnumerable(Of AtomEntry)
            Dim cle As Func(Of AtomEntry, Date) = Function(e) If(CType(e, EventEntry).Times.Count = 0, Date.MinValue, CType(e, EventEntry).Times(0).StartTime)
            Return If(SortOrder = CalendarSortOrder.descending, l.OrderByDescending(cle), l.OrderBy(cle))
        End Function
    End Class

    Public Class CalendarFeed
        Inherits AtomFeed
    End Class

    Public Class EventFeed
        Inherits AtomFeed
    End Class

    Public Class CalendarEntry
        Inherits AtomEntry
        Public Property TimeZone As String
        Public Property Color As String
        Public Property Location As Where
        Public Property AccessLevel As String
    End Class

    Public Class EventEntry
        Inherits AtomEntry

        Public Class Visibility
            Inherits EnumConstruct
            Public Sub New()
            End Sub
            Public Sub New(ByVal value As String)
                MyBase.New(value)
            End Sub
        End Class

        Public Class Transparency
            Inherits EnumConstruct
            Public Sub New()
            End Sub
            Public Sub New(ByVal value As String)
                MyBase.New(value)
            End Sub
        End Class

        Public Class EventStatus
            Inherits EnumConstruct
            Public Shared ReadOnly CONFIRMED As New EventStatus("http://schemas.google.com/g/2005#event.confirmed")
            Public Shared ReadOnly TENTATIVE As New EventStatus("http://schemas.google.com/g/2005#event.tentative")
            Public Shared ReadOnly CANCELED As New EventStatus("http://schemas.google.com/g/2005#event.canceled")
            Public Sub New()
            End Sub
            Public Sub New(ByVal value As String)
                MyBase.New(value)
            End Sub
        End Class

        Public ReadOnly Property Times As New List(Of [When])
        Public ReadOnly Property Locations As New List(Of Where)
        Public ReadOnly Property Reminders As New List(Of Reminder)
        Public Property EventVisibility As Visibility = New Visibility("http://schemas.google.com/g/2005#event.default")
        Public Property EventTransparency As Transparency = New Transparency("http://schemas.google.com/g/2005#event.opaque")
        Public Property Status As EventStatus = EventStatus.CONFIRMED
        Public Property Recurrence As Recurrence
        Public Property OriginalEvent As OriginalEvent

        <NonStocke> Public Property Reminder As Reminder
            Get
                Return Reminders.FirstOrDefault()
            End Get
            Set(ByVal value As Reminder)
                Reminders.Clear()
                If value IsNot Nothing Then Reminders.Add(value)
            End Set
        End Property
    End Class

    Public Class CalendarService
        Inherits Service

        Public Sub New(ByVal applicationName As String)
            MyBase.New(applicationName)
        End Sub

        Public Overloads Function Query(ByVal q As CalendarQuery) As CalendarFeed
            Return Copier(Interroger(q), New CalendarFeed)
        End Function

        Public Overloads Function Query(ByVal q As EventQuery) As EventFeed
            Return Copier(Interroger(q), New EventFeed)
        End Function

        Private Shared Function Copier(Of TFeed As AtomFeed)(ByVal source As AtomFeed, ByVal f As TFeed) As TFeed
            f.Batch = source.Batch
            f.Entries.AddRange(source.Entries)
            f.TotalResults = source.TotalResults
            Return f
        End Function

        ''' <summary>A new calendar owns its event feed, named after the calendar's id.</summary>
        Friend Overrides Sub AvantEnregistrement(ByVal entry As AtomEntry)
            If TypeOf entry Is CalendarEntry Then
                entry.Content.Src = "https://www.google.com/calendar/feeds/" & entry.Id.Substring(entry.Id.LastIndexOf("/"c) + 1) & "/private/full"
                CType(entry, CalendarEntry).AccessLevel = "owner"
            End If
        End Sub
    End Class

End Namespace

' Stand-in for Google.GData.Extensions: the elements of contacts and events, kept with their entry
' in the local store (see Magasin.vb).
Namespace Google.GData.Extensions

    ''' <summary>
    ''' Unlike the Google Data library, where these classes are XML elements of an Atom entry, each
    ''' class here is a plain object whose properties are only kept; nothing is read from or written
    ''' to XML by them.
    ''' </summary>
    Public Class ExtendedProperty
        Public Property Name As String
        Public Property Value As String
        Public Sub New()
        End Sub
        Public Sub New(ByVal initValue As String, ByVal initName As String)
            Value = initValue : Name = initName
        End Sub
    End Class

    Public Class EMail
        Public Property Address As String
        Public Property Rel As String
        Public Property Label As String = ""
        Public Property Primary As Boolean
        Public Sub New()
        End Sub
        Public Sub New(ByVal initValue As String)
            Address = initValue
        End Sub
    End Class

    Public Class PhoneNumber
        Public Property Value As String
        Public Property Rel As String
        Public Property Label As String
        Public Property Primary As Boolean
        Public Sub New()
        End Sub
        Public Sub New(ByVal initValue As String)
            Value = initValue
        End Sub
        <Google.GData.Client.NonStocke> Public ReadOnly Property Work As Boolean
            Get
                Return Rel = Google.GData.Contacts.ContactsRelationships.IsWork
            End Get
        End Property
        <Google.GData.Client.NonStocke> Public ReadOnly Property Home As Boolean
            Get
                Return Rel = Google.GData.Contacts.ContactsRelationships.IsHome
            End Get
        End Property
    End Class

    Public Class StructuredPostalAddress
        Public Property Street As String
        Public Property Postcode As String
        Public Property City As String
        Public Property Rel As String
        Public Property Primary As Boolean
    End Class

    Public Class Organization
        Public Property Name As String
        Public Property Title As String
        Public Property Rel As String
        Public Property Primary As Boolean
    End Class

    Public Class IMAddress
        Public Property Address As String
        Public Property Label As String
        Public Property Primary As Boolean
    End Class

    Public Class GroupMembership
        Public Property HRef As String
    End Class

    Public Class Name
        Public Property FullName As String
    End Class

    Public Class [When]
        Public Property StartTime As Date
        Public Property EndTime As Date
        Public Property AllDay As Boolean
    End Class

    Public Class Where
        Public Property Rel As String
        Public Property Label As String
        Public Property ValueString As String
        Public Sub New()
        End Sub
        Public Sub New(ByVal rel As String, ByVal label As String, ByVal value As String)
            Me.Rel = rel : Me.Label = label : ValueString = value
        End Sub
    End Class

    Public Class Reminder
        Public Enum ReminderMethod
            unspecified
            alert
            email
            sms
            all
            none
        End Enum
        Public Property Method As ReminderMethod
        Public Property Days As Integer
        Public Property Hours As Integer
        Public Property Minutes As Integer
    End Class

    Public Class Recurrence
        Public Property Value As String
    End Class

    Public Class OriginalEvent
        Public Property IdOriginal As String
        Public Property Href As String
        Public Property OriginalStartTime As [When]
    End Class

    Public Class EnumConstruct
        Public Property Value As String
        Public Sub New()
        End Sub
        Public Sub New(ByVal initValue As String)
            Value = initValue
        End Sub
    End Class

End Namespace

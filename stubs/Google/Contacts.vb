' Stand-in for Google.Contacts / Google.GData.Contacts: the account's contacts, groups and photos in
' the local store (see Magasin.vb); queries by group, insert, update (etag checked), delete, batch.
Imports Google.GData.Client
Imports Google.GData.Extensions

Namespace Google.GData.Contacts

    Public Class ContactsRelationships
        Public Const IsWork As String = "http://schemas.google.com/g/2005#work"
        Public Const IsHome As String = "http://schemas.google.com/g/2005#home"
        Public Const IsOther As String = "http://schemas.google.com/g/2005#other"
        Public Const IsMobile As String = "http://schemas.google.com/g/2005#mobile"
        Public Const IsFax As String = "http://schemas.google.com/g/2005#fax"
        Public Const IsHomeFax As String = "http://schemas.google.com/g/2005#home_fax"
    End Class

    Public Class ContactEntry
        Public Property EditUri As AtomUri
    End Class

    Public Class ContactsQuery
        Inherits FeedQuery
        Public Property Group As String
        Public Sub New(ByVal baseUri As String)
            MyBase.New(baseUri)
        End Sub
        Public Shared Function CreateContactsUri(ByVal userEmailAddress As String) As String
            Return "https://www.google.com/m8/feeds/contacts/" & userEmailAddress & "/full"
        End Function
        ''' <summary>
        ''' The group filter is applied here, to each entry read from the local store, rather than
        ''' by the server. With Group empty every entry is kept; otherwise only contacts with a
        ''' membership whose HRef equals Group exactly.
        ''' </summary>
        Friend Overrides Function Retenir(ByVal e As AtomEntry) As Boolean
            If String.IsNullOrEmpty(Group) Then Return True
            Return CType(e, Google.Contacts.Contact).GroupMembership.Any(Function(g) g.HRef = Group)
        End Function
    End Class

    Public Class GroupsQuery
        Inherits FeedQuery
        Public Sub New(ByVal baseUri As String)
            MyBase.New(baseUri)
        End Sub
        Public Shared Function CreateGroupsUri(ByVal userEmailAddress As String) As String
            Return "https://www.google.com/m8/feeds/groups/" & userEmailAddress & "/full"
        End Function
    End Class

    Public Class ContactsService
        Inherits Service
        Public Sub New(ByVal applicationName As String)
            MyBase.New(applicationName)
        End Sub
    End Class

End Namespace

Namespace Google.Contacts

    Public Class Contact
        Inherits AtomEntry
        Public ReadOnly Property Name As New Name
        Public ReadOnly Property Emails As New List(Of EMail)
        Public ReadOnly Property Phonenumbers As New List(Of PhoneNumber)
        Public ReadOnly Property PostalAddresses As New List(Of StructuredPostalAddress)
        Public ReadOnly Property Organizations As New List(Of Organization)
        Public ReadOnly Property IMs As New List(Of IMAddress)
        Public ReadOnly Property GroupMembership As New List(Of GroupMembership)
        Public ReadOnly Property ExtendedProperties As New List(Of ExtendedProperty)
        Public Property Author As String
        Public Property PhotoEtag As String

        <NonStocke> Public Shadows Property Title As String
            Get
                Return Name.FullName
            End Get
            Set(ByVal value As String)
                Name.FullName = value
            End Set
        End Property

        <NonStocke> Public Shadows Property Content As String
            Get
                Return MyBase.Content.Content
            End Get
            Set(ByVal value As String)
                MyBase.Content.Content = value
            End Set
        End Property

        <NonStocke> Public ReadOnly Property PhotoUri As Uri
            Get
                If Id Is Nothing Then Return Nothing
                ' Unlike the library, which reads this URI from a link of the entry, it is built
                ' from the text after the last slash of Id. So every contact with an Id gets a
                ' photo URI whether or not a photo is stored, and it is Nothing only when Id is
                ' Nothing.
                Return New Uri("https://www.google.com/m8/feeds/photos/media/default/" & Id.Substring(Id.LastIndexOf("/"c) + 1))
            End Get
        End Property

        <NonStocke> Public ReadOnly Property PrimaryEmail As EMail
            Get
                Return Emails.FirstOrDefault(Function(m) m.Primary)
            End Get
        End Property

        <NonStocke> Public ReadOnly Property PrimaryPhonenumber As PhoneNumber
            Get
                Return Phonenumbers.FirstOrDefault(Function(p) p.Primary)
            End Get
        End Property

        <NonStocke> Public ReadOnly Property ContactEntry As Google.GData.Contacts.ContactEntry
            Get
                Return New Google.GData.Contacts.ContactEntry With {.EditUri = EditUri}
            End Get
        End Property
    End Class

    Public Class Group
        Inherits AtomEntry
        <NonStocke> Public Shadows Property Title As String
            Get
                Return MyBase.Title.Text
            End Get
            Set(ByVal value As String)
                MyBase.Title.Text = value
            End Set
        End Property
    End Class

    ''' <summary>A contact's photo, kept under the contact's id in the account's "photos" folder.</summary>
    Public Class PhotoEntree
        Inherits AtomEntry
        Public Property Donnees As String
    End Class

    Public Class ContactsRequest
        Private ReadOnly mService As Google.GData.Contacts.ContactsService

        Public Sub New(ByVal settings As RequestSettings)
            mService = New Google.GData.Contacts.ContactsService(settings.Application)
            mService.setUserCredentials(settings.Login, settings.Password)
        End Sub

        Public ReadOnly Property Service As Google.GData.Contacts.ContactsService
            Get
                Return mService
            End Get
        End Property

        Public Function [Get](Of T As AtomEntry)(ByVal q As FeedQuery) As Feed(Of T)
            Return New Feed(Of T)(mService.Interroger(q))
        End Function

        Public Function [Get](Of T As AtomEntry)(ByVal uri As Uri) As Feed(Of T)
            Return New Feed(Of T)(mService.Interroger(New FeedQuery(uri.AbsoluteUri)))
        End Function

        Public Function Retrieve(Of T As AtomEntry)(ByVal entry As T) As T
            Dim e As AtomEntry = mService.Lire(mService.Fichier(entry.Id))
            If e Is Nothing Then Throw New GDataRequestException("404 Not Found: " & entry.Id)
            Return CType(e, T)
        End Function

        Public Function Insert(Of T As AtomEntry)(ByVal feedUri As Uri, ByVal entry As T) As T
            Return mService.Insert(feedUri, entry)
        End Function

        Public Function Update(Of T As AtomEntry)(ByVal entry As T) As T
            Return mService.Update(entry)
        End Function

        Public Sub Delete(Of T As AtomEntry)(ByVal entry As T)
            mService.Delete(entry)
            Dim c As Contact = TryCast(entry, Contact)
            If c IsNot Nothing AndAlso File.Exists(mService.Fichier(c.PhotoUri.AbsoluteUri)) Then mService.Delete(c.PhotoUri, Nothing)
        End Sub

        ''' <summary>Runs each entry's operation (its BatchData type, else the default one).</summary>
        Public Function Batch(Of T As AtomEntry)(ByVal entries As List(Of T), ByVal batchUri As Uri, ByVal defaultOperation As GDataBatchOperationType) As Feed(Of T)
            Dim resultat As New AtomFeed
            Dim feedUri As New Uri(batchUri.AbsoluteUri.Substring(0, batchUri.AbsoluteUri.LastIndexOf("/batch", StringComparison.Ordinal)))
            ' Entries run one at a time in list order. An exception from any entry ends the whole
            ' batch here, whereas the service answers each entry with its own status.
            For Each e As T In entries
                Dim op As GDataBatchOperationType = defaultOperation
                If e.BatchData IsNot Nothing AndAlso e.BatchData.Type <> GDataBatchOperationType.Default Then op = e.BatchData.Type
                Select Case op
                    Case GDataBatchOperationType.delete : Delete(e) : resultat.Entries.Add(e)
                    Case GDataBatchOperationType.update : resultat.Entries.Add(Update(e))
                    Case GDataBatchOperationType.insert : resultat.Entries.Add(Insert(feedUri, e))
                    Case Else : resultat.Entries.Add(Retrieve(e))
                End Select
            Next
            resultat.TotalResults = resultat.Entries.Count
            Return New Feed(Of T)(resultat)
        End Function

        Public Function GetPhoto(ByVal c As Contact) As Stream
            Dim p As PhotoEntree = TryCast(mService.Lire(mService.Fichier(c.PhotoUri.AbsoluteUri)), PhotoEntree)
            If p Is Nothing Then Throw New GDataRequestException("404 Not Found: " & c.PhotoUri.AbsoluteUri)
            Return New MemoryStream(Convert.FromBase64String(p.Donnees))
        End Function

        ''' <summary>Stores the photo and gives the contact a new photo etag.</summary>
        Public Sub SetPhoto(ByVal c As Contact, ByVal photo As Stream)
            Dim ms As New MemoryStream()
            photo.CopyTo(ms)
            Magasin.Enregistrer(New PhotoEntree With {.Id = c.PhotoUri.AbsoluteUri, .Updated = Date.Now, .Donnees = Convert.ToBase64String(ms.ToArray())}, mService.Fichier(c.PhotoUri.AbsoluteUri))
            Dim f As String = mService.Fichier(c.Id)
            Dim stocke As Contact = CType(mService.Lire(f), Contact)
            If stocke Is Nothing Then Throw New GDataRequestException("404 Not Found: " & c.Id)
            stocke.PhotoEtag = Magasin.NouvelId()
            Magasin.Enregistrer(stocke, f)
            c.PhotoEtag = stocke.PhotoEtag
        End Sub
    End Class

End Namespace

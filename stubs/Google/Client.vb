' Stand-in for Google.GData.Client (Google's services can't be had): the service, feeds, entries
' and queries work on the local store of Magasin.vb. Sign-in is a plain stand-in: any account is
' accepted, an empty password is refused as Google would.
Namespace Google.GData.Client

    Public Class GDataRequestException
        Inherits Exception
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class InvalidCredentialsException
        Inherits GDataRequestException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class CaptchaRequiredException
        Inherits InvalidCredentialsException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class GDataNotModifiedException
        Inherits GDataRequestException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Enum GDataBatchOperationType
        insert
        update
        delete
        query
        [Default]
    End Enum

    Public Class GDataBatchEntryData
        Public Property Type As GDataBatchOperationType = GDataBatchOperationType.Default
    End Class

    Public Class AtomUri
        Public Property Content As String
        Public Sub New(ByVal contenu As String)
            Content = contenu
        End Sub
        Public Overrides Function ToString() As String
            Return Content
        End Function
    End Class

    Public Class AtomTextConstruct
        Public Property Text As String
    End Class

    Public Class AtomContent
        Public Property Content As String = ""
        Public Property Src As String
        <NonStocke> Public ReadOnly Property AbsoluteUri As String
            Get
                Return Src
            End Get
        End Property
    End Class

    ''' <summary>One entry of a feed: a contact, a group, a calendar or an event.</summary>
    Public Class AtomEntry
        Friend Service As Service
        Public Property Id As String
        Public Property ETag As String
        Public Property Updated As Date
        Public ReadOnly Property Title As New AtomTextConstruct
        Public ReadOnly Property Summary As New AtomTextConstruct
        Public ReadOnly Property Content As New AtomContent
        Public ReadOnly Property ExtensionElements As New List(Of Object)
        <NonStocke> Public Property BatchData As GDataBatchEntryData

        <NonStocke> Public ReadOnly Property SelfUri As AtomUri
            Get
                Return If(Id Is Nothing, Nothing, New AtomUri(Id))
            End Get
        End Property

        ''' <summary>
        ''' EditUri is the same as SelfUri here, whereas in the library it comes from the entry's
        ''' edit link, which can differ from the self link.
        ''' </summary>
        <NonStocke> Public ReadOnly Property EditUri As AtomUri
            Get
                Return SelfUri
            End Get
        End Property

        Public Function Update() As AtomEntry
            Return Service.Update(Me)
        End Function

        Public Sub Delete()
            Service.Delete(Me)
        End Sub
    End Class

    Public Class AtomEntryCollection
        Inherits List(Of AtomEntry)
    End Class

    Public Class AtomFeed
        Public Property Batch As String
        Public ReadOnly Property Entries As New AtomEntryCollection
        Public Property TotalResults As Integer
    End Class

    Public Class FeedQuery
        Public Property Uri As Uri
        Public Property NumberToRetrieve As Integer
        Public Sub New()
        End Sub
        Public Sub New(ByVal baseUri As String)
            Uri = New Uri(baseUri)
        End Sub
        Friend Overridable Function Retenir(ByVal e As AtomEntry) As Boolean
            Return True
        End Function
        Friend Overridable Function Trier(ByVal l As IEnumerable(Of AtomEntry)) As IEnumerable(Of AtomEntry)
            Return l
        End Function
    End Class

    Public Class Feed(Of T As AtomEntry)
        Private ReadOnly mFeed As AtomFeed
        Friend Sub New(ByVal f As AtomFeed)
            mFeed = f
        End Sub
        Public ReadOnly Property Entries As IEnumerable(Of T)
            Get
                Return mFeed.Entries.Cast(Of T)().ToList()
            End Get
        End Property
        Public ReadOnly Property TotalResults As Integer
            Get
                Return mFeed.TotalResults
            End Get
        End Property
        Public ReadOnly Property AtomFeed As AtomFeed
            Get
                Return mFeed
            End Get
        End Property
    End Class

    Public Class RequestSettings
        Public Property Application As String
        Public Property Login As String
        Public Property Password As String
        Public Property AutoPaging As Boolean
        Public Sub New(ByVal applicationName As String, ByVal userName As String, ByVal passWord As String)
            Me.Application = applicationName : Me.Login = userName : Me.Password = passWord
        End Sub
    End Class

    ''' <summary>
    ''' The account's service. URIs name the collection as Google's do: .../m8/feeds/contacts/,
    ''' .../m8/feeds/groups/, .../m8/feeds/photos/media/, .../calendar/feeds/default/*calendars/
    ''' and .../calendar/feeds/&lt;calendar&gt;/private/full; the last segment of an entry URI is its id.
    ''' </summary>
    Public Class Service
        Private mLogin As String = ""
        Private mPassword As String = ""
        Private mToken As String

        ''' <summary>
        ''' applicationName is ignored here, whereas the library's service uses it to identify the
        ''' application in its requests.
        ''' </summary>
        Public Sub New(ByVal applicationName As String)
        End Sub

        Public Sub setUserCredentials(ByVal username As String, ByVal password As String)
            mLogin = If(username, "") : mPassword = If(password, "") : mToken = Nothing
        End Sub

        Public Function QueryAuthenticationToken() As String
            If mLogin.Trim() = "" OrElse mPassword = "" Then Throw New InvalidCredentialsException("Invalid credentials")
            ' The token is a random string made here and kept until setUserCredentials is called
            ' again; it is not one issued by Google's sign-in.
            If mToken Is Nothing Then mToken = Guid.NewGuid().ToString("N")
            Return mToken
        End Function

        Friend ReadOnly Property Compte As String
            Get
                QueryAuthenticationToken()
                Return mLogin
            End Get
        End Property

        ''' <summary>Gives the collection (folder) and the entry id ("" for a feed) an URI names.</summary>
        Friend Function Localiser(ByVal uri As String, ByRef id As String) As String
            Dim s As String = uri.Split("?"c)(0).TrimEnd("/"c)
            Dim segments As New List(Of String)
            Dim collection As String
            Dim i As Integer
            For Each prefixe As String In {"/m8/feeds/contacts/", "/m8/feeds/groups/", "/m8/feeds/photos/media/", "/calendar/feeds/"}
                i = s.IndexOf(prefixe, StringComparison.OrdinalIgnoreCase)
                If i >= 0 Then
                    segments.AddRange(s.Substring(i + prefixe.Length).Split("/"c))
                    Select Case prefixe
                        Case "/m8/feeds/contacts/", "/m8/feeds/groups/"
                            collection = If(prefixe.Contains("contacts"), "contacts", "groups")
                            id = If(segments.Count > 2, segments(2), "")
                        Case "/m8/feeds/photos/media/"
                            collection = "photos"
                            id = If(segments.Count > 1, segments(1), "")
                        Case Else
                            If segments(0) = "default" AndAlso segments.Count > 1 AndAlso segments(1).EndsWith("calendars") Then
                                collection = "calendars"
                            Else
                                collection = "events_" & System.Uri.UnescapeDataString(segments(0))
                            End If
                            id = If(segments.Count > 3, segments(3), "")
                    End Select
                    Return Magasin.Dossier(Compte, collection)
                End If
            Next
            Throw New GDataRequestException("400 Bad Request: " & uri)
        End Function

        Friend Function Fichier(ByVal uri As String) As String
            Dim id As String = ""
            Dim d As String = Localiser(uri, id)
            If id = "" Then Throw New GDataRequestException("400 Bad Request: " & uri)
            Return Path.Combine(d, id & ".xml")
        End Function

        Friend Function Lire(ByVal fichier As String) As AtomEntry
            Dim e As AtomEntry = CType(Magasin.Charger(fichier), AtomEntry)
            If e IsNot Nothing Then e.Service = Me
            Return e
        End Function

        Friend Function Interroger(ByVal query As FeedQuery) As AtomFeed
            Dim id As String = ""
            Dim d As String = Localiser(query.Uri.AbsoluteUri, id)
            Dim f As New AtomFeed
            f.Batch = query.Uri.AbsoluteUri.Split("?"c)(0).TrimEnd("/"c) & "/batch"
            If id <> "" Then
                Dim e As AtomEntry = Lire(Path.Combine(d, id & ".xml"))
                If e Is Nothing Then Throw New GDataRequestException("404 Not Found: " & query.Uri.AbsoluteUri)
                f.Entries.Add(e)
            Else
                Dim l As IEnumerable(Of AtomEntry) = Directory.GetFiles(d, "*.xml").OrderBy(Function(x) x).Select(Function(x) Lire(x)).Where(Function(e) e IsNot Nothing AndAlso query.Retenir(e))
                f.Entries.AddRange(query.Trier(l))
                If query.NumberToRetrieve > 0 AndAlso f.Entries.Count > query.NumberToRetrieve Then f.Entries.RemoveRange(query.NumberToRetrieve, f.Entries.Count - query.NumberToRetrieve)
            End If
            ' TotalResults is taken after the NumberToRetrieve cut, so it equals the number of
            ' entries returned, whereas in a real feed it counts all matches whatever the page
            ' size.
            f.TotalResults = f.Entries.Count
            Return f
        End Function

        Public Function Insert(Of TEntry As AtomEntry)(ByVal feedUri As Uri, ByVal entry As TEntry) As TEntry
            Dim id As String = ""
            Dim d As String = Localiser(feedUri.AbsoluteUri, id)
            Dim nouvelId As String = Magasin.NouvelId()
            entry.Id = feedUri.AbsoluteUri.Split("?"c)(0).TrimEnd("/"c) & "/" & nouvelId
            entry.ETag = Magasin.NouvelId()
            entry.Updated = Date.Now
            entry.Service = Me
            AvantEnregistrement(entry)
            Magasin.Enregistrer(entry, Path.Combine(d, nouvelId & ".xml"))
            Return CType(Lire(Path.Combine(d, nouvelId & ".xml")), TEntry)
        End Function

        ''' <summary>Lets a service complete an entry before it is written (a calendar's event feed).</summary>
        Friend Overridable Sub AvantEnregistrement(ByVal entry As AtomEntry)
        End Sub

        Public Function Update(Of TEntry As AtomEntry)(ByVal entry As TEntry) As TEntry
            Dim f As String = Fichier(entry.Id)
            Dim stocke As AtomEntry = Lire(f)
            If stocke Is Nothing Then Throw New GDataRequestException("404 Not Found: " & entry.Id)
            If entry.ETag IsNot Nothing AndAlso stocke.ETag <> entry.ETag Then Throw New GDataRequestException("412 Precondition Failed: " & entry.Id)
            entry.ETag = Magasin.NouvelId()
            entry.Updated = Date.Now
            entry.Service = Me
            Magasin.Enregistrer(entry, f)
            Return CType(Lire(f), TEntry)
        End Function

        Public Sub Delete(ByVal entry As AtomEntry)
            Delete(New Uri(entry.Id), Nothing)
        End Sub

        ''' <summary>
        ''' The etag argument is ignored here, so a deletion never fails on a stale version, unlike
        ''' the library, which sends it as If-Match so that the server answers 412 on a mismatch.
        ''' </summary>
        Public Sub Delete(ByVal uri As Uri, ByVal etag As String)
            Dim f As String = Fichier(uri.AbsoluteUri)
            If Not File.Exists(f) Then Throw New GDataRequestException("404 Not Found: " & uri.AbsoluteUri)
            File.Delete(f)
        End Sub

        Public Function Query(ByVal feedQuery As FeedQuery) As AtomFeed
            Return Interroger(feedQuery)
        End Function
    End Class

End Namespace

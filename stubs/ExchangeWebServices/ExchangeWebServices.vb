' Stand-in for Microsoft.Exchange.WebServices (the EWS managed API; Exchange can't be had): the members
' 003_Messages calls, handing on to MailKit. The service's Url names the mail server (IMAP on 143, 993 for https,
' SMTP on 25); folders are the IMAP folders (the root's children for MsgFolderRoot), items are their messages.
' Autodiscover takes the server from the setting ExchangeUrl (appSettings, else the environment variable
' EXCHANGE_URL) when it is set, e.g. https://127.0.0.1:1143/EWS/Exchange.asmx?ssl=no&smtp=2525 (port = IMAP port,
' ssl=no for plain text, smtp = SMTP port). A folder's id is its full IMAP name, an item's id is "<folder>|<uid>". An open streaming
' connection follows its subscribed folders on the IMAP server (a session of its own, every 2 s) and raises NewMail and Created for
' each message that came in.
Imports System.IO
Imports MailKit
Imports MailKit.Net.Imap
Imports MailKit.Search
Imports MimeKit

Namespace Microsoft.Exchange.WebServices.Data

    ''' <summary>
    ''' Each ExchangeService holds one IMAP session that is opened lazily and opened again by Imap()
    ''' when it has dropped; the folders and items built from the service share it, and every send
    ''' opens a fresh SMTP connection. Folder wraps an IMailFolder. Item keeps only a folder name
    ''' and a UID, plus an optional summary, and fetches the whole MimeMessage the first time a
    ''' property needs it. Values set on an item stay local until ToMime builds a message for
    ''' sending or saving. Property sets are ignored throughout, so every load fetches the full
    ''' message.
    ''' </summary>
    Public Enum ExchangeVersion
        Exchange2010_SP1 = 2
    End Enum

    Public Enum WellKnownFolderName
        Calendar = 0
        Contacts = 1
        DeletedItems = 2
        Drafts = 3
        Inbox = 4
        Journal = 5
        Notes = 6
        Outbox = 7
        SentItems = 8
        Tasks = 9
        MsgFolderRoot = 10
        Root = 12
        JunkEmail = 13
    End Enum

    Public Enum BasePropertySet
        IdOnly = 0
        FirstClassProperties = 1
    End Enum

    Public Enum BodyType
        HTML = 0
        Text = 1
    End Enum

    Public Enum Importance
        Low = 0
        Normal = 1
        High = 2
    End Enum

    Public Enum DeleteMode
        HardDelete = 0
        SoftDelete = 1
        MoveToDeletedItems = 2
    End Enum

    Public Enum ConflictResolutionMode
        AlwaysOverwrite = 2
    End Enum

    Public Enum EventType
        Status = 0
        NewMail = 1
        Deleted = 2
        Modified = 3
        Moved = 4
        Copied = 5
        Created = 6
        FreeBusyChanged = 7
    End Enum

    Public Enum ItemFlagStatus
        NotFlagged = 0
        Flagged = 2
    End Enum

    Public Class Flag
        Public Property FlagStatus As ItemFlagStatus
        Public Overrides Function ToString() As String
            Return FlagStatus.ToString()
        End Function
    End Class

    ' ---- credentials and the service ----

    Public Class ExchangeCredentials
    End Class

    Public Class WebCredentials
        Inherits ExchangeCredentials
        Public Sub New(username As String, password As String)
            Me.Username = username
            Me.Password = password
        End Sub
        ''' <summary>
        ''' The domain is dropped here; the managed API passes it on as the Windows domain of the
        ''' network credential.
        ''' </summary>
        Public Sub New(username As String, password As String, domain As String)
            Me.New(username, password)
        End Sub
        Public ReadOnly Property Username As String
        Public ReadOnly Property Password As String
    End Class

    ''' <summary>The mailbox: an IMAP connection (opened on first use) and the SMTP server for sending.</summary>
    Public Class ExchangeService
        Private m_Imap As ImapClient

        ''' <summary>
        ''' version is ignored; nothing here depends on the requested Exchange schema version.
        ''' </summary>
        Public Sub New(version As ExchangeVersion)
        End Sub

        Public Property Url As Uri
        Public Property Credentials As ExchangeCredentials
        Public Property Timeout As Integer = 100000
        Public Property Tag As Object

        ''' <summary>Finds the server from the address's domain (it must resolve); the redirection callback is asked about it.</summary>
        Public Sub AutodiscoverUrl(emailAddress As String, validateRedirectionUrlCallback As Microsoft.Exchange.WebServices.Autodiscover.AutodiscoverRedirectionUrlValidationCallback)
            Dim domain = emailAddress.Substring(emailAddress.IndexOf("@"c) + 1)
            Dim candidate = If(System.Configuration.ConfigurationManager.AppSettings("ExchangeUrl"), Environment.GetEnvironmentVariable("EXCHANGE_URL"))
            If String.IsNullOrEmpty(candidate) Then
                candidate = "https://" & domain & "/EWS/Exchange.asmx"
                System.Net.Dns.GetHostEntry(domain)
            End If
            ' The callback is asked about every candidate, even when no redirection took place,
            ' whereas the managed API calls it only for a redirection it meets during discovery.
            If validateRedirectionUrlCallback IsNot Nothing AndAlso Not validateRedirectionUrlCallback(candidate) Then
                Throw New InvalidOperationException("Autodiscover: the redirection to " & candidate & " was refused.")
            End If
            Url = New Uri(candidate)
        End Sub

        Public Sub AutodiscoverUrl(emailAddress As String)
            AutodiscoverUrl(emailAddress, Nothing)
        End Sub

        Private ReadOnly Property Login As WebCredentials
            Get
                Return TryCast(Credentials, WebCredentials)
            End Get
        End Property

        ''' <summary>An option of the Url's query ("ssl", "smtp"), "" when absent.</summary>
        Private Function UrlOption(name As String) As String
            For Each part In Url.Query.TrimStart("?"c).Split("&"c)
                Dim kv = part.Split("="c)
                If kv.Length = 2 AndAlso kv(0).Equals(name, StringComparison.OrdinalIgnoreCase) Then Return kv(1)
            Next
            Return ""
        End Function

        Friend Function Imap() As ImapClient
            If m_Imap IsNot Nothing AndAlso m_Imap.IsConnected Then Return m_Imap
            If Url Is Nothing Then Throw New InvalidOperationException("The Url property of the ExchangeService must be set.")
            m_Imap = New ImapClient() With {.Timeout = Timeout}
            m_Imap.ServerCertificateValidationCallback = Function(s, c, ch, e) True
            Dim ssl = (Url.Scheme = "https" OrElse Url.Scheme = "imaps") AndAlso UrlOption("ssl") <> "no"
            m_Imap.Connect(Url.Host, If(Url.IsDefaultPort, If(ssl, 993, 143), Url.Port), If(ssl, MailKit.Security.SecureSocketOptions.SslOnConnect, MailKit.Security.SecureSocketOptions.None))
            If Login IsNot Nothing Then m_Imap.Authenticate(Login.Username, Login.Password)
            Return m_Imap
        End Function

        Friend Sub Send(m As MimeMessage)
            Using smtp As New MailKit.Net.Smtp.SmtpClient()
                smtp.ServerCertificateValidationCallback = Function(s, c, ch, e) True
                smtp.Connect(Url.Host, If(UrlOption("smtp") = "", 25, CInt(UrlOption("smtp"))), MailKit.Security.SecureSocketOptions.None)
                If Login IsNot Nothing AndAlso smtp.Capabilities.HasFlag(MailKit.Net.Smtp.SmtpCapabilities.Authentication) Then smtp.Authenticate(Login.Username, Login.Password)
                smtp.Send(m)
                smtp.Disconnect(True)
            End Using
        End Sub

        ''' <summary>The IMAP folder of a folder id (a well-known name or a full IMAP name); a missing well-known one is made unless creer is False.</summary>
        Friend Function ImapFolder(id As FolderId, Optional creer As Boolean = True) As IMailFolder
            Dim c = Imap()
            If id.FolderName.HasValue Then
                Select Case id.FolderName.Value
                    Case WellKnownFolderName.Inbox : Return c.Inbox
                    Case WellKnownFolderName.MsgFolderRoot, WellKnownFolderName.Root : Return c.GetFolder(c.PersonalNamespaces(0))
                    Case WellKnownFolderName.DeletedItems : Return If(Special(c, SpecialFolder.Trash), Named(c, "Trash", creer))
                    Case WellKnownFolderName.SentItems : Return If(Special(c, SpecialFolder.Sent), Named(c, "Sent", creer))
                    Case WellKnownFolderName.Drafts : Return If(Special(c, SpecialFolder.Drafts), Named(c, "Drafts", creer))
                    Case WellKnownFolderName.JunkEmail : Return If(Special(c, SpecialFolder.Junk), Named(c, "Junk", creer))
                    Case Else : Return Named(c, id.FolderName.Value.ToString, creer)
                End Select
            End If
            Return c.GetFolder(id.UniqueId)
        End Function

        Private Shared Function Special(c As ImapClient, f As SpecialFolder) As IMailFolder
            Try
                If c.Capabilities.HasFlag(ImapCapabilities.SpecialUse) OrElse c.Capabilities.HasFlag(ImapCapabilities.XList) Then Return c.GetFolder(f)
            Catch ex As Exception
            End Try
            Return Nothing
        End Function

        ''' <summary>A folder under the root, created when missing (if creer).</summary>
        Private Shared Function Named(c As ImapClient, name As String, creer As Boolean) As IMailFolder
            Dim root = c.GetFolder(c.PersonalNamespaces(0))
            Dim f = root.GetSubfolders(False).FirstOrDefault(Function(x) x.Name.Equals(name, StringComparison.OrdinalIgnoreCase))
            Return If(f IsNot Nothing OrElse Not creer, f, root.Create(name, True))
        End Function

        Public Function FindFolders(parentFolderId As FolderId, view As FolderView) As FindFoldersResults
            Dim r As New FindFoldersResults
            Dim parent = ImapFolder(parentFolderId)
            Dim subs As IEnumerable(Of IMailFolder) = parent.GetSubfolders(False)
            If parentFolderId.FolderName = WellKnownFolderName.MsgFolderRoot AndAlso Not subs.Any(Function(s) s.FullName = Imap().Inbox.FullName) Then subs = {Imap().Inbox}.Concat(subs)
            ' view.Offset is ignored here, so every call returns the first PageSize folders; the
            ' managed API starts at the offset.
            For Each f In subs.Take(view.PageSize)
                r.Folders.Add(New Folder(Me, f))
            Next
            Return r
        End Function

        Public Function FindFolders(parentFolderName As WellKnownFolderName, view As FolderView) As FindFoldersResults
            Return FindFolders(New FolderId(parentFolderName), view)
        End Function

        Public Function FindItems(parentFolderId As FolderId, view As ItemView) As FindItemsResults(Of Item)
            Return New Folder(Me, ImapFolder(parentFolderId)).FindItems(view)
        End Function

        Public Function FindItems(parentFolderName As WellKnownFolderName, view As ItemView) As FindItemsResults(Of Item)
            Return FindItems(New FolderId(parentFolderName), view)
        End Function

        ''' <summary>Loads every item's message.</summary>
        Public Function LoadPropertiesForItems(items As IEnumerable(Of Item), propertySet As PropertySet) As ServiceResponseCollection(Of ServiceResponse)
            Dim r As New ServiceResponseCollection(Of ServiceResponse)
            For Each i In items
                ' Each item is loaded by its own IMAP fetch, and any failure throws at once. The
                ' returned responses all keep Result 0 instead of reporting errors item by item as
                ' the managed API does.
                i.Load(propertySet)
                r.Add(New ServiceResponse)
            Next
            Return r
        End Function

        Public Function SubscribeToStreamingNotifications(folderIds As IEnumerable(Of FolderId), ParamArray eventTypes As EventType()) As StreamingSubscription
            ' Nothing is registered on the server. The subscription only records its folders and
            ' event types, which StreamingSubscriptionConnection then polls.
            Return New StreamingSubscription(Me) With {.FolderIds = folderIds.ToList, .EventTypes = eventTypes}
        End Function
    End Class

    Public Class ServiceResponse
        Public ReadOnly Property Result As Integer
    End Class

    Public Class ServiceResponseCollection(Of T)
        Inherits List(Of T)
    End Class

    ' ---- ids ----

    Public Class FolderId
        Public Sub New(folderName As WellKnownFolderName)
            Me.FolderName = folderName
        End Sub
        Public Sub New(uniqueId As String)
            Me.UniqueId = uniqueId
        End Sub
        Public ReadOnly Property FolderName As WellKnownFolderName?
        Public ReadOnly Property UniqueId As String
        Public Shared Widening Operator CType(name As WellKnownFolderName) As FolderId
            Return New FolderId(name)
        End Operator
        Public Shared Widening Operator CType(uniqueId As String) As FolderId
            Return New FolderId(uniqueId)
        End Operator
        Public Shared Operator =(a As FolderId, b As FolderId) As Boolean
            If a Is Nothing OrElse b Is Nothing Then Return a Is b
            Return a.ToString = b.ToString
        End Operator
        Public Shared Operator <>(a As FolderId, b As FolderId) As Boolean
            Return Not a = b
        End Operator
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim o = TryCast(obj, FolderId)
            Return o IsNot Nothing AndAlso o.ToString = ToString()
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return ToString.GetHashCode
        End Function
        Public Overrides Function ToString() As String
            Return If(UniqueId, FolderName.ToString)
        End Function
    End Class

    Public Class ItemId
        Public Sub New(uniqueId As String)
            Me.UniqueId = uniqueId
        End Sub
        Public ReadOnly Property UniqueId As String
        ''' <summary>The version of the item (the mailbox's unique id stays the same).</summary>
        Public ReadOnly Property ChangeKey As String
            Get
                ' ChangeKey equals the id here and never changes when the message changes, unlike
                ' Exchange, whose change key moves with each modification.
                Return UniqueId
            End Get
        End Property
        Public Shared Widening Operator CType(uniqueId As String) As ItemId
            Return New ItemId(uniqueId)
        End Operator
        Friend ReadOnly Property FolderName As String
            Get
                Return UniqueId.Substring(0, UniqueId.LastIndexOf("|"c))
            End Get
        End Property
        Friend ReadOnly Property Uid As UniqueId
            Get
                Return New UniqueId(CUInt(UniqueId.Substring(UniqueId.LastIndexOf("|"c) + 1)))
            End Get
        End Property
        Public Overrides Function Equals(obj As Object) As Boolean
            Dim o = TryCast(obj, ItemId)
            Return o IsNot Nothing AndAlso o.UniqueId = UniqueId
        End Function
        Public Overrides Function GetHashCode() As Integer
            Return UniqueId.GetHashCode
        End Function
        Public Overrides Function ToString() As String
            Return UniqueId
        End Function
    End Class

    ' ---- schema ----

    Public MustInherit Class PropertyDefinitionBase
        Public MustOverride ReadOnly Property Name As String
        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class PropertyDefinition
        Inherits PropertyDefinitionBase
        Private ReadOnly m_Name As String
        Friend Sub New(name As String)
            m_Name = name
        End Sub
        Public Overrides ReadOnly Property Name As String
            Get
                Return m_Name
            End Get
        End Property
    End Class

    Public Class ServiceObjectSchema
        Public Shared ReadOnly ExtendedProperties As New PropertyDefinition("ExtendedProperties")
    End Class

    Public Class ItemSchema
        Inherits ServiceObjectSchema
        Public Shared ReadOnly AllowedResponseActions As New PropertyDefinition("AllowedResponseActions")
        Public Shared ReadOnly ArchiveTag As New PropertyDefinition("ArchiveTag")
        Public Shared ReadOnly Attachments As New PropertyDefinition("Attachments")
        Public Shared ReadOnly Body As New PropertyDefinition("Body")
        Public Shared ReadOnly Categories As New PropertyDefinition("Categories")
        Public Shared ReadOnly ConversationId As New PropertyDefinition("ConversationId")
        Public Shared ReadOnly Culture As New PropertyDefinition("Culture")
        Public Shared ReadOnly DateTimeCreated As New PropertyDefinition("DateTimeCreated")
        Public Shared ReadOnly DateTimeReceived As New PropertyDefinition("DateTimeReceived")
        Public Shared ReadOnly DateTimeSent As New PropertyDefinition("DateTimeSent")
        Public Shared ReadOnly DisplayCc As New PropertyDefinition("DisplayCc")
        Public Shared ReadOnly DisplayTo As New PropertyDefinition("DisplayTo")
        Public Shared ReadOnly EffectiveRights As New PropertyDefinition("EffectiveRights")
        Public Shared ReadOnly EntityExtractionResult As New PropertyDefinition("EntityExtractionResult")
        Public Shared ReadOnly Flag As New PropertyDefinition("Flag")
        Public Shared ReadOnly HasAttachments As New PropertyDefinition("HasAttachments")
        Public Shared ReadOnly IconIndex As New PropertyDefinition("IconIndex")
        Public Shared ReadOnly Id As New PropertyDefinition("Id")
        Public Shared ReadOnly Importance As New PropertyDefinition("Importance")
        Public Shared ReadOnly InReplyTo As New PropertyDefinition("InReplyTo")
        Public Shared ReadOnly InstanceKey As New PropertyDefinition("InstanceKey")
        Public Shared ReadOnly InternetMessageHeaders As New PropertyDefinition("InternetMessageHeaders")
        Public Shared ReadOnly IsAssociated As New PropertyDefinition("IsAssociated")
        Public Shared ReadOnly IsDraft As New PropertyDefinition("IsDraft")
        Public Shared ReadOnly IsFromMe As New PropertyDefinition("IsFromMe")
        Public Shared ReadOnly IsReminderSet As New PropertyDefinition("IsReminderSet")
        Public Shared ReadOnly IsResend As New PropertyDefinition("IsResend")
        Public Shared ReadOnly IsSubmitted As New PropertyDefinition("IsSubmitted")
        Public Shared ReadOnly IsUnmodified As New PropertyDefinition("IsUnmodified")
        Public Shared ReadOnly ItemClass As New PropertyDefinition("ItemClass")
        Public Shared ReadOnly LastModifiedName As New PropertyDefinition("LastModifiedName")
        Public Shared ReadOnly LastModifiedTime As New PropertyDefinition("LastModifiedTime")
        Public Shared ReadOnly MimeContent As New PropertyDefinition("MimeContent")
        Public Shared ReadOnly NormalizedBody As New PropertyDefinition("NormalizedBody")
        Public Shared ReadOnly ParentFolderId As New PropertyDefinition("ParentFolderId")
        Public Shared ReadOnly PolicyTag As New PropertyDefinition("PolicyTag")
        Public Shared ReadOnly Preview As New PropertyDefinition("Preview")
        Public Shared ReadOnly ReminderDueBy As New PropertyDefinition("ReminderDueBy")
        Public Shared ReadOnly ReminderMinutesBeforeStart As New PropertyDefinition("ReminderMinutesBeforeStart")
        Public Shared ReadOnly RetentionDate As New PropertyDefinition("RetentionDate")
        Public Shared ReadOnly Sensitivity As New PropertyDefinition("Sensitivity")
        Public Shared ReadOnly Size As New PropertyDefinition("Size")
        Public Shared ReadOnly StoreEntryId As New PropertyDefinition("StoreEntryId")
        Public Shared ReadOnly Subject As New PropertyDefinition("Subject")
        Public Shared ReadOnly TextBody As New PropertyDefinition("TextBody")
        Public Shared ReadOnly UniqueBody As New PropertyDefinition("UniqueBody")
        Public Shared ReadOnly WebClientEditFormQueryString As New PropertyDefinition("WebClientEditFormQueryString")
        Public Shared ReadOnly WebClientReadFormQueryString As New PropertyDefinition("WebClientReadFormQueryString")
    End Class

    Public Class FolderSchema
        Inherits ServiceObjectSchema
        Public Shared ReadOnly ArchiveTag As New PropertyDefinition("ArchiveTag")
        Public Shared ReadOnly ChildFolderCount As New PropertyDefinition("ChildFolderCount")
        Public Shared ReadOnly DisplayName As New PropertyDefinition("DisplayName")
        Public Shared ReadOnly EffectiveRights As New PropertyDefinition("EffectiveRights")
        Public Shared ReadOnly FolderClass As New PropertyDefinition("FolderClass")
        Public Shared ReadOnly Id As New PropertyDefinition("Id")
        Public Shared ReadOnly ManagedFolderInformation As New PropertyDefinition("ManagedFolderInformation")
        Public Shared ReadOnly ParentFolderId As New PropertyDefinition("ParentFolderId")
        Public Shared ReadOnly PolicyTag As New PropertyDefinition("PolicyTag")
        Public Shared ReadOnly TotalCount As New PropertyDefinition("TotalCount")
        Public Shared ReadOnly UnreadCount As New PropertyDefinition("UnreadCount")
        Public Shared ReadOnly WellKnownFolderName As New PropertyDefinition("WellKnownFolderName")
    End Class

    Public Class PropertySet
        Inherits List(Of PropertyDefinitionBase)
        Public Shared ReadOnly Property FirstClassProperties As New PropertySet(BasePropertySet.FirstClassProperties)
        Public Shared ReadOnly Property IdOnly As New PropertySet(BasePropertySet.IdOnly)
        Public Sub New()
        End Sub
        Public Sub New(basePropertySet As BasePropertySet, ParamArray additionalProperties As PropertyDefinitionBase())
            Me.BasePropertySet = basePropertySet
            AddRange(additionalProperties)
        End Sub
        Public Sub New(ParamArray additionalProperties As PropertyDefinitionBase())
            AddRange(additionalProperties)
        End Sub
        Public Property BasePropertySet As BasePropertySet = BasePropertySet.IdOnly
    End Class

    ' ---- views and results ----

    Public Class ItemView
        Public Sub New(pageSize As Integer)
            Me.PageSize = pageSize
        End Sub
        Public Sub New(pageSize As Integer, offset As Integer)
            Me.PageSize = pageSize
            Me.Offset = offset
        End Sub
        Public Property PageSize As Integer
        Public Property Offset As Integer
        Public Property PropertySet As PropertySet
    End Class

    Public Class FolderView
        Public Sub New(pageSize As Integer)
            Me.PageSize = pageSize
        End Sub
        Public Property PageSize As Integer
        Public Property Offset As Integer
        Public Property PropertySet As PropertySet
    End Class

    Public Class FindItemsResults(Of T)
        Implements IEnumerable(Of T)
        Public ReadOnly Property Items As New System.Collections.ObjectModel.Collection(Of T)
        ''' <summary>
        ''' TotalCount counts only the items of this page, after Offset and PageSize, whereas the
        ''' managed API reports the total for the whole folder.
        ''' </summary>
        Public ReadOnly Property TotalCount As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Items.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class FindFoldersResults
        Implements IEnumerable(Of Folder)
        Public ReadOnly Property Folders As New System.Collections.ObjectModel.Collection(Of Folder)
        Public ReadOnly Property Items As System.Collections.ObjectModel.Collection(Of Folder)
            Get
                Return Folders
            End Get
        End Property
        ''' <summary>
        ''' Likewise, this counts only the folders returned, not the total under the parent.
        ''' </summary>
        Public ReadOnly Property TotalCount As Integer
            Get
                Return Folders.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of Folder) Implements IEnumerable(Of Folder).GetEnumerator
            Return Folders.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Folders.GetEnumerator()
        End Function
    End Class

    ' ---- folders ----

    Public Class Folder
        Private m_Folder As IMailFolder
        Private m_NewName As String

        Public Sub New(service As ExchangeService)
            Me.Service = service
        End Sub

        Friend Sub New(service As ExchangeService, f As IMailFolder)
            Me.Service = service
            m_Folder = f
        End Sub

        Public ReadOnly Property Service As ExchangeService
        ''' <summary>
        ''' Every folder reports IPF.Note whatever it holds, and setting it changes nothing on the
        ''' server.
        ''' </summary>
        Public Property FolderClass As String = "IPF.Note"

        Public Shared Function Bind(service As ExchangeService, id As FolderId) As Folder
            Return New Folder(service, service.ImapFolder(id))
        End Function

        ''' <summary>The well-known folder this folder is (the inbox, the sent items...), Nothing for another.</summary>
        Public ReadOnly Property WellKnownFolderName As WellKnownFolderName?
            Get
                For Each n As Data.WellKnownFolderName In {Data.WellKnownFolderName.Inbox, Data.WellKnownFolderName.SentItems, Data.WellKnownFolderName.Drafts, Data.WellKnownFolderName.DeletedItems, Data.WellKnownFolderName.JunkEmail}
                    Try
                        Dim w = Service.ImapFolder(New FolderId(n), False)
                        If w IsNot Nothing AndAlso w.FullName = m_Folder.FullName Then Return n
                    Catch ex As Exception
                    End Try
                Next
                Return Nothing
            End Get
        End Property

        Public Shared Function Bind(service As ExchangeService, id As FolderId, propertySet As PropertySet) As Folder
            Return Bind(service, id)
        End Function

        Public Shared Function Bind(service As ExchangeService, name As WellKnownFolderName) As Folder
            Return Bind(service, New FolderId(name))
        End Function

        Public ReadOnly Property Id As FolderId
            Get
                Return If(m_Folder Is Nothing, Nothing, New FolderId(m_Folder.FullName))
            End Get
        End Property

        Public ReadOnly Property ParentFolderId As FolderId
            Get
                Return If(m_Folder Is Nothing OrElse m_Folder.ParentFolder Is Nothing, Nothing, New FolderId(m_Folder.ParentFolder.FullName))
            End Get
        End Property

        Public Property DisplayName As String
            Get
                Return If(m_Folder Is Nothing, m_NewName, m_Folder.Name)
            End Get
            Set(value As String)
                m_NewName = value
            End Set
        End Property

        Private Function Status() As IMailFolder
            m_Folder.Status(StatusItems.Count Or StatusItems.Unread)
            Return m_Folder
        End Function

        ''' <summary>
        ''' Each read sends an IMAP STATUS, so the count is current, not the value fetched at Bind
        ''' or Load as in the managed API.
        ''' </summary>
        Public ReadOnly Property TotalCount As Integer
            Get
                Return Status().Count
            End Get
        End Property

        Public ReadOnly Property UnreadCount As Integer
            Get
                Return Status().Unread
            End Get
        End Property

        Public ReadOnly Property ChildFolderCount As Integer
            Get
                Return m_Folder.GetSubfolders(False).Count
            End Get
        End Property

        ''' <summary>Creates the new folder under the parent, which refuses a name it already holds (as Exchange does).</summary>
        Public Sub Save(parentFolderId As FolderId)
            Dim parent = Service.ImapFolder(parentFolderId)
            ' A duplicate name throws InvalidOperationException here, not the
            ' ServiceResponseException the managed API raises.
            If parent.GetSubfolders().Any(Function(f) f.Name = m_NewName) Then Throw New InvalidOperationException("A folder with the specified name already exists.")
            m_Folder = parent.Create(m_NewName, True)
        End Sub

        Public Sub Save(parentFolderName As WellKnownFolderName)
            Save(New FolderId(parentFolderName))
        End Sub

        ''' <summary>Renames the folder to its new DisplayName.</summary>
        Public Sub Update()
            If m_NewName IsNot Nothing AndAlso m_NewName <> m_Folder.Name Then m_Folder.Rename(m_Folder.ParentFolder, m_NewName)
        End Sub

        ''' <summary>
        ''' mode is ignored; the IMAP folder is always deleted outright, even for SoftDelete or
        ''' MoveToDeletedItems.
        ''' </summary>
        Public Sub Delete(mode As DeleteMode)
            m_Folder.Delete()
        End Sub

        Public Function Move(destinationFolderId As FolderId) As Folder
            m_Folder.Rename(Service.ImapFolder(destinationFolderId), m_Folder.Name)
            Return Me
        End Function

        ''' <summary>Deletes the folder's messages (and subfolders when asked).</summary>
        Public Sub Empty(mode As DeleteMode, deleteSubFolders As Boolean)
            ' mode is ignored; the messages are flagged \Deleted and expunged, never moved to the
            ' deleted items.
            m_Folder.Open(FolderAccess.ReadWrite)
            Dim uids = m_Folder.Search(SearchQuery.All)
            If uids.Count > 0 Then
                m_Folder.AddFlags(uids, MessageFlags.Deleted, True)
                m_Folder.Expunge()
            End If
            m_Folder.Close()
            If deleteSubFolders Then
                For Each s In m_Folder.GetSubfolders(False)
                    s.Delete()
                Next
            End If
        End Sub

        ''' <summary>
        ''' Load does nothing here; the counts are read live and the name comes from the IMAP
        ''' folder.
        ''' </summary>
        Public Sub Load()
        End Sub

        Public Sub Load(propertySet As PropertySet)
        End Sub

        ''' <summary>The folder's messages, newest first, from the view's offset.</summary>
        Public Function FindItems(view As ItemView) As FindItemsResults(Of Item)
            Dim r As New FindItemsResults(Of Item)
            m_Folder.Open(FolderAccess.ReadOnly)
            Try
                ' All summaries are fetched and sorted newest first by their Date before paging,
                ' and the view's PropertySet is ignored.
                Dim summaries = m_Folder.Fetch(0, -1, MessageSummaryItems.UniqueId Or MessageSummaryItems.Flags Or MessageSummaryItems.Envelope Or MessageSummaryItems.Size).OrderByDescending(Function(s) s.Date).ToList
                For Each s In summaries.Skip(view.Offset).Take(view.PageSize)
                    r.Items.Add(New EmailMessage(Service, m_Folder.FullName, s))
                Next
            Finally
                m_Folder.Close()
            End Try
            Return r
        End Function
    End Class

    ' ---- items ----

    Public Class EmailAddress
        Public Sub New()
        End Sub
        Public Sub New(address As String)
            Me.Address = address
        End Sub
        Public Sub New(name As String, address As String)
            Me.Name = name
            Me.Address = address
        End Sub
        Public Property Name As String = ""
        Public Property Address As String = ""
        Public Overrides Function ToString() As String
            Return If(Name <> "", Name & " <" & Address & ">", Address)
        End Function
    End Class

    Public Class EmailAddressCollection
        Inherits List(Of EmailAddress)
        Public Overloads Function Add(address As String) As EmailAddress
            Dim a As New EmailAddress(address)
            MyBase.Add(a)
            Return a
        End Function
        Public Overloads Function Add(name As String, address As String) As EmailAddress
            Dim a As New EmailAddress(name, address)
            MyBase.Add(a)
            Return a
        End Function
    End Class

    Public Class MessageBody
        Public Sub New()
        End Sub
        Public Sub New(bodyType As BodyType, text As String)
            Me.BodyType = bodyType
            Me.Text = text
        End Sub
        Public Property BodyType As BodyType
        Public Property Text As String = ""
        Public Shared Widening Operator CType(text As String) As MessageBody
            Return New MessageBody(BodyType.HTML, text)
        End Operator
        Public Shared Widening Operator CType(body As MessageBody) As String
            Return If(body Is Nothing, Nothing, body.Text)
        End Operator
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class MimeContent
        Public Sub New(characterSet As String, content As Byte())
            Me.Content = content
        End Sub
        Public Property Content As Byte()
        Public Overrides Function ToString() As String
            Return If(Content Is Nothing, "", System.Text.Encoding.UTF8.GetString(Content))
        End Function
    End Class

    Public Class Attachment
        Public Property Name As String = ""
        Public Property ContentId As String = ""
        Public Property ContentType As String = ""
        Public Property IsInline As Boolean
        Public Property Size As Integer
        Public Overridable Sub Load()
        End Sub
    End Class

    Public Class FileAttachment
        Inherits Attachment
        Public Property Content As Byte()
        Public Property FileName As String = ""
        Public Overloads Sub Load(fileName As String)
            File.WriteAllBytes(fileName, Content)
        End Sub
    End Class

    Public Class AttachmentCollection
        Inherits List(Of Attachment)
        Public Function AddFileAttachment(fileName As String) As FileAttachment
            Dim a As New FileAttachment With {.Name = Path.GetFileName(fileName), .FileName = fileName, .Content = File.ReadAllBytes(fileName)}
            Add(a)
            Return a
        End Function
        Public Function AddFileAttachment(name As String, fileName As String) As FileAttachment
            Dim a = AddFileAttachment(fileName)
            a.Name = name
            Return a
        End Function
        Public Function AddFileAttachment(name As String, content As Byte()) As FileAttachment
            Dim a As New FileAttachment With {.Name = name, .Content = content}
            Add(a)
            Return a
        End Function
        Public Overrides Function ToString() As String
            Return String.Join(";", Me.Select(Function(a) a.Name))
        End Function
    End Class

    Public Class InternetMessageHeader
        Public Property Name As String
        Public Property Value As String
    End Class

    ''' <summary>An item of a folder: a message of the IMAP folder, loaded on demand.</summary>
    Public Class Item
        Protected m_FolderName As String
        Protected m_Uid As UniqueId?
        Protected m_Message As MimeMessage
        Protected m_Summary As IMessageSummary
        Private m_IsRead As Boolean?

        Public Sub New(service As ExchangeService)
            Me.Service = service
        End Sub

        Public ReadOnly Property Service As ExchangeService

        Public ReadOnly Property Id As ItemId
            Get
                Return If(m_Uid.HasValue, New ItemId(m_FolderName & "|" & m_Uid.Value.Id), Nothing)
            End Get
        End Property

        Public ReadOnly Property ParentFolderId As FolderId
            Get
                Return If(m_FolderName Is Nothing, Nothing, New FolderId(m_FolderName))
            End Get
        End Property

        Friend Function Folder(access As FolderAccess) As IMailFolder
            Dim f = Service.Imap().GetFolder(m_FolderName)
            f.Open(access)
            Return f
        End Function

        Public Overridable Sub Load()
            If Not m_Uid.HasValue Then Exit Sub
            Dim f = Folder(FolderAccess.ReadOnly)
            Try
                m_Message = f.GetMessage(m_Uid.Value)
                m_Summary = f.Fetch(New List(Of UniqueId) From {m_Uid.Value}, MessageSummaryItems.UniqueId Or MessageSummaryItems.Flags Or MessageSummaryItems.Size Or MessageSummaryItems.Envelope).FirstOrDefault
            Finally
                f.Close()
            End Try
            OnLoaded()
        End Sub

        ''' <summary>
        ''' The property set is ignored; the whole message and its summary are always fetched.
        ''' </summary>
        Public Sub Load(propertySet As PropertySet)
            Load()
        End Sub

        Protected Overridable Sub OnLoaded()
        End Sub

        Friend Sub EnsureLoaded()
            If m_Message Is Nothing AndAlso m_Uid.HasValue Then Load()
        End Sub

        Public Property IsRead As Boolean
            Get
                If m_IsRead.HasValue Then Return m_IsRead.Value
                Return m_Summary IsNot Nothing AndAlso m_Summary.Flags.HasValue AndAlso m_Summary.Flags.Value.HasFlag(MessageFlags.Seen)
            End Get
            Set(value As Boolean)
                m_IsRead = value
            End Set
        End Property

        ''' <summary>Stores the read state.</summary>
        Public Sub Update(mode As ConflictResolutionMode)
            ' Only IsRead is written back. Subject, Body, From and recipients set on a bound
            ' message stay local, unlike the managed API, which saves every changed property.
            If Not m_Uid.HasValue OrElse Not m_IsRead.HasValue Then Exit Sub
            Dim f = Folder(FolderAccess.ReadWrite)
            Try
                If m_IsRead.Value Then f.AddFlags(m_Uid.Value, MessageFlags.Seen, True) Else f.RemoveFlags(m_Uid.Value, MessageFlags.Seen, True)
            Finally
                f.Close()
            End Try
        End Sub

        Public Sub Delete(mode As DeleteMode)
            ' SoftDelete and HardDelete both expunge the message here, whereas Exchange keeps a
            ' soft-deleted item recoverable.
            If mode = DeleteMode.MoveToDeletedItems Then
                Move(New FolderId(WellKnownFolderName.DeletedItems))
                Exit Sub
            End If
            Dim f = Folder(FolderAccess.ReadWrite)
            Try
                f.AddFlags(m_Uid.Value, MessageFlags.Deleted, True)
                f.Expunge()
            Finally
                f.Close()
            End Try
        End Sub

        ''' <summary>
        ''' The same object is returned with its folder and UID changed, while the managed API
        ''' returns a new item.
        ''' </summary>
        Public Function Move(destinationFolderId As FolderId) As Item
            Dim dest = Service.ImapFolder(destinationFolderId)
            Dim f = Folder(FolderAccess.ReadWrite)
            Try
                Dim newUid = f.MoveTo(m_Uid.Value, dest)
                m_FolderName = dest.FullName
                If newUid.HasValue Then m_Uid = newUid.Value
            Finally
                f.Close()
            End Try
            Return Me
        End Function

        Public Function Move(destinationFolderName As WellKnownFolderName) As Item
            Return Move(New FolderId(destinationFolderName))
        End Function

        ''' <summary>
        ''' The original item is returned, not the copy, so the result's Id still names the source
        ''' message.
        ''' </summary>
        Public Function Copy(destinationFolderId As FolderId) As Item
            Dim dest = Service.ImapFolder(destinationFolderId)
            Dim f = Folder(FolderAccess.ReadOnly)
            Try
                f.CopyTo(m_Uid.Value, dest)
            Finally
                f.Close()
            End Try
            Return Me
        End Function
    End Class

    Public Class EmailMessage
        Inherits Item

        Private m_Subject As String
        Private m_Body As MessageBody
        Private m_From As EmailAddress
        Private m_Attachments As AttachmentCollection

        Public Sub New(service As ExchangeService)
            MyBase.New(service)
        End Sub

        Friend Sub New(service As ExchangeService, folderName As String, s As IMessageSummary)
            MyBase.New(service)
            m_FolderName = folderName
            m_Uid = s.UniqueId
            m_Summary = s
        End Sub

        Public Shared Shadows Function Bind(service As ExchangeService, id As ItemId) As EmailMessage
            Dim m As New EmailMessage(service)
            m.m_FolderName = id.FolderName
            m.m_Uid = id.Uid
            m.Load()
            Return m
        End Function

        Public Shared Shadows Function Bind(service As ExchangeService, id As ItemId, propertySet As PropertySet) As EmailMessage
            Return Bind(service, id)
        End Function

        Public ReadOnly Property ToRecipients As New EmailAddressCollection
        Public ReadOnly Property CcRecipients As New EmailAddressCollection
        Public ReadOnly Property BccRecipients As New EmailAddressCollection

        Protected Overrides Sub OnLoaded()
            m_Subject = Nothing
            m_Body = Nothing
            m_From = Nothing
            m_Attachments = Nothing
            ToRecipients.Clear() : CcRecipients.Clear() : BccRecipients.Clear()
            For Each a In m_Message.To.Mailboxes
                ToRecipients.Add(a.Name, a.Address)
            Next
            For Each a In m_Message.Cc.Mailboxes
                CcRecipients.Add(a.Name, a.Address)
            Next
            For Each a In m_Message.Bcc.Mailboxes
                BccRecipients.Add(a.Name, a.Address)
            Next
        End Sub

        Public Property Subject As String
            Get
                If m_Subject IsNot Nothing Then Return m_Subject
                If m_Summary IsNot Nothing AndAlso m_Summary.Envelope IsNot Nothing Then Return If(m_Summary.Envelope.Subject, "")
                EnsureLoaded()
                Return If(m_Message?.Subject, "")
            End Get
            Set(value As String)
                m_Subject = value
            End Set
        End Property

        Public Property Body As MessageBody
            Get
                If m_Body IsNot Nothing Then Return m_Body
                EnsureLoaded()
                If m_Message Is Nothing Then Return New MessageBody(BodyType.Text, "")
                If m_Message.HtmlBody IsNot Nothing Then Return New MessageBody(BodyType.HTML, m_Message.HtmlBody)
                Return New MessageBody(BodyType.Text, If(m_Message.TextBody, ""))
            End Get
            Set(value As MessageBody)
                m_Body = value
            End Set
        End Property

        Public ReadOnly Property TextBody As MessageBody
            Get
                EnsureLoaded()
                Return New MessageBody(BodyType.Text, If(m_Message?.TextBody, ""))
            End Get
        End Property

        ''' <summary>
        ''' UniqueBody and NormalizedBody give the full Body here, whereas Exchange strips quoted
        ''' earlier messages from UniqueBody.
        ''' </summary>
        Public ReadOnly Property UniqueBody As MessageBody
            Get
                Return Body
            End Get
        End Property

        Public ReadOnly Property NormalizedBody As MessageBody
            Get
                Return Body
            End Get
        End Property

        Public Property From As EmailAddress
            Get
                If m_From IsNot Nothing Then Return m_From
                Dim a As MailboxAddress = Nothing
                If m_Summary IsNot Nothing AndAlso m_Summary.Envelope IsNot Nothing Then a = m_Summary.Envelope.From.Mailboxes.FirstOrDefault
                If a Is Nothing Then
                    EnsureLoaded()
                    a = m_Message?.From.Mailboxes.FirstOrDefault
                End If
                Return If(a Is Nothing, New EmailAddress(), New EmailAddress(a.Name, a.Address))
            End Get
            Set(value As EmailAddress)
                m_From = value
            End Set
        End Property

        Public ReadOnly Property DisplayTo As String
            Get
                EnsureLoaded()
                Return String.Join("; ", ToRecipients.Select(Function(a) If(a.Name <> "", a.Name, a.Address)))
            End Get
        End Property

        Public ReadOnly Property DisplayCc As String
            Get
                EnsureLoaded()
                Return String.Join("; ", CcRecipients.Select(Function(a) If(a.Name <> "", a.Name, a.Address)))
            End Get
        End Property

        Public ReadOnly Property DateTimeReceived As Date
            Get
                ' The envelope date is the message's Date header, so this is when the message was
                ' written, not when the server received it. With neither a summary nor a message,
                ' it gives the current time.
                If m_Summary IsNot Nothing AndAlso m_Summary.Envelope IsNot Nothing AndAlso m_Summary.Envelope.Date.HasValue Then Return m_Summary.Envelope.Date.Value.LocalDateTime
                EnsureLoaded()
                Return If(m_Message Is Nothing, Date.Now, m_Message.Date.LocalDateTime)
            End Get
        End Property

        ''' <summary>
        ''' DateTimeSent, DateTimeCreated and LastModifiedTime all repeat DateTimeReceived here.
        ''' </summary>
        Public ReadOnly Property DateTimeSent As Date
            Get
                Return DateTimeReceived
            End Get
        End Property

        Public ReadOnly Property DateTimeCreated As Date
            Get
                Return DateTimeReceived
            End Get
        End Property

        Public ReadOnly Property LastModifiedTime As Date
            Get
                Return DateTimeReceived
            End Get
        End Property

        Public ReadOnly Property LastModifiedName As String = ""

        ''' <summary>
        ''' The setter discards the value, so a set importance is neither sent nor saved.
        ''' </summary>
        Public Property Importance As Importance
            Get
                EnsureLoaded()
                If m_Message Is Nothing Then Return Importance.Normal
                Select Case m_Message.Importance
                    Case MessageImportance.High : Return Importance.High
                    Case MessageImportance.Low : Return Importance.Low
                    Case Else : Return Importance.Normal
                End Select
            End Get
            Set(value As Importance)
            End Set
        End Property

        Public ReadOnly Property InReplyTo As String
            Get
                EnsureLoaded()
                Return If(m_Message?.InReplyTo, "")
            End Get
        End Property

        Public ReadOnly Property InternetMessageHeaders As List(Of InternetMessageHeader)
            Get
                EnsureLoaded()
                If m_Message Is Nothing Then Return New List(Of InternetMessageHeader)
                Return m_Message.Headers.Select(Function(h) New InternetMessageHeader With {.Name = h.Field, .Value = h.Value}).ToList
            End Get
        End Property

        Public ReadOnly Property Attachments As AttachmentCollection
            Get
                If m_Attachments IsNot Nothing Then Return m_Attachments
                m_Attachments = New AttachmentCollection
                EnsureLoaded()
                If m_Message IsNot Nothing Then
                    For Each part In m_Message.BodyParts.OfType(Of MimePart)()
                        If Not part.IsAttachment AndAlso part.ContentId Is Nothing Then Continue For
                        Using ms As New MemoryStream()
                            part.Content.DecodeTo(ms)
                            m_Attachments.Add(New FileAttachment With {.Name = If(part.FileName, part.ContentId), .Content = ms.ToArray(), .ContentId = If(part.ContentId, ""), .ContentType = part.ContentType.MimeType, .IsInline = Not part.IsAttachment, .Size = CInt(ms.Length)})
                        End Using
                    Next
                End If
                Return m_Attachments
            End Get
        End Property

        Public ReadOnly Property HasAttachments As Boolean
            Get
                Return Attachments.Count > 0
            End Get
        End Property

        Public ReadOnly Property MimeContent As MimeContent
            Get
                EnsureLoaded()
                If m_Message Is Nothing Then Return Nothing
                Using ms As New MemoryStream()
                    m_Message.WriteTo(ms)
                    Return New MimeContent("UTF-8", ms.ToArray())
                End Using
            End Get
        End Property

        Public ReadOnly Property Size As Integer
            Get
                Return If(m_Summary IsNot Nothing AndAlso m_Summary.Size.HasValue, CInt(m_Summary.Size.Value), 0)
            End Get
        End Property

        Public ReadOnly Property IsDraft As Boolean
            Get
                Return m_Summary IsNot Nothing AndAlso m_Summary.Flags.HasValue AndAlso m_Summary.Flags.Value.HasFlag(MessageFlags.Draft)
            End Get
        End Property

        ''' <summary>The follow-up flag: Flagged when the IMAP message has \Flagged.</summary>
        Public ReadOnly Property Flag As Flag
            Get
                Dim flagged = m_Summary IsNot Nothing AndAlso m_Summary.Flags.HasValue AndAlso m_Summary.Flags.Value.HasFlag(MessageFlags.Flagged)
                Return New Flag With {.FlagStatus = If(flagged, ItemFlagStatus.Flagged, ItemFlagStatus.NotFlagged)}
            End Get
        End Property

        ''' <summary>
        ''' These properties hold fixed defaults here and never reflect the message.
        ''' </summary>
        Public ReadOnly Property ItemClass As String = "IPM.Note"
        Public ReadOnly Property IsResend As Boolean
        Public ReadOnly Property IsFromMe As Boolean
        Public ReadOnly Property IsSubmitted As Boolean
        Public ReadOnly Property IsUnmodified As Boolean = True
        Public ReadOnly Property IsAssociated As Boolean
        Public ReadOnly Property IsReminderSet As Boolean
        Public ReadOnly Property Categories As New List(Of String)
        Public ReadOnly Property ConversationId As String = ""
        Public ReadOnly Property Culture As String = ""
        Public ReadOnly Property IconIndex As Integer
        Public ReadOnly Property InstanceKey As Byte()
        Public ReadOnly Property StoreEntryId As Byte()
        Public ReadOnly Property RetentionDate As Date?
        Public ReadOnly Property PolicyTag As Object
        Public ReadOnly Property ArchiveTag As Object
        Public ReadOnly Property EffectiveRights As Object
        Public ReadOnly Property EntityExtractionResult As Object
        Public ReadOnly Property AllowedResponseActions As Object
        Public ReadOnly Property ExtendedProperties As New List(Of Object)
        Public ReadOnly Property WebClientEditFormQueryString As String = ""
        Public ReadOnly Property WebClientReadFormQueryString As String = ""

        Public ReadOnly Property Preview As String
            Get
                ' Preview cuts the body text to 255 characters, HTML markup included, whereas
                ' Exchange gives plain text.
                Dim t = If(Body?.Text, "")
                Return If(t.Length > 255, t.Substring(0, 255), t)
            End Get
        End Property

        ''' <summary>The message as MIME, from its set values.</summary>
        Private Function ToMime() As MimeMessage
            Dim m As New MimeMessage()
            Dim user = TryCast(Service.Credentials, WebCredentials)
            ' Without a set From, the sender becomes the login user name, taken as an address.
            Dim f = If(m_From, If(user IsNot Nothing, New EmailAddress(user.Username), New EmailAddress()))
            m.From.Add(New MailboxAddress(f.Name, f.Address))
            For Each a In ToRecipients
                m.To.Add(New MailboxAddress(a.Name, a.Address))
            Next
            For Each a In CcRecipients
                m.Cc.Add(New MailboxAddress(a.Name, a.Address))
            Next
            For Each a In BccRecipients
                m.Bcc.Add(New MailboxAddress(a.Name, a.Address))
            Next
            m.Subject = If(m_Subject, "")
            Dim b As New BodyBuilder()
            Dim body = If(m_Body, New MessageBody(BodyType.Text, ""))
            If body.BodyType = BodyType.HTML Then b.HtmlBody = body.Text Else b.TextBody = body.Text
            If m_Attachments IsNot Nothing Then
                For Each a In m_Attachments.OfType(Of FileAttachment)()
                    b.Attachments.Add(a.Name, a.Content)
                Next
            End If
            m.Body = b.ToMessageBody()
            Return m
        End Function

        ''' <summary>Sends the message and keeps a copy in the sent items.</summary>
        Public Sub SendAndSaveCopy()
            ' The message is sent over SMTP first and then appended to the sent folder in a
            ' separate IMAP call, where Exchange does both in one request.
            Dim m = ToMime()
            Service.Send(m)
            Service.ImapFolder(New FolderId(WellKnownFolderName.SentItems)).Append(m, MessageFlags.Seen)
        End Sub

        Public Sub Save(folder As WellKnownFolderName)
            ' Id stays Nothing after saving here, while the managed API sets the new item's id.
            Service.ImapFolder(New FolderId(folder)).Append(ToMime(), MessageFlags.Draft)
        End Sub
    End Class

    Public Class Appointment
        Inherits Item
        Public Sub New(service As ExchangeService)
            MyBase.New(service)
        End Sub
    End Class

    ' ---- notifications ----

    Public Class NotificationEvent
        Public Property EventType As EventType
        Public Property ParentFolderId As FolderId
    End Class

    Public Class ItemEvent
        Inherits NotificationEvent
        Public Property ItemId As ItemId
    End Class

    Public Class StreamingSubscription
        Friend Sub New(service As ExchangeService)
            Me.Service = service
        End Sub
        Public ReadOnly Property Service As ExchangeService
        Friend FolderIds As List(Of FolderId)
        Friend EventTypes As EventType()
    End Class

    Public Class NotificationEventArgs
        Inherits EventArgs
        Public Sub New(subscription As StreamingSubscription, events As IEnumerable(Of NotificationEvent))
            Me.Subscription = subscription
            Me.Events = events
        End Sub
        Public ReadOnly Property Subscription As StreamingSubscription
        Public ReadOnly Property Events As IEnumerable(Of NotificationEvent)
    End Class

    Public Class SubscriptionErrorEventArgs
        Inherits EventArgs
        Public Sub New(subscription As StreamingSubscription, exception As Exception)
            Me.Subscription = subscription
            Me.Exception = exception
        End Sub
        Public ReadOnly Property Subscription As StreamingSubscription
        Public ReadOnly Property Exception As Exception
    End Class

    Public Delegate Sub NotificationEventDelegate(sender As Object, args As NotificationEventArgs)
    Public Delegate Sub SubscriptionErrorDelegate(sender As Object, args As SubscriptionErrorEventArgs)

    Public Class StreamingSubscriptionConnection
        Implements IDisposable
        ''' <summary>
        ''' lifetime is ignored; the connection polls until Close or Dispose instead of ending after
        ''' that many minutes.
        ''' </summary>
        Public Sub New(service As ExchangeService, lifetime As Integer)
            Me.Service = service
        End Sub
        Public ReadOnly Property Service As ExchangeService
        Public ReadOnly Property CurrentSubscriptions As New List(Of StreamingSubscription)
        Public Property IsOpen As Boolean
        Public Event OnNotificationEvent As NotificationEventDelegate
        Public Event OnSubscriptionError As SubscriptionErrorDelegate
        Public Event OnDisconnect As SubscriptionErrorDelegate
        Public Sub AddSubscription(subscription As StreamingSubscription)
            CurrentSubscriptions.Add(subscription)
        End Sub
        Public Sub Open()
            IsOpen = True
            Call New Threading.Thread(AddressOf Suivre) With {.IsBackground = True}.Start()
        End Sub

        ''' <summary>While open: the messages that came in the subscribed folders since the last look raise the subscribed events.</summary>
        Private Sub Suivre()
            Dim Session As New ExchangeService(ExchangeVersion.Exchange2010_SP1) With {.Url = Service.Url, .Credentials = Service.Credentials}
            Dim Vus As New Dictionary(Of String, HashSet(Of UniqueId))
            While IsOpen
                ' Errors are swallowed and retried at the next round, so OnSubscriptionError is
                ' never raised here.
                Try
                    For Each a In CurrentSubscriptions.ToList
                        For Each id In a.FolderIds
                            Dim f = Session.ImapFolder(id)
                            f.Open(FolderAccess.ReadOnly)
                            Dim Uids = f.Search(SearchQuery.All)
                            f.Close()
                            ' The first look at a folder only records its UIDs, so messages
                            ' already present raise nothing. Deleted, Modified and the other event
                            ' types are never produced.
                            If Vus.ContainsKey(f.FullName) Then
                                Dim Evenements As New List(Of NotificationEvent)
                                For Each u In Uids.Where(Function(x) Not Vus(f.FullName).Contains(x))
                                    Evenements.Add(New ItemEvent With {.EventType = EventType.NewMail, .ItemId = New ItemId(f.FullName & "|" & u.Id), .ParentFolderId = New FolderId(f.FullName)})
                                    Evenements.Add(New ItemEvent With {.EventType = EventType.Created, .ItemId = New ItemId(f.FullName & "|" & u.Id), .ParentFolderId = New FolderId(f.FullName)})
                                Next
                                Evenements.RemoveAll(Function(x) Not a.EventTypes.Contains(x.EventType))
                                If Evenements.Count > 0 AndAlso IsOpen Then RaiseEvent OnNotificationEvent(Me, New NotificationEventArgs(a, Evenements))
                            End If
                            Vus(f.FullName) = New HashSet(Of UniqueId)(Uids)
                        Next
                    Next
                Catch ex As Exception
                    ' The server could not be reached: looked at again at the next round.
                End Try
                Threading.Thread.Sleep(2000)
            End While
        End Sub
        Public Sub Close()
            If Not IsOpen Then Exit Sub
            IsOpen = False
            RaiseEvent OnDisconnect(Me, New SubscriptionErrorEventArgs(Nothing, Nothing))
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            IsOpen = False
        End Sub
    End Class

End Namespace

Namespace Microsoft.Exchange.WebServices.Autodiscover
    Public Delegate Function AutodiscoverRedirectionUrlValidationCallback(redirectionUrl As String) As Boolean
End Namespace

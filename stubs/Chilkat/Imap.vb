' Stand-in for Chilkat.Imap and its result objects (the Chilkat IMAP client, not served): the members 003_Messages
' calls, handing the protocol on to MailKit's ImapClient. UnlockComponent is a licence check: it always refuses,
' LastErrorText telling there is no licence; a session that was refused does no work afterwards. Errors are caught
' into LastErrorText.
Imports MailKit
Imports MailKit.Net.Imap
Imports MailKit.Search

Namespace Chilkat

    ''' <summary>The mailbox names of a LIST.</summary>
    Public Class Mailboxes
        Friend ReadOnly Names As New List(Of String)
        Public ReadOnly Property Count As Integer
            Get
                Return Names.Count
            End Get
        End Property
        Public Function GetName(index As Integer) As String
            Return Names(index)
        End Function
    End Class

    ''' <summary>A set of message numbers or UIDs.</summary>
    Public Class MessageSet
        Friend ReadOnly Ids As New List(Of Integer)
        Public Property HasUids As Boolean = True
        Public ReadOnly Property Count As Integer
            Get
                Return Ids.Count
            End Get
        End Property
        Public Function GetId(index As Integer) As Integer
            Return Ids(index)
        End Function
    End Class

    Public Class EmailBundle
        Friend ReadOnly Emails As New List(Of Email)
        Public ReadOnly Property MessageCount As Integer
            Get
                Return Emails.Count
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Emails.Count
            End Get
        End Property
        Public Function GetEmail(index As Integer) As Email
            Return Emails(index)
        End Function
        Public Function GetUidls() As StringArray
            Dim s As New StringArray
            For Each e In Emails
                s.Append(e.Uidl)
            Next
            Return s
        End Function
        Public Sub SortByDate(ascending As Boolean)
            Emails.Sort(Function(a, b) If(ascending, a.LocalDate.CompareTo(b.LocalDate), b.LocalDate.CompareTo(a.LocalDate)))
        End Sub
    End Class

    Public Class StringArray
        Friend ReadOnly Items As New List(Of String)
        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property
        Public Function GetString(index As Integer) As String
            Return Items(index)
        End Function
        Public Function Append(s As String) As Boolean
            Items.Add(s)
            Return True
        End Function
        Public Function Contains(s As String) As Boolean
            Return Items.Contains(s)
        End Function
    End Class

    Public Class Imap
        Inherits ComposantSousLicence
        Implements IDisposable

        Private m_Client As ImapClient
        Private m_Folder As IMailFolder
        Private m_User As String = ""

        Public Property Port As Integer = 143
        Public Property Ssl As Boolean
        Public Property ConnectTimeout As Integer = 30
        ''' <summary>
        ''' Never read in this stub: only ConnectTimeout sets the MailKit client's Timeout, which
        ''' then governs every later command too, whereas in Chilkat ReadTimeout bounds the wait for
        ''' each server response.
        ''' </summary>
        Public Property ReadTimeout As Integer = 30
        ''' <summary>
        ''' AppendSeen, AutoDownloadAttachments and EnableEvents are stored but no member of this
        ''' stub reads them: fetches always bring the whole message and no events are raised, so
        ''' setting them changes nothing here, unlike in Chilkat.
        ''' </summary>
        Public Property AppendSeen As Boolean = True
        Public Property AutoDownloadAttachments As Boolean = True
        Public Property EnableEvents As Boolean
        ''' <summary>
        ''' Here PeekMode is read only in SelectMailbox, where it opens the mailbox read-only, so
        ''' MailKit then refuses later flag stores and expunges (caught as False) and changing it
        ''' after selection has no effect; in Chilkat it only makes fetches leave \Seen unset.
        ''' </summary>
        Public Property PeekMode As Boolean
        Public Property Tag As Object

        Private ReadOnly m_Verrou As New Object

        ''' <summary>Runs one command; the commands of several threads on one session run one at a time.</summary>
        Private Function Run(Of T)(f As Func(Of T), failed As T) As T
            If Verrouille Then Return failed
            SyncLock m_Verrou
                Try
                    LastErrorText = ""
                    Return f()
                Catch ex As Exception
                    LastErrorText = ex.Message
                    Return failed
                End Try
            End SyncLock
        End Function

        Public Function Connect(hostname As String) As Boolean
            Return Run(Function()
                           m_Client = New ImapClient() With {.Timeout = Math.Max(1, ConnectTimeout) * 1000}
                           m_Client.ServerCertificateValidationCallback = Function(s, c, ch, e) True
                           m_Client.Connect(hostname, Port, If(Ssl, MailKit.Security.SecureSocketOptions.SslOnConnect, MailKit.Security.SecureSocketOptions.None))
                           Return True
                       End Function, False)
        End Function

        Public Function Login(userName As String, password As String) As Boolean
            Return Run(Function()
                           m_Client.Authenticate(userName, password)
                           m_User = userName
                           Return True
                       End Function, False)
        End Function

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return m_Client IsNot Nothing AndAlso m_Client.IsConnected
            End Get
        End Property

        Public Function Disconnect() As Boolean
            Return Run(Function()
                           If m_Client IsNot Nothing AndAlso m_Client.IsConnected Then m_Client.Disconnect(True)
                           m_Folder = Nothing
                           Return True
                       End Function, False)
        End Function

        Public Function Noop() As Boolean
            Return Run(Function()
                           m_Client.NoOp()
                           Return True
                       End Function, False)
        End Function

        Public ReadOnly Property SeparatorChar As String
            Get
                Return Run(Function() m_Client.PersonalNamespaces(0).DirectorySeparator.ToString(), "/")
            End Get
        End Property

        ''' <summary>
        ''' reference and wildcardedMailbox are ignored: the result is always INBOX plus every
        ''' folder under the first personal namespace, whereas Chilkat sends them as the LIST
        ''' arguments so the server filters the names.
        ''' </summary>
        Public Function ListMailboxes(reference As String, wildcardedMailbox As String) As Mailboxes
            Return Run(Function()
                           Dim r As New Mailboxes
                           Dim root = m_Client.GetFolder(m_Client.PersonalNamespaces(0))
                           r.Names.Add(m_Client.Inbox.FullName)
                           For Each f In root.GetSubfolders(False)
                               AddFolder(r, f)
                           Next
                           Return r
                       End Function, Nothing)
        End Function

        Private Shared Sub AddFolder(r As Mailboxes, f As IMailFolder)
            If Not r.Names.Contains(f.FullName) Then r.Names.Add(f.FullName)
            For Each s In f.GetSubfolders(False)
                AddFolder(r, s)
            Next
        End Sub

        Public Function SelectMailbox(mailbox As String) As Boolean
            Return Run(Function()
                           m_Folder = m_Client.GetFolder(mailbox)
                           m_Folder.Open(If(PeekMode, FolderAccess.ReadOnly, FolderAccess.ReadWrite))
                           Return True
                       End Function, False)
        End Function

        Public ReadOnly Property SelectedMailbox As String
            Get
                Return If(m_Folder Is Nothing, "", m_Folder.FullName)
            End Get
        End Property

        Public ReadOnly Property NumMessages As Integer
            Get
                Return If(m_Folder Is Nothing, 0, m_Folder.Count)
            End Get
        End Property

        Public ReadOnly Property UidNext As Integer
            Get
                Return If(m_Folder Is Nothing OrElse m_Folder.UidNext Is Nothing, 0, CInt(m_Folder.UidNext.Value.Id))
            End Get
        End Property

        Public Function CreateMailbox(mailbox As String) As Boolean
            Return Run(Function()
                           Dim root = m_Client.GetFolder(m_Client.PersonalNamespaces(0))
                           Dim parent = root
                           Dim sep = root.DirectorySeparator
                           Dim parts = mailbox.Split(sep)
                           For i = 0 To parts.Length - 1
                               Dim existing = parent.GetSubfolders(False).FirstOrDefault(Function(f) f.Name = parts(i))
                               parent = If(existing, parent.Create(parts(i), True))
                           Next
                           Return True
                       End Function, False)
        End Function

        Public Function DeleteMailbox(mailbox As String) As Boolean
            Return Run(Function()
                           If m_Folder IsNot Nothing AndAlso m_Folder.FullName = mailbox Then
                               m_Folder.Close()
                               m_Folder = Nothing
                           End If
                           m_Client.GetFolder(mailbox).Delete()
                           Return True
                       End Function, False)
        End Function

        Public Function RenameMailbox(fromMailbox As String, toMailbox As String) As Boolean
            Return Run(Function()
                           Dim f = m_Client.GetFolder(fromMailbox)
                           Dim sep = f.DirectorySeparator
                           Dim i = toMailbox.LastIndexOf(sep)
                           Dim parent = If(i < 0, m_Client.GetFolder(m_Client.PersonalNamespaces(0)), m_Client.GetFolder(toMailbox.Substring(0, i)))
                           f.Rename(parent, If(i < 0, toMailbox, toMailbox.Substring(i + 1)))
                           Return True
                       End Function, False)
        End Function

        Private Function Index(id As Integer, bUid As Boolean) As Object
            If bUid Then Return New UniqueId(CUInt(id))
            Return id - 1
        End Function

        Private Function Summary(id As Integer, bUid As Boolean, items As MessageSummaryItems) As IMessageSummary
            If bUid Then Return m_Folder.Fetch(New List(Of UniqueId) From {New UniqueId(CUInt(id))}, items).FirstOrDefault()
            Return m_Folder.Fetch(id - 1, id - 1, items).FirstOrDefault()
        End Function

        Private Function Message(id As Integer, bUid As Boolean) As MimeKit.MimeMessage
            If bUid Then Return m_Folder.GetMessage(New UniqueId(CUInt(id)))
            Return m_Folder.GetMessage(id - 1)
        End Function

        Private Function ToEmail(m As MimeKit.MimeMessage, s As IMessageSummary) As Email
            Dim e = Email.FromMime(m)
            If s IsNot Nothing Then
                e.ImapUid = CInt(s.UniqueId.Id)
                e.Uidl = e.ImapUid.ToString()
                If s.Flags.HasValue Then
                    For Each f In FlagNames(s.Flags.Value)
                        e.Flags.Add(f)
                    Next
                End If
                If s.Keywords IsNot Nothing Then
                    For Each k In s.Keywords
                        e.Flags.Add(k)
                    Next
                End If
            End If
            Return e
        End Function

        Private Shared Function FlagNames(f As MessageFlags) As List(Of String)
            Dim l As New List(Of String)
            If f.HasFlag(MessageFlags.Seen) Then l.Add("\Seen")
            If f.HasFlag(MessageFlags.Answered) Then l.Add("\Answered")
            If f.HasFlag(MessageFlags.Flagged) Then l.Add("\Flagged")
            If f.HasFlag(MessageFlags.Deleted) Then l.Add("\Deleted")
            If f.HasFlag(MessageFlags.Draft) Then l.Add("\Draft")
            Return l
        End Function

        Public Function FetchSingle(msgId As Integer, bUid As Boolean) As Email
            Return Run(Function()
                           Dim s = Summary(msgId, bUid, MessageSummaryItems.UniqueId Or MessageSummaryItems.Flags Or MessageSummaryItems.Size)
                           Dim e = ToEmail(Message(msgId, bUid), s)
                           If Not PeekMode Then m_Folder.AddFlags(s.UniqueId, MessageFlags.Seen, True)
                           Return e
                       End Function, Nothing)
        End Function

        Public Function FetchSingleHeader(msgId As Integer, bUid As Boolean) As Email
            Return Run(Function()
                           Dim s = Summary(msgId, bUid, MessageSummaryItems.UniqueId Or MessageSummaryItems.Flags Or MessageSummaryItems.Size Or MessageSummaryItems.Headers)
                           Dim m As New MimeKit.MimeMessage(s.Headers)
                           Return ToEmail(m, s)
                       End Function, Nothing)
        End Function

        ''' <summary>The headers of the messages numbered first to last.</summary>
        Public Function FetchSequenceHeaders(first As Integer, last As Integer) As EmailBundle
            Return Run(Function()
                           Dim b As New EmailBundle
                           For Each s In m_Folder.Fetch(first - 1, last - 1, MessageSummaryItems.UniqueId Or MessageSummaryItems.Flags Or MessageSummaryItems.Size Or MessageSummaryItems.Headers)
                               b.Emails.Add(ToEmail(New MimeKit.MimeMessage(s.Headers), s))
                           Next
                           Return b
                       End Function, Nothing)
        End Function

        ''' <summary>The message's flags separated by spaces ("\Seen \Flagged").</summary>
        Public Function FetchFlags(msgId As Integer, bUid As Boolean) As String
            Return Run(Function()
                           Dim s = Summary(msgId, bUid, MessageSummaryItems.UniqueId Or MessageSummaryItems.Flags)
                           Dim l = FlagNames(s.Flags.GetValueOrDefault)
                           If s.Keywords IsNot Nothing Then l.AddRange(s.Keywords)
                           Return String.Join(" ", l)
                       End Function, "")
        End Function

        ''' <summary>1 when the fetched email has the flag ("Seen", "\Seen", a keyword), else 0.</summary>
        Public Function GetMailFlag(email As Email, flagName As String) As Integer
            If email Is Nothing Then Return 0
            Dim n = flagName.TrimStart("\"c)
            If n.Equals("UNSEEN", StringComparison.OrdinalIgnoreCase) Then Return If(email.Flags.Contains("\Seen"), 0, 1)
            Return If(email.Flags.Contains("\" & n) OrElse email.Flags.Contains(n), 1, 0)
        End Function

        Private Sub StoreFlag(uids As IList(Of UniqueId), flagName As String, value As Integer)
            Dim n = flagName.TrimStart("\"c)
            Dim f As MessageFlags = MessageFlags.None
            Select Case n.ToUpperInvariant()
                Case "SEEN" : f = MessageFlags.Seen
                Case "ANSWERED" : f = MessageFlags.Answered
                Case "FLAGGED" : f = MessageFlags.Flagged
                Case "DELETED" : f = MessageFlags.Deleted
                Case "DRAFT" : f = MessageFlags.Draft
            End Select
            If f <> MessageFlags.None Then
                If value <> 0 Then m_Folder.AddFlags(uids, f, True) Else m_Folder.RemoveFlags(uids, f, True)
            Else
                Dim k As New HashSet(Of String) From {n}
                If value <> 0 Then m_Folder.AddLabels(uids, k.ToList, True) Else m_Folder.RemoveLabels(uids, k.ToList, True)
            End If
        End Sub

        Private Function UidsOf(id As Integer, bUid As Boolean) As IList(Of UniqueId)
            If bUid Then Return New List(Of UniqueId) From {New UniqueId(CUInt(id))}
            Return New List(Of UniqueId) From {Summary(id, False, MessageSummaryItems.UniqueId).UniqueId}
        End Function

        Private Function UidsOf(s As MessageSet) As IList(Of UniqueId)
            If s.HasUids Then Return s.Ids.Select(Function(i) New UniqueId(CUInt(i))).ToList
            Return s.Ids.Select(Function(i) Summary(i, False, MessageSummaryItems.UniqueId).UniqueId).ToList
        End Function

        Public Function SetFlag(msgId As Integer, bUid As Boolean, flagName As String, value As Integer) As Boolean
            Return Run(Function()
                           StoreFlag(UidsOf(msgId, bUid), flagName, value)
                           Return True
                       End Function, False)
        End Function

        Public Function SetFlags(messageSet As MessageSet, flagName As String, value As Integer) As Boolean
            Return Run(Function()
                           If messageSet.Count > 0 Then StoreFlag(UidsOf(messageSet), flagName, value)
                           Return True
                       End Function, False)
        End Function

        Public Function Copy(msgId As Integer, bUid As Boolean, copyToMailbox As String) As Boolean
            Return Run(Function()
                           m_Folder.CopyTo(UidsOf(msgId, bUid), m_Client.GetFolder(copyToMailbox))
                           Return True
                       End Function, False)
        End Function

        Public Function CopyMultiple(messageSet As MessageSet, copyToMailbox As String) As Boolean
            Return Run(Function()
                           If messageSet.Count > 0 Then m_Folder.CopyTo(UidsOf(messageSet), m_Client.GetFolder(copyToMailbox))
                           Return True
                       End Function, False)
        End Function

        Public Function Expunge() As Boolean
            Return Run(Function()
                           m_Folder.Expunge()
                           Return True
                       End Function, False)
        End Function

        ''' <summary>Expunges the selected mailbox and closes it.</summary>
        Public Function ExpungeAndClose() As Boolean
            Return Run(Function()
                           m_Folder.Close(True)
                           m_Folder = Nothing
                           Return True
                       End Function, False)
        End Function

        ''' <summary>Sets or clears a flag of a fetched email on the server.</summary>
        Public Function SetMailFlag(email As Email, flagName As String, value As Integer) As Boolean
            If email Is Nothing OrElse email.ImapUid < 0 Then Return False
            Dim ok = SetFlag(email.ImapUid, True, flagName, value)
            If ok Then
                Dim n = flagName.TrimStart("\"c)
                If value <> 0 Then email.Flags.Add(n) Else email.Flags.Remove(n)
            End If
            Return ok
        End Function

        Public Function GetAllUids() As MessageSet
            Return Run(Function()
                           Dim s As New MessageSet
                           For Each u In m_Folder.Search(SearchQuery.All)
                               s.Ids.Add(CInt(u.Id))
                           Next
                           Return s
                       End Function, Nothing)
        End Function

        ''' <summary>Searches the selected mailbox: ALL, SEEN, UNSEEN, FLAGGED, DELETED, or a HEADER / SUBJECT test.</summary>
        Public Function Search(criteria As String, bUid As Boolean) As MessageSet
            Return Run(Function()
                           Dim q As SearchQuery = SearchQuery.All
                           Dim c = criteria.Trim()
                           Select Case c.ToUpperInvariant()
                               Case "ALL" : q = SearchQuery.All
                               Case "SEEN" : q = SearchQuery.Seen
                               Case "UNSEEN" : q = SearchQuery.NotSeen
                               Case "FLAGGED" : q = SearchQuery.Flagged
                               Case "DELETED" : q = SearchQuery.Deleted
                               ' Any criteria not matched above, including combined ones such as
                               ' "UNSEEN FLAGGED", silently become ALL here, while Chilkat hands
                               ' the criteria string to the server's SEARCH as it stands.
                               Case Else
                                   Dim m = System.Text.RegularExpressions.Regex.Match(c, "^HEADER\s+(\S+)\s+""?(.*?)""?$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                                   If m.Success Then
                                       q = SearchQuery.HeaderContains(m.Groups(1).Value, m.Groups(2).Value)
                                   Else
                                       m = System.Text.RegularExpressions.Regex.Match(c, "^SUBJECT\s+""?(.*?)""?$", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                                       If m.Success Then q = SearchQuery.SubjectContains(m.Groups(1).Value)
                                   End If
                           End Select
                           Dim s As New MessageSet With {.HasUids = bUid}
                           Dim uids = m_Folder.Search(q)
                           If bUid Then
                               s.Ids.AddRange(uids.Select(Function(u) CInt(u.Id)))
                           Else
                               For Each it In m_Folder.Fetch(uids, MessageSummaryItems.UniqueId)
                                   s.Ids.Add(it.Index + 1)
                               Next
                           End If
                           Return s
                       End Function, Nothing)
        End Function

        Public Function GetMailNumAttach(email As Email) As Integer
            Return If(email Is Nothing, 0, email.NumAttachments)
        End Function

        Public Function GetMailAttachFilename(email As Email, index As Integer) As String
            Return email.GetAttachmentFilename(index)
        End Function

        Public Function GetMailAttachSize(email As Email, index As Integer) As Integer
            Return email.GetAttachmentSize(index)
        End Function

        ''' <summary>The attachment's bytes (the email was fetched whole).</summary>
        Public Function FetchAttachmentBytes(email As Email, index As Integer) As Byte()
            ' Reads only the email already in memory and never contacts the server, so an email
            ' built from headers alone (FetchSingleHeader, FetchSequenceHeaders) yields nothing;
            ' Chilkat downloads the attachment from the server in that case.
            Return Run(Function() email.GetAttachmentData(index), Nothing)
        End Function

        Public Function FetchAttachment(email As Email, index As Integer, saveToPath As String) As Boolean
            Return Run(Function()
                           Dim target = saveToPath
                           If IO.Directory.Exists(saveToPath) Then target = IO.Path.Combine(saveToPath, email.GetAttachmentFilename(index))
                           IO.File.WriteAllBytes(target, email.GetAttachmentData(index))
                           Return True
                       End Function, False)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Disconnect()
            If m_Client IsNot Nothing Then m_Client.Dispose()
        End Sub

        Public Overrides Function ToString() As String
            Return If(m_User, "")
        End Function
    End Class

End Namespace

' Stand-in for Chilkat.Email (a Chilkat e-mail object, not served): the members 003_Messages calls, handing the
' MIME work on to MimeKit. An Email keeps its parts (recipients, header fields, bodies and alternatives, attachments,
' related items, attached messages, reports) and turns into or from a MimeMessage.
Imports System.IO
Imports MimeKit

Namespace Chilkat

    Public Class Email
        Implements IDisposable

        ''' <summary>
        ''' Empty here, as the stub holds only managed lists; the Chilkat .NET object uses Dispose
        ''' to release its native resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Class Part
            Public FileName As String = ""
            Public ContentType As String = "application/octet-stream"
            Public ContentId As String = ""
            Public Data As Byte() = New Byte() {}
        End Class

        Private ReadOnly m_To As New List(Of MailboxAddress)
        Private ReadOnly m_Cc As New List(Of MailboxAddress)
        Private ReadOnly m_Bcc As New List(Of MailboxAddress)
        Private ReadOnly m_Headers As New List(Of KeyValuePair(Of String, String))
        Private ReadOnly m_Alternatives As New List(Of KeyValuePair(Of String, String))
        Private ReadOnly m_Attachments As New List(Of Part)
        Private ReadOnly m_Related As New List(Of Part)
        Private ReadOnly m_AttachedMessages As New List(Of Email)
        Private ReadOnly m_Reports As New List(Of String)
        Private m_From As MailboxAddress

        Public Property Subject As String = ""
        Public Property ReplyTo As String = ""
        Public Property BounceAddress As String = ""
        Public Property LocalDate As Date = Date.Now
        Public Property Uidl As String = ""
        ''' <summary>The IMAP flags of a fetched message ("\Seen", "$Label"...).</summary>
        Friend ReadOnly Flags As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Friend ImapUid As Integer = -1

        ' ---- addresses ----

        Public Property From As String
            Get
                Return If(m_From Is Nothing, "", m_From.ToString())
            End Get
            Set(value As String)
                Dim a As MailboxAddress = Nothing
                m_From = If(MailboxAddress.TryParse(If(value, ""), a), a, Nothing)
            End Set
        End Property

        Public Property FromAddress As String
            Get
                Return If(m_From Is Nothing, "", m_From.Address)
            End Get
            Set(value As String)
                m_From = New MailboxAddress(FromName, value)
            End Set
        End Property

        Public Property FromName As String
            Get
                Return If(m_From Is Nothing, "", m_From.Name)
            End Get
            Set(value As String)
                m_From = New MailboxAddress(value, FromAddress)
            End Set
        End Property

        Public Function AddTo(friendlyName As String, emailAddress As String) As Boolean
            m_To.Add(New MailboxAddress(friendlyName, emailAddress))
            Return True
        End Function

        Public Function AddCC(friendlyName As String, emailAddress As String) As Boolean
            m_Cc.Add(New MailboxAddress(friendlyName, emailAddress))
            Return True
        End Function

        Public Function AddBcc(friendlyName As String, emailAddress As String) As Boolean
            m_Bcc.Add(New MailboxAddress(friendlyName, emailAddress))
            Return True
        End Function

        Public ReadOnly Property NumTo As Integer
            Get
                Return m_To.Count
            End Get
        End Property
        Public ReadOnly Property NumCC As Integer
            Get
                Return m_Cc.Count
            End Get
        End Property
        Public ReadOnly Property NumBcc As Integer
            Get
                Return m_Bcc.Count
            End Get
        End Property

        Public Function GetTo(index As Integer) As String
            Return m_To(index).ToString()
        End Function
        Public Function GetToAddr(index As Integer) As String
            Return m_To(index).Address
        End Function
        Public Function GetCC(index As Integer) As String
            Return m_Cc(index).ToString()
        End Function
        Public Function GetCcAddr(index As Integer) As String
            Return m_Cc(index).Address
        End Function
        Public Function GetBcc(index As Integer) As String
            Return m_Bcc(index).ToString()
        End Function
        Public Function GetBccAddr(index As Integer) As String
            Return m_Bcc(index).Address
        End Function

        ' ---- header fields ----

        Public Sub AddHeaderField(fieldName As String, fieldValue As String)
            m_Headers.RemoveAll(Function(h) String.Equals(h.Key, fieldName, StringComparison.OrdinalIgnoreCase))
            m_Headers.Add(New KeyValuePair(Of String, String)(fieldName, fieldValue))
        End Sub

        Public Function GetHeaderField(fieldName As String) As String
            For Each h In m_Headers
                If String.Equals(h.Key, fieldName, StringComparison.OrdinalIgnoreCase) Then Return h.Value
            Next
            Return ""
        End Function

        ' ---- bodies ----

        ''' <summary>The main body: the HTML alternative if there is one, else the plain text.</summary>
        Public Property Body As String
            Get
                If HasHtmlBody() Then Return GetHtmlBody()
                Return GetPlainTextBody()
            End Get
            Set(value As String)
                SetAlternative("text/plain", value)
            End Set
        End Property

        Private Sub SetAlternative(contentType As String, body As String)
            Dim i = m_Alternatives.FindIndex(Function(a) a.Key.Equals(contentType, StringComparison.OrdinalIgnoreCase))
            Dim kv As New KeyValuePair(Of String, String)(contentType, If(body, ""))
            If i >= 0 Then m_Alternatives(i) = kv Else m_Alternatives.Add(kv)
        End Sub

        Private Function Alternative(contentType As String) As String
            For Each a In m_Alternatives
                If a.Key.StartsWith(contentType, StringComparison.OrdinalIgnoreCase) Then Return a.Value
            Next
            Return Nothing
        End Function

        Public Sub SetHtmlBody(html As String)
            SetAlternative("text/html", html)
        End Sub

        Public Function AddHtmlAlternativeBody(body As String) As Boolean
            SetAlternative("text/html", body)
            Return True
        End Function

        Public Function AddPlainTextAlternativeBody(body As String) As Boolean
            SetAlternative("text/plain", body)
            Return True
        End Function

        Public Function AddiCalendarAlternativeBody(body As String, methodName As String) As Boolean
            SetAlternative("text/calendar; method=" & methodName, body)
            Return True
        End Function

        Public Function HasHtmlBody() As Boolean
            Return Alternative("text/html") IsNot Nothing
        End Function

        Public Function HasPlainTextBody() As Boolean
            Return Alternative("text/plain") IsNot Nothing
        End Function

        Public Function GetHtmlBody() As String
            Return If(Alternative("text/html"), "")
        End Function

        Public Function GetPlainTextBody() As String
            Return If(Alternative("text/plain"), "")
        End Function

        Public ReadOnly Property NumAlternatives As Integer
            Get
                Return m_Alternatives.Count
            End Get
        End Property

        Public Function GetAlternativeBody(index As Integer) As String
            Return m_Alternatives(index).Value
        End Function

        ''' <summary>The content type of an alternative, as the message has it ("text/calendar").</summary>
        Public Function GetAlternativeContentType(index As Integer) As String
            Return m_Alternatives(index).Key.Split(";"c)(0).Trim
        End Function

        ' ---- attachments ----

        Public Function AddFileAttachment(path As String) As String
            Dim p As New Part With {.FileName = System.IO.Path.GetFileName(path), .Data = File.ReadAllBytes(path), .ContentType = MimeTypes.GetMimeType(path)}
            m_Attachments.Add(p)
            Return p.ContentType
        End Function

        Public ReadOnly Property NumAttachments As Integer
            Get
                Return m_Attachments.Count
            End Get
        End Property

        Public Function GetAttachmentFilename(index As Integer) As String
            Return m_Attachments(index).FileName
        End Function

        Public Function GetAttachmentData(index As Integer) As Byte()
            Return m_Attachments(index).Data
        End Function

        Public Function GetAttachmentContentID(index As Integer) As String
            Return m_Attachments(index).ContentId
        End Function

        Public Function GetAttachmentSize(index As Integer) As Integer
            Return m_Attachments(index).Data.Length
        End Function

        Public ReadOnly Property NumAttachedMessages As Integer
            Get
                Return m_AttachedMessages.Count
            End Get
        End Property

        Public Function GetAttachedMessage(index As Integer) As Email
            Return m_AttachedMessages(index)
        End Function

        ' ---- related items (images of the HTML body) ----

        Public Function AddRelatedFile2(path As String, nameInHtml As String) As Boolean
            m_Related.Add(New Part With {.FileName = nameInHtml, .Data = File.ReadAllBytes(path), .ContentType = MimeTypes.GetMimeType(path), .ContentId = nameInHtml})
            Return True
        End Function

        Public ReadOnly Property NumRelatedItems As Integer
            Get
                Return m_Related.Count
            End Get
        End Property

        Public Function GetRelatedFilename(index As Integer) As String
            Return m_Related(index).FileName
        End Function

        Public Sub SetRelatedFilename(index As Integer, filename As String)
            m_Related(index).FileName = filename
        End Sub

        Public Function GetRelatedContentID(index As Integer) As String
            Return m_Related(index).ContentId
        End Function

        Public Function GetRelatedData(index As Integer) As Byte()
            Return m_Related(index).Data
        End Function

        Public Function SaveRelatedItem(index As Integer, directory As String) As Boolean
            Try
                System.IO.Directory.CreateDirectory(directory)
                File.WriteAllBytes(Path.Combine(directory, m_Related(index).FileName), m_Related(index).Data)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ' ---- reports (delivery status) ----

        Public Function IsMultipartReport() As Boolean
            Return m_Reports.Count > 0
        End Function

        Public ReadOnly Property NumReports As Integer
            Get
                Return m_Reports.Count
            End Get
        End Property

        Public Function GetReport(index As Integer) As String
            Return m_Reports(index)
        End Function

        ' ---- IMAP ----

        Public Function GetImapUid() As Integer
            Return ImapUid
        End Function

        ' ---- MIME ----

        Public Function SaveEml(path As String) As Boolean
            Try
                ToMime().WriteTo(path)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>The message as MIME: alternatives, related items, attachments and attached messages.</summary>
        Friend Function ToMime() As MimeMessage
            Dim m As New MimeMessage()
            If m_From IsNot Nothing Then m.From.Add(m_From)
            m.To.AddRange(m_To)
            m.Cc.AddRange(m_Cc)
            m.Bcc.AddRange(m_Bcc)
            If ReplyTo <> "" Then
                Dim r As MailboxAddress = Nothing
                If MailboxAddress.TryParse(ReplyTo, r) Then m.ReplyTo.Add(r)
            End If
            m.Subject = If(Subject, "")
            m.Date = LocalDate
            For Each h In m_Headers
                m.Headers.Add(h.Key, If(h.Value, ""))
            Next
            Dim alt As New MultipartAlternative()
            For Each a In m_Alternatives
                Dim ct = ContentType.Parse(a.Key)
                Dim tp As New TextPart(ct.MediaSubtype) With {.Text = a.Value}
                For Each p In ct.Parameters
                    If Not p.Name.Equals("charset", StringComparison.OrdinalIgnoreCase) Then tp.ContentType.Parameters.Add(p.Name, p.Value)
                Next
                If ct.MediaSubtype.Equals("html", StringComparison.OrdinalIgnoreCase) AndAlso m_Related.Count > 0 Then
                    Dim rel As New MultipartRelated()
                    rel.Add(tp)
                    For Each r In m_Related
                        rel.Add(New MimePart(r.ContentType) With {.Content = New MimeContent(New MemoryStream(r.Data)), .ContentId = r.ContentId, .FileName = r.FileName, .ContentTransferEncoding = ContentEncoding.Base64})
                    Next
                    alt.Add(rel)
                Else
                    alt.Add(tp)
                End If
            Next
            Dim body As MimeEntity = If(alt.Count = 1, alt(0), If(alt.Count = 0, New TextPart("plain") With {.Text = ""}, CType(alt, MimeEntity)))
            If m_Attachments.Count > 0 OrElse m_AttachedMessages.Count > 0 Then
                Dim mixed As New Multipart("mixed")
                mixed.Add(body)
                For Each a In m_Attachments
                    mixed.Add(New MimePart(a.ContentType) With {.Content = New MimeContent(New MemoryStream(a.Data)), .FileName = a.FileName, .ContentDisposition = New ContentDisposition(ContentDisposition.Attachment), .ContentTransferEncoding = ContentEncoding.Base64})
                Next
                For Each am In m_AttachedMessages
                    mixed.Add(New MessagePart With {.Message = am.ToMime()})
                Next
                body = mixed
            End If
            m.Body = body
            Return m
        End Function

        Friend Shared Function FromMime(m As MimeMessage) As Email
            Dim e As New Email()
            e.Load(m)
            Return e
        End Function

        Private Sub Load(m As MimeMessage)
            m_To.Clear() : m_Cc.Clear() : m_Bcc.Clear() : m_Headers.Clear() : m_Alternatives.Clear()
            m_Attachments.Clear() : m_Related.Clear() : m_AttachedMessages.Clear() : m_Reports.Clear()
            m_From = m.From.Mailboxes.FirstOrDefault()
            m_To.AddRange(m.To.Mailboxes)
            m_Cc.AddRange(m.Cc.Mailboxes)
            m_Bcc.AddRange(m.Bcc.Mailboxes)
            ReplyTo = If(m.ReplyTo.Mailboxes.FirstOrDefault()?.ToString(), "")
            Subject = If(m.Subject, "")
            LocalDate = m.Date.LocalDateTime
            For Each h In m.Headers
                m_Headers.Add(New KeyValuePair(Of String, String)(h.Field, h.Value))
            Next
            If m_Headers.All(Function(h) Not h.Key.Equals("Message-ID", StringComparison.OrdinalIgnoreCase)) AndAlso m.MessageId IsNot Nothing Then
                m_Headers.Add(New KeyValuePair(Of String, String)("Message-ID", "<" & m.MessageId & ">"))
            End If
            If m.Body IsNot Nothing Then Walk(m.Body, False)
        End Sub

        Private Sub Walk(entity As MimeEntity, inRelated As Boolean)
            If TypeOf entity Is MessagePart Then
                m_AttachedMessages.Add(FromMime(DirectCast(entity, MessagePart).Message))
            ElseIf TypeOf entity Is Multipart Then
                Dim mp = DirectCast(entity, Multipart)
                If mp.ContentType.MediaSubtype.Equals("report", StringComparison.OrdinalIgnoreCase) Then
                    For Each child In mp.Skip(1)
                        Using ms As New MemoryStream()
                            If TypeOf child Is MimePart Then DirectCast(child, MimePart).Content.DecodeTo(ms) Else child.WriteTo(ms)
                            m_Reports.Add(System.Text.Encoding.UTF8.GetString(ms.ToArray()))
                        End Using
                    Next
                    If mp.Count > 0 Then Walk(mp(0), inRelated)
                    Exit Sub
                End If
                Dim related = mp.ContentType.MediaSubtype.Equals("related", StringComparison.OrdinalIgnoreCase)
                For i = 0 To mp.Count - 1
                    Walk(mp(i), related AndAlso i > 0)
                Next
            ElseIf TypeOf entity Is TextPart AndAlso Not entity.IsAttachment Then
                Dim tp = DirectCast(entity, TextPart)
                Dim key = tp.ContentType.MimeType
                Dim method = tp.ContentType.Parameters("method")
                If method IsNot Nothing Then key &= "; method=" & method
                m_Alternatives.Add(New KeyValuePair(Of String, String)(key, tp.Text))
            ElseIf TypeOf entity Is MimePart Then
                Dim p = DirectCast(entity, MimePart)
                Dim data As Byte()
                Using ms As New MemoryStream()
                    If p.Content IsNot Nothing Then p.Content.DecodeTo(ms)
                    data = ms.ToArray()
                End Using
                Dim part As New Part With {.FileName = If(p.FileName, ""), .ContentType = p.ContentType.MimeType, .ContentId = If(p.ContentId, ""), .Data = data}
                If inRelated AndAlso Not p.IsAttachment Then m_Related.Add(part) Else m_Attachments.Add(part)
            End If
        End Sub

    End Class

End Namespace

' Stand-in for Chilkat.MailMan, Chilkat.Zip and Chilkat.Compression (Chilkat components, not served): the members
' 003_Messages calls. MailMan hands SMTP and POP3 on to MailKit; Zip reads archives with System.IO.Compression;
' Compression deflates bytes. UnlockComponent is a licence check: it always refuses, LastErrorText telling there
' is no licence; an object that was refused does no work afterwards (its calls fail, LastErrorText says it is locked).
Imports System.IO
Imports System.IO.Compression
Imports MailKit.Net.Pop3
Imports MailKit.Net.Smtp
Imports MailKit.Security

Namespace Chilkat

    Public Class MailMan
        Inherits ComposantSousLicence
        Implements IDisposable

        Private m_Smtp As SmtpClient
        Private m_Pop As Pop3Client
        ' The session's UIDLs by message number: a POP3 message keeps its number until QUIT, deleted or not.
        Private m_Uidls As IList(Of String)

        Public Property SmtpHost As String = ""
        Public Property SmtpPort As Integer = 25
        Public Property SmtpSsl As Boolean
        ''' <summary>
        ''' SmtpAuthMethod is never read in this stub. MailKit picks the mechanism from what the
        ''' server offers, unlike Chilkat, which uses the method named here.
        ''' </summary>
        Public Property SmtpAuthMethod As String = ""
        Public Property SmtpUsername As String = ""
        Public Property SmtpLoginDomain As String = ""
        Public Property SmtpPassword As String = ""
        Public Property MailHost As String = ""
        Public Property MailPort As Integer = 110
        Public Property PopSsl As Boolean
        Public Property PopUsername As String = ""
        Public Property PopPassword As String = ""
        Public Property ConnectTimeout As Integer = 30
        ''' <summary>
        ''' ReadTimeout is stored but never read in this stub. Both MailKit clients get a single
        ''' timeout built from ConnectTimeout, whereas Chilkat applies ReadTimeout, in seconds, when
        ''' waiting for data from the server.
        ''' </summary>
        Public Property ReadTimeout As Integer = 30
        Public Property EnableEvents As Boolean
        ''' <summary>
        ''' DsnNotify is never read in this stub, so no delivery status notification is asked for.
        ''' Chilkat passes it as the NOTIFY parameter of each recipient.
        ''' </summary>
        Public Property DsnNotify As String = ""
        Public Event OnPercentDone(sender As Object, args As PercentDoneEventArgs)

        Private Function Run(Of T)(f As Func(Of T), failed As T) As T
            If Verrouille Then Return failed
            Try
                LastErrorText = ""
                Return f()
            Catch ex As Exception
                LastErrorText = ex.Message
                Return failed
            End Try
        End Function

        Private Shared Function Options(ssl As Boolean) As SecureSocketOptions
            Return If(ssl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None)
        End Function

        ''' <summary>The SMTP login: SmtpUsername, else SmtpLoginDomain (which the callers fill with the login).</summary>
        Private ReadOnly Property SmtpLogin As String
            Get
                Return If(SmtpUsername <> "", SmtpUsername, SmtpLoginDomain)
            End Get
        End Property

        Private Sub OpenSmtp()
            If m_Smtp IsNot Nothing AndAlso m_Smtp.IsConnected Then Exit Sub
            m_Smtp = New SmtpClient() With {.Timeout = Math.Max(1, ConnectTimeout) * 1000}
            m_Smtp.ServerCertificateValidationCallback = Function(s, c, ch, e) True
            m_Smtp.Connect(SmtpHost, SmtpPort, Options(SmtpSsl))
            If SmtpPassword <> "" AndAlso m_Smtp.Capabilities.HasFlag(SmtpCapabilities.Authentication) Then m_Smtp.Authenticate(SmtpLogin, SmtpPassword)
        End Sub

        Public Function VerifySmtpConnection() As Boolean
            Return Run(Function()
                           OpenSmtp()
                           Return True
                       End Function, False)
        End Function

        Public Function SendEmail(email As Email) As Boolean
            Return Run(Function()
                           OpenSmtp()
                           ' OnPercentDone is raised only at 0 and at 100, around the whole send,
                           ' with no steps in between, where Chilkat reports progress while the
                           ' message goes out.
                           Dim args As New PercentDoneEventArgs With {.PercentDone = 0}
                           RaiseEvent OnPercentDone(Me, args)
                           m_Smtp.Send(email.ToMime())
                           RaiseEvent OnPercentDone(Me, New PercentDoneEventArgs With {.PercentDone = 100})
                           Return True
                       End Function, False)
        End Function

        Public Function CloseSmtpConnection() As Boolean
            Return Run(Function()
                           If m_Smtp IsNot Nothing AndAlso m_Smtp.IsConnected Then m_Smtp.Disconnect(True)
                           Return True
                       End Function, False)
        End Function

        Private Sub OpenPop(login As Boolean)
            If m_Pop Is Nothing OrElse Not m_Pop.IsConnected Then
                m_Pop = New Pop3Client() With {.Timeout = Math.Max(1, ConnectTimeout) * 1000}
                m_Pop.ServerCertificateValidationCallback = Function(s, c, ch, e) True
                m_Pop.Connect(MailHost, MailPort, Options(PopSsl))
                m_Uidls = Nothing
            End If
            If login AndAlso Not m_Pop.IsAuthenticated Then m_Pop.Authenticate(PopUsername, PopPassword)
        End Sub

        Public Function VerifyPopConnection() As Boolean
            Return Run(Function()
                           OpenPop(False)
                           Return True
                       End Function, False)
        End Function

        Public Function VerifyPopLogin() As Boolean
            Return Run(Function()
                           OpenPop(True)
                           Return True
                       End Function, False)
        End Function

        ''' <summary>The UIDLs of the messages on the POP3 server.</summary>
        Public Function GetUidls() As StringArray
            Return Run(Function()
                           OpenPop(True)
                           Dim s As New StringArray
                           If m_Uidls Is Nothing Then m_Uidls = m_Pop.GetMessageUids()
                           s.Items.AddRange(m_Uidls)
                           Return s
                       End Function, Nothing)
        End Function

        Private Function IndexOfUidl(uidl As String) As Integer
            If m_Uidls Is Nothing Then m_Uidls = m_Pop.GetMessageUids()
            Return m_Uidls.IndexOf(uidl)
        End Function

        Public Function FetchEmail(uidl As String) As Email
            Return Run(Function()
                           OpenPop(True)
                           Dim i = IndexOfUidl(uidl)
                           If i < 0 Then Throw New InvalidOperationException("No message has the UIDL " & uidl)
                           Dim e = Email.FromMime(m_Pop.GetMessage(i))
                           e.Uidl = uidl
                           Return e
                       End Function, Nothing)
        End Function

        Public Function DeleteByUidl(uidl As String) As Boolean
            Return Run(Function()
                           OpenPop(True)
                           Dim i = IndexOfUidl(uidl)
                           If i < 0 Then Return False
                           m_Pop.DeleteMessage(i)
                           Return True
                       End Function, False)
        End Function

        Public Function Pop3EndSession() As Boolean
            Return Run(Function()
                           If m_Pop IsNot Nothing AndAlso m_Pop.IsConnected Then m_Pop.Disconnect(True)
                           Return True
                       End Function, False)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            CloseSmtpConnection()
            Pop3EndSession()
            If m_Smtp IsNot Nothing Then m_Smtp.Dispose()
            If m_Pop IsNot Nothing Then m_Pop.Dispose()
        End Sub
    End Class

    Public Class ZipEntry
        Friend Entry As ZipArchiveEntry
        Public ReadOnly Property FileName As String
            Get
                Return Entry.FullName.Replace("/"c, "\"c)
            End Get
        End Property
        Public ReadOnly Property IsDirectory As Boolean
            Get
                Return Entry.FullName.EndsWith("/") OrElse Entry.FullName.EndsWith("\")
            End Get
        End Property
        ''' <summary>Writes the entry under the folder, with its path in the archive.</summary>
        Public Function Extract(dirPath As String) As Boolean
            Try
                Dim target = Path.Combine(dirPath, FileName)
                If IsDirectory Then
                    Directory.CreateDirectory(target)
                Else
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    Entry.ExtractToFile(target, True)
                End If
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

    ''' <summary>Reads a zip archive (entries listed and extracted). PasswordProtect tells an encrypted archive.</summary>
    Public Class Zip
        Inherits ComposantSousLicence
        Private m_Archive As ZipArchive
        Private m_Encrypted As Boolean

        Private Function Open(s As Stream) As Boolean
            If Verrouille Then Return False
            Try
                m_Archive = New ZipArchive(s, ZipArchiveMode.Read)
                ' Bit 0 of an entry's general purpose flag marks encryption; read from the local headers.
                m_Encrypted = False
                s.Position = 0
                Dim buf(29) As Byte
                If s.Read(buf, 0, 30) = 30 AndAlso BitConverter.ToUInt32(buf, 0) = &H4034B50UI Then m_Encrypted = (buf(6) And 1) = 1
                Return True
            Catch ex As Exception
                LastErrorText = ex.Message
                Return False
            End Try
        End Function

        Public Function OpenZip(path As String) As Boolean
            If Verrouille Then Return False
            If Not File.Exists(path) Then
                LastErrorText = "File not found: " & path
                Return False
            End If
            Return Open(New MemoryStream(File.ReadAllBytes(path)))
        End Function

        Public Function OpenFromByteData(data As Byte()) As Boolean
            If data Is Nothing OrElse data.Length = 0 Then Return False
            Return Open(New MemoryStream(data))
        End Function

        Public ReadOnly Property NumEntries As Integer
            Get
                Return If(m_Archive Is Nothing, 0, m_Archive.Entries.Count)
            End Get
        End Property

        ''' <summary>The entry at the index; Nothing past the last one.</summary>
        Public Function GetEntryByIndex(index As Integer) As ZipEntry
            If m_Archive Is Nothing OrElse index < 0 OrElse index >= m_Archive.Entries.Count Then Return Nothing
            Return New ZipEntry With {.Entry = m_Archive.Entries(index)}
        End Function

        Public Property PasswordProtect As Boolean
            Get
                Return m_Encrypted
            End Get
            Set(value As Boolean)
                m_Encrypted = value
            End Set
        End Property
    End Class

    ''' <summary>Deflate compression of bytes.</summary>
    Public Class Compression
        Inherits ComposantSousLicence

        Public Function CompressBytes(data As Byte()) As Byte()
            If Verrouille Then Return Nothing
            Using ms As New MemoryStream()
                Using d As New DeflateStream(ms, CompressionMode.Compress, True)
                    d.Write(data, 0, data.Length)
                End Using
                Return ms.ToArray()
            End Using
        End Function

        Public Function DecompressBytes(data As Byte()) As Byte()
            If Verrouille Then Return Nothing
            Using input As New MemoryStream(data), d As New DeflateStream(input, CompressionMode.Decompress), output As New MemoryStream()
                d.CopyTo(output)
                Return output.ToArray()
            End Using
        End Function
    End Class

End Namespace

' Stand-in for Aspose.Email (a paid library, not to use): the loading and saving of a message that 003_Messages
' calls. A message is read as MIME by MimeKit; it is saved as EML by MimeKit or as an Outlook message (MSG) by
' MsgKit's EML conversion.
Imports System.IO

Namespace Aspose.Email.Mail

    Public Enum MessageFormat
        Eml = 0
        Msg = 1
        Mht = 2
    End Enum

    Public Enum MailMessageSaveType
        OutlookMessageFormat = 1
    End Enum

    Public Class MailMessage
        Implements IDisposable

        Private ReadOnly m_Message As MimeKit.MimeMessage

        Private Sub New(message As MimeKit.MimeMessage)
            m_Message = message
        End Sub

        Public Shared Function Load(path As String, format As MessageFormat) As MailMessage
            Return New MailMessage(MimeKit.MimeMessage.Load(path))
        End Function

        Public Shared Function Load(path As String) As MailMessage
            Return Load(path, MessageFormat.Eml)
        End Function

        Public ReadOnly Property Subject As String
            Get
                Return m_Message.Subject
            End Get
        End Property

        Public Sub Save(path As String, saveType As MailMessageSaveType)
            If saveType = MailMessageSaveType.OutlookMessageFormat Then
                Using eml As New MemoryStream(), msg As New FileStream(path, FileMode.Create)
                    m_Message.WriteTo(eml)
                    eml.Position = 0
                    MsgKit.Converter.ConvertEmlToMsg(eml, msg)
                End Using
            Else
                m_Message.WriteTo(path)
            End If
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace

' Stand-in for Chilkat.Ftp2 (the Chilkat FTP client, not served): the members the parts call,
' handing the transfers on to the framework's FtpWebRequest. UnlockComponent is a licence check:
' it always refuses. Hostname may carry a port ("127.0.0.1:2121"). The local file of PutFile is
' found without regard to case, as on the Windows file systems the library ran on.
Imports System.IO
Imports System.Net

Namespace Chilkat

    Public Class Ftp2

        Private m_dir As String = "/"

        Public Property Hostname As String = ""
        Public Property Port As Integer = 21
        Public Property Username As String = ""
        Public Property Password As String = ""
        Public ReadOnly Property LastErrorText As String = ""
        ''' <summary>
        ''' IsConnected here is only the flag that Connect sets and Disconnect clears; no connection
        ''' stays open between calls, so it can stay True after the server has gone, unlike
        ''' Chilkat's, which follows the live control connection.
        ''' </summary>
        Public ReadOnly Property IsConnected As Boolean

        Public Function UnlockComponent(ByVal unlockCode As String) As Boolean
            _LastErrorText = "UnlockComponent: no licence for this component."
            m_Verrouille = True
            Return False
        End Function

        ' Set once UnlockComponent refused: the component then does no work.
        Private m_Verrouille As Boolean

        ''' <summary>Logs in and checks the root folder can be listed.</summary>
        Public Function Connect() As Boolean
            If m_Verrouille Then Return False
            m_dir = "/"
            _IsConnected = Run(WebRequestMethods.Ftp.ListDirectory, "/")
            Return _IsConnected
        End Function

        ''' <summary>
        ''' Only clears the flag: unlike Chilkat, no QUIT is sent, since each request here already
        ''' closes its own connection (KeepAlive is False).
        ''' </summary>
        Public Function Disconnect() As Boolean
            _IsConnected = False
            Return True
        End Function

        Public Function ChangeRemoteDir(ByVal dirPath As String) As Boolean
            Dim d As String = If(dirPath.StartsWith("/"), dirPath, m_dir.TrimEnd("/"c) & "/" & dirPath)
            If Not IsConnected OrElse Not Run(WebRequestMethods.Ftp.ListDirectory, d.TrimEnd("/"c) & "/") Then Return False
            m_dir = d
            Return True
        End Function

        Public Function DeleteRemoteFile(ByVal filename As String) As Boolean
            Return IsConnected AndAlso Run(WebRequestMethods.Ftp.DeleteFile, RemotePath(filename))
        End Function

        Public Function PutFile(ByVal localFilename As String, ByVal remoteFilename As String) As Boolean
            If Not IsConnected Then Return False
            Dim local As String = FindLocal(localFilename)
            If local Is Nothing Then
                _LastErrorText = "PutFile: local file not found: " & localFilename
                Return False
            End If
            Return Run(WebRequestMethods.Ftp.UploadFile, RemotePath(remoteFilename), File.ReadAllBytes(local))
        End Function

        Private Function RemotePath(ByVal filename As String) As String
            Return If(filename.StartsWith("/"), filename, m_dir.TrimEnd("/"c) & "/" & filename)
        End Function

        Private Shared Function FindLocal(ByVal path As String) As String
            If File.Exists(path) Then Return path
            Dim folder As String = IO.Path.GetDirectoryName(IO.Path.GetFullPath(path))
            If Not Directory.Exists(folder) Then Return Nothing
            Return Directory.GetFiles(folder).FirstOrDefault(Function(f) String.Equals(IO.Path.GetFileName(f), IO.Path.GetFileName(path), StringComparison.OrdinalIgnoreCase))
        End Function

        Private Function Run(ByVal method As String, ByVal path As String, Optional ByVal data As Byte() = Nothing) As Boolean
            Try
                Dim host As String = If(Hostname.Contains(":"), Hostname, Hostname & ":" & Port)
                Dim request As FtpWebRequest = CType(WebRequest.Create("ftp://" & host & path), FtpWebRequest)
                request.Method = method
                request.Credentials = New NetworkCredential(Username, Password)
                request.UsePassive = True
                request.KeepAlive = False
                If data IsNot Nothing Then
                    request.ContentLength = data.Length
                    Using s As Stream = request.GetRequestStream()
                        s.Write(data, 0, data.Length)
                    End Using
                End If
                Using response As FtpWebResponse = CType(request.GetResponse(), FtpWebResponse)
                    Using r As New StreamReader(response.GetResponseStream())
                        r.ReadToEnd()
                    End Using
                    _LastErrorText = response.StatusDescription
                End Using
                Return True
            Catch ex As Exception
                _LastErrorText = ex.Message
                Return False
            End Try
        End Function

    End Class

End Namespace

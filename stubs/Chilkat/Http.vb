' Stand-in for Chilkat.Http (the Chilkat HTTP client, not served): the members 008_BraveVia calls,
' handing the transfer on to the framework's HttpWebRequest, with the progress events (percent
' done, which may abort, and receive rate). UnlockComponent is a licence check: it always refuses.
Imports System.IO
Imports System.Net

Namespace Chilkat

    Partial Public Class PercentDoneEventArgs
        Inherits EventArgs
        Public Property PercentDone As Integer
        ''' <summary>Set by a handler to stop the transfer.</summary>
        Public Property Abort As Boolean
    End Class

    Partial Public Class DataRateEventArgs
        Inherits EventArgs
        Public Property ByteCount As Long
        Public Property BytesPerSec As Long
    End Class

    Public Class Http
        Implements IDisposable

        Public Property EnableEvents As Boolean
        ''' <summary>
        ''' UseIEProxy is never read in this stub; with ProxyDomain empty the request simply keeps
        ''' the framework's default proxy.
        ''' </summary>
        Public Property UseIEProxy As Boolean
        Public Property ProxyDomain As String = ""
        Public Property ProxyPort As Integer
        ''' <summary>
        ''' ProxyLoginDomain is never read: the proxy credential is built from ProxyLogin and
        ''' ProxyPassword alone.
        ''' </summary>
        Public Property ProxyLoginDomain As String = ""
        Public Property ProxyLogin As String = ""
        Public Property ProxyPassword As String = ""
        Public ReadOnly Property LastErrorText As String = ""

        Public Event OnPercentDone(ByVal sender As Object, ByVal args As PercentDoneEventArgs)
        Public Event OnReceiveRate(ByVal sender As Object, ByVal args As DataRateEventArgs)

        Public Function UnlockComponent(ByVal unlockCode As String) As Boolean
            _LastErrorText = "UnlockComponent: no licence for this component."
            m_Verrouille = True
            Return False
        End Function

        ' Set once UnlockComponent refused: the component then does no work.
        Private m_Verrouille As Boolean

        ''' <summary>Downloads url into the file localPath; False (LastErrorText says why) on failure or abort.</summary>
        Public Function Download(ByVal url As String, ByVal localPath As String) As Boolean
            If m_Verrouille Then Return False
            Try
                Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
                If ProxyDomain <> "" Then
                    Dim proxy As New WebProxy(ProxyDomain, ProxyPort)
                    If ProxyLogin <> "" Then proxy.Credentials = New NetworkCredential(ProxyLogin, ProxyPassword)
                    request.Proxy = proxy
                End If
                Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                    Dim total As Long = response.ContentLength
                    Dim debut As DateTime = DateTime.Now
                    Dim lus As Long = 0
                    Dim pourcent As Integer = -1
                    Dim buffer(8191) As Byte
                    Using entree As Stream = response.GetResponseStream(), sortie As New FileStream(localPath, FileMode.Create)
                        Do
                            Dim n As Integer = entree.Read(buffer, 0, buffer.Length)
                            If n <= 0 Then Exit Do
                            sortie.Write(buffer, 0, n)
                            lus += n
                            If EnableEvents Then
                                Dim secondes As Double = Math.Max((DateTime.Now - debut).TotalSeconds, 0.001)
                                RaiseEvent OnReceiveRate(Me, New DataRateEventArgs With {.ByteCount = lus, .BytesPerSec = CLng(lus / secondes)})
                                If total > 0 AndAlso CInt(lus * 100 \ total) <> pourcent Then
                                    pourcent = CInt(lus * 100 \ total)
                                    Dim args As New PercentDoneEventArgs With {.PercentDone = pourcent}
                                    RaiseEvent OnPercentDone(Me, args)
                                    If args.Abort Then
                                        _LastErrorText = "Download aborted by the application."
                                        Return False
                                    End If
                                End If
                            End If
                        Loop
                    End Using
                End Using
                _LastErrorText = ""
                Return True
            Catch ex As Exception
                _LastErrorText = ex.Message
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Empty in this stub, while Chilkat's Dispose frees the component's native resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

End Namespace

' Provides shared helpers for the messages part: e-mail address validation with one regular
' expression, conversion between files and byte arrays, and opening an authenticated IMAP session
' from a user's connection settings. Connecter_Imap reports failure by returning Nothing and
' stores the reason in a module field that GetLastErrorConnexion returns. A caller must therefore
' read that error right after a Nothing result, before another attempt overwrites it. The
' Dictionnaire property exposes the spell checker held in the Declaration module instead of
' keeping its own copy. The remaining types describe options, database connections, paths and
' calendar actions.
Imports System.Text.RegularExpressions
Imports Messages.Declaration
Imports DevExpress.XtraEditors
Imports System.IO
Imports Chilkat
Imports DevExpress.XtraSpellChecker
Imports Microsoft.SqlServer.Management.Smo
Imports System.Data.SqlClient

Public Module Defaut

#Region "Variables"

    Public Event MessageRecieved(_Message As MyMessage, _Dossier As String)

    Private m_str_Mail As String = "^[A-Za-z0-9](([_\.\-]?[a-zA-Z0-9]+)*)@([A-Za-z0-9]+)(([\.\-]?[a-zA-Z0-9]+)*)\.([A-Za-z]{2,})$"
    Private m_LastErrorConnexion As sErrorConnexion

#End Region

#Region "Methodes Publiques"

    Public Property Dictionnaire As SpellChecker
        Get
            Return g_SpellChecker
        End Get
        Set(value As SpellChecker)
            g_SpellChecker = value
        End Set
    End Property

    ''' <summary>
    ''' Styles the edit box instead of returning a result: matching trimmed text turns blue,
    ''' underlined Tahoma 8.25, and anything else turns black, regular Tahoma 8.25, so the look
    ''' follows the same test as the String overload.
    ''' </summary>
    Public Sub Verifier_Mail(MonText As TextEdit)
        Dim MonRegex As Regex
        Try
            MonRegex = New Regex(m_str_Mail, RegexOptions.IgnoreCase)
            If MonRegex.IsMatch(MonText.Text.Trim) Then
                MonText.ForeColor = Color.Blue
                MonText.Font = New Font("Tahoma", 8.25!, FontStyle.Underline)
            Else
                MonText.ForeColor = Color.Black
                MonText.Font = New Font("Tahoma", 8.25!)
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Messages [Defaut]", "Verifier_Mail", MessageBoxIcon.Error)
        End Try
    End Sub

    Public Function Verifier_Mail(str_Texte As String) As Boolean
        Dim MonRegex As Regex
        Try
            MonRegex = New Regex(m_str_Mail, RegexOptions.IgnoreCase)
            ' The text is trimmed first, so surrounding spaces do not fail the match; a Nothing
            ' argument raises on Trim, reaches the catch, shows an error and gives False.
            If (MonRegex.IsMatch(str_Texte.Trim)) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Messages [Defaut]", "Verifier_Mail", MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when the file does not exist or reading fails, so callers must check for
    ''' Nothing before using the array.
    ''' </summary>
    Public Function ConvertirFichierEnByte(_FileName As String) As Byte()

        Dim b() As Byte = Nothing

        Try
            If (File.Exists(_FileName)) Then

                Using Stream As New FileStream(_FileName, _
                                               FileMode.Open, _
                                               System.IO.FileAccess.Read)
                    ' Instantiate binary reader
                    Using br As New BinaryReader(Stream)
                        ' Fetch byte array length(this is file length in byte)
                        Dim fl As Long
                        fl = New System.IO.FileInfo(_FileName).Length
                        ' Make byte array reference to length of file
                        b = br.ReadBytes(Fix(fl))
                        Stream.Close()
                        br.Close()
                        Stream.Dispose()
                        br.Dispose()
                    End Using
                End Using
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Messages [Defaut]", "ConvertirFichierEnByte", MessageBoxIcon.Error)
        End Try

        Return b
    End Function

    Public Function CreerFichierDepuisByte(_Bytes As Byte(), _FileName As String) As Boolean

        Try

            ' FileMode.Create replaces an existing file of that name; a Nothing byte array or an
            ' unwritable path throws, and the method returns False after showing the error.
            Using fStream As New FileStream(_FileName, FileMode.Create)
                fStream.Write(_Bytes, 0, _Bytes.Length)
                fStream.Close()
                fStream.Dispose()
            End Using

            Return True

        Catch ex As Exception
            MessageErreur(ex.Message, "Messages [Defaut]", "ConvertirFichierEnByte", MessageBoxIcon.Error)
            Return False
        End Try

    End Function

#End Region

#Region "Methode Connection d'un utilisateur"

    Friend Structure sErrorConnexion
        Dim Titre As String
        Dim Contenu As String
    End Structure

    ''' <summary>
    ''' Returns Nothing on any failure. The reason is in GetLastErrorConnexion.
    ''' </summary>
    Friend Function Connecter_Imap(_Connexion As tConnexion, _PeekMode As Boolean) As Chilkat.Imap

        Try
            Dim Connexion As Chilkat.Imap = New Chilkat.Imap

            ' The error field is cleared first, so a successful call leaves no stale reason from
            ' an earlier failure.
            m_LastErrorConnexion.Titre = ""
            m_LastErrorConnexion.Contenu = ""
            If (Connexion.UnlockComponent("CHILKAT_UNLOCK_CODE") = False) Then
                m_LastErrorConnexion.Titre = "Erreur d'enregistrement de la DLL."
                m_LastErrorConnexion.Contenu = Connexion.LastErrorText
                Return Nothing
            End If

            'Connexion au serveur IMAP (entrant)
            Connexion.EnableEvents = True
            ' These are set before connecting: attachments are not downloaded automatically with
            ' fetched mail, and messages appended to a mailbox are not flagged as seen.
            Connexion.AutoDownloadAttachments = False
            Connexion.Ssl = _Connexion.Utilisateur.PopSsl
            Connexion.Port = _Connexion.Utilisateur.PortServeur
            Connexion.AppendSeen = False
            ' Both timeouts are the user's MailTimeout multiplied by 60, so a value of 2 becomes
            ' 120.
            Connexion.ConnectTimeout = _Connexion.Utilisateur.MailTimeout * 60
            Connexion.ReadTimeout = _Connexion.Utilisateur.MailTimeout * 60
            If (Connexion.Connect(_Connexion.Utilisateur.Serveur_POP) = False) Then
                m_LastErrorConnexion.Titre = "Impossible de se connecter au serveur IMAP"
                m_LastErrorConnexion.Contenu = Connexion.LastErrorText
                Return Nothing
            End If

            ' Of the failure paths, only the login failure calls Disconnect before returning
            ' Nothing.
            If (Connexion.Login(_Connexion.Utilisateur.Mail, _Connexion.Utilisateur.Password_Serveur_POP) = False) Then
                m_LastErrorConnexion.Titre = "Impossible de se connecter au serveur IMAP"
                m_LastErrorConnexion.Contenu = Connexion.LastErrorText
                Connexion.Disconnect()
                Return Nothing
            End If

            If (Connexion.IsConnected() = False) Then
                m_LastErrorConnexion.Titre = "Erreur d'authentification."
                m_LastErrorConnexion.Contenu = Connexion.LastErrorText
                Return Nothing
            End If

            ' PeekMode is applied last, on the session that passed every check; when True,
            ' fetching messages does not set their seen flag on the server.
            Connexion.PeekMode = _PeekMode

            Return Connexion

        Catch ex As Exception
            m_LastErrorConnexion.Titre = "Impossible de se connecter au serveur IMAP"
            m_LastErrorConnexion.Contenu = ex.Message
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns a copy of the structure holding the title and detail of the most recent
    ''' Connecter_Imap failure, or empty strings after a success.
    ''' </summary>
    Friend Function GetLastErrorConnexion() As sErrorConnexion
        Return m_LastErrorConnexion
    End Function

#End Region

#Region "Déclaration Enumération"

    Public Enum tModeRafraichirEtatMessage
        Debut
        Initialisation
        Avancement
        Fin
        EnvoiMessage
        Erreur
    End Enum

#End Region

#Region "Options"

    Public Structure tOptions
        Dim Message As tOptionsMessage
        Dim Dossier_Messages As String
    End Structure

    Public Structure tOptionsMessage
        Dim FontMessageDefaut As String
        Dim FontTailleMessageDefaut As Integer

        Dim AfficherChampsCc As Boolean
        Dim AfficherChampsCci As Boolean

        Dim PositionApercu As Integer
        Dim SplitterPositionApercu As Integer

        Dim Activer_AffichageLu As Boolean
        Dim Affichage_Lu_Font_Family As String
        Dim Affichage_Lu_Font_Style As System.Drawing.FontStyle
        Dim Affichage_Lu_Font_Taille As Single
        Dim Affichage_Lu_Font_Color As System.Drawing.Color

        Dim Activer_AffichageNonLu As Boolean
        Dim Affichage_NonLu_Font_Family As String
        Dim Affichage_NonLu_Font_Style As System.Drawing.FontStyle
        Dim Affichage_NonLu_Font_Taille As Single
        Dim Affichage_NonLu_Font_Color As System.Drawing.Color

    End Structure

#End Region

    ''' <summary>
    ''' Groups the server, database names, connection strings and open connections for both the main
    ''' database and the separate messages database, plus the user whose settings Connecter_Imap
    ''' reads.
    ''' </summary>
    Public Structure tConnexion

        Dim str_Nom_Serveur As String
        Dim str_Nom_Base_Donnees As String
        Dim str_Chaine_Connexion As String
        Dim Path As tPathValnenia
        Dim Utilisateur As cls_Utilisateur
        Dim Connection As SqlConnection
        Dim Serveur As Server
        Dim Messages_Connection As SqlConnection
        Dim str_Messages_Nom_Base_Donnees As String
        Dim str_Messages_Chaine_Connexion As String

    End Structure

    Public Structure tPathValnenia
        Dim str_Soc As String
        Dim str_Affaire As String
        Dim str_AffaireArchive As String
        Dim str_Modele As String
        Dim str_ConfigDefaut As String
        Dim str_PageDeGarde_Fax As String
        Dim str_DossierCommun As String
        Dim str_Contact As String
        Dim str_Profil As String
    End Structure

#Region "Calendrier"

    ''' <summary>
    ''' Members carry explicit numbers, as do those of tAction_Calendrier, so each keeps its integer
    ''' value whatever the declaration order.
    ''' </summary>
    Public Enum tValeur_Afficher
        Oui = 0
        Non = 1
        Defaut = 2
    End Enum

    Public Enum tAction_Calendrier
        Accepter = 0
        AccepterProvisoire = 1
        Refuser = 2
        Proposer = 3
        Calendrier = 4
        Supprimer = 5
    End Enum

#End Region

End Module

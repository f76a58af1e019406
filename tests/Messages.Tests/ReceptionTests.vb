' Receiving in part 003 (group D): POP3, IMAP (behind Chilkat's licence check: the test opens the IMAP session
' itself), Exchange (its stand-in over the IMAP server) and internal messages, into the messages base, with the
' UIDLs that keep a second receive from adding duplicates. Mail of test1@valnenia.local on stubs/Mail.
Imports Messages

Public Class ReceptionTests
    Private Const Adresse As String = "test1@valnenia.local"
    Private Const UrlExchange As String = "https://127.0.0.1:1143/EWS/Exchange.asmx?ssl=no&smtp=2525"

    ''' <summary>The user testD reading test1 (TypeMail 1 POP, 2 IMAP, 3 Exchange), and an internal message from demo waiting for it.</summary>
    Private Shared Sub Utilisateur(typeMail As Integer, port As Integer, Optional motDePasse As String = "motdepasse", Optional garder As Boolean = True)
        Banc.Executer(Banc.Catalogue, "INSERT INTO [UTILISATEURS] ([Login], [TypeDroits], [Nom], [Prenom], [Mail], [Desactive], [TypeMail], [Serveur_POP], [Serveur_SMTP], [PortServeur], [PortSortant], [MailTimeout], [Password_Serveur_POP], [GarderMessageServeur], [DateEntree], [DateHeureCreation]) " &
                                      "VALUES ('testD', 0, 'Test', 'D', '" & Adresse & "', 0, " & typeMail & ", '127.0.0.1', '127.0.0.1', " & port & ", 2525, 1, '" & motDePasse & "', " & If(garder, 1, 0) & ", '2020-01-06', '2020-01-06')")
        Banc.Executer(Banc.CatalogueMessages, "DELETE FROM [MESSAGE_UIDL] WHERE [Login] = 'testD'")
        Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE] ([DateAjout], [MessageLu], [Flag], [Objet], [Message], [Importance], [PieceJointe], [LoginA], [LoginDe], [MessageInterne], [IdClassement], [Classement], [EstLu], [TypeBody], [MailEnvoi]) " &
                                              "VALUES ('2026-12-15 08:00:00', 0, 0, N'Note interne D', N'Passe au bureau.', 1, 0, 'testD', 'demo', 1, -1, 'INBOX', 0, 2, 0)")
    End Sub

    ''' <summary>Sends a mail to test1 through the SMTP server; its subject.</summary>
    Private Shared Function Envoyer() As String
        Dim m As New MimeKit.MimeMessage()
        m.From.Add(New MimeKit.MailboxAddress("Luc Bernard", "test2@valnenia.local"))
        m.To.Add(New MimeKit.MailboxAddress("", Adresse))
        m.Subject = "Réception D " & Guid.NewGuid.ToString("N")
        m.Body = New MimeKit.TextPart("plain") With {.Text = "Bonjour"}
        Using s As New MailKit.Net.Smtp.SmtpClient()
            s.Connect("127.0.0.1", 2525, MailKit.Security.SecureSocketOptions.None)
            s.Send(m)
            s.Disconnect(True)
        End Using
        Return m.Subject
    End Function

    ''' <summary>The host's part: the module of testD, its tree and list shown, a folder chosen (the tree's own choice, else the tag).</summary>
    Private Shared Function Monter(banc As Banc, Optional m As MesMessages = Nothing, Optional tag As String = Nothing) As Liste_Message.Liste_Message
        If m Is Nothing Then m = New MesMessages(Banc.Serveur, Banc.Catalogue, "testD")
        Dim arbre As New Arbre_Dossier
        Dim liste As New Liste_Message.Liste_Message
        banc.Afficher(arbre, liste)
        arbre.Messages = m
        liste.Messages = m
        liste.Arbre_Dossiers = arbre
        liste.Initialiser()
        arbre.GenererDossier()
        For i = 1 To 100
            Banc.Attendre()
            If tag Is Nothing OrElse arbre.RechercherDossierParTag(tag, Nothing) IsNot Nothing Then Exit For
        Next
        If tag IsNot Nothing Then liste.SelectionnerMails(arbre.RechercherDossierParTag(tag, Nothing))
        Banc.Attendre()
        Return liste
    End Function

    ''' <summary>
    ''' An IMAP session of test1, opened by the test behind the licence check (Defaut.Connecter_Imap stops there),
    ''' where the module would open one: at the start, and again once a folder's loading has closed it.
    ''' </summary>
    Private Shared Function SessionImap() As Chilkat.Imap
        Dim imap As New Chilkat.Imap With {.Port = 1143}
        Assert.True(imap.Connect("127.0.0.1") AndAlso imap.Login(Adresse, "motdepasse"), imap.LastErrorText)
        Return imap
    End Function

    ''' <summary>One receive as the host's "Envoyer/Recevoir" starts it (Actualiser), waited for; the states it showed.</summary>
    Private Shared Function Recevoir(liste As Liste_Message.Liste_Message) As List(Of String)
        Dim etats As New List(Of String)
        Dim h As Liste_Message.Liste_Message.RafraichirAvancementMessageEventHandler = Sub(texte, valeur, mode, contenu)
                                                                                           SyncLock etats
                                                                                               etats.Add(mode.ToString & ": " & texte)
                                                                                           End SyncLock
                                                                                       End Sub
        AddHandler liste.RafraichirAvancementMessage, h
        liste.Actualiser()
        For i = 1 To 300
            Banc.Attendre()
            SyncLock etats
                If etats.Any(Function(e) e.StartsWith("Fin") OrElse e.StartsWith("Erreur")) AndAlso Not CBool(Banc.Champ(liste, "m_ThreadActualiserMessage_EnCours")) Then Exit For
            End SyncLock
        Next
        RemoveHandler liste.RafraichirAvancementMessage, h
        Return etats
    End Function

    Private Shared Function Compter(condition As String) As Integer
        Return CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT COUNT(*) FROM [MESSAGE] WHERE [LoginA] = 'testD' AND " & condition))
    End Function

    Private Shared Function InterneRecu() As Boolean
        Return Compter("[MessageInterne] = 1 AND [DateReception] IS NOT NULL AND [Compte] = '" & Adresse & "'") = 1
    End Function

    <Fact>
    Public Sub Pop_RecoitLesMailsEtLesMessagesInternes_SansDoublonAuSecondPassage()
        Using banc As New Banc
            Utilisateur(1, 1110)
            Dim objet = Envoyer()
            Dim liste = Monter(banc)
            Assert.Contains("Fin: Tous les dossiers sont à jour.", Recevoir(liste))
            Dim total = Compter("1 = 1")
            Assert.Equal(1, Compter("[Objet] = N'" & objet & "' AND [IdClassement] = -1 AND [Mail_De] = 'test2@valnenia.local' AND [TypeBody] = 2"))
            Assert.True(InterneRecu())
            Assert.Equal(total - 1, CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT COUNT(*) FROM [MESSAGE_UIDL] WHERE [Login] = 'testD' AND [Compte] = '" & Adresse & "'")))
            Recevoir(liste)
            Assert.Equal(total, Compter("1 = 1"))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Pop_ServeurInjoignableOuMauvaisMotDePasse_SignaleLErreurEtRecoitLesInternes()
        For Each cas In {(Port:=1, MotDePasse:="motdepasse", Erreur:="Erreur: Impossible de se connecter au serveur."),
                         (Port:=1110, MotDePasse:="faux", Erreur:="Erreur: Erreur d'authentification.")}
            Using banc As New Banc
                Utilisateur(1, cas.Port, cas.MotDePasse)
                Dim etats = Recevoir(Monter(banc))
                Assert.Contains(cas.Erreur, etats)
                Assert.Contains("Fin: Tous les dossiers sont à jour.", etats)
                Assert.True(InterneRecu())
                Assert.Equal(1, Compter("1 = 1"))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub Pop_SansGarderLesMessagesSurLeServeur_LesEnRetire()
        Using banc As New Banc
            Utilisateur(1, 1110, garder:=False)
            Dim objet = Envoyer()
            Recevoir(Monter(banc))
            Assert.Equal(1, Compter("[Objet] = N'" & objet & "'"))
            Using pop As New MailKit.Net.Pop3.Pop3Client()
                pop.Connect("127.0.0.1", 1110, MailKit.Security.SecureSocketOptions.None)
                pop.Authenticate(Adresse, "motdepasse")
                Assert.Equal(0, pop.Count)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub Automatique_AttendLeDelaiDeSynchronisationAvantDeRecevoir()
        Using banc As New Banc
            Utilisateur(1, 1110)
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [Activer_Synchro_Message] = 1, [Temps_Synchro_Message] = 1 WHERE [Login] = 'testD'")
            Dim liste = Monter(banc)
            liste.Demarrer_ActualiserMessage()
            For i = 1 To 15
                Banc.Attendre()
            Next
            liste.Arreter_ActualiserMessage()
            Assert.False(InterneRecu())
        End Using
    End Sub

    <Fact>
    Public Sub Imap_SArreteAuVerrouDeLicence()
        Using banc As New Banc
            Utilisateur(2, 1143)
            Dim etats = Recevoir(Monter(banc))
            Assert.Contains("Erreur: Erreur d'enregistrement de la DLL.", etats)
            Assert.DoesNotContain("Fin: Tous les dossiers sont à jour.", etats)
            Assert.False(InterneRecu())
        End Using
    End Sub

    <Fact>
    Public Sub Imap_DerriereLeVerrou_RecoitLesNonLus_SansDoublonAuSecondPassage()
        Using banc As New Banc
            Utilisateur(2, 1143)
            Dim objet = Envoyer()
            Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "testD")
            m.ConnexionIMAP = SessionImap()
            Dim liste = Monter(banc, m)
            m.ConnexionIMAP = SessionImap()
            Assert.Contains("Fin: Tous les dossiers sont à jour.", Recevoir(liste))
            Assert.Equal(1, Compter("[Objet] = N'" & objet & "' AND [Classement] = 'INBOX' AND [Uidl] IS NOT NULL"))
            Assert.Equal(1, Compter("[MessageInterne] = 1 AND [DateReception] IS NOT NULL AND [Classement] = '-7'"))
            Dim total = Compter("1 = 1")
            m.ConnexionIMAP = SessionImap()
            Recevoir(liste)
            Assert.Equal(total, Compter("1 = 1"))
        End Using
    End Sub

    <Fact>
    Public Sub Exchange_RecoitParLeServeurTrouve_OuSignaleLeServeurIntrouvable()
        Try
            Environment.SetEnvironmentVariable("EXCHANGE_URL", UrlExchange)
            Using banc As New Banc
                Utilisateur(3, 0)
                Dim objet = Envoyer()
                Dim liste = Monter(banc, tag:="INBOX")
                ' The mails of the folder shown come in with its loading (ChangementDeDossier), then the receive.
                Dim chargement = Banc.Champ(liste, "_SelectionDossier")
                For i = 1 To 300
                    If Not CBool(Banc.Champ(chargement, "EnCours")) Then Exit For
                    Banc.Attendre()
                Next
                Assert.Contains("Fin: Tous les dossiers sont à jour.", Recevoir(liste))
                Assert.Equal(1, Compter("[Objet] = N'" & objet & "' AND [Classement] = 'INBOX' AND [MessageID] LIKE 'INBOX|%'"))
                Assert.True(InterneRecu())
                Assert.Empty(banc.Erreurs)
            End Using
            ' Without the setting, autodiscover looks for the domain valnenia.local, which doesn't resolve.
            Environment.SetEnvironmentVariable("EXCHANGE_URL", Nothing)
            Using banc As New Banc
                Utilisateur(3, 0)
                Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "testD")
                Dim titres As New List(Of String)
                AddHandler m.RafraichirAvancementMessage, Sub(texte, valeur, mode, contenu) titres.Add(mode.ToString & ": " & texte)
                Assert.Null(m.ConnexionExchange_Selection)
                Assert.Equal({"Erreur: Impossible de se connecter au serveur Exchange"}, titres)
            End Using
        Finally
            Environment.SetEnvironmentVariable("EXCHANGE_URL", Nothing)
        End Try
    End Sub
End Class

' Receiving in part 003: POP3 and IMAP (both stop at Chilkat's licence check: behind it the test opens the session
' itself and hands the module what it fetches), Exchange (its stand-in over the IMAP server), the automatic receive
' and internal messages, into the messages base. Mail of test1@exemple.local on stubs/Mail.
Imports Messages

''' <summary>
''' The tests insert the user testD with Utilisateur, send mail through the local SMTP server with
''' Envoyer, mount the module for testD through Banc, and check the MESSAGE rows of testD with
''' Compter. Where the module stops at Chilkat's licence check, the test opens the POP or IMAP
''' session itself and hands the module the result.
''' </summary>
Public Class ReceptionTests
    ''' <summary>
    ''' Serves both as the mailbox login and as the value of the Compte column the checks filter on,
    ''' so one change here moves both.
    ''' </summary>
    Private Const Adresse As String = "test1@exemple.local"
    ''' <summary>
    ''' Put into EXCHANGE_URL by the Exchange tests. Each of them clears it again in its Finally, so
    ''' later tests go back to autodiscover.
    ''' </summary>
    Private Const UrlExchange As String = "https://127.0.0.1:1143/EWS/Exchange.asmx?ssl=no&smtp=2525"

    ''' <summary>The user testD reading test1 (TypeMail 1 POP, 2 IMAP, 3 Exchange), and an internal message from demo waiting for it.</summary>
    Private Shared Sub Utilisateur(typeMail As Integer, port As Integer)
        ' TypeMail picks the protocol and port goes into PortServeur, while the outgoing port 2525
        ' is the one Envoyer uses. The Exchange tests pass port 0, since their server comes from
        ' EXCHANGE_URL.
        Banc.Executer(Banc.Catalogue, "INSERT INTO [UTILISATEURS] ([Login], [TypeDroits], [Nom], [Prenom], [Mail], [Desactive], [TypeMail], [Serveur_POP], [Serveur_SMTP], [PortServeur], [PortSortant], [MailTimeout], [Password_Serveur_POP], [GarderMessageServeur], [DateEntree], [DateHeureCreation]) " &
                                      "VALUES ('testD', 0, 'Test', 'D', @p0, 0, @p1, '127.0.0.1', '127.0.0.1', @p2, 2525, 1, 'motdepasse', 1, '2020-01-06', '2020-01-06')", Adresse, typeMail, port)
        ' UIDL rows left by an earlier run would spoil counts such as the POP test's check for
        ' exactly one UIDL row for testD.
        Banc.Executer(Banc.CatalogueMessages, "DELETE FROM [MESSAGE_UIDL] WHERE [Login] = 'testD'")
        ' DateReception is left null, so InterneRecu stays false until a receive takes this row in
        ' and fills it, with Compte set to Adresse.
        Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE] ([DateAjout], [MessageLu], [Flag], [Objet], [Message], [Importance], [PieceJointe], [LoginA], [LoginDe], [LoginDePlus], [Mail_De], [ListeDestinataire], [ListeDestinataireCc], [ListeDestinataireCci], [MessageInterne], [IdClassement], [Classement], [EstLu], [TypeBody], [MailEnvoi]) " &
                                              "VALUES ('2026-12-15 08:00:00', 0, 0, N'Note interne D', N'Passe au bureau.', 1, 0, 'testD', 'demo', N'Claire Martin', 'demo@messages.local', 'testD', '', '', 1, -1, 'INBOX', 0, 2, 0)")
    End Sub

    ''' <summary>Sends a mail (plain text unless given) from test2 to test1 through the SMTP server; its subject.</summary>
    Friend Shared Function Envoyer(Optional objet As String = Nothing, Optional corps As MimeKit.MimeEntity = Nothing) As String
        Dim m As New MimeKit.MimeMessage()
        m.From.Add(New MimeKit.MailboxAddress("Luc Bernard", "test2@exemple.local"))
        m.To.Add(New MimeKit.MailboxAddress("", Adresse))
        ' A fresh GUID in the default subject keeps each mail apart from those earlier runs left
        ' in the mailbox, since every lookup goes by subject.
        m.Subject = If(objet, "Réception D " & Guid.NewGuid.ToString("N"))
        m.Body = If(corps, New MimeKit.TextPart("plain") With {.Text = "Bonjour"})
        ' The local server on 2525 takes plain connections, hence SecureSocketOptions.None.
        Using s As New MailKit.Net.Smtp.SmtpClient()
            s.Connect("127.0.0.1", 2525, MailKit.Security.SecureSocketOptions.None)
            s.Send(m)
            s.Disconnect(True)
        End Using
        ' The caller uses the subject as its key in Recu and Compter.
        Return m.Subject
    End Function

    ''' <summary>
    ''' An IMAP session of test1, opened by the test behind the licence check (Defaut.Connecter_Imap stops there),
    ''' where the module would open one: at the start, and again once a folder's loading has closed it.
    ''' </summary>
    Private Shared Function SessionImap() As Chilkat.Imap
        Dim imap As New Chilkat.Imap With {.Port = 1143}
        ' LastErrorText becomes the assertion message, so a refused connect or login shows the
        ' server's reason.
        Assert.True(imap.Connect("127.0.0.1") AndAlso imap.Login(Adresse, "motdepasse"), imap.LastErrorText)
        ' The session is returned logged in. Tests assign a fresh one to ConnexionIMAP before each
        ' step that needs one.
        Return imap
    End Function

    ''' <summary>Behind the licence check (the module's POP session stops there): the newest mail of test1 with that subject,
    ''' as a POP session the test opens fetches it.</summary>
    Friend Shared Function Recu(objet As String) As Chilkat.Email
        Using pop As New Chilkat.MailMan With {.MailHost = "127.0.0.1", .MailPort = 1110, .PopUsername = Adresse, .PopPassword = "motdepasse"}
            Dim uidls = pop.GetUidls
            ' Walking the UIDLs from last to first returns the newest match. If two mails share
            ' the subject, the later one wins.
            For i = uidls.Count - 1 To 0 Step -1
                Dim mail = pop.FetchEmail(uidls.GetString(i))
                If mail.Subject = objet Then Return mail
            Next
        End Using
        ' With no mail of that subject, Nothing is what Stocker then receives.
        Return Nothing
    End Function

    ''' <summary>Hands a fetched mail to the POP receive's storing (AjouterNouveauMessage: the row, its UIDL, the rules).</summary>
    Friend Shared Sub Stocker(liste As Liste_Message.Liste_Message, mail As Chilkat.Email)
        ' GetMethod returns Nothing if the private method is renamed or its parameters change, and
        ' Invoke then throws. The arguments are the mail, an empty string and True, in that order.
        GetType(Liste_Message.Liste_Message).GetMethod("AjouterNouveauMessage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(liste, {mail, "", True})
    End Sub

    ''' <summary>Behind the licence check (OuvrirSMTP and the send stop there): an SMTP session of the local server the test opens.</summary>
    Friend Shared Function SessionSmtp() As Chilkat.MailMan
        ' Only host and port are set, with no login, to match the plain local server Envoyer sends
        ' through.
        Return New Chilkat.MailMan With {.SmtpHost = "127.0.0.1", .SmtpPort = 2525}
    End Function

    ''' <summary>One receive as the host's "Envoyer/Recevoir" starts it (Actualiser), waited for; the states it showed.</summary>
    Private Shared Function Recevoir(liste As Liste_Message.Liste_Message) As List(Of String)
        Dim etats As New List(Of String)
        ' The event can be raised from the receive's thread while the loop below reads the list,
        ' hence the lock on etats around every access.
        Dim h As Liste_Message.Liste_Message.RafraichirAvancementMessageEventHandler = Sub(texte, valeur, mode, contenu)
                                                                                           SyncLock etats
                                                                                               etats.Add(mode.ToString & ": " & texte)
                                                                                           End SyncLock
                                                                                       End Sub
        ' The handler is removed at the end, so a later receive on the same list doesn't write
        ' into a returned list.
        AddHandler liste.RafraichirAvancementMessage, h
        liste.Actualiser()
        ' Up to 300 rounds of Banc.Attendre. Past that the states gathered so far are returned
        ' anyway, and the callers' assertions decide.
        For i = 1 To 300
            Banc.Attendre()
            SyncLock etats
                ' Both conditions are needed because an Erreur can be followed by more states. The
                ' POP test expects "Erreur: …" and then "Fin: …", and stopping at the error would
                ' miss the Fin while the private flag is still true.
                If etats.Any(Function(e) e.StartsWith("Fin") OrElse e.StartsWith("Erreur")) AndAlso Not CBool(Banc.Champ(liste, "m_ThreadActualiserMessage_EnCours")) Then Exit For
            End SyncLock
        Next
        RemoveHandler liste.RafraichirAvancementMessage, h
        Return etats
    End Function

    Private Shared Function Compter(condition As String, ParamArray valeurs As Object()) As Integer
        ' The condition is appended after the fixed testD filter, and the values bind as @p0, @p1
        ' in order. "1 = 1" counts every message of testD.
        Return CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT COUNT(*) FROM [MESSAGE] WHERE [LoginA] = 'testD' AND " & condition, valeurs))
    End Function

    Private Shared Function InterneRecu() As Boolean
        ' True only for exactly one such row, so a duplicated internal message also makes it
        ' false.
        Return Compter("[MessageInterne] = 1 AND [DateReception] IS NOT NULL AND [Compte] = @p0", Adresse) = 1
    End Function

    <Fact>
    Public Sub Pop_SArreteAuVerrouDeLicence_RecoitLesInternes_EtRangeLeMailRecuDerriereLeVerrou()
        Using banc As New Banc
            ' TypeMail 1 with port 1110 makes this a POP user.
            Utilisateur(1, 1110)
            Dim objet = Envoyer()
            Dim liste = banc.Monter(login:="testD").Liste
            Dim etats = Recevoir(liste)
            ' The receive fails to connect yet still reaches Fin and takes in the internal
            ' message, while the sent mail has no row until the test stores it.
            Assert.Contains("Erreur: Impossible de se connecter au serveur.", etats)
            Assert.Contains("Fin: Tous les dossiers sont à jour.", etats)
            Assert.True(InterneRecu())
            Assert.Equal(0, Compter("[Objet] = @p0", objet))
            Stocker(liste, Recu(objet))
            ' Inbox is IdClassement -1. The checks are the sender's address and TypeBody 2, the
            ' same value the internal row was inserted with.
            Assert.Equal(1, Compter("[Objet] = @p0 AND [IdClassement] = -1 AND [Mail_De] = 'test2@exemple.local' AND [TypeBody] = 2", objet))
            ' Storing also records one UIDL for testD under the account Adresse.
            Assert.Equal(1, CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT COUNT(*) FROM [MESSAGE_UIDL] WHERE [Login] = 'testD' AND [Compte] = @p0", Adresse)))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    ' An HTML body in Russian (no Windows-1252 character) is stored as received.
    <Fact>
    Public Sub Pop_CorpsHtmlHorsWindows1252_StockeTelQuel()
        Using banc As New Banc
            Utilisateur(1, 1110)
            Dim corps = "<html><body><p>Чертежи готовы.</p></body></html>"
            Dim objet = Envoyer(corps:=New MimeKit.TextPart("html") With {.Text = corps})
            Stocker(banc.Monter(login:="testD").Liste, Recu(objet))
            ' The Cyrillic text must come through into the Message column unchanged.
            Assert.Contains("Чертежи готовы.", CStr(Banc.Lire(Banc.CatalogueMessages, "SELECT [Message] FROM [MESSAGE] WHERE [Objet] = @p0", objet)))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Interne_EnvoyeDeLaFenetre_RecuParLeDestinataire_QueSaRegleRange()
        Using banc As New Banc
            Utilisateur(1, 1110)
            ' The new folder of testD, the target of the rule below.
            Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE_CLASSEMENT] ([Login], [Libelle], [IdParent], [Compte], [Imap], [Ordre]) VALUES ('testD', N'Notes', -1, @p0, 0, 0)", Adresse)
            ' This takes the folder just inserted as testD's only row in MESSAGE_CLASSEMENT.
            Dim dossier = CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT [IdClassement] FROM [MESSAGE_CLASSEMENT] WHERE [Login] = 'testD'"))
            ' All rules are removed, so only the one below can act on the received messages.
            Banc.Executer(Banc.CatalogueMessages, "DELETE FROM [MESSAGE_REGLE]")
            ' The doubled quotes make a quoted literal inside the SQL string. The action value is
            ' the folder's Id as text.
            Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE_REGLE] ([Login], [Compte], [Active], [Libelle], [Condition], [Action], [Action_Valeur], [Ordre]) VALUES ('testD', @p0, 1, N'Notes', '[Objet] = ''Note de chantier''', @p1, @p2, 1)", Adresse, CInt(Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier), CStr(dossier))
            ' demo writes twice to testD from the message window.
            Dim demo = banc.Monter().Liste
            For i = 1 To 2
                demo.Nouveau("testD")
                Banc.Attendre()
                ' Single also checks that the window from the previous round has closed after its
                ' send.
                Dim f = Application.OpenForms.OfType(Of frm_Message).Single
                CType(Banc.Champ(f, "txt_Objet"), Control).Text = "Note de chantier"
                CType(Banc.Champ(f, "btn_Envoyer"), ToolStripButton).PerformClick()
                Banc.Attendre()
            Next
            Dim liste = banc.Monter(login:="testD").Liste
            Dim recus As New List(Of String)
            ' Collects the subjects the module reports as received.
            AddHandler liste.MessageRecieved, Sub(m, d) recus.Add(m.Objet)
            Recevoir(liste)
            ' Both sent notes are expected in the rule's folder under testD's account.
            Assert.Equal(2, Compter("[Objet] = N'Note de chantier' AND [IdClassement] = @p0 AND [Compte] = @p1", dossier, Adresse))
            ' The filter leaves out the internal note Utilisateur inserted, which is raised too.
            Assert.Equal({"Note de chantier", "Note de chantier"}, recus.Where(Function(o) o = "Note de chantier"))
        End Using
    End Sub

    <Fact>
    Public Sub Automatique_LanceParLHoteUneFoisLeDossierChoisi_RecoitApresLeDelai()
        Using banc As New Banc
            Utilisateur(1, 1110)
            ' Turns on the automatic receive with a delay of 1, the minute the comment below
            ' refers to.
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [Activer_Synchro_Message] = 1, [Temps_Synchro_Message] = 1 WHERE [Login] = 'testD'")
            Dim liste = banc.Monter(login:="testD").Liste
            ' Nothing before the minute of Temps_Synchro_Message, the internal message after it, with no F9.
            Assert.False(InterneRecu())
            ' The second wait runs only when the first ends false, giving the delay the time of
            ' two waits.
            Assert.True(Banc.Attendre(AddressOf InterneRecu) OrElse Banc.Attendre(AddressOf InterneRecu))
            ' The window closed, the receive's thread ends.
            Dim fil = CType(Banc.Champ(liste, "m_Thread_EnvoyerRecevoir"), Threading.Thread)
            liste.FindForm.Close()
            ' Join returns false if the thread still runs after 10000 ms.
            Assert.True(fil.Join(10000))
        End Using
    End Sub

    <Fact>
    Public Sub Imap_SArreteAuVerrouDeLicence()
        Using banc As New Banc
            ' TypeMail 2 on port 1143 makes this an IMAP user.
            Utilisateur(2, 1143)
            Dim liste = banc.Monter(login:="testD").Liste
            Dim etats = Recevoir(liste)
            Assert.Contains("Erreur: Erreur d'enregistrement de la DLL.", etats)
            ' Unlike POP, the stopped IMAP pass never reaches Fin and leaves the internal message
            ' unread.
            Assert.DoesNotContain("Fin: Tous les dossiers sont à jour.", etats)
            Assert.False(InterneRecu())
            ' The pass that stopped lets the folder changes through again.
            Assert.True(CBool(Banc.Champ(Banc.Champ(liste, "_SelectionDossier"), "Autoriser")))
        End Using
    End Sub

    <Fact>
    Public Sub Imap_DerriereLeVerrou_RecoitLesNonLus_SansDoublonAuSecondPassage()
        Using banc As New Banc
            Utilisateur(2, 1143)
            Dim objet = Envoyer()
            ' Built directly rather than through Monter(login), so that ConnexionIMAP can be set
            ' before mounting.
            Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "testD")
            m.ConnexionIMAP = SessionImap()
            Dim liste = banc.Monter(m).Liste
            ' Set again because mounting loads a folder, and that loading closes the session.
            m.ConnexionIMAP = SessionImap()
            Assert.Contains("Fin: Tous les dossiers sont à jour.", Recevoir(liste))
            Assert.Equal(1, Compter("[Objet] = @p0 AND [Classement] = 'INBOX' AND [Uidl] IS NOT NULL", objet))
            ' The internal row inserted with Classement 'INBOX' is expected here under '-7'.
            Assert.Equal(1, Compter("[MessageInterne] = 1 AND [DateReception] IS NOT NULL AND [Classement] = '-7'"))
            ' Total before the second pass. An equal total after it shows no mail was stored
            ' twice.
            Dim total = Compter("1 = 1")
            m.ConnexionIMAP = SessionImap()
            Recevoir(liste)
            Assert.Equal(total, Compter("1 = 1"))
        End Using
    End Sub

    ''' <summary>
    ''' A folder created under the folder chosen in the tree, twice: the second time the server refuses it. Then one
    ''' created in the folder dialog (moving that folder), under the inbox, and chosen there as the destination.
    ''' </summary>
    <Fact>
    Public Sub Exchange_NouveauDossier_DansLArbreEtDansLaFenetreDeChoix()
        Try
            ' Set before Banc and the mount, so the module's Exchange connection reads it.
            Environment.SetEnvironmentVariable("EXCHANGE_URL", UrlExchange)
            Using banc As New Banc
                Utilisateur(3, 0)
                Dim vue = banc.Monter(login:="testD")
                ' The tree fills in asynchronously, so the test waits for the INBOX node before
                ' using it.
                Assert.True(Banc.Attendre(Function() vue.Arbre.RechercherDossierParTag("INBOX", Nothing) IsNot Nothing))
                Dim inbox = vue.Arbre.RechercherDossierParTag("INBOX", Nothing)
                ' Eight GUID characters keep the folder name unique on the server from run to run.
                Dim nom = "Chantier " & Guid.NewGuid.ToString("N").Substring(0, 8)
                ' Re-reads the inbox's children on each call, since the tree changes as folders
                ' are created and moved.
                Dim fils = Function(texte As String) inbox.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode).Where(Function(n) n.GetDisplayText(0) = texte).ToList
                For Each essai In {1, 2}
                    vue.Arbre.NoeudSelection = inbox
                    CType(Banc.Champ(vue.Arbre, "btn_MenuClassementMessage_NouveauDossier"), DevExpress.XtraBars.BarItem).PerformClick()
                    CType(Banc.Champ(vue.Arbre, "txt_Popup_NouveauDossier"), Control).Text = nom
                    CType(Banc.Champ(vue.Arbre, "btn_NouveauDossier_Valider"), Button).PerformClick()
                    ' First try: one child and no error. Second try, same name: still one child
                    ' and exactly one error, the server's refusal.
                    Assert.True(Banc.Attendre(Function() fils(nom).Count = 1 AndAlso banc.Erreurs.Count = essai - 1))
                Next
                Dim cree = fils(nom).Single
                Assert.StartsWith("Créer dossier: Impossible de créer le dossier.", banc.Erreurs.Single)
                ' Cleared so that the final Assert.Empty judges only the move.
                banc.Erreurs.Clear()
                Dim nom2 = nom & " bis", vu As Boolean = False
                ' A pool-thread timer firing every 200 ms drives the folder dialog once it is
                ' visible, while the menu click below opens it. vu keeps it to a single pass.
                Using veille As New Threading.Timer(Sub(o)
                                                        Dim d = Application.OpenForms.OfType(Of frm_DeplacerDossier).FirstOrDefault(Function(x) x.IsHandleCreated AndAlso x.Visible)
                                                        If d Is Nothing OrElse vu Then Return
                                                        vu = True
                                                        ' The dialog's controls are touched through
                                                        ' BeginInvoke, on the thread that owns them.
                                                        d.BeginInvoke(New MethodInvoker(Sub()
                                                                                            Try
                                                                                                Dim t = CType(Banc.Champ(d, "monTree_DossierBAL"), DevExpress.XtraTreeList.TreeList)
                                                                                                t.FocusedNode = t.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode).First(Function(n) CStr(n.Tag) = "INBOX")
                                                                                                CType(Banc.Champ(d, "btn_Nouveau"), Button).PerformClick()
                                                                                                CType(Banc.Champ(d, "txt_Popup_NouveauDossier"), Control).Text = nom2
                                                                                                CType(Banc.Champ(d, "btn_NouveauDossier_Valider"), Button).PerformClick()
                                                                                                ' The folder just created under INBOX becomes the
                                                                                                ' destination, and OK moves the selected folder into
                                                                                                ' it.
                                                                                                t.FocusedNode = t.FocusedNode.Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode).First(Function(n) n.GetDisplayText(0) = nom2)
                                                                                                CType(Banc.Champ(d, "btn_OK"), Button).PerformClick()
                                                                                            Catch ex As Exception
                                                                                                ' A step that failed closes the dialog; the checks below then fail.
                                                                                                d.Close()
                                                                                            End Try
                                                                                        End Sub))
                                                    End Sub, Nothing, 200, 200)
                    ' The folder created in the tree is the one to move.
                    vue.Arbre.NoeudSelection = cree
                    CType(Banc.Champ(vue.Arbre, "btn_MenuClassementMessage_DeplacerVers"), DevExpress.XtraBars.BarItem).PerformClick()
                End Using
                Dim dossier2 = Function() fils(nom2).FirstOrDefault
                ' Done when nom2 sits under the inbox with one child and nom is no longer a direct
                ' child of the inbox.
                Assert.True(Banc.Attendre(Function() dossier2() IsNot Nothing AndAlso dossier2().Nodes.Count = 1 AndAlso fils(nom).Count = 0))
                Assert.Equal(nom, dossier2().Nodes(0).GetDisplayText(0))
                Assert.Empty(banc.Erreurs)
                ' The Tags are mailbox names on the IMAP server. The child is deleted before its
                ' parent.
                SessionImap().DeleteMailbox(CStr(dossier2().Nodes(0).Tag))
                SessionImap().DeleteMailbox(CStr(dossier2().Tag))
            End Using
        Finally
            ' Cleared even when an assertion fails, so later tests don't inherit the setting.
            Environment.SetEnvironmentVariable("EXCHANGE_URL", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub Exchange_F9EtLaNotificationAmenentLesNouveauxMails_OuLeServeurIntrouvableEstSignale()
        Try
            Environment.SetEnvironmentVariable("EXCHANGE_URL", UrlExchange)
            Using banc As New Banc
                Utilisateur(3, 0)
                Dim vue = banc.Monter(login:="testD")
                Dim liste = vue.Liste
                Dim arbre As TreeView = vue.Arbre.Arbre
                ' Four top-level folders once the Exchange tree has loaded.
                Assert.True(Banc.Attendre(Function() arbre.Nodes.Count = 4))
                Assert.Equal({"Brouillons", "Éléments envoyés", "Éléments supprimés", "INBOX"}, arbre.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).OrderBy(Function(t) t))
                Assert.Empty(Application.OpenForms.OfType(Of DevExpress.XtraSplashScreen.WaitForm))
                ' The user's click on the inbox row: one AfterFocusNode, for that row.
                Dim focus As New List(Of String)
                AddHandler vue.Arbre.Arbre.AfterFocusNode, Sub(s, e) focus.Add(CStr(e.Node.Tag))
                ' A point 5 pixels inside the row, at half its height by integer division. A row
                ' at Y 40 with height 18 gives Y 49, converted to screen coordinates.
                Dim inbox = arbre.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "INBOX"), p = arbre.PointToScreen(New Drawing.Point(inbox.Bounds.X + 5, inbox.Bounds.Y + inbox.Bounds.Height \ 2))
                ' The click goes through xdotool as a real mouse event, so the tree handles it as
                ' a user's click.
                Diagnostics.Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
                Assert.True(Banc.Attendre(Function() focus.Count > 0))
                Banc.Attendre()
                Assert.Equal({"INBOX"}, focus)
                ' The mails of the folder shown come in with its loading (ChangementDeDossier); F9 brings the new ones.
                Assert.True(Banc.Attendre(Function() Not CBool(Banc.Champ(Banc.Champ(liste, "_SelectionDossier"), "EnCours"))))
                Dim objets = {Envoyer(), Envoyer()}
                Assert.Contains("Fin: Tous les dossiers sont à jour.", Recevoir(liste))
                ' Exchange rows carry a MessageID starting with "INBOX|".
                Assert.True(Banc.Attendre(Function() objets.All(Function(o) Compter("[Objet] = @p0 AND [Classement] = 'INBOX' AND [MessageID] LIKE 'INBOX|%'", o) = 1)))
                Assert.True(InterneRecu())
                ' The sender's other messages, as the preview opens them for one of its messages: a double-click on one opens it.
                Dim grille As Object = CType(Banc.Champ(liste, "gridControl_Message"), DevExpress.XtraGrid.GridControl).MainView
                Dim premier = Enumerable.Range(0, grille.RowCount).Select(Function(i) CType(grille.GetRow(i), MyMessage_Exchange)).First(Function(x) x.Objet = objets(0))
                Using f As New frm_Mails_Expediteur(New MyMessage(premier))
                    ' The form reuses the mounted module's SQL and Exchange connections.
                    f.Connexion_SQL = vue.M.Connexion_Valnenia
                    f.Connexion_Exchagne = vue.M.ConnexionExchange
                    f.Show()
                    Banc.Attendre()
                    Dim g As Object = Banc.Champ(f, "gridView_Mails")
                    ' Only the row of the second mail is selected before OuvrirMail runs, with the
                    ' grid view as sender.
                    g.ClearSelection()
                    For i = 0 To g.RowCount - 1
                        If CStr(g.GetRow(i).Objet) = objets(1) Then g.SelectRow(i)
                    Next
                    GetType(frm_Mails_Expediteur).GetMethod("OuvrirMail", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {g, EventArgs.Empty})
                    Banc.Attendre()
                    ' Exactly one message window, the one OuvrirMail opened.
                    Dim fenetre = Assert.Single(Application.OpenForms.OfType(Of frm_Message))
                    Assert.Equal(objets(1), CType(Banc.Champ(fenetre, "txt_Objet"), Control).Text)
                    fenetre.Close()
                End Using
                ' One more, pushed by the streaming notification with no F9.
                Dim pousse = Envoyer()
                ' Recevoir isn't called, so only the notification can bring this mail in.
                Assert.True(Banc.Attendre(Function() Compter("[Objet] = @p0 AND [Classement] = 'INBOX'", pousse) = 1))
                Assert.Empty(banc.Erreurs)
            End Using
            ' Without the setting, autodiscover looks for the domain exemple.local, which doesn't resolve.
            Environment.SetEnvironmentVariable("EXCHANGE_URL", Nothing)
            Using banc As New Banc
                Utilisateur(3, 0)
                Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "testD")
                Dim titres As New List(Of String)
                AddHandler m.RafraichirAvancementMessage, Sub(texte, valeur, mode, contenu) titres.Add(mode.ToString & ": " & texte)
                ' Without the setting no connection is made, and exactly one state is raised: the
                ' error.
                Assert.Null(m.ConnexionExchange_Selection)
                Assert.Equal({"Erreur: Impossible de se connecter au serveur Exchange"}, titres)
            End Using
        Finally
            ' Cleared even if the first block fails before its own reset.
            Environment.SetEnvironmentVariable("EXCHANGE_URL", Nothing)
        End Try
    End Sub
End Class

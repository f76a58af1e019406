' Folder tree jobs of part 003, from the tree's menu, popups and dialog: create, rename, delete, move,
' up/down, mark all read, empty the bin (SQL Server stand-in); copy: an IMAP folder moved with its messages.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraTreeList.Nodes
Imports Messages

Public Class DossiersTests
    ''' <summary>
    ''' Folder ids of the bin and of the archive folder, as tClassementStandard gives them.
    ''' </summary>
    Private Const Corbeille As Integer = tClassementStandard.ElementSupprimes, Archives As Integer = tClassementStandard.DossierArchivage

    ''' <summary>Answers the module's questions Yes, its other boxes OK (kept in the bench's errors), its folder dialog with the folder tagged Destination.</summary>
    Private Class Reponses
        Implements IDisposable
        ''' <summary>
        ''' Tag of the folder to pick in frm_DeplacerDossier; while it is Nothing, that dialog is
        ''' left alone.
        ''' </summary>
        Public Destination As String
        Private ReadOnly m_Banc As Banc
        ''' <summary>
        ''' Forms already answered, so a box still open at the next tick is not answered twice.
        ''' </summary>
        Private ReadOnly m_Vues As New HashSet(Of Form)
        ''' <summary>
        ''' Polls the open forms every 100 ms on a thread-pool thread.
        ''' </summary>
        Private ReadOnly m_Veille As Threading.Timer

        Private ReadOnly m_Autres As List(Of Threading.Timer) ' the bench's watches (all boxes OK), paused meanwhile

        Public Sub New(banc As Banc)
            m_Banc = banc
            ' Gathers each Timer field of Banc; BindingFlags 60 is Instance, Static, Public and
            ' NonPublic together. Each is read from this bench, and Nothing values are dropped.
            m_Autres = GetType(Banc).GetFields(CType(60, Reflection.BindingFlags)).Where(Function(f) f.FieldType Is GetType(Threading.Timer)).
                Select(Function(f) CType(f.GetValue(banc), Threading.Timer)).Where(Function(t) t IsNot Nothing).ToList
            ' Paused so that only this class answers the boxes while it lives; Dispose restarts
            ' them.
            m_Autres.ForEach(Sub(t) t.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite))
            m_Veille = New Threading.Timer(AddressOf Repondre, Nothing, 100, 100)
        End Sub

        ''' <summary>
        ''' Runs off the UI thread, so it only inspects forms and posts the UI work through
        ''' BeginInvoke.
        ''' </summary>
        Private Sub Repondre(etat As Object)
            Try
                ' ToArray copies the open forms; if the collection changes during the copy, the
                ' exception is caught below.
                For Each f In Application.OpenForms.OfType(Of Form).ToArray
                    ' Skips forms without a handle, hidden forms, and any form other than a
                    ' message box or, when Destination is set, the folder dialog.
                    If Not f.IsHandleCreated OrElse Not f.Visible OrElse Not (TypeOf f Is XtraMessageBoxForm OrElse (TypeOf f Is frm_DeplacerDossier AndAlso Destination IsNot Nothing)) Then Continue For
                    SyncLock m_Vues
                        ' Add returns False for a form handled before.
                        If Not m_Vues.Add(f) Then Continue For
                    End SyncLock
                    Dim boite = TryCast(f, XtraMessageBoxForm)
                    If boite Is Nothing Then
                        ' The folder is chosen on the dialog's UI thread.
                        f.BeginInvoke(New MethodInvoker(Sub() Choisir(f, Destination)))
                        Continue For
                    End If
                    ' A box with a btnYes control is a question and is answered Yes; any other box
                    ' is recorded in the bench's errors as "title: message" and closed with OK.
                    Dim oui = boite.Controls.Find("btnYes", False).Any
                    ' Locked because this runs on a pool thread while the test reads the same
                    ' list.
                    SyncLock m_Banc.Erreurs
                        If Not oui Then m_Banc.Erreurs.Add(boite.Text & ": " & boite.Message)
                    End SyncLock
                    ' Setting DialogResult closes the modal box on its own thread.
                    boite.BeginInvoke(New MethodInvoker(Sub() boite.DialogResult = If(oui, DialogResult.Yes, DialogResult.OK)))
                Next
            Catch ex As InvalidOperationException
                ' The list of open forms changed meanwhile: seen again at the next round.
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' This watch is disposed before the bench's watches restart, at 200 ms.
            m_Veille.Dispose()
            m_Autres.ForEach(Sub(t) t.Change(200, 200))
        End Sub
    End Class

    ''' <summary>Chooses the folder tagged _Tag in the folder dialog.</summary>
    Private Shared Sub Choisir(f As Form, tag As String)
        ' Focuses the node with the tag and clicks OK; if no node matches, FocusedNode is set to
        ' Nothing.
        Dim arbre = CType(Banc.Champ(f, "monTree_DossierBAL"), DevExpress.XtraTreeList.TreeList)
        arbre.FocusedNode = Chercher(arbre.Nodes, tag)
        CType(Banc.Champ(f, "btn_OK"), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' A depth-first search comparing each Tag as a string; it returns the first match in tree
    ''' order, or Nothing.
    ''' </summary>
    Private Shared Function Chercher(noeuds As TreeListNodes, tag As String) As TreeListNode
        For Each n As TreeListNode In noeuds
            If CStr(n.Tag) = tag Then Return n
            Dim t = Chercher(n.Nodes, tag)
            If t IsNot Nothing Then Return t
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The tag is turned into a string, so both integer ids from the base and string tags find
    ''' their node.
    ''' </summary>
    Private Shared Function Noeud(arbre As Arbre_Dossier, tag As Object) As TreeListNode
        Return arbre.RechercherDossierParTag(CStr(tag), Nothing)
    End Function

    ''' <summary>Clicks an item of the tree's menu on a folder (the folder right-clicked).</summary>
    Private Shared Sub Menu(arbre As Arbre_Dossier, item As String, dossier As TreeListNode)
        ' NoeudSelection is the folder the menu acts on, so it must be set before the click.
        arbre.NoeudSelection = dossier
        ' Items are named btn_MenuClassementMessage_ plus item, for example "Supprimer" gives
        ' btn_MenuClassementMessage_Supprimer.
        CType(Banc.Champ(arbre, "btn_MenuClassementMessage_" & item), BarItem).PerformClick()
        Banc.Attendre()
    End Sub

    ''' <summary>Types a name in a popup of the tree and validates it.</summary>
    Private Shared Sub Valider(arbre As Arbre_Dossier, champ As String, texte As String, bouton As String)
        CType(Banc.Champ(arbre, champ), Control).Text = texte
        CType(Banc.Champ(arbre, bouton), Button).PerformClick()
        Banc.Attendre()
    End Sub

    ''' <summary>Raises an event of the tree (its handler in Arbre_Dossier).</summary>
    Private Shared Sub Evenement(arbre As Arbre_Dossier, nom As String, e As EventArgs)
        ' Handlers are named monTree_DossierBAL_ plus nom; flags 36 is Instance and NonPublic. The
        ' sender passed is the tree control arbre.Arbre.
        GetType(Arbre_Dossier).GetMethod("monTree_DossierBAL_" & nom, CType(36, Reflection.BindingFlags)).Invoke(arbre, {arbre.Arbre, e})
    End Sub

    Private Shared Function Valeur(sql As String, ParamArray valeurs As Object()) As Object
        Return Banc.Lire(Banc.CatalogueMessages, sql, valeurs)
    End Function

    Private Shared Function Colonne(nom As String, id As Integer) As Object
        ' The column name is pasted into the SQL, and only the id goes through the @p0 parameter.
        Return Valeur("SELECT [" & nom & "] FROM [MESSAGE_CLASSEMENT] WHERE [IdClassement] = @p0", id)
    End Function

    Private Shared Function Dossier(libelle As String) As Object
        Return Valeur("SELECT [IdClassement] FROM [MESSAGE_CLASSEMENT] WHERE [Login] = 'demo' AND [Libelle] = @p0", libelle)
    End Function

    Private Shared Sub SousDossier(banc As Banc, libelle As String, pere As Integer, ordre As Integer)
        ' A POP folder of demo (Imap 0) under pere at position ordre; the values bind to @p0, @p1
        ' and @p2 in that order.
        Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE_CLASSEMENT] ([Login], [Libelle], [IdParent], [Compte], [Imap], [Ordre]) VALUES ('demo', @p0, @p1, 'demo@messages.local', 0, @p2)", libelle, pere, ordre)
    End Sub

    ''' <summary>A message received in the user's mailbox (Compte), in a folder of the base (POP) or of the IMAP server.</summary>
    Private Shared Sub MessageRecu(objet As String, dossier As Integer, Optional compte As String = "demo@messages.local", Optional classement As String = "", Optional uid As Integer = 0)
        ' An unread message (EstLu 0) for demo with fixed dates. @p1 (compte) fills both
        ' ListeDestinataire and Compte, @p2 the folder id, @p3 the Classement holding the IMAP
        ' folder name, and @p4 the uid as text.
        Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE] ([DateAjout], [MessageLu], [Flag], [DateReception], [Objet], [Message], [Importance], [PieceJointe], [LoginA], [LoginDe], [LoginDePlus], [Mail_De], [MessageInterne], [ListeDestinataire], [IdClassement], [Classement], [Uidl], [Compte], [EstLu], [TypeBody], [MailEnvoi]) " &
                      "VALUES ('2026-12-11 08:00:00', 0, 0, '2026-12-11 08:00:00', @p0, N'Bonjour.', 1, 0, 'demo', '', N'Bureau d''études', 'be@cabinet.example', 0, @p1, @p2, @p3, @p4, @p1, 0, 0, 0)", objet, compte, dossier, classement, CStr(uid))
    End Sub

    <Fact>
    Public Sub Creer_AjouteLeDossierSousLeDossierChoisi_EtRefuseUnNomDejaPris()
        ' Using disposes in reverse order, so Reponses restarts the bench's watches before the
        ' bench itself is disposed.
        Using banc As New Banc, r As New Reponses(banc)
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            Dim pere = Noeud(vue.Arbre, banc.IdDossier)
            ' The same name twice under the same parent: the first try creates the folder, and the
            ' second is refused.
            For Each essai In {1, 2}
                Menu(vue.Arbre, "NouveauDossier", pere)
                Valider(vue.Arbre, "txt_Popup_NouveauDossier", "Factures", "btn_NouveauDossier_Valider")
            Next
            Assert.Equal(1, CInt(Valeur("SELECT COUNT(*) FROM [MESSAGE_CLASSEMENT] WHERE [Libelle] = N'Factures' AND [IdParent] = @p0", banc.IdDossier)))
            Dim cree = Noeud(vue.Arbre, Dossier("Factures"))
            Assert.Same(pere, cree.ParentNode)
            ' The refusal box, answered OK by Reponses, is kept as "title: message".
            Assert.Equal({"Créer dossier: Le nom de dossier existe déjà. Veuillez en saisir un nouveau."}, banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Renommer_ChangeLeLibelleDuDossier()
        Using banc As New Banc, r As New Reponses(banc)
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            Menu(vue.Arbre, "Renommer", Noeud(vue.Arbre, banc.IdDossier))
            Valider(vue.Arbre, "txt_RenommerDossier", "Chantier Durand", "btn_RenommerDossier_Valider")
            ' The rename reaches the base asynchronously, so the test polls with Attendre.
            Assert.True(Banc.Attendre(Function() CStr(Colonne("Libelle", banc.IdDossier)) = "Chantier Durand"))
            Assert.Equal("Chantier Durand", Noeud(vue.Arbre, banc.IdDossier).GetDisplayText(0))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Supprimer_EnleveLeDossierEtSesSousDossiers_EtMetLeursMessagesALaCorbeille()
        Using banc As New Banc, r As New Reponses(banc)
            ' A sub-folder holding one message, so the test can check that deletion reaches
            ' children.
            SousDossier(banc, "Sous-dossier", banc.IdDossier, 0)
            MessageRecu("Plans du sous-sol", CInt(Dossier("Sous-dossier")))
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            Menu(vue.Arbre, "Supprimer", Noeud(vue.Arbre, banc.IdDossier))
            ' No folder row is left in MESSAGE_CLASSEMENT: the folder and its sub-folder are both
            ' gone.
            Assert.Equal(0, CInt(Valeur("SELECT COUNT(*) FROM [MESSAGE_CLASSEMENT]")))
            Assert.Null(Noeud(vue.Arbre, banc.IdDossier))
            ' The sub-folder's message was moved to the bin, not deleted.
            Assert.Equal(Corbeille, CInt(Valeur("SELECT [IdClassement] FROM [MESSAGE] WHERE [Objet] = N'Plans du sous-sol'")))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Deplacer_MetLeDossierSousLeDossierChoisi_MaisPasSousLuiMeme()
        Using banc As New Banc, r As New Reponses(banc)
            SousDossier(banc, "Sous-dossier", banc.IdDossier, 0)
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            Dim sous = CInt(Dossier("Sous-dossier"))
            ' First try: moving the folder into its own sub-folder, which is refused.
            r.Destination = CStr(sous)
            Menu(vue.Arbre, "DeplacerVers", Noeud(vue.Arbre, banc.IdDossier))
            Assert.Equal({"Déplacement impossible: Un dossier ne peut pas être déplacé sur lui même ou dans l'un de ses sous-dossiers."}, banc.Erreurs)
            ' After the refusal, the parent is still -1.
            Assert.Equal(-1, CInt(Colonne("IdParent", banc.IdDossier)))
            ' Cleared so that the second move can be checked for errors on its own.
            banc.Erreurs.Clear()
            r.Destination = CStr(Archives)
            Menu(vue.Arbre, "DeplacerVers", Noeud(vue.Arbre, banc.IdDossier))
            Assert.Equal(Archives, CInt(Colonne("IdParent", banc.IdDossier)))
            Dim deplace = Noeud(vue.Arbre, banc.IdDossier)
            Assert.Equal(CStr(Archives), CStr(deplace.ParentNode.Tag))
            ' The sub-folder moved along with its parent.
            Assert.Equal(CStr(sous), CStr(deplace.Nodes(0).Tag))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub MonterDescendre_ChangeLOrdreDesDossiers_SaufAuDessusDesElementsSupprimes()
        Using banc As New Banc, r As New Reponses(banc)
            ' A second folder at the same level as the test folder, at position 1.
            SousDossier(banc, "Chantier Martin", -1, 1)
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            Dim dupont = Noeud(vue.Arbre, banc.IdDossier)
            Dim martin = CInt(Dossier("Chantier Martin"))
            ' Reads a folder's Ordre column afresh on each call.
            Dim ordre = Function(id As Integer) CInt(Colonne("Ordre", id))
            Menu(vue.Arbre, "Descendre", dupont)
            ' After Descendre, the folder is the last child of its parent.
            Assert.Same(dupont, dupont.ParentNode.Nodes.Last())
            Assert.True(ordre(banc.IdDossier) > ordre(martin), "descendu")
            Menu(vue.Arbre, "Monter", dupont)
            Assert.True(ordre(banc.IdDossier) < ordre(martin), "monté")
            ' Right after "Éléments supprimés", its menu offers to go down, not up.
            Dim vueArbre As TreeView = vue.Arbre.Arbre
            ' Finds the TreeNode whose Tag is the TreeListNode dupont under the first root node,
            ' and takes its top-left corner; the click lands 5 pixels inside it.
            Dim point = vueArbre.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(t) t.Tag Is dupont).Bounds.Location
            Evenement(vue.Arbre, "MouseClick", New MouseEventArgs(MouseButtons.Right, 1, point.X + 5, point.Y + 5, 0))
            ' Hidden at once; the items' Enabled states were set when the menu opened.
            CType(Banc.Champ(vue.Arbre, "pm_MenuClassementMessages"), PopupMenu).HidePopup()
            Assert.False(CType(Banc.Champ(vue.Arbre, "btn_MenuClassementMessage_Monter"), BarItem).Enabled)
            Assert.True(CType(Banc.Champ(vue.Arbre, "btn_MenuClassementMessage_Descendre"), BarItem).Enabled)
            ' Ctrl+Down on the focused folder moves it down too.
            vue.Arbre.Arbre.FocusedNode = dupont
            ' The KeyUp handler receives Control with Down.
            Evenement(vue.Arbre, "KeyUp", New KeyEventArgs(Keys.Control Or Keys.Down))
            Assert.True(ordre(banc.IdDossier) > ordre(martin), "Ctrl+Bas")
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    ' A folder of the user at the root of the tree (beside "Dossiers d'archivage"): its menu opens, with no way down.
    <Fact>
    Public Sub MenuDuDossier_ALaRacine_SansErreur()
        Using banc As New Banc, r As New Reponses(banc)
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            ' Adds a node at the root of the tree (no parent), tagged IdDossier + 1.
            Dim racine = vue.Arbre.GererTree(Arbre_Dossier.tMode_GererDossiers.Ajouter, New TreeListNode With {.Tag = banc.IdDossier + 1}, Nothing, "Chantier Martin", 6, 7)
            Banc.Attendre()
            Dim vueArbre As TreeView = vue.Arbre.Arbre
            ' Searched among the root nodes, not under the first node.
            Dim point = vueArbre.Nodes.Cast(Of TreeNode).First(Function(t) t.Tag Is racine).Bounds.Location
            Evenement(vue.Arbre, "MouseClick", New MouseEventArgs(MouseButtons.Right, 1, point.X + 5, point.Y + 5, 0))
            CType(Banc.Champ(vue.Arbre, "pm_MenuClassementMessages"), PopupMenu).HidePopup()
            Assert.False(CType(Banc.Champ(vue.Arbre, "btn_MenuClassementMessage_Descendre"), BarItem).Enabled)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub MarquerToutCommeLu_MarqueLesMessagesDuDossierSeulement()
        Using banc As New Banc, r As New Reponses(banc)
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            ' The inbox is selected in the list before its menu is used.
            Dim reception = Noeud(vue.Arbre, CInt(tClassementStandard.BoiteReception))
            vue.Liste.SelectionnerMails(reception)
            Banc.Attendre()
            Menu(vue.Arbre, "ToutLu", reception)
            ' No unread message is left in folder -1.
            Assert.Equal(0, CInt(Valeur("SELECT COUNT(*) FROM [MESSAGE] WHERE [IdClassement] = -1 AND [EstLu] = 0")))
            ' "Plans modifiés", a message outside the inbox, keeps EstLu 0.
            Assert.Equal(0, CInt(Valeur("SELECT [EstLu] FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés'")))
            ' The tree shows the sub-folder's unread message, counted when the tree was built.
            Assert.Equal(1, CType(Banc.Champ(vue.Arbre, "m_NonLus"), Dictionary(Of TreeListNode, Integer)).Where(Function(x) x.Key Is Noeud(vue.Arbre, banc.IdDossier)).Sum(Function(x) x.Value))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub ViderCorbeille_SupprimeLesMessagesDeLaCorbeille()
        Using banc As New Banc, r As New Reponses(banc)
            ' One message placed in the bin.
            MessageRecu("Publicité", Corbeille)
            Dim vue = banc.Monter(attendu:=CStr(banc.IdDossier))
            Dim bac = Noeud(vue.Arbre, Corbeille)
            vue.Liste.SelectionnerMails(bac)
            Banc.Attendre()
            Menu(vue.Arbre, "ViderCorbeille", bac)
            Assert.Equal(0, CInt(Valeur("SELECT COUNT(*) FROM [MESSAGE] WHERE [IdClassement] = -4")))
            ' The other messages are untouched: 3 remain in all.
            Assert.Equal(3, CInt(Valeur("SELECT COUNT(*) FROM [MESSAGE]")))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    ''' <summary>An IMAP folder of test2 (stubs/Mail; the connection given as the module has it past its licence check) moved under another with its message and subfolder.</summary>
    <Fact>
    Public Sub Copier_DeplaceUnDossierImapAvecSesMessagesEtSousDossiers()
        ' Each call opens a connection on port 1143 and logs in to the test account; on failure,
        ' the assertion shows LastErrorText.
        Dim connecter = Function()
            Dim c As New Chilkat.Imap With {.Port = 1143}
            Assert.True(c.Connect("127.0.0.1") AndAlso c.Login("test2@exemple.local", "motdepasse"), c.LastErrorText)
            Return c
        End Function
        ' imap is handed to the module, while controle is used only for checks and cleanup.
        Dim imap As Chilkat.Imap = connecter(), controle As Chilkat.Imap = connecter()
        Dim sep = imap.SeparatorChar
        ' A random 8-character hex prefix keeps this run's folders apart, so the Finally deletes
        ' only them.
        Dim nom = "B" & Guid.NewGuid.ToString("N").Substring(0, 8)
        ' copie is the expected path after the move: the destination, then the separator, then the
        ' source name.
        Dim source = nom & "Source", destination = nom & "Destination", copie = destination & sep & source
        Dim boites = Function()
            Dim l = controle.ListMailboxes("", "*")
            Assert.True(l IsNot Nothing, controle.LastErrorText)
            Return Enumerable.Range(0, l.Count).Select(Function(i) l.GetName(i)).ToList
        End Function
        Try
            Using banc As New Banc, r As New Reponses(banc)
                ' Creates the source, its sub-folder and the destination.
                For Each b In {source, source & sep & "Sous", destination}
                    Assert.True(imap.CreateMailbox(b), imap.LastErrorText)
                Next
                Dim mail As New MimeKit.MimeMessage With {.Subject = "Plans du garage", .Body = New MimeKit.TextPart("plain") With {.Text = "Bonjour."}}
                mail.From.Add(New MimeKit.MailboxAddress("", "be@cabinet.example"))
                mail.To.Add(New MimeKit.MailboxAddress("", "test2@exemple.local"))
                ' Appended with MailKit, so the source holds exactly one message.
                Using c As New MailKit.Net.Imap.ImapClient()
                    c.Connect("127.0.0.1", 1143, MailKit.Security.SecureSocketOptions.None)
                    c.Authenticate("test2@exemple.local", "motdepasse")
                    c.GetFolder(source).Append(New MailKit.AppendRequest(mail))
                End Using
                Assert.True(imap.SelectMailbox(source), imap.LastErrorText)
                ' The uid of that only message.
                Dim uid = imap.GetAllUids.GetId(0)
                Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [TypeMail] = 2, [Mail] = 'test2@exemple.local' WHERE [Login] = 'demo'")
                ' Stored with IdClassement 0, the IMAP folder name in Classement and the server's
                ' uid, so the module can find it on the server.
                MessageRecu("Plans du garage", 0, "test2@exemple.local", source, uid)
                Dim vue = banc.Monter(New MesMessages(Banc.Serveur, Banc.Catalogue, "demo") With {.ConnexionIMAP = imap})
                Assert.True(Banc.Attendre(Function() Noeud(vue.Arbre, destination) IsNot Nothing))
                ' The inbox's reading closes the connection at its end; the module opens another.
                Assert.True(Banc.Attendre(Function() Not imap.IsConnected))
                ' The new connection replaces the one the inbox closed.
                imap = connecter()
                vue.Arbre.Messages.ConnexionIMAP = imap
                r.Destination = destination
                Menu(vue.Arbre, "DeplacerVers", Noeud(vue.Arbre, source))
                ' Polls until the source no longer exists; on failure, the message joins the
                ' bench's errors.
                Assert.True(Banc.Attendre(Function() Not boites().Contains(source)), String.Join(" / ", banc.Erreurs))
                ' The sub-folder moved too, under the new path.
                Assert.Contains(copie & sep & "Sous", boites())
                ' The stored message now names the new folder.
                Assert.Equal(copie, CStr(Valeur("SELECT [Classement] FROM [MESSAGE] WHERE [Objet] = N'Plans du garage'")))
                controle.SelectMailbox(copie)
                Assert.Equal(1, controle.NumMessages)
                ' The tree shows the new path and has dropped the old one.
                Assert.True(Banc.Attendre(Function() Noeud(vue.Arbre, copie) IsNot Nothing AndAlso Noeud(vue.Arbre, source) Is Nothing))
                Assert.Same(Noeud(vue.Arbre, destination), Noeud(vue.Arbre, copie).ParentNode)
                Assert.Empty(banc.Erreurs)
            End Using
        Finally
            ' Longest names first, so sub-folders are deleted before their parents; only names
            ' with this run's prefix are deleted.
            For Each b In boites().Where(Function(x) x.StartsWith(nom)).OrderByDescending(Function(x) x.Length)
                controle.DeleteMailbox(b)
            Next
            controle.Disconnect()
            imap.Disconnect()
        End Try
    End Sub

End Class

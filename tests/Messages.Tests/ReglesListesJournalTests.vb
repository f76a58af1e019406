' Jobs of part 003: the rules (edited in their dialogs, applied to incoming messages, junk
' senders), the distribution lists and the choice of recipients, a message filed in the journal
' (ACTIONS). The dialogs are worked as a user does, by the driver below.
Imports System.Reflection
Imports Messages

Public Class ReglesListesJournalTests

    ''' <summary>
    ''' Runs a job that opens modal dialogs while a timer works them: each step acts once on the top
    ''' window when it is of the step's type and was on top at the last tick too (loaded), in order
    ''' (the bench answers the message boxes).
    ''' </summary>
    Private Shared Sub Piloter(job As Action, ParamArray etapes As Tuple(Of Type, Action(Of Form))())
        ' Index of the next step to run. The final assert needs it to reach etapes.Length, so a
        ' step whose dialog never came up fails the test.
        Dim suivante = 0
        ' The top form seen at the previous tick. A step fires only when the same form is on top
        ' at two ticks in a row, which gives a fresh dialog at least one 150 ms interval to finish
        ' loading.
        Dim dessus As Form = Nothing
        ' After 60 seconds every tick closes whatever form is on top. A stuck dialog then ends the
        ' job instead of hanging the run, and the final assert reports the steps left.
        Dim limite = Now.AddSeconds(60)
        ' A WinForms timer ticks from the message loop, and modal dialogs pump that loop inside
        ' ShowDialog. That is how this handler gets control while job() below is still blocked.
        Using minuteur As New Timer With {.Interval = 150}
            AddHandler minuteur.Tick,
                Sub()
                    ' Message boxes are left out, so they never count as the top window and never
                    ' break the two-tick stability. The last open form is taken as the top one,
                    ' since it is the most recently opened.
                    Dim ouvertes = Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso TypeOf x IsNot DevExpress.XtraEditors.XtraMessageBoxForm).ToList
                    ' Nothing is visible yet, for example before the job has shown its first
                    ' dialog. In that case dessus is left as it was.
                    If ouvertes.Count = 0 Then Exit Sub
                    Dim f = ouvertes.Last
                    Dim stable = f Is dessus
                    dessus = f
                    If Now > limite Then
                        ' Close is posted with BeginInvoke, so it runs after this tick handler
                        ' returns rather than inside it.
                        f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                    ElseIf stable AndAlso suivante < etapes.Length AndAlso etapes(suivante).Item1.IsInstanceOfType(f) Then
                        ' The step is read before suivante moves on, because the posted lambda
                        ' runs later and must act with this step.
                        Dim e = etapes(suivante)
                        suivante += 1
                        ' Clearing dessus means the next step needs two fresh ticks on a stable
                        ' top form. Without this, a following step for the same dialog type could
                        ' fire on the next tick, before the current action's effects, such as a
                        ' child dialog, have appeared.
                        dessus = Nothing
                        ' The action is posted rather than run here, so an action that opens a
                        ' modal dialog does not block the tick handler. The timer can then go on
                        ' driving that inner dialog.
                        f.BeginInvoke(New MethodInvoker(Sub() e.Item2.Invoke(f)))
                    End If
                End Sub
            minuteur.Start()
            ' Runs on the test thread and returns only once the outermost dialog the job opened
            ' has closed.
            job()
            minuteur.Stop()
        End Using
        Banc.Attendre()
        ' Every step must have fired once, in the given order.
        Assert.Equal(etapes.Length, suivante)
    End Sub

    ''' <summary>
    ''' Wraps a typed action as a (Type, Action(Of Form)) pair, so steps for different dialog types
    ''' fit in one ParamArray. Piloter matches with IsInstanceOfType, so a form derived from T also
    ''' matches.
    ''' </summary>
    Private Shared Function Etape(Of T As Form)(action As Action(Of T)) As Tuple(Of Type, Action(Of Form))
        Return Tuple.Create(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T)))
    End Function

    ''' <summary>Clicks a button or a bar item of a dialog (its own handler runs).</summary>
    Private Shared Sub Cliquer(f As Object, nom As String)
        Dim c = Banc.Champ(f, nom)
        ' Anything that is not a BarItem is cast to Button, so a control of another type throws
        ' InvalidCastException.
        If TypeOf c Is DevExpress.XtraBars.BarItem Then CType(c, DevExpress.XtraBars.BarItem).PerformClick() Else CType(c, Button).PerformClick()
    End Sub

    Private Shared Sub Saisir(f As Object, nom As String, texte As String)
        ' Only Text is set, so handlers bound to text changes run but key events do not.
        CType(Banc.Champ(f, nom), Control).Text = texte
    End Sub

    Private Shared Function Appeler(o As Object, nom As String, ParamArray args As Object()) As Object
        ' Takes the first instance method, public or not, with that name and that many parameters.
        ' Overloads with the same count are not told apart. Invoke returns Nothing for a Sub.
        Return o.GetType.GetMethods(BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).First(Function(x) x.Name = nom AndAlso x.GetParameters.Length = args.Length).Invoke(o, args)
    End Function

    ''' <summary>The rows of a query, each as its columns joined by "|".</summary>
    Private Shared Function Lignes(catalog As String, sql As String, ParamArray valeurs As Object()) As String()
        Dim t As New DataTable
        Using a As New SqlDataAdapter(sql, Banc.Connexion(catalog))
            For i = 0 To valeurs.Length - 1
                ' The values become @p0, @p1 and so on, in the order they are passed, matching the
                ' names used in the SQL texts.
                a.SelectCommand.Parameters.AddWithValue("@p" & i, valeurs(i))
            Next
            a.Fill(t)
        End Using
        ' A NULL column joins as an empty string and a bit column as True or False. For example, a
        ' member with no address gives "0|collegue|".
        Return t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
    End Function

    ''' <summary>A message of demo in the inbox, from that sender; returns its Id.</summary>
    Private Shared Function Recu(objet As String, de As String) As Integer
        ' The message is stored unread with Importance 1 and IdClassement -1. The later asserts
        ' expect these values for messages no rule changed.
        Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE] ([DateAjout], [MessageLu], [Flag], [Objet], [Importance], [LoginA], [Mail_De], [IdClassement], [Compte]) " &
                            "VALUES ('2026-12-15 08:00:00', 0, 0, @p0, 1, 'demo', @p1, -1, 'demo@messages.local')", objet, de)
        ' The newest Id is taken as this message's Id, so inserts must not interleave.
        Return CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT MAX([Id]) FROM [MESSAGE]"))
    End Function

    Private Shared Sub Regle(ordre As Integer, libelle As String, condition As String, action As Editeur_Regle.tTypeAction, valeur As String, Optional active As Boolean = True)
        ' The action is stored as its integer value. The assert in
        ' Regles_CreeesDansLeursFenetresEtEnregistrees shows Deplacer_Dans_Dossier as 0,
        ' Mettre_Dans_Corbeille as 1 and Transferer as 7.
        Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE_REGLE] ([Login], [Compte], [Active], [Libelle], [Condition], [Action], [Action_Valeur], [Ordre]) VALUES ('demo', 'demo@messages.local', @p0, @p1, @p2, @p3, @p4, @p5)", active, libelle, condition, CInt(action), valeur, ordre)
    End Sub

    Private Shared Sub Nettoyer()
        Banc.Executer(Banc.CatalogueMessages, "DELETE FROM [MESSAGE_REGLE]")
        ' Rows that point to a parent row are deleted before their parents: list members before
        ' lists, action contacts before actions.
        Banc.Executer(Banc.Catalogue, "DELETE FROM [CONTACT_LISTE_DIFFUSION_CONTACTS]")
        Banc.Executer(Banc.Catalogue, "DELETE FROM [CONTACT_LISTE_DIFFUSION]")
        Banc.Executer(Banc.Catalogue, "DELETE FROM [ACTIONS_CONTACTS]")
        Banc.Executer(Banc.Catalogue, "DELETE FROM [ACTIONS]")
    End Sub

    <Fact>
    Public Sub ListeDistribution_CreeeAvecSesMembresEtEnregistree()
        Using banc As New Banc
            Nettoyer()
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            ' The steps create a private list, add a typed member, pick a user from the tree, then
            ' save and close.
            Piloter(AddressOf vue.Liste.GererListes,
                Etape(Of frm_ListeDistribution)(Sub(f) Cliquer(f, "btn_Creer_Liste")),
                Etape(Of frm_CreerListe)(Sub(f)
                            Saisir(f, "txt_Edit", "Équipe chantier")
                            CType(Banc.Champ(f, "chk_Prive"), CheckBox).Checked = True
                            Cliquer(f, "btn_Valider")
                        End Sub),
                Etape(Of frm_ListeDistribution)(Sub(f) Cliquer(f, "btn_AjouterNouveau")),
                Etape(Of frm_AjouterMembre)(Sub(f)
                            Saisir(f, "txt_NomComplet", "Paul Durand")
                            Saisir(f, "txt_Adresse", "paul@durand.example")
                            Cliquer(f, "btn_OK")
                        End Sub),
                Etape(Of frm_ListeDistribution)(Sub(f) Cliquer(f, "btn_SelectionnerMembres")),
                Etape(Of frm_Selection_Mail)(Sub(f)
                            Dim dest = CType(Banc.Champ(f, "TreeListDestinataire"), DevExpress.XtraTreeList.TreeList)
                            ' Looks among the children of the first root node for the one whose
                            ' column 1 is "collegue". First throws if there is none.
                            dest.FocusedNode = dest.Nodes(0).Nodes.Cast(Of DevExpress.XtraTreeList.Nodes.TreeListNode).First(Function(n) CStr(n.GetValue(1)) = "collegue")
                            Cliquer(f, "btn_A")
                            Cliquer(f, "btn_OK")
                        End Sub),
                Etape(Of frm_ListeDistribution)(Sub(f)
                            Cliquer(f, "btn_Enregistrer")
                            ' Closing the manager ends its ShowDialog, so GererListes returns and
                            ' Piloter can finish.
                            f.Close()
                        End Sub))
            Assert.Empty(banc.Erreurs)
            ' estPrive is True because chk_Prive was ticked; Login is the user the view was
            ' mounted for.
            Assert.Equal({"Équipe chantier|True|demo"}, Lignes(Banc.Catalogue, "SELECT Libelle, estPrive, Login FROM CONTACT_LISTE_DIFFUSION"))
            ' The members were saved under the list's new Id (Enregistrer repoints them).
            Assert.Equal({"0|collegue|", "1|Paul Durand|paul@durand.example"}, Lignes(Banc.Catalogue, "SELECT m.Type, m.Libelle, m.Adresse FROM CONTACT_LISTE_DIFFUSION_CONTACTS m JOIN CONTACT_LISTE_DIFFUSION l ON l.Id = m.IdListe ORDER BY m.Libelle"))
            vue.M.Dispose()
        End Using
    End Sub

    ''' <summary>A typed recipient: an address, a login (any case) or a list's name; anything else is not taken.</summary>
    <Fact>
    Public Sub ChampDestinataire_ReconnaitAdresseUtilisateurEtListe()
        ' The field is tested on its own, with users and a connection taken from a MesMessages
        ' built for "demo", without mounting a view.
        Using banc As New Banc, m = New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
            Nettoyer()
            ' A list with estPrive 0 and no Login, so its name can be typed as a recipient.
            Banc.Executer(Banc.Catalogue, "INSERT INTO CONTACT_LISTE_DIFFUSION (Libelle, estPrive, Login) VALUES (N'Équipe chantier', 0, NULL)")
            Using champ As New ChampAdresseDestinataire
                champ.Users = m.Utilisateurs
                champ.Connexion_SQL = m.Connexion_Valnenia
                For Each saisie In {"paul@durand.example", "COLLEGUE", "équipe chantier", "inconnu"}
                    ' The non-public Texte property is set and Valider is then called, as when the
                    ' user confirms each entry in turn.
                    champ.GetType.GetProperty("Texte", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(champ, saisie)
                    Appeler(champ, "Valider")
                Next
                Dim d = CType(Banc.Champ(champ, "Destinataires"), DataTable)
                ' "inconnu" adds no row. "COLLEGUE" is stored as the login "collegue" with type 1,
                ' the address gets type 2, and the list keeps the case it was typed in with type
                ' 3.
                Assert.Equal({"paul@durand.example|2", "collegue|1", "équipe chantier|3"}, d.Rows.Cast(Of DataRow).Select(Function(r) r("Adresse") & "|" & r("TypeDestinataire")).ToArray)
            End Using
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Regles_CreeesDansLeursFenetresEtEnregistrees()
        Using banc As New Banc
            Nettoyer()
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            Piloter(AddressOf vue.Liste.GererRegles,
                Etape(Of frm_FiltreMessage)(Sub(f) Cliquer(f, "btn_Ajouter")),
                Etape(Of frm_Regles)(Sub(f)
                            ' The filter is given in criteria syntax. The assert below shows the
                            ' SQL saved beside it, where Contains([Objet], 'chantier') becomes
                            ' [Objet] LIKE '%chantier%' and an equality stays as written.
                            f.Editeur.Filtre = "Contains([Objet], 'chantier')"
                            f.Editeur.Action = Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier
                            f.Editeur.Action_Valeur = CStr(banc.IdDossier)
                            Saisir(f, "txt_TitreRegle", "Chantier")
                            Cliquer(f, "btn_Valider")
                                     End Sub),
                Etape(Of frm_FiltreMessage)(Sub(f) Cliquer(f, "btn_Ajouter")),
                Etape(Of frm_Regles)(Sub(f)
                            f.Editeur.Filtre = "[Mail_De] = 'pub@spam.example'"
                            ' No Action_Valeur is set, so the row's last column comes back empty.
                            f.Editeur.Action = Editeur_Regle.tTypeAction.Mettre_Dans_Corbeille
                            Saisir(f, "txt_TitreRegle", "Publicité")
                            Cliquer(f, "btn_Valider")
                                     End Sub),
                Etape(Of frm_FiltreMessage)(Sub(f) Cliquer(f, "btn_Ajouter")),
                Etape(Of frm_Regles)(Sub(f)
                            f.Editeur.Filtre = "Contains([Objet], 'Devis')"
                            f.Editeur.Action = Editeur_Regle.tTypeAction.Transferer
                            f.Editeur.Action_Valeur = "paul@durand.example"
                            Saisir(f, "txt_TitreRegle", "Devis")
                            Cliquer(f, "btn_Valider")
                                     End Sub),
                Etape(Of frm_FiltreMessage)(Sub(f) Cliquer(f, "btn_OK")))
            Assert.Empty(banc.Erreurs)
            ' Ordre follows the order of creation, from 1 to 3. Login and Compte come from the
            ' mounted user, and Active defaults to True.
            Assert.Equal({"1|Chantier|demo|demo@messages.local|True|Contains([Objet], 'chantier')|[Objet] LIKE '%chantier%'|0|" & banc.IdDossier,
                          "2|Publicité|demo|demo@messages.local|True|[Mail_De] = 'pub@spam.example'|[Mail_De] = 'pub@spam.example'|1|",
                          "3|Devis|demo|demo@messages.local|True|Contains([Objet], 'Devis')|[Objet] LIKE '%Devis%'|7|paul@durand.example"},
                         Lignes(Banc.CatalogueMessages, "SELECT Ordre, Libelle, Login, Compte, Active, Condition, Condition_SQL, Action, Action_Valeur FROM MESSAGE_REGLE ORDER BY Ordre"))
            vue.M.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The rules of the user run on each incoming message as the reception runs them (TraiterRegles on
    ''' the message's table, then saved): a junk sender's rule (Ordre 0) wins and stops the others, a
    ''' move rule files the message, a rule that is not active does nothing.
    ''' </summary>
    <Fact>
    Public Sub Regles_AppliqueesAuxMessagesRecus()
        Using banc As New Banc
            Nettoyer()
            Regle(0, "pub@spam.example", "[Mail_De] = 'pub@spam.example'", Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier, "-6")
            Regle(1, "Chantier", "Contains([Objet], 'chantier')", Editeur_Regle.tTypeAction.Deplacer_Dans_Dossier, CStr(banc.IdDossier))
            Regle(2, "Luc", "[Mail_De] = 'luc@bernard.example'", Editeur_Regle.tTypeAction.Mettre_Importance, "2")
            ' Inactive rule: "Devis toiture" matches its condition but must stay out of the bin.
            Regle(3, "Devis", "Contains([Objet], 'Devis')", Editeur_Regle.tTypeAction.Mettre_Dans_Corbeille, Nothing, False)
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            ' Expected outcomes: "Point chantier" matches Chantier and goes to the test folder
            ' with importance 1. "Devis toiture" stays at -1 while the Luc rule sets importance 2.
            ' "Offre chantier" matches the Ordre 0 sender rule and gets -6, even though Chantier
            ' would also match.
            Dim ids = {Recu("Point chantier", "paul@durand.example"), Recu("Devis toiture", "luc@bernard.example"), Recu("Offre chantier", "pub@spam.example")}
            For Each id In ids
                Using t As New dst_Messages.MESSAGEDataTable, ta As New dst_MessagesTableAdapters.MESSAGETableAdapter
                    ta.FillById(t, id)
                    ' Arguments passed as the reception passes them: the one-row table, its row,
                    ' and Nothing for the third parameter.
                    Appeler(vue.Liste, "TraiterRegles", t, t(0), Nothing)
                    ' Without Update, the changes made by the rules stay in the DataTable and
                    ' never reach the database.
                    ta.Update(t)
                End Using
            Next
            ' Id >= the first Id selects exactly these three rows, because Recu's Ids rise with
            ' each insert.
            Assert.Equal({banc.IdDossier & "|1", "-1|2", "-6|1"}, Lignes(Banc.CatalogueMessages, "SELECT IdClassement, Importance FROM MESSAGE WHERE Id >= @p0 ORDER BY Id", ids(0)))
            Assert.Empty(banc.Erreurs)
            vue.M.Dispose()
        End Using
    End Sub

    ' A copy rule: the message stays in the inbox, its copy goes to the rule's folder.
    <Fact>
    Public Sub Regles_CopieRangeLaCopie_EtLaisseLOriginal()
        Using banc As New Banc
            Nettoyer()
            Regle(1, "Chantier", "Contains([Objet], 'chantier')", Editeur_Regle.tTypeAction.Deplacer_Copie_Dans_Dossier, CStr(banc.IdDossier))
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            Dim id = Recu("Point chantier", "paul@durand.example")
            Using t As New dst_Messages.MESSAGEDataTable, ta As New dst_MessagesTableAdapters.MESSAGETableAdapter
                ta.FillById(t, id)
                Appeler(vue.Liste, "TraiterRegles", t, t(0), Nothing)
                ta.Update(t)
            End Using
            ' Both rows with this subject are returned by Id: the original, still at -1, then the
            ' copy in the rule's folder.
            Assert.Equal({"-1", CStr(banc.IdDossier)}, Lignes(Banc.CatalogueMessages, "SELECT IdClassement FROM MESSAGE WHERE Objet = 'Point chantier' ORDER BY Id"))
            Assert.Empty(banc.Erreurs)
            vue.M.Dispose()
        End Using
    End Sub

    ''' <summary>Blocking the sender of the selected message: its junk rule, the message in the junk folder; approving him drops the rule.</summary>
    <Fact>
    Public Sub ExpediteurBloquePuisApprouve()
        Using banc As New Banc
            Nettoyer()
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            ' Acts on the message selected when the view was mounted. The assert shows a rule at
            ' Ordre 0 on its Mail_De, with action 0 and value -6.
            vue.Liste.BloquerExpediteur()
            Banc.Attendre()
            Assert.Equal({"0|collegue@messages.local|[Mail_De] = 'collegue@messages.local'|0|-6"}, Lignes(Banc.CatalogueMessages, "SELECT Ordre, Libelle, Condition, Action, Action_Valeur FROM MESSAGE_REGLE"))
            Assert.Equal(-6, CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT [IdClassement] FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés'")))
            ' Selects the folder whose tag is the integer of CourrierIndesirable, written as a
            ' string, so the blocked message becomes the selection to approve.
            vue.Liste.SelectionnerMails(vue.Arbre.RechercherDossierParTag(CStr(CInt(tClassementStandard.CourrierIndesirable)), Nothing))
            Banc.Attendre()
            vue.Liste.ApprouverExpediteur()
            Assert.Equal(0, CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT COUNT(*) FROM MESSAGE_REGLE")))
            Assert.Empty(banc.Erreurs)
            vue.M.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' The selected message filed in the journal: an ACTIONS row (the mail, its subject, its author, the
    ''' PDF exported in the common folder, with the message's text) and its contact; a second filing is refused.
    ''' </summary>
    <Fact>
    Public Sub Journal_MessageClasseUneSeuleFois()
        ' A unique temporary folder with "Dossier Commun" inside, so exported files cannot collide
        ' with another run.
        Dim soc = Path.Combine(Path.GetTempPath, "f-soc-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Path.Combine(soc, "Dossier Commun"))
        Using banc As New Banc
            Nettoyer()
            Try
                ' CONFIG is shared by the whole catalogue, so the Finally block clears this path
                ' again whatever happens.
                Banc.Executer(Banc.Catalogue, "UPDATE [CONFIG] SET [REPERTOIRE_ValneNia] = @p0", soc)
                Banc.Executer(Banc.Catalogue, "INSERT INTO [CONTACT] ([Nom], [Affiche_Comme], [Mail_1], [Archive]) VALUES (N'Bernard', N'Luc Bernard', 'collegue@messages.local', 0)")
                Dim contact = CInt(Banc.Lire(Banc.Catalogue, "SELECT MAX([IdContact]) FROM [CONTACT]"))
                ' Gives the demo message a contact, a MessageID and TypeBody 2 before it is filed.
                Banc.Executer(Banc.CatalogueMessages, "UPDATE [MESSAGE] SET [IdContact] = @p0, [MessageID] = '<plans@messages.local>', [TypeBody] = 2 WHERE [Objet] = N'Plans modifiés'", contact)
                Dim id = CInt(Banc.Lire(Banc.CatalogueMessages, "SELECT [Id] FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés'"))
                Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
                Piloter(AddressOf vue.Liste.Creer_Evenement_Journal, Etape(Of frm_Envoyer_Journal)(Sub(f)
                            ' Picks the third entry of the format list inside the nested m_Pre
                            ' control before validating. The checks below then look for a .pdf
                            ' file.
                            CType(Banc.Champ(Banc.Champ(f, "m_Pre"), "cbo_Format_Mail"), DevExpress.XtraEditors.ImageComboBoxEdit).SelectedIndex = 2
                            Cliquer(f, "btn_Valider")
                        End Sub))
                ' The file is named after the message subject and placed in the common folder.
                Dim fichier = Path.Combine(soc, "Dossier Commun", "Plans modifiés.pdf")
                ' Expected row: IsMail True, TypeAction 4, the subject, author "demo", EtatAction
                ' 0, the exported path, and the contact linked through ACTIONS_CONTACTS.
                Assert.Equal({id & "|True|4|Plans modifiés|demo|0|" & fichier & "|" & contact},
                             Lignes(Banc.Catalogue, "SELECT a.IdMail, a.IsMail, a.TypeAction, a.ObjetAction, a.AuteurAction, a.EtatAction, a.PathFichier, c.IdContact FROM ACTIONS a JOIN ACTIONS_CONTACTS c ON c.IdAction = a.IdAction"))
                ' The message text is read back from the PDF pages to prove the body was exported.
                Using pdf = UglyToad.PdfPig.PdfDocument.Open(fichier)
                    Assert.Contains("Voici les plans modifiés du rez-de-chaussée.", String.Concat(pdf.GetPages.Select(Function(p) p.Text)))
                End Using
                ' banc.Erreurs also collects success texts, which is why the success message is
                ' looked for there.
                Assert.Contains(banc.Erreurs, Function(x) x.Contains("archivé avec succès"))
                ' With no steps, any dialog that opens is only closed by the 60-second limit. The
                ' refusal is expected as the last collected message.
                Piloter(AddressOf vue.Liste.Creer_Evenement_Journal)
                Assert.Contains("déjà été archivé", banc.Erreurs.Last)
                Assert.Equal(1, CInt(Banc.Lire(Banc.Catalogue, "SELECT COUNT(*) FROM ACTIONS")))
                vue.M.Dispose()
            Finally
                Banc.Executer(Banc.Catalogue, "UPDATE [CONFIG] SET [REPERTOIRE_ValneNia] = NULL")
                ' Removes every CONTACT row, not only the one inserted here.
                Banc.Executer(Banc.Catalogue, "DELETE FROM [CONTACT]")
                Directory.Delete(soc, True)
            End Try
        End Using
    End Sub

End Class

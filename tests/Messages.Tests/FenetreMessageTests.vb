' Jobs of part 003 around the message window: open a message, open a .mailx, new / reply /
' forward / send with the sent copy (SMTP behind Chilkat's licence check through stubs/Mail, internal messages through the base),
' print, export .mailx, the header and signature (frm_Signatures).
Imports Messages

Public Class FenetreMessageTests

    ''' <summary>
    ''' Snapshot of every open frm_Message; the ToList copy lets FermerFenetres close forms while
    ''' looping, since each Close takes a form out of Application.OpenForms.
    ''' </summary>
    Private Shared Function Fenetres() As List(Of frm_Message)
        Return Application.OpenForms.OfType(Of frm_Message).ToList
    End Function

    ''' <summary>A field's text; an address field's recipients, joined by ";".</summary>
    Private Shared Function Texte(f As frm_Message, champ As String) As String
        Dim c = Banc.Champ(f, champ)
        ' An address field keeps its recipients in its non-public "Destinataires" table, and its
        ' Text is not read; two rows with addresses a@x and b@y come back as "a@x;b@y", and an
        ' empty table gives "".
        If TypeOf c Is ChampAdresseDestinataire Then Return String.Join(";", CType(Banc.Champ(c, "Destinataires"), DataTable).Rows.Cast(Of DataRow).Select(Function(r) r("Adresse")))
        Return CType(c, Control).Text
    End Function

    ''' <summary>Types in a field; in an address field, each address of the ";" list, confirmed as on leaving the field.</summary>
    Private Shared Sub Ecrire(f As frm_Message, champ As String, valeur As String)
        Dim c = CType(Banc.Champ(f, champ), Control)
        ' A plain control takes the whole string as its Text, ";" included; only a
        ' ChampAdresseDestinataire gets the per-address path below.
        If TypeOf c IsNot ChampAdresseDestinataire Then c.Text = valeur : Exit Sub
        ' Each piece is typed and confirmed on its own, so pieces that Valider refuses never reach
        ' the recipient table: Envoyer_RefuseCeQuiNEstPasUneAdresse types three and reads back
        ' only "collegue".
        For Each a In valeur.Split(";"c)
            CType(Banc.Champ(c, "TxtDest"), TextBoxBase).AppendText(a)
            ' Valider is looked up among instance non-public methods only; if it were missing or
            ' public, GetMethod would return Nothing and the Invoke would throw a
            ' NullReferenceException.
            c.GetType.GetMethod("Valider", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, Nothing)
        Next
    End Sub

    Private Shared Sub Cliquer(f As Form, bouton As String)
        ' PerformClick runs the button's Click handler at once; Banc.Attendre follows so that the
        ' window's queued work is over before the caller asserts.
        CType(Banc.Champ(f, bouton), ToolStripButton).PerformClick()
        Banc.Attendre()
    End Sub

    Private Shared Function Compter(sql As String, ParamArray valeurs As Object()) As Integer
        ' The values bind in order to @p0, @p1 and so on, as in the "@p0" queries below; each
        ' query here is a COUNT(*), so the scalar is never null.
        Return CInt(Banc.Lire(Banc.CatalogueMessages, sql, valeurs))
    End Function

    Private Shared Sub SansErreur(banc As Banc)
        ' The collected errors are joined with " | " as the failure message, so a failing test
        ' shows every one of them.
        Assert.True(banc.Erreurs.Count = 0, String.Join(" | ", banc.Erreurs))
    End Sub

    Private Shared Sub FermerFenetres()
        For Each f In Fenetres()
            f.Close()
        Next
        Banc.Attendre()
    End Sub

    <Fact>
    Public Sub Ouvrir_MontreLeMessageDansSaFenetreUneSeuleFois()
        Using banc As New Banc
            ' The list is mounted on the fixture folder banc.IdDossier, whose selected message is
            ' "Plans modifiés".
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            vue.Liste.Ouvrir()
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            ' The window is filled from the stored message: subject, body and the sender's display
            ' name.
            Assert.Equal("Plans modifiés", Texte(f, "txt_Objet"))
            Assert.Contains("Voici les plans modifiés du rez-de-chaussée.", Texte(f, "txt_Message"))
            Assert.Equal("Luc Bernard", Texte(f, "txt_De"))
            ' The same message again: the window is brought forward, no second one.
            vue.Liste.Ouvrir()
            Banc.Attendre()
            Assert.Single(Fenetres())
            ' The second Ouvrir is refused and reported through the bench's error list, which is
            ' where this text is looked for.
            Assert.Contains(banc.Erreurs, Function(e) e.Contains("est déjà ouvert"))
            ' Its delete button: the message goes to the deleted items, the window closes.
            Cliquer(f, "btn_Supprimer")
            Assert.Empty(Fenetres())
            ' The list's non-public table of open message windows is empty once the window has
            ' closed, so a later Ouvrir would open a new window.
            Assert.Equal(0, CType(Banc.Champ(vue.Liste, "m_tbl_Form_Message"), System.Collections.ICollection).Count)
            ' IdClassement -4 is the deleted-items folder; one row there shows the message was
            ' moved, not erased.
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés' AND [IdClassement] = -4"))
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Exporter_PuisOuvrirLeFichierMailx()
        Using banc As New Banc
            ' TypeBody, RelatedContent and a Cc address are set before export so that the
            ' read-back below checks that each of them survives the .mailx round trip.
            Banc.Executer(Banc.CatalogueMessages, "UPDATE [MESSAGE] SET [TypeBody] = 2, [RelatedContent] = 1, [ListeDestinataireCc] = 'be@cabinet.example' WHERE [Objet] = N'Plans modifiés'")
            Dim contenu = AjouterPieceJointe()
            Dim ms As New MemoryStream
            ' The Using must end before ms.ToArray so that the DeflateStream writes its last
            ' block; a MemoryStream still hands out its bytes after being closed.
            Using d As New IO.Compression.DeflateStream(ms, IO.Compression.CompressionMode.Compress)
                d.Write(contenu, 0, contenu.Length)
            End Using
            ' The UPDATE has no WHERE, so every FICHIER row gets the compressed data and
            ' IsCompressed = 1; the export then has to inflate it, since the read-back is compared
            ' with the raw bytes.
            Banc.Executer(Banc.CatalogueMessages, "UPDATE [FICHIER] SET [Data] = @p0, [IsCompressed] = 1", ms.ToArray)
            ' An image of the body with no RelatedID (written as an empty element).
            Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [FICHIER] ([IdMessage], [Libelle], [Extension], [Data], [IsCompressed], [TypePJ]) SELECT [IdMessage], N'logo', N'.png', [Data], 1, 0 FROM [FICHIER]")
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            banc.CompressionDerriereLaLicence()
            ' A fresh folder under the temp path, named from a GUID in "N" form (32 hex digits, no
            ' hyphens), keeps runs apart; it is deleted with its content at the end.
            Dim dossier = Path.Combine(Path.GetTempPath, "mailx_" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(dossier)
            Assert.True(vue.Liste.Exporter(dossier))
            ' The export names the file after the message subject plus ".mailx".
            Dim fichier = Path.Combine(dossier, "Plans modifiés.mailx")
            ' MyMessage rebuilt from the file alone; EstRecupere tells whether loading it
            ' succeeded.
            Dim relu As New MyMessage(fichier)
            Assert.True(relu.EstRecupere)
            Assert.Equal(MyMessage.tTypeTexte.Texte, relu.TypeTexte)
            Assert.Equal("be@cabinet.example", relu.DestinataireCc)
            Assert.Equal(contenu, Assert.Single(CType(Banc.Champ(relu, "m_PiecesJointes"), List(Of PiecesJointe))).GetData)
            Assert.Equal(contenu, Assert.Single(CType(Banc.Champ(relu, "_ImagesEmbedded"), List(Of PiecesJointe))).GetData)
            vue.Liste.OuvrirMailDepuisFichier(fichier)
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("Plans modifiés", Texte(f, "txt_Objet"))
            Assert.Equal("Luc Bernard", Texte(f, "txt_De"))
            Assert.Contains("rez-de-chaussée", Texte(f, "txt_Message"))
            ' Forwarded from its window: the attachment goes with it.
            Cliquer(f, "btn_Transferer")
            ' The forward opens a second frm_Message; it is the one that is not the window the
            ' file opened.
            Dim t = Fenetres().Single(Function(x) x IsNot f)
            ' The list shows Libelle plus Extension, so the row stored as "plan" and ".txt" reads
            ' "plan.txt".
            Assert.Equal({"plan.txt"}, CType(Banc.Champ(t, "lst_PJ"), ListBox).Items.Cast(Of String).ToArray)
            FermerFenetres()
            ' A file that is not an exported message opens no window.
            File.WriteAllText(fichier, "<Note>pas un message</Note>")
            vue.Liste.OuvrirMailDepuisFichier(fichier)
            Banc.Attendre()
            Assert.Empty(Fenetres())
            Assert.Contains(banc.Erreurs, Function(e) e.Contains("Impossible de charger le message"))
            Directory.Delete(dossier, True)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Nouveau_EnvoieParSmtpEtGardeLaCopieEnvoyee()
        Using banc As New Banc
            ' demo's outgoing port is set before mounting, which is when the view reads the user's
            ' settings.
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [PortSortant] = 2525 WHERE [Login] = 'demo'")
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            ' A GUID in the subject makes it unique, so the count queries and the mailbox search
            ' below only match this run's mail.
            Dim objet = "Essai " & Guid.NewGuid.ToString("N")
            vue.Liste.Nouveau("test2@exemple.local")
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("test2@exemple.local", Texte(f, "txt_A"))
            Ecrire(f, "txt_Objet", objet)
            Ecrire(f, "txt_Message", "Première ligne" & vbLf & "Seconde ligne")
            Cliquer(f, "btn_Envoyer")
            Assert.Empty(Fenetres())
            ' From the window the send stops at Chilkat's licence check, keeping no copy.
            Assert.True(Banc.Attendre(Function() banc.Erreurs.Any(Function(e) e.StartsWith("Impossible de se connecter au serveur SMTP") AndAlso e.Contains("locked"))))
            Assert.Equal(0, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = @p0", objet))
            ' Cleared so that SansErreur at the end sees only errors from the second send.
            banc.Erreurs.Clear()
            ' Behind the check, the message the window composed sent through an SMTP session the test opens: the sent
            ' copy in "Éléments envoyés", and the mail in test2's mailbox.
            vue.M.Envoyer(f.NouveauMessageEnvoye, ReceptionTests.SessionSmtp())
            ' Attendre with a condition returns whether the condition came true; the errors are
            ' the failure message. IdClassement -2 is the sent-items folder.
            Assert.True(Banc.Attendre(Function() Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = @p0 AND [IdClassement] = -2 AND [LoginA] = 'demo'", objet) = 1), String.Join(" | ", banc.Erreurs))
            ' The mailbox lies relative to the test assembly's folder; every file under it, at any
            ' depth, is read, and the first one that holds the unique subject is taken.
            Dim boite = Path.Combine(Path.GetDirectoryName(GetType(FenetreMessageTests).Assembly.Location), "../../../../.run/mail/mail/exemple.local/test2")
            Dim recu = Directory.GetFiles(boite, "*", SearchOption.AllDirectories).Select(Function(x) File.ReadAllText(x)).FirstOrDefault(Function(x) x.Contains(objet))
            Assert.NotNull(recu)
            Assert.Contains("Seconde ligne", recu)
            ' The body was typed in the plain text field, so the received mail carries a
            ' text/plain part.
            Assert.Contains("text/plain", recu)
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Repondre_CiteLeMessageEtLEnvoieEnInterne()
        Using banc As New Banc
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            ' Repondre acts on the selected message: the recipient is the sender's address, the
            ' subject gets the "RE : " prefix and the body quotes the original below its header
            ' line.
            vue.Liste.Repondre()
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("collegue@messages.local", Texte(f, "txt_A"))
            Assert.Equal("RE : Plans modifiés", Texte(f, "txt_Objet"))
            Assert.Contains("----- Message d'origine -----", Texte(f, "txt_Message"))
            ' The reply is written in front of the quoted text, which is kept as it was.
            Ecrire(f, "txt_Message", "Bien reçu." & Texte(f, "txt_Message"))
            Cliquer(f, "btn_Envoyer")
            ' collegue is a user: his inbox gets it through the base, demo keeps the sent copy.
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'RE : Plans modifiés' AND [LoginA] = 'collegue' AND [IdClassement] = -1 AND [MessageInterne] = 1"))
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'RE : Plans modifiés' AND [LoginA] = 'demo' AND [IdClassement] = -2"))
            ' The original is updated too: MessageLu becomes 2 and DateReponse is filled.
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés' AND [MessageLu] = 2 AND [DateReponse] IS NOT NULL"))
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Imprimer_MontreLApercuDuMessage()
        Using banc As New Banc
            Banc.Executer(Banc.CatalogueMessages, "UPDATE [MESSAGE] SET [TypeBody] = 2 WHERE [Objet] = N'Plans modifiés'")
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            vue.Liste.Imprimer()
            Banc.Attendre()
            Dim apercu = Assert.Single(Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm).ToList)
            ' The lines the preview's report holds are read from its non-public m_Report, then
            ' joined with line feeds so each Contains below can match within one line.
            Dim lu = String.Join(vbLf, CType(Banc.Champ(Banc.Champ(apercu, "m_Report"), "Lines"), List(Of String)))
            apercu.Close()
            Assert.Contains("Plans modifiés", lu)
            ' The sender is printed as name followed by the address in angle brackets.
            Assert.Contains("Luc Bernard <collegue@messages.local>", lu)
            Assert.Contains("Claire Martin", lu)
            Assert.Contains("Voici les plans modifiés du rez-de-chaussée.", lu)
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Signatures_EnregistreLEnteteEtLaSignature()
        Using banc As New Banc
            ' No view is mounted: the signature window only needs the connection of a MesMessages
            ' built for demo.
            Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
            Dim recu As String = Nothing
            Using f As New frm_Signatures(m.Connexion_Valnenia)
                ' Updated hands over the header and the signature; only the signature is kept, and
                ' it is checked after the window is gone.
                AddHandler f.Updated, Sub(entete, signature) recu = signature
                f.Show()
                Banc.Attendre()
                Dim editeur = CType(Banc.Champ(f, "RichEditControl"), DevExpress.XtraRichEdit.RichEditControl)
                ' What typing does: the text changes and the editor says it is modified.
                editeur.Text = "Cordialement, Claire"
                editeur.Modified = True
                ' The same editor serves both tabs; selecting the header tab has to keep the
                ' signature typed so far, as both database columns are checked after one save.
                Dim onglets = CType(Banc.Champ(f, "Tab_Entete_Signature"), DevExpress.XtraTab.XtraTabControl)
                onglets.SelectedTabPage = CType(Banc.Champ(f, "Tab_Entete"), DevExpress.XtraTab.XtraTabPage)
                editeur.Text = "Entreprise Martin"
                editeur.Modified = True
                ' One save writes both texts, then the Using closes the window.
                CType(Banc.Champ(f, "btn_Enregistrer"), DevExpress.XtraBars.BarItem).PerformClick()
                Banc.Attendre()
            End Using
            SansErreur(banc)
            Assert.Contains("Cordialement, Claire", recu)
            Assert.Contains("Cordialement, Claire", CStr(Banc.Lire(Banc.Catalogue, "SELECT [SignatureMail] FROM [UTILISATEURS] WHERE [Login] = 'demo'")))
            Assert.Contains("Entreprise Martin", CStr(Banc.Lire(Banc.Catalogue, "SELECT [EnteteMail] FROM [UTILISATEURS] WHERE [Login] = 'demo'")))
            m.Dispose()
        End Using
    End Sub

    ' Two logins that differ only where a LIKE pattern has a wildcard ("_"): saving one's signature leaves the other's.
    <Fact>
    Public Sub Signatures_NeTouchePasUnAutreUtilisateur()
        Using banc As New Banc
            ' Both users are renamed before the MesMessages is created, and jxdupont gets a known
            ' signature to compare with afterwards.
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [Login] = 'j_dupont' WHERE [Login] = 'demo'")
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [Login] = 'jxdupont', [SignatureMail] = N'Luc Bernard' WHERE [Login] = 'collegue'")
            Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "j_dupont")
            Using f As New frm_Signatures(m.Connexion_Valnenia)
                f.Show()
                Banc.Attendre()
                Dim editeur = CType(Banc.Champ(f, "RichEditControl"), DevExpress.XtraRichEdit.RichEditControl)
                editeur.Text = "Cordialement, Jean"
                editeur.Modified = True
                CType(Banc.Champ(f, "btn_Enregistrer"), DevExpress.XtraBars.BarItem).PerformClick()
                Banc.Attendre()
            End Using
            SansErreur(banc)
            Assert.Contains("Cordialement, Jean", CStr(Banc.Lire(Banc.Catalogue, "SELECT [SignatureMail] FROM [UTILISATEURS] WHERE [Login] = 'j_dupont'")))
            ' jxdupont's signature must still be exactly what was set before the save.
            Assert.Equal("Luc Bernard", CStr(Banc.Lire(Banc.Catalogue, "SELECT [SignatureMail] FROM [UTILISATEURS] WHERE [Login] = 'jxdupont'")))
            m.Dispose()
        End Using
    End Sub

    ' ---- The branches the jobs rest on ----

    <Fact>
    Public Sub Enregistrer_GardeLeBrouillonSansEnvoyer()
        Using banc As New Banc
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            ' A collegue address is given so that the check below shows that a saved draft is
            ' delivered to nobody.
            vue.Liste.Nouveau("collegue@messages.local")
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Ecrire(f, "txt_Objet", "Brouillon du compte rendu")
            Cliquer(f, "btn_Enregistrer")
            ' Saving files the message in demo's drafts (IdClassement -5) with Brouillon = 1.
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Brouillon du compte rendu' AND [IdClassement] = -5 AND [Brouillon] = 1 AND [LoginA] = 'demo'"))
            Assert.Equal(0, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Brouillon du compte rendu' AND [LoginA] = 'collegue'"))
            FermerFenetres()
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' A message to a distribution list (a contact and a user), an outside address and a user: the users get their
    ''' internal message, the mail built for SMTP goes to the list's contact and the outside address only.
    ''' </summary>
    <Fact>
    Public Sub Envoyer_UneListeUneAdresseEtUnUtilisateur()
        Using banc As New Banc
            ' The distribution lists are emptied first, so MAX([Id]) below is the list just
            ' inserted.
            Banc.Executer(Banc.Catalogue, "DELETE FROM [CONTACT_LISTE_DIFFUSION]")
            Banc.Executer(Banc.Catalogue, "INSERT INTO [CONTACT_LISTE_DIFFUSION] ([Libelle], [estPrive], [Login]) VALUES (N'Equipe Dupont', 0, 'demo')")
            Dim liste = CInt(Banc.Lire(Banc.Catalogue, "SELECT MAX([Id]) FROM [CONTACT_LISTE_DIFFUSION]"))
            ' Type 1 is a contact reached by its address; the Type 0 entry below names a user by
            ' login, with an empty address.
            Banc.Executer(Banc.Catalogue, "INSERT INTO [CONTACT_LISTE_DIFFUSION_CONTACTS] ([IdListe], [Type], [Libelle], [Adresse]) VALUES (@p0, 1, N'Paul Durand', 'paul@durand.example')", liste)
            Banc.Executer(Banc.Catalogue, "INSERT INTO [CONTACT_LISTE_DIFFUSION_CONTACTS] ([IdListe], [Type], [Libelle], [Adresse]) VALUES (@p0, 0, 'collegue', '')", liste)
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            vue.Liste.Nouveau("")
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            ' Three entries: the list's name, an outside address and the login demo.
            Ecrire(f, "txt_A", "Equipe Dupont;test2@exemple.local;demo")
            Ecrire(f, "txt_Objet", "Réunion équipe Dupont")
            Cliquer(f, "btn_Envoyer")
            Assert.Empty(Fenetres())
            ' The SMTP recipients are the list's contact and the outside address, joined by ";";
            ' users are left out of it.
            Assert.Equal("paul@durand.example;test2@exemple.local", f.NouveauMessageEnvoye.Destinataire)
            ' Two internal inbox copies: collegue through the list and demo named directly.
            Assert.Equal(2, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Réunion équipe Dupont' AND [LoginA] IN ('collegue', 'demo') AND [MessageInterne] = 1 AND [IdClassement] = -1"))
            vue.M.Dispose()
        End Using
    End Sub

    ' Recipients that are no addresses: the field's address check (Verifier_Mail) refuses them, so only the user is sent to.
    <Fact>
    Public Sub Envoyer_RefuseCeQuiNEstPasUneAdresse()
        Using banc As New Banc
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            vue.Liste.Nouveau("")
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Ecrire(f, "txt_A", "pas-une-adresse;atelier.vitrerie.example;collegue")
            ' Only the login remains in the recipient table once the other two pieces are refused.
            Assert.Equal("collegue", Texte(f, "txt_A"))
            Cliquer(f, "btn_Envoyer")
            Assert.Equal("collegue", f.NouveauMessageEnvoye.Destinataire)
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    ' A draft saved, opened again from "Brouillons", finished and sent: the mail is built for SMTP (the send stops
    ' at Chilkat's licence check) and the draft leaves "Brouillons".
    <Fact>
    Public Sub Brouillon_RouvertTermineEtEnvoye_QuitteLesBrouillons()
        Using banc As New Banc
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            vue.Liste.Nouveau("test2@exemple.local")
            Banc.Attendre()
            ' The draft is composed and saved in the only window open, which is then closed.
            Ecrire(Fenetres.Single, "txt_Objet", "Compte rendu")
            Cliquer(Fenetres.Single, "btn_Enregistrer")
            FermerFenetres()
            ' The drafts folder is found by its tag, the enum value written as a string.
            vue.Liste.SelectionnerMails(vue.Arbre.RechercherDossierParTag(CStr(CInt(tClassementStandard.Brouillons)), Nothing))
            Banc.Attendre()
            vue.Liste.Ouvrir()
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("test2@exemple.local", Texte(f, "txt_A"))
            Ecrire(f, "txt_Message", "Le compte rendu est prêt.")
            Cliquer(f, "btn_Envoyer")
            Assert.Equal("test2@exemple.local", f.NouveauMessageEnvoye.Destinataire)
            Assert.Contains("Le compte rendu est prêt.", f.NouveauMessageEnvoye.Message)
            ' No row with this subject is left in the drafts folder (-5) after sending.
            Assert.Equal(0, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Compte rendu' AND [IdClassement] = -5"))
            Assert.Empty(Fenetres())
            vue.M.Dispose()
        End Using
    End Sub

    ''' <summary>A text file attached to "Plans modifiés"; its content.</summary>
    Private Shared Function AjouterPieceJointe() As Byte()
        ' 200 repeats of a 23-character ASCII string give 4,600 bytes, repetitive enough to
        ' compress well.
        Dim contenu = Text.Encoding.UTF8.GetBytes(String.Concat(Enumerable.Repeat("Plan RDC, cote 2,50 m. ", 200)))
        Dim id = CLng(Banc.Lire(Banc.CatalogueMessages, "SELECT [Id] FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés'"))
        ' PieceJointe = 1 marks the message as carrying an attachment.
        Banc.Executer(Banc.CatalogueMessages, "UPDATE [MESSAGE] SET [PieceJointe] = 1 WHERE [Id] = @p0", id)
        ' Stored uncompressed (IsCompressed 0) as an attachment (TypePJ 1), with its name and
        ' extension in separate columns.
        Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [FICHIER] ([IdMessage], [Libelle], [Extension], [Data], [IsCompressed], [TypePJ]) VALUES (@p0, N'plan', N'.txt', @p1, 0, 1)", id, contenu)
        Return contenu
    End Function

    <Fact>
    Public Sub Transferer_ReprendLeMessageSesPiecesJointesEtLaSignature()
        Using banc As New Banc
            ' Automatic signature insertion is turned on with an HTML signature, read when the
            ' view is mounted.
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [InsererSignatureMail] = 1, [SignatureMail] = N'<p>Claire Martin, conductrice de travaux</p>' WHERE [Login] = 'demo'")
            Dim contenu = AjouterPieceJointe()
            Dim vue = banc.Monter(dossier:=CStr(banc.IdDossier))
            banc.CompressionDerriereLaLicence()
            vue.Liste.Transferer()
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            ' A forward starts with no recipient.
            Assert.Equal("", Texte(f, "txt_A"))
            Assert.Equal("TR : Plans modifiés", Texte(f, "txt_Objet"))
            Dim corps = Texte(f, "txt_Message")
            ' InRange from 0 up to the header's position holds only if the signature is present
            ' (index not -1) and placed before the quoted original.
            Assert.InRange(corps.IndexOf("Claire Martin, conductrice de travaux"), 0, corps.IndexOf("----- Message d'origine -----"))
            Assert.Contains("rez-de-chaussée", corps)
            Assert.Equal({"plan.txt"}, CType(Banc.Champ(f, "lst_PJ"), ListBox).Items.Cast(Of String).ToArray)
            ' No recipient: nothing is sent and the window stays.
            Cliquer(f, "btn_Envoyer")
            Assert.Single(Fenetres())
            Assert.Contains(banc.Erreurs, Function(e) e.Contains("Indiquez au moins un destinataire."))
            ' A login is enough as recipient; the field turns it into a user.
            Ecrire(f, "txt_A", "collegue")
            Cliquer(f, "btn_Envoyer")
            ' The forwarded copy in collegue's inbox is found by its subject and attachment flag;
            ' its file row is read back through the typed table adapter.
            Dim id = CLng(Banc.Lire(Banc.CatalogueMessages, "SELECT [Id] FROM [MESSAGE] WHERE [Objet] = N'TR : Plans modifiés' AND [LoginA] = 'collegue' AND [PieceJointe] = 1"))
            Using t As New dst_Messages.FICHIERDataTable, a As New dst_MessagesTableAdapters.FICHIERTableAdapter
                a.FillByIdMessage(t, id)
                ' Single also proves that exactly one file row went with the copy; GetData has to
                ' give back the raw bytes.
                Assert.Equal(contenu, New PiecesJointe(t.Single).GetData)
            End Using
            ' No error whose text starts with "Message [" was recorded during the send.
            Assert.DoesNotContain(banc.Erreurs, Function(e) e.StartsWith("Message ["))
            vue.M.Dispose()
        End Using
    End Sub

End Class

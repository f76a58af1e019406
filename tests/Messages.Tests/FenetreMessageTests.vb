' Jobs of part 003 around the message window (PLAN.md): open a message, open a .mailx, new / reply /
' forward / send with the sent copy (SMTP through stubs/Mail, internal messages through the base),
' print, export .mailx, the header and signature (frm_Signatures).
Imports Messages

Public Class FenetreMessageTests

    ''' <summary>The module of demo, its tree and list shown, the folder "Chantier Dupont" (its one message, from collegue) selected.</summary>
    Private Shared Function Monter(banc As Banc) As (M As MesMessages, Liste As Liste_Message.Liste_Message)
        Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
        Dim arbre As New Arbre_Dossier
        Dim liste As New Liste_Message.Liste_Message
        banc.Afficher(arbre, liste)
        arbre.Messages = m
        liste.Messages = m
        liste.Arbre_Dossiers = arbre
        liste.Initialiser()
        arbre.GenererDossier()
        Banc.Attendre()
        liste.SelectionnerMails(arbre.RechercherDossierParTag(CStr(banc.IdDossier), Nothing))
        Banc.Attendre()
        Return (m, liste)
    End Function

    Private Shared Function Fenetres() As List(Of frm_Message)
        Return Application.OpenForms.OfType(Of frm_Message).ToList
    End Function

    Private Shared Function Texte(f As frm_Message, champ As String) As String
        Return CType(Banc.Champ(f, champ), Control).Text
    End Function

    Private Shared Sub Ecrire(f As frm_Message, champ As String, valeur As String)
        CType(Banc.Champ(f, champ), Control).Text = valeur
    End Sub

    Private Shared Sub Cliquer(f As Form, bouton As String)
        CType(Banc.Champ(f, bouton), ToolStripButton).PerformClick()
        Banc.Attendre()
    End Sub

    Private Shared Function Compter(sql As String) As Integer
        Return CInt(Banc.Lire(Banc.CatalogueMessages, sql))
    End Function

    ''' <summary>Waits (up to 20 s) for the send thread.</summary>
    Private Shared Function Attendre(condition As Func(Of Boolean)) As Boolean
        For i = 1 To 100
            If condition() Then Return True
            Banc.Attendre()
        Next
        Return condition()
    End Function

    Private Shared Sub SansErreur(banc As Banc)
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
            Dim vue = Monter(banc)
            vue.Liste.Ouvrir()
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("Plans modifiés", Texte(f, "txt_Objet"))
            Assert.Contains("Voici les plans modifiés du rez-de-chaussée.", Texte(f, "txt_Message"))
            Assert.Equal("Luc Bernard", Texte(f, "txt_De"))
            ' The same message again: the window is brought forward, no second one.
            vue.Liste.Ouvrir()
            Banc.Attendre()
            Assert.Single(Fenetres())
            Assert.Contains(banc.Erreurs, Function(e) e.Contains("est déjà ouvert"))
            ' Its delete button: the message goes to the deleted items, the window closes.
            Cliquer(f, "btn_Supprimer")
            Assert.Empty(Fenetres())
            Assert.Equal(0, CType(Banc.Champ(vue.Liste, "m_tbl_Form_Message"), System.Collections.ICollection).Count)
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés' AND [IdClassement] = -4"))
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Exporter_PuisOuvrirLeFichierMailx()
        Using banc As New Banc
            Banc.Executer(Banc.CatalogueMessages, "UPDATE [MESSAGE] SET [TypeBody] = 2, [ListeDestinataireCc] = 'be@cabinet.example' WHERE [Objet] = N'Plans modifiés'")
            Dim contenu = AjouterPieceJointe()
            Dim vue = Monter(banc)
            Dim dossier = Path.Combine(Path.GetTempPath, "mailx_" & Guid.NewGuid.ToString("N"))
            Directory.CreateDirectory(dossier)
            Assert.True(vue.Liste.Exporter(dossier))
            Dim fichier = Path.Combine(dossier, "Plans modifiés.mailx")
            Dim relu As New MyMessage(fichier)
            Assert.True(relu.EstRecupere)
            Assert.Equal(MyMessage.tTypeTexte.Texte, relu.TypeTexte)
            Assert.Equal("be@cabinet.example", relu.DestinataireCc)
            Assert.Equal(contenu, Assert.Single(CType(Banc.Champ(relu, "m_PiecesJointes"), List(Of PiecesJointe))).GetData)
            vue.Liste.OuvrirMailDepuisFichier(fichier)
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("Plans modifiés", Texte(f, "txt_Objet"))
            Assert.Equal("Luc Bernard", Texte(f, "txt_De"))
            Assert.Contains("rez-de-chaussée", Texte(f, "txt_Message"))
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
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [PortSortant] = 2525 WHERE [Login] = 'demo'")
            Dim vue = Monter(banc)
            Dim objet = "Essai " & Guid.NewGuid.ToString("N")
            vue.Liste.Nouveau("test2@valnenia.local")
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("test2@valnenia.local", Texte(f, "txt_A"))
            Ecrire(f, "txt_Objet", objet)
            Ecrire(f, "txt_Message", "Première ligne" & vbLf & "Seconde ligne")
            Cliquer(f, "btn_Envoyer")
            Assert.Empty(Fenetres())
            ' The sent copy in "Éléments envoyés", and the mail in test2's mailbox.
            Assert.True(Attendre(Function() Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'" & objet & "' AND [IdClassement] = -2 AND [LoginA] = 'demo'") = 1), String.Join(" | ", banc.Erreurs))
            Dim boite = Path.Combine(Path.GetDirectoryName(GetType(FenetreMessageTests).Assembly.Location), "../../../../.run/mail/mail/valnenia.local/test2")
            Dim recu = Directory.GetFiles(boite, "*", SearchOption.AllDirectories).Select(Function(x) File.ReadAllText(x)).FirstOrDefault(Function(x) x.Contains(objet))
            Assert.NotNull(recu)
            Assert.Contains("Seconde ligne", recu)
            Assert.Contains("text/plain", recu)
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Repondre_CiteLeMessageEtLEnvoieEnInterne()
        Using banc As New Banc
            Dim vue = Monter(banc)
            vue.Liste.Repondre()
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("collegue@messages.local", Texte(f, "txt_A"))
            Assert.Equal("RE : Plans modifiés", Texte(f, "txt_Objet"))
            Assert.Contains("----- Message d'origine -----", Texte(f, "txt_Message"))
            Ecrire(f, "txt_Message", "Bien reçu." & Texte(f, "txt_Message"))
            Cliquer(f, "btn_Envoyer")
            ' collegue is a user: his inbox gets it through the base, demo keeps the sent copy.
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'RE : Plans modifiés' AND [LoginA] = 'collegue' AND [IdClassement] = -1 AND [MessageInterne] = 1"))
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'RE : Plans modifiés' AND [LoginA] = 'demo' AND [IdClassement] = -2"))
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés' AND [MessageLu] = 2 AND [DateReponse] IS NOT NULL"))
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Imprimer_MontreLApercuDuMessage()
        Using banc As New Banc
            Dim vue = Monter(banc)
            vue.Liste.Imprimer()
            Banc.Attendre()
            Dim apercu = Assert.Single(Application.OpenForms.OfType(Of DevExpress.XtraReports.UI.ReportPreviewForm).ToList)
            Dim lu = String.Join(vbLf, apercu.Lines)
            apercu.Close()
            Assert.Contains("Plans modifiés", lu)
            Assert.Contains("Luc Bernard <collegue@messages.local>", lu)
            Assert.Contains("Claire Martin", lu)
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Signatures_EnregistreLEnteteEtLaSignature()
        Using banc As New Banc
            Dim m As New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
            Dim recu As String = Nothing
            Using f As New frm_Signatures(m.Connexion_Valnenia)
                AddHandler f.Updated, Sub(entete, signature) recu = signature
                f.Show()
                Banc.Attendre()
                Dim editeur = CType(Banc.Champ(f, "RichEditControl"), DevExpress.XtraRichEdit.RichEditControl)
                ' What typing does: the text changes and the editor says it is modified.
                editeur.Text = "Cordialement, Claire"
                editeur.Modified = True
                Dim onglets = CType(Banc.Champ(f, "Tab_Entete_Signature"), DevExpress.XtraTab.XtraTabControl)
                onglets.SelectedTabPage = CType(Banc.Champ(f, "Tab_Entete"), DevExpress.XtraTab.XtraTabPage)
                editeur.Text = "Entreprise Martin"
                editeur.Modified = True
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

    ' ---- The branches the jobs rest on ----

    <Fact>
    Public Sub Enregistrer_GardeLeBrouillonSansEnvoyer()
        Using banc As New Banc
            Dim vue = Monter(banc)
            vue.Liste.Nouveau("collegue@messages.local")
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Ecrire(f, "txt_Objet", "Brouillon du compte rendu")
            Cliquer(f, "btn_Enregistrer")
            Assert.Equal(1, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Brouillon du compte rendu' AND [IdClassement] = -5 AND [Brouillon] = 1 AND [LoginA] = 'demo'"))
            Assert.Equal(0, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Brouillon du compte rendu' AND [LoginA] = 'collegue'"))
            FermerFenetres()
            SansErreur(banc)
            vue.M.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub Envoyer_SansServeurSmtpNeGardeAucuneCopie()
        Using banc As New Banc
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [PortSortant] = 2599 WHERE [Login] = 'demo'")
            Dim vue = Monter(banc)
            vue.Liste.Nouveau("test2@valnenia.local")
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Ecrire(f, "txt_Objet", "Jamais parti")
            Cliquer(f, "btn_Envoyer")
            Assert.True(Attendre(Function() banc.Erreurs.Any(Function(e) e.Contains("Impossible de se connecter au serveur SMTP"))))
            Assert.Equal(0, Compter("SELECT COUNT(*) FROM [MESSAGE] WHERE [Objet] = N'Jamais parti'"))
            vue.M.Dispose()
        End Using
    End Sub

    ''' <summary>A text file attached to "Plans modifiés"; its content.</summary>
    Private Shared Function AjouterPieceJointe() As Byte()
        Dim contenu = Text.Encoding.UTF8.GetBytes(String.Concat(Enumerable.Repeat("Plan RDC, cote 2,50 m. ", 200)))
        Dim id = CLng(Banc.Lire(Banc.CatalogueMessages, "SELECT [Id] FROM [MESSAGE] WHERE [Objet] = N'Plans modifiés'"))
        Banc.Executer(Banc.CatalogueMessages, "UPDATE [MESSAGE] SET [PieceJointe] = 1 WHERE [Id] = " & id)
        Using c As New SqlConnection(Banc.Connexion(Banc.CatalogueMessages))
            c.Open()
            Dim cmd As New SqlCommand("INSERT INTO [FICHIER] ([IdMessage], [Libelle], [Extension], [Data], [IsCompressed], [TypePJ]) VALUES (@Id, N'plan', N'.txt', @Data, 0, 1)", c)
            cmd.Parameters.AddWithValue("@Id", id)
            cmd.Parameters.Add("@Data", SqlDbType.VarBinary, -1).Value = contenu
            cmd.ExecuteNonQuery()
        End Using
        Return contenu
    End Function

    <Fact>
    Public Sub Transferer_ReprendLeMessageSesPiecesJointesEtLaSignature()
        Using banc As New Banc
            Banc.Executer(Banc.Catalogue, "UPDATE [UTILISATEURS] SET [InsererSignatureMail] = 1, [SignatureMail] = N'<p>Claire Martin, conductrice de travaux</p>' WHERE [Login] = 'demo'")
            Dim contenu = AjouterPieceJointe()
            Dim vue = Monter(banc)
            vue.Liste.Transferer()
            Banc.Attendre()
            Dim f = Assert.Single(Fenetres())
            Assert.Equal("", Texte(f, "txt_A"))
            Assert.Equal("TR : Plans modifiés", Texte(f, "txt_Objet"))
            Dim corps = Texte(f, "txt_Message")
            Assert.InRange(corps.IndexOf("Claire Martin, conductrice de travaux"), 0, corps.IndexOf("----- Message d'origine -----"))
            Assert.Contains("rez-de-chaussée", corps)
            Assert.Equal({"plan.txt"}, CType(Banc.Champ(f, "lst_PJ"), ListBox).Items.Cast(Of String).ToArray)
            ' No recipient: nothing is sent and the window stays.
            Cliquer(f, "btn_Envoyer")
            Assert.Single(Fenetres())
            Assert.Contains(banc.Erreurs, Function(e) e.Contains("Indiquez au moins un destinataire."))
            Ecrire(f, "txt_A", "collegue")
            Cliquer(f, "btn_Envoyer")
            Dim id = CLng(Banc.Lire(Banc.CatalogueMessages, "SELECT [Id] FROM [MESSAGE] WHERE [Objet] = N'TR : Plans modifiés' AND [LoginA] = 'collegue' AND [PieceJointe] = 1"))
            Using t As New dst_Messages.FICHIERDataTable, a As New dst_MessagesTableAdapters.FICHIERTableAdapter
                a.FillByIdMessage(t, id)
                Assert.Equal(contenu, New PiecesJointe(t.Single).GetData)
            End Using
            ' (The preview's attachment icons need the Windows shell: that box is the attachments' part, not the window's.)
            Assert.DoesNotContain(banc.Erreurs, Function(e) e.StartsWith("Message ["))
            vue.M.Dispose()
        End Using
    End Sub

End Class

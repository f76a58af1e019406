' Group E of part 003 (PLAN.md), in the message list: delete, move (dialog, drag and drop), flag, read
' state; attachments (open, save, copy); the sender's other messages; display options and grid layout.
Imports System.IO.Compression
Imports System.Reflection
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Views
Imports DevExpress
Imports Messages

Public Class ListeMessagesTests

    ' The host's part (the tree beside the list), without the preview pane.
    Private Shared Function Monter(banc As Banc, m As MesMessages) As (Arbre As Arbre_Dossier, Liste As Liste_Message.Liste_Message)
        Dim arbre As New Arbre_Dossier
        Dim liste As New Liste_Message.Liste_Message
        banc.Afficher(arbre, liste)
        arbre.Messages = m
        liste.Messages = m
        liste.Arbre_Dossiers = arbre
        GetType(Liste_Message.Liste_Message).GetField("Disposition", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(liste, Liste_Message.Liste_Message.tModeDispositionApercu.Aucun)
        liste.Initialiser()
        arbre.GenererDossier()
        Banc.Attendre()
        Return (arbre, liste)
    End Function

    Private Shared Function Ouvrir() As MesMessages
        Return New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
    End Function

    ' Shows a folder and selects its messages of these subjects, as the user clicks (and Ctrl+clicks) them.
    Private Shared Sub Choisir(vue As (Arbre As Arbre_Dossier, Liste As Liste_Message.Liste_Message), dossier As Integer, ParamArray objets As String())
        vue.Liste.SelectionnerMails(vue.Arbre.RechercherDossierParTag(CStr(dossier), Nothing))
        Banc.Attendre()
        Dim grille As Object = CType(Banc.Champ(vue.Liste, "gridControl_Message"), XtraGrid.GridControl).MainView
        grille.ClearSelection()
        For i = 0 To grille.RowCount - 1
            If objets.Contains(CType(grille.GetRow(i), MyMessage).Objet) Then grille.SelectRow(i)
        Next
        Banc.Attendre()
    End Sub

    Private Const Devis = "Devis menuiseries", Reunion = "Réunion de chantier jeudi", Recue = tClassementStandard.BoiteReception

    Private Shared Function Dossier(objet As String) As Integer
        Return CInt(Colonne(objet, "IdClassement"))
    End Function

    Private Shared Function Colonne(objet As String, nom As String) As Object
        Return Banc.Lire(Banc.CatalogueMessages, "SELECT [" & nom & "] FROM [MESSAGE] WHERE [Objet] = N'" & objet & "'")
    End Function

    ' Answers the next dialog of type T (the test's own answer, on the window's loop).
    Private Shared Sub Repondre(Of T As Form)(banc As Banc, action As Action(Of T))
        ' The bench's watch (which answers OK to every message box) pauses meanwhile.
        Dim veille = CType(GetType(Banc).GetFields(BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic).First(Function(c) c.FieldType Is GetType(Threading.Timer)).GetValue(banc), Threading.Timer)
        veille.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        Dim minuterie As New Timer With {.Interval = 100}
        AddHandler minuterie.Tick, Sub()
                                       Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
                                       If f Is Nothing Then Exit Sub
                                       minuterie.Stop()
                                       action(f)
                                       veille.Change(200, 200)
                                   End Sub
        minuterie.Start()
    End Sub

    Private Shared Function Noeud(noeuds As TreeListNodes, tag As String) As TreeListNode
        For Each n As TreeListNode In noeuds
            If CStr(n.Tag) = tag Then Return n
            Dim r = Noeud(n.Nodes, tag)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    ' A left click on a cell of the list (the indicator or read column) of the message of this subject.
    Private Shared Sub Cliquer(liste As Liste_Message.Liste_Message, objet As String, colonne As String)
        Application.RaiseIdle(EventArgs.Empty)
        Dim grille = CType(Banc.Champ(liste, "gridControl_Message"), XtraGrid.GridControl)
        Dim v As Object = grille.MainView
        Dim col = Banc.Champ(liste, If(v.Name = "GridView_ClassementDossier", "col_", "BCol_") & colonne)
        Dim d = CType(Banc.Champ(grille, "Display"), DataGridView)
        Dim ligne = Enumerable.Range(0, v.RowCount).First(Function(i) CType(v.GetRow(i), MyMessage).Objet = objet)
        Dim c = d.Columns.Cast(Of DataGridViewColumn).First(Function(x) x.Tag Is col).Index
        d.GetType.GetMethod("OnCellMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(d, {New DataGridViewCellMouseEventArgs(c, ligne, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
        Banc.Attendre()
    End Sub

    <Fact>
    Public Sub Supprimer_AnnulerPuisDeplacerDansLesElementsSupprimesPuisEffacer()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = Monter(banc, m)
            Choisir(vue, Recue, Devis)
            Repondre(Of XtraEditors.XtraMessageBoxForm)(banc, Sub(f) f.DialogResult = DialogResult.Cancel)
            vue.Liste.Supprimer()
            Banc.Attendre()
            Assert.Equal(-1, Dossier(Devis))
            vue.Liste.Supprimer()
            Banc.Attendre()
            Assert.Equal(CInt(tClassementStandard.ElementSupprimes), Dossier(Devis))
            Choisir(vue, tClassementStandard.ElementSupprimes, Devis)
            vue.Liste.Supprimer()
            Banc.Attendre()
            Assert.Null(Colonne(Devis, "Id"))
            Assert.Equal(-1, Dossier(Reunion))
            Assert.All(banc.Erreurs, Sub(t) Assert.StartsWith("Supprimer message", t))
        End Using
    End Sub

    <Fact>
    Public Sub Deplacer_ParLaFenetreDeChoixDuDossier()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = Monter(banc, m)
            Choisir(vue, Recue, Devis, Reunion)
            Repondre(Of frm_DeplacerDossier)(banc, Sub(f)
                                                        f.monTree_DossierBAL.FocusedNode = Noeud(f.monTree_DossierBAL.Nodes, CStr(banc.IdDossier))
                                                        CType(Banc.Champ(f, "btn_OK"), Button).PerformClick()
                                                    End Sub)
            vue.Liste.Deplacer()
            Banc.Attendre()
            Assert.Equal(banc.IdDossier, Dossier(Devis))
            Assert.Equal(banc.IdDossier, Dossier(Reunion))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Deplacer_ParGlisserDeposerSurUnDossierDeLArbre()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = Monter(banc, m)
            Choisir(vue, Recue, Devis)
            Dim selection = vue.Liste.MessagesEnSelection
            Dim arbre = CType(vue.Arbre.monTree_DossierBAL, Control)
            Dim deposer = Sub(tag As Integer)
                              Dim n = CType(Banc.Champ(vue.Arbre.RechercherDossierParTag(CStr(tag), Nothing), "TreeNode"), TreeNode)
                              n.EnsureVisible()
                              Dim p = arbre.PointToScreen(New Drawing.Point(n.Bounds.X + 5, n.Bounds.Y + n.Bounds.Height \ 2))
                              Dim e As New DragEventArgs(New DataObject(selection), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move)
                              GetType(Arbre_Dossier).GetMethod("monTree_DossierBAL_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(vue.Arbre, {arbre, e})
                              Banc.Attendre()
                          End Sub
            ' Dropped on the folder shown: nothing moves.
            deposer(Recue)
            Assert.Equal(-1, Dossier(Devis))
            deposer(banc.IdDossier)
            Assert.Equal(banc.IdDossier, Dossier(Devis))
            Assert.Equal(-1, Dossier(Reunion))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Indicateur_MisEtOteSurLesMessagesChoisis()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = Monter(banc, m)
            Choisir(vue, Recue, Devis, Reunion)
            vue.Liste.MettreFlag(True)
            Assert.Equal(1, CInt(Colonne(Devis, "Flag")))
            Assert.Equal(1, CInt(Colonne(Reunion, "Flag")))
            Assert.Equal(0, CInt(Colonne("Plans modifiés", "Flag")))
            Choisir(vue, Recue, Devis)
            vue.Liste.MettreFlag(False)
            Assert.Equal(0, CInt(Colonne(Devis, "Flag")))
            Assert.Equal(1, CInt(Colonne(Reunion, "Flag")))
            Cliquer(vue.Liste, Devis, "Indicateur")
            Assert.Equal(1, CInt(Colonne(Devis, "Flag")))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub LuNonLu_DesMessagesChoisisPuisDeToutLeDossier()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = Monter(banc, m)
            Choisir(vue, Recue, Devis)
            vue.Liste.MarquerCommeLu(False, False)
            Assert.False(CBool(Colonne(Devis, "EstLu")))
            Assert.Equal(2, vue.Liste.Compter_NombreMessage_NonLu(Recue))
            Cliquer(vue.Liste, Reunion, "LuNonLu")
            Assert.Equal(1, vue.Liste.Compter_NombreMessage_NonLu(Recue))
            vue.Liste.MarquerCommeLu(True, True)
            Assert.True(CBool(Colonne(Devis, "EstLu")))
            Assert.True(CBool(Colonne(Reunion, "EstLu")))
            Assert.False(CBool(Colonne("Plans modifiés", "EstLu")))
            Assert.Equal(0, vue.Liste.Compter_NombreMessage_NonLu(Recue))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub PiecesJointes_EnregistreesOuvertesEtCopiees()
        Using banc As New Banc, m = Ouvrir()
            Dim id = CLng(Colonne(Devis, "Id"))
            Dim texte = Text.Encoding.UTF8.GetBytes("Devis : 12 fenêtres")
            Dim ms As New MemoryStream
            Using d As New DeflateStream(ms, CompressionMode.Compress)
                d.Write(texte, 0, texte.Length)
            End Using
            For Each f In {({"devis", ".txt", ms.ToArray, True}), ({"note", ".courx", texte, False})}
                Using c As New SqlConnection(Banc.Connexion(Banc.CatalogueMessages))
                    c.Open()
                    Dim cmd As New SqlCommand("INSERT INTO [FICHIER] ([IdMessage], [Libelle], [Extension], [Data], [IsCompressed], [TypePJ]) VALUES (@p0, @p1, @p2, @p3, @p4, 1)", c)
                    For i = 0 To 4
                        cmd.Parameters.AddWithValue("@p" & i, If(i = 0, id, f(i - 1)))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Dim lignes As New dst_Messages.FICHIERDataTable
            Call New dst_MessagesTableAdapters.FICHIERTableAdapter().FillByIdMessage(lignes, id)
            Dim pj = Function(nom As String) New PiecesJointe(lignes.First(Function(l) l.Libelle = nom))
            ' Save: written decompressed; an existing file is kept unless the user says Yes.
            Dim dossier = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Path.GetRandomFileName)).FullName
            Dim pjDevis = pj("devis")
            Dim chemin = pjDevis.Enregistrer(dossier)
            Assert.Equal(Path.Combine(dossier, "devis.txt"), chemin)
            Assert.Equal(texte, File.ReadAllBytes(chemin))
            Assert.Equal("", pj("devis").Enregistrer(dossier))
            Assert.Single(banc.Erreurs)
            ' Open: written in a folder of its own (a .courx is not handed to another program).
            Dim pjNote = pj("note")
            pjNote.Ouvrir(True)
            Assert.NotEqual(dossier, Path.GetDirectoryName(pjNote.CheminComplet))
            Assert.Equal(texte, File.ReadAllBytes(pjNote.CheminComplet))
            ' Copy: the selected attachments go to the clipboard as files.
            Dim apercu = Banc.Champ(Monter(banc, m).Liste, "Apercu_Message")
            CType(Banc.Champ(apercu, "ListViewExPj"), ListView).Items.Add(New ListViewItem("devis.txt") With {.Tag = pjDevis, .Selected = True})
            apercu.GetType.GetMethod("CopierPJ", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(apercu, Nothing)
            Assert.Equal({chemin}, CType(Clipboard.GetDataObject.GetData(DataFormats.FileDrop), String()))
            Assert.Single(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub MailsExpediteur_ListeLesAutresMessagesDeLExpediteur()
        Using banc As New Banc, m = Ouvrir()
            For Each x In {({"Plan A", "be@cab.fr", "-1"}), ({"Plan B", "be@cab.fr", CStr(banc.IdDossier)}), ({"Plan C", "be@cab.fr", "-4"}), ({"Autre", "x@cab.fr", "-1"})}
                Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE] ([DateAjout], [DateReception], [Flag], [Objet], [LoginA], [LoginDe], [Mail_De], [MessageInterne], [IdClassement], [Compte], [EstLu], [MessageLu]) " &
                                                      "VALUES ('2026-12-10', '2026-12-10', 0, N'" & x(0) & "', 'demo', '', '" & x(1) & "', 0, " & x(2) & ", 'demo@messages.local', 1, 1)")
            Next
            Dim vue = Monter(banc, m)
            Choisir(vue, Recue, "Plan A")
            Using f As New frm_Mails_Expediteur(vue.Liste.MessagesEnSelection.Single)
                f.Connexion_SQL = m.Connexion_Valnenia
                f.Show()
                Banc.Attendre()
                Assert.Equal("Messages de be@cab.fr", f.Text)
                Dim grille = CType(Banc.Champ(f, "gridView_Mails"), Grid.GridView)
                Dim objets = Enumerable.Range(0, grille.RowCount).Select(Function(i) CType(grille.GetRow(i), MessageAvecDossier)).ToList
                Assert.Equal({"Plan B", "Plan C"}, objets.Select(Function(x) x.Objet).OrderBy(Function(x) x))
                Assert.Equal("Chantier Dupont", objets.Single(Function(x) x.Objet = "Plan B").Dossier)
            End Using
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Affichage_LesPolicesDesOptionsVontAuxMessagesLusEtNonLus()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = Monter(banc, m)
            m.AppliquerNouveauxParametres("Arial", 10, New MesMessages.Memorisation_Font With {.Activer = True, .FamilyName = "DejaVu Serif", .Size = 11, .Style = Drawing.FontStyle.Italic, .Color = Drawing.Color.DarkRed},
                                          New MesMessages.Memorisation_Font With {.Activer = False, .FamilyName = "DejaVu Sans", .Size = 9})
            For Each nom In {"AdvBandedView_Messages", "GridView_ClassementDossier"}
                Dim conditions = CType(Banc.Champ(vue.Liste, nom), Grid.GridView).FormatConditions.Cast(Of XtraGrid.StyleFormatCondition)
                Dim condNonLu = conditions.Single(Function(c) Not CBool(c.Value1)).Appearance
                Assert.Equal(11.0F, condNonLu.Font.Size)
                Assert.True(condNonLu.Font.Italic)
                Assert.Equal(Drawing.Color.DarkRed.ToArgb, condNonLu.ForeColor.ToArgb)
                ' The read messages' display is not enabled: their condition keeps the designer's font.
                Assert.NotEqual(9.0F, If(conditions.Single(Function(c) CBool(c.Value1)).Appearance.Font?.Size, 0F))
            Next
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub MiseEnForme_EnregistreeDansLeRegistrePuisRestauree()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = Monter(banc, m)
            Dim tableau = CType(Banc.Champ(vue.Liste, "GridView_ClassementDossier"), Grid.GridView)
            Dim objet = tableau.Columns.Cast(Of XtraGrid.Columns.GridColumn).Single(Function(c) c.Name = "col_Objet")
            Dim dateColonne = tableau.Columns.Cast(Of XtraGrid.Columns.GridColumn).Single(Function(c) c.Name = "col_Date")
            objet.Width = 321
            vue.Liste.EnregistrerMiseEnForme()
            objet.Width = 40
            tableau.ClearSorting()
            vue.Liste.ChargerMiseEnForme()
            Assert.Equal(321, objet.Width)
            Assert.Equal(Data.ColumnSortOrder.Descending, dateColonne.SortOrder)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub
End Class

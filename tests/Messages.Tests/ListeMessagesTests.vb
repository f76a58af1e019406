' Jobs of part 003 in the message list: delete, move (dialog, drag and drop), flag, read
' state; attachments (open, save, copy); the sender's other messages; display options and grid layout.
Imports System.IO.Compression
Imports System.Reflection
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraGrid.Views
Imports DevExpress
Imports Messages

Public Class ListeMessagesTests

    ''' <summary>
    ''' A MesMessages for demo on the bench's server and catalogue; each test disposes of it through
    ''' its Using.
    ''' </summary>
    Private Shared Function Ouvrir() As MesMessages
        Return New MesMessages(Banc.Serveur, Banc.Catalogue, "demo")
    End Function

    ' Shows a folder and selects its messages of these subjects, as the user clicks (and Ctrl+clicks) them.
    Private Shared Sub Choisir(vue As (M As MesMessages, Arbre As Arbre_Dossier, Liste As Liste_Message.Liste_Message), dossier As Integer, ParamArray objets As String())
        ' The folder is found by its id written as a string and shown before any row is selected.
        vue.Liste.SelectionnerMails(vue.Arbre.RechercherDossierParTag(CStr(dossier), Nothing))
        Banc.Attendre()
        ' The main view is late bound as Object so that the same code works whichever grid view is
        ' in use; the rows are read as MyMessage.
        Dim grille As Object = CType(Banc.Champ(vue.Liste, "gridControl_Message"), XtraGrid.GridControl).MainView
        ' The selection is cleared first, so afterwards only rows whose subject is in the list are
        ' selected; a subject that matches no row simply selects nothing.
        grille.ClearSelection()
        For i = 0 To grille.RowCount - 1
            If objets.Contains(CType(grille.GetRow(i), MyMessage).Objet) Then grille.SelectRow(i)
        Next
        Banc.Attendre()
    End Sub

    ''' <summary>
    ''' Recue takes its value from tClassementStandard.BoiteReception; both subjects start in that
    ''' folder, which IdClassement -1 denotes in the assertions below.
    ''' </summary>
    Private Const Devis = "Devis menuiseries", Reunion = "Réunion de chantier jeudi", Recue = tClassementStandard.BoiteReception

    Private Shared Function Dossier(objet As String) As Integer
        ' The folder id of the message with this subject, read from the database rather than from
        ' the list.
        Return CInt(Colonne(objet, "IdClassement"))
    End Function

    Private Shared Function Colonne(objet As String, nom As String) As Object
        ' The column name is joined into the SQL as it is given; the subject is bound as @p0.
        Return Banc.Lire(Banc.CatalogueMessages, "SELECT [" & nom & "] FROM [MESSAGE] WHERE [Objet] = @p0", objet)
    End Function

    ' Answers the next dialog of type T (the test's own answer, on the window's loop).
    Private Shared Sub Repondre(Of T As Form)(banc As Banc, action As Action(Of T))
        ' The bench's watch (which answers OK to every message box) pauses meanwhile.
        Dim veille = CType(GetType(Banc).GetFields(BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.NonPublic).First(Function(c) c.FieldType Is GetType(Threading.Timer)).GetValue(banc), Threading.Timer)
        ' The bench's watch is found as its first non-public Threading.Timer field and stopped, so
        ' that it cannot answer the dialog before the test does.
        veille.Change(Threading.Timeout.Infinite, Threading.Timeout.Infinite)
        ' A WinForms Timer ticks on the UI thread, so the answer runs inside the modal dialog's
        ' loop; Repondre therefore has to be called before the call that shows the dialog.
        Dim minuterie As New Timer With {.Interval = 100}
        AddHandler minuterie.Tick, Sub()
                                       Dim f = Application.OpenForms.OfType(Of T).FirstOrDefault
                                       If f Is Nothing Then Exit Sub
                                       ' Polling stops at the first tick that finds a form of type
                                       ' T, so only that one dialog is answered.
                                       minuterie.Stop()
                                       action(f)
                                       ' The watch restarts with a 200 ms due time and period once
                                       ' the action has run.
                                       veille.Change(200, 200)
                                   End Sub
        minuterie.Start()
    End Sub

    Private Shared Function Noeud(noeuds As TreeListNodes, tag As String) As TreeListNode
        ' Depth-first search on Tag; the first node that matches is returned, and Nothing if none
        ' does.
        For Each n As TreeListNode In noeuds
            If CStr(n.Tag) = tag Then Return n
            Dim r = Noeud(n.Nodes, tag)
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    ' A left click on a cell of the list (the indicator or read column) of the message of this subject.
    Private Shared Sub Cliquer(liste As Liste_Message.Liste_Message, objet As String, colonne As String)
        ' Raising Idle first runs whatever waits for the application to be idle, before the click.
        Application.RaiseIdle(EventArgs.Empty)
        Dim grille = CType(Banc.Champ(liste, "gridControl_Message"), XtraGrid.GridControl)
        Dim v As Object = grille.MainView
        ' The field names of the grid columns depend on the view: "col_" for
        ' GridView_ClassementDossier and "BCol_" for the other.
        Dim col = Banc.Champ(liste, If(v.Name = "GridView_ClassementDossier", "col_", "BCol_") & colonne)
        ' The grid is displayed through a DataGridView whose columns keep their grid column in
        ' Tag; that is how the column index is found.
        Dim d = CType(Banc.Champ(grille, "Display"), DataGridView)
        Dim ligne = Enumerable.Range(0, v.RowCount).First(Function(i) CType(v.GetRow(i), MyMessage).Objet = objet)
        Dim c = d.Columns.Cast(Of DataGridViewColumn).First(Function(x) x.Tag Is col).Index
        ' A single left click at (5, 5) inside the cell, passed to the non-public OnCellMouseClick
        ' as the control would receive it.
        d.GetType.GetMethod("OnCellMouseClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(d, {New DataGridViewCellMouseEventArgs(c, ligne, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))})
        Banc.Attendre()
    End Sub

    <Fact>
    Public Sub Supprimer_AnnulerPuisDeplacerDansLesElementsSupprimesPuisEffacer()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = banc.Monter(m, apercu:=False)
            Choisir(vue, Recue, Devis)
            ' The first confirmation is answered Cancel, so the first Supprimer leaves the message
            ' in the inbox (-1); the later ones are answered OK by the watch.
            Repondre(Of XtraEditors.XtraMessageBoxForm)(banc, Sub(f) f.DialogResult = DialogResult.Cancel)
            vue.Liste.Supprimer()
            Banc.Attendre()
            Assert.Equal(-1, Dossier(Devis))
            vue.Liste.Supprimer()
            Banc.Attendre()
            Assert.Equal(CInt(tClassementStandard.ElementSupprimes), Dossier(Devis))
            ' Deleting from the deleted-items folder erases the row: the Id read afterwards is
            ' null.
            Choisir(vue, tClassementStandard.ElementSupprimes, Devis)
            vue.Liste.Supprimer()
            Banc.Attendre()
            Assert.Null(Colonne(Devis, "Id"))
            Assert.Equal(-1, Dossier(Reunion))
            ' Every recorded error is a delete confirmation, each starting with "Supprimer
            ' message".
            Assert.All(banc.Erreurs, Sub(t) Assert.StartsWith("Supprimer message", t))
        End Using
    End Sub

    <Fact>
    Public Sub Deplacer_ParLaFenetreDeChoixDuDossier()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = banc.Monter(m, apercu:=False)
            Choisir(vue, Recue, Devis, Reunion)
            ' The dialog's answer picks the fixture folder's node by tag and presses OK.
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
            Dim vue = banc.Monter(m, apercu:=False)
            Choisir(vue, Recue, Devis, Reunion)
            ' The press on one of the two selected rows, where the drag starts: the list takes it and both stay selected.
            Dim d = CType(Banc.Champ(Banc.Champ(vue.Liste, "gridControl_Message"), "Display"), DataGridView)
            ' The display rectangle of column 2 in row 0; the press lands 2 px inside it.
            Dim r = d.GetCellDisplayRectangle(2, 0, False)
            d.GetType.GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(d, {New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0)})
            ' The list records the hit where the drag starts in m_HitInfo_DragDrop.
            Assert.NotNull(Banc.Champ(vue.Liste, "m_HitInfo_DragDrop"))
            ' A copy of the selection is made, so the drag data does not change with the list.
            Dim selection = CType(Banc.Champ(vue.Liste, "_Selection_Messages"), List(Of MyMessage)).ToList
            Dim arbre = CType(vue.Arbre.monTree_DossierBAL, Control)
            Dim deposer = Sub(tag As Integer)
                              ' The target's TreeNode is scrolled into view and the drop point is
                              ' taken 5 px inside its left edge, halfway down, in screen
                              ' coordinates.
                              Dim n = CType(Banc.Champ(vue.Arbre.RechercherDossierParTag(CStr(tag), Nothing), "TreeNode"), TreeNode)
                              n.EnsureVisible()
                              Dim p = arbre.PointToScreen(New Drawing.Point(n.Bounds.X + 5, n.Bounds.Y + n.Bounds.Height \ 2))
                              Dim e As New DragEventArgs(New DataObject(selection), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move)
                              ' The tree's non-public DragDrop handler is called directly with the
                              ' selection wrapped in a DataObject and Move as the effect.
                              GetType(Arbre_Dossier).GetMethod("monTree_DossierBAL_DragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(vue.Arbre, {arbre, e})
                              Banc.Attendre()
                          End Sub
            ' Dropped on the folder shown: nothing moves.
            deposer(Recue)
            Assert.Equal(-1, Dossier(Devis))
            deposer(banc.IdDossier)
            ' The drop on the fixture folder moves both selected messages.
            Assert.Equal(banc.IdDossier, Dossier(Devis))
            Assert.Equal(banc.IdDossier, Dossier(Reunion))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub Indicateur_MisEtOteSurLesMessagesChoisis()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = banc.Monter(m, apercu:=False)
            Choisir(vue, Recue, Devis, Reunion)
            ' Only the selected messages get Flag 1; "Plans modifiés" in the fixture folder keeps
            ' 0.
            vue.Liste.MettreFlag(True)
            Assert.Equal(1, CInt(Colonne(Devis, "Flag")))
            Assert.Equal(1, CInt(Colonne(Reunion, "Flag")))
            Assert.Equal(0, CInt(Colonne("Plans modifiés", "Flag")))
            Choisir(vue, Recue, Devis)
            vue.Liste.MettreFlag(False)
            Assert.Equal(0, CInt(Colonne(Devis, "Flag")))
            Assert.Equal(1, CInt(Colonne(Reunion, "Flag")))
            ' A click on the indicator cell sets Devis's flag again, without going through
            ' MettreFlag.
            Cliquer(vue.Liste, Devis, "Indicateur")
            Assert.Equal(1, CInt(Colonne(Devis, "Flag")))
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub LuNonLu_DesMessagesChoisisPuisDeToutLeDossier()
        Using banc As New Banc, m = Ouvrir()
            Dim vue = banc.Monter(m, apercu:=False)
            Choisir(vue, Recue, Devis)
            ' Marks only the selection as unread; the inbox then counts two unread, this one and
            ' Réunion.
            vue.Liste.MarquerCommeLu(False, False)
            Assert.False(CBool(Colonne(Devis, "EstLu")))
            Assert.Equal(2, vue.Liste.Compter_NombreMessage_NonLu(Recue))
            ' A click on Réunion's read cell marks it read, leaving one unread.
            Cliquer(vue.Liste, Reunion, "LuNonLu")
            Assert.Equal(1, vue.Liste.Compter_NombreMessage_NonLu(Recue))
            ' With its second argument True it works on the whole shown folder: both inbox
            ' messages become read, while "Plans modifiés" in another folder stays unread.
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
            banc.CompressionDerriereLaLicence()
            Dim id = CLng(Colonne(Devis, "Id"))
            Dim texte = Text.Encoding.UTF8.GetBytes("Devis : 12 fenêtres")
            Dim ms As New MemoryStream
            ' devis.txt is stored deflated with IsCompressed = 1, and note.courx as raw bytes with
            ' IsCompressed = 0.
            Using d As New DeflateStream(ms, CompressionMode.Compress)
                d.Write(texte, 0, texte.Length)
            End Using
            ' Each array holds label, extension, data and the compression flag in the order of @p1
            ' to @p4.
            For Each f In {({"devis", ".txt", ms.ToArray, True}), ({"note", ".courx", texte, False})}
                Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [FICHIER] ([IdMessage], [Libelle], [Extension], [Data], [IsCompressed], [TypePJ]) VALUES (@p0, @p1, @p2, @p3, @p4, 1)", id, f(0), f(1), f(2), f(3))
            Next
            Dim lignes As New dst_Messages.FICHIERDataTable
            Call New dst_MessagesTableAdapters.FICHIERTableAdapter().FillByIdMessage(lignes, id)
            ' Each call builds a new PiecesJointe from the row with that label.
            Dim pj = Function(nom As String) New PiecesJointe(lignes.First(Function(l) l.Libelle = nom))
            ' Save: written decompressed; an existing file is kept unless the user says Yes.
            Dim dossier = Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Path.GetRandomFileName)).FullName
            Dim pjDevis = pj("devis")
            Dim chemin = pjDevis.Enregistrer(dossier)
            Assert.Equal(Path.Combine(dossier, "devis.txt"), chemin)
            Assert.Equal(texte, File.ReadAllBytes(chemin))
            ' The second save finds devis.txt already there; the bench's OK is not a Yes, so ""
            ' comes back and the question is the only recorded error.
            Assert.Equal("", pj("devis").Enregistrer(dossier))
            Assert.Single(banc.Erreurs)
            ' Open: written in a folder of its own (a .courx is not handed to another program).
            Dim pjNote = pj("note")
            pjNote.Ouvrir(True)
            ' An opened attachment is written to a folder other than the save folder; its content
            ' is the stored bytes.
            Assert.NotEqual(dossier, Path.GetDirectoryName(pjNote.CheminComplet))
            Assert.Equal(texte, File.ReadAllBytes(pjNote.CheminComplet))
            ' Copy: the preview lists both attachments; the selected ones go to the clipboard as files.
            Banc.Executer(Banc.CatalogueMessages, "UPDATE [MESSAGE] SET [PieceJointe] = 1 WHERE [Id] = @p0", id)
            Dim vue = banc.Monter(m)
            Choisir(vue, Recue, Devis)
            Dim apercu = Banc.Champ(vue.Liste, "Apercu_Message")
            Dim liste = CType(Banc.Champ(apercu, "ListViewExPj"), ListView)
            Assert.True(Banc.Attendre(Function() liste.Items.Count = 2))
            Assert.Equal({"devis.txt", "note.courx"}, liste.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray)
            ' Only the second item, note.courx, is selected, so the clipboard gets one file.
            liste.Items(1).Selected = True
            apercu.GetType.GetMethod("CopierPJ", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(apercu, Nothing)
            Assert.Equal(texte, File.ReadAllBytes(Assert.Single(CType(Clipboard.GetDataObject.GetData(DataFormats.FileDrop), String()))))
            ' Copying adds no error to the one recorded at the second save.
            Assert.Single(banc.Erreurs)
        End Using
    End Sub

    <Fact>
    Public Sub MailsExpediteur_ListeLesAutresMessagesDeLExpediteur()
        Using banc As New Banc, m = Ouvrir()
            ' Three messages from one outside sender, in the inbox, the fixture folder and the
            ' deleted items (-4), plus one from another sender.
            For Each x In {({"Plan A", "be@cab.fr", "-1"}), ({"Plan B", "be@cab.fr", CStr(banc.IdDossier)}), ({"Plan C", "be@cab.fr", "-4"}), ({"Autre", "x@cab.fr", "-1"})}
                Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE] ([DateAjout], [DateReception], [Flag], [Objet], [LoginA], [LoginDe], [Mail_De], [MessageInterne], [IdClassement], [Compte], [EstLu], [MessageLu]) " &
                                                      "VALUES ('2026-12-10', '2026-12-10', 0, @p0, 'demo', '', @p1, 0, @p2, 'demo@messages.local', 1, 1)", x(0), x(1), CInt(x(2)))
            Next
            ' An internal message of that sender to another user: not listed.
            Banc.Executer(Banc.CatalogueMessages, "INSERT INTO [MESSAGE] ([DateAjout], [DateReception], [Flag], [Objet], [LoginA], [LoginDe], [Mail_De], [MessageInterne], [IdClassement], [Compte], [EstLu], [MessageLu]) " &
                                                  "VALUES ('2026-12-10', '2026-12-10', 0, 'Note interne', 'collegue', 'be@cab.fr', '', 1, -1, '', 1, 1)")
            Dim vue = banc.Monter(m, apercu:=False)
            Choisir(vue, Recue, "Plan A")
            ' The window is built from the selected "Plan A" and needs its connection before Show.
            Using f As New frm_Mails_Expediteur(vue.Liste.MessagesEnSelection.Single)
                f.Connexion_SQL = m.Connexion_Valnenia
                f.Show()
                Banc.Attendre()
                Assert.Equal("Messages de be@cab.fr", f.Text)
                Dim grille = CType(Banc.Champ(f, "gridView_Mails"), Grid.GridView)
                Dim objets = Enumerable.Range(0, grille.RowCount).Select(Function(i) CType(grille.GetRow(i), MessageAvecDossier)).ToList
                ' The subject cells, as the grid shows them.
                Assert.Equal({"Plan B", "Plan C"}, Enumerable.Range(0, grille.RowCount).Select(Function(i) grille.GetRowCellDisplayText(i, grille.Columns.ColumnByFieldName("Objet"))).OrderBy(Function(x) x))
                Assert.Equal("Chantier Dupont", objets.Single(Function(x) x.Objet = "Plan B").Dossier)
            End Using
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    ' A file attached from the disk whose name has no extension (as frm_Message attaches it).
    <Fact>
    Public Sub PieceJointe_FichierSansExtension()
        Using banc As New Banc
            ' The file sits alone in a new random temp folder, named with no extension.
            Dim chemin = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath, Path.GetRandomFileName)).FullName, "LISEZMOI")
            File.WriteAllText(chemin, "Cotes du RDC")
            Dim pj As New PiecesJointe(chemin)
            Assert.Equal("LISEZMOI", pj.Nom)
            Assert.Equal("", pj.Extension)
            Assert.Equal(File.ReadAllBytes(chemin), pj.GetData)
            Assert.Empty(banc.Erreurs)
        End Using
    End Sub

    ' The display options saved (EnregistrerParametres) are drawn at the next start of the host, in the banded
    ' list (CustomDrawCell): unread and read messages in their colours, no cell lines; the row on two lines, as the
    ' designer places the columns (the subject under the sender).
    <Fact>
    Public Sub Affichage_LesOptionsEnregistreesSontDessineesAuDemarrageSuivant()
        Using banc As New Banc
            Using f = Banc.Demarrer()
                Dim m = CType(Banc.Champ(f, "m_Messages"), MesMessages)
                ' The first font setting is the one for unread messages and the second the one for
                ' read ones, as the colours asserted below show.
                m.AppliquerNouveauxParametres("Arial", 10, New MesMessages.Memorisation_Font With {.Activer = True, .FamilyName = "DejaVu Serif", .Size = 11, .Style = Drawing.FontStyle.Bold, .Color = Drawing.Color.DarkRed},
                                              New MesMessages.Memorisation_Font With {.Activer = True, .FamilyName = "DejaVu Sans", .Size = 11, .Color = Drawing.Color.SeaGreen})
                ' Saved before the host closes; the second Demarrer reads these settings back.
                m.EnregistrerParametres()
            End Using
            Using f = Banc.Demarrer()
                ' The width is set, then the layout is left to settle before the grid is read.
                f.Width = 800
                Banc.Attendre()
                Dim grille = CType(Banc.Champ(Banc.Champ(f, "m_Liste"), "gridControl_Message"), XtraGrid.GridControl)
                Assert.Equal("AdvBandedView_Messages", grille.MainView.Name)
                Dim vue As Object = grille.MainView
                Dim d = CType(Banc.Champ(grille, "Display"), DataGridView)
                ' The colours drawn in the row of Devis (not the focused row), all messages unread, then all read;
                ' its last line is no cell line.
                Dim couleurs = Function(lu As Boolean)
                                   CType(Banc.Champ(f, "m_Liste"), Liste_Message.Liste_Message).MarquerCommeLu(lu, True)
                                   Banc.Attendre()
                                   Dim image As New Drawing.Bitmap(d.Width, d.Height)
                                   d.DrawToBitmap(image, New Drawing.Rectangle(0, 0, d.Width, d.Height))
                                   Dim r = d.GetRowDisplayRectangle(Enumerable.Range(0, d.RowCount).First(Function(i) CType(vue.GetRow(i), MyMessage).Objet = Devis), False)
                                   Return (From y In Enumerable.Range(r.Y, r.Height) From x In Enumerable.Range(0, r.Width) Select image.GetPixel(x, y).ToArgb).ToList
                               End Function
                Dim nonLu = couleurs(False)
                Assert.Contains(Drawing.Color.DarkRed.ToArgb, nonLu)
                ' The last 20 values are the right end of the row's bottom pixel line; they must
                ' not all be the grid line colour.
                Assert.False(nonLu.Skip(nonLu.Count - 20).All(Function(c) c = d.GridColor.ToArgb))
                Assert.Contains(Drawing.Color.SeaGreen.ToArgb, couleurs(True))
            End Using
        End Using
    End Sub

    ' The list's layout, saved when the host closes, comes back at its next start.
    <Fact>
    Public Sub MiseEnForme_EnregistreeALaFermeturePuisRestaureeAuDemarrage()
        Using banc As New Banc
            Dim largeur As Integer
            ' vue gives the grid view, objet its Objet column, and montre the DataGridView column
            ' that displays it.
            Dim vue = Function(f As Form) CType(Banc.Champ(Banc.Champ(f, "m_Liste"), "GridView_ClassementDossier"), Grid.GridView)
            Dim objet = Function(f As Form) vue(f).Columns.Cast(Of XtraGrid.Columns.GridColumn).Single(Function(c) c.Name = "col_Objet")
            Dim montre = Function(f As Form) CType(Banc.Champ(vue(f).GridControl, "Display"), DataGridView).Columns.Item("col_Objet")
            ' The saved layout is deleted first so that the host starts from the designer's
            ' layout; False means no error if the key is absent.
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\PRIVILIX-BAT\ValneNia5\Options\Message\Tableau", False)
            Using f = Banc.Demarrer()
                ' From the designer's layout, the user widens Objet by dragging its header's right border 120 px.
                Dim c = montre(f), d = c.DataGridView, avant = c.Width, r = d.GetColumnDisplayRectangle(c.Index, False)
                Dim p = d.PointToScreen(New Drawing.Point(r.Right - 1, r.Top + d.ColumnHeadersHeight \ 2))
                ' xdotool moves the real mouse through a press, a 120 px move right and a release;
                ' WaitForExit waits for the whole drag to be sent.
                Diagnostics.Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " mousedown 1 mousemove " & (p.X + 120) & " " & p.Y & " mouseup 1").WaitForExit()
                Banc.Attendre()
                largeur = montre(f).Width
                Assert.True(largeur > avant)
                ' The grid column's width follows the width shown on screen.
                Assert.Equal(largeur, objet(f).Width)
                f.Close()
            End Using
            Using f = Banc.Demarrer()
                ' After a restart the saved width is restored in both the grid column and the
                ' displayed column.
                Assert.Equal(largeur, objet(f).Width)
                Assert.Equal(largeur, montre(f).Width)
            End Using
        End Using
    End Sub
End Class

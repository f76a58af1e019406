Imports System.Threading
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ICSharpCode.SharpZipLib.Zip

''' <summary>The main window's list and notes, the installation from the shared folder, the
''' library update, the download. The tests begin behind the maintenance check (the site's stand-in
''' always refuses): they hand the window a verification as Main.b does for a verified shared folder.</summary>
Public Class FenetrePrincipaleTests

    Private Shared ReadOnly Bits As String = If(Environment.Is64BitProcess, "x64", "x86")

    Private Shared Function Verification(ByVal maintenance As tMaintenance) As tVerification
        ' Downloads are allowed and only the given maintenance flags are set, so each test
        ' controls which rows count as paid.
        Return New tVerification With {.PeutTelecharger = True, .Maintenance = maintenance}
    End Function

    ''' <summary>The window as Main.b shows it, loaded as when it comes to the front.</summary>
    Private Shared Function Ouvrir(ByVal v As tVerification, ByVal liste As List(Of tResultatUpdate)) As frm_Principal
        Dim f As New frm_Principal(v, liste)
        f.Skin = "Money Twins"
        f.Show()
        ' Without this call the window's activation handling never runs, because no window manager
        ' raises it.
        Activer(f)
        Return f
    End Function

    Private Shared Function SetupDansPartage(ByVal partage As String, ByVal version As String) As String
        Dim exe As String = Path.Combine(partage, "Update_MultiDoc_" & version.Replace(".", "_") & "_" & Bits & ".exe")
        ' Any executable serves as the setup body; its length is what the first test expects in
        ' the local row's Taille column.
        File.Copy(Path.Combine(Racine, "stubs", "Setup", "bin", "Release", "SQLEXPRADV_x64_FRA.exe"), exe)
        ' Demarrer clears both of these globals, so this must run after Demarrer and before
        ' Recherche_MAJ, or the shared folder is not searched.
        G_UTILISER_UPDATE_LOCAL = True
        G_DOSSIER_LOCAL_MAJ = partage
        Return exe
    End Function

    ''' <summary>Ticks a row as the user does: a click on its check cell (not so soon after another that it makes a double click).</summary>
    Private Shared Sub Cocher(ByVal f As frm_Principal, ByVal ligne As Integer)
        ' Champ reaches the designer's private fields by reflection, since neither of these is
        ' found through Controls.
        Dim grille = Champ(Of GridControl)(f, "GridControl1"), selection = Champ(Of GridCheckMarksSelection)(f, "selection")
        ' Centre works in grid coordinates, while xdotool moves the real pointer in screen
        ' coordinates.
        Dim p As Point = grille.PointToScreen(Centre(grille, selection.CheckMarkColumn, ligne))
        ' Sleeping a full double-click time keeps this click from pairing with an earlier one,
        ' such as a previous Cocher on the same grid.
        Thread.Sleep(SystemInformation.DoubleClickTime)
        ' WaitForExit makes the click happen before the wait begins.
        Process.Start("xdotool", "mousemove " & p.X & " " & p.Y & " click 1").WaitForExit()
        ' The result is not asserted: a missed click shows up later, as a button that stays
        ' disabled.
        Attendre(Function() selection.SelectedCount > 0, 5)
    End Sub

    <Fact>
    Public Sub La_liste_montre_versions_dates_tailles_barre_sans_maintenance_et_les_notes_de_la_ligne()
        Dim inst As String = Dossier("principale")
        Demarrer("12.0.0.1", inst)
        Dim exe As String = SetupDansPartage(Dossier("principale-partage"), "12.0.0.7")
        Dim liste = Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel)
        Using f = Ouvrir(Verification(tMaintenance.MultiDoc), liste)
            Dim vue = Champ(Of GridView)(f, "GridViewMAJ")
            ' Five rows: the site's row, the local setup's row, two library rows and a help row,
            ' each picked out below.
            Assert.Equal(5, vue.RowCount)
            Dim lignes = Enumerable.Range(0, vue.RowCount).ToList
            Dim web = lignes.Single(Function(i) vue.GetRowCellValue(i, "Logiciel") = "MultiDoc 12")
            Assert.Equal("12.0.0.5", vue.GetRowCellValue(web, "Version"))
            Assert.Equal(New Date(2026, 11, 2), vue.GetRowCellValue(web, "Date"))
            Assert.Equal("-", vue.GetRowCellValue(web, "Taille"))
            Dim local = lignes.Single(Function(i) CBool(vue.GetRowCellValue(i, "Local")))
            Assert.Equal("12.0.0.7", vue.GetRowCellValue(local, "Version"))
            ' The local row shows the copied file's length formatted by TransformeTaille, where
            ' the site row shows "-".
            Assert.Equal(TransformeTaille(New FileInfo(exe).Length), vue.GetRowCellValue(local, "Taille"))
            ' The TypeLogiciel cells hold the enum's number as text, hence CStr(CInt(...)) in the
            ' comparison.
            Dim bib = lignes.Where(Function(i) vue.GetRowCellValue(i, "TypeLogiciel") = CStr(CInt(tLogiciel.BatiC))).ToList
            Assert.Equal(2, bib.Count)
            ' With only tMaintenance.MultiDoc granted, every row except the two library rows is
            ' marked as under maintenance.
            Assert.All(lignes, Sub(i) Assert.Equal(Not bib.Contains(i), CBool(vue.GetRowCellValue(i, "Maintenance"))))

            ' The rows without maintenance are struck out (the format condition on [Maintenance] == False).
            Dim barre As New Dictionary(Of Integer, Boolean)
            ' Drawn, each row's pictures tell paid from not paid and local from web (the rows compared not focused).
            Dim grille = Champ(Of GridControl)(f, "GridControl1")
            ' The handler fires only while the grid draws, so barre fills during the Couleurs
            ' calls below and is read only after them.
            AddHandler grille.Controls.OfType(Of DataGridView).Single.CellFormatting, Sub(s, e) barre(e.RowIndex) = e.CellStyle.Font IsNot Nothing AndAlso e.CellStyle.Font.Strikeout
            Dim maintenance = Champ(Of Columns.GridColumn)(f, "GridColumnMaintenance"), origine = Champ(Of Columns.GridColumn)(f, "GridColumnOrigine")
            ' Focusing bib(1) leaves web, bib(0) and local unfocused, so the focus highlight
            ' cannot make their pictures differ.
            vue.FocusedRowHandle = bib(1)
            Assert.NotEqual(Couleurs(grille, maintenance, web), Couleurs(grille, maintenance, bib(0)))
            Assert.NotEqual(Couleurs(grille, origine, web), Couleurs(grille, origine, local))
            ' Each row is struck out exactly when it is a library row, that is, when Maintenance
            ' is False.
            Assert.All(lignes, Sub(i) Assert.Equal(bib.Contains(i), barre(i)))

            ' The notes of the focused row: Mono's WebBrowser has no engine (its Url reads back Nothing), so
            ' what shows is the link to the notes on the site, offered for the site's rows only.
            Dim lien = Controle(Of HyperLinkEdit)(f, "HyperLinkEdit1")
            ' The library rows enable the link as the site row does; the local setup and the help
            ' row do not.
            vue.FocusedRowHandle = web
            Assert.True(lien.Enabled)
            vue.FocusedRowHandle = local
            Assert.False(lien.Enabled)
            vue.FocusedRowHandle = bib(0)
            Assert.True(lien.Enabled)
            vue.FocusedRowHandle = lignes.Single(Function(i) vue.GetRowCellValue(i, "TypeLogiciel") = CStr(CInt(tLogiciel.AideMultidoc)))
            Assert.False(lien.Enabled)

            Dim bouton = Controle(Of SimpleButton)(f, "btn_TelechargerInstaller")
            ' Nothing is ticked yet, so the button starts disabled.
            Assert.False(bouton.Enabled)
            Cocher(f, web)
            Assert.True(bouton.Enabled)
            ' The caption carries the number of ticked rows.
            Assert.Equal("Télécharger (1)", bouton.Text)
            ' Every test sets this before the window is disposed, so that the close is forced.
            m_blnForcerFermeture = True
        End Using
    End Sub

    <Fact>
    Public Sub Une_mise_a_jour_du_dossier_partage_attend_la_fermeture_de_MultiDoc_puis_lance_son_setup()
        Dim inst As String = Dossier("installation")
        Demarrer("12.0.0.1", inst)
        Dim exe As String = SetupDansPartage(Dossier("installation-partage"), "12.0.0.7")
        Dim liste = Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel, True)
        Dim ligne As DataRow
        Using f = Ouvrir(Verification(tMaintenance.MultiDoc), liste)
            ' The data row outlives the closed window and supplies every value AutoUpdate is built
            ' from below.
            ligne = Champ(Of GridView)(f, "GridViewMAJ").GetDataRow(0)
            m_blnForcerFermeture = True
        End Using
        ' A MultiDoc running (any program of that name, from a MultiDoc folder).
        Dim programme As String = Path.Combine(Dossier("MultiDoc"), "MultiDoc")
        ' Copying sleep gives a process named MultiDoc whose file lies in a folder named MultiDoc;
        ' the argument 120 keeps it alive for two minutes.
        File.Copy("/bin/sleep", programme)
        Dim multidoc As Process = Process.Start(programme, "120")
        Try
            ' As frm_Principal.Telecharger does, on its download thread (its FermerApplication handler ends the process: not attached).
            Dim maj As New AutoUpdate.AutoUpdate(ligne("TypeLogiciel"), 0, False, ligne("Version_Fichier_Origine"), ligne)
            maj.DossierInstallation = ligne("DossierInstallation")
            Dim fil As New Thread(Sub()
                                      ' The installation window belongs to this worker thread, so
                                      ' its controls are read and clicked only through Sur.
                                      maj.FenetreInstallation = New frm_Installation(liste)
                                      If maj.Connecte Then maj.Telecharger(CBool(ligne("Local")))
                                  End Sub)
            fil.Start()
            Assert.True(Attendre(Function() Ouverte(Of frm_Installation)() IsNot Nothing))
            Dim fi = Ouverte(Of frm_Installation)()
            Dim installer = Controle(Of SimpleButton)(fi, "btn_Installer")
            Dim liste_ouverts = Controle(Of ImageListBoxControl)(fi, "ilbc_ListeLogiciel")
            Assert.True(Attendre(Function()
                                     Dim pret As Boolean
                                     ' Ready means the install button is held disabled and the
                                     ' list of running programs shows one entry: the sleeping
                                     ' process.
                                     Sur(fi, Sub() pret = Not installer.Enabled AndAlso liste_ouverts.Items.Count = 1)
                                     Return pret
                                 End Function))
            ' Waiting for the exit makes sure the process is gone before the window is expected to
            ' enable its button.
            multidoc.Kill()
            multidoc.WaitForExit()
            Assert.True(Attendre(Function()
                                     Dim pret As Boolean
                                     Sur(fi, Sub() pret = installer.Enabled)
                                     Return pret
                                 End Function))
            ' With no log before the click, the log that appears afterwards proves the click
            ' launched the setup.
            Assert.False(File.Exists(Path.ChangeExtension(exe, ".log")))
            Sur(fi, Sub() installer.PerformClick())
            Assert.True(Attendre(Function() File.Exists(Path.ChangeExtension(exe, ".log"))))
            ' The worker thread ends once installation is done; Join gives it at most 20 seconds.
            Assert.True(fil.Join(20000))
        Finally
            ' Reached when an assertion fails before the kill above.
            If Not multidoc.HasExited Then multidoc.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub La_mise_a_jour_de_la_bibliotheque_decompresse_le_zip_et_reecrit_la_configuration_locale()
        Dim bible As String = Dossier("bibliotheque")
        Dim config As String = Path.Combine(bible, "MaJ_BatiC_12.config")
        File.WriteAllText(config, "<VersionConfig><LOT><Libelle>GO</Libelle><NumeroVersion>12.3.0.0</NumeroVersion><FichierOrigine>BatiC_GrosOeuvre.bib</FichierOrigine></LOT>" &
                                  "<LOT><Libelle>SO</Libelle><NumeroVersion>12.0.0.0</NumeroVersion><FichierOrigine>BatiC_SecondOeuvre.bib</FichierOrigine></LOT></VersionConfig>")
        File.WriteAllText(Path.Combine(bible, "BatiC_SecondOeuvre.bib"), "bibliothèque 12.0")
        ' Demarrer reads the local library versions from this config through ChargerVersionsBatic.
        Demarrer("12.0.0.1", bible)
        ' As Main.b: a library update found, the list holds it alone.
        Dim liste As New List(Of tResultatUpdate) From {Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel).First(Function(r) r.Type_Appli = tLogiciel.BatiC)}
        ' The update found is the one for the SO lot, the lot at 12.0.0.0.
        Assert.Equal("BatiC_SecondOeuvre.bib", liste(0).FichierOrigine)
        ' The zip downloaded before (the download itself stops at the licence check).
        Dim zip As String = Path.Combine(bible, liste(0).str_Fichier_Update)
        Using z As ZipFile = ZipFile.Create(zip)
            z.Password = "ZIP_PASSWORD_PLACEHOLDER"
            z.BeginUpdate()
            ' The new content is written in a separate folder so that the installed file stays at
            ' 12.0 until the installation.
            Dim contenu As String = Path.Combine(Dossier("bibliotheque-zip"), "BatiC_SecondOeuvre.bib")
            File.WriteAllText(contenu, "bibliothèque 12.1")
            z.Add(contenu, "BatiC_SecondOeuvre.bib")
            z.CommitUpdate()
        End Using

        Dim f = Ouvrir(Verification(tMaintenance.Batic), liste)
        Try
            Cocher(f, 0)
            ' The installation window, then the message that ends it: modal, on the main window's thread.
            Dim fil As Threading.Thread = Threading.Thread.CurrentThread, filFenetre As Threading.Thread = Nothing, message As String = Nothing
            ' Both answers are queued before the click because each window is modal and
            ' PerformClick returns only once they are closed; the timers fire inside the modal
            ' loops.
            Repondre(Of frm_Installation)(Sub(fi)
                                              filFenetre = Threading.Thread.CurrentThread
                                              Controle(Of SimpleButton)(fi, "btn_Installer").PerformClick()
                                          End Sub)
            Repondre(Of XtraMessageBoxForm)(Sub(m)
                                               message = m.Message
                                               m.Close()
                                           End Sub)
            Controle(Of SimpleButton)(f, "btn_TelechargerInstaller").PerformClick()
            Assert.True(Attendre(Function() message IsNot Nothing AndAlso Not f.Visible))
            ' The same thread object shows that the installation window ran on the test's thread,
            ' the main window's.
            Assert.Same(fil, filFenetre)
            Assert.Equal("L'installation s'est terminée avec succès.", message)
        Finally
            m_blnForcerFermeture = True
            f.Dispose()
        End Try
        Assert.Equal("bibliothèque 12.1", File.ReadAllText(Path.Combine(bible, "BatiC_SecondOeuvre.bib")))
        ' The zip is deleted once it has been unpacked.
        Assert.False(File.Exists(zip))
        Dim lus = ChargerVersionsBatic(bible)
        Assert.Equal(New Version("12.1.0.0"), lus.Single(Function(b) b.FichierLocal = "BatiC_SecondOeuvre.bib").VersionLocale)
        Assert.Equal(New Version("12.3.0.0"), lus.Single(Function(b) b.FichierLocal = "BatiC_GrosOeuvre.bib").VersionLocale)
    End Sub

    <Fact>
    Public Sub Le_telechargement_s_arrete_au_controle_de_licence()
        Dim inst As String = Dossier("telechargement")
        Demarrer("12.0.0.1", inst)
        ' Only the program's own row is kept, so row 0 is the one ticked.
        Dim liste = Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel).Where(Function(r) r.Type_Appli = tLogiciel.MultiDoc).ToList
        Dim f = Ouvrir(Verification(tMaintenance.MultiDoc), liste)
        Try
            Cocher(f, 0)
            Controle(Of SimpleButton)(f, "btn_TelechargerInstaller").PerformClick()
            Dim etat = Controle(Of LabelControl)(f, "lbl_ActionEnCours")
            ' Waits until both the status label's tooltip and the caption show the cancellation.
            Assert.True(Attendre(Function() etat.ToolTip <> "" AndAlso f.Text.StartsWith("Téléchargement annulé")))
            Assert.Contains("no licence", etat.ToolTip)
            ' The cancelled download leaves no update file behind.
            Assert.False(File.Exists(Path.Combine(inst, liste(0).str_Fichier_Update)))
            Assert.True(Attendre(Function() Not f.m_MonThreadTelechargement.IsAlive))
        Finally
            m_blnForcerFermeture = True
            f.Dispose()
        End Try
    End Sub

    ' The remaining time shown during the download, for an hour to go.
    <Fact>
    Public Sub L_estimation_du_temps_restant_compte_une_heure_pleine_en_heure()
        ' 3600 seconds give 1 hour with zero minutes and zero seconds; the zero parts and the
        ' singular words are kept.
        Assert.Equal("1 heure 0 minute 0 seconde", ConvertireEnHeure(3600))
    End Sub

End Class

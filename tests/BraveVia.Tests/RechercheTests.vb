Imports DevExpress.XtraEditors

''' <summary>The search for updates (site, local library config, shared folder) and their announcement.</summary>
Public Class RechercheTests

    Private Shared ReadOnly Bits As String = If(Environment.Is64BitProcess, "x64", "x86")

    <Fact>
    Public Sub Le_site_liste_les_versions_plus_recentes_que_celle_installee()
        ' Each test gets its own installation folder from Dossier, so one test's config files
        ' never reach another.
        Dim inst As String = Dossier("recherche")
        Demarrer("12.0.0.1", inst)
        ' With no third argument the result comes from the site: the MultiDoc entry below has
        ' FichierLocal False, and the same list also holds help and Bati-C library entries.
        Dim liste = Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel)
        Dim md = liste.Where(Function(r) r.Type_Appli = tLogiciel.MultiDoc).ToList
        Assert.Single(md)
        Assert.Equal(New Version("12.0.0.5"), md(0).Version_Appli_Update)
        Assert.Equal("Update_MultiDoc_12_0_0_5_" & Bits & ".exe", md(0).str_Fichier_Update)
        Assert.Equal(New Date(2026, 11, 2), md(0).Date_Update)
        Assert.Equal(New Version("12.0.0.1"), md(0).Version_Fichier_Origine)
        Assert.False(md(0).FichierLocal)
        Assert.Contains(liste, Function(r) r.Type_Appli = tLogiciel.AideMultidoc)
        ' Two Bati-C library entries are expected when no local library config exists in the
        ' folder.
        Assert.Equal(2, liste.Where(Function(r) r.Type_Appli = tLogiciel.BatiC).Count)

        Demarrer("12.0.0.9", inst)
        Assert.DoesNotContain(Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel), Function(r) r.Type_Appli = tLogiciel.MultiDoc)
    End Sub

    <Fact>
    Public Sub La_configuration_locale_de_la_bibliotheque_et_de_l_aide_ecarte_ce_qui_est_a_jour()
        Dim inst As String = Dossier("recherche-locale")
        File.WriteAllText(Path.Combine(inst, "MaJ_BatiC_12.config"),
            "<VersionConfig><LOT><Libelle>GO</Libelle><NumeroVersion>12.3.0.0</NumeroVersion><FichierOrigine>BatiC_GrosOeuvre.bib</FichierOrigine></LOT>" &
            "<LOT><Libelle>SO</Libelle><NumeroVersion>12.0.0.0</NumeroVersion><FichierOrigine>BatiC_SecondOeuvre.bib</FichierOrigine></LOT></VersionConfig>")
        File.WriteAllText(Path.Combine(inst, "VersionAide.config"), "12.0.0.3")
        Demarrer("12.0.0.1", inst)
        Dim liste = Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel)
        Dim bib = liste.Single(Function(r) r.Type_Appli = tLogiciel.BatiC)
        Assert.Equal("BatiC_SecondOeuvre.bib", bib.FichierOrigine)
        Assert.Equal(New Version("12.1.0.0"), bib.Version_Appli_Update)
        Assert.Equal(New Version("12.0.0.0"), bib.Version_Fichier_Origine)
        Assert.Equal(inst, bib.Dossier_Installation)
        Assert.DoesNotContain(liste, Function(r) r.Type_Appli = tLogiciel.AideMultidoc)
    End Sub

    <Fact>
    Public Sub Le_dossier_partage_donne_ses_Update_exe_et_l_emporte_sur_le_site()
        Dim inst As String = Dossier("recherche-partage")
        Dim partage As String = Dossier("partage")
        For Each nom In {"Update_MultiDoc_12_0_0_7_x64.exe", "Update_MultiDoc_12_0_0_7_x86.exe", "Update_MultiDoc_12_0_0_0_" & Bits & ".exe", "Update_ValneNia_5_0_0_9_" & Bits & ".exe", "Lisez-moi.exe"}
            File.WriteAllText(Path.Combine(partage, nom), "x")
        Next
        Demarrer("12.0.0.1", inst)
        ' MultiDoc's option "updates from a shared folder", read as Main.b reads it.
        Const CLE As String = "SOFTWARE\PRIVILIX-BAT\MultiDoc12\Options\MAJ_Dossier_Commun"
        ' The option is written under the current user's registry; the Finally block deletes the
        ' key, so later tests never see the shared folder turned on.
        g_o_Registre_Appli.Ecrire(CLE, "ActiverMAJDossierCommun", True, Nothing)
        g_o_Registre_Appli.Ecrire(CLE, "DossierMAJDossierCommun", partage, Nothing)
        Try
            G_UTILISER_UPDATE_LOCAL = RechercheUtiliserDossierMaj("SOFTWARE\PRIVILIX-BAT\MultiDoc12\")
            G_DOSSIER_LOCAL_MAJ = RechercheDossierMajCommun("SOFTWARE\PRIVILIX-BAT\MultiDoc12\")
            ' The shared folder is used on its own only with an empty login and the option on; the
            ' resulting True is passed to Recherche_MAJ as its third argument.
            Dim verifie As Boolean = VerifierLoginVide() And G_UTILISER_UPDATE_LOCAL
            Assert.True(verifie)

            Dim locales = Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel, verifie)
            Dim seule = Assert.Single(locales)
            Assert.True(seule.FichierLocal)
            Assert.Equal(New Version("12.0.0.7"), seule.Version_Appli_Update)
            Assert.Equal(Path.Combine(partage, "Update_MultiDoc_12_0_0_7_" & Bits & ".exe"), seule.str_Fichier_Update)

            ' With a login, the site is asked too; the purge keeps the newest, and the local copy of a version.
            Dim toutes = PurGerListeMaj(Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel, False))
            Assert.Equal(seule.str_Fichier_Update, toutes.Single(Function(r) r.Type_Appli = tLogiciel.MultiDoc).str_Fichier_Update)
            File.Delete(seule.str_Fichier_Update)
            File.WriteAllText(Path.Combine(partage, "Update_MultiDoc_12_0_0_5_" & Bits & ".exe"), "x")
            Dim md = PurGerListeMaj(Recherche_MAJ(New Version(g_NumeroVersion), g_TypeLogiciel, False)).Where(Function(r) r.Type_Appli = tLogiciel.MultiDoc).ToList
            Assert.True(Assert.Single(md).FichierLocal)
        Finally
            Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(CLE, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a bare update result for the form tests, its name taken from the enum value.
    ''' </summary>
    Private Shared Function Maj(ByVal type As tLogiciel, ByVal version As String) As tResultatUpdate
        Return New tResultatUpdate With {.Type_Appli = type, .Version_Appli_Update = New Version(version), .Nom_Appli_Update = type.ToString}
    End Function

    <Fact>
    Public Sub L_annonce_propose_de_telecharger_ou_plus_tard()
        Demarrer("12.0.0.1", Dossier("annonce"))
        Using f As New frm_RechercheMaJ(New List(Of tResultatUpdate) From {Maj(tLogiciel.MultiDoc, "12.0.0.5")})
            Assert.Equal("Mise à jour MultiDoc", f.Text)
            Assert.StartsWith("La version 12.0.0.5 de MultiDoc est disponible.", Controle(Of LabelControl)(f, "lbl_TEXTE").Text)
            Assert.Equal("http://127.0.0.1:8008/2015/doc_logiciel/APropos/MultiDoc12/Historique.xml", Controle(Of Control)(f, "hle_PlusInformations").Text)
            ' The click is handed to Repondre before ShowDialog, which blocks until the form
            ' closes; OK is the "download" answer.
            Repondre(Of frm_RechercheMaJ)(Sub(x) Controle(Of SimpleButton)(x, "btn_OK").PerformClick())
            Assert.Equal(DialogResult.OK, f.ShowDialog())
        End Using
        ' Two versions of one library switch the text to its plural form; Annuler (later) closes
        ' with Abort.
        Using f As New frm_RechercheMaJ(New List(Of tResultatUpdate) From {Maj(tLogiciel.BatiC, "12.1"), Maj(tLogiciel.BatiC, "12.3")})
            Assert.StartsWith("De nouvelles versions de la bibliothèque Bati-C sont disponibles.", Controle(Of LabelControl)(f, "lbl_TEXTE").Text)
            Repondre(Of frm_RechercheMaJ)(Sub(x) Controle(Of SimpleButton)(x, "btn_Annuler").PerformClick())
            Assert.Equal(DialogResult.Abort, f.ShowDialog())
        End Using
        ' An empty list gives the no-update text and hides OK, so only closing the window is left,
        ' which also yields Abort.
        Using f As New frm_RechercheMaJ(New List(Of tResultatUpdate))
            Assert.Equal("Aucune mise à jour disponible pour MultiDoc.", Controle(Of LabelControl)(f, "lbl_TEXTE").Text)
            Repondre(Of frm_RechercheMaJ)(Sub(x)
                                               Assert.False(Controle(Of SimpleButton)(x, "btn_OK").Visible)
                                               x.Close()
                                           End Sub)
            Assert.Equal(DialogResult.Abort, f.ShowDialog())
        End Using
    End Sub

End Class

Imports DevExpress.XtraEditors
Imports Microsoft.Win32

''' <summary>The maintenance check (the site's stand-in always refuses), "Mon compte", the connection options.</summary>
Public Class MaintenanceTests

    Private Shared ReadOnly UneMaj As New List(Of tResultatUpdate) From {
        New tResultatUpdate With {.Type_Appli = tLogiciel.MultiDoc, .Nom_Appli_Update = "Multidoc", .Version_Appli_Update = New Version("12.0.0.5"),
                                  .Version_Fichier_Origine = New Version("12.0.0.1"), .str_Fichier_Update = "Update_MultiDoc_12_0_0_5_x64.exe"}}

    <Fact>
    Public Sub Un_login_refuse_est_montre_sans_options_et_sans_login_les_options_s_ouvrent()
        Demarrer("12.0.0.1", Dossier("maintenance"))
        ' The login is written to the registry and read back into the globals, so the check has
        ' credentials to send.
        g_o_Registre_Updater.Ecrire(CLE_CONNEXION, "Login", "client", Nothing)
        g_o_Registre_Updater.Ecrire(CLE_CONNEXION, "MotDePasse", "secret", Nothing)
        Lire_REG_Connexion()
        Dim v As tVerification
        Using f As New frm_RechercheMaJ(UneMaj)
            ' The verification is read straight after construction; the form is never shown.
            v = f.Verification
        End Using
        Assert.False(v.PeutTelecharger)
        ' A refused login opens no options, unlike a missing login further down.
        Assert.False(v.OuvrirOptions)
        Assert.Equal(tMaintenance.Rien, v.Maintenance)
        Dim montre As String = Nothing
        ' The answer is queued first because the message box is modal.
        Repondre(Of XtraMessageBoxForm)(Sub(m)
                                             montre = m.Message
                                             m.Close()
                                         End Sub)
        MessageErreur(v.Informations, "Mise à jour automatique", "Connexion à Internet", MessageBoxIcon.Error)
        Assert.Contains("Vos identifiants ne permettent plus de télécharger les mises à jour de MultiDoc", montre)

        ' The False argument lets the delete pass when the key is already missing.
        Registry.LocalMachine.DeleteSubKeyTree(CLE_CONNEXION, False)
        Lire_REG_Connexion()
        v = VerifierPeutTelecharger()
        Assert.False(v.PeutTelecharger)
        ' With no login, the verification asks for the options window to be opened.
        Assert.True(v.OuvrirOptions)
        Assert.Equal("Identifiant de connexion non renseigné", v.Informations)
        Using o As New frm_Options
            Repondre(Of frm_Options)(Sub(x) Controle(Of SimpleButton)(x, "btn_Annuler").PerformClick())
            ' Annuler closes the options with Abort.
            Assert.Equal(DialogResult.Abort, o.ShowDialog())
        End Using
    End Sub

    <Fact>
    Public Sub Les_options_de_connexion_sont_ecrites_puis_relues_du_registre()
        Demarrer("12.0.0.1", Dossier("options"))
        Using o As New frm_Options
            Repondre(Of frm_Options)(Sub(x)
                                          Controle(Of Control)(x, "txt_login").Text = "client"
                                          Controle(Of Control)(x, "txt_password").Text = "secret"
                                          ' CObj reaches Checked by late binding, since the
                                          ' control is typed here only as Control.
                                          CObj(Controle(Of Control)(x, "CheckEditProxy")).Checked = True
                                          Controle(Of Control)(x, "txt_proxyname").Text = "http://proxy.local"
                                          Controle(Of Control)(x, "txt_proxyport").Text = "3128"
                                          Controle(Of SimpleButton)(x, "btn_Valider").PerformClick()
                                      End Sub)
            ' Valider writes the options to the registry and closes with OK.
            Assert.Equal(DialogResult.OK, o.ShowDialog())
        End Using
        Try
            Using cle = Registry.LocalMachine.OpenSubKey(CLE_CONNEXION)
                Assert.Equal("client", cle.GetValue("Login"))
                ' UseProxy is stored as text.
                Assert.Equal("True", cle.GetValue("UseProxy"))
            End Using
            ' The globals are cleared so that the values checked below can only come from the
            ' registry.
            g_Login = "" : g_UseProxy = False : g_ProxyPort = ""
            Lire_REG_Connexion()
            Assert.Equal("client", g_Login)
            Assert.Equal("secret", g_MotDePasse)
            Assert.True(g_UseProxy)
            Assert.Equal("3128", g_ProxyPort)
            ' With a login now set, the login is no longer empty.
            Assert.False(VerifierLoginVide())

            Using o As New frm_Options
                Dim lu As String = Nothing, proxy As Boolean
                Repondre(Of frm_Options)(Sub(x)
                                              ' A new options window shows the proxy values read
                                              ' back from the registry.
                                              lu = Controle(Of Control)(x, "txt_proxyname").Text
                                              proxy = CObj(Controle(Of Control)(x, "CheckEditProxy")).Checked
                                              Controle(Of SimpleButton)(x, "btn_Annuler").PerformClick()
                                          End Sub)
                Assert.Equal(DialogResult.Abort, o.ShowDialog())
                Assert.Equal("http://proxy.local", lu)
                Assert.True(proxy)
            End Using
        Finally
            ' The key is removed even when an assertion fails, so later tests start without a
            ' login.
            Registry.LocalMachine.DeleteSubKeyTree(CLE_CONNEXION, False)
        End Try
    End Sub

    <Fact>
    Public Sub Mon_compte_montre_l_etat_de_la_maintenance_et_demande_un_login()
        Demarrer("12.0.0.1", Dossier("moncompte"))
        Using f As New frm_Principal(New tVerification With {.PeutTelecharger = True, .Maintenance = tMaintenance.MultiDoc}, UneMaj)
            f.Show()
            Activer(f)
            Dim texte As String = Nothing
            Repondre(Of XtraMessageBoxForm)(Sub(m)
                                                 texte = m.Message
                                                 m.Close()
                                             End Sub)
            ' With no login, Mon compte only asks the user to check their credentials.
            Controle(Of SimpleButton)(f, "btn_Maintenance").PerformClick()
            Assert.Contains("Veuillez vérifier vos identifiants.", texte)

            ' With a login set, the same button opens the maintenance state window instead.
            g_Login = "client" : g_MotDePasse = "secret"
            Dim etat As DataTable = Nothing
            Repondre(Of frmEtatMaintenance)(Sub(x)
                                                 etat = DirectCast(Controle(Of DevExpress.XtraGrid.GridControl)(x, "GridControl1").DataSource, DataTable)
                                                 x.Close()
                                             End Sub)
            Controle(Of SimpleButton)(f, "btn_Maintenance").PerformClick()
            Assert.Equal({"Multidoc", "Bibliothèque Bati-C", "Valnenia"}, etat.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Logiciel"))).ToArray)
            ' The site refused the login: no maintenance for any product.
            Assert.All(etat.Rows.Cast(Of DataRow), Sub(r) Assert.False(CBool(r("Maintenance"))))
            ' Behind the check: a paid MultiDoc and Valnenia beside the unpaid library, each drawn by its picture.
            Using p As New frm_Principal(New tVerification With {.PeutTelecharger = True, .Maintenance = tMaintenance.MultiDoc Or tMaintenance.ValneNia}, UneMaj),
                  e As New frmEtatMaintenance(p)
                ' ChargerInfos fills the grid before the window is shown.
                e.ChargerInfos()
                e.Show()
                Dim grille = Controle(Of DevExpress.XtraGrid.GridControl)(e, "GridControl1")
                Dim colonne = Champ(Of DevExpress.XtraGrid.Columns.GridColumn)(e, "GridColumnMaintenance")
                ' Row 1, the unpaid library, and row 2, the paid product, are drawn with different
                ' pictures.
                Assert.NotEqual(Couleurs(grille, colonne, 1), Couleurs(grille, colonne, 2))
            End Using
            ' Set before closing so that the close is forced.
            m_blnForcerFermeture = True
            f.Close()
        End Using
    End Sub

End Class

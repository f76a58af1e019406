' Drives an update check started from the command line. Sub b reads the name=value arguments into
' shared globals and picks the registry key for the calling application. It then applies the saved
' DevExpress skin through Charger_Apparence and decides whether a local update folder can be used.
' Next it searches for updates, narrows the results and shows the search dialog. A retry loop
' follows, running connection checks, the options dialog and the download form until no retry is
' requested. Every branch of b ends the process with End, and any exception is caught silently.
#Region "Imports"

Option Explicit On
Imports DevExpress.LookAndFeel
Imports DevExpress.UserSkins
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.Skins

#End Region

Module Main
    ''' <summary>
    ''' Caption passed to MessageErreur for every error box raised in this module.
    ''' </summary>
    Const MSG_TITLE As String = "Mise à jour automatique"
    Public Event Acceder_Options()
    ''' <summary>
    ''' Filled once in b by ChargerVersionsBatic from the resolved bible folder.
    ''' </summary>
    Friend Liste_BibliothequeLocale As List(Of ResultatBaticLocal)
#Region "METHOD"
    <STAThread()>
    Public Sub b()

        Try
            Application.EnableVisualStyles()

            DevExpress.UserSkins.BonusSkins.Register()
            Skins.SkinManager.EnableFormSkins()
            DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()

            ' Created before any argument is parsed, unlike g_o_Registre_Appli, which waits until
            ' the application type is known.
            g_o_Registre_Updater = New Registre.Registre(False)

            Dim Args As String() = Environment.GetCommandLineArgs

            If Not Args Is Nothing AndAlso Not Args Is DBNull.Value AndAlso Args.GetLength(0) > 0 Then

                ' GetCommandLineArgs puts the executable path first, so a length of 1 means no
                ' parameters were passed and the process ends after the message.
                If Args.GetLength(0) = 1 Then
                    MessageBox.Show("Mise à jour impossible." & vbCrLf & vbCrLf &
                                    "Veuillez rechercher les mises à jour via un logiciel.", "Mise à jour impossible", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    End
                Else
                    Dim REG_MULTIDOC_SEARCH As tSearch
                    ' Default key, kept when no logiciel argument matches a known value.
                    Dim g_KeyREG_Multidoc = "SOFTWARE\PRIVILIX-BAT\MultiDoc12\"


                    ' Skip(1) drops the executable path. Keys are matched with a case-insensitive
                    ' Contains in this order, so an argument holding both "Version" and "Base" is
                    ' taken as Version. Param(1) needs an "=" in the argument, and a value
                    ' containing a second "=" is cut there: "DossierInstallation=C:\a=b" gives
                    ' "C:\a".
                    For Each arg As String In Args.Skip(1)
                        Dim Param As String() = arg.Split("="c)
                        If arg.ToLower.Contains("DossierInstallation".ToLower) Then
                            g_DossierInstallation = Param(1)
                        ElseIf arg.ToLower.Contains("Version".ToLower) Then
                            g_NumeroVersion = Param(1)
                        ElseIf arg.ToLower.Contains("logiciel".ToLower) Then
                            ' The value is lowered and trimmed, so "logiciel= Maintenance "
                            ' selects tLogiciel.Maintenance. Unknown values leave g_TypeLogiciel
                            ' unchanged.
                            Select Case Param(1).ToLower.Trim
                                Case "multidoc"
                                    g_TypeLogiciel = tLogiciel.MultiDoc
                                Case "valnenia"
                                    g_TypeLogiciel = tLogiciel.ValneNia
                                Case "maintenance"
                                    g_TypeLogiciel = tLogiciel.Maintenance
                                Case "bimestim"
                                    g_TypeLogiciel = tLogiciel.BimEstim
                                Case Else

                            End Select
                        ElseIf arg.ToLower.Contains("Base".ToLower) Then
                            g_NumeroVersion_Base = Param(1)
                        ElseIf arg.ToLower.Contains("search") Then
                            ' A non-numeric value makes CInt throw, which ends in the outer Catch.
                            ' Without a search argument the variable keeps the enum's zero value.
                            REG_MULTIDOC_SEARCH = CType(CInt(Param(1)), tSearch)
                        End If
                    Next

                    Select Case g_TypeLogiciel
                        Case tLogiciel.MultiDoc
                            g_KeyREG_Multidoc = "SOFTWARE\PRIVILIX-BAT\MultiDoc12\"
                            g_str_Name_Appli = "MultiDoc"
                        Case tLogiciel.ValneNia, tLogiciel.Maintenance
                            g_KeyREG_Multidoc = "SOFTWARE\PRIVILIX-BAT\ValneNia5\"
                            g_str_Name_Appli = "ValneNia"
                        Case tLogiciel.BimEstim
                            g_KeyREG_Multidoc = "SOFTWARE\PRIVILIX-BAT\BimEstim2\"
                            g_str_Name_Appli = "BimEstim"
                    End Select

                    g_o_Registre_Appli = New Registre.Registre(True)

                    ' Reads the Skin value under the Apparence subkey of the chosen application
                    ' key, falling back to "Money Twins" when it is absent.
                    Dim str_Skin_Utilise As String = g_o_Registre_Appli.Lire(g_KeyREG_Multidoc & "Apparence", "Skin", "Money Twins", Nothing).ToString

                    g_DefaultLookAndFeel_General = New DevExpress.LookAndFeel.DefaultLookAndFeel
                    g_DefaultLookAndFeel_General.LookAndFeel.SetSkinStyle(str_Skin_Utilise)
                    Charger_Apparence(g_DefaultLookAndFeel_General.LookAndFeel.SkinName)
                    ' The handler is attached only after the initial skin has been applied, so
                    ' later style changes reach MonStyleChanged.
                    AddHandler g_DefaultLookAndFeel_General.LookAndFeel.StyleChanged, AddressOf MonStyleChanged


                    ' The bible folder is always looked up under the first key, whatever the
                    ' application type. An empty result falls back to the executable's folder.
                    g_DossierBible = RechercheDossierBible("SOFTWARE\PRIVILIX-BAT\MultiDoc12\")
                    If g_DossierBible = "" Then g_DossierBible = Application.StartupPath
                    Liste_BibliothequeLocale = ChargerVersionsBatic(g_DossierBible)

                    If g_TypeLogiciel = tLogiciel.ValneNia Or g_TypeLogiciel = tLogiciel.Maintenance Then
                        G_UTILISER_UPDATE_LOCAL = RechercheUtiliserDossierMaj("SOFTWARE\PRIVILIX-BAT\ValneNia5\")
                        G_DOSSIER_LOCAL_MAJ = RechercheDossierMajCommun("SOFTWARE\PRIVILIX-BAT\ValneNia5\")
                    Else
                        G_UTILISER_UPDATE_LOCAL = RechercheUtiliserDossierMaj("SOFTWARE\PRIVILIX-BAT\MultiDoc12\")
                        G_DOSSIER_LOCAL_MAJ = RechercheDossierMajCommun("SOFTWARE\PRIVILIX-BAT\MultiDoc12\")
                    End If

                    ' Local updates stay on only if the flag is set, the path is not blank and the
                    ' directory exists. Failing any one of these resets both values to off and "".
                    If G_UTILISER_UPDATE_LOCAL And G_DOSSIER_LOCAL_MAJ.Trim = "" Then
                        G_UTILISER_UPDATE_LOCAL = False
                    End If
                    If G_UTILISER_UPDATE_LOCAL = False Then
                        G_DOSSIER_LOCAL_MAJ = ""
                    End If
                    If G_UTILISER_UPDATE_LOCAL Then
                        If System.IO.Directory.Exists(G_DOSSIER_LOCAL_MAJ) = False Then
                            G_UTILISER_UPDATE_LOCAL = False
                            G_DOSSIER_LOCAL_MAJ = ""
                        End If
                    End If

                    ' Without a search request, no dialog is shown and the process ends.
                    If REG_MULTIDOC_SEARCH <> tSearch.NoSearch Then

                        Dim FICHIER_LOCAL_VERIFIE As Boolean = False
                        ' And does not short-circuit, so VerifierLoginVide runs even when local
                        ' updates are off.
                        If VerifierLoginVide() And G_UTILISER_UPDATE_LOCAL Then
                            FICHIER_LOCAL_VERIFIE = True
                        End If

                        ' g_NumeroVersion must parse as a System.Version. A missing or malformed
                        ' Version argument throws here.
                        Dim ListeTrouve = Recherche_MAJ(New System.Version(g_NumeroVersion), g_TypeLogiciel, FICHIER_LOCAL_VERIFIE)
                        If G_UTILISER_UPDATE_LOCAL Then
                            ListeTrouve = PurGerListeMaj(ListeTrouve)
                        End If

                        Dim RetourFichierLocal As Boolean = False

                        ' Ends True only when every result is local. The first non-local entry
                        ' forces False, and an empty list leaves False.
                        For Each fichierTrouve As tResultatUpdate In ListeTrouve
                            If fichierTrouve.FichierLocal Then
                                RetourFichierLocal = True
                            Else
                                RetourFichierLocal = False
                                Exit For
                            End If
                        Next

                        ' If any result is tLogiciel.BatiC, the list is replaced by a list holding
                        ' only the first such entry. Exit For is needed because the loop
                        ' variable's source has just been replaced.
                        For Each fichierTrouve As tResultatUpdate In ListeTrouve
                            If fichierTrouve.Type_Appli = tLogiciel.BatiC Then
                                ListeTrouve = New List(Of tResultatUpdate) From {fichierTrouve}
                                Exit For
                            End If
                        Next

                        ' After the narrowing above, this flag is True exactly when the list is
                        ' that single BatiC entry.
                        Dim TrouveBatiC_SeulEnListe As Boolean = False

                        If ListeTrouve.Count > 0 Then
                            For Each fichierTrouve As tResultatUpdate In ListeTrouve
                                If fichierTrouve.Type_Appli = tLogiciel.BatiC Then
                                    TrouveBatiC_SeulEnListe = True
                                Else
                                    TrouveBatiC_SeulEnListe = False

                                    Exit For
                                End If

                            Next

                            If TrouveBatiC_SeulEnListe Then
                                'Verifier s'il peut télécharger
                                Lire_REG_Connexion()

                                Dim Verification = VerifierPeutTelecharger()
                                ' Maintenance is tested as a bit flag. A value lacking the Batic
                                ' bit gives (value And Batic) <> Batic, so the list is emptied
                                ' even when downloading is otherwise allowed.
                                If Not Verification.PeutTelecharger Or ((Verification.Maintenance And tMaintenance.Batic) <> tMaintenance.Batic) Then
                                    'ne peut pas télécharger
                                    ListeTrouve.Clear()
                                End If
                            End If

                        End If

                        If ListeTrouve.Count > 0 Or (ListeTrouve.Count > 0 AndAlso REG_MULTIDOC_SEARCH = tSearch.Manuel) Then
                            Using sfrm = New frm_RechercheMaJ(ListeTrouve)
                                If sfrm.ShowDialog() = DialogResult.OK Then

                                    Dim Continuer_Verification As Boolean = True

                                    ' Each pass rereads the connection settings and the dialog's
                                    ' Verification. The loop repeats only after an OK in the
                                    ' options dialog or a Retry result from frm_Principal.
                                    While Continuer_Verification

                                        Lire_REG_Connexion()
                                        Dim Verification = sfrm.Verification
                                        ' When the check used local files and every result is
                                        ' local, the connection verdict is overridden so that the
                                        ' download proceeds with no error message.
                                        If FICHIER_LOCAL_VERIFIE And RetourFichierLocal Then
                                            Verification.Maintenance = tMaintenance.MultiDoc
                                            Verification.PeutTelecharger = True
                                            Verification.OuvrirOptions = False
                                            Verification.Informations = ""
                                        End If

                                        If Verification.Informations <> "" Then
                                            MessageErreur(Verification.Informations, MSG_TITLE, "Connexion à Internet", MessageBoxIcon.Error)
                                            If Verification.OuvrirOptions Then
                                                Using New_frm_Options As New frm_Options

                                                    If New_frm_Options.ShowDialog() = DialogResult.OK Then
                                                        Continuer_Verification = True
                                                    Else
                                                        Continuer_Verification = False
                                                    End If
                                                End Using

                                            Else
                                                End
                                                Continuer_Verification = False
                                            End If
                                        Else
                                            Continuer_Verification = False
                                        End If

                                        ' The download form receives the possibly overridden
                                        ' Verification and the narrowed list.
                                        If Verification.PeutTelecharger Then

                                            Using frm_Princ As New frm_Principal(Verification, ListeTrouve)
                                                frm_Princ.Skin = str_Skin_Utilise
                                                frm_Princ.BringToFront()
                                                If frm_Princ.ShowDialog = Windows.Forms.DialogResult.Retry Then
                                                    Continuer_Verification = True
                                                End If
                                            End Using
                                        End If
                                    End While
                                End If
                            End Using
                        Else
                            ' A manual search with nothing found still opens the search dialog,
                            ' with the empty list, so the user sees a result.
                            If REG_MULTIDOC_SEARCH = tSearch.Manuel AndAlso ListeTrouve.Count = 0 Then
                                Using frm_RechercheMaJ_ As New frm_RechercheMaJ(ListeTrouve)
                                    frm_RechercheMaJ_.BringToFront()
                                    frm_RechercheMaJ_.ShowDialog()
                                End Using
                            End If
                        End If
                        End
                    Else
                        End
                    End If
                End If
            Else
                End
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Raises the module's Acceder_Options event for any subscribers.
    ''' </summary>
    Private Sub Acceder_Options_Connection()
        RaiseEvent Acceder_Options()
    End Sub
    ''' <summary>
    ''' Applies the named skin, then caches the nav pane caption's text colour as a Color and as an
    ''' HTML hex string. For example, R=255, G=128, B=0 gives "#FF8000". Errors are reported through
    ''' MessageErreur instead of being thrown.
    ''' </summary>
    Private Sub Charger_Apparence(ByVal str_Skin_Utilise As String)
        Try

            Charger_Skin(str_Skin_Utilise)
            'il doit etre comparatif a ce qui est choisi dans le hkcu multidoc...
            Try

                ' A failure to set the skin style is ignored, so the colour lookup below still
                ' runs against the current look and feel.
                g_DefaultLookAndFeel_General.LookAndFeel.SetSkinStyle(str_Skin_Utilise)

            Catch ex As Exception
            End Try
            Dim User_Skin As Skin = NavPaneSkins.GetSkin(g_DefaultLookAndFeel_General.LookAndFeel)
            Dim header = NavPaneSkins.SkinCaption

            ' Indexes the current nav pane skin by its caption element name to read that element's
            ' fore colour.
            Dim coul_grp As SkinElement = User_Skin(header)
            g_Skin_Couleur_Texte.CouleurTexte = coul_grp.Color.ForeColor
            g_Skin_Couleur_Texte.StrCoulHexa = "#" & g_Skin_Couleur_Texte.CouleurTexte.R.ToString("X2") & g_Skin_Couleur_Texte.CouleurTexte.G.ToString("X2") & g_Skin_Couleur_Texte.CouleurTexte.B.ToString("X2")

        Catch ex As Exception
            MessageErreur(ex.Message, MSG_TITLE, "Charger_Apparence", MessageBoxIcon.Error)

        End Try
    End Sub

#End Region
#Region "PROPERTIES"

#End Region

End Module

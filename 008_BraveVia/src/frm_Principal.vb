Imports System.Threading
Imports System.Xml
Imports System.Net

Imports Microsoft.WindowsAPICodePack.Taskbar

Imports Registre

Imports System.IO
Imports System.IO.Compression
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base


''' <summary>
''' Lists the available updates in a DevExpress grid, lets the user tick the ones their maintenance
''' rights allow, then downloads and installs them on a background thread while showing progress in
''' labels, a progress bar, the window title and the taskbar. The constructor stores the rights
''' check and the update list, and the first Activated event calls Chargement, which switches to the
''' selection layout and fills the grid through InitGrid. Starting a download from the button or the
''' tray menu sets ModeAfficher to False and runs Telecharger on a new thread. Telecharger creates
''' one AutoUpdate object per checked row, subscribes to its events and sends them back to the UI
''' thread through Invoke and the delegate fields. After the loop it shows a single installation
''' dialog, and FormClosing uses the m_blnForcerFermeture and bln_Close_Appele flags to decide
''' whether a close goes through, stops a running download first, or is refused.
''' </summary>
Public Class frm_Principal


    ''' <summary>
    ''' Titre des messages box
    '''</summary> 
    Private Const MSG_TITLE As String = "Fenêtre Principale"

    ''' <summary>
    ''' Thread de téléchargement
    '''</summary> 
    Public m_MonThreadTelechargement As Thread
    ''' <summary>
    ''' Evènement envoyé lorsque la connexion au serveur est impossible.
    '''</summary> 
    Public ErreurConnexionServeur As AutoUpdate.ErreurDeConnexion

#Region " Déclaration des évènements entre formulaire principal et le formulaire AutoUpdate "
    ''' <summary>
    ''' Déclaration de l'évènement envoyé lorsque la récupération de l'avancement doit 
    ''' être affichée graphiquement lors du téléchargement 
    '''</summary> 
    Public ProgressBarUpdateInterface_Telechargement As AutoUpdate.MettreAJourProgressBar_Telechargement

    ''' <summary>
    ''' Déclaration de l'évènement envoyé lorsque la récupération de l'avancement doit 
    ''' être affichée graphiquement lors de l'installation de la version
    '''</summary> 
    Public ProgressBarUpdateInterface_Installation As AutoUpdate.MettreAJourProgressBar_Installation

#End Region

    ''' <summary>
    ''' Classe principale de mise à jour
    '''</summary> 
    Private m_MaJ_Automatique As AutoUpdate.AutoUpdate
    ''' <summary>
    ''' Date de début 
    '''</summary> 
    Private maDateDebut As System.DateTime
    ''' <summary>
    ''' Date précédente sauvegardée
    '''</summary> 
    Private maDatePrecedente As System.DateTime
    ''' <summary>
    ''' Sauvegarde de la durée d'arret
    '''</summary> 
    Private maDureeArret As Long = 0
    ''' <summary>
    ''' Date de début d'arret
    '''</summary> 
    Private maDateArretDebut As System.DateTime
    ''' <summary>
    ''' Skin chargé
    '''</summary> 
    Private m_str_Skin As String
    ''' <summary>
    ''' Flag envoyé lorsque la fermeture du formulaire lors du télécahrgement
    '''</summary> 
    Private bln_Close_Appele As Boolean = False
    ''' <summary>
    ''' Résultat de la vérification de droit de télécahrgement
    '''</summary> 
    Private maVerification As tVerification
    ''' <summary>
    ''' Affichage par défaut
    '''</summary> 
    Private m_ModeAfficher As Boolean
    ''' <summary>
    ''' Liste des mises à jour disponible
    '''</summary> 
    Private m_lst_MAJ_Dispo As List(Of tResultatUpdate)
    ''' <summary>
    ''' Write-only from outside. Telecharger reads the value and applies it as the skin of the
    ''' global default look and feel before it creates each installation window.
    ''' </summary>
    Friend WriteOnly Property Skin() As String
        Set(ByVal Value As String)
            m_str_Skin = Value
        End Set
    End Property


    ''' <summary>
    ''' True gives the selection layout: check-mark column, layout items 1 and 10, a "Fermer" button
    ''' and no active filter. False gives the download layout: the state-icon column, layout items
    ''' 2, 3, 4 and 6, and the filter that keeps only the rows being downloaded.
    ''' </summary>
    Private Property ModeAfficher() As Boolean
        Get
            Return m_ModeAfficher
        End Get
        Set(ByVal value As Boolean)
            m_ModeAfficher = value
            ' The layout items switch in two opposite groups. Items 6, 4, 3 and 2 are visible only
            ' when the value is False, and items 1 and 10 only when it is True.
            LayoutControlItem6.Visibility = IIf(value, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
            LayoutControlItem4.Visibility = IIf(value, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
            LayoutControlItem3.Visibility = IIf(value, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
            LayoutControlItem2.Visibility = IIf(value, DevExpress.XtraLayout.Utils.LayoutVisibility.Never, DevExpress.XtraLayout.Utils.LayoutVisibility.Always)
            LayoutControlItem1.Visibility = IIf(value, DevExpress.XtraLayout.Utils.LayoutVisibility.Always, DevExpress.XtraLayout.Utils.LayoutVisibility.Never)
            LayoutControlItem10.Visibility = IIf(value, DevExpress.XtraLayout.Utils.LayoutVisibility.Always, DevExpress.XtraLayout.Utils.LayoutVisibility.Never)


            ' The download-state column and the check-mark column take turns at index 0, so in
            ' each mode only one of them leads the grid. selection stays Nothing until InitGrid
            ' has run, hence the two guards; the first call from Chargement happens before
            ' InitGrid.
            GridColumnEtatTelechargement.Visible = Not (value)
            If Not (value) Then
                GridColumnEtatTelechargement.VisibleIndex = 0
            Else
                If selection IsNot Nothing Then
                    selection.CheckMarkColumn.VisibleIndex = 0
                End If
            End If
            If selection IsNot Nothing Then
                selection.CheckMarkColumn.Visible = value
            End If

            ' In download mode the filter set by InitGrid ("Maintenance = True and
            ' CheckTelecharger = True") becomes active, so the view and its RowCount cover only
            ' the rows chosen for download. In selection mode every row shows.
            GridViewMAJ.ActiveFilterEnabled = Not (value)


            ' The button caption follows what Annuler does. In selection mode it closes the form,
            ' and in download mode it asks the updater to stop. The grid and form are resized only
            ' when entering download mode.
            If Not (m_ModeAfficher) Then
                ResizeGridControlAndForm(Me.GridControl1)
                btn_Annuler.Text = "Annuler"
            Else
                btn_Annuler.Text = "Fermer"
            End If

        End Set
    End Property

    ''' <summary>
    ''' Constructeur du formulaire
    ''' </summary>
    ''' <param name="oVerification">Vérification des droits de téléchargement</param>
    ''' <remarks></remarks>
    Friend Sub New(ByVal oVerification As tVerification, Optional ByVal lst_MAJ_Dispo As List(Of tResultatUpdate) = Nothing)
        InitializeComponent()
        ' Script errors in the release-notes page would otherwise raise dialogs over the form.
        WebBrowser_PatchNote.ScriptErrorsSuppressed = True

        ' PossedeMaintenancepourCeLogiciel reads the rights check later. The list may be Nothing,
        ' and InitGrid then binds an empty table.
        maVerification = oVerification
        m_lst_MAJ_Dispo = lst_MAJ_Dispo

        ' Centres the form in the primary screen's working area with the size it has after
        ' InitializeComponent.
        Me.Location = CalculerCentreBureau(Me.Size)
        ' The maintenance button exists in every build but is shown only when MODE_TEST is set.
        btn_Maintenance.Visible = MODE_TEST
        ' Adds the process bitness to the designer title, so the title shows whether the updater
        ' runs as a 64-bit or 32-bit process.
        Me.Text = Me.Text & IIf(Environment.Is64BitProcess, " (64bits)", " (32bits)")
    End Sub

    ''' <summary>
    ''' Evènement vérifiant les mises à jour
    '''</summary>
    Public Sub Chargement()
        ' Called from Activated while m_blnChargement is True. The Finally block clears the flag,
        ' so loading runs once per form even if it throws.
        Try

            ' Selection layout first. selection is still Nothing here, so ModeAfficher skips its
            ' check-column lines, and InitGrid sets them up afterwards.
            ModeAfficher = True

            Me.Refresh()
            ' The wait form is placed as a fixed 246x73 box. For a 1920x1040 working area,
            ' CalculerCentreBureau gives (960 - 123, 520 - 36) = (837, 484), because CInt rounds
            ' 36.5 to the even 36.
            SplashScreenManager1.SplashFormStartPosition = DevExpress.XtraSplashScreen.SplashFormStartPosition.CenterScreen
            SplashScreenManager1.SplashFormLocation = CalculerCentreBureau(New Size(246, 73))
            SplashScreenManager1.ShowWaitForm()
            SplashScreenManager1.SetWaitFormCaption("Veuillez patienter")
            SplashScreenManager1.SetWaitFormDescription("Recherche des mises à jour en cours ")
            ' Setting this to False keeps DevExpress detection of cross-thread data access
            ' switched on while the grid is filled.
            DevExpress.Data.CurrencyDataController.DisableThreadingProblemsDetection = False

            InitGrid()
        Catch ex As System.Exception
            ' The wait form is closed before the error message so the message box is not hidden
            ' behind it.
            SplashScreenManager1.CloseWaitForm()
            MessageErreur(ex.Message, MSG_TITLE, "Initialisation", MessageBoxIcon.Error)
        Finally
            ' Closes the wait form on the success path. The visibility test stops a second close
            ' after the Catch has already closed it.
            If SplashScreenManager1.IsSplashFormVisible Then SplashScreenManager1.CloseWaitForm()
            m_blnChargement = False
        End Try

    End Sub

    ''' <summary>
    ''' Returns the top-left point that centres a box of the given size in the primary screen's
    ''' working area. CInt rounds halves to even. For example, width 800 in a 1366-wide area gives
    ''' 683 - 400 = 283.
    ''' </summary>
    Private Function CalculerCentreBureau(ByVal oSize As Size) As Point
        Dim dpwa = Windows.Forms.Screen.PrimaryScreen.WorkingArea
        Return New Point(CInt(dpwa.Width / 2) - CInt(oSize.Width / 2), CInt(dpwa.Height / 2) - CInt(oSize.Height / 2))
    End Function

#Region "Load form, formclose, closing form"
    ''' <summary>
    ''' True until the first Chargement finishes. DrawNoMatchesFound also reads it to choose between
    ''' the "searching" text and the "empty list" text.
    ''' </summary>
    Private m_blnChargement As Boolean = True
    ''' <summary>
    ''' Evènement Activated du form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm_Principal_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires every time the form regains focus. The flag limits loading, and the
        ' release-notes refresh, to the first activation.
        If m_blnChargement Then
            Me.Chargement()
            WebBrowser_PatchNote.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Evènement FormClosed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm_Principal_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' CHargement du formulaire
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub form_load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' An empty install folder counts as unset. Only then is it replaced with the
            ' executable's folder, so a value set earlier by other code is kept.
            If g_DossierInstallation = "" Then
                g_DossierInstallation = Application.StartupPath
            End If
        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "Chargement", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Evènement Form closing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub frm_Principal_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Lors d'un abandon forcé , on ne teste rien
        If m_blnForcerFermeture Then
            ' Forced closes skip every test below, so a close requested after a successful stop
            ' can never be cancelled again.
            e.Cancel = False
            Exit Sub
        End If
        ' Two routes are checked: a close requested by the form's own code (bln_Close_Appele), or
        ' a user close. Both stop a running download before letting the form go.
        If (bln_Close_Appele = True OrElse e.CloseReason = CloseReason.UserClosing) Then
            ' Si une instance de la classe principale de MAJ existe
            If m_MaJ_Automatique IsNot Nothing Then
                ' Et que celle ci est en cours de téléchargement et que l'installation n'a pas été lancé
                If m_MaJ_Automatique.isRunning AndAlso Not (m_MaJ_Automatique.Installation) Then
                    ' While a download runs and installation has not started, this close is
                    ' cancelled and the updater is asked to stop instead. The form stays open
                    ' until a later close request.
                    e.Cancel = True
                    ' On abandonne le téléchargement avant de fermer
                    m_MaJ_Automatique.Abandonner(True)
                End If
            End If
        ElseIf e.CloseReason <> CloseReason.WindowsShutDown AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso e.CloseReason <> CloseReason.TaskManagerClosing Then
            ' Any other close reason is refused. Windows shutdown, Application.Exit and Task
            ' Manager closes go through unchanged.
            e.Cancel = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Evènement Fermer
    '''</summary>
    Private Sub Fermer()
        ' Fermeture de l'application pour éviter le réaffichage du progress bar
        End
    End Sub

#Region " Telechargement & installation avec delegate en arg "

    ''' <summary>
    ''' Evènement de lancement du téléchargement
    '''</summary>
    Private Sub Telecharger()
        ' Runs on m_MonThreadTelechargement, so every UI change below goes through Invoke. The
        ' delegates are assigned first because the event relays call Me.Invoke with these fields,
        ' and an AutoUpdate event raised before they were set would have nothing to invoke.
        Try
            ' Initialisation des delegue
            ProgressBarUpdateInterface_Telechargement = New AutoUpdate.MettreAJourProgressBar_Telechargement(AddressOf MettreAJour_Telechargement)
            ProgressBarUpdateInterface_Installation = New AutoUpdate.MettreAJourProgressBar_Installation(AddressOf MettreAJour_Installation)
            ErreurConnexionServeur = New AutoUpdate.ErreurDeConnexion(AddressOf ConnexionImpossible)
            ' MajGridTelechargement uses this delegate to re-enter itself on the UI thread when
            ' called from the worker thread.
            myDelegate_SubMajGridTelechargement = New SubMajGridTelechargement(AddressOf MajGridTelechargement)

            ' Télécharger & préparation installation
            Dim monEnd As AutoUpdate.AutoUpdate = Nothing
            ' monEnd and monBatiC keep the updater of a type 0 row and of a type 1 row, but only
            ' when the grid has more than one row. After the loop they decide which installation
            ' dialog is shown.
            Dim monBatiC As AutoUpdate.AutoUpdate = Nothing
            ' This flag is never reset inside the loop. Once a type 0 row sets it, every later row
            ' is also created with True.
            Dim blnUpdateWhithBatiC As Boolean = False
            ' Collects type 3 downloads. After the dialog returns OK, Installer_Batic unzips them
            ' and records their versions.
            Dim ListInstallBatic As New List(Of tResultatUpdate)
            ' Rows are visited in view order. In download mode the active filter already limits
            ' the view to checked rows with maintenance, and the test repeats that condition.
            For i = 0 To GridViewMAJ.RowCount - 1
                If GridViewMAJ.GetRowCellValue(i, "CheckTelecharger") And GridViewMAJ.GetRowCellValue(i, "Maintenance") Then

                    ' State 1 shows the "in progress" icon (image 1 in CustomUnboundColumnData).
                    MajGridTelechargement(i, 1)

                    ' Because of the RowCount > 1 test, a lone type 0 row never sets the flag and
                    ' never becomes monEnd.
                    If CInt(GridViewMAJ.GetDataRow(i)("TypeLogiciel")) = 0 And GridViewMAJ.RowCount > 1 Then
                        blnUpdateWhithBatiC = True
                    End If

                    ' One AutoUpdate per row. It receives the row index, so its RefreshGridView
                    ' event can update that row, and the row's DataRow. The field is overwritten
                    ' on each row, so only monEnd and monBatiC keep earlier instances.
                    m_MaJ_Automatique = New AutoUpdate.AutoUpdate(GridViewMAJ.GetDataRow(i)("TypeLogiciel"),
                                                                       i, blnUpdateWhithBatiC, GridViewMAJ.GetRowCellValue(i, "Version_Fichier_Origine"), DirectCast(GridViewMAJ.GetRow(i), System.Data.DataRowView).Row)

                    If CInt(GridViewMAJ.GetDataRow(i)("TypeLogiciel")) = 0 And GridViewMAJ.RowCount > 1 Then
                        monEnd = m_MaJ_Automatique
                    End If
                    If CInt(GridViewMAJ.GetDataRow(i)("TypeLogiciel")) = 1 And GridViewMAJ.RowCount > 1 Then
                        monBatiC = m_MaJ_Automatique
                    End If

                    ' Handlers are attached before Telecharger so the row's progress, close,
                    ' connection, maintenance and grid events reach the form. They are removed
                    ' once the row is done, so a finished instance no longer drives the form.
                    AddHandler m_MaJ_Automatique.ProgressionTelechargement, AddressOf LancerMiseAJourGraphique_Telechargement
                    AddHandler m_MaJ_Automatique.ProgressionInstallation, AddressOf LancerMiseAJourGraphique_Installation
                    AddHandler m_MaJ_Automatique.FermerApplication, AddressOf Fermer
                    AddHandler m_MaJ_Automatique.ConnexionImpossible, AddressOf DefinirConnexionImpossible
                    AddHandler m_MaJ_Automatique.LancerMaintenance, AddressOf LancerMaintenance
                    AddHandler m_MaJ_Automatique.RefreshGridView, AddressOf MajGridTelechargement

                    ' The target folder comes from the row, so each update installs into its own
                    ' DossierInstallation.
                    m_MaJ_Automatique.DossierInstallation = GridViewMAJ.GetRowCellValue(i, "DossierInstallation")

                    '  On initialise un nouveau Lookandfeel pour y récupérer la skin. On l'affecte ensuite au lookandfeel par défaut du logiciel
                    ' (skin and window on the UI thread: this method runs on the download thread)
                    Me.Invoke(Sub()
                                  ' Runs inside the Invoke on the UI thread. The bonus skins are
                                  ' registered, the stored skin is applied to the global default
                                  ' look and feel, and the installation window is created on that
                                  ' same thread, where its ShowDialog is later invoked.
                                  DevExpress.UserSkins.BonusSkins.Register()
                                  g_DefaultLookAndFeel_General = New DevExpress.LookAndFeel.DefaultLookAndFeel
                                  g_DefaultLookAndFeel_General.LookAndFeel.SetSkinStyle(m_str_Skin)
                                  DevExpress.LookAndFeel.UserLookAndFeel.Default.Assign(g_DefaultLookAndFeel_General.LookAndFeel)
                                  ' Creation de la fênêtre
                                  m_MaJ_Automatique.FenetreInstallation = New frm_Installation(m_lst_MAJ_Dispo)
                              End Sub)

                    ' Without a connection the download is skipped, but the row still moves to
                    ' state 3 below and stays in the loop's bookkeeping.
                    If m_MaJ_Automatique.Connecte Then
                        ' The Local column chooses between copying a local file and downloading
                        ' from the web.
                        m_MaJ_Automatique.Telecharger(CBool(GridViewMAJ.GetDataRow(i)("Local")))


                        ' For type 3 rows a tResultatUpdate is built from the file AutoUpdate
                        ' produced (monFichierACreer) and from the row's columns, typed as
                        ' tLogiciel.BatiC, for later unzipping.
                        If CInt(GridViewMAJ.GetDataRow(i)("TypeLogiciel")) = 3 Then
                            Dim oResult As New tResultatUpdate
                            Dim oRow As DataRow = DirectCast(GridViewMAJ.GetRow(i), System.Data.DataRowView).Row

                            oResult.str_Fichier_Update = m_MaJ_Automatique.monFichierACreer
                            oResult.Dossier_Installation = oRow("DossierInstallation")
                            ' New Version throws if the column text is not a version string. The
                            ' outer Catch then ends the whole run, including the rows not yet
                            ' processed.
                            oResult.Version_Fichier_Origine = New Version(oRow("Version_Fichier_Origine"))
                            oResult.FichierOrigine = oRow("Fichier_Origine")
                            oResult.Nom_Appli_Update = oRow("Logiciel")
                            oResult.Version_Appli_Update = New Version(oRow("Version"))
                            oResult.Type_Appli = tLogiciel.BatiC
                            ListInstallBatic.Add(oResult)
                        End If

                    End If
                    ' State 3 shows the "finished" icon whether or not the download actually ran.
                    MajGridTelechargement(i, 3)
                    ' Retrait des handlers
                    RemoveHandler m_MaJ_Automatique.ProgressionTelechargement, AddressOf LancerMiseAJourGraphique_Telechargement
                    RemoveHandler m_MaJ_Automatique.ProgressionInstallation, AddressOf LancerMiseAJourGraphique_Installation
                    RemoveHandler m_MaJ_Automatique.FermerApplication, AddressOf Fermer
                    RemoveHandler m_MaJ_Automatique.ConnexionImpossible, AddressOf DefinirConnexionImpossible
                    RemoveHandler m_MaJ_Automatique.LancerMaintenance, AddressOf LancerMaintenance
                    RemoveHandler m_MaJ_Automatique.RefreshGridView, AddressOf MajGridTelechargement
                End If
            Next

            ' Only one installation branch runs. A type 0 updater takes priority over a type 1
            ' updater, which takes priority over a list made only of type 3 files.
            If monEnd IsNot Nothing Then


                ' Installation éventuelle
                LancerMiseAJourGraphique_Telechargement(AutoUpdate.tModeMaJ.AvantInstallation, -1, 0, Nothing, "", -1, -1)

                ' Handlers are attached again because they were removed from this instance at the
                ' end of its loop pass, and installation raises the same events.
                AddHandler monEnd.ProgressionTelechargement, AddressOf LancerMiseAJourGraphique_Telechargement
                AddHandler monEnd.ProgressionInstallation, AddressOf LancerMiseAJourGraphique_Installation
                AddHandler monEnd.FermerApplication, AddressOf Fermer
                AddHandler monEnd.ConnexionImpossible, AddressOf DefinirConnexionImpossible
                AddHandler monEnd.LancerMaintenance, AddressOf LancerMaintenance
                AddHandler monEnd.RefreshGridView, AddressOf MajGridTelechargement
                ' ShowDialog runs on the UI thread through Invoke, and its DialogResult comes back
                ' to this thread. On OK, the type 3 archives are unpacked first, then monEnd
                ' installs on the UI thread.
                If Me.Invoke(Function() monEnd.FenetreInstallation.ShowDialog) = Windows.Forms.DialogResult.OK Then
                    Installer_Batic(ListInstallBatic)
                    Me.Invoke(Sub() monEnd.Installer(True, True, False, False))
                Else
                    ' Abandon2 only changes the label and hides the progress items. The form stays
                    ' open and nothing is installed.
                    LancerMiseAJourGraphique_Telechargement(AutoUpdate.tModeMaJ.Abandon2, -1, 0, Nothing, "", -1, -1)
                End If
                RemoveHandler monEnd.ProgressionTelechargement, AddressOf LancerMiseAJourGraphique_Telechargement
                RemoveHandler monEnd.ProgressionInstallation, AddressOf LancerMiseAJourGraphique_Installation
                RemoveHandler monEnd.FermerApplication, AddressOf Fermer
                RemoveHandler monEnd.ConnexionImpossible, AddressOf DefinirConnexionImpossible
                RemoveHandler monEnd.LancerMaintenance, AddressOf LancerMaintenance
                RemoveHandler monEnd.RefreshGridView, AddressOf MajGridTelechargement
            ElseIf monBatiC IsNot Nothing Then
                LancerMiseAJourGraphique_Telechargement(AutoUpdate.tModeMaJ.AvantInstallation, -1, 0, Nothing, "", -1, -1)
                AddHandler monBatiC.ProgressionTelechargement, AddressOf LancerMiseAJourGraphique_Telechargement
                AddHandler monBatiC.ProgressionInstallation, AddressOf LancerMiseAJourGraphique_Installation
                AddHandler monBatiC.FermerApplication, AddressOf Fermer
                AddHandler monBatiC.ConnexionImpossible, AddressOf DefinirConnexionImpossible
                AddHandler monBatiC.LancerMaintenance, AddressOf LancerMaintenance
                AddHandler monBatiC.RefreshGridView, AddressOf MajGridTelechargement
                ' Same flow as the type 0 branch but without unpacking type 3 archives, since
                ' monBatiC exists only when no type 0 updater was kept.
                If Me.Invoke(Function() monBatiC.FenetreInstallation.ShowDialog) = Windows.Forms.DialogResult.OK Then
                    Me.Invoke(Sub() monBatiC.Installer(True, True, False, False))
                Else
                    LancerMiseAJourGraphique_Telechargement(AutoUpdate.tModeMaJ.Abandon2, -1, 0, Nothing, "", -1, -1)
                End If
                RemoveHandler monBatiC.ProgressionTelechargement, AddressOf LancerMiseAJourGraphique_Telechargement
                RemoveHandler monBatiC.ProgressionInstallation, AddressOf LancerMiseAJourGraphique_Installation
                RemoveHandler monBatiC.FermerApplication, AddressOf Fermer
                RemoveHandler monBatiC.ConnexionImpossible, AddressOf DefinirConnexionImpossible
                RemoveHandler monBatiC.LancerMaintenance, AddressOf LancerMaintenance
                RemoveHandler monBatiC.RefreshGridView, AddressOf MajGridTelechargement
            ElseIf ListInstallBatic.Count > 0 Then
                ' Only type 3 files remain. The window of the last processed row's updater is
                ' reused, and its m_Besoin_Fermeture_Appli flag is set to False before it is
                ' shown.
                LancerMiseAJourGraphique_Telechargement(AutoUpdate.tModeMaJ.AvantInstallation, -1, 0, Nothing, "", -1, -1)
                m_MaJ_Automatique.FenetreInstallation.m_Besoin_Fermeture_Appli = False
                If Me.Invoke(Function() m_MaJ_Automatique.FenetreInstallation.ShowDialog) = Windows.Forms.DialogResult.OK Then
                    Installer_Batic(ListInstallBatic)
                    ' A success message is shown on the UI thread once the archives are processed.
                    ' Installer_Batic reports its own errors and does not return a result here.
                    Me.Invoke(Sub() DevExpress.XtraEditors.XtraMessageBox.Show("L'installation s'est terminée avec succès.", "Mises à jour TALSAVAN", MessageBoxButtons.OK, MessageBoxIcon.Information))
                Else
                    LancerMiseAJourGraphique_Telechargement(AutoUpdate.tModeMaJ.Abandon2, -1, 0, Nothing, "", -1, -1)
                End If
                ' Fermeture du package service si tel est le cas.
                If m_MaJ_Automatique IsNot Nothing AndAlso m_MaJ_Automatique.isRunning Then
                    m_MaJ_Automatique.Abandonner(True)
                End If
                ' Quitter reaches MettreAJour_Installation, which sets bln_Close_Appele and closes
                ' the form.
                LancerMiseAJourGraphique_Installation(AutoUpdate.tModeMaJ.Quitter)
            End If

        Catch ex As System.Exception
            ' Any exception ends the whole run. Rows already processed keep their state icons, and
            ' the form stays in download mode.
            MessageErreur(ex.Message, MSG_TITLE, "Telecharger", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Processus d'installation BATIC
    ''' </summary>
    ''' <param name="ListInstallBatic"></param>
    ''' <remarks></remarks>
    Private Sub Installer_Batic(ByVal ListInstallBatic As List(Of tResultatUpdate))
        ' For each collected entry with a non-empty path: the archive must exist and
        ' DecompresseZip must return True. The archive is then deleted and the version is recorded
        ' in the fixed config file of the install folder.
        Try
            For Each oBatic As tResultatUpdate In ListInstallBatic
                If oBatic.str_Fichier_Update <> "" Then
                    ' If the archive is missing or unpacking fails, nothing is written for that
                    ' entry and the archive stays on disk.
                    If IO.File.Exists(oBatic.str_Fichier_Update) AndAlso
                                                 DecompresseZip(oBatic.str_Fichier_Update,
                                                 oBatic.Dossier_Installation, "ZIP_PASSWORD_PLACEHOLDER") Then
                        ' The archive is deleted before the config is written. If the config step
                        ' then throws, the Catch also skips every remaining entry.
                        IO.File.Delete(oBatic.str_Fichier_Update)

                        Dim Versionconfig As New XmlDocument
                        Dim blnLoadOK As Boolean = False

                        ' When the config file exists, the entry is updated or appended. Otherwise
                        ' a new document is written with one LOT.
                        If IO.File.Exists(Path.Combine(oBatic.Dossier_Installation, "MaJ_BatiC_12.config")) Then

                            Versionconfig.Load(Path.Combine(oBatic.Dossier_Installation, "MaJ_BatiC_12.config"))

                            ' Selects LOT elements whose FichierOrigine child equals the entry's
                            ' origin name. The name sits inside double quotes as it is, so a name
                            ' containing a double quote makes the expression invalid and throws.
                            Dim oFic As XmlNodeList = Versionconfig.DocumentElement.SelectNodes("LOT[FichierOrigine=""" & oBatic.FichierOrigine & """]")
                            ' Only a single match is updated. Zero or several matches leave
                            ' blnLoadOK False, and a new LOT is then appended.
                            If oFic.Count = 1 Then

                                blnLoadOK = True
                                ' Only NumeroVersion is rewritten in the matching LOT. Element
                                ' names are lower-cased before the comparison, so their case in
                                ' the file does not matter.
                                For Each oXmlMonfichier As XmlNode In oFic(0).ChildNodes
                                    Dim Element As String = oXmlMonfichier.Name.ToLower

                                    'Lecture du libellé & de la version
                                    Select Case Element

                                        Case "numeroversion"
                                            oXmlMonfichier.InnerText = oBatic.Version_Appli_Update.ToString

                                    End Select
                                Next
                            End If

                            ' Si pas de node correspondant au catalogue, on ajoute ce catalogue !
                            If Not blnLoadOK Then
                                ' The new LOT is a clone of the root's first child, so it keeps
                                ' that element's structure and the values it does not rewrite,
                                ' such as DateMaJ and NomFichier. If the root has no child, Clone
                                ' fails and the Catch stops the run.
                                Dim oNewNode As XmlNode
                                oNewNode = Versionconfig.DocumentElement.FirstChild.Clone
                                For Each oXmlMonfichier As XmlNode In oNewNode.ChildNodes
                                    Dim Element As String = oXmlMonfichier.Name.ToLower

                                    'Lecture du libellé & de la version
                                    Select Case Element
                                        ' Libelle, NumeroVersion and FichierOrigine are set from
                                        ' the entry. Any other child keeps the cloned value.
                                        Case "libelle"
                                            oXmlMonfichier.InnerText = oBatic.Nom_Appli_Update
                                        Case "numeroversion"
                                            oXmlMonfichier.InnerText = oBatic.Version_Appli_Update.ToString
                                        Case "fichierorigine"
                                            oXmlMonfichier.InnerText = oBatic.FichierOrigine
                                    End Select
                                Next

                                ' Appended after the existing LOT elements. Later lookups find it
                                ' by its FichierOrigine text.
                                Versionconfig.DocumentElement.AppendChild(oNewNode)

                            End If

                            ' Saved in both the update and the append cases, overwriting the file
                            ' in place.
                            Versionconfig.Save(Path.Combine(oBatic.Dossier_Installation, "MaJ_BatiC_12.config"))
                            Versionconfig = Nothing
                        Else
                            ' No config yet: a new document with one LOT is built, with DateMaJ
                            ' and NomFichier left empty. Values are joined in as raw text, so a
                            ' name containing & or < makes LoadXml throw.
                            Versionconfig.LoadXml("<VersionConfig>" &
                                                           "<LOT>" &
                                                               "<Libelle>" & oBatic.Nom_Appli_Update & "</Libelle>" &
                                                               "<NumeroVersion>" & oBatic.Version_Appli_Update.ToString & "</NumeroVersion>" &
                                                               "<DateMaJ>" & "</DateMaJ>" &
                                                               "<NomFichier>" & "</NomFichier>" &
                                                               "<FichierOrigine>" & oBatic.FichierOrigine & "</FichierOrigine>" &
                                                           "</LOT>" &
                                                       "</VersionConfig>")
                            Versionconfig.Save(Path.Combine(oBatic.Dossier_Installation, "MaJ_BatiC_12.config"))
                            Versionconfig = Nothing
                        End If

                    End If
                End If
            Next

        Catch ex As System.Exception
            ' One message for the first failure. Entries after it are not processed.
            MessageErreur(ex.Message, MSG_TITLE, "Installer_Batic", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Evènement de Mise à jour de la progressbar pour le téléchargement
    ''' </summary>
    ''' <param name="mode">Mode d'affichage
    ''' </param>
    ''' <param name="Avancement">Avancement
    ''' </param>
    ''' <param name="Vitesse">Vitesse
    ''' </param>
    ''' <param name="Erreur">Erreur
    ''' </param>
    ''' <param name="NomFichier">Nom du fichier lors du téléchargement
    ''' </param>
    ''' <remarks></remarks>
    Private Sub MettreAJour_Telechargement(ByVal mode As AutoUpdate.tModeMaJ, ByVal Avancement As Integer, ByVal Vitesse As Long, ByVal Erreur As Exception, ByVal NomFichier As String, ByVal TailleFcihier As Long, ByVal taillerealisee As Long)
        ' Runs on the UI thread as the target of ProgressBarUpdateInterface_Telechargement, which
        ' LancerMiseAJourGraphique_Telechargement invokes. Each mode sets buttons, labels, title,
        ' taskbar and tray menu for one phase. Exceptions are swallowed so a display error never
        ' reaches the updater.
        Try
            Select Case mode
                ' Abandon2 and AvantInstallation change only the label and hide layout items 2, 3
                ' and 4. Buttons and the progress bar keep their state.
                Case AutoUpdate.tModeMaJ.Abandon2
                    lbl_ActionEnCours.Text = "Installation annulée"
                    LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                Case AutoUpdate.tModeMaJ.AvantInstallation
                    lbl_ActionEnCours.Text = "Installation en cours ..."
                    LayoutControlItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    LayoutControlItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
                    LayoutControlItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never

                ' Initialisation resets the start time, the previous time and the pause total,
                ' puts the bar at 0 of 100, and shows the total size passed in TailleFcihier.
                Case AutoUpdate.tModeMaJ.Initialisation
                    btn_TelechargerInstaller.Enabled = False
                    btn_Options.Enabled = False
                    btn_Maintenance.Enabled = False
                    btn_Annuler.Enabled = True
                    maDateDebut = Now
                    maDatePrecedente = maDateDebut
                    lbl_ActionEnCours.Text = "Initialisation du téléchargement en cours"
                    MonProgressBar.EditValue = 0
                    MonProgressBar.Properties.Maximum = 100
                    Me.Text = "0 % - Mise à jour TALSAVAN"
                    lbl_TailleFichier.Text = "Taille du fichier (" & TransformeTaille(TailleFcihier) & ")"
                    lbl_TailleFichier.Visible = True
                    lbl_EstimationTemps.Text = ""
                    ' Taskbar progress is set only when the form has a taskbar button.
                    If Me.ShowInTaskbar Then TaskbarManager.Instance.SetProgressValue(0, 100)
                    maDureeArret = 0

                    ' During a download the tray "start" item is disabled, while "stop" and
                    ' "pause" are enabled with the pause caption reset.
                    NotifyIcon_Demarrer.Enabled = False
                    NotifyItem_Arreter.Enabled = True
                    NotifyItem_MettreEnPause.Enabled = True
                    NotifyItem_MettreEnPause.Text = "Mettre en pause"


                Case AutoUpdate.tModeMaJ.Avancement

                    lbl_EstimationTemps.Visible = True

                    ' Remaining seconds = (total - done) / speed. For example, 10485760 total,
                    ' 5242880 done at 524288 B/s gives 10 s, shown next to "(512 Ko/s)". A speed
                    ' of 0 makes CInt overflow, and the Catch then drops this whole update.
                    Dim maChaineTemps As String = ConvertireEnHeure(CInt((TailleFcihier - taillerealisee) / Vitesse))
                    ' Speed in kilobytes with two decimals, rounding halves to even.
                    Dim maChaineVitesse As String = "(" & Math.Round(Vitesse / 1024, 2, MidpointRounding.ToEven) & " Ko/s)"

                    lbl_EstimationTemps.Text = "Estimation du temps restant : " & maChaineTemps & " " & maChaineVitesse
                    lbl_ActionEnCours.Text = "Téléchargement du fichier ...\" & NomFichier


                    ' Avancement is a percentage, matching the bar maximum of 100 set at
                    ' Initialisation, and it is reused for the title and the taskbar.
                    MonProgressBar.EditValue = Avancement
                    MonProgressBar.Refresh()
                    Me.Text = Avancement & " % - Mise à jour TALSAVAN"

                    ' The taskbar state is set back to Normal on every tick, so a paused or error
                    ' state left on the taskbar button is cleared as progress resumes.
                    If Me.ShowInTaskbar Then
                        TaskbarManager.Instance.SetProgressState(TaskbarProgressBarState.Normal)
                        TaskbarManager.Instance.SetProgressValue(Avancement, 100)
                    End If
                ' CopieMaj calls Refresh on both labels to force a repaint before the copy
                ' continues.
                Case AutoUpdate.tModeMaJ.CopieMaj
                    lbl_ActionEnCours.Text = "Copie du fichier dans le dossier des mises à jour"
                    lbl_EstimationTemps.Text = "Copie en cours ..."
                    lbl_ActionEnCours.Refresh()
                    lbl_EstimationTemps.Refresh()
                ' Fin re-enables the start, options and maintenance buttons, fills the bar to its
                ' maximum and sets the taskbar to 100 %.
                Case AutoUpdate.tModeMaJ.Fin
                    btn_TelechargerInstaller.Enabled = True
                    btn_Options.Enabled = True
                    btn_Maintenance.Enabled = True
                    btn_Annuler.Enabled = False
                    lbl_ActionEnCours.Text = "Téléchargement du fichier terminé"
                    lbl_EstimationTemps.Text = "Estimation du temps restant : Terminé"
                    MonProgressBar.EditValue = MonProgressBar.Properties.Maximum
                    MonProgressBar.Refresh()
                    Me.Text = "Téléchargement terminé - Mise à jour TALSAVAN"
                    If Me.ShowInTaskbar Then TaskbarManager.Instance.SetProgressValue(100, 100)

                ' Abandon leaves only the download button enabled, shows any error message as the
                ' label's tooltip and re-enables the tray "start" item.
                Case AutoUpdate.tModeMaJ.Abandon
                    btn_TelechargerInstaller.Enabled = True
                    btn_Options.Enabled = False
                    btn_Maintenance.Enabled = False
                    btn_Annuler.Enabled = False
                    lbl_TailleFichier.Visible = False
                    lbl_ActionEnCours.Text = "Téléchargement du fichier annulé"
                    If Not (Erreur Is Nothing) Then lbl_ActionEnCours.ToolTip = Erreur.Message
                    lbl_EstimationTemps.Visible = False
                    MonProgressBar.EditValue = 0
                    Me.Text = "Téléchargement annulé - Mise à jour TALSAVAN"
                    If Me.ShowInTaskbar Then TaskbarManager.Instance.SetProgressValue(0, 100)
                    NotifyIcon_Demarrer.Enabled = True
                    NotifyItem_Arreter.Enabled = False
                    NotifyItem_MettreEnPause.Enabled = False
                    NotifyItem_MettreEnPause.Text = "Mettre en pause"

                ' Pause changes only the estimate label. Bar, buttons and taskbar keep their last
                ' values.
                Case AutoUpdate.tModeMaJ.Pause
                    lbl_EstimationTemps.Text = "Téléchargement en pause"

                ' Erreur disables the download button but enables options and maintenance. The
                ' error message goes to the label's tooltip.
                Case AutoUpdate.tModeMaJ.Erreur
                    btn_TelechargerInstaller.Enabled = False
                    btn_Options.Enabled = True
                    btn_Maintenance.Enabled = True
                    btn_Annuler.Enabled = False
                    lbl_TailleFichier.Visible = False
                    lbl_ActionEnCours.Text = "Erreur lors du téléchargement."
                    If Not (Erreur Is Nothing) Then lbl_ActionEnCours.ToolTip = Erreur.Message
                    lbl_EstimationTemps.Visible = False
                    MonProgressBar.EditValue = 0
                    Me.Text = "Erreur du réléchargement - Mise à jour TALSAVAN"
                    If Me.ShowInTaskbar Then TaskbarManager.Instance.SetProgressValue(0, 100)
                    NotifyIcon_Demarrer.Enabled = True
                    NotifyItem_Arreter.Enabled = False
                    NotifyItem_MettreEnPause.Enabled = False
                    NotifyItem_MettreEnPause.Text = "Mettre en pause"
            End Select

        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lancement de la mise à jour de la progressbar lors du téléchargement de la version
    ''' </summary>
    ''' <param name="monMode">Mode d'affichage
    ''' </param>
    ''' <param name="Avancement">Avancement
    ''' </param>
    ''' <param name="lngtaille">Vitesse
    ''' </param>
    ''' <param name="Erreur">Erreur</param>
    ''' <remarks></remarks>
    Private Sub LancerMiseAJourGraphique_Telechargement(ByVal monMode As AutoUpdate.tModeMaJ, ByVal Avancement As Integer, ByVal lngTaille As Long, ByVal Erreur As Exception, ByVal NomFichier As String, ByVal Taillefichier As Long, ByVal TailleRealisee As Long)
        ' Handler for ProgressionTelechargement, also called directly by Telecharger. Me.Invoke
        ' blocks the calling thread until MettreAJour_Telechargement has run, so events are shown
        ' in the order they are raised. The delegate field must already be set by Telecharger.
        Me.Invoke(ProgressBarUpdateInterface_Telechargement, monMode, Avancement, lngTaille, Erreur, NomFichier, Taillefichier, TailleRealisee)
    End Sub

    'Déclaration de la procédure.
    Public Delegate Sub SubMajGridTelechargement(Indexrow As Integer, value As Integer)
    ''' <summary>
    ''' Assigned in Telecharger before any row is processed.
    ''' </summary>
    Public myDelegate_SubMajGridTelechargement As SubMajGridTelechargement
    ''' <summary>
    ''' Sets a row's EtatTelechargement: 0 idle, 1 running, 2 paused, 3 done, as drawn by
    ''' CustomUnboundColumnData.
    ''' </summary>
    Private Sub MajGridTelechargement(Indexrow As Integer, value As Integer)
        Try
            ' Ajout de ce test pour une utilisation de deux flux (processus terminés) l'un après l'autre. En effet, 
            ' Le second processus de maj utilise le même ui du processus précédent et ce delegate.
            If Me.InvokeRequired Then
                ' From a worker thread the call re-enters itself on the UI thread and returns only
                ' after that run finishes.
                Me.Invoke(myDelegate_SubMajGridTelechargement, Indexrow, value)
            Else
                ' An index of -1 or below changes no row and only refreshes the grid and form.
                If Indexrow > -1 Then
                    GridViewMAJ.GetDataRow(Indexrow)("EtatTelechargement") = value
                    GridViewMAJ.RefreshRow(Indexrow)
                End If
                ' RefreshData re-evaluates the active filter and the unbound icon column, so icon
                ' changes appear at once.
                GridViewMAJ.RefreshData()
                Me.Refresh()
            End If
        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' Evènement de mise à jour de la progressbar pour l'installation de la nouvelle version
    ''' </summary>
    ''' <param name="monMode">Mode d'affichage
    ''' </param>
    ''' <remarks></remarks>
    Private Sub MettreAJour_Installation(ByVal monMode As AutoUpdate.tModeMaJ)
        ' Runs on the UI thread through LancerMiseAJourGraphique_Installation. Exceptions are
        ' swallowed here too.
        Try
            Select Case monMode
                ' Initialisation resets the start and previous times, puts the bar at 0 of 100 and
                ' hides the size label.
                Case AutoUpdate.tModeMaJ.Initialisation
                    btn_Annuler.Enabled = False
                    btn_TelechargerInstaller.Enabled = False
                    btn_Annuler.Enabled = True
                    maDateDebut = Now
                    maDatePrecedente = maDateDebut
                    lbl_ActionEnCours.Text = "Initialisation de l'installation"
                    MonProgressBar.EditValue = 0
                    MonProgressBar.Properties.Maximum = 100
                    Me.Text = "0 % - Mise à jour TALSAVAN"
                    lbl_TailleFichier.Visible = False

                    If Me.ShowInTaskbar Then TaskbarManager.Instance.SetProgressValue(0, 100)

                Case AutoUpdate.tModeMaJ.Avancement
                    btn_Annuler.Enabled = True

                Case AutoUpdate.tModeMaJ.Abandon
                    ' Test si installation en cours. Si oui on ne fait rien. On laisse la possibilité à l'utilisateur de laisser sa mise à jour s'installer
                    ' Son avancement venant de AutoUpdate. On attend donc qu'il soit finalisé avec succès...
                    If m_MaJ_Automatique.Abandonner(True) Then
                        ' When Abandonner(True) returns True, both flags are set so FormClosing
                        ' lets this close go through without testing the updater again.
                        m_blnForcerFermeture = True
                        bln_Close_Appele = True
                        Me.Close()
                    Else
                        ' Test du type de téléchargement pour repasser à l'install strict 
                        ' (pause pouvant venir après une demande d'install)
                        m_MaJ_Automatique.Installer(True, GridViewMAJ.GetFocusedRowCellValue("Local"), False, False)
                    End If
                ' Quitter marks the close as requested by the code. FormClosing still stops a
                ' download that is running and not yet installing.
                Case AutoUpdate.tModeMaJ.Quitter
                    bln_Close_Appele = True
                    Me.Close()
            End Select

        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Lancement de la mise à jour de la progressbar lors de l'installation de la version
    ''' </summary>
    ''' <param name="monMode">Mode d'affichage</param>
    ''' <remarks></remarks>
    Private Sub LancerMiseAJourGraphique_Installation(ByVal monMode As AutoUpdate.tModeMaJ)
        ' Handler for ProgressionInstallation. Invoke blocks until MettreAJour_Installation has
        ' run, and the delegate field must be set by Telecharger.
        Me.Invoke(ProgressBarUpdateInterface_Installation, monMode)
    End Sub

#End Region

    ''' <summary>
    ''' Evènement de Définition d'erreur de connexion 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DefinirConnexionImpossible()
        ' Handler for the updater's ConnexionImpossible event. ErreurConnexionServeur points to
        ' ConnexionImpossible, which is run on the UI thread.
        Me.Invoke(ErreurConnexionServeur)
    End Sub

    ''' <summary>
    ''' Evènement ConnexionImpossible
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ConnexionImpossible()
        Try
            ' Cancel is disabled and download re-enabled so the user can retry after checking the
            ' connection settings.
            btn_Annuler.Enabled = False
            btn_TelechargerInstaller.Enabled = True
            ' The message uses the global application name rather than the row being downloaded.
            lbl_ActionEnCours.Text = "Impossible de télécharger la nouvelle version de " & g_str_Name_Appli & ". Vérifiez vos paramétres de connexion et réessayez."
            Me.Text = "Mise à jour TALSAVAN"
        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "ConnexionImpossible", MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Evènement Annuler
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Annuler(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        Try
            ' In selection mode nothing runs, so the form just closes. In download mode the
            ' updater is asked to stop with Abandonner(False), and the form closes, forced, only
            ' if that returns True.
            If m_ModeAfficher Then
                Me.Close()
            Else
                ' Before the first download m_MaJ_Automatique is Nothing, and the click then does
                ' nothing.
                If m_MaJ_Automatique IsNot Nothing Then
                    If m_MaJ_Automatique.Abandonner(False) Then
                        m_blnForcerFermeture = True
                        Me.Close()
                    End If
                End If
            End If
        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "Annuler", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Evènement de lancement du téléchargement
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Telecharger_Click(sender As Object, e As EventArgs) Handles btn_TelechargerInstaller.Click
        Try
            ' Same path as the tray "start" item. Nothing happens when no row is checked.
            LancerTelechargement()

        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "Telecharger_Click", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' évènement de click sur la baloon tip de la notifyicon
    '''</summary>
    Private Sub MonNotifyIcon_BalloonTipClicked(ByVal sender As Object, ByVal e As EventArgs)
        ' Restores the window from the minimized state. Focus is not changed here, unlike the tray
        ' "open" item.
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Evènement de double click sur l'icone de la notifyicon
    '''</summary>
    Private Sub MonNotifyIcon_MouseDoubleClick(ByVal sender As Object,
                        ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Same restore as the balloon click.
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
    End Sub

    Private Sub NotifyIcon_Demarrer_Click(sender As Object, e As EventArgs) Handles NotifyIcon_Demarrer.Click
        ' The tray "start" item shares LancerTelechargement with the download button.
        LancerTelechargement()
    End Sub

    Private Sub NotifyItem_Arreter_Click(sender As Object, e As EventArgs) Handles NotifyItem_Arreter.Click
        ' Asks the current updater to stop without forcing. It requires that a download has
        ' already created m_MaJ_Automatique.
        m_MaJ_Automatique.Abandonner(False)
    End Sub

    Private Sub NotifyItem_Ouvrir_Click(sender As Object, e As EventArgs) Handles NotifyItem_Ouvrir.Click
        ' Restores the window and then gives it focus.
        Me.WindowState = FormWindowState.Normal
        Me.Focus()
    End Sub

    Private Sub NotifyItem_Quitter_Click(sender As Object, e As EventArgs) Handles NotifyItem_Quitter.Click
        ' Flags the close as code-requested, so FormClosing treats it like a user close and stops
        ' a running download first.
        bln_Close_Appele = True
        Me.Close()
    End Sub


    Private Sub OuvrirOptions(sender As Object, e As EventArgs) Handles btn_Options.Click
        Using frm As New frm_Options
            ' After the options dialog returns OK, this form reports Retry to its caller and
            ' closes. Any other result leaves it open.
            If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                Me.DialogResult = Windows.Forms.DialogResult.Retry
                Me.Close()
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Lancement du téléchargement
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LancerTelechargement()
        Try
            ' Starts only when at least one row is checked. The layout switches to download mode,
            ' which activates the filter, before the thread starts, so Telecharger reads the
            ' filtered row count.
            If selection.SelectedCount > 0 Then
                ModeAfficher = False
                ' Both start controls are disabled before the thread starts, so a second click
                ' cannot start a second worker.
                btn_TelechargerInstaller.Enabled = False
                NotifyIcon_Demarrer.Enabled = False
                ' Thread objects are foreground by default, so this one keeps the process alive
                ' until Telecharger returns.
                m_MonThreadTelechargement = New Thread(AddressOf Me.Telecharger)
                m_MonThreadTelechargement.Start()
            End If
        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "LancerTelechargement", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lancement de la maintenance
    '''</summary>
    Private Sub LancerMaintenance()
        Try
            ' The maintenance executable is looked up in the install folder and started with the
            ' argument "Update". This is skipped for the optiBase variant or when the file is
            ' missing. Process.Start does not wait for it to finish.
            Dim monFichierTelechargeApresUpdate As String = Path.Combine(g_DossierInstallation, "Maintenance_ValneNia.exe")
            If g_TypeLogiciel <> tVariante.optiBase AndAlso _
                                              IO.File.Exists(monFichierTelechargeApresUpdate) Then
                Process.Start(monFichierTelechargeApresUpdate, "Update")
            End If

        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "LancerMaintenance", MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fonction vérifiant le fichier sur le serveur
    ''' </summary>
    ''' <param name="UrlFic">Adresse HTTP du fichier sur le serveur
    ''' </param>
    ''' <returns>True si le fichier web existe, False sinon
    ''' </returns>
    ''' <remarks></remarks>
    Private Function FichierWebExiste(ByVal UrlFic As String) As Boolean
        ' Sends a HEAD request with a 15-second timeout and returns True only on a 200 status. Any
        ' exception, such as a timeout or a 404 raised as a WebException, returns False, and the
        ' response is closed on every path.
        Dim response As HttpWebResponse = Nothing
        Try
            Dim webrequest As HttpWebRequest = DirectCast(HttpWebRequest.Create(UrlFic), HttpWebRequest)

            If g_UseProxy Then
                Dim proxy As WebProxy = CreateProxy()
                ' Uses the configured proxy only when CreateProxy returns one. Otherwise the
                ' request keeps its default proxy.
                If proxy Is Nothing = False Then
                    webrequest.Proxy = proxy
                End If
            End If

            ' Timeout is in milliseconds and bounds each server check made during InitGrid.
            webrequest.Timeout = 15000
            webrequest.Method = "HEAD"
            response = DirectCast(webrequest.GetResponse(), HttpWebResponse)
            ' Any status other than 200 that does not throw, such as 204, also counts as absent.
            If response.StatusCode = HttpStatusCode.OK Then
                response.Close()
                Return True
            Else
                response.Close()
                Return False
            End If
        Catch exWeb As WebException
            If response IsNot Nothing Then
                response.Close()
            End If
            Return False
        Catch
            If response IsNot Nothing Then
                response.Close()
            End If
            Return False
        End Try
    End Function


    Private Sub gridview_CheckedChanged()
        Try
            ' Handler for selection.CheckedChanged, also called at the end of InitGrid. With two
            ' rows ticked the button reads "Télécharger (2)". With none ticked it is disabled.
            If selection.SelectedCount > 0 Then
                btn_TelechargerInstaller.Enabled = True
                btn_TelechargerInstaller.Text = "Télécharger" & " (" & selection.SelectedCount & ")"
            Else
                btn_TelechargerInstaller.Enabled = False
                btn_TelechargerInstaller.Text = "Télécharger"
            End If
            If GridViewMAJ.RowCount > 0 Then
                ' The check state is copied into each row's CheckTelecharger. The download filter
                ' and Telecharger both read that column, not the selection object.
                For i = 0 To GridViewMAJ.RowCount - 1
                    GridViewMAJ.GetDataRow(i)("CheckTelecharger") = selection.IsRowSelected(i)
                Next
            End If

        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fonction vérifiant les droits de mise à jour
    ''' </summary>
    ''' <param name="Logicel">Logiciel 
    ''' </param>
    ''' <returns>
    ''' </returns>
    ''' <remarks></remarks>
    Friend Function PossedeMaintenancepourCeLogiciel(ByVal Logicel As tLogiciel) As Boolean
        ' Returns False when the rights check forbids any download. Otherwise it tests the flag
        ' that matches the software type. For example, a Maintenance value holding only
        ' tMaintenance.Batic gives True for tLogiciel.BatiC and False for tLogiciel.BimEstim.
        Try
            Dim blnPossedeMaintenanceLogiciel As Boolean = False
            If maVerification.PeutTelecharger Then
                Select Case Logicel
                    ' Several software types share one flag: ValneNia with Maintenance, and
                    ' MultiDoc with AideMultidoc. A type not listed here returns False.
                    Case tLogiciel.ValneNia, tLogiciel.Maintenance
                        If (maVerification.Maintenance And tMaintenance.ValneNia) = tMaintenance.ValneNia Then
                            blnPossedeMaintenanceLogiciel = True
                        Else
                            blnPossedeMaintenanceLogiciel = False
                        End If
                    Case tLogiciel.MultiDoc, tLogiciel.AideMultidoc
                        If (maVerification.Maintenance And tMaintenance.MultiDoc) = tMaintenance.MultiDoc Then
                            blnPossedeMaintenanceLogiciel = True
                        Else
                            blnPossedeMaintenanceLogiciel = False
                        End If
                    Case tLogiciel.BatiC
                        If (maVerification.Maintenance And tMaintenance.Batic) = tMaintenance.Batic Then
                            blnPossedeMaintenanceLogiciel = True
                        Else
                            blnPossedeMaintenanceLogiciel = False
                        End If
                    Case tLogiciel.BimEstim
                        If (maVerification.Maintenance And tMaintenance.Bimestim) = tMaintenance.Bimestim Then
                            blnPossedeMaintenanceLogiciel = True
                        Else
                            blnPossedeMaintenanceLogiciel = False
                        End If
                End Select
                ' Any exception while reading the rights also returns False, so the row then
                ' cannot be ticked.
                Return blnPossedeMaintenanceLogiciel
            Else
                Return False
            End If


        Catch ex As System.Exception
            Return False
        End Try
    End Function

#Region "Gestion de grid view MAJ"
    ''' <summary>
    ''' Created in InitGrid. Before that it is Nothing, which ModeAfficher guards against.
    ''' </summary>
    Dim selection As GridCheckMarksSelection
    ''' <summary>
    ''' True while InitGrid fills the table. It stops FocusedRowChanged from loading release notes
    ''' for half-built rows.
    ''' </summary>
    Dim Remplissageencours As Boolean = True

    Private Sub InitGrid()
        Try
            ' Set again here so a second call also blocks FocusedRowChanged until the Finally
            ' block.
            Remplissageencours = True
            ' A button edit with no buttons and no text editing. CustomRowCellEdit puts it in the
            ' check cells of rows without maintenance, so those rows cannot be ticked.
            emptyEditor = New RepositoryItemButtonEdit()
            emptyEditor.Buttons.Clear()
            emptyEditor.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
            GridControl1.RepositoryItems.Add(emptyEditor)

            ' GridCheckMarksSelection adds the check column to GridViewMAJ and raises
            ' CheckedChanged when ticks change.
            selection = New GridCheckMarksSelection(GridViewMAJ)
            selection.CheckMarkColumn.Caption = "A Télécharger"
            AddHandler selection.CheckedChanged, AddressOf gridview_CheckedChanged
            selection.CheckMarkColumn.VisibleIndex = 0
            selection.CheckMarkColumn.Width = 30
            selection.CheckMarkColumn.OptionsColumn.FixedWidth = True
            ' Check column first, then origin and name. ModeAfficher later swaps index 0 with the
            ' state column.
            GridColumnOrigine.VisibleIndex = 1
            GridColumnNom.VisibleIndex = 2


            Dim datatable As New System.Data.DataTable
            ' Columns without a type hold strings. TypeLogiciel stores the integer as text, which
            ' is why other methods read it with CInt.
            datatable.Columns.Add("Logiciel")
            datatable.Columns.Add("Version")
            datatable.Columns.Add("Taille")
            datatable.Columns.Add("TailleLong")
            datatable.Columns.Add("Maintenance", GetType(Boolean))
            datatable.Columns.Add("TypeLogiciel")
            datatable.Columns.Add("UrlFichier")
            datatable.Columns.Add("Fichier_Update")
            datatable.Columns.Add("Date", GetType(Date))
            datatable.Columns.Add("EtatTelechargement", GetType(Integer))
            datatable.Columns.Add("CheckTelecharger", GetType(Boolean))
            datatable.Columns.Add("DossierInstallation")
            datatable.Columns.Add("Version_Fichier_Origine")
            datatable.Columns.Add("Fichier_Origine")
            datatable.Columns.Add("VersionBase")
            datatable.Columns.Add("Local", GetType(Boolean))

            ' A Nothing list leaves the table empty, and the grid then draws the "empty list"
            ' text.
            If m_lst_MAJ_Dispo IsNot Nothing Then

                For Each oResult As tResultatUpdate In m_lst_MAJ_Dispo

                    ' The folder segment is "/" or, for tLogiciel.BatiC, an extra sub-folder. It
                    ' is used in both the existence check and the stored web address.
                    Dim MyDossier As String = "/"
                    If oResult.Type_Appli = tLogiciel.BatiC Then MyDossier = MyDossier & "BATIC/"

                    ' A row is kept when any one holds: help type, web check skipped, local file,
                    ' or a successful HEAD request. Otherwise, for example a web update whose file
                    ' is missing on the server, the update is silently left out.
                    If oResult.Type_Appli = tLogiciel.AideMultidoc OrElse
                                              g_PasserInterrogationWeb Or oResult.FichierLocal OrElse
                                              FichierWebExiste(My.Settings.SiteEditeurLogiciels & "/2015/downloads" & MyDossier & oResult.str_Fichier_Update) Then

                        Dim NewLigne As DataRow = datatable.NewRow

                        NewLigne("Local") = oResult.FichierLocal
                        NewLigne("Logiciel") = oResult.Nom_Appli_Update
                        NewLigne("Version") = oResult.Version_Appli_Update
                        NewLigne("Fichier_Update") = oResult.str_Fichier_Update
                        ' For local files UrlFichier holds the local path instead of a web
                        ' address.
                        If oResult.FichierLocal Then
                            NewLigne("UrlFichier") = oResult.str_Fichier_Update
                        Else
                            NewLigne("UrlFichier") = My.Settings.SiteEditeurLogiciels & "/2015/downloads" & MyDossier & oResult.str_Fichier_Update
                        End If

                        NewLigne("Date") = oResult.Date_Update

                        If oResult.FichierLocal Then
                            Dim fic As FileInfo
                            ' FileInfo.Length throws if the file is absent. The Catch then ends
                            ' the fill before DataSource is set.
                            fic = New FileInfo(oResult.str_Fichier_Update)
                            NewLigne("TailleLong") = fic.Length
                            ' A size of 0 is shown as "-" instead of a formatted size.
                            If CInt(NewLigne("TailleLong")) > 0 Then
                                NewLigne("Taille") = TransformeTaille(NewLigne("TailleLong"))
                            Else
                                NewLigne("Taille") = "-"
                            End If
                        Else
                            ' When web checks are skipped the size is 0, so the column shows "-".
                            If g_PasserInterrogationWeb Then
                                NewLigne("TailleLong") = 0
                            Else
                                NewLigne("TailleLong") = GetTailleFichierWebenLong(My.Settings.SiteEditeurLogiciels & "/2015/downloads" & MyDossier & oResult.str_Fichier_Update)
                            End If
                            If CInt(NewLigne("TailleLong")) > 0 Then
                                NewLigne("Taille") = TransformeTaille(NewLigne("TailleLong"))
                            Else
                                NewLigne("Taille") = "-"
                            End If
                        End If

                        NewLigne("TypeLogiciel") = CInt(oResult.Type_Appli)
                        ' Rows without maintenance get the empty editor and a blank check cell, so
                        ' they can never be downloaded.
                        NewLigne("Maintenance") = PossedeMaintenancepourCeLogiciel(oResult.Type_Appli)
                        NewLigne("DossierInstallation") = oResult.Dossier_Installation
                        NewLigne("Version_Fichier_Origine") = oResult.Version_Fichier_Origine.ToString
                        ' Every row starts idle and unchecked.
                        NewLigne("EtatTelechargement") = 0
                        NewLigne("CheckTelecharger") = False
                        NewLigne("Fichier_Origine") = oResult.FichierOrigine
                        NewLigne("VersionBase") = oResult.Version_Base_Update
                        datatable.Rows.Add(NewLigne)
                    End If
                Next
            End If

            GridControl1.DataSource = datatable

            ' The filter is set now but stays off until ModeAfficher(False) turns it on for the
            ' download.
            GridViewMAJ.ActiveFilterString = "Maintenance = True and CheckTelecharger = True"
            GridViewMAJ.ActiveFilterEnabled = False

            ' MoveFirst focuses the first row while Remplissageencours is still True, so
            ' FocusedRowChanged does nothing yet. The Finally block calls it after clearing the
            ' flag.
            GridViewMAJ.MoveFirst()
            ' Syncs the button caption and CheckTelecharger with the empty selection.
            gridview_CheckedChanged()
        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "InitGrid", MessageBoxIcon.Error)
        Finally
            Remplissageencours = False
            ' Called by hand with Nothing for the event args, which the handler does not read, so
            ' the first row's release notes load once filling is over.
            GridViewMAJ_FocusedRowChanged(GridViewMAJ, Nothing)
        End Try

    End Sub


    Private Sub GridViewMAJ_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridViewMAJ.CustomDrawCell
        ' Hides the check mark on rows without maintenance. Setting Handled stops the default
        ' drawing.
        If e.Column Is selection.CheckMarkColumn AndAlso GridViewMAJ.GetRowCellValue(e.RowHandle, "Maintenance") = False Then
            e.DisplayText = ""
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' If there are no matches found then draw 'No matches found' at the top of the GridView GridControl
    ''' </summary>
    Private Sub GridViewMAJ_CustomDrawEmptyForeground(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs) Handles GridViewMAJ.CustomDrawEmptyForeground
        ' Draws a text in the empty grid instead of leaving it blank.
        DrawNoMatchesFound(e, GridViewMAJ)
    End Sub


    Private Sub GridViewMAJ_CustomRowCellEdit(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.CustomRowCellEditEventArgs) Handles GridViewMAJ.CustomRowCellEdit
        ' Rows without maintenance get the editor that has no buttons and no text input.
        If e.Column Is selection.CheckMarkColumn AndAlso GridViewMAJ.GetRowCellValue(e.RowHandle, "Maintenance") = False Then
            e.RepositoryItem = emptyEditor
        End If
    End Sub
    ''' <summary>
    ''' Built in InitGrid and registered in the grid's repository items.
    ''' </summary>
    Dim emptyEditor As RepositoryItemButtonEdit


    Private Sub GridViewMAJ_CustomUnboundColumnData(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CustomColumnDataEventArgs) Handles GridViewMAJ.CustomUnboundColumnData
        Try
            ' Maps EtatTelechargement to images 0 to 3 of ImageCollection16. Any other value
            ' leaves the cell empty.
            If e.IsGetData AndAlso e.Column Is GridColumnEtatTelechargement Then

                Dim currentRow As System.Data.DataRowView = CType(e.Row, System.Data.DataRowView)
                Select Case currentRow("EtatTelechargement")
                    Case 0 ' Pas en cours
                        e.Value = ImageCollection16.Images(0)
                    Case 1 ' EN cours
                        e.Value = ImageCollection16.Images(1)
                    Case 2 ' en pause
                        e.Value = ImageCollection16.Images(2)
                    Case 3 ' Fini
                        e.Value = ImageCollection16.Images(3)
                End Select

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub GridViewMAJ_FocusedRowChanged(sender As Object, e As FocusedRowChangedEventArgs) Handles GridViewMAJ.FocusedRowChanged
        ' Skipped while InitGrid fills. Integer.MinValue is the invalid handle of an empty view.
        If Not Remplissageencours Then
            Try
                If GridViewMAJ.FocusedRowHandle <> Integer.MinValue Then
                    Select Case CType(GridViewMAJ.GetRowCellValue(GridViewMAJ.FocusedRowHandle, "TypeLogiciel"), tLogiciel)
                        Case tLogiciel.BatiC
                            HyperLinkEdit1.Enabled = True
                            ' For tLogiciel.BatiC rows the page name is the origin file with an
                            ' .xml extension, for example "lot.zip" becomes "lot.xml".
                            Dim myfichier As String = GridViewMAJ.GetRowCellValue(GridViewMAJ.FocusedRowHandle, "Fichier_Origine")
                            myfichier = Path.ChangeExtension(myfichier, "xml")

                            WebBrowser_PatchNote.Url = New Uri(My.Settings.SiteEditeurLogiciels & "/2015/doc_logiciel/APropos/BatiC/" & myfichier, UriKind.Absolute)
                        Case tLogiciel.MultiDoc
                            ' Local MultiDoc updates get a blank page and a disabled link. Web
                            ' ones get the shared history page.
                            If GridViewMAJ.GetRowCellValue(GridViewMAJ.FocusedRowHandle, "Local") = True Then
                                HyperLinkEdit1.Enabled = False
                                WebBrowser_PatchNote.Url = New Uri("about:blank")
                            Else
                                HyperLinkEdit1.Enabled = True
                                WebBrowser_PatchNote.Url = New Uri(My.Settings.SiteEditeurLogiciels & "/2015/doc_logiciel/APropos/MultiDoc12/Historique.xml", UriKind.Absolute)
                            End If
                        Case tLogiciel.AideMultidoc

                            ' Help updates have no release notes, so the link is disabled and the
                            ' page blanked.
                            HyperLinkEdit1.Enabled = False
                            WebBrowser_PatchNote.Url = New Uri("about:blank")

                        Case tLogiciel.ValneNia, tLogiciel.Maintenance
                            HyperLinkEdit1.Enabled = True
                            WebBrowser_PatchNote.Url = New Uri(My.Settings.SiteEditeurLogiciels & "/2015/doc_logiciel/APropos/ValneNia5/Historique.xml", UriKind.Absolute)
                        Case tLogiciel.BimEstim
                            HyperLinkEdit1.Enabled = True
                            WebBrowser_PatchNote.Url = New Uri(My.Settings.SiteEditeurLogiciels & "/2015/doc_logiciel/APropos/BimEstim2/Historique.xml", UriKind.Absolute)

                    End Select
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub DrawNoMatchesFound(ByVal e As DevExpress.XtraGrid.Views.Base.CustomDrawEventArgs, ByVal gridviewsender As DevExpress.XtraGrid.Views.Grid.GridView)
        Dim NoMatchesFoundText As String = ""
        ' The text follows m_blnChargement: "searching" during the first load, "empty list" after
        ' it.
        If m_blnChargement Then
            NoMatchesFoundText = "Recherche de mises à jour en cours ..."
        Else
            NoMatchesFoundText = "La liste des mises à jour est vide."
        End If
        Using oFont As New Font("Arial", 9)
            ' Text is drawn 100 px left of the grid's horizontal centre and 10 px below the top of
            ' the empty area.
            e.Graphics.DrawString(NoMatchesFoundText, oFont, Brushes.Gray, New Point(CInt(gridviewsender.GridControl.Width / 2) - 100, e.Bounds.Location.Y + 10))
        End Using


    End Sub
#End Region

#Region "Action form"
    Private Sub HyperLinkEdit1_OpenLink(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.OpenLinkEventArgs) Handles HyperLinkEdit1.OpenLink
        Try
            ' Opens the current release-notes page in a new window. Errors are ignored.
            WebBrowser_PatchNote.Navigate(WebBrowser_PatchNote.Url, True)
        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub btn_Maintenance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Maintenance.Click
        Try
            ' Login and password must both be non-blank. Values made only of spaces count as
            ' blank.
            If g_Login.Trim = "" OrElse g_MotDePasse.Trim = "" Then
                MessageErreur("Veuillez vérifier vos identifiants.", "Erreur", "Identifiants incomplets", MessageBoxIcon.Error)
            Else
                Using frm As New frmEtatMaintenance(Me)
                    ' Rights are fetched again into maVerification before the maintenance form
                    ' loads. Grid rows keep their Maintenance values until InitGrid runs again.
                    maVerification = VerifierPeutTelecharger()
                    frm.ChargerInfos()
                    frm.ShowDialog()
                End Using
            End If
        Catch ex As System.Exception
            MessageErreur(ex.Message, MSG_TITLE, "btn_Maintenance_Click", MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub WebBrowser_PatchNote_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles WebBrowser_PatchNote.Navigated
        Try
            ' Turns navigation back on after a blank page disabled it, so the next release-notes
            ' address can load.
            WebBrowser_PatchNote.AllowNavigation = True
        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub WebBrowser_PatchNote_Navigating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles WebBrowser_PatchNote.Navigating
        Try
            ' For about:blank the load is stopped and AllowNavigation is switched off. The
            ' Navigated handler switches it back on.
            If e.Url.ToString.Contains("about:blank") Then
                WebBrowser_PatchNote.Stop()
                WebBrowser_PatchNote.AllowNavigation = False
            End If
        Catch ex As System.Exception

        End Try
    End Sub

#End Region

End Class

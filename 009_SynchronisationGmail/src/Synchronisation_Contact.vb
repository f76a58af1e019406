Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Redemption
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit

Imports Google.GData.Calendar
Imports Google.GData.Client
Imports Google.GData.Extensions
Imports Google.GData.Contacts
Imports System.Text

Imports Outlook = Microsoft.Office.Interop.Outlook


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Synchronisation_Contact
    Inherits DevExpress.XtraEditors.XtraForm

    '---------------------------------------------------------------------------------------------
    Private mMondeModeSynchro As tModeSynchro = tModeSynchro.GMail
    '---------------------------------------------------------------------------------------------

    '---------------------------------------------------------------------------------------------
    ' Liste de contacts du carnet d'adresse Outlook sélectionné
    '---------------------------------------------------------------------------------------------
    Public ListeContactOutlook As Dst_Contacts = Nothing
    '---------------------------------------------------------------------------------------------
    ' Synchronisation Outlook
    '---------------------------------------------------------------------------------------------
    Private m_ThreadSynchronisation_Outlook As System.Threading.Thread

    ''' <summary>
    ''' Nothing in this file reads or writes this flag or the next one.
    ''' </summary>
    Private m_bln_PeutAjouterContact As Boolean
    Private m_bln_PeutModifierContact As Boolean
    Private bln_SynchronisationContactOutlook As Boolean = False
    Private maSessionRedemption As RDOSession
    Private oApp As Outlook.Application
    Private oNS As Outlook.NameSpace
    Private MesContacts As Dst_Contacts
    Private _InformationsServeur As SqlConnection
    '---------------------------------------------------------------------------------------------
    ' Suivi du thread de synchronisation Outlook
    '---------------------------------------------------------------------------------------------
    Private RafraichirAvancementSynchronisation As Synchronisation_Refresh
    ''' <summary>
    ''' Set to True by the FormClosing handler and by the Annuler button. Nothing in this file sets
    ''' it back to False, so once an instance starts closing the flag stays True.
    ''' </summary>
    Private blnFermer As Boolean
    '---------------------------------------------------------------------------------------------
    ' Synchronisation Gmail
    '---------------------------------------------------------------------------------------------
    Private m_Thread_SynchronisationGmail As System.Threading.Thread
    ''' <summary>
    ''' Holds ten title abbreviations. Because the array is Public, a caller can change its elements
    ''' at run time.
    ''' </summary>
    Public g_tbl_titre() As String = {"M.", "Mme", "Mlle", "Me", "Dr.", "Mgr", "MM.", "P.", "Pr.", "Sr"}
    ''' <summary>
    ''' Copied from mOptionsSynchroContactGmail in Load before the blank checks run. The log header
    ''' also prints it when the mode is GMail.
    ''' </summary>
    Private LoginGmail As String
    Private PasswordGmail As String
    Private rs As Google.GData.Client.RequestSettings
    Private cr As Google.Contacts.ContactsRequest
    Private IdGroupeValnenia As String = ""
    Private RtfTmp As New DevExpress.XtraRichEdit.RichEditControl
    Private m_DateDerniere_Synchro As Date

    ''' <summary>
    ''' Stays at -1 unless the option holds a value of zero or more when Load runs.
    ''' </summary>
    Private m_IdCategorieValneniaASynchroniser As Integer = -1
    Private m_NbContactsValneniamodif As Integer = 0

    Private IdCompteEncours As Integer = -1

    ''' <summary>
    ''' Load reads Login, Password and the category from this field, and the constructor never sets
    ''' it. The caller must fill it after construction and before showing the form, because showing
    ''' the form is what raises Load.
    ''' </summary>
    Public mOptionsSynchroContactGmail As sOptionsSynchroContactGmail
    '---------------------------------------------------------------------------------------------

    Private m_bln_premier_passage As Boolean = True

    ''' <summary>
    ''' When set, its whole text is written after the header block in the log file that
    ''' OuvrirRapportSynchronisation builds.
    ''' </summary>
    Private StrDernierLogContacts As StringBuilder
    Private m_bln_Au_moins_une_Erreur_Bloquante As Boolean = False
    Private m_bln_Erreur_Sur_Derniere_Action As Boolean = False
    Private AuthToken As String

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' DefaultLookAndFeel1 is the only component built with this container, so it is the only
        ' thing components.Dispose releases here. The child controls are disposed by the base
        ' Control through its Controls collection.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Synchronisation_Contact))
        Me.ReflectionImage1 = New DevComponents.DotNetBar.Controls.ReflectionImage()
        Me.lblInfosActionContacts = New DevExpress.XtraEditors.LabelControl()
        Me.ProgressBarControl_GmailContacts = New DevExpress.XtraEditors.ProgressBarControl()
        Me.Dst_Synchro_Gmail1 = New Synchronisation_Gmail.Dst_Synchro_Gmail()
        Me.SynchrO_GMAILTableAdapter1 = New Synchronisation_Gmail.Dst_Synchro_GmailTableAdapters.SYNCHRO_GMAILTableAdapter()
        Me.DefaultLookAndFeel1 = New DevExpress.LookAndFeel.DefaultLookAndFeel(Me.components)
        Me.LabelControlTitre = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControlInfosCompteGmail = New DevExpress.XtraEditors.LabelControl()
        Me.Dst_Contacts1 = New Synchronisation_Gmail.Dst_Contacts()
        Me.ContactTableAdapter1 = New Synchronisation_Gmail.Dst_ContactsTableAdapters.CONTACTTableAdapter()
        Me.ContacT_INTERLOCUTEURTableAdapter1 = New Synchronisation_Gmail.Dst_ContactsTableAdapters.CONTACT_INTERLOCUTEURTableAdapter()
        Me.btnAnnuler = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.ProgressBarControl_GmailContacts.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dst_Synchro_Gmail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dst_Contacts1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReflectionImage1
        '
        Me.ReflectionImage1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ReflectionImage1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ReflectionImage1.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ReflectionImage1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ReflectionImage1.Image = CType(resources.GetObject("ReflectionImage1.Image"), System.Drawing.Image)
        Me.ReflectionImage1.Location = New System.Drawing.Point(0, 0)
        Me.ReflectionImage1.Name = "ReflectionImage1"
        Me.ReflectionImage1.Size = New System.Drawing.Size(87, 123)
        Me.ReflectionImage1.TabIndex = 8
        '
        'lblInfosActionContacts
        '
        Me.lblInfosActionContacts.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblInfosActionContacts.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblInfosActionContacts.Appearance.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.lblInfosActionContacts.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.lblInfosActionContacts.LineLocation = DevExpress.XtraEditors.LineLocation.Center
        Me.lblInfosActionContacts.Location = New System.Drawing.Point(125, 102)
        Me.lblInfosActionContacts.Name = "lblInfosActionContacts"
        Me.lblInfosActionContacts.Size = New System.Drawing.Size(431, 13)
        Me.lblInfosActionContacts.TabIndex = 11
        Me.lblInfosActionContacts.Text = "Initialisation de la connexion ..."
        '
        'ProgressBarControl_GmailContacts
        '
        Me.ProgressBarControl_GmailContacts.Location = New System.Drawing.Point(123, 70)
        Me.ProgressBarControl_GmailContacts.Name = "ProgressBarControl_GmailContacts"
        Me.ProgressBarControl_GmailContacts.Properties.ShowTitle = True
        Me.ProgressBarControl_GmailContacts.Size = New System.Drawing.Size(506, 25)
        Me.ProgressBarControl_GmailContacts.TabIndex = 10
        '
        'Dst_Synchro_Gmail1
        '
        Me.Dst_Synchro_Gmail1.DataSetName = "Dst_Synchro_Gmail"
        Me.Dst_Synchro_Gmail1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'SynchrO_GMAILTableAdapter1
        '
        Me.SynchrO_GMAILTableAdapter1.ClearBeforeFill = True
        '
        'LabelControlTitre
        '
        Me.LabelControlTitre.Appearance.Font = New System.Drawing.Font("Tahoma", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControlTitre.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControlTitre.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelControlTitre.LineLocation = DevExpress.XtraEditors.LineLocation.Bottom
        Me.LabelControlTitre.LineOrientation = DevExpress.XtraEditors.LabelLineOrientation.Horizontal
        Me.LabelControlTitre.LineVisible = True
        Me.LabelControlTitre.Location = New System.Drawing.Point(87, 0)
        Me.LabelControlTitre.Name = "LabelControlTitre"
        Me.LabelControlTitre.Size = New System.Drawing.Size(536, 34)
        Me.LabelControlTitre.TabIndex = 13
        Me.LabelControlTitre.Text = "Synchronisation des Contacts Gmail  ..."
        '
        'LabelControlInfosCompteGmail
        '
        Me.LabelControlInfosCompteGmail.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControlInfosCompteGmail.Appearance.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelControlInfosCompteGmail.Appearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelControlInfosCompteGmail.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.LabelControlInfosCompteGmail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LabelControlInfosCompteGmail.Dock = System.Windows.Forms.DockStyle.Right
        Me.LabelControlInfosCompteGmail.Location = New System.Drawing.Point(548, 34)
        Me.LabelControlInfosCompteGmail.Margin = New System.Windows.Forms.Padding(10)
        Me.LabelControlInfosCompteGmail.Name = "LabelControlInfosCompteGmail"
        Me.LabelControlInfosCompteGmail.Size = New System.Drawing.Size(75, 13)
        Me.LabelControlInfosCompteGmail.TabIndex = 15
        Me.LabelControlInfosCompteGmail.Text = "Compte Gmail : "
        '
        'Dst_Contacts1
        '
        Me.Dst_Contacts1.DataSetName = "Dst_Contacts"
        Me.Dst_Contacts1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ContactTableAdapter1
        '
        Me.ContactTableAdapter1.ClearBeforeFill = True
        '
        'ContacT_INTERLOCUTEURTableAdapter1
        '
        Me.ContacT_INTERLOCUTEURTableAdapter1.ClearBeforeFill = True
        '
        'btnAnnuler
        '
        Me.btnAnnuler.Image = CType(resources.GetObject("btnAnnuler.Image"), System.Drawing.Image)
        Me.btnAnnuler.Location = New System.Drawing.Point(554, 98)
        Me.btnAnnuler.Name = "btnAnnuler"
        Me.btnAnnuler.Size = New System.Drawing.Size(75, 23)
        Me.btnAnnuler.TabIndex = 16
        Me.btnAnnuler.Text = "Annuler"
        '
        'Synchronisation_Contact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(633, 123)
        Me.Controls.Add(Me.btnAnnuler)
        Me.Controls.Add(Me.LabelControlInfosCompteGmail)
        Me.Controls.Add(Me.LabelControlTitre)
        Me.Controls.Add(Me.lblInfosActionContacts)
        Me.Controls.Add(Me.ProgressBarControl_GmailContacts)
        Me.Controls.Add(Me.ReflectionImage1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Synchronisation_Contact"
        Me.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synchronisation des Contacts"
        CType(Me.ProgressBarControl_GmailContacts.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dst_Synchro_Gmail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dst_Contacts1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    ''' <summary>
    ''' WithEvents lets the Handles clauses below attach to lblInfosActionContacts,
    ''' LabelControlInfosCompteGmail and btnAnnuler. Without it, those three click handlers would
    ''' not compile as written.
    ''' </summary>
    Private WithEvents lblInfosActionContacts As DevExpress.XtraEditors.LabelControl
    Private WithEvents ProgressBarControl_GmailContacts As DevExpress.XtraEditors.ProgressBarControl
    Friend WithEvents Dst_Contacts1 As Synchronisation_Gmail.Dst_Contacts
    Friend WithEvents Dst_Synchro_Gmail1 As Synchronisation_Gmail.Dst_Synchro_Gmail
    Friend WithEvents ContactTableAdapter1 As Synchronisation_Gmail.Dst_ContactsTableAdapters.CONTACTTableAdapter
    Friend WithEvents SynchrO_GMAILTableAdapter1 As Synchronisation_Gmail.Dst_Synchro_GmailTableAdapters.SYNCHRO_GMAILTableAdapter
    Private WithEvents DefaultLookAndFeel1 As DevExpress.LookAndFeel.DefaultLookAndFeel
    Private WithEvents LabelControlTitre As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControlInfosCompteGmail As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ContacT_INTERLOCUTEURTableAdapter1 As Synchronisation_Gmail.Dst_ContactsTableAdapters.CONTACT_INTERLOCUTEURTableAdapter
    Private WithEvents ReflectionImage1 As DevComponents.DotNetBar.Controls.ReflectionImage
    Private WithEvents btnAnnuler As DevExpress.XtraEditors.SimpleButton

    ''' <summary>
    ''' modeSynchro decides which of the two threads Load starts, and the rest of the setup is the
    ''' same for both modes. The Gmail options are not parameters here. They go in through the
    ''' public mOptionsSynchroContactGmail field.
    ''' </summary>
    Public Sub New(ByVal SkinEnCours As String, ByVal modeSynchro As Synchronisation_Contact.tModeSynchro)
        MyBase.New()

        'Cet appel est requis par le concepteur.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        If SkinEnCours <> "" Then
            ' An empty skin name keeps the look and feel set in the designer.
            DefaultLookAndFeel1.LookAndFeel.SetSkinStyle(SkinEnCours)
        End If
        DevExpress.UserSkins.BonusSkins.Register()

        ' Replaces the GMail default given where the field is declared. Load reads this value, so
        ' it must be set before the form is shown.
        mMondeModeSynchro = modeSynchro
        ' The synchronisation runs on a background thread. This turns off DevExpress's
        ' cross-thread checks on data controllers, so it must be set before either thread starts.
        DevExpress.Data.CurrencyDataController.DisableThreadingProblemsDetection = True

       
        ' Assigned before the threads are created, so the delegate is never Nothing while a thread
        ' runs.
        RafraichirAvancementSynchronisation = AddressOf RafraichirAvancement


        ' A Thread can be started only once, so each form instance runs at most one
        ' synchronisation. Both threads are built here, but Load starts only the one matching the
        ' mode.
        m_ThreadSynchronisation_Outlook = New System.Threading.Thread(AddressOf DemarrerSynchronisation_Outlook)
        m_Thread_SynchronisationGmail = New System.Threading.Thread(AddressOf DemarrerSynchronisation_GMail)

    End Sub

    ''' <summary>
    ''' Only the branch that matches the constructor's mode runs, and each branch starts at most one
    ''' thread.
    ''' </summary>
    Private Sub Synchronisation_Contact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any other mode starts no thread and leaves the form open with its initial text.
        Select Case mMondeModeSynchro
            Case tModeSynchro.GMail

                ' A negative option value leaves the field at its default of -1.
                If (mOptionsSynchroContactGmail.intCategorieValneniaASynchroniser >= 0) Then
                    m_IdCategorieValneniaASynchroniser = mOptionsSynchroContactGmail.intCategorieValneniaASynchroniser
                End If

                ' The credentials and the account label are filled before validation. If a check
                ' fails, the label has already shown whatever login was supplied, even a blank
                ' one, before the form closes.
                LoginGmail = mOptionsSynchroContactGmail.Login
                PasswordGmail = mOptionsSynchroContactGmail.Password
                LabelControlInfosCompteGmail.Text = "Compte Gmail : " & mOptionsSynchroContactGmail.Login

                '----------------------------------------------------------------------------------------
                ' Vérification de la config de l'utilisateur
                '----------------------------------------------------------------------------------------
                If (mOptionsSynchroContactGmail.Login = String.Empty OrElse mOptionsSynchroContactGmail.Login.Trim = "") Then
                    ' The message box is modal, so the form closes only after the user dismisses
                    ' it.
                    DevExpress.XtraEditors.XtraMessageBox.Show("Veuillez saisir votre login de connexion à Gmail dans vos options utilisateurs.", "Synchronisation_Contact", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Closing from Load still returns here. Exit Select is what stops the thread
                    ' from starting.
                    Me.Close()
                    Exit Select
                End If
                ' VB's = treats a Nothing string as equal to String.Empty, so a Nothing password
                ' passes the first test and OrElse never calls Trim on it. The login check above
                ' works the same way. A value made only of spaces fails the Trim test instead.
                If (mOptionsSynchroContactGmail.Password = String.Empty OrElse mOptionsSynchroContactGmail.Password.Trim = "") Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Veuillez saisir votre mot de passe de connexion à Gmail dans vos options utilisateurs.", "Synchronisation_Contact", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.Close()
                    Exit Select
                End If

                ' Reached only when both the login and the password are non-blank.
                m_Thread_SynchronisationGmail.Start()

            Case tModeSynchro.Outlook
                LabelControlTitre.Text = "Synchronisation des Contacts Outlook  ..."
                Me.Icon = My.Resources.outlook_mac
                ' Hiding the label in Outlook mode also means AccederCompteGMail cannot be
                ' triggered in this mode.
                Me.LabelControlInfosCompteGmail.Visible = False
                ' The Outlook mode checks no account settings before starting.
                m_ThreadSynchronisation_Outlook.Start()

        End Select

    End Sub


    Private Sub Synchronisation_Contact_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Set on every closing path, including the title-bar close button, not only Annuler.
        blnFermer = True
    End Sub

    Private Sub AnnulerSynchronisation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAnnuler.Click
        blnFermer = True
        ' Close raises FormClosing, which sets blnFermer again. Setting it here first means the
        ' flag is already True before any closing handler runs.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes a header that depends on the mode, then the collected log text, to a file in the temp
    ''' folder. It then asks the shell to open that file.
    ''' </summary>
    Private Sub OuvrirRapportSynchronisation(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblInfosActionContacts.Click

        ' Until a log has been collected, clicking the label does nothing.
        If Not StrDernierLogContacts Is Nothing Then

            ' Errors from building the path, creating the file or writing to it are caught by the
            ' outer Catch at the end. Errors from launching the viewer are caught by the inner
            ' Try.
            Try

                ' The file name is fixed, and StreamWriter overwrites an existing file. Each click
                ' replaces the previous log in the temp folder.
                Dim cheminCompletJournal As String = Path.Combine(Path.GetTempPath(), "Log_Sync_Contacts.txt")
                ' StreamWriter built from a path alone writes UTF-8 without a byte-order mark.
                ' Accented French text in the header and the log keeps its characters in that
                ' encoding.
                Using sw As StreamWriter = New StreamWriter(cheminCompletJournal)

                    sw.WriteLine("---------------------------------------------------------------------------------")
                    ' Any other mode writes no mode-specific header lines. The file then holds
                    ' only the separators, the date and the log text.
                    Select Case mMondeModeSynchro
                        Case tModeSynchro.GMail
                            sw.WriteLine("Journal de synchronisation des contacts Valnenia et Gmail")
                            sw.WriteLine("Compte Gmail : " & LoginGmail)

                        Case tModeSynchro.Outlook
                            sw.WriteLine("Journal de synchronisation des contacts Valnenia et Outlook")
                            sw.WriteLine("Liste des dossiers à synchroniser : ")
                            ' An empty folder list still gives one element, so the log gets one
                            ' empty line. A Nothing value throws here, and the outer Catch shows
                            ' that error.
                            Dim listeDossier As String() = InformationsOutlook.strDossierASynchroniser.Split(";"c)
                            ' For example, "Contacts;Clients" gives two lines, "Contacts" and
                            ' "Clients", written exactly as stored without trimming.
                            For Each dossier As String In listeDossier
                                sw.WriteLine(dossier)
                            Next
                    End Select
                    ' Written in the current culture's date format.
                    sw.WriteLine("Date : " & Date.Now)
                    sw.WriteLine("---------------------------------------------------------------------------------")
                    sw.WriteLine("")

                    ' Write rather than WriteLine, so the file ends exactly where the collected
                    ' log text ends.
                    sw.Write(StrDernierLogContacts.ToString())
                    ' The file is flushed and closed before the viewer is launched below, so the
                    ' viewer sees the complete contents. The Dispose that End Using then calls is
                    ' harmless on a writer that is already closed.
                    sw.Close()
                End Using

                ' The separate Try keeps viewer errors apart from write errors. If opening fails,
                ' the log file has already been written.
                Try
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                    Dim p As System.Diagnostics.Process = New System.Diagnostics.Process()
                    ' On .NET Framework, UseShellExecute defaults to True, so the file opens in
                    ' the program associated with .txt.
                    Dim pInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo(cheminCompletJournal)
                    p.StartInfo = pInfo
                    ' Start returns without waiting for the viewer, so the cursor is reset almost
                    ' at once and the form stays responsive.
                    p.Start()
                Catch ex As Exception
                    DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Ouvrir Journal", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
                Finally
                    ' Finally restores the cursor even when the viewer fails to start.
                    System.Windows.Forms.Cursor.Current = Cursors.Default

                End Try

            Catch ex As Exception
                ' The title matches the inner Catch, so the message box does not say whether the
                ' write or the launch failed. Only ex.Message tells them apart.
                DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Ouvrir Journal", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Reachable only in GMail mode, because Load hides this label when the mode is Outlook. No
    ''' login is passed in the link, so the browser opens with whatever Google session it already
    ''' has.
    ''' </summary>
    Private Sub AccederCompteGMail(ByVal sender As Object, ByVal e As System.EventArgs) Handles LabelControlInfosCompteGmail.Click

        '-----------------------------------------------------------------------------------------------------
        ' Acces au Compte Gmail
        '-----------------------------------------------------------------------------------------------------

        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

            Dim p As System.Diagnostics.Process = New System.Diagnostics.Process()
            ' With the shell, the URL opens in the default browser. The French interface parameter
            ' and the contacts anchor are part of the link.
            Dim pInfo As System.Diagnostics.ProcessStartInfo = New System.Diagnostics.ProcessStartInfo("https://mail.google.com/mail/?hl=fr&shva=1#contacts")
            p.StartInfo = pInfo
            ' If no browser or URL handler is registered, Start throws, and the Catch below shows
            ' the message.
            p.Start()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "Ouvrir Lien gmail", Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        Finally
            ' Restores the cursor whether or not the browser started.
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try

    End Sub
End Class

Imports System.Runtime.InteropServices
Imports System.IO
Imports TallComponents.PDF.ReaderControls
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Public Class Apercu_Fichier

    '************************************************************************************************************
    'La fonction pour charger une icone donnée en fonction du type de fichier
    '************************************************************************************************************
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SHFILEINFO
        ''' <summary>
        ''' Icon handle filled in by SHGetFileInfo when SHGFI_ICON is passed; it must be released
        ''' with DestroyIcon once it has been copied into the image list.
        ''' </summary>
        Public hIcon As IntPtr
        Public iIcon As Integer
        Public dwAttributes As Integer

        ''' <summary>
        ''' Fixed-length inline buffers whose sizes must match the native structure, or
        ''' SHGetFileInfo would write past what the marshaller expects; the Auto declaration makes
        ''' these character counts.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> _
        Public szDisplayName As String

        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> _
        Public szTypeName As String
    End Structure

    ''' <summary>
    ''' Flag values combined in the SHGetFileInfo call: an icon is wanted, in the small size, and
    ''' looked up from the name alone.
    ''' </summary>
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0
    Private Const SHGFI_USEFILEATTRIBUTES As Integer = &H10

    ''' <summary>
    ''' Declared Auto so the string and the TStr buffers of SHFILEINFO are marshalled with the same
    ''' character set.
    ''' </summary>
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr

    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean
    '************************************************************************************************************

    Private Const MSG_TITLE As String = "Aperçu des fichiers"

    ''' <summary>
    ''' Assigning the list rebuilds the whole preview at once, so the caller decides when the
    ''' display changes simply by setting this property.
    ''' </summary>
    Friend Property PiecesJointes As List(Of PiecesJointe)
        Set(value As List(Of PiecesJointe))
            m_PiecesJointes = value

            ' GererAffichage reads Count and First, so a Nothing assignment is turned into an
            ' empty list, which then shows the "no preview" label.
            If m_PiecesJointes Is Nothing Then m_PiecesJointes = New List(Of PiecesJointe)

            GererAffichage()
        End Set
        Get
            Return m_PiecesJointes
        End Get
    End Property
    Private m_PiecesJointes As List(Of PiecesJointe)

    ''' <summary>
    ''' Every preview control created by Afficher_Fichier is recorded here so GererAffichage can
    ''' release its document, image or image list before the next preview is built.
    ''' </summary>
    Private m_Controls As List(Of Control)

    ''' <summary>
    ''' When True, files whose extension is not in the direct list are previewed without showing the
    ''' warning panel.
    ''' </summary>
    Private m_bln_ForcerApercu As Boolean = False

    Private nIndex As Integer = 0

    Public Property ForcerApercu As Boolean
        Get
            Return m_bln_ForcerApercu
        End Get
        Set(value As Boolean)
            m_bln_ForcerApercu = value
        End Set
    End Property

    ''' <summary>
    ''' Gives access to the connected user's warning preference; when Nothing, GererAffichage
    ''' previews directly instead of asking.
    ''' </summary>
    Public Property Messages As MesMessages
        Set(value As MesMessages)
            m_MesMessages = value
        End Set
        Get
            Return m_MesMessages
        End Get
    End Property
    Private m_MesMessages As MesMessages

    Public Sub New()

        ' Cet appel est requis par le concepteur.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        m_Controls = New List(Of Control)
        ' The delegate points at the display handler itself, so that handler can re-invoke itself
        ' on the UI thread through Control.Invoke.
        _AfficherFichier = New AfficherFichier(AddressOf AfficherFichier_GestionAffichage)

    End Sub

    ''' <summary>
    ''' Tears down the previous preview, then picks between the "no preview" label, the warning
    ''' panel and an immediate preview for the current attachment list.
    ''' </summary>
    Private Sub GererAffichage()
        Try
            For Each ctrl As Control In m_Controls
                Dim CtrlType As Type = ctrl.[GetType]()

                ' Types are compared exactly, so a control of a derived type gets no specific
                ' cleanup and is only removed and disposed.
                If CtrlType Is GetType(PagesViewer) Then
                    Dim pv As PagesViewer = DirectCast(ctrl, PagesViewer)
                    ' The PDF document is disposed before its viewer so the opened stream is
                    ' released with it.
                    pv.Document.Dispose()
                    pv.Document = Nothing
                ElseIf CtrlType Is GetType(RichEditControl) Then
                    Dim rec As RichEditControl = DirectCast(ctrl, RichEditControl)
                    rec.ResetText()
                    rec.Text = ""
                ElseIf CtrlType Is GetType(TreeList) Then
                    Dim ArborescenceFichiers As TreeList = DirectCast(ctrl, TreeList)
                    ' The handler is detached before disposal because it was added by hand in
                    ' Afficher_Fichier.
                    RemoveHandler ArborescenceFichiers.DoubleClick, AddressOf Tree_DoubleClick
                    ArborescenceFichiers.Columns.Clear()
                    ' This image list was created in Afficher_Fichier and is owned by the tree, so
                    ' it is emptied and disposed here with it.
                    Dim Imgs As ImageList = DirectCast(ArborescenceFichiers.SelectImageList, ImageList)
                    Imgs.Images.Clear()
                    Imgs.Dispose()
                ElseIf CtrlType Is GetType(PictureEdit) Then
                    Dim pe As PictureEdit = DirectCast(ctrl, PictureEdit)
                    ' The image is detached first and then disposed, which also frees the file
                    ' that Image.FromFile keeps open.
                    Dim img As Image = pe.Image
                    pe.Image = Nothing
                    If img IsNot Nothing Then img.Dispose()
                End If

                If MyBase.Controls.Contains(ctrl) Then MyBase.Controls.Remove(ctrl)

                ctrl.Dispose()
                ctrl = Nothing
            Next
            m_Controls.Clear()

            ' A preview is built only for exactly one attachment; zero or several show only the
            ' "no preview" label.
            If m_PiecesJointes.Count = 0 OrElse m_PiecesJointes.Count > 1 Then

                lbl_AucunApercu.Visible = True
                pan_Controles.Visible = False
                Pan_Textes.Visible = False

            Else

                Select Case m_PiecesJointes.First.Extension.ToLower

                    ' Plain text and common image formats are always previewed at once, with no
                    ' warning and regardless of ForcerApercu.
                    Case ".txt", ".bmp", ".png", ".jpg", ".jpeg", ".gif"

                        Afficher_Fichier()

                    Case Else

                        If m_bln_ForcerApercu = True Then

                            Afficher_Fichier()

                        Else

                            If m_MesMessages Is Nothing = False Then

                                ' With the warning enabled, the panel with the preview button is
                                ' shown and the checkbox is preset to match the stored preference.
                                If m_MesMessages.Connexion_Valnenia.Utilisateur.AvertirAvantOuvrirPJ = True Then

                                    lbl_AucunApercu.Visible = False
                                    pan_Controles.Visible = True
                                    Pan_Textes.Visible = True
                                    chk_Avertir.Checked = True

                                Else

                                    Afficher_Fichier()

                                End If
                            Else

                                Afficher_Fichier()

                            End If

                        End If


                End Select
            End If

        Catch ex As Exception

            ' Errors are reported in a message box rather than thrown, so setting PiecesJointes
            ' never fails for the caller.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "GererAffichage", MessageBoxIcon.Error)

        End Try

    End Sub

    Private Delegate Sub AfficherFichier(_Action As tAction_GestionAffichage, _ApercuVisible As Boolean, _Control As Control)
    Private _AfficherFichier As AfficherFichier

    ''' <summary>
    ''' Single entry point for every display change: Debut shows the wait panel, Ajouter places a
    ''' control on the form, Fin hides the wait panel and sets the label.
    ''' </summary>
    Private Sub AfficherFichier_GestionAffichage(_Action As tAction_GestionAffichage, _ApercuVisible As Boolean, _Control As Control)
        'Gère l'affichage des éléments en fonction du thread de l'interface

        If Me.InvokeRequired Then

            ' Invoke is synchronous, so a call from another thread returns only after the UI
            ' thread has applied the change.
            MyBase.Invoke(_AfficherFichier, New Object() {_Action, _ApercuVisible, _Control})

        Else

            Select Case _Action

                Case tAction_GestionAffichage.Debut

                    Pan_Patienter.Visible = True
                    lbl_AucunApercu.Visible = False
                    pan_Controles.Visible = False
                    Pan_Textes.Visible = False

                Case tAction_GestionAffichage.Ajouter

                    MyBase.Controls.Add(_Control)

                Case tAction_GestionAffichage.Fin

                    Pan_Patienter.Visible = False
                    ' Afficher_Fichier passes Not Ok here, so the "no preview" label appears only
                    ' when the extension had no viewer.
                    lbl_AucunApercu.Visible = _ApercuVisible
                    pan_Controles.Visible = False
                    Pan_Textes.Visible = False

            End Select

        End If

    End Sub

    Private Enum tAction_GestionAffichage
        Debut
        Ajouter
        Fin
    End Enum


    ''' <summary>
    ''' Builds the viewer matching the extension of the single attachment, records it in m_Controls
    ''' and places it through the display handler, bracketed by the Debut and Fin steps.
    ''' </summary>
    Private Sub Afficher_Fichier()
        Dim Ok As Boolean
        Dim PJ As PiecesJointe

        Try

            ' Shows the wait panel and hides the label and warning panels before any loading work
            ' starts.
            AfficherFichier_GestionAffichage(tAction_GestionAffichage.Debut, False, Nothing)

            PJ = m_PiecesJointes.First
            Ok = True

            Select Case PJ.Extension.ToLower

                Case ".pdf"

                    Dim PagesViewer As New PagesViewer
                    Dim document As New TallComponents.PDF.ReaderControls.Document()
                    PagesViewer.ShowOverflowMarker = True
                    PagesViewer.CursorMode = CursorMode.DragMode
                    PagesViewer.DisplayMode = DisplayMode.Continuous
                    PagesViewer.Document = document
                    PagesViewer.Dock = DockStyle.Fill
                    PagesViewer.HorizontalAlignment = TallComponents.PDF.HorizontalAlignment.Center
                    PagesViewer.VerticalAlignment = TallComponents.PDF.VerticalAlignment.Top
                    ' The PDF is read from the attachment's bytes in memory, whereas the other
                    ' viewers load from the full path on disk.
                    Dim stream As New MemoryStream(PJ.GetData)
                    PagesViewer.Document.Open(stream)
                    m_Controls.Add(PagesViewer)
                    AfficherFichier_GestionAffichage(tAction_GestionAffichage.Ajouter, False, PagesViewer)

                Case ".txt", ".rtf", ".doc", ".docx", ".xml", ".css", ".ini", ".cod", ".odt"

                    Dim RichEditControl As New RichEditControl
                    RichEditControl.Text = "1"
                    RichEditControl.Dock = DockStyle.Fill
                    RichEditControl.ReadOnly = True
                    m_Controls.Add(RichEditControl)
                    AfficherFichier_GestionAffichage(tAction_GestionAffichage.Ajouter, False, RichEditControl)
                    MyBase.Controls.Add(RichEditControl)

                    ' Maps each extension to a load format: .txt, .ini, .cod, .css and .xml load
                    ' as plain text, .rtf as RTF, .doc as Word binary, .docx as OpenXml and .odt
                    ' as OpenDocument.
                    Select Case PJ.Extension.ToLower

                        Case ".txt", ".ini"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.PlainText)

                        Case ".rtf"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.Rtf)

                        Case ".cod"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.PlainText)

                        Case ".doc"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.Doc)

                        Case ".docx"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.OpenXml)

                        Case ".css"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.PlainText)

                        Case ".xml"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.PlainText)

                        Case ".odt"

                            RichEditControl.LoadDocument(PJ.CheminComplet, DocumentFormat.OpenDocument)

                    End Select


                Case ".bmp", ".png", ".jpg", ".jpeg", ".gif"

                    Dim pe As New PictureEdit

                    ' The image is loaded from CheminComplet, so Ouvrir(False) is called first
                    ' when no full path is set.
                    If PJ Is Nothing OrElse PJ.CheminComplet = "" Then
                        PJ.Ouvrir(False)
                    End If

                    ' Image.FromFile keeps the file open as long as the image lives;
                    ' GererAffichage disposes it on the next change.
                    pe.Image = Image.FromFile(PJ.CheminComplet)
                    pe.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
                    pe.Dock = DockStyle.Fill
                    m_Controls.Add(pe)
                    AfficherFichier_GestionAffichage(tAction_GestionAffichage.Ajouter, False, pe)

                Case ".xls", ".xlsx", ".csv", ".ods"

                    Dim sc As New SpreadsheetControl

                    ' The workbook is loaded from the path on disk and shown read-only.
                    sc.LoadDocument(PJ.CheminComplet)
                    sc.Dock = DockStyle.Fill
                    sc.ReadOnly = True
                    m_Controls.Add(sc)
                    AfficherFichier_GestionAffichage(tAction_GestionAffichage.Ajouter, False, sc)

                Case ".html", ".htm", ".mht", ".mhtml"

                    Dim wb As New Windows.Forms.WebBrowser

                    wb.Dock = DockStyle.Fill
                    ' A local path passed to Uri becomes a file URI, so the browser displays the
                    ' saved copy of the attachment.
                    wb.Url = New System.Uri(PJ.CheminComplet)
                    m_Controls.Add(wb)
                    AfficherFichier_GestionAffichage(tAction_GestionAffichage.Ajouter, False, wb)

                Case ".zip", ".rar"

                    ' Archives are shown as a tree of their entries; double-clicking an entry
                    ' extracts and opens it.
                    Dim tlArborescence As New TreeList()

                    tlArborescence.Dock = DockStyle.Fill
                    tlArborescence.OptionsView.ShowCheckBoxes = False
                    tlArborescence.OptionsView.ShowHorzLines = False
                    tlArborescence.OptionsView.ShowIndicator = False
                    tlArborescence.OptionsView.ShowColumns = False
                    tlArborescence.OptionsView.ShowVertLines = False

                    ' RechercherNoeud matches folder nodes by the value of this column's field
                    ' name, so both must stay the same.
                    Dim tcFichiers As DevExpress.XtraTreeList.Columns.TreeListColumn = tlArborescence.Columns.Add
                    tcFichiers.Caption = "Fichier"
                    tcFichiers.FieldName = "Fichier"
                    tcFichiers.VisibleIndex = 1
                    tcFichiers.OptionsColumn.AllowEdit = False

                    AddHandler tlArborescence.DoubleClick, AddressOf Tree_DoubleClick

                    ' Index 0 holds the folder icon; file icons are added later under their
                    ' extension as key, so each extension is fetched from the shell only once.
                    Dim ExtImgs As New ImageList
                    ExtImgs.ColorDepth = ColorDepth.Depth32Bit
                    ExtImgs.ImageSize = New Size(16, 16)
                    ExtImgs.TransparentColor = Color.Transparent
                    ExtImgs.Images.Add(My.Resources.folder2)

                    tlArborescence.SelectImageList = ExtImgs

                    ' Stays False unless the archive could be opened, in which case the tree is
                    ' disposed instead of displayed.
                    Dim FichiersListes As Boolean = False

                    Select Case PJ.Extension.ToLower

                        Case ".rar"

                            'pas implémenté pour le moment

                        Case ".zip"

                            Dim zip As New Chilkat.Zip
                            zip.UnlockComponent("CHILKAT_UNLOCK_CODE")

                            Dim bResult As Boolean = False

                            ' The archive is first opened from the in-memory bytes, and the path
                            ' on disk is tried only if that fails.
                            If zip.OpenFromByteData(PJ.GetData) = True Then
                                bResult = True
                            ElseIf zip.OpenZip(PJ.CheminComplet) = True Then
                                bResult = True
                            End If

                            If bResult = True Then

                                ' For a password-protected archive the list is still shown, but
                                ' the double-click handler is removed so entries cannot be
                                ' extracted.
                                If zip.PasswordProtect = True Then
                                    XtraMessageBox.Show("Le fichier est protégé par un mot de passe, il sera impossible d'ouvrir les fichiers depuis l'aperçu.", "Fichier protégé", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                    RemoveHandler tlArborescence.DoubleClick, AddressOf Tree_DoubleClick
                                End If

                                FichiersListes = True

                                'charger l'arborescence des fichiers
                                For i As Integer = 0 To zip.NumEntries
                                    ' Entries for which GetEntryByIndex returns Nothing are
                                    ' skipped by the check below.
                                    Dim entry As Chilkat.ZipEntry = zip.GetEntryByIndex(i)

                                    If entry Is Nothing = False Then
                                        Dim CheminFichier As String = entry.FileName

                                        Dim Icone As System.Drawing.Icon

                                        Dim ImageIndex As Integer = 0
                                        If entry.IsDirectory = True Then
                                            Icone = My.Resources.folder2
                                            ' Separators are trimmed so a directory entry such as
                                            ' "docs/img/" becomes "docs/img", whose last segment
                                            ' "img" becomes the node text.
                                            CheminFichier = CheminFichier.Trim("\"c, "/"c)
                                            ImageIndex = 0
                                        Else
                                            ' The key is the text after the last dot:
                                            ' "docs/rapport.pdf" gives "pdf"; a name without a dot
                                            ' uses the whole name as key.
                                            Dim TypeFichier As String = CheminFichier.Split("."c).Last

                                            If ExtImgs.Images.ContainsKey(TypeFichier) = False Then
                                                Dim shfi As New SHFILEINFO()
                                                ' The string buffers are pre-filled to their fixed
                                                ' sizes before the call.
                                                shfi.szDisplayName = New String(vbNullChar, 260)
                                                shfi.szTypeName = New String(vbNullChar, 80)
                                                ' SHGFI_USEFILEATTRIBUTES lets the shell choose the
                                                ' icon from the name alone, without the file
                                                ' existing on disk.
                                                SHGetFileInfo(entry.FileName, 0,
                                                              shfi,
                                                              Marshal.SizeOf(shfi),
                                                              SHGFI_USEFILEATTRIBUTES Or SHGFI_ICON Or SHGFI_SMALLICON)

                                                ' The icon wraps the shell's handle, which is
                                                ' destroyed right after the image list receives it.
                                                Icone = System.Drawing.Icon.FromHandle(shfi.hIcon)
                                                ExtImgs.Images.Add(TypeFichier, Icone)
                                                DestroyIcon(shfi.hIcon)
                                            End If

                                            ImageIndex = ExtImgs.Images.IndexOfKey(TypeFichier)

                                        End If

                                        ' The path is split on both separators and the last
                                        ' segment dropped; for "docs/img/a.png" the folders are
                                        ' "docs" then "img", each looked up under the node found
                                        ' before it.
                                        Dim folders As List(Of String) = CheminFichier.Split("\"c, "/"c).ToList

                                        folders.Remove(folders.Last)
                                        Dim Noeud As TreeListNode = Nothing

                                        ' Nesting depends on directory nodes already existing; a
                                        ' segment with no match returns Nothing, so the next
                                        ' lookup searches the roots again.
                                        For Each fld As String In folders
                                            Noeud = RechercherNoeud(tlArborescence, fld, Noeud)
                                        Next
                                        CheminFichier = CheminFichier.Split("\"c, "/"c).ToList.Last

                                        'ajouter à l'arborescence

                                        Dim tln As TreeListNode = Nothing

                                        ' Entries with no parent folder node are added at the root
                                        ' of the tree.
                                        If Noeud Is Nothing = False Then
                                            tln = Noeud.Nodes.Add(CheminFichier)
                                        Else
                                            tln = tlArborescence.Nodes.Add(CheminFichier)
                                        End If

                                        tln.ImageIndex = ImageIndex
                                        tln.SelectImageIndex = ImageIndex
                                        ' The entry is kept on the node so Tree_DoubleClick can
                                        ' extract it later without reopening the archive.
                                        tln.Tag = entry
                                    End If

                                Next

                            End If

                    End Select

                    If FichiersListes = True Then
                        m_Controls.Add(tlArborescence)
                        AfficherFichier_GestionAffichage(tAction_GestionAffichage.Ajouter, False, tlArborescence)
                    Else

                        ' When no entries were listed, the tree and its columns are released
                        ' instead of being shown.
                        tlArborescence.Columns.Clear()
                        tlArborescence.Dispose()
                        tlArborescence.SelectImageList = Nothing

                    End If

                Case Else

                    ' Unknown extensions leave no viewer, and Fin then shows the "no preview"
                    ' label.
                    Ok = False

            End Select

            AfficherFichier_GestionAffichage(tAction_GestionAffichage.Fin, Not Ok, Nothing)

        Catch ThE As Threading.ThreadAbortException
            'rien à faire
        Catch ex As Exception

            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Afficher_Fichier", MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' The node of that name among the children of _NoeudPere, or among the roots when it is Nothing.
    ''' </summary>
    Private Function RechercherNoeud(_TreeList As TreeList, _ValeurRecherche As String, Optional _NoeudPere As TreeListNode = Nothing) As TreeListNode
        Try
            Dim NoeudRecherche As TreeListNode = Nothing
            Dim NoeudsEnfants As TreeListNodes

            ' With no parent node the search runs over the root nodes, which is how the first
            ' folder segment of a path is found.
            If _NoeudPere IsNot Nothing Then
                NoeudsEnfants = _NoeudPere.Nodes
            Else
                NoeudsEnfants = _TreeList.Nodes
            End If

            For Each noeud As TreeListNode In NoeudsEnfants

                ' Compares the "Fichier" cell and stops at the first match, so with duplicate
                ' names the earlier node wins.
                If noeud("Fichier") = _ValeurRecherche Then
                    NoeudRecherche = noeud
                    Exit For
                End If

            Next

            Return NoeudRecherche

        Catch ex As Exception
            ' Any failure reads as "not found", and the caller then treats the next segment as a
            ' root lookup.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Builds the preview asked for from the warning panel, then saves the checkbox choice only if
    ''' it differs from the user's current setting.
    ''' </summary>
    Private Sub Afficher_Fichier_Click(sender As Object, e As EventArgs) Handles btn_AfficherApercu.Click
        Try
            Afficher_Fichier()

            If m_MesMessages.Connexion_Valnenia.Utilisateur.AvertirAvantOuvrirPJ <> chk_Avertir.Checked Then

                m_MesMessages.ToujoursDemanderAvantAfficherPJ = chk_Avertir.Checked

            End If
        Catch ex As Exception

            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Afficher_Fichier", MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Extracts each selected file entry into a new random folder and opens it with a separate
    ''' process; directory entries and nodes without a ZipEntry are ignored.
    ''' </summary>
    Private Sub Tree_DoubleClick(sender As Object, e As EventArgs)

        Try
            Dim _TreeList As TreeList = DirectCast(sender, TreeList)

            Dim Nodes As TreeListMultiSelection = _TreeList.Selection

            For Each noeud As TreeListNode In Nodes
                If noeud.Tag Is Nothing = False AndAlso noeud.Tag.GetType() Is GetType(Chilkat.ZipEntry) Then

                    Dim entry As Chilkat.ZipEntry = DirectCast(noeud.Tag, Chilkat.ZipEntry)
                    If entry.IsDirectory = False Then

                        ' A new folder for each opening keeps files with the same name from
                        ' different archives apart.
                        Dim Dossier As DirectoryInfo = Fonctions.GenererDossierAleatoire()

                        ' The trailing separator stops a sibling folder from passing the prefix
                        ' test: base "C:\t\abc\" does not match "C:\t\abcd\x.txt".
                        Dim DossierBase As String = Path.GetFullPath(Dossier.FullName).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar

                        ' GetFullPath resolves ".." segments in the entry name, so the test below
                        ' checks where the file would really land.
                        Dim CheminFichier As String = Path.GetFullPath(Path.Combine(Dossier.FullName, entry.FileName))

                        ' AndAlso puts the path check first, so an entry resolving outside the
                        ' random folder is never extracted or opened.
                        If CheminFichier.StartsWith(DossierBase, StringComparison.OrdinalIgnoreCase) AndAlso entry.Extract(Dossier.FullName) = True Then

                            Dim Fichier As New System.Diagnostics.Process()
                            Fichier.StartInfo.FileName = CheminFichier
                            Fichier.Start()
                            ' Close frees the Process object only; the started program keeps
                            ' running.
                            Fichier.Close()
                        End If

                    End If

                End If
            Next

        Catch ex As Exception

            ' Any failure during extraction or launch leads to this message, which asks the user
            ' to save the archive and open it from disk instead.
            XtraMessageBox.Show("Impossible d'ouvrir le fichier depuis l'aperçu." & ControlChars.NewLine &
                                ControlChars.NewLine & "Veuillez enregistrer le dossier compressé sur votre ordinateur et recommencez.", "Ouvrir fichier", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

End Class

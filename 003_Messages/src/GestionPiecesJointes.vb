' Shows a message's attachments in a ListViewEx, turning each added PiecesJointe into an item with
' its file-type icon from the Windows shell while a running byte total is checked against a 10 MB
' cap. Icons go into the shared ImageList in the same order as the items, and nIndex tracks that
' position so each item's ImageIndex points at its own icon. Vider clears the list and the icons
' together to keep them in step. GererAffichage and RedimensionnerListePJ choose the view mode and
' resize the list's parent container from the item count.
Imports System.Windows.Forms
Imports DevComponents.DotNetBar.Controls
Imports DevExpress.XtraEditors
Imports System.Runtime.InteropServices

Public Class GestionPiecesJointes

    Private Const MSG_TITLE As String = "[Classe] Gestion des pièces jointes"
    ''' <summary>
    ''' Equals 10 × 1024 × 1024 bytes and is compared against m_intTailleTotal only when
    ''' AjouterFichier is asked to check.
    ''' </summary>
    Private Const TAILLE_MAX_MAIL As Integer = 10485760 '10 Mo

    Private m_ListView As ListViewEx
    Private m_ImageList As ImageList
    ''' <summary>
    ''' Running total of attachment sizes in bytes; Vider leaves it unchanged, and files added with
    ''' VerifierPossible False are not counted.
    ''' </summary>
    Private m_intTailleTotal As Integer = 0
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0     ' Large icon
    ''' <summary>
    ''' With this flag the shell picks the icon from the name and the attributes passed (0 here), so
    ''' the file need not exist.
    ''' </summary>
    Private Const SHGFI_USEFILEATTRIBUTES As Integer = &H10
    Private Declare Auto Function SHGetFileInfo Lib "shell32.dll" (
                                                        ByVal pszPath As String,
                                                        ByVal dwFileAttributes As Integer,
                                                        ByRef psfi As SHFILEINFO,
                                                        ByVal cbFileInfo As Integer,
                                                        ByVal uFlags As Integer
                                                                ) As IntPtr
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As IntPtr) As Boolean

    <StructLayout(LayoutKind.Sequential)>
    Private Structure SHFILEINFO
        Public hIcon As IntPtr '  : handle to the icon that represents the file
        Public iIcon As Integer '  : index of the icon image within the system image list
        Public dwAttributes As Integer '  : SFGAO flags
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
    End Structure

    Private nIndex As Integer = 0

    Public ReadOnly Property Taille() As Integer
        Get
            Return m_intTailleTotal
        End Get
    End Property
    Public Sub New(ByVal _ListView As ListViewEx, ByVal _ImageList As ImageList)
        Try
            m_ListView = _ListView
            m_ImageList = _ImageList
            nIndex = 0
            m_ListView.SmallImageList = m_ImageList
            m_ListView.LargeImageList = m_ImageList

        Catch Issue As Exception
        End Try
    End Sub
    Public Sub Vider()
        Try
            Me.m_ListView.Items.Clear()
            Me.m_ImageList.Images.Clear()
            nIndex = 0
        Catch Issue As Exception
            MessageErreur(Issue.Message, MSG_TITLE, "Vider", MessageBoxIcon.Hand)
        End Try
    End Sub
    Friend Sub RedimensionnerListePJ()
        Try
            ' With one item or none, the height is left as it is; with more than ten, it is fixed
            ' at 80 pixels. Otherwise the parent is sized to the last item, e.g. Bounds.Y 20 and
            ' height 16 give 20 + 8 + 20 = 48, plus 8 = 56.
            If Me.m_ListView.Items.Count <= 1 Then Exit Sub
            If Me.m_ListView.Items.Count > 10 Then
                Me.m_ListView.Parent.Height = 80
            Else
                Dim ListViewItem As ListViewItem = Me.m_ListView.Items.Item(Me.m_ListView.Items.Count - 1)

                Me.m_ListView.BeginUpdate()
                Dim nHeight As Integer = ListViewItem.Bounds.Y + (ListViewItem.Bounds.Height / 2) + 20
                Me.m_ListView.Parent.Height = nHeight + 8
                Me.m_ListView.EndUpdate()
            End If
        Catch Issue As Exception
            MessageErreur(Issue.Message, MSG_TITLE, "RedimensionnerListePJ", MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Sub SupprimerPJ(ByVal _PieceJointe As PiecesJointe)
        Try
            Me.m_intTailleTotal -= _PieceJointe.GetTaille()
        Catch Issue As Exception
            MessageErreur(Issue.Message, MSG_TITLE, "SupprimerPJ", MessageBoxIcon.Hand)
        End Try
    End Sub
    Public Function AjouterFichier(ByVal _Fichier As PiecesJointe, Optional ByVal VerifierPossible As Boolean = False) As Boolean
        Try
            ' On vérifie si la taille limité de 10Mo (1024 * 1024 * 10) n'est pas dépassé :
            If VerifierPossible Then
                ' The size is added first and rolled back on overflow: with 9.5 MB already counted
                ' and a 1 MB file, the total of 10.5 MB exceeds the cap, the warning shows about
                ' 10.5 Mo and the method returns False without adding the item.
                Me.m_intTailleTotal += _Fichier.GetTaille()
                If Me.m_intTailleTotal > TAILLE_MAX_MAIL Then
                    Dim sngTaille As Decimal = CDec(Me.m_intTailleTotal / 1024 / 1024)
                    XtraMessageBox.Show("La taille de l'ensemble des pièces jointes (" & Math.Round(sngTaille, 2).ToString & " Mo) dépasse la limite maximale (10 Mo).", "Ajouter une pièce jointe", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.m_intTailleTotal -= _Fichier.GetTaille()
                    Return False
                End If
            End If

            ' On créé un icone à partir du fichier donné :
            Dim IconeFichier As Icon
            Dim file As New SHFILEINFO

            file = New SHFILEINFO
            file.szDisplayName = New String(vbNullChar, 260)
            file.szTypeName = New String(vbNullChar, 80)
            Dim snapshot As String = _Fichier.NomComplet
            Dim result As IntPtr = SHGetFileInfo(snapshot, 0, file, Marshal.SizeOf(file), SHGFI_ICON Or SHGFI_SMALLICON Or SHGFI_USEFILEATTRIBUTES)
            IconeFichier = Icon.FromHandle(file.hIcon)
            Me.m_ImageList.Images.Add(IconeFichier)
            ' The image list keeps its own copy, so the shell handle can be released.
            DestroyIcon(file.hIcon)

            Dim ListItem As New ListViewItem()
            ListItem.Text = _Fichier.NomComplet()
            ' This index is valid only while nIndex equals the number of icons added since the
            ' last Vider, one per successful call.
            ListItem.ImageIndex = nIndex
            ListItem.Tag = _Fichier
            ListItem.ToolTipText = _Fichier.Chemin
            nIndex += 1
            Me.m_ListView.Items.Add(ListItem)
            RedimensionnerListePJ()
            Return True
        Catch Issue As Exception
            MessageErreur(Issue.Message, MSG_TITLE, "AjouterFichier", MessageBoxIcon.Hand)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' When there are items, the parent is shown at 33 pixels, more than ten items switch to a
    ''' scrollable List view and fewer use SmallIcon; RedimensionnerListePJ then corrects the
    ''' height. With no items the parent is hidden, and errors are swallowed.
    ''' </summary>
    Public Sub GererAffichage()
        Try
            If Me.m_ListView.Items.Count > 0 Then
                m_ListView.View = View.LargeIcon
                Me.m_ListView.BeginUpdate()
                Me.m_ListView.Border.PaddingTop = 2
                Me.m_ListView.Alignment = ListViewAlignment.Default
                Me.m_ListView.AutoArrange = True
                Me.m_ListView.Parent.Visible = True
                Me.m_ListView.Parent.Height = 33
                If Me.m_ListView.Items.Count > 10 Then
                    Me.m_ListView.View = View.List
                    Me.m_ListView.Scrollable = True
                Else
                    Me.m_ListView.View = View.SmallIcon
                    Me.m_ListView.Scrollable = False
                End If
                Me.m_ListView.EndUpdate()
                RedimensionnerListePJ()
            Else
                Me.m_ListView.Parent.Visible = False
            End If
        Catch Issue As Exception
        End Try
    End Sub


End Class

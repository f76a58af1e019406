' Wraps one mail attachment whose bytes may come from a FICHIER database row, from memory, from a
' disk file, from an IMAP server through Chilkat or from an Exchange server, and offers the same
' read, open, save and size calls for all of them. Each constructor fixes _Mode, and the
' data-handling members branch on it. Bytes are fetched lazily and cached in _Data. The last copy
' written to disk is kept in _FichierPhysique so that CheminComplet, Ouvrir and GetTaille reuse it
' instead of writing again. IMAP reads reselect the folder recorded at construction, and most
' failures end as an error box, Nothing, an empty path or a zero size rather than an exception.
Imports System.IO
Imports Microsoft.Exchange.WebServices.Data
Imports Outils

''' <summary>
''' Classe Pièce Jointe
''' </summary>
Public Class PiecesJointe
    ''' <summary>
    ''' Title given to Fonctions.MessageErreur by each error box this class shows, in New, Ouvrir
    ''' and Enregistrer.
    ''' </summary>
    Private Const MSG_TITLE As String = "Classe [PiecesJointe]"

#Region "Declaration"
    ''' <summary>
    ''' Type de PJ
    ''' </summary>
    Private Enum tTypePieceJointe
        ''' <summary>
        ''' Fichier is a disk file whose bytes are read at construction. Base holds bytes from a
        ''' FICHIER row or given directly. Imap and Exchange fetch from the server by attachment
        ''' index. Fichier is 0, so it is also the mode of an object whose constructor failed before
        ''' setting _Mode.
        ''' </summary>
        [Fichier] = 0
        [Base] = 1
        [Imap] = 2
        [Exchange] = 3
    End Enum

    ''' <summary>
    ''' Mode d'enregistrement de la PJ
    ''' </summary>
    Private _Mode As tTypePieceJointe

    ''' <summary>
    ''' Nom du fichier
    ''' </summary>
    Private _Nom As String

    ''' <summary>
    ''' Extenstion du fichier
    ''' </summary>
    Private _Extension As String

    ''' <summary>
    ''' Chemin du fichier sur le disque
    ''' </summary>
    Private _Chemin As String

    ''' <summary>
    ''' Fichier physique
    ''' </summary>
    Private _FichierPhysique As FileInfo = Nothing

    ''' <summary>
    ''' Indique si le fichier est compressé
    ''' </summary>
    Private _IsCompressed As Boolean = False

    ''' <summary>
    ''' FICHIER
    ''' </summary>
    Private m_Fichier As dst_Messages.FICHIERRow

    ''' <summary>
    ''' ID du fichier lié (cookie ID)
    ''' </summary>
    Private _RelatedID As String

    ''' <summary>
    ''' ID du fichier
    ''' </summary>
    Private _IdFichier As Integer

    ''' <summary>
    ''' Données du fichier en cas de PJ Base ou de Fichier non enregistré
    ''' </summary>
    Private _Data As Byte() = Nothing

    ''' <summary>
    ''' Email
    ''' </summary>
    Private _Email As Chilkat.Email = Nothing

    ''' <summary>
    ''' EMAIL MICROSOFT EXCHANGE
    ''' </summary>
    Private _EmailExchange As EmailMessage = Nothing

    ''' <summary>
    ''' Manager IMAP
    ''' </summary>
    Private _Imap As Chilkat.Imap = Nothing

    ''' <summary>
    ''' Service Exchange
    ''' </summary>
    Private _ExchangeService As ExchangeService = Nothing

    ''' <summary>
    ''' Index de la pièce jointe ds l'Email
    ''' </summary>
    Private _IndexPJ As Int32 = -1

    ''' <summary>
    ''' Indique si la pièce jointe doit être affichée en corps de mail
    ''' </summary>
    Private _IsInline As Boolean = False

    ''' <summary>
    ''' Folder de SELECTION ds le dossier Imap pour le mail donnée
    ''' </summary>
    Private _FolderImap As String = ""
#End Region

#Region "Accesseurs"
    ''' <summary>
    ''' Obtient le nom ordinaire du fichier
    ''' </summary>
    Public ReadOnly Property Nom() As String
        Get
            ' Trimmed on each read while _Nom keeps any spaces, so NomComplet and every file name
            ' built from it use the trimmed form.
            Return _Nom.Trim
        End Get
    End Property

    ''' <summary>
    ''' Obtient l'extension du fichier
    ''' </summary>
    Public ReadOnly Property Extension() As String
        Get
            Return _Extension.Trim
        End Get
    End Property

    ''' <summary>
    ''' Obtient le chemin complet du fichier
    ''' </summary>
    Public ReadOnly Property CheminComplet() As String
        Get
            ' Fichier mode never writes anything here. The other modes write the bytes to disk the
            ' first time and then reuse that copy.
            Select Case _Mode
                Case tTypePieceJointe.Fichier
                    If _FichierPhysique IsNot Nothing AndAlso _FichierPhysique.Exists Then
                        Return _FichierPhysique.FullName
                    Else
                        Return Chemin
                    End If
                Case tTypePieceJointe.Base, tTypePieceJointe.Exchange, tTypePieceJointe.Imap
                    If _FichierPhysique IsNot Nothing AndAlso _FichierPhysique.Exists Then
                        Return _FichierPhysique.FullName
                    Else
                        ' Enregistrer records the file it writes in _FichierPhysique, so a second
                        ' read returns the same path instead of writing again. An empty string
                        ' comes back when nothing could be written.
                        Return Enregistrer(Fonctions.GenererDossierAleatoire.FullName)
                    End If
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Obtient le chemin du fichier
    ''' </summary>
    Public ReadOnly Property Chemin() As String
        Get
            ' Only Fichier mode has a real path. Imap gives just the file name (Nom plus
            ' Extension) with no folder, and Base and Exchange give an empty string.
            Select Case _Mode
                Case tTypePieceJointe.Fichier
                    Return _Chemin
                Case tTypePieceJointe.Base
                    Return ""
                Case tTypePieceJointe.Imap
                    Return NomComplet()
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Obtient un boolean indiquant si le fichier est compressé
    ''' </summary>
    Public ReadOnly Property IsCompressed() As Boolean
        Get
            Return _IsCompressed
        End Get
    End Property

    ''' <summary>
    ''' Obtient l'ID Related
    ''' </summary>
    Public ReadOnly Property RelatedID() As String
        Get
            Return _RelatedID
        End Get
    End Property
#End Region

#Region "Constructeurs"
    ''' <summary>
    ''' Crée une PJ à l'aide d'un fichier de la table FICHIER
    ''' </summary>
    Public Sub New(ByVal _Fichier As dst_Messages.FICHIERRow)
        ' The row's bytes are not read here: GetData, Ouvrir and Enregistrer read m_Fichier.Data
        ' later and decompress it when IsCompressed is set. Null columns leave _IsCompressed False
        ' and _RelatedID Nothing.
        m_Fichier = _Fichier
        _IdFichier = _Fichier.Id
        _Nom = _Fichier.Libelle
        _Extension = _Fichier.Extension

        If Not _Fichier.IsIsCompressedNull Then
            _IsCompressed = _Fichier.IsCompressed
        End If
        If Not _Fichier.IsRelatedIDNull Then
            _RelatedID = _Fichier.RelatedID
        End If
        _Mode = tTypePieceJointe.Base
    End Sub

    ''' <summary>
    ''' Crée une PJ à l'aide d'un tableau de bytes
    ''' </summary>
    Public Sub New(ByVal _NomFichier As String, ByVal _ExtensionFichier As String, ByVal _Donnees() As Byte, Optional ByVal RelatedID As String = "", Optional ByVal IsInline As Boolean = False)
        ' There is no row behind this object, so m_Fichier stays Nothing and _IdFichier stays 0,
        ' which makes GetTagItem return "0". The bytes must therefore come in through _Donnees.
        _Nom = _NomFichier
        _Extension = _ExtensionFichier
        _Data = _Donnees
        _Mode = tTypePieceJointe.Base
        _IsCompressed = False
        _RelatedID = RelatedID
    End Sub

    ''' <summary>
    ''' Crée une PJ à partir d'un fichier sur le disque dur
    ''' </summary>
    ''' <param name="_Fichier">Nom du fichier</param>
    ''' <param name="RelatedID">ID du fichier</param>
    Public Sub New(ByVal _Fichier As String, ByVal RelatedID As String)
        ' The bytes are read once, now, so later changes to the disk file do not show in GetData.
        ' _Chemin keeps the full path for Enregistrer and GetTaille.
        _FichierPhysique = New FileInfo(_Fichier)
        _Extension = _FichierPhysique.Extension
        ' A name without a dot is kept whole with an empty extension. For "rapport.v2.pdf" this
        ' gives Nom "rapport.v2" and Extension ".pdf".
        _Nom = IO.Path.GetFileNameWithoutExtension(_FichierPhysique.Name)
        _Chemin = _FichierPhysique.FullName
        _Data = Defaut.ConvertirFichierEnByte(_Chemin)
        _Mode = tTypePieceJointe.Fichier
        _IsCompressed = False
        _RelatedID = RelatedID
        _IsInline = False
    End Sub

    ''' <summary>
    ''' Crée une PJ à partir d'une pièce jointe d'un Email IMAP
    ''' </summary>
    ''' <param name="_Fichier">Nom du fichier</param>
    ''' <param name="Mail">Objet mail IMAP OU Microsoft Exchange</param>
    ''' <param name="IndexPJ">Index de la PJ dans le mail</param>
    Public Sub New(ByVal _Fichier As String, Optional Mail As Object = Nothing, Optional ByVal IndexPJ As Integer = -1, Optional Imap As Object = Nothing, Optional ByVal _Donnees() As Byte = Nothing, Optional ByVal IsInline As Boolean = False)
        Try
            ' Mail chooses between mail mode and disk mode. Without Mail, the IndexPJ, Imap,
            ' _Donnees and IsInline arguments are ignored.
            If Mail IsNot Nothing Then

                ' The last dot separates the name from the extension, so "rapport.v2.pdf" gives
                ' Nom "rapport.v2" and Extension ".pdf".
                Dim _Tableau() As String = NomSansDossier(_Fichier).Split(CType(".", Char))

                ' Math.Max keeps the join count at 1 or more, so a dotless "notes" keeps Nom
                ' "notes" instead of an empty one. A trailing dot, as in "report.", gives Nom
                ' "report" and Extension ".".
                _Nom = String.Join(".", _Tableau, 0, Math.Max(_Tableau.Length - 1, 1))

                'On passe à la construction de l'extension
                If _Tableau.Length > 1 Then
                    _Extension = "." & _Tableau(_Tableau.Length - 1)
                Else
                    ' A name without a dot keeps an empty extension.
                    _Extension = ""
                End If

                ' The Imap argument is the Chilkat.Imap session for a Chilkat mail and the
                ' ExchangeService otherwise. Any other Mail type fails the EmailMessage cast and
                ' ends in the error box.
                If TypeOf (Mail) Is Chilkat.Email Then
                    _Email = CType(Mail, Chilkat.Email)
                    _Imap = CType(Imap, Chilkat.Imap)
                    ' The mailbox selected now is remembered, because LireDonneesImap and Ouvrir
                    ' must reselect it before fetching, even if the session has moved on by then.
                    _FolderImap = _Imap.SelectedMailbox
                Else
                    _EmailExchange = CType(Mail, EmailMessage)
                    _ExchangeService = CType(Imap, ExchangeService)
                    ' Exchange only gives a name when the parent folder id was built from a
                    ' well-known folder name. Otherwise _FolderImap stays empty.
                    If _EmailExchange.ParentFolderId.FolderName.HasValue Then
                        _FolderImap = _EmailExchange.ParentFolderId.FolderName.Value
                    Else
                        _FolderImap = ""
                    End If
                End If
                _IsInline = IsInline
                _IndexPJ = IndexPJ

                ' Bytes passed in make this a Base object even though it came from a mail, so
                ' nothing is fetched from the server. m_Fichier stays Nothing, so those bytes are
                ' the only source.
                If _Donnees IsNot Nothing Then
                    _Data = _Donnees
                    _Mode = tTypePieceJointe.Base
                Else
                    If TypeOf (Mail) Is Chilkat.Email Then
                        _Mode = tTypePieceJointe.Imap
                    Else
                        _Mode = tTypePieceJointe.Exchange
                    End If
                End If
            Else
                _FichierPhysique = New FileInfo(_Fichier)
                _Extension = _FichierPhysique.Extension
                ' The same rule applies here; any exception is caught below and shown, and the
                ' object keeps the fields already set.
                _Nom = IO.Path.GetFileNameWithoutExtension(_FichierPhysique.Name)
                _Chemin = _FichierPhysique.FullName
                _Data = Defaut.ConvertirFichierEnByte(_Chemin)
                _Mode = tTypePieceJointe.Fichier
                _IsCompressed = False
            End If
        Catch ex As Exception
            ' A failure before _Mode is set leaves the default Fichier mode with whatever fields
            ' were already filled.
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "New", MessageBoxIcon.Hand)
        End Try
    End Sub
#End Region

#Region "Methodes"
    ''' <summary>
    ''' Retourne le nom du fichier sans les éventuels dossiers ou lecteur qui le précèdent
    ''' </summary>
    Private Shared Function NomSansDossier(ByVal NomFichier As String) As String
        ' Everything after the last backslash, slash or colon is kept, so "C:\tmp\a.pdf" gives
        ' "a.pdf". With no separator, LastIndexOfAny returns -1, Substring(0) runs, and the whole
        ' string is returned.
        If NomFichier Is Nothing Then Return NomFichier
        Return NomFichier.Substring(NomFichier.LastIndexOfAny(New Char() {"\"c, "/"c, ":"c}) + 1)
    End Function

    ''' <summary>
    ''' Retourne le nom complet du fichier (nom+extension)
    ''' </summary>
    Public Function NomComplet() As String
        ' Extension already carries its dot, so "rapport.v2" and ".pdf" give "rapport.v2.pdf".
        Return Nom & Extension
    End Function

    ''' <summary>
    ''' Obtient le tag de cette pièce jointe
    ''' </summary>
    Public Function GetTagItem() As String
        ' The key depends on the source: the disk path, the row id as text, or the file name for
        ' IMAP. Exchange gives an empty string.
        Select Case _Mode
            Case tTypePieceJointe.Fichier
                Return _Chemin
            Case tTypePieceJointe.Base
                Return CType(_IdFichier, String)
            Case tTypePieceJointe.Imap
                Return NomComplet()
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' The attachment's bytes from the IMAP server: its folder is selected for the fetch, and the
    ''' session's previous selection is given back afterwards, also on an error.
    ''' </summary>
    Private Function LireDonneesImap() As Byte()
        Dim FolderPrecedente As String = _Imap.SelectedMailbox
        Try
            If FolderPrecedente <> _FolderImap Then
                _Imap.SelectMailbox(_FolderImap)
            End If
            Return _Imap.FetchAttachmentBytes(_Email, _IndexPJ)
        Finally
            ' The current selection is compared with the old one, so the restore is skipped, and
            ' no extra server call is made, when the folder was already selected.
            If _Imap.SelectedMailbox <> FolderPrecedente Then
                _Imap.SelectMailbox(FolderPrecedente)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Retourne un tableau de bytes des données du fichier
    ''' </summary>
    Public Function GetData() As Byte()
        ' The first successful load is cached in _Data, and later calls return it without touching
        ' the row or the server. Fichier mode has no loading branch and returns what its
        ' constructor read.
        Try
            If _Data Is Nothing Then
                If _Mode = tTypePieceJointe.Base Then
                    If _IsCompressed Then
                        _Data = Declaration.CompressionTool.DecompressBytes(m_Fichier.Data)
                    Else
                        _Data = m_Fichier.Data
                    End If
                Else
                    If _Mode = tTypePieceJointe.Imap Then
                        _Data = LireDonneesImap()
                        Return _Data
                    ElseIf _Mode = tTypePieceJointe.Exchange Then
                        ' An attachment that is not a FileAttachment makes the cast throw. Load
                        ' fetches the content from the server, and any failure returns Nothing and
                        ' leaves the cache empty.
                        Dim PJ As FileAttachment = CType(_EmailExchange.Attachments(_IndexPJ), FileAttachment)
                        PJ.Load()
                        _Data = PJ.Content
                    End If
                End If
            End If
            Return _Data
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Ouvre le fichier
    ''' </summary>
    Public Sub Ouvrir(Optional ByVal _Ouvrir As Boolean = True)
        Dim CheminFichier As String

        Try
            CheminFichier = ""
            ' Each branch only finds a path for the file. Launching it, and the temp-folder
            ' fallback, come after the Select.
            Select Case _Mode
                Case tTypePieceJointe.Fichier
                    If _FichierPhysique IsNot Nothing AndAlso _FichierPhysique.Exists Then
                        CheminFichier = _FichierPhysique.FullName
                    Else
                        CheminFichier = Me.Chemin
                    End If
                Case tTypePieceJointe.Imap
                    If _FichierPhysique IsNot Nothing AndAlso _FichierPhysique.Exists Then
                        CheminFichier = _FichierPhysique.FullName
                    Else
                        ' A fresh random folder is used for each download. The expected path is
                        ' then built from NomComplet inside it.
                        Dim Dossier As System.IO.DirectoryInfo = Fonctions.GenererDossierAleatoire()
                        If Dossier IsNot Nothing Then
                            Dim FolderPrecedente As String = _Imap.SelectedMailbox
                            Try
                                If FolderPrecedente <> _FolderImap Then
                                    _Imap.SelectMailbox(_FolderImap)
                                End If
                                If _Imap.FetchAttachment(_Email, _IndexPJ, Dossier.FullName) Then
                                    CheminFichier = IO.Path.Combine(Dossier.FullName, NomComplet)
                                End If
                            Finally
                                If _Imap.SelectedMailbox <> FolderPrecedente Then
                                    _Imap.SelectMailbox(FolderPrecedente)
                                End If
                            End Try
                        End If
                    End If
                Case tTypePieceJointe.Base
                    If _FichierPhysique IsNot Nothing AndAlso _FichierPhysique.Exists Then
                        CheminFichier = _FichierPhysique.FullName
                    Else
                        Dim Dossier As System.IO.DirectoryInfo = Fonctions.GenererDossierAleatoire()
                        If Dossier IsNot Nothing Then
                            CheminFichier = IO.Path.Combine(Dossier.FullName, NomComplet)
                            ' The cache is filled the same way as in GetData, then written into
                            ' the random folder even when _Ouvrir is False.
                            If _Data Is Nothing Then
                                If _IsCompressed Then
                                    _Data = Declaration.CompressionTool.DecompressBytes(m_Fichier.Data)
                                Else
                                    _Data = m_Fichier.Data
                                End If
                            End If
                            Defaut.CreerFichierDepuisByte(_Data, CheminFichier)
                        End If
                    End If
                Case tTypePieceJointe.Exchange
                    If _FichierPhysique IsNot Nothing AndAlso _FichierPhysique.Exists Then
                        CheminFichier = _FichierPhysique.FullName
                    Else
                        Dim Dossier As System.IO.DirectoryInfo = Fonctions.GenererDossierAleatoire()
                        If Dossier IsNot Nothing Then
                            ' The content is loaded into _Data, but nothing is written into
                            ' Dossier. When _Ouvrir is True, the missing file is caught below and
                            ' the bytes are written under the temp folder instead.
                            Dim PJ As FileAttachment = CType(_EmailExchange.Attachments.Item(_IndexPJ), FileAttachment)
                            PJ.Load()
                            _Data = PJ.Content
                            If _Data IsNot Nothing Then
                                CheminFichier = IO.Path.Combine(Dossier.FullName, NomComplet)
                            End If
                        End If
                    End If
            End Select
            ' No path means nothing to open, for example when the IMAP fetch failed or no random
            ' folder was made. With _Ouvrir False, nothing below runs and _FichierPhysique is not
            ' updated.
            If CheminFichier <> "" Then
                If _Ouvrir Then
                    _FichierPhysique = New IO.FileInfo(CheminFichier)
                    If Not _FichierPhysique.Exists Then
                        If _Data IsNot Nothing Then
                            ' The fallback copy goes to the system temp folder under NomComplet
                            ' and replaces any earlier copy with the same name.
                            _Chemin = IO.Path.Combine(IO.Path.GetTempPath, NomComplet)
                            If File.Exists(_Chemin) Then
                                ' A copy opened earlier was marked read-only below, and
                                ' File.Delete refuses read-only files, so the attribute is reset
                                ' first.
                                File.SetAttributes(_Chemin, FileAttributes.Normal)
                                File.Delete(_Chemin)
                            End If
                            Defaut.CreerFichierDepuisByte(_Data, _Chemin)
                            _FichierPhysique = New FileInfo(_Chemin)
                        End If
                    End If
                    ' Files ending in .courx, compared case-insensitively, are recorded in
                    ' _FichierPhysique but not launched.
                    If _FichierPhysique.Exists AndAlso _FichierPhysique.Extension.ToLower <> ".courx" Then
                        If Not _FichierPhysique.IsReadOnly Then
                            ' Adding ReadOnly works as a bitwise Or only because IsReadOnly is
                            ' False, so the flag is not already set. For example, Archive (32)
                            ' plus ReadOnly (1) gives 33.
                            _FichierPhysique.Attributes = CType(_FichierPhysique.Attributes + FileAttributes.ReadOnly, FileAttributes)
                        End If
                        Dim Proc As New Process
                        Proc.StartInfo.FileName = _FichierPhysique.FullName
                        Proc.Start()
                        ' Close only frees this Process object. The launched program keeps
                        ' running, and Ouvrir does not wait for it.
                        Proc.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Ouvrir", MessageBoxIcon.Hand)
        End Try
    End Sub

    ''' <summary>
    ''' Enregistre la pièce jointe sur le disque dur
    ''' </summary>
    ''' <returns>Chemin complet du fichier</returns>
    Public Function Enregistrer(ByVal _CheminDossier As String, Optional ByVal _NomFichier As String = "") As String
        Try
            Dim _CheminComplet As String = ""
            Select Case _Mode
                Case tTypePieceJointe.Fichier
                    ' If the source file has gone, it is rebuilt from _Data in the temp folder and
                    ' _Chemin is moved there, so the copy below reads from that new place.
                    Dim FicPhy As New FileInfo(_Chemin)
                    If Not FicPhy.Exists Then
                        If _Data IsNot Nothing Then
                            _Chemin = IO.Path.Combine(IO.Path.GetTempPath, NomComplet)
                            If File.Exists(_Chemin) Then
                                File.Delete(_Chemin)
                            End If
                            Defaut.CreerFichierDepuisByte(_Data, _Chemin)
                            FicPhy = New FileInfo(_Chemin)
                        Else
                            Return ""
                        End If
                    End If

                    If _NomFichier <> "" Then
                        _CheminComplet = IO.Path.Combine(_CheminDossier, _NomFichier)
                    Else
                        ' Without _NomFichier, the on-disk name of the source is used, not
                        ' NomComplet.
                        _CheminComplet = IO.Path.Combine(_CheminDossier, FicPhy.Name)
                    End If
                    If File.Exists(_CheminComplet) Then
                        ' No is the default button. Declining returns an empty string and leaves
                        ' the existing file untouched.
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Le fichier [" & _CheminComplet & "] existe déjà. Voulez-vous le remplacer ?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                            File.Delete(_CheminComplet)
                        Else
                            Return ""
                        End If
                    End If
                    ' File.Copy does not overwrite, which is why an existing target was deleted
                    ' above.
                    IO.File.Copy(Me.Chemin, _CheminComplet)
                Case tTypePieceJointe.Imap
                    If _NomFichier <> "" Then
                        _CheminComplet = IO.Path.Combine(_CheminDossier, _NomFichier)
                    Else
                        _CheminComplet = IO.Path.Combine(_CheminDossier, NomComplet)
                    End If
                    If File.Exists(_CheminComplet) Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Le fichier [" & _CheminComplet & "] existe déjà. Voulez-vous le remplacer ?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                            File.Delete(_CheminComplet)
                        Else
                            Return ""
                        End If
                    End If
                    ' The bytes are fetched from the server again on each save, even when _Data is
                    ' already filled, and the cache is refreshed.
                    _Data = LireDonneesImap()
                    Defaut.CreerFichierDepuisByte(_Data, _CheminComplet)
                Case tTypePieceJointe.Base
                    If _NomFichier <> "" Then
                        _CheminComplet = IO.Path.Combine(_CheminDossier, _NomFichier)
                    Else
                        _CheminComplet = IO.Path.Combine(_CheminDossier, NomComplet)
                    End If
                    If File.Exists(_CheminComplet) Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Le fichier [" & _CheminComplet & "] existe déjà. Voulez-vous le remplacer ?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                            File.Delete(_CheminComplet)
                        Else
                            Return ""
                        End If
                    End If

                    ' With neither cached bytes nor a row, nothing is written, and the existence
                    ' check below returns an empty string.
                    If _Data Is Nothing Then
                        If _IsCompressed Then
                            If m_Fichier IsNot Nothing Then
                                _Data = Declaration.CompressionTool.DecompressBytes(m_Fichier.Data)
                            End If
                        Else
                            If m_Fichier IsNot Nothing Then
                                _Data = m_Fichier.Data
                            End If
                        End If
                    End If
                    If _Data IsNot Nothing Then
                        Defaut.CreerFichierDepuisByte(_Data, _CheminComplet)
                    End If
                Case tTypePieceJointe.Exchange
                    If _NomFichier <> "" Then
                        _CheminComplet = IO.Path.Combine(_CheminDossier, _NomFichier)
                    Else
                        _CheminComplet = IO.Path.Combine(_CheminDossier, NomComplet)
                    End If
                    If File.Exists(_CheminComplet) Then
                        If DevExpress.XtraEditors.XtraMessageBox.Show("Le fichier [" & _CheminComplet & "] existe déjà. Voulez-vous le remplacer ?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                            File.Delete(_CheminComplet)
                        Else
                            Return ""
                        End If
                    End If

                    ' The attachment is reloaded from the server on each save, as in Ouvrir.
                    Dim PJ As FileAttachment = CType(_EmailExchange.Attachments(_IndexPJ), FileAttachment)
                    PJ.Load()
                    _Data = PJ.Content
                    If _Data IsNot Nothing Then
                        Defaut.CreerFichierDepuisByte(_Data, _CheminComplet)
                    End If
            End Select
            ' Success is judged by whether the file exists. The file is then recorded in
            ' _FichierPhysique so CheminComplet, Ouvrir and GetTaille reuse it. An unmatched mode
            ' leaves _CheminComplet empty and ends here with an empty string.
            If File.Exists(_CheminComplet) Then
                _FichierPhysique = New FileInfo(_CheminComplet)
                Return _FichierPhysique.FullName
            Else
                Return ""
            End If
        Catch ts As Threading.ThreadAbortException
            Return ""
        Catch ex As Exception
            Fonctions.MessageErreur(ex.Message, MSG_TITLE, "Enregistrer", MessageBoxIcon.Hand)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Obtient la taille de la PJ
    ''' </summary>
    Public Function GetTaille() As Integer
        Try
            Select Case _Mode
                Case tTypePieceJointe.Fichier
                    ' A missing file makes Length throw, and 0 is returned from the catch.
                    If _FichierPhysique Is Nothing OrElse Not _FichierPhysique.Exists Then
                        _FichierPhysique = New FileInfo(Chemin)
                    End If
                    Return CType(_FichierPhysique.Length, Integer)
                Case tTypePieceJointe.Base
                    If _FichierPhysique Is Nothing OrElse Not _FichierPhysique.Exists Then
                        ' To be measured, the bytes are first written to a new random folder. If
                        ' Enregistrer returns an empty string, FileInfo("") throws and the result
                        ' is 0.
                        _FichierPhysique = New FileInfo(Enregistrer(Fonctions.GenererDossierAleatoire.FullName))
                    End If
                    Return CType(_FichierPhysique.Length, Integer)
                Case tTypePieceJointe.Imap
                    ' The server reports the size without the attachment being downloaded.
                    Return _Imap.GetMailAttachSize(_Email, _IndexPJ)
                ' Exchange falls through to End Function with no Return, so Visual Basic returns
                ' the Integer default, 0.
                Case Else
            End Select
        Catch ex As Exception
            Return 0
        End Try
    End Function
#End Region
End Class

' Serves images to the DevExpress rich edit HTML pipeline in two directions.
' CustomUriStreamProvider unpacks a MyMessage into a fresh temporary folder, with the attachments
' plus the body as Message.html. When asked for an image URL, it resolves the URL to a file in
' that folder and returns the file's bytes as a stream. CustomUriProvider exports an editor's
' document to HTML, storing a MyImage for each image the exporter meets and returning a cid
' reference for it. The two classes share no state.
Imports DevExpress.Office.Services
Imports DevExpress.XtraRichEdit
Imports DevExpress.Office.Utils
Imports DevExpress.XtraRichEdit.Export


Public Class CustomUriStreamProvider
    Implements IUriStreamProvider

    Private m_Folder As String
    Private m_Fichier As System.IO.FileInfo
    ''' <summary>
    ''' When True, GetStream returns Nothing for every URL; set by Desactiver and cleared again
    ''' whenever a message is loaded or CreerHTMLAvecImageIncluse completes.
    ''' </summary>
    Private m_Desactiver As Boolean = False
    Private int_IdImage_RTF As Integer = 0
    Private m_MyMessage As MyMessage
    Private m_Connexion As Defaut.tConnexion


    Public Property MyMessage As MyMessage
        Get
            Return m_MyMessage
        End Get
        Set(ByVal value As MyMessage)
            m_MyMessage = value
            ' Picks a random subfolder under m_Dir_Tmp_dir_tmp; on a name clash the retry draws
            ' from the system temp path instead, so the final folder may live in either place.
            Dim RepertoireTemp As New System.IO.DirectoryInfo(System.IO.Path.Combine(m_Dir_Tmp_dir_tmp.FullName, System.IO.Path.GetRandomFileName))
            While RepertoireTemp.Exists
                RepertoireTemp = New System.IO.DirectoryInfo(System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName))
            End While
            RepertoireTemp.Create()
            value.EnregistrerPJ(RepertoireTemp.FullName)
            m_Folder = RepertoireTemp.FullName & "\"

            m_Fichier = New System.IO.FileInfo(Folder & "Message.html")
            ' The body is written in Windows-1252 (code page 1252), the same encoding
            ' CreerHTMLAvecImageIncluse reads it back with; passing False overwrites any existing
            ' Message.html.
            Using message As New System.IO.StreamWriter(m_Fichier.FullName, False, System.Text.Encoding.GetEncoding(1252))
                message.Write(value.Message)
                message.Flush()
                message.Close()
                message.Dispose()
            End Using

            m_Desactiver = False
            int_IdImage_RTF = 0
        End Set
    End Property
    Friend ReadOnly Property Fichier() As String
        Get
            Return m_Fichier.FullName
        End Get
    End Property
    Friend ReadOnly Property Folder() As String
        Get
            Return m_Folder
        End Get
    End Property


    ''' <summary>
    ''' Performs the same unpacking as the MyMessage setter and also stores the connection that
    ''' GetStream uses in Base mode; a failure is reported through MessageErreur.
    ''' </summary>
    Public Sub New(ByVal _Message As MyMessage, ByVal _Connexion As tConnexion)
        Try
            m_MyMessage = _Message
            m_Connexion = _Connexion
            Dim RepertoireTemp As New System.IO.DirectoryInfo(System.IO.Path.Combine(m_Dir_Tmp_dir_tmp.FullName, System.IO.Path.GetRandomFileName))
            While RepertoireTemp.Exists
                RepertoireTemp = New System.IO.DirectoryInfo(System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName))
            End While
            RepertoireTemp.Create()
            _Message.EnregistrerPJ(RepertoireTemp.FullName)
            m_Folder = RepertoireTemp.FullName & "\"


            m_Fichier = New System.IO.FileInfo(Folder & "Message.html")
            Using message As New System.IO.StreamWriter(m_Fichier.FullName, False, System.Text.Encoding.GetEncoding(1252))
                message.Write(_Message.Message)
                message.Flush()
                message.Close()
                message.Dispose()
            End Using

            m_Desactiver = False
            int_IdImage_RTF = 0
        Catch Issue As Exception
            MessageErreur(Issue.Message, "CustomUriStreamProvider", "NEW", MessageBoxIcon.Hand)
        End Try
    End Sub
    ''' <summary>
    ''' Resolves an image URL to a file name inside m_Folder, loads that file and returns it as a
    ''' MemoryStream; a disabled state, a missing file or any exception yields Nothing.
    ''' </summary>
    Public Function GetStream(ByVal url As String) As System.IO.Stream Implements IUriStreamProvider.GetStream
        Try
            If m_Desactiver Then Return Nothing

            Dim ImageID As String = ""
            Dim FichierImage As String = url
            ' For url cid:logo.png the lookup key becomes logo.png, which is everything after the
            ' first colon, including any @ suffix; a bare name with no colon takes the next ole
            ' counter value, e.g. ole0.bmp, then ole1.bmp.
            If url.Contains(":") Then
                ImageID = url.Substring(url.IndexOf(":"c) + 1)

            Else
                ImageID = "ole" & int_IdImage_RTF & ".bmp"
                int_IdImage_RTF += 1
            End If

            ' Looks up the file name by RelatedID: the Autre/Fichier and Exchange/Imap branches do
            ' the same search in the message's ImagesEmbedded list, and if nothing matches,
            ' FichierImage keeps the raw url.
            Select Case m_MyMessage.Mode

                Case MyMessage.tMode.Autre, MyMessage.tMode.Fichier
                    Dim Images As List(Of PiecesJointe) = m_MyMessage.ImagesEmbedded
                    If Images IsNot Nothing Then
                        Dim Image As PiecesJointe = Images.Find(Function(_PJ As PiecesJointe) _PJ.RelatedID.Equals(ImageID))
                        If Image IsNot Nothing Then
                            FichierImage = Image.NomComplet
                        End If
                    End If

                Case MyMessage.tMode.Exchange, MyMessage.tMode.Imap
                    Dim Images As List(Of PiecesJointe) = m_MyMessage.ImagesEmbedded
                    If Images IsNot Nothing Then
                        Dim Image As PiecesJointe = Images.Find(Function(_PJ As PiecesJointe) _PJ.RelatedID.Equals(ImageID))
                        If Image IsNot Nothing Then
                            FichierImage = Image.NomComplet
                        End If
                    End If

                ' Base mode queries the FICHIER table for rows with that RelatedID over
                ' m_Connexion.Messages_Connection and builds the name from the first row, Libelle
                ' followed directly by Extension.
                Case MyMessage.tMode.Base
                    Using dtsFichiers As New dst_Messages.FICHIERDataTable
                        Using tblFichier_Tableadapter As New dst_MessagesTableAdapters.FICHIERTableAdapter
                            tblFichier_Tableadapter.Connection = m_Connexion.Messages_Connection
                            tblFichier_Tableadapter.FillByRelatedID(dtsFichiers, ImageID)
                        End Using
                        If dtsFichiers.Rows.Count > 0 Then
                            Dim drCurrent As dst_Messages.FICHIERRow = dtsFichiers.AsEnumerable.First
                            FichierImage = drCurrent.Libelle & drCurrent.Extension
                        End If
                    End Using

            End Select

            ' FichierImage starts as url, so this fallback runs only when url is empty or the
            ' matched record produced an empty name.
            If FichierImage = "" Then
                If url.Contains("@") Then
                    ' Takes the text between the first colon and the first @: cid:logo.png@part1
                    ' gives logo.png.
                    FichierImage = url.Substring(url.IndexOf(":"c) + 1, url.IndexOf("@"c) - url.IndexOf(":"c) - 1)

                ElseIf url.Contains(":") Then
                    FichierImage = url.Substring(url.IndexOf(":"c) + 1)

                Else
                    FichierImage = "ole" & int_IdImage_RTF & ".bmp"
                    int_IdImage_RTF += 1
                End If
            End If

            ' The name is appended to m_Folder, so it must be relative to the message folder; the
            ' image is decoded and re-encoded in its own RawFormat rather than having its file
            ' bytes copied.
            If FichierImage <> "" AndAlso System.IO.File.Exists(m_Folder & FichierImage) Then
                Dim MS As New IO.MemoryStream
                Dim Image As Image = Image.FromFile(m_Folder & FichierImage)
                Image.Save(MS, Image.RawFormat)

                ' Save leaves the position at the end of the stream, so without rewinding, a
                ' reader would find no data.
                MS.Seek(0, IO.SeekOrigin.Begin)
                Return MS
            Else
                Return Nothing
            End If

        Catch ex As Exception
            Return Nothing
        End Try


    End Function
    Public Sub Desactiver()
        m_Desactiver = True
    End Sub

    ''' <summary>
    ''' Pas utilisée car les etats ont besoin de la structure se référant à chaque pièces jointe !
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CreerHTMLAvecImageIncluse()
        Try
            ' Rewrites Message.html so each cid image reference points at a path inside Folder.
            ' Scanning uses the original text while replacements go into a copy, so indices that
            ' were found stay valid however the copy's length changes.
            Using html As New IO.StreamReader(Fichier, System.Text.Encoding.GetEncoding(1252))
                Dim ContenuHTML As String = html.ReadToEnd
                Dim ContenuHTMLModifie As String
                ContenuHTMLModifie = ContenuHTML
                Dim IndexPosition As Integer = 0
                Dim IndexImageDebut As Integer = -1

                IndexImageDebut = ContenuHTML.IndexOf("src=""cid", IndexPosition)
                While IndexImageDebut <> -1
                    Dim IndexImageFin = ContenuHTML.IndexOf("""", IndexImageDebut + 5)
                    '<img alt="" src="cid:PJ-0-01-00.mef" style="BORDER-RIGHT: 2px ridge; BORDER-TOP: 2px ridge; BORDER-LEFT: 2px ridge; BORDER-BOTTOM: 2px ridge; BORDER-BOTTOM-COLOR: black; BORDER-LEFT-COLOR: black; BORDER-TOP-COLOR: black; BORDER-RIGHT-COLOR: black" border=0>

                    If IndexImageFin <> -1 Then
                        ' ImgTag runs from src=" to just before the closing quote, e.g.
                        ' src="cid:logo.png@part1; the part between the colon and the @
                        ' (logo.png), or everything after the colon when there is no @, becomes
                        ' the file name. Replace changes every identical occurrence, not just this
                        ' one.
                        Dim ImgTag As String = ContenuHTML.Substring(IndexImageDebut, IndexImageFin - IndexImageDebut)
                        Dim IndexFirstDoublePoint As Integer = ImgTag.IndexOf(":")
                        Dim IndexArobase As Integer = ImgTag.IndexOf("@"c)
                        Dim RegularExpression As String = ""
                        If IndexArobase <> -1 Then
                            RegularExpression = ImgTag.Substring(IndexFirstDoublePoint + 1, IndexArobase - (IndexFirstDoublePoint + 1))

                            ContenuHTMLModifie = ContenuHTMLModifie.Replace(ImgTag, "src=""" & Folder & RegularExpression & """")
                        Else
                            RegularExpression = ImgTag.Substring(IndexFirstDoublePoint + 1)
                            ContenuHTMLModifie = ContenuHTMLModifie.Replace(ImgTag, "src=""" & Folder & RegularExpression)
                        End If
                    End If

                    ' Restarts the search one character past the current match so the same src is
                    ' not found again; the loop ends when IndexOf returns -1.
                    IndexPosition = IndexImageDebut + 1
                    IndexImageDebut = ContenuHTML.IndexOf("src=""cid", IndexPosition)
                End While
                ' The reader is closed before CreateText reopens the same file for writing, which
                ' would otherwise conflict with the still-open reader.
                html.Close()
                html.Dispose()

                Using file As System.IO.StreamWriter = m_Fichier.CreateText()
                    file.Write(ContenuHTMLModifie)
                    file.Close()
                    file.Dispose()
                End Using
            End Using

            m_Desactiver = False
            int_IdImage_RTF = 0

        Catch Issue As Exception

        End Try


    End Sub

End Class

''' <summary>
''' Exports a rich edit's document to HTML while collecting each embedded image as a MyImage;
''' BodyHTML and ImagesEmbedded are filled only after RecupererImagesIntegrees has run.
''' </summary>
Public Class CustomUriProvider
    Implements IUriProvider


    Private Enum tTypeRich
        Serveur
        RicheEdit
    End Enum

    Private Delegate Sub RecupererImages()

    ''' <summary>
    ''' Holds the next image number, starting at 1 and never reset, so names stay unique across
    ''' repeated exports from one instance; _Images likewise keeps growing.
    ''' </summary>
    Private _ImageId As Integer
    Private _RichEdit As Object
    Private _Images As List(Of MyImage)
    Private _CorpsHTML As String
    Private m_TypeRich As tTypeRich
    Private _RecupererImages As RecupererImages


    Public ReadOnly Property BodyHTML As String
        Get
            Return _CorpsHTML
        End Get
    End Property

    Public ReadOnly Property ImagesEmbedded As List(Of MyImage)
        Get
            Return _Images
        End Get
    End Property


    Public Sub New(ByVal _RichEditControlServer As RichEditDocumentServer)
        _RichEdit = _RichEditControlServer
        m_TypeRich = tTypeRich.Serveur
        _CorpsHTML = ""
        _Images = New List(Of MyImage)
        _ImageId = 1
        _RecupererImages = AddressOf RecupererImagesIntegrees
    End Sub

    Public Sub New(ByVal _RichEditControl As DevExpress.XtraRichEdit.RichEditControl)
        _RichEdit = _RichEditControl
        m_TypeRich = tTypeRich.RicheEdit
        _CorpsHTML = ""
        _Images = New List(Of MyImage)
        _ImageId = 1
        _RecupererImages = AddressOf RecupererImagesIntegrees
    End Sub

    Public Sub Dispose()
        _RecupererImages = Nothing
    End Sub

    ''' <summary>
    ''' Attaches OnBeforeExport only for the duration of GetHtmlText, so the encoding override
    ''' affects this export alone. Passing Me makes the exporter call CreateImageUri for each image.
    ''' Calls on _RichEdit use late binding because it is typed Object. Exceptions are swallowed,
    ''' leaving BodyHTML at its previous value.
    ''' </summary>
    Public Sub RecupererImagesIntegrees()
        Try
            Select Case m_TypeRich
                Case tTypeRich.Serveur
                    AddHandler CType(_RichEdit, RichEditDocumentServer).BeforeExport, AddressOf OnBeforeExport
                    _CorpsHTML = _RichEdit.Document.GetHtmlText(_RichEdit.Document.Range, Me)
                    RemoveHandler CType(_RichEdit, RichEditDocumentServer).BeforeExport, AddressOf OnBeforeExport

                Case tTypeRich.RicheEdit
                    ' A RichEditControl belongs to the UI thread, so a call from another thread
                    ' re-enters this method through Invoke and waits for it to finish there.
                    If _RichEdit.InvokeRequired Then
                        Dim d As New RecupererImages(AddressOf RecupererImagesIntegrees)
                        _RichEdit.Invoke(d)
                    Else
                        AddHandler CType(_RichEdit, RichEditControl).BeforeExport, AddressOf OnBeforeExport
                        _CorpsHTML = _RichEdit.Document.GetHtmlText(_RichEdit.Document.Range, Me)
                        RemoveHandler CType(_RichEdit, RichEditControl).BeforeExport, AddressOf OnBeforeExport
                    End If
            End Select
        Catch Issue As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Forces Windows-1252 on HTML exports; the CType throws for other option types, and the empty
    ''' Catch absorbs that.
    ''' </summary>
    Public Sub OnBeforeExport(sender As Object, e As BeforeExportEventArgs)
        Try
            Dim options As HtmlDocumentExporterOptions = CType(e.Options, HtmlDocumentExporterOptions)
            If options IsNot Nothing Then
                options.Encoding = System.Text.Encoding.GetEncoding(1252)
            End If
        Catch Issue As Exception
        End Try

    End Sub

    Public Function CreateCssUri(ByVal rootUri As String, ByVal styleText As String, ByVal relativeUri As String) As String Implements IUriProvider.CreateCssUri
        Return String.Empty
    End Function

    ''' <summary>
    ''' Names each image from the running counter, stores a MyImage with the bytes in the chosen
    ''' format and returns its cid reference to the exporter; on any error it returns an empty
    ''' string instead.
    ''' </summary>
    Public Function CreateImageUri(ByVal rootUri As String, ByVal image As OfficeImage, ByVal relativeUri As String) As String Implements IUriProvider.CreateImageUri
        Try
            ' Format pads to three digits: 1 gives image001 and 1000 gives image1000; a Png image
            ' then yields the reference cid:image001.png.
            Dim FileName As String = String.Format("image{0}", Strings.Format(_ImageId, "000"))
            _ImageId = _ImageId + 1
            Dim Format As OfficeImageFormat = Me.GetActualImageFormat(image.RawFormat)
            Dim NewImage As New MyImage(FileName, "." & Format.ToString.ToLower(), image.GetImageBytes(Format), image.Uri)
            _Images.Add(NewImage)
            Return NewImage.GetCid()
        Catch Issue As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Exif and MemoryBmp are mapped to Png and every other format passes through unchanged; the
    ''' lowercased enum name becomes the file extension.
    ''' </summary>
    Public Function GetActualImageFormat(ByVal _RichEditFormat As OfficeImageFormat) As OfficeImageFormat
        Select Case _RichEditFormat
            Case OfficeImageFormat.Exif, OfficeImageFormat.MemoryBmp
                Return OfficeImageFormat.Png
            Case Else
                Return _RichEditFormat
        End Select
    End Function

    Public Class MyImage
        Private Const MSG_TITLE As String = "Classe [CustomUriProvider.MyImage]"

        Private _Nom, _Extension As String
        Private _Image As Byte()
        Private _PathImage As String


        Public Sub New(ByVal Nom As String, ByVal Extension As String, ByVal Image As Byte(), CheminImage As String)
            _Nom = Nom
            _Extension = Extension
            _Image = Image
            _PathImage = CheminImage

            ' When the image's source Uri is not an existing file, the bytes are written into a
            ' new random folder so that CheminImage points to a file on disk.
            If Not System.IO.File.Exists(CheminImage) Then
                _PathImage = IO.Path.Combine(GenererDossierAleatoire.FullName, Nom & Extension)
                CreerFichierDepuisByte(_Image, _PathImage)
            End If
        End Sub

        Public ReadOnly Property Nom As String
            Get
                Return _Nom
            End Get
        End Property

        Public ReadOnly Property Extension As String
            Get
                Return _Extension
            End Get
        End Property

        Public ReadOnly Property MonImage As Byte()
            Get
                Return _Image
            End Get
        End Property

        Public ReadOnly Property CheminImage As String
            Get
                Return _PathImage
            End Get
        End Property

        Public Function GetCid() As String
            Return "cid:" & _Nom & _Extension
        End Function
        ''' <summary>
        ''' Uses the same random-folder scheme as CustomUriStreamProvider: a name clash retries
        ''' under the system temp path, and a failure is reported and returns Nothing.
        ''' </summary>
        Private Function GenererDossierAleatoire() As System.IO.DirectoryInfo
            Try
                Dim Dossier As New System.IO.DirectoryInfo(System.IO.Path.Combine(m_Dir_Tmp_dir_tmp.FullName, System.IO.Path.GetRandomFileName))

                While Dossier.Exists
                    Dossier = New System.IO.DirectoryInfo(System.IO.Path.Combine(System.IO.Path.GetTempPath(), System.IO.Path.GetRandomFileName))
                End While

                Dossier.Create()
                Return Dossier
            Catch Issue As Exception
                MessageErreur(Issue.Message, MSG_TITLE, "GenererDossierAleatoire", MessageBoxIcon.Hand)
                Return Nothing
            End Try
        End Function
    End Class

End Class

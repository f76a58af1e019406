' Stand-in for the DevExpress rich edit document API (DevExpress WinForms and Office, not served), the members
' 003_Messages calls: the control and a document server over a RichTextBox. HTML set as HtmlText shows as its text
' (paragraphs and line breaks kept; a renderer is not rebuilt) and is given back as set until the text is edited;
' the document's HTML export writes the text as HTML paragraphs. Documents load from RTF and plain text files.
' The URI services keep the providers registered with them.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace DevExpress.Office.Utils
    Public Enum OfficeImageFormat
        None = 0
        Bmp = 1
        Exif = 3
        Gif = 4
        Icon = 5
        Jpeg = 6
        MemoryBmp = 7
        Png = 8
    End Enum

    ''' <summary>An image of a document: its format and bytes.</summary>
    Partial Public Class OfficeImage
        Public Sub New(image As Image)
            NativeImage = image
        End Sub
        Public ReadOnly Property NativeImage As Image
        Public Property Uri As String = ""
        Public ReadOnly Property RawFormat As OfficeImageFormat
            Get
                Dim f = NativeImage.RawFormat
                If f.Equals(Imaging.ImageFormat.Jpeg) Then Return OfficeImageFormat.Jpeg
                If f.Equals(Imaging.ImageFormat.Gif) Then Return OfficeImageFormat.Gif
                If f.Equals(Imaging.ImageFormat.Bmp) Then Return OfficeImageFormat.Bmp
                If f.Equals(Imaging.ImageFormat.MemoryBmp) Then Return OfficeImageFormat.MemoryBmp
                Return OfficeImageFormat.Png
            End Get
        End Property
        Public Function GetImageBytes(format As OfficeImageFormat) As Byte()
            Using ms As New MemoryStream()
                Dim f = Imaging.ImageFormat.Png
                Select Case format
                    Case OfficeImageFormat.Jpeg : f = Imaging.ImageFormat.Jpeg
                    Case OfficeImageFormat.Gif : f = Imaging.ImageFormat.Gif
                    Case OfficeImageFormat.Bmp : f = Imaging.ImageFormat.Bmp
                End Select
                NativeImage.Save(ms, f)
                Return ms.ToArray()
            End Using
        End Function
    End Class
End Namespace

Namespace DevExpress.Office.Services
    Public Interface IUriProvider
        Function CreateCssUri(rootUri As String, styleText As String, relativeUri As String) As String
        Function CreateImageUri(rootUri As String, image As DevExpress.Office.Utils.OfficeImage, relativeUri As String) As String
    End Interface

    Public Interface IUriStreamProvider
        Function GetStream(url As String) As Stream
    End Interface

    Public Interface IUriProviderService
        Sub RegisterProvider(provider As IUriProvider)
        Sub UnregisterProvider(provider As IUriProvider)
    End Interface

    Public Interface IUriStreamService
        Sub RegisterProvider(provider As IUriStreamProvider)
        Sub UnregisterProvider(provider As IUriStreamProvider)
    End Interface

    ''' <summary>Keeps the providers registered by a control.</summary>
    Friend Class UriServices
        Implements IUriProviderService, IUriStreamService
        Friend ReadOnly Providers As New List(Of IUriProvider)
        Friend ReadOnly StreamProviders As New List(Of IUriStreamProvider)
        Public Sub RegisterProvider(provider As IUriProvider) Implements IUriProviderService.RegisterProvider
            Providers.Insert(0, provider)
        End Sub
        Public Sub UnregisterProvider(provider As IUriProvider) Implements IUriProviderService.UnregisterProvider
            Providers.Remove(provider)
        End Sub
        Public Sub RegisterProvider1(provider As IUriStreamProvider) Implements IUriStreamService.RegisterProvider
            StreamProviders.Insert(0, provider)
        End Sub
        Public Sub UnregisterProvider1(provider As IUriStreamProvider) Implements IUriStreamService.UnregisterProvider
            StreamProviders.Remove(provider)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Export
    Partial Public Class DocumentExporterOptions
    End Class

    Partial Public Class HtmlDocumentExporterOptions
        Inherits DocumentExporterOptions
        Public Property Encoding As Encoding = Encoding.UTF8
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.API.Native
    Public Enum StrikeoutType
        None = 0
        [Single] = 1
        [Double] = 2
    End Enum

    Public Enum UnderlineType
        None = 0
        [Single] = 1
        [Double] = 5
    End Enum

    ''' <summary>
    ''' Only three alignments exist here; the DevExpress enum also has Justify.
    ''' </summary>
    Public Enum ParagraphAlignment
        Left = 0
        Right = 1
        Center = 2
    End Enum

    Public Enum ParagraphFirstLineIndent
        None = 0
    End Enum

    Public Enum ParagraphLineSpacing
        [Single] = 0
        [Double] = 2
        Multiple = 3
    End Enum

    Partial Public Class CharacterStyle
        Public Property Name As String = ""
    End Class

    Partial Public Class ParagraphStyle
        Public Property Name As String = ""
    End Class

    Partial Public Class DocumentRange
        Friend Sub New(start As Integer, length As Integer)
            Me.Start = start
            Me.Length = length
        End Sub
        ''' <summary>
        ''' Start is a plain character offset here, whereas in DevExpress DocumentRange.Start is a
        ''' DocumentPosition object.
        ''' </summary>
        Public ReadOnly Property Start As Integer
        Public ReadOnly Property Length As Integer
    End Class

    ''' <summary>The document of a rich edit control or document server.</summary>
    Partial Public Class Document
        Friend ReadOnly Owner As DevExpress.XtraRichEdit.IRichEditHost
        Friend Sub New(owner As DevExpress.XtraRichEdit.IRichEditHost)
            Me.Owner = owner
        End Sub
        Public ReadOnly Property Range As DocumentRange
            Get
                Return New DocumentRange(0, Owner.Box.TextLength)
            End Get
        End Property
        Public ReadOnly Property Text As String
            Get
                Return Owner.Box.Text
            End Get
        End Property
        ''' <summary>The range's text as HTML paragraphs (the export options are raised first through BeforeExport).</summary>
        Public Function GetHtmlText(range As DocumentRange, provider As DevExpress.Office.Services.IUriProvider) As String
            ' The provider argument is never used, so no image or style URIs come from it;
            ' DevExpress routes exported images and CSS through the given IUriProvider. The range
            ' only clips the plain text, and whatever BeforeExport handlers set on the options,
            ' Encoding included, leaves the returned HTML unchanged.
            Dim options As New DevExpress.XtraRichEdit.Export.HtmlDocumentExporterOptions
            Owner.RaiseBeforeExport(New DevExpress.XtraRichEdit.BeforeExportEventArgs(options))
            Dim t = Owner.Box.Text
            If range IsNot Nothing Then t = t.Substring(Math.Min(range.Start, t.Length), Math.Min(range.Length, Math.Max(0, t.Length - range.Start)))
            Return DevExpress.XtraRichEdit.HtmlConvert.FromText(t)
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit

    Public Enum DocumentFormat
        PlainText = 1
        Rtf = 2
        Html = 3
        OpenXml = 4
        Mht = 5
        WordML = 6
        OpenDocument = 7
        Doc = 9
    End Enum

    Public Enum DocumentCapability
        [Default] = 0
        Disabled = 1
        Enabled = 2
        Hidden = 3
    End Enum

    Partial Public Class BeforeExportEventArgs
        Inherits EventArgs
        Public Sub New(options As DevExpress.XtraRichEdit.Export.DocumentExporterOptions)
            Me.Options = options
        End Sub
        Public ReadOnly Property Options As DevExpress.XtraRichEdit.Export.DocumentExporterOptions
    End Class
    Public Delegate Sub BeforeExportEventHandler(sender As Object, e As BeforeExportEventArgs)

    Partial Public Class RichEditBehaviorOptions
        Public Property Save As DocumentCapability
        Public Property SaveAs As DocumentCapability
        Public Property Cut As DocumentCapability
        Public Property Copy As DocumentCapability
        Public Property Paste As DocumentCapability
        Public Property Drag As DocumentCapability
        Public Property Drop As DocumentCapability
    End Class

    Partial Public Class DocumentCapabilitiesOptions
        Public Property Bookmarks As DocumentCapability
        Public Property Undo As DocumentCapability
    End Class

    Partial Public Class BookmarkOptions
        Public Property AllowNameResolution As Boolean = True
    End Class

    Partial Public Class RichEditControlOptions
        Public ReadOnly Property Behavior As New RichEditBehaviorOptions
        Public ReadOnly Property DocumentCapabilities As New DocumentCapabilitiesOptions
        Public ReadOnly Property Bookmarks As New BookmarkOptions
    End Class

    Friend Interface IRichEditHost
        ReadOnly Property Box As RichTextBox
        Sub RaiseBeforeExport(e As BeforeExportEventArgs)
    End Interface

    ''' <summary>HTML to text (paragraphs and breaks kept) and text to HTML.</summary>
    Friend Module HtmlConvert
        Friend Function ToText(html As String) As String
            If html Is Nothing Then Return ""
            Dim t = Regex.Replace(html, "<(script|style|head)[^>]*>.*?</\1>", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            t = Regex.Replace(t, "\r?\n", " ")
            t = Regex.Replace(t, "<(br|/p|/div|/tr|/h[1-6]|/li)[^>]*>", vbLf, RegexOptions.IgnoreCase)
            t = Regex.Replace(t, "<[^>]+>", "")
            t = System.Net.WebUtility.HtmlDecode(t)
            Return Regex.Replace(t, "[ \t]+", " ").Replace(vbLf & " ", vbLf).Trim()
        End Function

        Friend Function FromText(text As String) As String
            Dim sb As New StringBuilder("<html><body>")
            For Each para In If(text, "").Replace(vbCrLf, vbLf).Split(ChrW(10))
                sb.Append("<p>").Append(System.Net.WebUtility.HtmlEncode(para)).Append("</p>")
            Next
            Return sb.Append("</body></html>").ToString()
        End Function
    End Module

    Partial Public Class RichEditControl
        Implements IRichEditHost

        Public Event BeforeExport As BeforeExportEventHandler
        Public Event DocumentLoaded As EventHandler
        Private m_Html As String
        Private m_HtmlShown As String
        Private m_Document As DevExpress.XtraRichEdit.API.Native.Document
        Private ReadOnly m_Services As New DevExpress.Office.Services.UriServices

        Public Property MenuManager As Object
        Public Property EnableToolTips As Boolean
        Public Property ShowCaretInReadOnly As Boolean = True

        Private ReadOnly Property Box As RichTextBox Implements IRichEditHost.Box
            Get
                Return Me
            End Get
        End Property

        Private Sub RaiseBeforeExport(e As BeforeExportEventArgs) Implements IRichEditHost.RaiseBeforeExport
            RaiseEvent BeforeExport(Me, e)
        End Sub

        Public ReadOnly Property Document As DevExpress.XtraRichEdit.API.Native.Document
            Get
                If m_Document Is Nothing Then m_Document = New DevExpress.XtraRichEdit.API.Native.Document(Me)
                Return m_Document
            End Get
        End Property

        ''' <summary>The HTML set (while the text shown is unchanged), else the text as HTML.</summary>
        Public Property HtmlText As String
            Get
                ' Once the shown text is edited, the stored HTML is dropped for bare paragraphs,
                ' so fonts, colours and pictures applied in the RichTextBox never reach the HTML;
                ' DevExpress builds HtmlText from the formatted document.
                If m_Html IsNot Nothing AndAlso Text = m_HtmlShown Then Return m_Html
                Return HtmlConvert.FromText(Text)
            End Get
            Set(value As String)
                m_Html = value
                Text = HtmlConvert.ToText(value)
                m_HtmlShown = Text
                Modified = False
                RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub LoadDocument(path As String)
            ' Only a .rtf extension selects RTF; .html, .docx or any other file is read as plain
            ' text, whereas DevExpress picks the format from the extension.
            LoadDocument(path, If(IO.Path.GetExtension(path).Equals(".rtf", StringComparison.OrdinalIgnoreCase), DocumentFormat.Rtf, DocumentFormat.PlainText))
        End Sub

        ''' <summary>Loads an RTF, HTML or text file; other formats show their readable text.</summary>
        Public Sub LoadDocument(path As String, format As DocumentFormat)
            Select Case format
                Case DocumentFormat.Rtf
                    LoadFile(path, RichTextBoxStreamType.RichText)
                Case DocumentFormat.Html
                    HtmlText = File.ReadAllText(path)
                    Exit Sub
                Case DocumentFormat.PlainText
                    Text = File.ReadAllText(path)
                Case Else
                    Text = ReadableText(path)
            End Select
            m_Html = Nothing
            Modified = False
            RaiseEvent DocumentLoaded(Me, EventArgs.Empty)
        End Sub

        ''' <summary>The readable runs of a file of another format (a renderer for it is not rebuilt).</summary>
        Private Shared Function ReadableText(path As String) As String
            Dim bytes = File.ReadAllBytes(path)
            Return String.Join(" ", Regex.Matches(Encoding.GetEncoding(1252).GetString(bytes), "[\p{L}\p{N}\p{P} ]{4,}").Cast(Of Match).Select(Function(m) m.Value))
        End Function

        Public Shadows Function GetService(Of T)() As T
            Return CType(GetService(GetType(T)), T)
        End Function

        Public Shadows Function GetService(serviceType As Type) As Object
            If serviceType Is GetType(DevExpress.Office.Services.IUriProviderService) OrElse serviceType Is GetType(DevExpress.Office.Services.IUriStreamService) Then Return m_Services
            Return MyBase.GetService(serviceType)
        End Function
    End Class

    ''' <summary>A rich edit document without a window.</summary>
    Partial Public Class RichEditDocumentServer
        Implements IRichEditHost, IDisposable
        Private ReadOnly m_Box As New RichTextBox()
        Private m_Document As DevExpress.XtraRichEdit.API.Native.Document
        Public Event BeforeExport As BeforeExportEventHandler

        Private ReadOnly Property Box As RichTextBox Implements IRichEditHost.Box
            Get
                Return m_Box
            End Get
        End Property

        Private Sub RaiseBeforeExport(e As BeforeExportEventArgs) Implements IRichEditHost.RaiseBeforeExport
            RaiseEvent BeforeExport(Me, e)
        End Sub

        Public ReadOnly Property Document As DevExpress.XtraRichEdit.API.Native.Document
            Get
                If m_Document Is Nothing Then m_Document = New DevExpress.XtraRichEdit.API.Native.Document(Me)
                Return m_Document
            End Get
        End Property

        ''' <summary>The document as RTF; text that is not RTF is taken as plain text.</summary>
        Public Property RtfText As String
            Get
                Return m_Box.Rtf
            End Get
            Set(value As String)
                If value IsNot Nothing AndAlso value.TrimStart().StartsWith("{\rtf", StringComparison.Ordinal) Then
                    m_Box.Rtf = value
                Else
                    m_Box.Text = If(value, "")
                End If
            End Set
        End Property

        Public Property Text As String
            Get
                Return m_Box.Text
            End Get
            Set(value As String)
                m_Box.Text = value
            End Set
        End Property

        Public Property HtmlText As String
            Get
                ' The server keeps no HTML that was set, so this is rebuilt from the plain text
                ' even right after HtmlText was assigned; DevExpress exports the document with its
                ' formatting.
                Return HtmlConvert.FromText(m_Box.Text)
            End Get
            Set(value As String)
                m_Box.Text = HtmlConvert.ToText(value)
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            m_Box.Dispose()
        End Sub
    End Class

End Namespace

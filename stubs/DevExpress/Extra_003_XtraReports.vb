' Stand-in for DevExpress.XtraReports (the DevExpress report engine, a renderer; not served): a plain stand-in.
' CreateDocument raises BeforePrint on the report and its controls, then lays the visible controls out as lines of
' text (a table row is one line, its cells side by side; rich text gives its plain text). The lines are printed
' through System.Drawing.Printing, previewed in a window of their own, and exported as HTML, RTF (a RichTextBox's) or
' a one-font PDF (written by PDFsharp).
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text

Namespace DevExpress.Utils
    Partial Public Structure PointFloat
        Public Sub New(x As Single, y As Single)
            Me.X = x
            Me.Y = y
        End Sub
        Public Property X As Single
        Public Property Y As Single
    End Structure
End Namespace

Namespace DevExpress.XtraPrinting
    <Flags>
    Public Enum BorderSide
        None = 0
        Bottom = 8
    End Enum

    Public Enum TextAlignment
        TopLeft = 1
        MiddleLeft = 16
        MiddleCenter = 32
    End Enum

    Public Enum PageInfo
        Number = 2
    End Enum

    Partial Public Structure PaddingInfo
        ''' <summary>
        ''' This stub ignores dpi; DevExpress keeps it as the padding's Dpi.
        ''' </summary>
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer, dpi As Single)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer
    End Structure
End Namespace

Namespace DevExpress.XtraReports
    Public Enum ScriptLanguage
        VisualBasic = 1
    End Enum
End Namespace

Namespace DevExpress.XtraReports.UI

    Partial Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseTextAlignment As Boolean = True
        Public Property UseBorders As Boolean = True
        Public Property UseBorderWidth As Boolean = True
        Public Property UsePadding As Boolean = True
        Public Property UseBorderColor As Boolean = True
    End Class

    Partial Public Class XRControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRControl)
        Public Sub AddRange(controls As XRControl())
            For Each c In controls
                Add(c)
            Next
        End Sub
    End Class

    ''' <summary>A report element: its text, visibility and children; BeforePrint is raised before the layout.</summary>
    Partial Public Class XRControl
        Inherits Component
        Implements System.ComponentModel.ISupportInitialize
        Public Overridable Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Overridable Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
        Public Event BeforePrint As PrintEventHandler
        Public Property Name As String = ""
        Public Overridable Property Text As String = ""
        Public Property Visible As Boolean = True
        Public Property Font As Font
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Single = 1
        Public Property Borders As DevExpress.XtraPrinting.BorderSide
        Public Property TextAlignment As DevExpress.XtraPrinting.TextAlignment = DevExpress.XtraPrinting.TextAlignment.TopLeft
        Public Property Padding As DevExpress.XtraPrinting.PaddingInfo
        Public Property LocationFloat As DevExpress.Utils.PointFloat
        Public Property SizeF As SizeF
        Public Property WidthF As Single
        Public Property HeightF As Single
        Public Property Multiline As Boolean
        Public ReadOnly Property StylePriority As New StylePriority
        Public ReadOnly Property Controls As New XRControlCollection

        Friend Overridable Sub RaiseBeforePrint()
            RaiseEvent BeforePrint(Me, New PrintEventArgs())
            For Each c In Controls.ToArray
                c.RaiseBeforePrint()
            Next
        End Sub

        ''' <summary>The lines this control prints (its own text, then its children's from the top down).</summary>
        Friend Overridable Sub Layout(lines As List(Of String))
            If Not Visible Then Exit Sub
            If Text <> "" Then lines.AddRange(Text.Replace(vbCrLf, vbLf).Split(ChrW(10)))
            For Each c In Controls.OrderBy(Function(x) x.LocationFloat.Y)
                c.Layout(lines)
            Next
        End Sub
    End Class

    Partial Public Class XRLabel
        Inherits XRControl
    End Class

    ''' <summary>The page number (the document holds one page of text per printed page).</summary>
    Partial Public Class XRPageInfo
        Inherits XRControl
        Public Property PageInfo As DevExpress.XtraPrinting.PageInfo
        ''' <summary>
        ''' This stub adds no line, so the page number never prints, unlike DevExpress, which prints
        ''' it on each page.
        ''' </summary>
        Friend Overrides Sub Layout(lines As List(Of String))
        End Sub
    End Class

    ''' <summary>Rich text: set as RTF, HTML or plain Text, laid out as its plain text.</summary>
    Partial Public Class XRRichText
        Inherits XRControl
        Private m_Rtf As String = ""
        Private m_Html As String
        Public Property Rtf As String
            Get
                Return m_Rtf
            End Get
            Set(value As String)
                m_Rtf = If(value, "")
                m_Html = Nothing
            End Set
        End Property
        Public Property SerializableRtfString As String
            Get
                Return Rtf
            End Get
            Set(value As String)
                Rtf = value
            End Set
        End Property
        Public Property Html As String
            Get
                Return m_Html
            End Get
            Set(value As String)
                m_Html = value
                m_Rtf = ""
            End Set
        End Property
        Friend Function PlainText() As String
            If m_Html IsNot Nothing Then
                Dim t = System.Text.RegularExpressions.Regex.Replace(m_Html, "<(br|/p|/div|/tr)[^>]*>", vbLf, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                t = System.Text.RegularExpressions.Regex.Replace(t, "<style.*?</style>|<[^>]+>", "", System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline)
                Return System.Net.WebUtility.HtmlDecode(t)
            End If
            If m_Rtf = "" Then Return Text
            Using r As New RichTextBox()
                Try
                    r.Rtf = m_Rtf
                Catch ex As ArgumentException
                    r.Text = m_Rtf
                End Try
                Return r.Text
            End Using
        End Function
        Friend Overrides Sub Layout(lines As List(Of String))
            If Not Visible Then Exit Sub
            lines.AddRange(PlainText().Replace(vbCrLf, vbLf).Split(ChrW(10)))
        End Sub
    End Class

    Partial Public Class XRTableCell
        Inherits XRControl
        ''' <summary>
        ''' This stub keeps Weight but never reads it: cells are joined with two spaces, while
        ''' DevExpress sizes cells by their weights.
        ''' </summary>
        Public Property Weight As Double = 1
        Friend Function CellText() As String
            If Not Visible Then Return ""
            Dim sub1 As New List(Of String)
            For Each c In Controls
                c.Layout(sub1)
            Next
            Return (Text & " " & String.Join(" ", sub1)).Trim
        End Function
    End Class

    Partial Public Class XRTableCellCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRTableCell)
        Public Sub AddRange(cells As XRTableCell())
            For Each c In cells
                Add(c)
            Next
        End Sub
    End Class

    Partial Public Class XRTableRow
        Inherits XRControl
        Public Property Weight As Double = 1
        Public ReadOnly Property Cells As New XRTableCellCollection
        Friend Overrides Sub RaiseBeforePrint()
            MyBase.RaiseBeforePrint()
            For Each c In Cells.ToArray
                c.RaiseBeforePrint()
            Next
        End Sub
        Friend Overrides Sub Layout(lines As List(Of String))
            If Not Visible Then Exit Sub
            Dim t = String.Join("  ", Cells.Select(Function(c) c.CellText()).Where(Function(s) s <> ""))
            If t <> "" Then lines.AddRange(t.Replace(vbCrLf, vbLf).Split(ChrW(10)))
        End Sub
    End Class

    Partial Public Class XRTableRowCollection
        Inherits System.Collections.ObjectModel.Collection(Of XRTableRow)
        Public Sub AddRange(rows As XRTableRow())
            For Each r In rows
                Add(r)
            Next
        End Sub
    End Class

    Partial Public Class XRTable
        Inherits XRControl
        Public ReadOnly Property Rows As New XRTableRowCollection
        Friend Overrides Sub RaiseBeforePrint()
            MyBase.RaiseBeforePrint()
            For Each r In Rows.ToArray
                r.RaiseBeforePrint()
            Next
        End Sub
        Friend Overrides Sub Layout(lines As List(Of String))
            If Not Visible Then Exit Sub
            For Each r In Rows
                r.Layout(lines)
            Next
        End Sub
    End Class

    Partial Public Class Band
        Inherits XRControl
    End Class

    Partial Public Class DetailBand
        Inherits Band
    End Class

    Partial Public Class TopMarginBand
        Inherits Band
    End Class

    Partial Public Class BottomMarginBand
        Inherits Band
    End Class

    Partial Public Class PageFooterBand
        Inherits Band
    End Class

    Partial Public Class PageHeaderBand
        Inherits Band
    End Class

    Partial Public Class BandCollection
        Inherits System.Collections.ObjectModel.Collection(Of Band)
        Public Sub AddRange(bands As Band())
            For Each b In bands
                Add(b)
            Next
        End Sub
    End Class

    ''' <summary>A report: its bands laid out as lines of text, printed, previewed or exported.</summary>
    Partial Public Class XtraReport
        Inherits XRControl
        Public ReadOnly Property Bands As New BandCollection
        Public Property Margins As New Margins(100, 100, 100, 100)
        Public Property PageHeight As Integer = 1100
        Public Property PageWidth As Integer = 850
        ''' <summary>
        ''' This stub defaults to A4, though the 850 by 1100 page size above is Letter, the default
        ''' of DevExpress; nothing in this stub reads PaperKind.
        ''' </summary>
        Public Property PaperKind As PaperKind = PaperKind.A4
        Public Property Version As String = ""
        Public Property ScriptLanguage As DevExpress.XtraReports.ScriptLanguage
        Private m_Lines As List(Of String)

        ''' <summary>Raises BeforePrint and lays the report out.</summary>
        Public Sub CreateDocument()
            RaiseBeforePrint()
            For Each b In Bands.ToArray
                b.RaiseBeforePrint()
            Next
            m_Lines = New List(Of String)
            ' This stub lays out only the detail bands; DevExpress also prints the page header,
            ' page footer and margin bands.
            For Each b In Bands.Where(Function(x) TypeOf x Is DetailBand)
                b.Layout(m_Lines)
            Next
        End Sub

        Friend ReadOnly Property Lines As List(Of String)
            Get
                If m_Lines Is Nothing Then CreateDocument()
                Return m_Lines
            End Get
        End Property

        Public Sub ExportToHtml(path As String)
            Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""></head><body>")
            For Each l In Lines
                sb.Append(System.Net.WebUtility.HtmlEncode(l)).Append("<br/>")
            Next
            sb.Append("</body></html>")
            File.WriteAllText(path, sb.ToString, Encoding.UTF8)
        End Sub

        Public Sub ExportToRtf(path As String)
            Using r As New RichTextBox()
                r.Text = String.Join(vbLf, Lines)
                r.SaveFile(path, RichTextBoxStreamType.RichText)
            End Using
        End Sub

        ''' <summary>A PDF of A4 pages, 60 lines a page, written by PDFsharp.</summary>
        Public Sub ExportToPdf(path As String)
            If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New PoliceDuSysteme
            Using document As New PdfSharp.Pdf.PdfDocument()
                Dim police As New PdfSharp.Drawing.XFont("Sans", 10)
                ' Each page here holds 60 lines whatever the report's Margins, PageWidth and
                ' PageHeight, which DevExpress follows when it exports.
                For i = 0 To Math.Max(0, Lines.Count - 1) Step 60
                    Dim page = document.AddPage()
                    page.Size = PdfSharp.PageSize.A4
                    Using g = PdfSharp.Drawing.XGraphics.FromPdfPage(page)
                        For Each l In Lines.Skip(i).Take(60).Select(Function(x, n) (x, n))
                            g.DrawString(l.x, police, PdfSharp.Drawing.XBrushes.Black, 50, 50 + l.n * 13)
                        Next
                    End Using
                Next
                document.Save(path)
            End Using
        End Sub

        ''' <summary>The one font of the PDF: a TrueType font of the machine (PDFsharp finds none by itself off Windows).</summary>
        Private Class PoliceDuSysteme
            Implements PdfSharp.Fonts.IFontResolver
            Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
                Return New PdfSharp.Fonts.FontResolverInfo("Sans")
            End Function
            Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
                Dim dossier = If(Directory.Exists("/usr/share/fonts"), "/usr/share/fonts", Environment.GetFolderPath(Environment.SpecialFolder.Fonts))
                Return File.ReadAllBytes(Directory.GetFiles(dossier, "*.ttf", SearchOption.AllDirectories).OrderBy(Function(f) Not {"dejavusans.ttf", "arial.ttf"}.Contains(Path.GetFileName(f).ToLower)).First)
            End Function
        End Class

        Friend Function CreatePrintDocument() As PrintDocument
            Dim doc As New PrintDocument()
            doc.DefaultPageSettings.Margins = Margins
            Dim index = 0
            AddHandler doc.BeginPrint, Sub() index = 0
            AddHandler doc.PrintPage, Sub(s, e)
                                          Using f As New Font("Arial", 9.75F)
                                              Dim y As Single = e.MarginBounds.Top
                                              While index < Lines.Count AndAlso y + f.GetHeight(e.Graphics) <= e.MarginBounds.Bottom
                                                  e.Graphics.DrawString(Lines(index), f, Brushes.Black, e.MarginBounds.Left, y)
                                                  y += f.GetHeight(e.Graphics)
                                                  index += 1
                                              End While
                                          End Using
                                          e.HasMorePages = index < Lines.Count
                                      End Sub
            Return doc
        End Function
    End Class

    ''' <summary>Prints or previews a report.</summary>
    Partial Public Class ReportPrintTool
        Public Sub New(report As XtraReport)
            Me.Report = report
        End Sub
        Public ReadOnly Property Report As XtraReport
        ''' <summary>The preview window, shown beside the caller's (Mono's own print preview needs an installed printer).</summary>
        Public Sub ShowPreview()
            Dim f As New ReportPreviewForm(Report)
            f.Show()
        End Sub
        Public Sub Print()
            Report.CreatePrintDocument().Print()
        End Sub
    End Class

    ''' <summary>The report's lines on white pages, one under the other.</summary>
    Public Class ReportPreviewForm
        Inherits Form
        Private ReadOnly m_Report As XtraReport
        Private ReadOnly m_Pages As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
        Private Const LinesPerPage As Integer = 60

        Public Sub New(report As XtraReport)
            m_Report = report
            Text = "Aperçu avant impression"
            ClientSize = New Size(700, 800)
            Controls.Add(m_Pages)
            Dim pages = Math.Max(1, (report.Lines.Count + LinesPerPage - 1) \ LinesPerPage)
            For i = 0 To pages - 1
                Dim first = i * LinesPerPage
                Dim page As New Panel With {.BackColor = Color.White, .Bounds = New Rectangle(20, 20 + i * 900, 640, 880)}
                AddHandler page.Paint, Sub(s, e)
                                           Using f As New Font("Arial", 9.75F)
                                               Dim y As Single = 40
                                               For Each l In m_Report.Lines.Skip(first).Take(LinesPerPage)
                                                   e.Graphics.DrawString(l, f, Brushes.Black, 40, y)
                                                   y += f.GetHeight(e.Graphics)
                                               Next
                                           End Using
                                       End Sub
                m_Pages.Controls.Add(page)
            Next
        End Sub
    End Class

End Namespace

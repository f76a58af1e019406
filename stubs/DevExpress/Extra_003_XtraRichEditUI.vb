' Stand-in for DevExpress.XtraRichEdit.UI (DevExpress WinForms, not served), the bar items 003_Messages puts on its
' signature editor: each item runs its command on the controller's rich edit control (a RichTextBox): clipboard,
' font style and size, case, colour, lists, indent, alignment, picture, link, find. Items whose command has no
' RichTextBox counterpart (paragraph spacing, tables, symbols, styles, whitespace) show and do nothing.
Imports DevExpress.XtraBars

Namespace DevExpress.XtraRichEdit.UI

    ''' <summary>A bar item bound to a rich edit control by its controller.</summary>
    Partial Public Class RichEditCommandBarItem
        Inherits BarButtonItem
        Friend Control As RichEditControl
        Friend Overridable Sub Execute(c As RichEditControl)
        End Sub
        Protected Shared Sub ToggleStyle(c As RichEditControl, s As FontStyle)
            Dim f = If(c.SelectionFont, c.Font)
            c.SelectionFont = New Font(f, f.Style Xor s)
        End Sub
        Protected Shared Sub ChangeSize(c As RichEditControl, delta As Single)
            Dim f = If(c.SelectionFont, c.Font)
            c.SelectionFont = New Font(f.FontFamily, Math.Max(1, f.Size + delta), f.Style)
        End Sub
        Protected Shared Sub PickColor(c As RichEditControl, back As Boolean)
            Using d As New ColorDialog()
                If d.ShowDialog() <> DialogResult.OK Then Exit Sub
                If back Then c.SelectionBackColor = d.Color Else c.SelectionColor = d.Color
            End Using
        End Sub
        Protected Shared Sub InsertPicture(c As RichEditControl)
            Using d As New OpenFileDialog() With {.Filter = "Images|*.png;*.jpg;*.jpeg;*.gif;*.bmp"}
                If d.ShowDialog() <> DialogResult.OK Then Exit Sub
                ' The picture goes in through the clipboard, which is reset to the object read
                ' beforehand only when one was read; DevExpress inserts pictures without touching
                ' the clipboard.
                Dim keep = Clipboard.GetDataObject()
                Clipboard.SetImage(Image.FromFile(d.FileName))
                c.Paste()
                If keep IsNot Nothing Then Clipboard.SetDataObject(keep)
            End Using
        End Sub
        Protected Shared Sub InsertLink(c As RichEditControl)
            ' The address is typed over the selection as ordinary text with no hyperlink attached;
            ' DevExpress opens a hyperlink dialog and creates a link.
            Dim url = Microsoft.VisualBasic.Interaction.InputBox("Adresse", "Lien", "http://")
            If url <> "" Then c.SelectedText = url
        End Sub
        Protected Shared Sub Find(c As RichEditControl)
            ' An input box stands in for the DevExpress search form; the search starts after the
            ' selection and, on a miss, retries once from the start.
            Dim t = Microsoft.VisualBasic.Interaction.InputBox("Rechercher", "Rechercher", c.SelectedText)
            If t = "" Then Exit Sub
            Dim i = c.Find(t, Math.Min(c.TextLength, c.SelectionStart + c.SelectionLength), RichTextBoxFinds.None)
            If i < 0 Then c.Find(t, 0, RichTextBoxFinds.None)
        End Sub
    End Class

    Partial Public Class CopyItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.Copy()
        End Sub
    End Class

    Partial Public Class CutItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.Cut()
        End Sub
    End Class

    Partial Public Class PasteItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.Paste()
        End Sub
    End Class

    Partial Public Class PasteSpecialItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Pastes as plain text without asking; DevExpress opens a Paste Special dialog to
            ' choose the format.
            c.Paste(DataFormats.GetFormat(DataFormats.Text))
        End Sub
    End Class

    Partial Public Class ToggleFontBoldItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ToggleStyle(c, FontStyle.Bold)
        End Sub
    End Class

    Partial Public Class ToggleFontItalicItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ToggleStyle(c, FontStyle.Italic)
        End Sub
    End Class

    Partial Public Class ToggleFontUnderlineItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ToggleStyle(c, FontStyle.Underline)
        End Sub
    End Class

    Partial Public Class ToggleFontDoubleUnderlineItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Applies a single underline, as a RichTextBox font has no double underline.
            ToggleStyle(c, FontStyle.Underline)
        End Sub
    End Class

    Partial Public Class ToggleFontStrikeoutItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ToggleStyle(c, FontStyle.Strikeout)
        End Sub
    End Class

    Partial Public Class ToggleFontDoubleStrikeoutItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Applies a single strikeout, as a RichTextBox font has no double strikeout.
            ToggleStyle(c, FontStyle.Strikeout)
        End Sub
    End Class

    Partial Public Class ToggleFontSuperscriptItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionCharOffset = If(c.SelectionCharOffset > 0, 0, 4)
        End Sub
    End Class

    Partial Public Class ToggleFontSubscriptItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionCharOffset = If(c.SelectionCharOffset < 0, 0, -4)
        End Sub
    End Class

    Partial Public Class FontSizeIncreaseItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ChangeSize(c, 2)
        End Sub
    End Class

    Partial Public Class FontSizeDecreaseItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ChangeSize(c, -2)
        End Sub
    End Class

    Partial Public Class MakeTextUpperCaseItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectedText = c.SelectedText.ToUpper()
        End Sub
    End Class

    Partial Public Class MakeTextLowerCaseItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectedText = c.SelectedText.ToLower()
        End Sub
    End Class

    Partial Public Class ToggleTextCaseItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectedText = New String(c.SelectedText.Select(Function(ch) If(Char.IsUpper(ch), Char.ToLower(ch), Char.ToUpper(ch))).ToArray())
        End Sub
    End Class

    Partial Public Class ClearFormattingItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionFont = c.Font : c.SelectionColor = c.ForeColor : c.SelectionBackColor = c.BackColor
        End Sub
    End Class

    Partial Public Class ToggleBulletedListItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionBullet = Not c.SelectionBullet
        End Sub
    End Class

    Partial Public Class ToggleNumberingListItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Shows bullets, not numbers: RichTextBox offers only bulleted lists.
            c.SelectionBullet = Not c.SelectionBullet
        End Sub
    End Class

    Partial Public Class ToggleMultiLevelListItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Same bullet toggle as the other list items; no levels are kept.
            c.SelectionBullet = Not c.SelectionBullet
        End Sub
    End Class

    Partial Public Class IncreaseIndentItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionIndent += 20
        End Sub
    End Class

    Partial Public Class DecreaseIndentItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionIndent = Math.Max(0, c.SelectionIndent - 20)
        End Sub
    End Class

    Partial Public Class ToggleParagraphAlignmentLeftItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionAlignment = HorizontalAlignment.Left
        End Sub
    End Class

    Partial Public Class ToggleParagraphAlignmentCenterItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionAlignment = HorizontalAlignment.Center
        End Sub
    End Class

    Partial Public Class ToggleParagraphAlignmentRightItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            c.SelectionAlignment = HorizontalAlignment.Right
        End Sub
    End Class

    Partial Public Class ToggleParagraphAlignmentJustifyItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Aligns left, as HorizontalAlignment has no justified value.
            c.SelectionAlignment = HorizontalAlignment.Left
        End Sub
    End Class

    Partial Public Class ChangeFontColorItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            PickColor(c, False)
        End Sub
    End Class

    Partial Public Class ChangeFontBackColorItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            PickColor(c, True)
        End Sub
    End Class

    Partial Public Class ChangeParagraphBackColorItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Colours the background of the selected characters only, not of the whole paragraph.
            PickColor(c, True)
        End Sub
    End Class

    Partial Public Class InsertPictureItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            InsertPicture(c)
        End Sub
    End Class

    Partial Public Class InsertHyperlinkItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            InsertLink(c)
        End Sub
    End Class

    Partial Public Class FindItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            Find(c)
        End Sub
    End Class

    Partial Public Class ReplaceItem
        Inherits RichEditCommandBarItem
        Friend Overrides Sub Execute(c As RichEditControl)
            ' Only searches; there is no replace step, unlike the DevExpress Find and Replace
            ' dialog.
            Find(c)
        End Sub
    End Class

    Partial Public Class InsertSymbolItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class InsertTableItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class ShowLineSpacingFormItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class SetSingleParagraphSpacingItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class SetSesquialteralParagraphSpacingItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class SetDoubleParagraphSpacingItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class AddSpacingBeforeParagraphItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class RemoveSpacingBeforeParagraphItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class AddSpacingAfterParagraphItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class RemoveSpacingAfterParagraphItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class ToggleShowWhitespaceItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class ChangeTextCaseItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class ChangeParagraphLineSpacingItem
        Inherits RichEditCommandBarItem
    End Class

    Partial Public Class GalleryChangeStyleItem
        Inherits RichEditCommandBarItem
    End Class

    ''' <summary>The font name item: its editor lists the installed fonts; a choice sets the selection's font.</summary>
    Partial Public Class ChangeFontNameItem
        Inherits RichEditCommandBarItem
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Friend Overrides Sub Execute(c As RichEditControl)
            Dim f = If(c.SelectionFont, c.Font)
            Dim name = Microsoft.VisualBasic.Interaction.InputBox("Police", "Police", f.Name)
            If name <> "" Then c.SelectionFont = New Font(name, f.Size, f.Style)
        End Sub
    End Class

    Partial Public Class ChangeFontSizeItem
        Inherits RichEditCommandBarItem
        Public Property Edit As DevExpress.XtraEditors.Repository.RepositoryItem
        Friend Overrides Sub Execute(c As RichEditControl)
            Dim f = If(c.SelectionFont, c.Font)
            Dim s = Microsoft.VisualBasic.Interaction.InputBox("Taille", "Taille", f.Size.ToString())
            Dim v As Single
            If Single.TryParse(s, v) AndAlso v > 0 Then c.SelectionFont = New Font(f.FontFamily, v, f.Style)
        End Sub
    End Class

    Partial Public Class ClipboardRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class EditingRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class FontRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class IllustrationsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class LinksRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class ParagraphRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class SymbolsRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class TablesRibbonPageGroup
        Inherits DevExpress.XtraBars.Ribbon.RibbonPageGroup
    End Class

    Partial Public Class HomeRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    Partial Public Class InsertRibbonPage
        Inherits DevExpress.XtraBars.Ribbon.RibbonPage
    End Class

    ''' <summary>Binds its bar items to the rich edit control: a click runs the item's command on it.</summary>
    Partial Public Class RichEditBarController
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property BarItems As New List(Of BarItem)
        Public Property Control As RichEditControl
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each i In BarItems
                Dim ci = TryCast(i, RichEditCommandBarItem)
                If ci Is Nothing OrElse ci.Control IsNot Nothing Then Continue For
                ci.Control = Control
                AddHandler ci.ItemClick, Sub(s, e)
                                             If ci.Control IsNot Nothing Then ci.Execute(ci.Control)
                                         End Sub
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraRichEdit.Design
    Partial Public Class RepositoryItemRichEditFontSizeEdit
        Inherits DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    End Class
End Namespace

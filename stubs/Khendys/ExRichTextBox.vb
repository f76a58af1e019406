' Stand-in for Khendys.Controls.ExRichTextBox (an extended rich text box, not served): a WinForms RichTextBox that
' inserts text in a given font and colour, and images, at the caret (through the clipboard-free RTF of the box).
Namespace Khendys.Controls

    Public Enum RtfColor
        Black = 0
        Green = 2
        Purple = 5
        Teal = 6
        Gray = 7
        Silver = 8
        Red = 9
        Yellow = 11
        Blue = 12
        White = 15
    End Enum

    Public Class ExRichTextBox
        Inherits RichTextBox

        Public Property TextColor As RtfColor = RtfColor.Black
        Public Property HiglightColor As RtfColor = RtfColor.White

        Private Shared Function Couleur(c As RtfColor) As Color
            Return Color.FromName(c.ToString)
        End Function

        ''' <summary>Inserts the text at the caret in the box's font and text colour.</summary>
        Public Sub InsertTextAsRtf(text As String)
            InsertTextAsRtf(text, Font, TextColor, HiglightColor)
        End Sub

        Public Sub InsertTextAsRtf(text As String, font As Font)
            InsertTextAsRtf(text, font, TextColor, HiglightColor)
        End Sub

        Public Sub InsertTextAsRtf(text As String, font As Font, textColor As RtfColor)
            InsertTextAsRtf(text, font, textColor, HiglightColor)
        End Sub

        Public Sub InsertTextAsRtf(text As String, font As Font, textColor As RtfColor, backColor As RtfColor)
            Dim debut = SelectionStart
            SelectedText = text
            Dim fin = SelectionStart
            [Select](debut, fin - debut)
            SelectionFont = font
            SelectionColor = Couleur(textColor)
            SelectionBackColor = Couleur(backColor)
            [Select](fin, 0)
        End Sub

        ''' <summary>Inserts the image at the caret.</summary>
        Public Sub InsertImage(image As Image)
            Dim Precedent = Clipboard.GetDataObject()
            Try
                Clipboard.SetImage(image)
                Paste(DataFormats.GetFormat(DataFormats.Bitmap))
            Finally
                If Precedent IsNot Nothing Then Clipboard.SetDataObject(Precedent)
            End Try
        End Sub
    End Class

End Namespace

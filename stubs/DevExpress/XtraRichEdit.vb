' Stand-in for DevExpress.XtraRichEdit (DevExpress WinForms, not served): RichEditControl is a RichTextBox whose
' RtfText is its RTF; view and ruler options are only kept.
Namespace DevExpress.XtraRichEdit

    Public Enum RichEditViewType
        Simple = 0
        Draft = 1
        PrintLayout = 2
    End Enum

    Public Enum RichEditRulerVisibility
        Auto = 0
        Visible = 1
        Hidden = 2
    End Enum

    Partial Public Class RulerOptions
        Public Property Visibility As RichEditRulerVisibility = RichEditRulerVisibility.Auto
    End Class

    Partial Public Class RichEditControlOptions
        Public ReadOnly Property HorizontalRuler As New RulerOptions
        Public ReadOnly Property VerticalRuler As New RulerOptions
    End Class

    Partial Public Class RichEditControl
        Inherits RichTextBox

        Public ReadOnly Property Options As New RichEditControlOptions
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        Public Property ActiveViewType As RichEditViewType = RichEditViewType.PrintLayout

        ''' <summary>The document as RTF. Text that is not RTF is taken as plain text.</summary>
        Public Property RtfText As String
            Get
                Return Rtf
            End Get
            Set(value As String)
                If value IsNot Nothing AndAlso value.TrimStart().StartsWith("{\rtf", StringComparison.Ordinal) Then
                    Rtf = value
                Else
                    Text = If(value, "")
                End If
            End Set
        End Property

        ' Mono's RichTextBox sometimes fails to lay out a wrapped line of formatted text (ArgumentException
        ' "Item has already been added"); the text is laid out again on the next paint, so the error is let go.
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            Try
                MyBase.OnVisibleChanged(e)
            Catch ex As ArgumentException
            End Try
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            Try
                MyBase.WndProc(m)
            Catch ex As ArgumentException
            End Try
        End Sub
    End Class
End Namespace

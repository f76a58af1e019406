' Members of the DevExpress stand-in that 008_BraveVia needs beyond the core (DevExpress WinForms, not served).
Namespace DevExpress.Utils

    Partial Public Class ImageCollectionStreamer

        Public Sub New()
        End Sub

        ''' <summary>From a designer resource file: a strip of square images side by side, each as high as the strip.</summary>
        Public Sub New(ByVal stream As IO.Stream)
            Using strip As New Bitmap(stream)
                Dim side As Integer = Math.Max(1, strip.Height)
                For x As Integer = 0 To strip.Width - side Step side
                    Images.Add(strip.Clone(New Rectangle(x, 0, side, side), strip.PixelFormat))
                Next
            End Using
        End Sub

    End Class

End Namespace

' Stand-in for DevComponents.DotNetBar (not served): the bubble bar, its tabs and buttons, and the
' reflection image. Members that only dress a control keep their value; the bar draws the visible
' buttons of its selected tab in a row and raises ButtonClick with the clicked button as sender.
Namespace DevComponents.DotNetBar

    Public Enum eBubbleButtonAlignment
        Top
        Center
        Bottom
    End Enum

    Public Enum eCornerType
        Inherit
        Square
        Rounded
        Diagonal
    End Enum

    Public Enum eStyleTextAlignment
        Near
        Center
        Far
    End Enum

    Public Enum eStyleBorderType
        None
        Solid
        Dash
        Dot
        DashDot
        DashDotDot
        [Double]
        Etched
    End Enum

    Public Enum eTabItemColor
        [Default]
        Blue
        Yellow
        Green
        Red
        Purple
        Cyan
        Orange
        Magenta
        BlueMist
        PurpleMist
        Tan
        Lemon
        Apple
        Teal
        Silver
    End Enum

    Public Class ElementStyle
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property PaddingBottom As Integer
        Public Property PaddingLeft As Integer
        Public Property PaddingRight As Integer
        Public Property PaddingTop As Integer
        Public Property TextAlignment As eStyleTextAlignment
        Public Property CornerType As eCornerType
        Public Property BorderBottom As eStyleBorderType
        Public Property BorderLeft As eStyleBorderType
        Public Property BorderRight As eStyleBorderType
        Public Property BorderTop As eStyleBorderType
        Public Property BorderBottomWidth As Integer
        Public Property BorderLeftWidth As Integer
        Public Property BorderRightWidth As Integer
        Public Property BorderTopWidth As Integer
        Public Property BorderColor2 As Color
        Public Property BorderBottomColor As Color
        Public Property BorderLeftColor As Color
        Public Property BorderRightColor As Color
        Public Property BorderTopColor As Color
        Public Property [Class] As String = ""
    End Class

    Public Class TabColors
        Public Property BorderColor As Color
        Public Property BackColor As Color
    End Class

    Public Class ClickEventArgs
        Inherits EventArgs
        Public Property Button As MouseButtons
        Public Sub New(ByVal bouton As MouseButtons)
            Button = bouton
        End Sub
    End Class

    Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As ClickEventArgs)

    Partial Public Class BubbleButton
        Inherits Component
        Public Property Name As String = ""
        Public Property Image As Image
        Public Property ImageLarge As Image
        Public Property TooltipText As String
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
        Friend Zone As Rectangle
    End Class

    Public Class BubbleButtonCollection
        Inherits List(Of BubbleButton)
    End Class

    Partial Public Class BubbleBarTab
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub
        Public ReadOnly Property Buttons As New BubbleButtonCollection
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property DarkBorderColor As Color
        Public Property LightBorderColor As Color
        Public Property Name As String
        Public Property PredefinedColor As eTabItemColor
        Public Property Text As String
        Public Property TextColor As Color
    End Class

    Partial Public Class BubbleBar
        Inherits Control
        Implements ISupportInitialize

        Public Event ButtonClick As ClickEventHandler

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Property Alignment As eBubbleButtonAlignment
        Public Property AntiAlias As Boolean
        Public ReadOnly Property ButtonBackAreaStyle As New ElementStyle
        ''' <summary>
        ''' ImageSizeLarge is stored but never read, and TabsVisible and the tab and style
        ''' properties are never drawn. This stub paints only the visible buttons of one tab at
        ''' ImageSizeNormal, with no tab strip and no enlargement of the button under the mouse,
        ''' unlike DotNetBar's bubble bar.
        ''' </summary>
        Public Property ImageSizeLarge As Size = New Size(48, 48)
        Public Property ImageSizeNormal As Size = New Size(24, 24)
        Public ReadOnly Property MouseOverTabColors As New TabColors
        Public ReadOnly Property SelectedTabColors As New TabColors
        Public Property SelectedTab As BubbleBarTab
        Public ReadOnly Property Tabs As New List(Of BubbleBarTab)
        Public Property TabsVisible As Boolean = True

        Private Function Boutons() As List(Of BubbleButton)
            Dim t As BubbleBarTab = If(SelectedTab, Tabs.FirstOrDefault())
            If t Is Nothing Then Return New List(Of BubbleButton)
            Return t.Buttons.Where(Function(b) b.Visible).ToList()
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim l As List(Of BubbleButton) = Boutons()
            Dim taille As Size = ImageSizeNormal
            If taille.Height > Height - 8 Then taille = New Size(Height - 8, Height - 8)
            Dim x As Integer = (Width - l.Count * (taille.Width + 8)) \ 2
            For Each b As BubbleButton In l
                b.Zone = New Rectangle(x + 4, (Height - taille.Height) \ 2, taille.Width, taille.Height)
                If b.Image IsNot Nothing Then e.Graphics.DrawImage(b.Image, b.Zone)
                e.Graphics.DrawRectangle(Pens.Gray, b.Zone)
                x += taille.Width + 8
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each b As BubbleButton In Boutons()
                If b.Enabled AndAlso b.Zone.Contains(e.Location) Then
                    RaiseEvent ButtonClick(b, New ClickEventArgs(e.Button))
                    Exit For
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar.Controls

    Partial Public Class ReflectionImage
        Inherits PictureBox
        Public Sub New()
            ' Only the picture is shown, zoomed. This stub draws no reflection beneath the image
            ' and never applies BackgroundStyle, unlike DotNetBar's ReflectionImage.
            SizeMode = PictureBoxSizeMode.Zoom
        End Sub
        Public ReadOnly Property BackgroundStyle As New ElementStyle
    End Class

End Namespace

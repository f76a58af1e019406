' Stand-in for DevExpress.Utils, DevExpress.Images and DevExpress.Data (DevExpress WinForms, not served):
' appearance objects that keep their values, the image collection, and the enums the parts set.
Namespace DevExpress.Utils

    Public Enum HorzAlignment
        [Default] = 0
        Near = 1
        Center = 2
        Far = 3
    End Enum

    Public Enum VertAlignment
        [Default] = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum WordWrap
        [Default] = 0
        Wrap = 1
        NoWrap = 2
    End Enum

    Public Enum Trimming
        [Default] = 0
        None = 1
        Word = 3
        EllipsisWord = 5
    End Enum

    Public Enum DefaultBoolean
        [True] = 0
        [False] = 1
        [Default] = 2
    End Enum

    Public Enum ToolTipAnchor
        [Default] = 0
        [Object] = 1
        Cursor = 2
    End Enum

    Public Enum GroupElementLocation
        [Default] = 0
        BeforeText = 1
    End Enum

    ''' <summary>Text layout of an appearance (kept, applied where a control can).</summary>
    Partial Public Class TextOptions
        Public Property HAlignment As HorzAlignment = HorzAlignment.Default
        Public Property VAlignment As VertAlignment = VertAlignment.Default
        Public Property WordWrap As WordWrap = WordWrap.Default
        Public Property Trimming As Trimming = Trimming.Default
    End Class

    ''' <summary>Which appearance values are in use (kept).</summary>
    Partial Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
        Public Property UseTextOptions As Boolean
        Public Property UseImage As Boolean
        Public Property UseImageAlign As Boolean
    End Class

    ''' <summary>Colours, font and text options of an element. Raises Changed so that a control can apply them.</summary>
    Partial Public Class AppearanceObject
        Private m_Font As Font
        Private m_ForeColor As Color = Color.Empty
        Private m_BackColor As Color = Color.Empty
        Public Property BackColor2 As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property Image As Image
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public ReadOnly Property TextOptions As New TextOptions
        Public ReadOnly Property Options As New AppearanceOptions
        Public Event Changed As EventHandler

        Public Property Font As Font
            Get
                Return If(m_Font, Control.DefaultFont)
            End Get
            Set(value As Font)
                m_Font = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_ForeColor
            End Get
            Set(value As Color)
                m_ForeColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return m_BackColor
            End Get
            Set(value As Color)
                m_BackColor = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Friend ReadOnly Property FontSet As Font
            Get
                Return m_Font
            End Get
        End Property

        ''' <summary>
        ''' TextOptions, Options and ImageAlign are not copied here, while the library's Assign
        ''' copies them along with the colours and font.
        ''' </summary>
        Public Sub Assign(source As AppearanceObject)
            If source Is Nothing Then Exit Sub
            m_Font = source.m_Font : m_ForeColor = source.m_ForeColor : m_BackColor = source.m_BackColor
            BackColor2 = source.BackColor2 : BorderColor = source.BorderColor : Image = source.Image
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Only the font and the fore and back colours are cleared here. BackColor2, BorderColor,
        ''' Image and the text options keep their values, whereas the library's Reset restores them
        ''' too.
        ''' </summary>
        Public Sub Reset()
            m_Font = Nothing : m_ForeColor = Color.Empty : m_BackColor = Color.Empty
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    Partial Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

    ''' <summary>A keyboard shortcut of an editor button (kept).</summary>
    Partial Public Class KeyShortcut
        Public Sub New()
            Me.New(Keys.None)
        End Sub
        Public Sub New(key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
        Public Shared ReadOnly Property Empty As New KeyShortcut(Keys.None)
    End Class

    ''' <summary>Rich tool tip (kept).</summary>
    Partial Public Class SuperToolTip
    End Class

    ''' <summary>Serialized image list of an ImageCollection (a designer resource).</summary>
    <Serializable>
    Partial Public Class ImageCollectionStreamer
        Public ReadOnly Property Images As New List(Of Image)
    End Class

    ''' <summary>A list of images addressed by index or key.</summary>
    Partial Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly m_Images As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public ReadOnly Property Images As ImageList.ImageCollection
            Get
                Return m_Images.Images
            End Get
        End Property

        Public Property ImageSize As Size
            Get
                Return m_Images.ImageSize
            End Get
            Set(value As Size)
                m_Images.ImageSize = value
            End Set
        End Property

        Public Property ImageStream As ImageCollectionStreamer
            Get
                Dim s As New ImageCollectionStreamer
                For Each img As Image In m_Images.Images
                    s.Images.Add(img)
                Next
                Return s
            End Get
            Set(value As ImageCollectionStreamer)
                m_Images.Images.Clear()
                If value IsNot Nothing Then
                    Dim first = value.Images.FirstOrDefault
                    If first IsNot Nothing AndAlso first.Width <= 256 AndAlso first.Height <= 256 Then m_Images.ImageSize = first.Size
                    For Each img In value.Images
                        m_Images.Images.Add(img)
                    Next
                End If
            End Set
        End Property

        Public Sub InsertGalleryImage(name As String, path As String, image As Image, index As Integer)
            ' The path and index are ignored here, and the image goes at the end of the list,
            ' whereas the library inserts it at the given index.
            m_Images.Images.Add(name, If(image, New Bitmap(16, 16)))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.About
    ''' <summary>The library's about and registration helpers: nothing to show here.</summary>
    Partial Public Class AboutHelper
    End Class
End Namespace

Namespace DevExpress.Images
    ''' <summary>The library's built-in image gallery. Its pictures are not shipped: each path gives a blank 16x16 image.</summary>
    Partial Public Class ImageResourceCache
        Public Shared ReadOnly Property [Default] As New ImageResourceCache
        Public Function GetImage(path As String) As Image
            Dim size = If(path IsNot Nothing AndAlso path.Contains("32x32"), 32, 16)
            Return New Bitmap(size, size)
        End Function
    End Class
End Namespace

Namespace DevExpress.Data
    ''' <summary>Type of the values of an unbound grid column.</summary>
    Public Enum UnboundColumnType
        Bound = 0
        [Integer] = 1
        [Decimal] = 2
        DateTime = 3
        [String] = 4
        [Boolean] = 5
        [Object] = 6
    End Enum

    Public Enum ColumnSortOrder
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    Partial Public Class CurrencyDataController
        ''' <summary>Turns off the library's cross-thread checks of bound data (kept).</summary>
        Public Shared DisableThreadingProblemsDetection As Boolean
    End Class
End Namespace

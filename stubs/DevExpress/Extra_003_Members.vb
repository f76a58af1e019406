' Stand-in additions for DevExpress WinForms (not served), the members 003_Messages calls on classes of the core
' stand-in: layout and appearance options keep their values; the view-info and painting helpers measure and draw
' with GDI+ (a memo's text height, a group row's background); grid columns filter through their FilterInfo
' (a criteria string), hit infos carry their point, tool tips hold their items.
Imports DevExpress.Utils
Imports DevExpress.Utils.Drawing

Namespace DevExpress.Utils
    Partial Public Class ToolTipItem
        Public Property Text As String = ""
        Public Property Image As System.Drawing.Image
        Public Property LeftIndent As Integer
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Partial Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Partial Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
        ''' <summary>The items' text, one a line.</summary>
        Public Overrides Function ToString() As String
            Return String.Join(Environment.NewLine, Items.Select(Function(i) i.Text).Where(Function(t) t <> ""))
        End Function
    End Class

    Partial Public Class AppearanceObject
        Public Sub FillRectangle(cache As GraphicsCache, bounds As Rectangle)
            Using b As New SolidBrush(If(BackColor = Color.Empty, SystemColors.Window, BackColor))
                cache.Graphics.FillRectangle(b, bounds)
            End Using
        End Sub
    End Class

    Partial Public Class ImageCollection
        ''' <summary>
        ''' The name and resource type are ignored, so the inserted image gets no key to find it by,
        ''' unlike DevExpress, which stores the image under the given name.
        ''' </summary>
        Public Sub InsertImage(image As System.Drawing.Image, name As String, resourceType As Type, index As Integer)
            Dim all As New List(Of System.Drawing.Image)
            For Each i As System.Drawing.Image In Images
                all.Add(i)
            Next
            all.Insert(Math.Min(Math.Max(0, index), all.Count), image)
            Images.Clear()
            For Each i In all
                Images.Add(i)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.Utils.Drawing
    ''' <summary>
    ''' System.Drawing's image loading under this namespace's name: files importing DevExpress.Utils
    ''' that write Drawing.Image.FromStream keep System.Drawing's behaviour.
    ''' </summary>
    Public NotInheritable Class Image
        Private Sub New()
        End Sub
        Public Shared Function FromStream(stream As IO.Stream) As System.Drawing.Image
            Return System.Drawing.Image.FromStream(stream)
        End Function
        Public Shared Function FromFile(filename As String) As System.Drawing.Image
            Return System.Drawing.Image.FromFile(filename)
        End Function
    End Class

    ''' <summary>The graphics of a drawing, with pens and brushes kept for it.</summary>
    Partial Public Class GraphicsCache
        Implements IDisposable
        Private ReadOnly m_Pens As New Dictionary(Of Color, Pen)
        Public Sub New(graphics As Graphics)
            Me.Graphics = graphics
        End Sub
        Public Sub New(e As PaintEventArgs)
            Me.New(e.Graphics)
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public Function GetPen(c As Color) As Pen
            Dim p As Pen = Nothing
            If Not m_Pens.TryGetValue(c, p) Then
                p = New Pen(c)
                m_Pens(c) = p
            End If
            Return p
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
            For Each p In m_Pens.Values
                p.Dispose()
            Next
            m_Pens.Clear()
        End Sub
    End Class

    Partial Public Class ObjectInfoArgs
        Public Property Bounds As Rectangle
        Public Property Cache As GraphicsCache
    End Class

    ''' <summary>Draws an element: its background from its bounds.</summary>
    Partial Public Class ObjectPainter
        ''' <summary>
        ''' Fills the bounds with the system control colour only, whatever the element is, while a
        ''' DevExpress painter draws the element itself, its border and look included.
        ''' </summary>
        Public Overridable Sub DrawObject(info As ObjectInfoArgs)
            If info Is Nothing OrElse info.Cache Is Nothing Then Exit Sub
            info.Cache.Graphics.FillRectangle(SystemBrushes.Control, info.Bounds)
        End Sub
        ''' <summary>The bounds of an element whose client area is the given one (a 2-pixel border around it).</summary>
        Public Overridable Function CalcBoundsByClientRectangle(info As ObjectInfoArgs) As Rectangle
            Dim r = info.Bounds
            r.Inflate(2, 2)
            Return New Rectangle(0, 0, r.Width, r.Height)
        End Function
    End Class
End Namespace

Namespace DevExpress.Utils.Menu
    ''' <summary>A menu item added to an editor's context menu.</summary>
    Partial Public Class DXMenuItem
        Inherits ToolStripMenuItem
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            MyBase.New(caption)
        End Sub
        Public Sub New(caption As String, click As EventHandler)
            MyBase.New(caption, Nothing, click)
        End Sub
        Public Property BeginGroup As Boolean
        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.ViewInfo
    Public Interface IHeightAdaptable
        Function CalcHeight(cache As GraphicsCache, width As Integer) As Integer
    End Interface

    ''' <summary>The layout of a memo: its client area and the height its text needs at a width.</summary>
    Partial Public Class MemoEditViewInfo
        Implements IHeightAdaptable, IDisposable
        Private ReadOnly m_Memo As DevExpress.XtraEditors.MemoEdit
        Public Sub New(memo As DevExpress.XtraEditors.MemoEdit)
            m_Memo = memo
        End Sub
        Public ReadOnly Property ClientRect As Rectangle
            Get
                Return m_Memo.ClientRectangle
            End Get
        End Property
        Public ReadOnly Property MaskBoxRect As Rectangle
            Get
                Return m_Memo.ClientRectangle
            End Get
        End Property
        Public ReadOnly Property BorderPainter As New ObjectPainter
        Public Function CalcHeight(cache As GraphicsCache, width As Integer) As Integer Implements IHeightAdaptable.CalcHeight
            Dim s = TextRenderer.MeasureText(cache.Graphics, If(m_Memo.Text = "", " ", m_Memo.Text), m_Memo.Font, New Size(Math.Max(1, width), Integer.MaxValue), TextFormatFlags.WordBreak Or TextFormatFlags.TextBoxControl)
            Return s.Height + 3
        End Function
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    Partial Public Class MemoEdit
        Public Function GetViewInfo() As Object
            Return New DevExpress.XtraEditors.ViewInfo.MemoEditViewInfo(Me)
        End Function
    End Class

    Partial Public Class ButtonEdit
        ''' <summary>The size the text and the buttons need.</summary>
        Public Function CalcBestSize() As Size
            ' Each button counts as a fixed 20 pixels and the text padding as 8, whereas
            ' DevExpress measures the editor's actual buttons and borders.
            Dim s = TextRenderer.MeasureText(If(Text = "", " ", Text), Font)
            Return New Size(s.Width + 8 + Properties.Buttons.Count * 20, Math.Max(Height, s.Height + 6))
        End Function
    End Class

    Partial Public Class CheckEdit
        Public Property StyleController As Object
    End Class

    Partial Public Class ComboBoxEdit
        Public Property StyleController As Object
    End Class

    Partial Public Class GridLookUpEdit
        Public Sub ShowPopup()
            Focus()
            DroppedDown = True
        End Sub
    End Class

    Partial Public Class SimpleButton
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
    End Class

    Partial Public Class LabelControl
        Public Property LineColor As Color
    End Class

    Partial Public Class GroupControl
        Public Property CaptionImagePadding As Padding
    End Class

    ''' <summary>A panel of a split container: its controls, text and minimum size.</summary>
    Partial Public Class SplitGroupPanel
        Private ReadOnly m_Owner As SplitContainerControl
        Private ReadOnly m_First As Boolean
        Friend Sub New(owner As SplitContainerControl, first As Boolean)
            m_Owner = owner
            m_First = first
        End Sub
        Private ReadOnly Property Panel As SplitterPanel
            Get
                Return If(m_First, m_Owner.BasePanel1, m_Owner.BasePanel2)
            End Get
        End Property
        Public ReadOnly Property Controls As Control.ControlCollection
            Get
                Return Panel.Controls
            End Get
        End Property
        Public Property Text As String
            Get
                Return Panel.Text
            End Get
            Set(value As String)
                Panel.Text = value
            End Set
        End Property
        Public Property MinSize As Integer
            Get
                Return If(m_First, m_Owner.Panel1MinSize, m_Owner.Panel2MinSize)
            End Get
            Set(value As Integer)
                Try
                    If m_First Then m_Owner.Panel1MinSize = value Else m_Owner.Panel2MinSize = value
                Catch ex As InvalidOperationException
                    ' Larger than the container yet: kept by the container once it is laid out.
                End Try
            End Set
        End Property
        Public Shared Widening Operator CType(p As SplitGroupPanel) As SplitterPanel
            Return p.Panel
        End Operator
    End Class

    Partial Public Class SplitContainerControl
        Friend ReadOnly Property BasePanel1 As SplitterPanel
            Get
                Return MyBase.Panel1
            End Get
        End Property
        Friend ReadOnly Property BasePanel2 As SplitterPanel
            Get
                Return MyBase.Panel2
            End Get
        End Property
        ''' <summary>
        ''' Each read builds a new wrapper over the same WinForms panel, so two reads are never the
        ''' same object, unlike DevExpress, where Panel1 and Panel2 always return the one panel
        ''' object.
        ''' </summary>
        Public Shadows ReadOnly Property Panel1 As SplitGroupPanel
            Get
                Return New SplitGroupPanel(Me, True)
            End Get
        End Property
        Public Shadows ReadOnly Property Panel2 As SplitGroupPanel
            Get
                Return New SplitGroupPanel(Me, False)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Partial Public Class LookUpColumnInfo
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String, caption As String)
            Me.FieldName = fieldName
            Me.Caption = caption
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer)
            Me.New(fieldName, caption)
            Me.Width = width
        End Sub
        Public Sub New(fieldName As String, caption As String, width As Integer, formatType As DevExpress.Utils.FormatType, formatString As String, visible As Boolean, alignment As DevExpress.Utils.HorzAlignment)
            Me.New(fieldName, caption, width)
            Me.FormatType = formatType
            Me.FormatString = formatString
            Me.Visible = visible
            Me.Alignment = alignment
        End Sub
        Public Property FormatType As DevExpress.Utils.FormatType
        Public Property FormatString As String = ""
        Public Property Alignment As DevExpress.Utils.HorzAlignment
        Public Property FieldName As String = ""
        Public Property Caption As String = ""
        Public Property Width As Integer = 20
        Public Property Visible As Boolean = True
    End Class

    Partial Public Class LookUpColumnInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of LookUpColumnInfo)
        Public Sub AddRange(columns As LookUpColumnInfo())
            For Each c In columns
                Add(c)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Partial Public Class RepositoryItemComboBox
        Public Property LargeImages As Object
        Public Property SmallImages As Object
    End Class

    Partial Public Class RepositoryItemLookUpEdit
        Public ReadOnly Property Columns As New DevExpress.XtraEditors.Controls.LookUpColumnInfoCollection
    End Class

    Partial Public Class RepositoryItemGridLookUpEdit
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
    End Class

    Partial Public Class RepositoryItemPictureEdit
        Public Property AllowDisposeImage As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.Design
    Partial Public Class RepositoryItemRichEditFontSizeEdit
        Public Property Control As DevExpress.XtraRichEdit.RichEditControl
    End Class
End Namespace

Namespace DevExpress.XtraRichEdit.UI
    Partial Public Class ChangeParagraphLineSpacingItem
        Public ReadOnly Property LinksPersistInfo As New DevExpress.XtraBars.LinksInfo
    End Class

    Partial Public Class ChangeTextCaseItem
        Public ReadOnly Property LinksPersistInfo As New DevExpress.XtraBars.LinksInfo
    End Class

    Partial Public Class GalleryChangeStyleItem
        Public ReadOnly Property Gallery As New DevExpress.XtraBars.Ribbon.Gallery.GalleryControlGallery
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon
    Partial Public Class GalleryItem
        Public Property Caption As String = ""
        Public Property Image As System.Drawing.Image
    End Class

    Partial Public Class GalleryItemGroup
        Public Property Caption As String = ""
        Public ReadOnly Property Items As New List(Of GalleryItem)
    End Class
End Namespace

Namespace DevExpress.XtraBars.Ribbon.Gallery
    Partial Public Class GalleryControlGallery
        Public Property ColumnCount As Integer
        Public Property ImageSize As Size
        Public ReadOnly Property Groups As New GalleryItemGroupCollection
    End Class

    Partial Public Class GalleryItemGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of DevExpress.XtraBars.Ribbon.GalleryItemGroup)
        Public Sub AddRange(groups As DevExpress.XtraBars.Ribbon.GalleryItemGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraLayout
    Public Enum TextAlignModeItem
        AutoSize = 1
        CustomSize = 2
    End Enum

    Partial Public Class LayoutControlItem
        Public Property TextAlignMode As TextAlignModeItem
        Public Property TextToControlDistance As Integer = 5
        Public Property BestFitWeight As Integer = 100
        Public Property ControlAlignment As ContentAlignment = ContentAlignment.TopLeft
        Public Property ImageAlignment As ContentAlignment = ContentAlignment.MiddleLeft
    End Class

    Partial Public Class OptionsItemText
        Public Property AlignControlsWithHiddenText As Boolean
        Public Property TextToControlDistance As Integer = 5
    End Class

    Partial Public Class LayoutControlGroup
        Public ReadOnly Property OptionsItemText As New OptionsItemText
    End Class

    Partial Public Class SimpleLabelItem
        Public Property AllowHotTrack As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    Partial Public Class GridControl
        Public Property MenuManager As Object
    End Class

    Partial Public Class GridSummaryItem
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The summary type is dropped, so the item keeps only its field name and display format,
        ''' unlike DevExpress, which stores the type and computes that summary.
        ''' </summary>
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, displayFormat As String)
            Me.FieldName = fieldName
            Me.DisplayFormat = displayFormat
        End Sub
        Public Property FieldName As String = ""
        Public Property DisplayFormat As String = ""
    End Class

    Partial Public Class GridGroupSummaryItem
        Inherits GridSummaryItem
        Public Sub New()
        End Sub
        ''' <summary>
        ''' The summary type and the footer column are both ignored, unlike DevExpress, which keeps
        ''' them and shows the group summary under that column.
        ''' </summary>
        Public Sub New(summaryType As DevExpress.Data.SummaryItemType, fieldName As String, showInGroupColumnFooter As DevExpress.XtraGrid.Columns.GridColumn, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    Partial Public Class GridGroupSummaryItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryItem)
        Public Sub AddRange(items As GridSummaryItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>The editors' helper of a grid (the editor in place).</summary>
    Partial Public Class GridEditorContainerHelper
    End Class
End Namespace

Namespace DevExpress.Data
    Public Enum SummaryItemType
        Sum = 0
        Min = 1
        Max = 2
        Count = 3
        Custom = 5
        None = 6
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Enum FilterPopupMode
        [Default] = 0
        List = 1
        [Date] = 3
        DateAlt = 5
        Excel = 6
    End Enum

    ''' <summary>The filter of a column: a criteria string.</summary>
    Partial Public Class ColumnFilterInfo
        Public Sub New()
        End Sub
        Public Sub New(filterString As String)
            Me.FilterString = filterString
        End Sub
        Public ReadOnly Property FilterString As String = ""
    End Class

    Partial Public Class OptionsColumn
        Public Property AllowIncrementalSearch As Boolean = True
    End Class

    Partial Public Class OptionsColumnFilter
        Public Property FilterPopupMode As FilterPopupMode
    End Class

    Partial Public Class GridColumn
        Private m_FilterInfo As New ColumnFilterInfo

        ''' <summary>Setting it filters the view's rows by the criteria (with the other columns' filters).</summary>
        Public Property FilterInfo As ColumnFilterInfo
            Get
                Return m_FilterInfo
            End Get
            Set(value As ColumnFilterInfo)
                m_FilterInfo = If(value, New ColumnFilterInfo)
                ApplyViewFilter()
            End Set
        End Property

        Public Sub ClearFilter()
            FilterInfo = Nothing
        End Sub

        Private Sub ApplyViewFilter()
            Dim v = TryCast(View, DevExpress.XtraGrid.Views.Base.ColumnView)
            If v Is Nothing Then Exit Sub
            Dim parts = v.Columns.Cast(Of GridColumn).Select(Function(c) c.FilterInfo.FilterString).Where(Function(s) Not String.IsNullOrWhiteSpace(s)).Select(Function(s) "(" & s & ")")
            v.ActiveFilterString = String.Join(" AND ", parts)
        End Sub

        ''' <summary>Groups the view by this column (the group index is kept).</summary>
        Public Sub Group()
            GroupIndex = 0
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Partial Public Class BaseView
        ''' <summary>The row object of a grid view (Nothing for other views).</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            Dim v = TryCast(Me, ColumnView)
            Return If(v Is Nothing, Nothing, v.GetRow(rowHandle))
        End Function

        ''' <summary>The hit information at a point of the grid, with the point.</summary>
        Public Function CalcHitInfo(pt As Point) As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
            Dim r As New DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo With {.HitPoint = pt}
            Dim g = TryCast(Me, DevExpress.XtraGrid.Views.Grid.GridView)
            If g IsNot Nothing Then
                Dim h = g.CalcHitInfo(pt)
                r.HitTest = h.HitTest
                r.RowHandle = h.RowHandle
                r.Column = h.Column
            End If
            Return r
        End Function

        ''' <summary>
        ''' Gives a new banded-grid view info at each call, whatever the view's kind, unlike
        ''' DevExpress, where a view returns its own view info object.
        ''' </summary>
        Public Function GetViewInfo() As Object
            Return New DevExpress.XtraGrid.Views.BandedGrid.ViewInfo.AdvBandedGridViewInfo(Me)
        End Function
    End Class

    Partial Public Class ColumnViewOptionsBehavior
        Public Property AutoExpandAllGroups As Boolean
        Public Property AllowFixedGroups As DevExpress.Utils.DefaultBoolean
    End Class

    Partial Public Class ColumnViewOptionsFind
        Public Property FindMode As DevExpress.XtraEditors.FindMode
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Partial Public Class GridHitInfo
        Public Property HitPoint As Point
    End Class

    Partial Public Class GridOptionsMenu
        Public Property ShowDateTimeGroupIntervalItems As Boolean = True
        Public Property ShowGroupSortSummaryItems As Boolean = True
    End Class

    Partial Public Class GridOptionsView
        Public Property ShowGroupedColumns As Boolean
    End Class

    Partial Public Class GridOptionsDetail
        Public Property EnableMasterViewMode As Boolean = True
    End Class

    Partial Public Class GridOptionsPrint
        Public Property PrintHorzLines As Boolean = True
        Public Property PrintVertLines As Boolean = True
    End Class

    Partial Public Class GridView
        Public ReadOnly Property GroupSummary As New DevExpress.XtraGrid.GridGroupSummaryItemCollection
        Public ReadOnly Property OptionsDetail As New GridOptionsDetail
        Public ReadOnly Property OptionsPrint As New GridOptionsPrint

        ''' <summary>Applies the columns' filters (FilterInfo) to the rows.</summary>
        Public Sub ApplyColumnsFilter()
            Dim parts = Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn).Select(Function(c) c.FilterInfo.FilterString).Where(Function(s) Not String.IsNullOrWhiteSpace(s)).Select(Function(s) "(" & s & ")")
            ActiveFilterString = String.Join(" AND ", parts)
        End Sub
    End Class

    Partial Public Class RowObjectCustomDrawEventArgs
        ''' <summary>
        ''' Each read creates a new cache over the event's graphics, and nothing disposes it, so
        ''' pens taken from one read are not shared with the next; DevExpress hands the paint's
        ''' single cache.
        ''' </summary>
        Public ReadOnly Property Cache As GraphicsCache
            Get
                Return New GraphicsCache(Graphics)
            End Get
        End Property
        Public ReadOnly Property Painter As New ObjectPainter
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Partial Public Class GridRowInfo
        Public Property RowHandle As Integer
        Public Property DataBounds As Rectangle
        Public Property Bounds As Rectangle
    End Class

    Partial Public Class GridViewInfo
        Friend ReadOnly View As DevExpress.XtraGrid.Views.Base.BaseView
        Public Sub New(view As DevExpress.XtraGrid.Views.Base.BaseView)
            Me.View = view
        End Sub
        ''' <summary>The row's bounds in the grid (empty when it is not shown).</summary>
        Public Function GetGridRowInfo(rowHandle As Integer) As GridRowInfo
            Dim r As New GridRowInfo With {.RowHandle = rowHandle}
            Dim cv = TryCast(View, DevExpress.XtraGrid.Views.Base.ColumnView)
            Dim d = If(cv Is Nothing, Nothing, cv.Display)
            If d IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < d.RowCount Then
                r.Bounds = d.GetRowDisplayRectangle(rowHandle, False)
                r.DataBounds = r.Bounds
            End If
            Return r
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.Drawing
    Partial Public Class GridViewDrawArgs
        Inherits ObjectInfoArgs
        Public Sub New(cache As GraphicsCache, viewInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo, bounds As Rectangle)
            Me.Cache = cache
            Me.ViewInfo = viewInfo
            Me.Bounds = bounds
        End Sub
        Public ReadOnly Property ViewInfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
    Partial Public Class AdvBandedGridViewInfo
        Inherits DevExpress.XtraGrid.Views.Grid.ViewInfo.GridViewInfo
        Public Sub New(view As DevExpress.XtraGrid.Views.Base.BaseView)
            MyBase.New(view)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTreeList
    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum
End Namespace

Namespace DevExpress.XtraScheduler
    Partial Public Class Appointment
        ''' <summary>The availability shown for the appointment (free, busy...).</summary>
        Public Property StatusKey As Object = 0
    End Class

    Partial Public Class Reminder
        Public Property Subject As String = ""
        Public Property AlertTime As Date
    End Class

    Public NotInheritable Class ResourceEmpty
        Public Shared ReadOnly Property Resource As Resource
            Get
                Return DevExpress.XtraScheduler.Resource.Empty
            End Get
        End Property
        Public Shared ReadOnly Property Id As Object
            Get
                Return DevExpress.XtraScheduler.Resource.Empty.Id
            End Get
        End Property
    End Class
End Namespace

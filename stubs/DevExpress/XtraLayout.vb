' Stand-in for DevExpress.XtraLayout (DevExpress WinForms, not served): LayoutControl is a Panel that places the
' controls of its items in rows (by the items' designed Location), gives spare height to the rows whose items have
' no maximum height, and closes the gap of hidden items (Visibility = Never).
Imports DevExpress.Utils

Namespace DevExpress.XtraLayout.Utils

    ''' <summary>
    ''' DevExpress also defines OnlyInCustomization (2), which this stub lacks. OnlyInRuntime counts
    ''' as shown here, as it does at run time in DevExpress.
    ''' </summary>
    Public Enum LayoutVisibility
        Always = 0
        Never = 1
        OnlyInRuntime = 3
    End Enum

    ''' <summary>Inner spacing of a layout item or group.</summary>
    Partial Public Structure Padding
        Public Sub New(all As Integer)
            Me.New(all, all, all, all)
        End Sub
        Public Sub New(left As Integer, right As Integer, top As Integer, bottom As Integer)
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

Namespace DevExpress.XtraLayout

    Public Enum SizeConstraintsType
        [Default] = 0
        Custom = 2
    End Enum

    Partial Public Class OptionsCustomizationForm
        Public Property DesignTimeCustomizationFormPositionAndSize As Rectangle
    End Class

    ''' <summary>An element of a layout: its designed place and size, its caption and whether it is shown.</summary>
    Partial Public Class BaseLayoutItem
        Inherits Component
        Implements ISupportInitialize

        Private m_Visibility As Utils.LayoutVisibility = Utils.LayoutVisibility.Always
        Friend Owner As LayoutControl

        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property CustomizationFormText As String = ""
        Public Property TextVisible As Boolean = True
        Public Property TextSize As Size
        Public Property Location As Point
        Public Property Size As Size
        Public Property MinSize As Size
        Public Property MaxSize As Size
        Public Property SizeConstraintsType As SizeConstraintsType = SizeConstraintsType.Default
        Public Property Padding As Utils.Padding = New Utils.Padding(2)
        Public Property Spacing As Utils.Padding
        Public Property Image As Image
        Public Property Tag As Object
        ''' <summary>
        ''' This appearance is only kept: the caption label ignores it, whereas DevExpress draws an
        ''' item's caption with it.
        ''' </summary>
        Public ReadOnly Property AppearanceItemCaption As New AppearanceObject

        Public Property Visibility As Utils.LayoutVisibility
            Get
                Return m_Visibility
            End Get
            Set(value As Utils.LayoutVisibility)
                m_Visibility = value
                OnVisibilityChanged()
                If Owner IsNot Nothing Then Owner.PerformLayout()
            End Set
        End Property

        Public ReadOnly Property Visible As Boolean
            Get
                Return m_Visibility = Utils.LayoutVisibility.Always OrElse m_Visibility = Utils.LayoutVisibility.OnlyInRuntime
            End Get
        End Property

        Public Property Width As Integer
            Get
                Return Size.Width
            End Get
            Set(value As Integer)
                Size = New Size(value, Size.Height)
            End Set
        End Property

        Public Property Height As Integer
            Get
                Return Size.Height
            End Get
            Set(value As Integer)
                Size = New Size(Size.Width, value)
            End Set
        End Property

        Protected Overridable Sub OnVisibilityChanged()
        End Sub

        ''' <summary>True when the item takes spare height (custom constraints with no maximum height).</summary>
        Friend Overridable ReadOnly Property StretchesVertically As Boolean
            Get
                Return SizeConstraintsType = SizeConstraintsType.Custom AndAlso MaxSize.Height = 0
            End Get
        End Property

        Friend Overridable Sub Place(bounds As Rectangle)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An item holding one control, with an optional caption on its left.</summary>
    Partial Public Class LayoutControlItem
        Inherits BaseLayoutItem

        Private m_Control As Control
        Private m_Caption As Label

        Public Property Control As Control
            Get
                Return m_Control
            End Get
            Set(value As Control)
                m_Control = value
                OnVisibilityChanged()
            End Set
        End Property

        Protected Overrides Sub OnVisibilityChanged()
            If m_Control IsNot Nothing Then m_Control.Visible = Visible
            If m_Caption IsNot Nothing Then m_Caption.Visible = Visible
        End Sub

        Friend Overrides Sub Place(bounds As Rectangle)
            Dim textWidth = 0
            If TextVisible AndAlso (Not String.IsNullOrEmpty(Text) OrElse Image IsNot Nothing) Then
                textWidth = If(TextSize.Width > 0, TextSize.Width, TextRenderer.MeasureText(Text, SystemFonts.DefaultFont).Width + 4)
                ' The caption label is made once, with the Text and Image of that moment, so later
                ' changes to them are not shown. DevExpress redraws an item's caption when its
                ' Text changes.
                If m_Caption Is Nothing AndAlso Owner IsNot Nothing Then
                    m_Caption = New Label With {.Text = Text, .Image = Image, .ImageAlign = ContentAlignment.MiddleCenter, .TextAlign = ContentAlignment.MiddleLeft, .AutoSize = False}
                    Owner.Controls.Add(m_Caption)
                End If
                If m_Caption IsNot Nothing Then
                    m_Caption.SetBounds(bounds.X, bounds.Y, textWidth, bounds.Height)
                    m_Caption.Visible = Visible
                End If
            End If
            If m_Control IsNot Nothing Then
                m_Control.SetBounds(bounds.X + textWidth + Padding.Left, bounds.Y + Padding.Top,
                                    Math.Max(0, bounds.Width - textWidth - Padding.Left - Padding.Right), Math.Max(0, bounds.Height - Padding.Top - Padding.Bottom))
                m_Control.Visible = Visible
            End If
        End Sub
    End Class

    Partial Public Class LayoutItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BaseLayoutItem)
        Public Sub AddRange(items As BaseLayoutItem())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    ''' <summary>A group of items; the root group of a LayoutControl holds all its items.</summary>
    Partial Public Class LayoutControlGroup
        Inherits BaseLayoutItem

        Public ReadOnly Property Items As New LayoutItemCollection
        Public Property EnableIndentsWithoutBorders As DefaultBoolean = DefaultBoolean.Default
        ''' <summary>
        ''' GroupBordersVisible is only kept. DevExpress draws a group's border and caption when it
        ''' is True. Here a nested group's items are placed straight into the group's cell, with no
        ''' border, caption or padding of the group's own; only the root's padding is applied.
        ''' </summary>
        Public Property GroupBordersVisible As Boolean = True
        Public ReadOnly Property AppearanceGroup As New AppearanceObject

        ''' <summary>Places the visible items: rows by designed top, spare height to the stretching rows, widths shared in proportion.</summary>
        Friend Overrides Sub Place(bounds As Rectangle)
            Dim rows = Items.Where(Function(i) i.Visible).GroupBy(Function(i) i.Location.Y).OrderBy(Function(g) g.Key).ToList
            If rows.Count = 0 Then Exit Sub
            Dim heights = rows.Select(Function(r) r.Max(Function(i) Math.Max(i.Size.Height, i.MinSize.Height))).ToList
            Dim stretch = rows.Select(Function(r) r.Any(Function(i) i.StretchesVertically)).ToList
            Dim spare = bounds.Height - heights.Sum()
            Dim stretchTotal = Enumerable.Range(0, rows.Count).Where(Function(k) stretch(k)).Sum(Function(k) heights(k))
            Dim y = bounds.Y
            For k = 0 To rows.Count - 1
                Dim h = heights(k)
                If stretch(k) AndAlso stretchTotal > 0 Then h = Math.Max(rows(k).Max(Function(i) i.MinSize.Height), h + CInt(spare * heights(k) / stretchTotal))
                Dim cells = rows(k).OrderBy(Function(i) i.Location.X).ToList
                Dim totalW = Math.Max(1, cells.Sum(Function(i) i.Size.Width))
                Dim x = bounds.X
                For c = 0 To cells.Count - 1
                    Dim w = If(c = cells.Count - 1, bounds.Right - x, CInt(bounds.Width * cells(c).Size.Width / totalW))
                    cells(c).Place(New Rectangle(x, y, w, h))
                    x += w
                Next
                y += h
            Next
        End Sub
    End Class

    ''' <summary>A Panel laying out the controls of its Root group's items.</summary>
    Partial Public Class LayoutControl
        Inherits Panel
        Implements ISupportInitialize

        Private m_Root As LayoutControlGroup
        Private m_InInit As Boolean

        Public ReadOnly Property OptionsCustomizationForm As New OptionsCustomizationForm
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel
        ''' <summary>
        ''' AllowCustomization is only kept: no customization menu or form ever opens here. In
        ''' DevExpress, True lets the user rearrange the layout at run time.
        ''' </summary>
        Public Property AllowCustomization As Boolean = True

        Public Property Root As LayoutControlGroup
            Get
                Return m_Root
            End Get
            Set(value As LayoutControlGroup)
                m_Root = value
                PerformLayout()
            End Set
        End Property

        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            If m_InInit OrElse m_Root Is Nothing Then Exit Sub
            SetOwner(m_Root)
            Dim p = m_Root.Padding
            m_Root.Place(New Rectangle(p.Left, p.Top, Math.Max(0, ClientSize.Width - p.Left - p.Right), Math.Max(0, ClientSize.Height - p.Top - p.Bottom)))
        End Sub

        Private Sub SetOwner(group As LayoutControlGroup)
            group.Owner = Me
            For Each it In group.Items
                it.Owner = Me
                If TypeOf it Is LayoutControlGroup Then SetOwner(DirectCast(it, LayoutControlGroup))
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_InInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_InInit = False
            PerformLayout()
        End Sub
    End Class
End Namespace

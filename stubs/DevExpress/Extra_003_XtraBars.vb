' Stand-in for DevExpress.XtraBars (DevExpress WinForms, not served), the members 003_Messages calls:
' bar items raise ItemClick, popup menus show as context menus, bars show as tool strips in their dock control,
' popup containers show at a point in a window that leaves the keyboard where it is. Ribbon pages and groups show their items as tool strip buttons.

Namespace DevExpress.XtraBars

    Public Enum BarItemPaintStyle
        [Standard] = 0
        Caption = 1
        CaptionGlyph = 3
    End Enum

    Public Enum BarItemLinkAlignment
        [Default] = 0
        Left = 1
        Right = 2
    End Enum

    Public Enum BarDockStyle
        None = 0
        Left = 1
        Top = 2
        Right = 3
        Bottom = 4
        Standalone = 5
    End Enum

    Public Enum BarButtonStyle
        [Default] = 0
        Check = 1
        DropDown = 2
        CheckDropDown = 3
    End Enum

    Public Enum BarItemVisibility
        Always = 0
        Never = 1
        OnlyInRuntime = 3
    End Enum

    Public Delegate Sub ItemClickEventHandler(sender As Object, e As ItemClickEventArgs)

    Partial Public Class ItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As BarItem, link As BarItemLink)
            Me.Item = item
            Me.Link = link
        End Sub
        Public ReadOnly Property Item As BarItem
        Public ReadOnly Property Link As BarItemLink
    End Class

    ''' <summary>An item of a bar, a menu or a ribbon group.</summary>
    Partial Public Class BarItem
        Inherits Component
        Public Event ItemClick As ItemClickEventHandler
        Public Property Caption As String = ""
        ''' <summary>The tool strip items that show this item now (a shown menu follows its changes).</summary>
        Friend ReadOnly Shown As New List(Of ToolStripItem)
        Private m_Enabled As Boolean = True
        Private m_Visibility As BarItemVisibility = BarItemVisibility.Always
        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                For Each t In Shown
                    If Not TypeOf t Is ToolStripSeparator Then t.Enabled = value
                Next
            End Set
        End Property
        Public Property Visibility As BarItemVisibility
            Get
                Return m_Visibility
            End Get
            Set(value As BarItemVisibility)
                m_Visibility = value
                For Each t In Shown
                    t.Available = value <> BarItemVisibility.Never
                    If t.Owner IsNot Nothing Then t.Owner.PerformLayout()
                Next
            End Set
        End Property
        Public Property Glyph As Image
        Public Property LargeGlyph As Image
        Public ReadOnly Property ImageOptions As New DevExpress.XtraEditors.ImageOptions
        Public Property Id As Integer
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property PaintStyle As BarItemPaintStyle
        Public Property Alignment As BarItemLinkAlignment
        Public Property SuperTip As DevExpress.Utils.SuperToolTip
        Public Property Manager As BarManager
        Public ReadOnly Property Links As New List(Of BarItemLink)

        Public Sub PerformClick()
            OnClick(Nothing)
        End Sub

        Friend Sub OnClick(link As BarItemLink)
            If Not Enabled Then Exit Sub
            If TypeOf Me Is BarButtonItem Then DirectCast(Me, BarButtonItem).ToggleDown(link)
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me, link))
        End Sub

        Friend Function ShownImage() As Image
            If ImageOptions.Image IsNot Nothing Then Return ImageOptions.Image
            Return Glyph
        End Function
    End Class

    Partial Public Class BarButtonItem
        Inherits BarItem
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager, caption As String)
            Me.Manager = manager
            Me.Caption = caption
        End Sub
        Public Property ButtonStyle As BarButtonStyle
        Public Property Down As Boolean
    End Class

    ''' <summary>A group of items shown side by side (its links are the group's items).</summary>
    Partial Public Class BarButtonGroup
        Inherits BarItem
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

    Partial Public Class BarItemLink
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class

    Partial Public Class BarItemLinkCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItemLink)
        Public Overloads Function Add(item As BarItem) As BarItemLink
            Dim l As New BarItemLink(item)
            MyBase.Add(l)
            item.Links.Add(l)
            Return l
        End Function
        Public Overloads Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim l = Add(item)
            l.BeginGroup = beginGroup
            Return l
        End Function
    End Class

    Partial Public Class LinkPersistInfo
        Public Sub New(item As BarItem)
            Me.Item = item
        End Sub
        Public Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub
        Public ReadOnly Property Item As BarItem
        Public Property BeginGroup As Boolean
    End Class

    Partial Public Class LinksInfo
        Inherits System.Collections.ObjectModel.Collection(Of LinkPersistInfo)
        Public Sub AddRange(items As LinkPersistInfo())
            For Each i In items
                Add(i)
            Next
        End Sub
    End Class

    Friend Module BarMenuBuilder
        ''' <summary>Fills a tool strip item list with the shown items of a list of links.</summary>
        Friend Sub Fill(target As ToolStripItemCollection, links As IEnumerable(Of LinkPersistInfo), asMenu As Boolean)
            For Each old As ToolStripItem In target
                If TypeOf old.Tag Is BarItem Then DirectCast(old.Tag, BarItem).Shown.Remove(old)
            Next
            target.Clear()
            For Each l In links
                If l.Item Is Nothing Then Continue For
                Dim it As BarItem = l.Item
                Dim shown = it.Visibility <> BarItemVisibility.Never
                If l.BeginGroup AndAlso target.Count > 0 Then
                    Dim sep As New ToolStripSeparator() With {.Tag = it, .Available = shown}
                    it.Shown.Add(sep)
                    target.Add(sep)
                End If
                Dim tsi As ToolStripItem
                If asMenu Then
                    tsi = New ToolStripMenuItem(it.Caption, it.ShownImage())
                Else
                    tsi = New ToolStripButton(it.Caption, it.ShownImage())
                End If
                tsi.Enabled = it.Enabled
                tsi.Available = shown
                tsi.Tag = it
                it.Shown.Add(tsi)
                tsi.Name = it.Name
                Dim link As New BarItemLink(it)
                AddHandler tsi.Click, Sub() it.OnClick(link)
                target.Add(tsi)
            Next
        End Sub
    End Module

    ''' <summary>The bar manager of a form or user control: holds the bars, the dock controls and the items.</summary>
    Partial Public Class BarManager
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public ReadOnly Property Bars As New BarCollection(Me)
        Public ReadOnly Property DockControls As New List(Of BarDockControl)
        Public ReadOnly Property Items As New BarItemCollection(Me)
        Public Property Form As Control
        Public Property MaxItemId As Integer
        Public Property Images As Object
        Public Property AllowCustomization As Boolean = True
        Public Property AllowQuickCustomization As Boolean = True
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each b In Bars
                b.Realize()
            Next
        End Sub
    End Class

    Partial Public Class BarCollection
        Inherits System.Collections.ObjectModel.Collection(Of Bar)
        Private ReadOnly m_Manager As BarManager
        Public Sub New(manager As BarManager)
            m_Manager = manager
        End Sub
        Public Sub AddRange(bars As Bar())
            For Each b In bars
                b.Manager = m_Manager
                Add(b)
            Next
        End Sub
    End Class

    Partial Public Class BarItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of BarItem)
        Private ReadOnly m_Manager As BarManager
        Public Sub New(manager As BarManager)
            m_Manager = manager
        End Sub
        Public Sub AddRange(items As BarItem())
            For Each i In items
                i.Manager = m_Manager
                Add(i)
            Next
        End Sub
    End Class

    Partial Public Class OptionsBar
        Public Property AllowQuickCustomization As Boolean = True
        Public Property AllowRename As Boolean = True
        Public Property DrawBorder As Boolean = True
        Public Property DrawDragBorder As Boolean = True
        Public Property UseWholeRow As Boolean
        Public Property MultiLine As Boolean
    End Class

    ''' <summary>A tool bar: its links show as a tool strip in the dock control of its side.</summary>
    Partial Public Class Bar
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(manager As BarManager)
            Me.Manager = manager
        End Sub
        Public Property Manager As BarManager
        Public Property BarName As String = ""
        Public Property DockCol As Integer
        Public Property DockRow As Integer
        Public Property DockStyle As BarDockStyle = BarDockStyle.Top
        Public Property FloatLocation As Point
        Public Property Text As String = ""
        Private m_Visible As Boolean = True
        ''' <summary>Shows or hides the bar's tool strip (the code shows a hidden bar when it needs it).</summary>
        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                If m_Strip Is Nothing Then Exit Property
                m_Strip.Visible = value
                If value AndAlso m_Strip.Parent IsNot Nothing AndAlso m_Strip.Parent.Height < m_Strip.Height Then m_Strip.Parent.Height = m_Strip.Height
            End Set
        End Property
        Public Property StandaloneBarDockControl As StandaloneBarDockControl
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public ReadOnly Property OptionsBar As New OptionsBar
        Private m_Strip As ToolStrip

        ''' <summary>
        ''' Only a Bottom dock style goes to the bottom dock control; every other style, Left, Right
        ''' and None included, goes to the top one, while DevExpress docks a Left or Right bar at
        ''' that side and floats a bar with None.
        ''' </summary>
        Friend Sub Realize()
            Dim host As Control = StandaloneBarDockControl
            If host Is Nothing AndAlso Manager IsNot Nothing Then
                Dim side = If(DockStyle = BarDockStyle.Bottom, System.Windows.Forms.DockStyle.Bottom, System.Windows.Forms.DockStyle.Top)
                host = Manager.DockControls.FirstOrDefault(Function(d) d.Dock = side)
            End If
            If host Is Nothing Then Exit Sub
            If m_Strip Is Nothing Then
                m_Strip = New ToolStrip() With {.Dock = System.Windows.Forms.DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
                host.Controls.Add(m_Strip)
                If Visible AndAlso host.Height < m_Strip.Height Then host.Height = m_Strip.Height
            End If
            m_Strip.Visible = Visible
            BarMenuBuilder.Fill(m_Strip.Items, LinksPersistInfo, False)
        End Sub
    End Class

    ''' <summary>The strip of a form's side where the bars dock.</summary>
    Partial Public Class BarDockControl
        Inherits Panel
        Public Sub New()
            Height = 0
        End Sub
        Public Property Manager As BarManager
    End Class

    Partial Public Class StandaloneBarDockControl
        Inherits BarDockControl
    End Class

    ''' <summary>A context menu built from its links when it is shown.</summary>
    Partial Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            If container IsNot Nothing Then container.Add(Me)
        End Sub
        Public Sub New(manager As BarManager)
            Me.Manager = manager
        End Sub
        Public Property Manager As BarManager
        Public Property Name As String = ""
        Public Property Ribbon As Object
        Public ReadOnly Property LinksPersistInfo As New LinksInfo
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
        Private m_Menu As ContextMenuStrip

        Public Sub ShowPopup(p As Point)
            If m_Menu Is Nothing Then m_Menu = New ContextMenuStrip()
            Dim all As New List(Of LinkPersistInfo)(LinksPersistInfo)
            For Each l In ItemLinks
                all.Add(New LinkPersistInfo(l.Item, l.BeginGroup))
            Next
            BarMenuBuilder.Fill(m_Menu.Items, all, True)
            RaisePopup()
            m_Menu.Show(p)
        End Sub

        ''' <summary>
        ''' The manager argument is ignored, and the menu shows at the point alone, whereas
        ''' DevExpress uses the given manager to show the menu.
        ''' </summary>
        Public Sub ShowPopup(manager As BarManager, p As Point)
            ShowPopup(p)
        End Sub

        Public Sub HidePopup()
            If m_Menu IsNot Nothing Then m_Menu.Close()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A panel shown in a window of its own at a point, hidden on HidePopup.</summary>
    Partial Public Class PopupControlContainer
        Inherits Panel
        Implements ISupportInitialize
        Public Property Manager As BarManager
        ''' <summary>
        ''' Stored only: nothing here hides the window when it loses focus, unlike DevExpress, where
        ''' a popup with this option set closes on losing focus.
        ''' </summary>
        Public Property CloseOnLostFocus As Boolean = True
        Public Property FormMinimumSize As Size
        Public Property Ribbon As Object
        Public Shadows Property BorderStyle As DevExpress.XtraEditors.Controls.BorderStyles
        Private m_Fenetre As FenetrePopup

        ''' <summary>The popup's window: it shows without taking the keyboard (the caller's Focus gives it where it is wanted).</summary>
        Private Class FenetrePopup
            Inherits Form
            Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
                Get
                    Return True
                End Get
            End Property
        End Class

        Public Sub New()
            Visible = False
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        Public Sub ShowPopup(p As Point)
            If m_Fenetre Is Nothing Then
                m_Fenetre = New FenetrePopup With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual, .Owner = FindForm()}
                m_Fenetre.Controls.Add(Me)
            End If
            Visible = True
            Location = Point.Empty
            m_Fenetre.Bounds = New Rectangle(p, Size)
            m_Fenetre.Show()
        End Sub

        ''' <summary>
        ''' The manager argument is ignored, and the container shows at the point alone.
        ''' </summary>
        Public Sub ShowPopup(manager As BarManager, p As Point)
            ShowPopup(p)
        End Sub

        Public Sub HidePopup()
            If m_Fenetre IsNot Nothing Then m_Fenetre.Hide()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraBars.Ribbon

    Public Enum RibbonQuickAccessToolbarLocation
        [Default] = 0
        Hidden = 3
    End Enum

    Public Enum ShowPageHeadersMode
        [Default] = 0
        Show = 1
        Hide = 2
    End Enum

    Partial Public Class RibbonForm
        Inherits DevExpress.XtraEditors.XtraForm
        Public Property Ribbon As RibbonControl
    End Class

    Partial Public Class RibbonQuickAccessToolbar
        Public Property ShowCustomizeItem As Boolean = True
    End Class

    Partial Public Class RibbonPageCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPage)
        Public Sub AddRange(pages As RibbonPage())
            For Each p In pages
                Add(p)
            Next
        End Sub
    End Class

    Partial Public Class RibbonPageGroupCollection
        Inherits System.Collections.ObjectModel.Collection(Of RibbonPageGroup)
        Public Sub AddRange(groups As RibbonPageGroup())
            For Each g In groups
                Add(g)
            Next
        End Sub
    End Class

    ''' <summary>A ribbon: each page's groups show their items as buttons of one tool strip.</summary>
    Partial Public Class RibbonControl
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            Dock = DockStyle.Top
            Height = 28
        End Sub
        Public ReadOnly Property Items As New BarItemCollection(Nothing)
        Public ReadOnly Property Pages As New RibbonPageCollection
        Public ReadOnly Property RepositoryItems As New DevExpress.XtraEditors.Repository.RepositoryItemCollection
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem
        Public ReadOnly Property Toolbar As New RibbonQuickAccessToolbar
        Public Property MaxItemId As Integer
        Public Property ShowApplicationButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowExpandCollapseButton As DevExpress.Utils.DefaultBoolean
        Public Property ShowPageHeadersMode As ShowPageHeadersMode
        Public Property ShowToolbarCustomizeItem As Boolean = True
        Public Property ToolbarLocation As RibbonQuickAccessToolbarLocation
        Private m_Strip As ToolStrip

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        ''' <summary>
        ''' All pages' group items are flattened into one tool strip, each group starting a new
        ''' separator group, with no page headers and no page switching, unlike a DevExpress ribbon,
        ''' which shows one page at a time under its header tabs.
        ''' </summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If m_Strip Is Nothing Then
                m_Strip = New ToolStrip() With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden}
                Controls.Add(m_Strip)
            End If
            Dim links As New List(Of LinkPersistInfo)
            For Each p In Pages
                For Each g In p.Groups
                    Dim first = True
                    For Each l In g.ItemLinks
                        links.Add(New LinkPersistInfo(l.Item, first OrElse l.BeginGroup))
                        first = False
                    Next
                Next
            Next
            BarMenuBuilder.Fill(m_Strip.Items, links, False)
        End Sub
    End Class

    Partial Public Class RibbonPage
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public ReadOnly Property Groups As New RibbonPageGroupCollection
    End Class

    Partial Public Class RibbonPageGroup
        Inherits Component
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            Me.Text = text
        End Sub
        Public Property Name As String = ""
        Public Property Text As String = ""
        Public Property ShowCaptionButton As Boolean = True
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection
    End Class

End Namespace

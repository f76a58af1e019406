' Stand-in for DevExpress.XtraGrid (DevExpress WinForms, not served), the members 003_Messages adds to the core
' stand-in: banded views (a band's columns on the lines of the row their RowIndex gives), row and cell clicks, sort
' info, layout saving (the visible columns' order and widths in the registry), level trees. Grouping options keep
' their values: rows show ungrouped.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Namespace DevExpress.Data
    Partial Public Class SelectionChangedEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)
End Namespace

Namespace DevExpress.XtraEditors
    Public Enum FindMode
        [Default] = 0
        Always = 1
    End Enum

    Public Enum WaitAnimationOptions
        [Default] = 0
        Panel = 2
    End Enum
End Namespace

Namespace DevExpress.XtraGrid

    Public Enum ColumnGroupInterval
        [Default] = 0
        Value = 1
        [Date] = 2
        DateRange = 5
        Alphabetical = 6
        DisplayText = 7
    End Enum

    Partial Public Class GridLevelNode
        Public Property LevelTemplate As Views.Base.BaseView
        Public Property RelationName As String = ""
        Public ReadOnly Property Nodes As New GridLevelNodeCollection
    End Class

    Partial Public Class GridLevelNodeCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridLevelNode)
        Public Sub AddRange(nodes As GridLevelNode())
            For Each n In nodes
                Add(n)
            Next
        End Sub
    End Class

    Partial Public Class GridControl
        ''' <summary>The detail levels of the grid (kept; details are not shown).</summary>
        Public ReadOnly Property LevelTree As New GridLevelNode
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Columns

    Partial Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, sortOrder As DevExpress.Data.ColumnSortOrder)
            Me.Column = column
            Me.SortOrder = sortOrder
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As DevExpress.Data.ColumnSortOrder
    End Class

    ''' <summary>The sort of a view: adding an entry sorts its column.</summary>
    Partial Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)
        Public Sub AddRange(items As GridColumnSortInfo())
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridColumnSortInfo)
            MyBase.InsertItem(index, item)
            item.Column.SortOrder = item.SortOrder
        End Sub
        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Column.SortOrder = DevExpress.Data.ColumnSortOrder.None
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    Partial Public Class GridColumn
        Public Property GroupInterval As ColumnGroupInterval
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GroupDrawMode
        [Default] = 0
        Standard = 1
        Office2003 = 2
        Office = 3
    End Enum

    Partial Public Class RowClickEventArgs
        Inherits MouseEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        ''' <summary>
        ''' Nothing in this stub reads Handled, so setting it changes nothing, unlike DevExpress,
        ''' where it stops the view's own handling of the click.
        ''' </summary>
        Public Property Handled As Boolean
    End Class
    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)

    Partial Public Class RowCellClickEventArgs
        Inherits RowClickEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer, column As GridColumn, cellValue As Object)
            MyBase.New(e, rowHandle)
            Me.Column = column
            Me.CellValue = cellValue
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
    End Class
    Public Delegate Sub RowCellClickEventHandler(sender As Object, e As RowCellClickEventArgs)

    Partial Public Class RowObjectCustomDrawEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(graphics As Graphics, bounds As Rectangle, appearance As AppearanceObject, rowHandle As Integer)
            MyBase.New(graphics, bounds, appearance)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Property Info As Object
    End Class
    Public Delegate Sub RowObjectCustomDrawEventHandler(sender As Object, e As RowObjectCustomDrawEventArgs)

    Partial Public Class OptionsLayoutGrid
        Public Property StoreAppearance As Boolean
    End Class

    Partial Public Class GridOptionsView
        Public Property GroupDrawMode As GroupDrawMode
        Public Property WaitAnimationOptions As DevExpress.XtraEditors.WaitAnimationOptions
        Public Property ShowBands As Boolean = True
    End Class

    Partial Public Class GridView
        Private ReadOnly m_SelectionHandlers As New Dictionary(Of DevExpress.Data.SelectionChangedEventHandler, EventHandler)

        ''' <summary>The selection changed (the view's selection event, with the grid's arguments).</summary>
        Public Shadows Custom Event SelectionChanged As DevExpress.Data.SelectionChangedEventHandler
            AddHandler(value As DevExpress.Data.SelectionChangedEventHandler)
                ' Each handler here gets new, empty arguments, unlike DevExpress, whose selection
                ' arguments carry the change's Action and ControllerRow.
                Dim h As EventHandler = Sub(s, e) value(s, New DevExpress.Data.SelectionChangedEventArgs())
                m_SelectionHandlers(value) = h
                AddHandler MyBase.SelectionChanged, h
            End AddHandler
            RemoveHandler(value As DevExpress.Data.SelectionChangedEventHandler)
                Dim h As EventHandler = Nothing
                If m_SelectionHandlers.TryGetValue(value, h) Then
                    RemoveHandler MyBase.SelectionChanged, h
                    m_SelectionHandlers.Remove(value)
                End If
            End RemoveHandler
            RaiseEvent(sender As Object, e As DevExpress.Data.SelectionChangedEventArgs)
            End RaiseEvent
        End Event

        Private m_RowClick As RowClickEventHandler
        Private m_RowCellClick As RowCellClickEventHandler

        Public Custom Event RowClick As RowClickEventHandler
            AddHandler(value As RowClickEventHandler)
                m_RowClick = CType([Delegate].Combine(m_RowClick, value), RowClickEventHandler)
                HookClicksWhenShown()
            End AddHandler
            RemoveHandler(value As RowClickEventHandler)
                m_RowClick = CType([Delegate].Remove(m_RowClick, value), RowClickEventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As RowClickEventArgs)
                If m_RowClick IsNot Nothing Then m_RowClick(sender, e)
            End RaiseEvent
        End Event

        Public Custom Event RowCellClick As RowCellClickEventHandler
            AddHandler(value As RowCellClickEventHandler)
                m_RowCellClick = CType([Delegate].Combine(m_RowCellClick, value), RowCellClickEventHandler)
                HookClicksWhenShown()
            End AddHandler
            RemoveHandler(value As RowCellClickEventHandler)
                m_RowCellClick = CType([Delegate].Remove(m_RowCellClick, value), RowCellClickEventHandler)
            End RemoveHandler
            RaiseEvent(sender As Object, e As RowCellClickEventArgs)
                If m_RowCellClick IsNot Nothing Then m_RowCellClick(sender, e)
            End RaiseEvent
        End Event
        ''' <summary>
        ''' This stub declares the event but never raises it, unlike DevExpress, which raises it as
        ''' each group row is painted.
        ''' </summary>
        Public Event CustomDrawGroupRow As RowObjectCustomDrawEventHandler

        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection
        Public ReadOnly Property OptionsLayout As New OptionsLayoutGrid
        Public Property GroupFormat As String = "{0}: [#image]{1} {2}"
        Public Property GroupCount As Integer
        Private m_ClickHooked As Boolean

        Private Sub HookClicksWhenShown()
            If m_ClickHooked Then Exit Sub
            If Display IsNot Nothing Then
                HookClicks()
            Else
                AddHandler Application.Idle, AddressOf IdleHook
            End If
        End Sub

        Private Sub IdleHook(sender As Object, e As EventArgs)
            If Display Is Nothing Then Exit Sub
            RemoveHandler Application.Idle, AddressOf IdleHook
            HookClicks()
        End Sub

        ''' <summary>Row and cell clicks come from the grid's mouse clicks (hooked once the view has its grid).</summary>
        Friend Sub HookClicks()
            If m_ClickHooked OrElse Display Is Nothing Then Exit Sub
            m_ClickHooked = True
            AddHandler Display.CellMouseClick, AddressOf DisplayCellMouseClick
        End Sub

        Private Sub DisplayCellMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            ' The grid's views share its display: only the view shown takes the click.
            If e.RowIndex < 0 OrElse GridControl Is Nothing OrElse GridControl.MainView IsNot Me Then Exit Sub
            Dim col = If(e.ColumnIndex >= 0, TryCast(Display.Columns(e.ColumnIndex).Tag, GridColumn), Nothing)
            Dim me2 As New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            RaiseEvent RowClick(Me, New RowClickEventArgs(me2, e.RowIndex))
            If col IsNot Nothing Then RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(me2, e.RowIndex, col, GetRowCellValue(e.RowIndex, col)))
        End Sub

        Public Function GetChildRowCount(rowHandle As Integer) As Integer
            ' This stub always gives 0, since rows show ungrouped; DevExpress gives the number of
            ' rows under the group row.
            Return 0
        End Function

        Public Function GetChildRowHandle(rowHandle As Integer, childIndex As Integer) As Integer
            ' This stub gives back the handle passed in, whatever childIndex is, unlike
            ' DevExpress, which gives the handle of the group row's child at that index.
            Return rowHandle
        End Function

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return rowHandle < 0 AndAlso rowHandle <> Integer.MinValue
        End Function

        Public Sub ClearGrouping()
            ' Only the count goes to 0 here: the columns keep their GroupIndex, unlike DevExpress,
            ' where ClearGrouping ungroups every column.
            GroupCount = 0
        End Sub

        Public Sub ClearSorting()
            SortInfo.Clear()
        End Sub

        Public Sub MakeRowVisible(rowHandle As Integer)
            Dim d = Display
            ' This stub puts the row at the top of the display even when the row is already in
            ' view; DevExpress scrolls only as far as needed.
            If d IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < d.RowCount Then
                Try
                    d.FirstDisplayedScrollingRowIndex = rowHandle
                Catch ex As InvalidOperationException
                End Try
            End If
        End Sub

        Public Sub MakeRowVisible(rowHandle As Integer, invalidate As Boolean)
            ' This stub ignores invalidate, unlike DevExpress, where it asks for the view to be
            ' redrawn.
            MakeRowVisible(rowHandle)
        End Sub

        ''' <summary>The first row from startRowHandle whose column shows the text; GridControl.InvalidRowHandle when none does.</summary>
        Public Function LocateByDisplayText(startRowHandle As Integer, column As GridColumn, text As String) As Integer
            For r = Math.Max(0, startRowHandle) To RowCount - 1
                If GetRowCellDisplayText(r, column) = text Then Return r
            Next
            Return GridControl.InvalidRowHandle
        End Function

        ''' <summary>Saves the columns' order, widths, visibility, sort and grouping under a registry key.</summary>
        Public Sub SaveLayoutToRegistry(path As String)
            ' This stub does not consult OptionsLayout, StoreAppearance included, unlike
            ' DevExpress, whose saved layout follows those options.
            Dim key = RegistryKeyOf(path, True)
            If key Is Nothing Then Exit Sub
            Using key
                For Each c As GridColumn In Columns
                    If c.Name <> "" Then key.SetValue(c.Name, c.VisibleIndex & ";" & c.Width & ";" & If(c.Visible, 1, 0) & ";" & CInt(c.SortOrder) & ";" & c.GroupIndex)
                Next
            End Using
        End Sub

        Public Sub RestoreLayoutFromRegistry(path As String)
            Dim key = RegistryKeyOf(path, False)
            If key Is Nothing Then Exit Sub
            Using key
                For Each c As GridColumn In Columns
                    Dim v = TryCast(key.GetValue(c.Name), String)
                    If v Is Nothing Then Continue For
                    Dim p = v.Split(";"c)
                    If p.Length < 3 Then Continue For
                    c.Width = CInt(p(1))
                    c.Visible = p(2) = "1"
                    If c.Visible Then c.VisibleIndex = CInt(p(0))
                    If p.Length < 5 Then Continue For
                    If CInt(p(3)) <> 0 Then SortInfo.Add(New GridColumnSortInfo(c, CType(CInt(p(3)), DevExpress.Data.ColumnSortOrder)))
                    c.GroupIndex = CInt(p(4))
                Next
                GroupCount = Columns.Cast(Of GridColumn).Count(Function(c) c.GroupIndex >= 0)
            End Using
        End Sub

        Private Shared Function RegistryKeyOf(path As String, write As Boolean) As Microsoft.Win32.RegistryKey
            Dim p = path
            Dim root As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser
            If p.StartsWith("HKEY_LOCAL_MACHINE\", StringComparison.OrdinalIgnoreCase) Then
                root = Microsoft.Win32.Registry.LocalMachine
                p = p.Substring(19)
            ElseIf p.StartsWith("HKEY_CURRENT_USER\", StringComparison.OrdinalIgnoreCase) Then
                p = p.Substring(18)
            End If
            Try
                Return If(write, root.CreateSubKey(p), root.OpenSubKey(p))
            Catch ex As Exception
                Return Nothing
            End Try
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    ''' <summary>The hit information of a grid view (as the view's own).</summary>
    Partial Public Class GridHitInfo
        Inherits DevExpress.XtraGrid.Views.Grid.GridHitInfo
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid

    Partial Public Class GridBand
        Inherits Component
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property VisibleIndex As Integer
        Public Property Width As Integer = 75
        Public Property Visible As Boolean = True
        Public ReadOnly Property Columns As New GridBandColumnCollection
        Public ReadOnly Property Children As New GridBandCollection
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
    End Class

    Partial Public Class GridBandColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of BandedGridColumn)
    End Class

    Partial Public Class GridBandCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridBand)
        Public Sub AddRange(bands As GridBand())
            For Each b In bands
                Add(b)
            Next
        End Sub
    End Class

    Partial Public Class BandedGridColumn
        Inherits GridColumn
        Public Property RowIndex As Integer
    End Class

    ''' <summary>A grid view whose columns sit in bands, each column on the line of the row its RowIndex gives: the
    ''' display shows the first line's columns, and the row paints the lines under it (PaintLines).</summary>
    Partial Public Class BandedGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView
        Public Sub New()
        End Sub
        Public Sub New(grid As GridControl)
            MyBase.New(grid)
        End Sub
        Public ReadOnly Property Bands As New GridBandCollection

        Friend Overrides Function ShownColumns() As IEnumerable(Of Columns.GridColumn)
            Return Bands.Where(Function(b) b.Visible).OrderBy(Function(b) b.VisibleIndex).SelectMany(Function(b) b.Columns).Where(Function(c) c.Visible).OrderBy(Function(c) c.RowIndex).ToList
        End Function

        ' The lines of the columns shown, counted when the display is built (read for each cell painted).
        Private m_Lines As Integer = 1
        Friend Overrides ReadOnly Property Lines As Integer
            Get
                Return m_Lines
            End Get
        End Property

        ''' <summary>Hides the columns of the lines under the first.</summary>
        Friend Overrides Sub RebuildDisplay()
            m_Lines = 1 + ShownColumns().Cast(Of BandedGridColumn).Select(Function(c) c.RowIndex).DefaultIfEmpty.Max
            MyBase.RebuildDisplay()
            If Display Is Nothing OrElse GridControl.MainView IsNot Me Then Exit Sub
            For Each dc As DataGridViewColumn In Display.Columns
                dc.Visible = CType(dc.Tag, BandedGridColumn).RowIndex = 0
            Next
            Display.FitColumns()
        End Sub

        ''' <summary>Paints a row's lines under the first: a band's lines take the width of its first line's columns,
        ''' where the columns not of fixed width share (ColumnAutoWidth) what the fixed ones leave, as their Width.</summary>
        Friend Sub PaintLines(g As Graphics, clip As Rectangle, row As Integer, state As DataGridViewElementStates)
            Dim d = Display, h = d.RowTemplate.Height \ Lines
            If h = d.RowTemplate.Height OrElse Not IsValidRowHandle(row) Then Exit Sub
            Dim index = Function(c As BandedGridColumn) d.Columns.Cast(Of DataGridViewColumn).First(Function(dc) dc.Tag Is c).Index
            For Each band In Bands
                Dim first = band.Columns.Where(Function(c) c.Visible AndAlso c.RowIndex = 0).Select(Function(c) d.GetCellDisplayRectangle(index(c), row, False)).Where(Function(r) r.Width > 0).ToList
                For line = 1 To If(first.Count = 0, 0, Lines - 1)
                    Dim cols = band.Columns.Where(Function(c) c.Visible AndAlso c.RowIndex = line).ToList
                    Dim x = first.Min(Function(r) r.X), rest = first.Sum(Function(r) r.Width) - cols.Where(Function(c) c.OptionsColumn.FixedWidth).Sum(Function(c) c.Width)
                    Dim shares = cols.Where(Function(c) Not c.OptionsColumn.FixedWidth).Sum(Function(c) Math.Max(1, c.Width))
                    For Each c In cols
                        Dim w = If(c.OptionsColumn.FixedWidth OrElse Not OptionsView.ColumnAutoWidth, c.Width, CInt(rest * Math.Max(1, c.Width) / shares))
                        d.PaintCell(g, clip, row, index(c), state, New Rectangle(x, first(0).Y + line * h, w, h))
                        x += w
                    Next
                Next
            Next
        End Sub
    End Class

    Partial Public Class AdvBandedGridView
        Inherits BandedGridView
        Public Sub New()
        End Sub
        Public Sub New(grid As GridControl)
            MyBase.New(grid)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraGrid.Views.BandedGrid.ViewInfo
    Partial Public Class BandedGridHitInfo
        Inherits DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    End Class
End Namespace

' Stand-in for DevExpress.XtraGrid (DevExpress WinForms, not served): GridControl shows its MainView (a GridView)
' in a DataGridView in virtual mode. The view reads its rows from the DataSource (DataTable, DataView, BindingSource,
' List(Of T)...), filters and sorts DataView rows, gives the values of unbound columns through
' CustomUnboundColumnData, edits cells through the column's RepositoryItem and applies format conditions and style events.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraGrid

    ''' <summary>The grid: a UserControl hosting the DataGridView that shows MainView.</summary>
    Partial Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Public Const InvalidRowHandle As Integer = Integer.MinValue

        Friend ReadOnly Display As New GridDisplay
        Private m_DataSource As Object
        Private m_MainView As BaseView

        Public Sub New()
            Display.Owner = Me
            Display.Dock = DockStyle.Fill
            Controls.Add(Display)
            ' A click on the rows is the grid control's own click too (the parts handle the control's MouseClick).
            AddHandler Display.MouseClick, Sub(s, e) OnMouseClick(e)
            AddHandler Display.MouseDown, Sub(s, e) OnMouseDown(e)
            AddHandler Display.MouseMove, Sub(s, e) OnMouseMove(e)
        End Sub

        Public ReadOnly Property ViewCollection As New ViewCollection
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property LookAndFeel As New DevExpress.LookAndFeel.UserLookAndFeel

        Public Property MainView As BaseView
            Get
                Return m_MainView
            End Get
            Set(value As BaseView)
                If value Is m_MainView Then Exit Property
                m_MainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.SetGridControl(Me)
                    value.OnDataSourceChanged()
                End If
            End Set
        End Property

        Public Property DataSource As Object
            Get
                Return m_DataSource
            End Get
            Set(value As Object)
                m_DataSource = value
                If m_MainView IsNot Nothing Then m_MainView.OnDataSourceChanged()
            End Set
        End Property

        ''' <summary>Reads the data source again (after the code changed a list that does not notify).</summary>
        Public Sub RefreshDataSource()
            If m_MainView IsNot Nothing Then m_MainView.RefreshData()
        End Sub

        ''' <summary>
        ''' Empty in this stub, so the grid keeps reacting to every change between BeginUpdate and
        ''' EndUpdate, and EndUpdate then reads the data source again, while DevExpress suspends the
        ''' grid's updates until EndUpdate.
        ''' </summary>
        Public Sub BeginUpdate()
        End Sub

        Public Sub EndUpdate()
            RefreshDataSource()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If m_MainView IsNot Nothing Then m_MainView.OnDataSourceChanged()
        End Sub
    End Class

    ''' <summary>The DataGridView inside a GridControl; it asks the view for every value (virtual mode).</summary>
    Partial Public Class GridDisplay
        Inherits DataGridView

        Friend Owner As GridControl
        Friend AutoWidth As Boolean
        Private m_Fitting As Boolean

        ''' <summary>With ColumnAutoWidth, shares the width among the columns that are not of fixed width, in proportion to their Width.</summary>
        Friend Sub FitColumns()
            If Not AutoWidth OrElse ColumnCount = 0 Then Exit Sub
            Dim avail = ClientSize.Width - If(RowHeadersVisible, RowHeadersWidth, 0) - 2
            If Rows.GetRowsHeight(DataGridViewElementStates.Visible) + If(ColumnHeadersVisible, ColumnHeadersHeight, 0) > ClientSize.Height Then avail -= SystemInformation.VerticalScrollBarWidth
            Dim flexible As New List(Of DataGridViewColumn)
            For Each c In Columns.Cast(Of DataGridViewColumn).Where(Function(x) x.Visible)
                Dim gc = TryCast(c.Tag, DevExpress.XtraGrid.Columns.GridColumn)
                If gc IsNot Nothing AndAlso gc.OptionsColumn.FixedWidth Then avail -= c.Width Else flexible.Add(c)
            Next
            Dim total = flexible.Sum(Function(c) Math.Max(1, DirectCast(c.Tag, DevExpress.XtraGrid.Columns.GridColumn).Width))
            If flexible.Count = 0 OrElse avail <= flexible.Count * 10 Then Exit Sub
            Dim used = 0
            m_Fitting = True
            For i = 0 To flexible.Count - 1
                Dim w = If(i = flexible.Count - 1, avail - used, CInt(avail * Math.Max(1, DirectCast(flexible(i).Tag, DevExpress.XtraGrid.Columns.GridColumn).Width) / total))
                flexible(i).Width = Math.Max(flexible(i).MinimumWidth, w)
                used += flexible(i).Width
            Next
            m_Fitting = False
        End Sub

        ''' <summary>A user's resize: the columns shown take their shown widths as their Width, once the grid's own
        ''' handling is done (the display is rebuilt once for all the columns), then once more the widths the fit gave.</summary>
        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            If Not m_Fitting AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(AddressOf KeepWidths))
        End Sub

        Private Sub KeepWidths()
            Dim v = View
            If v Is Nothing Then Exit Sub
            For i = 1 To 2
                v.m_InInit += 1
                For Each c In Columns.Cast(Of DataGridViewColumn).Where(Function(x) x.Visible AndAlso TypeOf x.Tag Is DevExpress.XtraGrid.Columns.GridColumn)
                    DirectCast(c.Tag, DevExpress.XtraGrid.Columns.GridColumn).Width = c.Width
                Next
                v.m_InInit -= 1
                v.RebuildDisplay()
            Next
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            FitColumns()
        End Sub

        Protected Overrides Sub OnRowsAdded(e As DataGridViewRowsAddedEventArgs)
            MyBase.OnRowsAdded(e)
            FitColumns()
        End Sub

        Public Sub New()
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            AutoGenerateColumns = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
            BackgroundColor = SystemColors.Window
            BorderStyle = BorderStyle.None
            RowHeadersWidth = 22
        End Sub

        Friend ReadOnly Property View As GridView
            Get
                Return If(Owner Is Nothing, Nothing, TryCast(Owner.MainView, GridView))
            End Get
        End Property

        ''' <summary>A press on a row selected among others keeps them all selected (a drag of them may start).</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            Dim ht = HitTest(e.X, e.Y)
            Dim kept = If(ModifierKeys = Keys.None AndAlso ht.RowIndex >= 0 AndAlso Rows(ht.RowIndex).Selected, SelectedRows.Cast(Of DataGridViewRow).ToList, Nothing)
            MyBase.OnMouseDown(e)
            If kept IsNot Nothing Then kept.ForEach(Sub(r) r.Selected = True)
        End Sub

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValueNeeded(e)
            If View IsNot Nothing Then View.DisplayValueNeeded(e)
        End Sub

        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            MyBase.OnCellValuePushed(e)
            If View IsNot Nothing Then View.DisplayValuePushed(e)
        End Sub

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If View IsNot Nothing Then View.DisplayCellFormatting(e)
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            Dim h = RowTemplate.Height \ If(View Is Nothing, 1, View.Lines)
            If e.RowIndex >= 0 AndAlso e.CellBounds.Height > h Then
                ' A row of several lines (banded view): the cell keeps to the first; the row paints the others.
                e.PaintBackground(e.CellBounds, (e.State And DataGridViewElementStates.Selected) <> 0)
                PaintCell(e.Graphics, e.ClipBounds, e.RowIndex, e.ColumnIndex, e.State, New Rectangle(e.CellBounds.Location, New Size(e.CellBounds.Width, h)))
                e.Handled = True
                Exit Sub
            End If
            MyBase.OnCellPainting(e)
            If View IsNot Nothing AndAlso Not e.Handled Then View.DisplayCellPainting(e)
        End Sub

        Protected Overrides Sub OnRowPostPaint(e As DataGridViewRowPostPaintEventArgs)
            MyBase.OnRowPostPaint(e)
            If TypeOf View Is Views.BandedGrid.BandedGridView Then DirectCast(View, Views.BandedGrid.BandedGridView).PaintLines(e.Graphics, e.ClipBounds, e.RowIndex, e.State)
        End Sub

        ''' <summary>Paints a cell of a hidden column in these bounds as the grid paints its own (value, formatting, CellPainting).</summary>
        Friend Sub PaintCell(g As Graphics, clip As Rectangle, row As Integer, column As Integer, state As DataGridViewElementStates, bounds As Rectangle)
            Dim v As New DataGridViewCellValueEventArgs(column, row)
            OnCellValueNeeded(v)
            Dim f As New DataGridViewCellFormattingEventArgs(column, row, v.Value, GetType(String), Rows.SharedRow(row).Cells(column).GetInheritedStyle(Nothing, row, True))
            OnCellFormatting(f)
            Dim p As New DataGridViewCellPaintingEventArgs(Me, g, clip, bounds, row, column, state, v.Value, f.Value, "", f.CellStyle, AdvancedCellBorderStyle, DataGridViewPaintParts.All)
            OnCellPainting(p)
            If p.Handled Then Exit Sub
            ' Mono centres a check box in the cell's whole row: it is drawn here in the middle of its bounds.
            Dim check = TypeOf Columns(column) Is DataGridViewCheckBoxColumn
            p.Paint(bounds, If(check, DataGridViewPaintParts.All Xor DataGridViewPaintParts.ContentForeground, DataGridViewPaintParts.All))
            If check Then CheckBoxRenderer.DrawCheckBox(g, New Point(bounds.X + (bounds.Width - 13) \ 2, bounds.Y + (bounds.Height - 13) \ 2), If(CBool(v.Value), VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If View IsNot Nothing Then View.DisplayCurrentCellChanged()
        End Sub

        Protected Overrides Sub OnCurrentCellDirtyStateChanged(e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty AndAlso TypeOf CurrentCell Is DataGridViewCheckBoxCell Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        ''' <summary>A click on a check box commits its tick at once and ends the edit (Mono marks no cell dirty on a click).</summary>
        Protected Overrides Sub OnCellContentClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellContentClick(e)
            If TypeOf CurrentCell Is DataGridViewCheckBoxCell Then EndEdit()
        End Sub

        Protected Overrides Sub OnDataError(displayErrorDialogIfNoHandler As Boolean, e As DataGridViewDataErrorEventArgs)
            ' A value that does not fit the field: the cell keeps its old value.
            e.Cancel = True
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If View IsNot Nothing AndAlso RowCount = 0 Then
                Dim top = If(ColumnHeadersVisible, ColumnHeadersHeight, 0)
                View.DisplayEmptyForeground(e.Graphics, New Rectangle(0, top, ClientSize.Width, Math.Max(0, ClientSize.Height - top)))
            End If
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            If View IsNot Nothing AndAlso e.Button = MouseButtons.Left Then View.DisplayHeaderClick(e.ColumnIndex)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If View IsNot Nothing Then View.RaiseDoubleClick(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If View IsNot Nothing Then View.RaiseKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub

        Protected Overrides Sub OnSelectionChanged(e As EventArgs)
            MyBase.OnSelectionChanged(e)
            If View IsNot Nothing Then View.RaiseSelectionChanged()
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            MyBase.OnCellBeginEdit(e)
            If View IsNot Nothing AndAlso Not e.Cancel Then e.Cancel = Not View.CellEditable(e.RowIndex, e.ColumnIndex)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>A view of a grid: the part that the control shows.</summary>
    Partial Public Class BaseView
        Inherits Component
        Implements ISupportInitialize

        Private m_GridControl As GridControl
        Friend m_InInit As Integer
        Private m_UpdateCount As Integer
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler

        Public Property Name As String = ""
        Public Property Tag As Object

        Public Property GridControl As GridControl
            Get
                Return m_GridControl
            End Get
            Set(value As GridControl)
                If value Is m_GridControl Then Exit Property
                m_GridControl = value
                If value IsNot Nothing AndAlso value.MainView Is Nothing Then value.MainView = Me
            End Set
        End Property

        Friend Sub SetGridControl(grid As GridControl)
            m_GridControl = grid
        End Sub

        Public ReadOnly Property IsInitialized As Boolean
            Get
                Return m_InInit = 0
            End Get
        End Property

        Friend Overridable Sub OnDataSourceChanged()
        End Sub

        Public Overridable Sub RefreshData()
        End Sub

        Public Overridable Sub LayoutChanged()
        End Sub

        Public Sub Invalidate()
            If m_GridControl IsNot Nothing Then m_GridControl.Display.Invalidate()
        End Sub

        Public Sub BeginUpdate()
            m_UpdateCount += 1
        End Sub

        Public Sub EndUpdate()
            m_UpdateCount = Math.Max(0, m_UpdateCount - 1)
            If m_UpdateCount = 0 Then RefreshData()
        End Sub

        Public Overridable Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_InInit += 1
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            m_InInit = Math.Max(0, m_InInit - 1)
            If m_InInit = 0 Then OnDataSourceChanged()
        End Sub

        Friend Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Friend Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
    End Class

    Partial Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(focusedRowHandle As Integer)
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    ''' <summary>Asks for (IsGetData) or hands on (IsSetData) the value of an unbound column in a row.</summary>
    Partial Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, listSourceRowIndex As Integer, row As Object, value As Object, isGetData As Boolean)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.Row = row
            Me.Value = value
            Me.IsGetData = isGetData
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property Row As Object
        Public Property Value As Object
        Public ReadOnly Property IsGetData As Boolean
        Public ReadOnly Property IsSetData As Boolean
            Get
                Return Not IsGetData
            End Get
        End Property
    End Class

    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)

    ''' <summary>Drawing of a part of the view: set Handled after drawing it yourself.</summary>
    Partial Public Class CustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(graphics As Graphics, bounds As Rectangle, appearance As AppearanceObject)
            Me.Graphics = graphics
            Me.Bounds = bounds
            Me.Appearance = appearance
        End Sub
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub CustomDrawEventHandler(sender As Object, e As CustomDrawEventArgs)

    ''' <summary>Drawing of a cell: change Appearance or DisplayText, or draw it and set Handled.</summary>
    Partial Public Class RowCellCustomDrawEventArgs
        Inherits CustomDrawEventArgs
        Public Sub New(graphics As Graphics, bounds As Rectangle, appearance As AppearanceObject, rowHandle As Integer, column As GridColumn, cellValue As Object, displayText As String)
            MyBase.New(graphics, bounds, appearance)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.CellValue = cellValue
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property CellValue As Object
        Public Property DisplayText As String
    End Class

    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)

    Partial Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)

    Partial Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, listSourceRowIndex As Integer, value As Object, displayText As String)
            Me.Column = column
            Me.ListSourceRowIndex = listSourceRowIndex
            Me.Value = value
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
    End Class

    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)

    ''' <summary>A view with columns: the rows of the data source, focused row, selection, cell values and filter.</summary>
    Partial Public Class ColumnView
        Inherits BaseView

        Private m_Columns As GridColumnCollection
        Private m_Source As IList
        Friend m_Rows As IList
        Private m_Props As PropertyDescriptorCollection
        Private m_Focused As Integer = GridControl.InvalidRowHandle
        Private m_FilterString As String = ""
        Private m_FilterEnabled As Boolean = True
        Private m_Notifying As IBindingList
        Private m_SyncingDisplay As Boolean
        Private ReadOnly m_Unbound As New Dictionary(Of Object, Dictionary(Of GridColumn, Object))
        Friend ReadOnly m_ConditionCache As New Dictionary(Of StyleFormatCondition, HashSet(Of DataRow))

        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event SelectionChanged As EventHandler

        Public Sub New()
            m_Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As GridColumnCollection
            Get
                Return m_Columns
            End Get
        End Property

        Public ReadOnly Property FormatConditions As New StyleFormatConditionCollection
        Public ReadOnly Property OptionsBehavior As New ColumnViewOptionsBehavior
        Public ReadOnly Property OptionsSelection As New ColumnViewOptionsSelection
        Public ReadOnly Property OptionsFilter As New ColumnViewOptionsFilter
        Public ReadOnly Property OptionsFind As New ColumnViewOptionsFind
        Public Property Images As Object

        Friend ReadOnly Property Display As GridDisplay
            Get
                Return If(GridControl Is Nothing, Nothing, GridControl.Display)
            End Get
        End Property

        ' ---- data ----

        ''' <summary>Reads the data source: the list of rows (filtered and sorted when it is a DataView) and its fields.</summary>
        Private Sub LoadRows()
            If m_Notifying IsNot Nothing Then RemoveHandler m_Notifying.ListChanged, AddressOf OnSourceListChanged
            m_Notifying = Nothing
            m_Source = Nothing
            m_Rows = Nothing
            m_Props = Nothing
            m_ConditionCache.Clear()
            Dim ds = If(GridControl Is Nothing, Nothing, GridControl.DataSource)
            If ds IsNot Nothing Then
                m_Source = TryCast(ListBindingHelper.GetList(ds), IList)
                If m_Source Is Nothing AndAlso TypeOf ds Is IEnumerable Then
                    m_Source = New ArrayList
                    For Each o In DirectCast(ds, IEnumerable)
                        m_Source.Add(o)
                    Next
                End If
            End If
            If m_Source IsNot Nothing Then
                m_Props = ListBindingHelper.GetListItemProperties(m_Source)
                m_Rows = m_Source
                Dim dv = TryCast(m_Source, DataView)
                ' Filtering and sorting happen here only when the source is a DataView, and
                ' sorting only on bound columns of its table; any other list shows all its rows in
                ' its own order, while DevExpress filters and sorts any data source.
                If dv IsNot Nothing Then
                    Dim filter = CriteriaToExpression(If(m_FilterEnabled, m_FilterString, ""))
                    Dim sort = String.Join(", ", m_Columns.Where(Function(c) c.SortOrder <> DevExpress.Data.ColumnSortOrder.None AndAlso Not c.IsUnbound AndAlso dv.Table.Columns.Contains(c.FieldName)) _
                                                           .Select(Function(c) "[" & c.FieldName & "]" & If(c.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, " DESC", "")))
                    If filter <> "" OrElse sort <> "" Then
                        Dim combined = If(dv.RowFilter <> "" AndAlso filter <> "", "(" & dv.RowFilter & ") AND (" & filter & ")", If(filter <> "", filter, dv.RowFilter))
                        m_Rows = New DataView(dv.Table, combined, If(sort <> "", sort, dv.Sort), dv.RowStateFilter)
                    End If
                End If
                m_Notifying = TryCast(m_Rows, IBindingList)
                If m_Notifying IsNot Nothing Then AddHandler m_Notifying.ListChanged, AddressOf OnSourceListChanged
                If m_Columns.Count = 0 Then PopulateColumns()
            End If
        End Sub

        Private Sub OnSourceListChanged(sender As Object, e As ListChangedEventArgs)
            ' A list changed on another thread (the parts move messages in parallel) is shown on the display's own thread.
            If Display IsNot Nothing AndAlso Display.IsHandleCreated AndAlso Display.InvokeRequired Then
                Display.BeginInvoke(Sub() OnSourceListChanged(sender, e))
                Exit Sub
            End If
            m_ConditionCache.Clear()
            Select Case e.ListChangedType
                Case ListChangedType.ItemChanged
                    If e.NewIndex >= 0 Then RefreshRow(e.NewIndex)
                Case Else
                    SyncDisplayRows()
            End Select
        End Sub

        ''' <summary>Turns a filter criteria string into a DataColumn expression (==, !=, &amp;&amp;, || become =, &lt;&gt;, AND, OR).</summary>
        Friend Shared Function CriteriaToExpression(criteria As String) As String
            ' Only these four operators are rewritten, by plain text replacement that also reaches
            ' quoted values, and any other criteria syntax goes to the DataColumn expression
            ' unchanged, while DevExpress parses the criteria language itself.
            If String.IsNullOrWhiteSpace(criteria) Then Return ""
            Return criteria.Replace("==", "=").Replace("!=", "<>").Replace("&&", " AND ").Replace("||", " OR ")
        End Function

        Public Sub PopulateColumns()
            If m_Props Is Nothing Then Exit Sub
            m_InInit += 1
            Try
                m_Columns.Clear()
                Dim i = 0
                For Each p As PropertyDescriptor In m_Props
                    If Not p.IsBrowsable Then Continue For
                    m_Columns.Add(New GridColumn With {.FieldName = p.Name, .Caption = p.DisplayName, .Name = "col" & p.Name, .VisibleIndex = i})
                    i += 1
                Next
            Finally
                m_InInit -= 1
            End Try
        End Sub

        Friend Function GetColumnType(column As GridColumn) As Type
            Select Case column.UnboundType
                Case DevExpress.Data.UnboundColumnType.Boolean : Return GetType(Boolean)
                Case DevExpress.Data.UnboundColumnType.DateTime : Return GetType(Date)
                Case DevExpress.Data.UnboundColumnType.Decimal : Return GetType(Decimal)
                Case DevExpress.Data.UnboundColumnType.Integer : Return GetType(Integer)
                Case DevExpress.Data.UnboundColumnType.String : Return GetType(String)
                Case DevExpress.Data.UnboundColumnType.Object : Return GetType(Object)
            End Select
            Dim p = FindProperty(column.FieldName)
            Return If(p Is Nothing, GetType(Object), p.PropertyType)
        End Function

        Private Function FindProperty(fieldName As String) As PropertyDescriptor
            If m_Props Is Nothing OrElse String.IsNullOrEmpty(fieldName) Then Return Nothing
            Return m_Props.Find(fieldName, True)
        End Function

        Public ReadOnly Property DataSource As Object
            Get
                Return m_Rows
            End Get
        End Property

        ''' <summary>Number of rows shown.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                Return If(m_Rows Is Nothing, 0, m_Rows.Count)
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            ' Always False in this stub, which builds no group rows, while DevExpress gives group
            ' rows negative handles and answers True for them.
            Return False
        End Function

        ''' <summary>The row object (a DataRowView for a DataTable or DataView, the item for a list).</summary>
        Public Function GetRow(rowHandle As Integer) As Object
            If Not IsValidRowHandle(rowHandle) Then Return Nothing
            Return m_Rows(rowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim drv = TryCast(GetRow(rowHandle), DataRowView)
            Return If(drv Is Nothing, TryCast(GetRow(rowHandle), DataRow), drv.Row)
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(m_Focused)
        End Function

        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Return -1
            Return SourceIndexOf(row)
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            If m_Source Is Nothing OrElse dataSourceIndex < 0 OrElse dataSourceIndex >= m_Source.Count Then Return GridControl.InvalidRowHandle
            If m_Rows Is m_Source Then Return dataSourceIndex
            Dim item = m_Source(dataSourceIndex)
            Dim drv = TryCast(item, DataRowView)
            For i = 0 To m_Rows.Count - 1
                If m_Rows(i) Is item OrElse (drv IsNot Nothing AndAlso TypeOf m_Rows(i) Is DataRowView AndAlso DirectCast(m_Rows(i), DataRowView).Row Is drv.Row) Then Return i
            Next
            Return GridControl.InvalidRowHandle
        End Function

        Private Function SourceIndexOf(row As Object) As Integer
            If m_Source Is Nothing Then Return -1
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing AndAlso m_Rows IsNot m_Source Then Return drv.Row.Table.Rows.IndexOf(drv.Row)
            Return m_Source.IndexOf(row)
        End Function

        Private Function UnboundKey(row As Object) As Object
            Dim drv = TryCast(row, DataRowView)
            Return If(drv Is Nothing, row, CObj(drv.Row))
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Dim col = m_Columns.ColumnByFieldName(fieldName)
            If col IsNot Nothing Then Return GetRowCellValue(rowHandle, col)
            Dim row = GetRow(rowHandle)
            Dim p = FindProperty(fieldName)
            If row Is Nothing OrElse p Is Nothing Then Return Nothing
            Return p.GetValue(row)
        End Function

        ''' <summary>The value of a cell: the field's value, or for an unbound column the value CustomUnboundColumnData gives.</summary>
        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Dim row = GetRow(rowHandle)
            If row Is Nothing OrElse column Is Nothing Then Return Nothing
            Dim p = If(column.IsUnbound, Nothing, FindProperty(column.FieldName))
            If p IsNot Nothing Then Return p.GetValue(row)
            ' A persistent class may map public fields (XPO): the field's value.
            Dim champ = If(column.IsUnbound OrElse String.IsNullOrEmpty(column.FieldName), Nothing, row.GetType.GetField(column.FieldName))
            If champ IsNot Nothing Then Return champ.GetValue(row)
            Dim stored As Object = Nothing
            Dim values As Dictionary(Of GridColumn, Object) = Nothing
            If m_Unbound.TryGetValue(UnboundKey(row), values) Then values.TryGetValue(column, stored)
            Dim e As New CustomColumnDataEventArgs(column, SourceIndexOf(row), row, stored, True)
            RaiseEvent CustomUnboundColumnData(Me, e)
            Return e.Value
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As GridColumn) As String
            Dim v = GetRowCellValue(rowHandle, column)
            Dim text = FormatCellValue(column, v)
            Dim e As New CustomColumnDisplayTextEventArgs(column, GetDataSourceRowIndex(rowHandle), v, text)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Friend Function FormatCellValue(column As GridColumn, v As Object) As String
            If v Is Nothing OrElse TypeOf v Is DBNull Then Return ""
            If column.DisplayFormat.FormatString <> "" Then Return column.DisplayFormat.GetDisplayText(v)
            If column.ColumnEdit IsNot Nothing AndAlso column.ColumnEdit.DisplayFormat.FormatString <> "" Then Return column.ColumnEdit.DisplayFormat.GetDisplayText(v)
            Return v.ToString
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(m_Focused, fieldName)
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(m_Focused, column)
        End Function

        ''' <summary>Sets a cell: the field of the row, or for an unbound column the value kept and handed on to CustomUnboundColumnData.</summary>
        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            Dim row = GetRow(rowHandle)
            If row Is Nothing OrElse column Is Nothing Then Exit Sub
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, column, value))
            Dim p = If(column.IsUnbound, Nothing, FindProperty(column.FieldName))
            If p IsNot Nothing Then
                SetFieldValue(row, p, value)
            Else
                Dim key = UnboundKey(row)
                If Not m_Unbound.ContainsKey(key) Then m_Unbound(key) = New Dictionary(Of GridColumn, Object)
                m_Unbound(key)(column) = value
                RaiseEvent CustomUnboundColumnData(Me, New CustomColumnDataEventArgs(column, SourceIndexOf(row), row, value, False))
            End If
            AfterCellChanged(rowHandle)
        End Sub

        Private Shared Sub SetFieldValue(row As Object, p As PropertyDescriptor, value As Object)
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                drv.Row(p.Name) = If(value, DBNull.Value)
            Else
                p.SetValue(row, If(TypeOf value Is DBNull, Nothing, value))
            End If
        End Sub

        Private Sub AfterCellChanged(rowHandle As Integer)
            m_ConditionCache.Clear()
            If rowHandle < RowCount Then RefreshRow(rowHandle)
        End Sub

        Public Sub DeleteRow(rowHandle As Integer)
            Dim row = GetRow(rowHandle)
            If row Is Nothing Then Exit Sub
            Dim drv = TryCast(row, DataRowView)
            If drv IsNot Nothing Then
                drv.Row.Delete()
            ElseIf m_Rows IsNot Nothing AndAlso Not m_Rows.IsFixedSize Then
                m_Rows.Remove(row)
            End If
            SyncDisplayRows()
        End Sub

        Public Sub DeleteSelectedRows()
            For Each h In GetSelectedRows().OrderByDescending(Function(x) x)
                DeleteRow(h)
            Next
        End Sub

        ' ---- filter ----

        ''' <summary>The filter (criteria such as "Maintenance = True and CheckTelecharger = True"); applied to DataView rows while ActiveFilterEnabled.</summary>
        Public Property ActiveFilterString As String
            Get
                Return m_FilterString
            End Get
            Set(value As String)
                m_FilterString = If(value, "")
                RefreshData()
            End Set
        End Property

        Public Property ActiveFilterEnabled As Boolean
            Get
                Return m_FilterEnabled
            End Get
            Set(value As Boolean)
                m_FilterEnabled = value
                RefreshData()
            End Set
        End Property

        ' ---- focus and selection ----

        Public Property FocusedRowHandle As Integer
            Get
                Return m_Focused
            End Get
            Set(value As Integer)
                If Not IsValidRowHandle(value) Then value = If(RowCount = 0, GridControl.InvalidRowHandle, Math.Max(0, Math.Min(RowCount - 1, value)))
                SetFocused(value, True)
            End Set
        End Property


        Private Sub SetFocused(value As Integer, moveDisplay As Boolean)
            Dim prev = m_Focused
            m_Focused = value
            If moveDisplay Then MoveDisplayTo(value)
            If prev <> value Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(value))
        End Sub

        Private Sub MoveDisplayTo(rowHandle As Integer)
            Dim d = Display
            If d Is Nothing OrElse m_SyncingDisplay Then Exit Sub
            m_SyncingDisplay = True
            Try
                If rowHandle >= 0 AndAlso rowHandle < d.RowCount AndAlso d.ColumnCount > 0 Then
                    Dim colIndex = If(d.CurrentCell IsNot Nothing, d.CurrentCell.ColumnIndex, FirstVisibleDisplayColumn(d))
                    If colIndex >= 0 Then d.CurrentCell = d.Rows(rowHandle).Cells(colIndex)
                    If Not OptionsSelection.MultiSelect Then
                        d.ClearSelection()
                        d.Rows(rowHandle).Selected = True
                    End If
                End If
            Catch ex As InvalidOperationException
                ' The grid is not shown yet: the focused row is kept and shown later.
            Finally
                m_SyncingDisplay = False
            End Try
        End Sub

        Private Shared Function FirstVisibleDisplayColumn(d As DataGridView) As Integer
            For Each c As DataGridViewColumn In d.Columns
                If c.Visible Then Return c.Index
            Next
            Return -1
        End Function

        Friend Sub DisplayCurrentCellChanged()
            If m_SyncingDisplay Then Exit Sub
            Dim d = Display
            If d.CurrentCell Is Nothing Then Exit Sub
            Dim col = TryCast(d.Columns(d.CurrentCell.ColumnIndex).Tag, GridColumn)
            If d.CurrentCell.RowIndex <> m_Focused Then SetFocused(d.CurrentCell.RowIndex, False)
        End Sub

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub

        Public Function GetSelectedRows() As Integer()
            Dim d = Display
            Dim list As New List(Of Integer)
            If d IsNot Nothing Then
                For Each r As DataGridViewRow In d.SelectedRows
                    list.Add(r.Index)
                Next
            End If
            If list.Count = 0 AndAlso IsValidRowHandle(m_Focused) Then list.Add(m_Focused)
            list.Sort()
            Return list.ToArray
        End Function

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            Dim d = Display
            If d IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < d.RowCount Then d.Rows(rowHandle).Selected = True
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            Dim d = Display
            If d IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < d.RowCount Then d.Rows(rowHandle).Selected = False
        End Sub

        Public Sub ClearSelection()
            If Display IsNot Nothing Then Display.ClearSelection()
        End Sub

        Public Sub SelectAll()
            If Display IsNot Nothing Then Display.SelectAll()
        End Sub

        Friend Sub RaiseSelectionChanged()
            ' A selection the view itself makes while it redraws or moves its focus is no user's change.
            If m_SyncingDisplay Then Exit Sub
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        ' ---- refresh ----

        Friend Overrides Sub OnDataSourceChanged()
            If m_InInit > 0 Then Exit Sub
            m_Unbound.Clear()
            LoadRows()
            RebuildDisplay()
            m_Focused = GridControl.InvalidRowHandle
            FocusedRowHandle = 0
        End Sub

        ''' <summary>Reads the rows again (filter and sort included) and shows them, keeping the focused row where it can.</summary>
        Public Overrides Sub RefreshData()
            If m_InInit > 0 OrElse GridControl Is Nothing Then Exit Sub
            Dim focusedRow = GetRow(m_Focused)
            Dim focusedData = If(TypeOf focusedRow Is DataRowView, DirectCast(focusedRow, DataRowView).Row, focusedRow)
            LoadRows()
            If focusedData IsNot Nothing AndAlso m_Rows IsNot Nothing Then
                For i = 0 To m_Rows.Count - 1
                    Dim r = m_Rows(i)
                    If r Is focusedData OrElse (TypeOf r Is DataRowView AndAlso DirectCast(r, DataRowView).Row Is focusedData) Then
                        SyncDisplayRows(i)
                        Exit Sub
                    End If
                Next
            End If
            SyncDisplayRows()
        End Sub

        Public Sub RefreshRow(rowHandle As Integer)
            Dim d = Display
            If d IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < d.RowCount Then d.InvalidateRow(rowHandle)
        End Sub

        Public Overrides Sub LayoutChanged()
            RebuildDisplay()
        End Sub

        ''' <summary>Gives the shown columns the positions 0, 1, 2... in their order; moved (if given) takes the place it asked for.</summary>
        Friend Sub RenumberColumns(moved As GridColumn)
            Dim shown = m_Columns.Where(Function(c) c.Visible AndAlso c IsNot moved).OrderBy(Function(c) c.RawVisibleIndex).ToList
            If moved IsNot Nothing AndAlso moved.Visible Then shown.Insert(Math.Max(0, Math.Min(moved.RawVisibleIndex, shown.Count)), moved)
            For i = 0 To shown.Count - 1
                shown(i).SetRawVisibleIndex(i)
            Next
        End Sub

        Public Overrides Sub EndInit()
            If m_InInit = 1 Then RenumberColumns(Nothing)
            MyBase.EndInit()
        End Sub

        Friend Sub OnColumnChanged(column As GridColumn)
            If m_InInit = 0 Then RebuildDisplay()
        End Sub

        Private Sub SyncDisplayRows(Optional focusTarget As Integer = Integer.MinValue)
            Dim d = Display
            If d Is Nothing Then Exit Sub
            Dim n = RowCount
            If d.ColumnCount > 0 AndAlso d.RowCount <> n Then
                m_SyncingDisplay = True
                Try
                    d.RowCount = n
                Finally
                    m_SyncingDisplay = False
                End Try
            End If
            d.Invalidate()
            Dim wanted = If(focusTarget = Integer.MinValue, m_Focused, focusTarget)
            Dim target = If(n = 0, GridControl.InvalidRowHandle, Math.Max(0, Math.Min(n - 1, wanted)))
            SetFocused(target, True)
        End Sub

        Friend Overridable Sub RebuildDisplay()
        End Sub

        ''' <summary>The columns the display shows, in their order.</summary>
        Friend Overridable Function ShownColumns() As IEnumerable(Of GridColumn)
            Return m_Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.RawVisibleIndex).ToList
        End Function

        Friend Sub BaseRebuildDisplay(showHeaders As Boolean, showIndicator As Boolean, autoWidth As Boolean)
            Dim d = Display
            If d Is Nothing OrElse GridControl.MainView IsNot Me Then Exit Sub
            m_SyncingDisplay = True
            Try
                d.Columns.Clear()
                For Each col In ShownColumns()
                    Dim dc = CreateDisplayColumn(col)
                    dc.Tag = col
                    dc.Name = If(col.Name <> "", col.Name, col.FieldName)
                    dc.HeaderText = If(col.OptionsColumn.ShowCaption, col.GetCaption, "")
                    dc.Width = Math.Max(col.MinWidth, col.Width)
                    dc.MinimumWidth = Math.Max(2, Math.Min(col.MinWidth, dc.Width))
                    dc.ReadOnly = Not IsColumnEditable(col)
                    dc.SortMode = DataGridViewColumnSortMode.Programmatic
                    dc.Resizable = If(col.OptionsColumn.AllowSize AndAlso Not col.OptionsColumn.FixedWidth, DataGridViewTriState.True, DataGridViewTriState.False)

                    If col.SortOrder <> DevExpress.Data.ColumnSortOrder.None Then
                        dc.HeaderCell.SortGlyphDirection = If(col.SortOrder = DevExpress.Data.ColumnSortOrder.Descending, SortOrder.Descending, SortOrder.Ascending)
                    End If
                    Select Case col.AppearanceCell.TextOptions.HAlignment
                        Case HorzAlignment.Center : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case HorzAlignment.Far : dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    Select Case col.AppearanceHeader.TextOptions.HAlignment
                        Case HorzAlignment.Center : dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                        Case HorzAlignment.Far : dc.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    d.Columns.Add(dc)
                Next
                d.ColumnHeadersVisible = showHeaders
                d.RowHeadersVisible = showIndicator
                d.MultiSelect = OptionsSelection.MultiSelect
                d.ReadOnly = Not OptionsBehavior.Editable OrElse OptionsBehavior.ReadOnly
                d.RowCount = If(d.ColumnCount > 0, RowCount, 0)
                d.AutoWidth = autoWidth
                d.FitColumns()
            Finally
                m_SyncingDisplay = False
            End Try
            If IsValidRowHandle(m_Focused) Then MoveDisplayTo(m_Focused)
            d.Invalidate()
        End Sub

        Private Function IsColumnEditable(col As GridColumn) As Boolean
            Return col.OptionsColumn.AllowEdit AndAlso Not col.OptionsColumn.ReadOnly AndAlso OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
        End Function

        Private Function IsImageColumn(col As GridColumn) As Boolean
            If TypeOf col.ColumnEdit Is RepositoryItemPictureEdit OrElse TypeOf col.ColumnEdit Is RepositoryItemImageEdit Then Return True
            Dim ce = TryCast(col.ColumnEdit, RepositoryItemCheckEdit)
            Return ce IsNot Nothing AndAlso (ce.PictureChecked IsNot Nothing OrElse ce.PictureUnchecked IsNot Nothing)
        End Function

        Private Function CreateDisplayColumn(col As GridColumn) As DataGridViewColumn
            If IsImageColumn(col) Then
                Return New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom, .DefaultCellStyle = New DataGridViewCellStyle With {.NullValue = Nothing}}
            End If
            Dim t = GetColumnType(col)
            If TypeOf col.ColumnEdit Is RepositoryItemCheckEdit OrElse t Is GetType(Boolean) Then
                Return New DataGridViewCheckBoxColumn With {.ThreeState = False}
            End If
            Dim combo = TryCast(col.ColumnEdit, RepositoryItemComboBox)
            If combo IsNot Nothing AndAlso combo.Items.Count > 0 Then
                Dim cc As New DataGridViewComboBoxColumn With {.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton, .FlatStyle = FlatStyle.Flat}
                For Each it In combo.Items
                    cc.Items.Add(it.ToString)
                Next
                Return cc
            End If
            Return New DataGridViewTextBoxColumn
        End Function

        Private Function ColumnAt(columnIndex As Integer) As GridColumn
            Dim d = Display
            If d Is Nothing OrElse columnIndex < 0 OrElse columnIndex >= d.ColumnCount Then Return Nothing
            Return TryCast(d.Columns(columnIndex).Tag, GridColumn)
        End Function

        Friend Sub DisplayValueNeeded(e As DataGridViewCellValueEventArgs)
            Dim col = ColumnAt(e.ColumnIndex)
            If col Is Nothing OrElse Not IsValidRowHandle(e.RowIndex) Then Exit Sub
            Dim v = GetRowCellValue(e.RowIndex, col)
            Dim dc = Display.Columns(e.ColumnIndex)
            If TypeOf dc Is DataGridViewImageColumn Then
                Dim ce = TryCast(col.ColumnEdit, RepositoryItemCheckEdit)
                If ce IsNot Nothing Then
                    Dim isChecked = v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso (Object.Equals(v, ce.ValueChecked) OrElse (TypeOf v Is Boolean AndAlso CBool(v)))
                    e.Value = If(isChecked, ce.PictureChecked, ce.PictureUnchecked)
                ElseIf TypeOf v Is Byte() Then
                    Using ms As New IO.MemoryStream(DirectCast(v, Byte()))
                        e.Value = New Bitmap(Image.FromStream(ms))
                    End Using
                Else
                    e.Value = TryCast(v, Image)
                End If
            ElseIf TypeOf dc Is DataGridViewCheckBoxColumn Then
                Dim ce = TryCast(col.ColumnEdit, RepositoryItemCheckEdit)
                e.Value = v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso (If(ce IsNot Nothing, Object.Equals(v, ce.ValueChecked), False) OrElse (TypeOf v Is Boolean AndAlso CBool(v)))
            Else
                e.Value = GetRowCellDisplayText(e.RowIndex, col)
            End If
        End Sub

        ''' <summary>A cell edited by the user: the text (or tick) is turned into the field's type by the column's editor and stored.</summary>
        ''' <summary>False when the cell's editor is read-only, or when CustomRowCellEdit gives it an editor that shows no value.</summary>
        Friend Function CellEditable(rowIndex As Integer, columnIndex As Integer) As Boolean
            Dim col = ColumnAt(columnIndex)
            Dim gv = TryCast(Me, GridView)
            If col Is Nothing OrElse gv Is Nothing OrElse Not IsValidRowHandle(rowIndex) Then Return True
            Dim editor = gv.GetRowCellRepositoryItem(rowIndex, col)
            If editor Is Nothing Then Return True
            If editor.ReadOnly Then Return False
            Dim be = TryCast(editor, RepositoryItemButtonEdit)
            Return editor Is col.ColumnEdit OrElse be Is Nothing OrElse be.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.Standard
        End Function

        Friend Sub DisplayValuePushed(e As DataGridViewCellValueEventArgs)
            Dim col = ColumnAt(e.ColumnIndex)
            If col Is Nothing OrElse Not IsValidRowHandle(e.RowIndex) Then Exit Sub
            If Not CellEditable(e.RowIndex, e.ColumnIndex) Then
                RefreshRow(e.RowIndex)
                Exit Sub
            End If
            Dim t = GetColumnType(col)
            Dim value As Object
            Try
                If col.ColumnEdit IsNot Nothing Then
                    value = col.ColumnEdit.ParseEditValue(e.Value, t)
                ElseIf e.Value Is Nothing OrElse (TypeOf e.Value Is String AndAlso CStr(e.Value) = "" AndAlso t IsNot GetType(String)) Then
                    value = DBNull.Value
                ElseIf t Is GetType(Object) Then
                    value = e.Value
                Else
                    value = Convert.ChangeType(e.Value, If(Nullable.GetUnderlyingType(t), t))
                End If
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Exit Sub
            End Try
            SetRowCellValue(e.RowIndex, col, value)
        End Sub

        Friend Sub DisplayHeaderClick(columnIndex As Integer)
            Dim col = ColumnAt(columnIndex)
            Dim gv = TryCast(Me, GridView)
            If col Is Nothing OrElse gv Is Nothing OrElse Not gv.OptionsCustomization.AllowSort OrElse col.OptionsColumn.AllowSort = DefaultBoolean.False Then Exit Sub
            ' A header click sorts only a DataView source in this stub and does nothing for a list
            ' of objects, while DevExpress sorts any data source.
            If Not TypeOf m_Source Is DataView Then Exit Sub
            Dim order = If(col.SortOrder = DevExpress.Data.ColumnSortOrder.Ascending, DevExpress.Data.ColumnSortOrder.Descending, DevExpress.Data.ColumnSortOrder.Ascending)
            m_InInit += 1
            For Each c In m_Columns
                c.SortOrder = DevExpress.Data.ColumnSortOrder.None
            Next
            col.SortOrder = order
            m_InInit -= 1
            RefreshData()
            RebuildDisplay()
        End Sub

        ''' <summary>True when the row meets the condition (a simple comparison of the column's value, or an expression on a DataRow).</summary>
        Friend Function ConditionMet(cond As StyleFormatCondition, rowHandle As Integer) As Boolean
            If Not cond.Enabled Then Return False
            If cond.Condition = FormatConditionEnum.Expression Then
                ' An expression condition is evaluated in this stub only for rows backed by a
                ' DataRow, through DataTable.Select, and never matches for other sources, while
                ' DevExpress evaluates it on any row.
                Dim dr = GetDataRow(rowHandle)
                If dr Is Nothing OrElse String.IsNullOrWhiteSpace(cond.Expression) Then Return False
                Dim rows As HashSet(Of DataRow) = Nothing
                If Not m_ConditionCache.TryGetValue(cond, rows) Then
                    Try
                        rows = New HashSet(Of DataRow)(dr.Table.Select(CriteriaToExpression(cond.Expression)))
                    Catch ex As Exception When TypeOf ex Is EvaluateException OrElse TypeOf ex Is SyntaxErrorException
                        rows = New HashSet(Of DataRow)
                    End Try
                    m_ConditionCache(cond) = rows
                End If
                Return rows.Contains(dr)
            End If
            If cond.Column Is Nothing OrElse cond.Condition = FormatConditionEnum.None Then Return False
            Dim v = GetRowCellValue(rowHandle, cond.Column)
            Dim c1 = CompareValues(v, cond.Value1)
            Select Case cond.Condition
                Case FormatConditionEnum.Equal : Return c1 = 0
                Case FormatConditionEnum.NotEqual : Return c1 <> 0
                Case FormatConditionEnum.Greater : Return c1 > 0 AndAlso c1 <> Integer.MinValue
                Case FormatConditionEnum.GreaterOrEqual : Return c1 >= 0
                Case FormatConditionEnum.Less : Return c1 < 0 AndAlso c1 <> Integer.MinValue
                Case FormatConditionEnum.LessOrEqual : Return c1 <= 0 AndAlso c1 <> Integer.MinValue
                Case FormatConditionEnum.Between, FormatConditionEnum.NotBetween
                    Dim c2 = CompareValues(v, cond.Value2)
                    Dim inside = c1 >= 0 AndAlso c2 <= 0 AndAlso c2 <> Integer.MinValue
                    Return If(cond.Condition = FormatConditionEnum.Between, inside, Not inside)
            End Select
            Return False
        End Function

        ''' <summary>Compares a cell value with a condition value of possibly another type; Integer.MinValue when they cannot be compared.</summary>
        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            Dim aNull = a Is Nothing OrElse TypeOf a Is DBNull
            Dim bNull = b Is Nothing OrElse TypeOf b Is DBNull
            If aNull OrElse bNull Then Return If(aNull AndAlso bNull, 0, Integer.MinValue)
            Try
                If a.GetType IsNot b.GetType Then b = Convert.ChangeType(b, a.GetType)
                Return Math.Sign(Comparer.Default.Compare(a, b))
            Catch ex As Exception
                Return If(String.Equals(a.ToString, b.ToString), 0, Integer.MinValue)
            End Try
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Partial Public Class CustomRowCellEditEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, repositoryItem As RepositoryItem)
            Me.RowHandle = rowHandle
            Me.Column = column
            Me.RepositoryItem = repositoryItem
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public Property RepositoryItem As RepositoryItem
    End Class

    Public Delegate Sub CustomRowCellEditEventHandler(sender As Object, e As CustomRowCellEditEventArgs)

    Public Enum GridHitTest
        None = 0
        RowCell = 1
        Column = 2
        RowIndicator = 3
        EmptyRow = 4
    End Enum

    ''' <summary>What is under a point of the grid.</summary>
    Partial Public Class GridHitInfo
        Public Property HitTest As GridHitTest = GridHitTest.None
        Public Property RowHandle As Integer = GridControl.InvalidRowHandle
        Public Property Column As GridColumn
        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
        ''' <summary>
        ''' In this stub InColumnPanel is true only on a column header, exactly as InColumn, while
        ''' DevExpress also counts the empty part of the column panel.
        ''' </summary>
        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
    End Class

    ''' <summary>The table view of a grid: columns side by side, one line per row.</summary>
    Partial Public Class GridView
        Inherits ColumnView

        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event CustomDrawEmptyForeground As CustomDrawEventHandler
        Public Event CustomRowCellEdit As CustomRowCellEditEventHandler

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            GridControl = grid
        End Sub

        Public ReadOnly Property OptionsView As New GridOptionsView
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsMenu As New GridOptionsMenu
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property FocusRectStyle As DrawFocusRectStyle = DrawFocusRectStyle.CellFocus

        ''' <summary>The height of a row shown.</summary>
        Public ReadOnly Property RowHeight As Integer
            Get
                Return If(Display Is Nothing, 0, Display.RowTemplate.Height)
            End Get
        End Property

        ''' <summary>The height of the column headers shown.</summary>
        Public ReadOnly Property ColumnPanelRowHeight As Integer
            Get
                Return If(Display Is Nothing, 0, Display.ColumnHeadersHeight)
            End Get
        End Property

        ''' <summary>The lines of a row shown.</summary>
        Friend Overridable ReadOnly Property Lines As Integer = 1

        Friend Overrides Sub RebuildDisplay()
            If Display IsNot Nothing AndAlso GridControl.MainView Is Me Then Display.RowTemplate.Height = Lines * (Display.Font.Height + 9)
            BaseRebuildDisplay(OptionsView.ShowColumnHeaders, OptionsView.ShowIndicator, OptionsView.ColumnAutoWidth)
            Dim d = Display
            If d Is Nothing Then Exit Sub
            d.CellBorderStyle = If(OptionsView.ShowHorizontalLines = DefaultBoolean.False AndAlso OptionsView.ShowVerticalLines = DefaultBoolean.False, DataGridViewCellBorderStyle.None, DataGridViewCellBorderStyle.Single)
            If Appearance.HeaderPanel.FontSet IsNot Nothing Then d.ColumnHeadersDefaultCellStyle.Font = Appearance.HeaderPanel.FontSet
            If Appearance.FocusedRow.BackColor <> Color.Empty Then d.DefaultCellStyle.SelectionBackColor = Appearance.FocusedRow.BackColor
            If Appearance.FocusedRow.ForeColor <> Color.Empty Then d.DefaultCellStyle.SelectionForeColor = Appearance.FocusedRow.ForeColor
        End Sub

        ''' <summary>The editor of a cell: the column's ColumnEdit unless CustomRowCellEdit gives another.</summary>
        Public Function GetRowCellRepositoryItem(rowHandle As Integer, column As GridColumn) As RepositoryItem
            Dim e As New CustomRowCellEditEventArgs(rowHandle, column, column.ColumnEdit)
            RaiseEvent CustomRowCellEdit(Me, e)
            Return e.RepositoryItem
        End Function

        Public Function CalcHitInfo(pt As Point) As GridHitInfo
            Dim info As New GridHitInfo
            Dim d = Display
            If d Is Nothing Then Return info
            Dim ht = d.HitTest(pt.X, pt.Y)
            Dim col = If(ht.ColumnIndex >= 0 AndAlso ht.ColumnIndex < d.ColumnCount, TryCast(d.Columns(ht.ColumnIndex).Tag, GridColumn), Nothing)
            Select Case ht.Type
                Case DataGridViewHitTestType.Cell
                    info.HitTest = GridHitTest.RowCell : info.RowHandle = ht.RowIndex : info.Column = col
                Case DataGridViewHitTestType.ColumnHeader
                    info.HitTest = GridHitTest.Column : info.Column = col
                Case DataGridViewHitTestType.RowHeader
                    info.HitTest = GridHitTest.RowIndicator : info.RowHandle = ht.RowIndex
                Case Else
                    ' Every other spot, scroll bars and the area outside the rows included, gives
                    ' EmptyRow in this stub, while DevExpress tells more kinds of place apart.
                    info.HitTest = GridHitTest.EmptyRow
            End Select
            Return info
        End Function

        ''' <summary>Cell style: column appearance, then format conditions.</summary>
        Friend Sub DisplayCellFormatting(e As DataGridViewCellFormattingEventArgs)
            Dim col = TryCast(Display.Columns(e.ColumnIndex).Tag, GridColumn)
            If col Is Nothing OrElse Not IsValidRowHandle(e.RowIndex) Then Exit Sub
            Dim app As New AppearanceObject
            If OptionsView.EnableAppearanceEvenRow AndAlso e.RowIndex Mod 2 = 1 Then app.Assign(Appearance.EvenRow)
            If OptionsView.EnableAppearanceOddRow AndAlso e.RowIndex Mod 2 = 0 Then app.Assign(Appearance.OddRow)
            MergeInto(app, Appearance.Row)
            OverlayInto(app, col.AppearanceCell)
            For Each cond In FormatConditions
                If (cond.ApplyToRow OrElse cond.Column Is col) AndAlso ConditionMet(cond, e.RowIndex) Then OverlayInto(app, cond.Appearance)
            Next
            If app.FontSet IsNot Nothing Then e.CellStyle.Font = app.FontSet
            If app.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = app.ForeColor
            If app.BackColor <> Color.Empty AndAlso app.BackColor.A > 0 Then e.CellStyle.BackColor = app.BackColor
        End Sub

        Private Shared Sub MergeInto(target As AppearanceObject, source As AppearanceObject)
            If target.FontSet Is Nothing AndAlso source.FontSet IsNot Nothing Then target.Font = source.FontSet
            If target.ForeColor = Color.Empty Then target.ForeColor = source.ForeColor
            If target.BackColor = Color.Empty Then target.BackColor = source.BackColor
        End Sub

        Private Shared Sub OverlayInto(target As AppearanceObject, source As AppearanceObject)
            If source.FontSet IsNot Nothing Then target.Font = source.FontSet
            If source.ForeColor <> Color.Empty Then target.ForeColor = source.ForeColor
            If source.BackColor <> Color.Empty Then target.BackColor = source.BackColor
        End Sub

        ''' <summary>CustomDrawCell: the handler may change the appearance or draw the cell itself (Handled); a cell
        ''' whose CustomRowCellEdit editor is a button editor with no text shows empty.</summary>
        Friend Sub DisplayCellPainting(e As DataGridViewCellPaintingEventArgs)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub
            Dim col = TryCast(Display.Columns(e.ColumnIndex).Tag, GridColumn)
            If col Is Nothing OrElse Not IsValidRowHandle(e.RowIndex) Then Exit Sub
            Dim editor = GetRowCellRepositoryItem(e.RowIndex, col)
            Dim app As New AppearanceObject With {.ForeColor = e.CellStyle.ForeColor, .BackColor = e.CellStyle.BackColor}
            If e.CellStyle.Font IsNot Nothing Then app.Font = e.CellStyle.Font
            Dim text = If(e.FormattedValue Is Nothing OrElse TypeOf e.FormattedValue Is Image OrElse TypeOf e.FormattedValue Is Boolean, "", e.FormattedValue.ToString)
            Dim args As New RowCellCustomDrawEventArgs(e.Graphics, e.CellBounds, app, e.RowIndex, col, e.Value, text)
            RaiseEvent CustomDrawCell(Me, args)
            If args.Handled Then
                e.Handled = True
                Exit Sub
            End If
            If editor IsNot col.ColumnEdit AndAlso TypeOf editor Is RepositoryItemButtonEdit AndAlso DirectCast(editor, RepositoryItemButtonEdit).TextEditStyle <> DevExpress.XtraEditors.Controls.TextEditStyles.Standard Then
                ' Another editor that shows no value for this cell.
                PaintCellBackground(e)
                e.Handled = True
                Exit Sub
            End If
            If app.ForeColor <> Color.Empty Then e.CellStyle.ForeColor = app.ForeColor
            If app.BackColor <> Color.Empty AndAlso app.BackColor.A > 0 Then e.CellStyle.BackColor = app.BackColor
            If app.FontSet IsNot Nothing Then e.CellStyle.Font = app.FontSet
            If args.DisplayText <> text AndAlso TypeOf Display.Columns(e.ColumnIndex) Is DataGridViewTextBoxColumn Then
                PaintCellBackground(e)
                Dim fore = If((e.State And DataGridViewElementStates.Selected) <> 0, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor)
                TextRenderer.DrawText(e.Graphics, args.DisplayText, e.CellStyle.Font, e.CellBounds, fore, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                e.Handled = True
            End If
        End Sub

        Private Shared Sub PaintCellBackground(e As DataGridViewCellPaintingEventArgs)
            Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0
            Using b As New SolidBrush(If(selected, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor))
                e.Graphics.FillRectangle(b, e.CellBounds)
            End Using
            e.Paint(e.CellBounds, DataGridViewPaintParts.Border)
        End Sub

        Friend Sub DisplayEmptyForeground(g As Graphics, bounds As Rectangle)
            RaiseEvent CustomDrawEmptyForeground(Me, New CustomDrawEventArgs(g, bounds, Appearance.Empty))
        End Sub
    End Class
End Namespace

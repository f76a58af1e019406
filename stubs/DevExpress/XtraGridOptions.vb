' Stand-in for DevExpress.XtraGrid options, columns and format conditions (DevExpress WinForms, not served).
' Options keep their values; the grid reads the few that change what it shows (headers, indicator, edit, multi-select).
Imports DevExpress.Utils

Namespace DevExpress.XtraGrid

    Public Enum FormatConditionEnum
        None = 0
        Equal = 1
        NotEqual = 2
        Between = 3
        NotBetween = 4
        Less = 5
        Greater = 6
        GreaterOrEqual = 7
        LessOrEqual = 8
        Expression = 9
    End Enum

    ''' <summary>A style applied to the cells (or whole rows) whose value meets a condition or an expression.</summary>
    Partial Public Class StyleFormatCondition
        Public Sub New()
        End Sub

        Public Sub New(condition As FormatConditionEnum)
            Me.Condition = condition
        End Sub

        Public Sub New(condition As FormatConditionEnum, val1 As Object)
            Me.Condition = condition
            Value1 = val1
        End Sub

        Public Sub New(condition As FormatConditionEnum, column As Columns.GridColumn, tag As Object, val1 As Object)
            Me.Condition = condition
            Me.Column = column
            Me.Tag = tag
            Value1 = val1
        End Sub

        Public Sub New(condition As FormatConditionEnum, column As Columns.GridColumn, tag As Object, val1 As Object, val2 As Object)
            Me.New(condition, column, tag, val1)
            Value2 = val2
        End Sub

        Public Sub New(condition As FormatConditionEnum, column As Columns.GridColumn, tag As Object, val1 As Object, val2 As Object, applyToRow As Boolean)
            Me.New(condition, column, tag, val1, val2)
            Me.ApplyToRow = applyToRow
        End Sub

        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property ApplyToRow As Boolean
        Public Property Column As Columns.GridColumn
        Public Property Condition As FormatConditionEnum = FormatConditionEnum.None
        Public Property Expression As String = ""
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property Enabled As Boolean = True
        Public Property Tag As Object
    End Class

    Partial Public Class StyleFormatConditionCollection
        Inherits System.Collections.ObjectModel.Collection(Of StyleFormatCondition)
        Public Sub AddRange(conditions As StyleFormatCondition())
            For Each c In conditions
                Add(c)
            Next
        End Sub
    End Class

    Partial Public Class ViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of Views.Base.BaseView)
        Public Sub AddRange(views As Views.Base.BaseView())
            For Each v In views
                Add(v)
            Next
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns

    Partial Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowGroup As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowSort As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowMove As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowMerge As DefaultBoolean = DefaultBoolean.Default
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property ShowInExpressionEditor As Boolean = True
        Public Property TabStop As Boolean = True
    End Class

    Partial Public Class OptionsColumnFilter
        Public Property AllowAutoFilter As Boolean = True
        Public Property AllowFilter As Boolean = True
    End Class

    ''' <summary>A column of a grid view: the field shown (FieldName), or an unbound column (UnboundType) whose values
    ''' come from the view's CustomUnboundColumnData.</summary>
    Partial Public Class GridColumn
        Inherits Component

        Private m_Visible As Boolean
        Private m_VisibleIndex As Integer = -1
        Private m_Caption As String = ""
        Private m_Width As Integer = 75
        Private m_ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
        Private m_FieldName As String = ""
        Private m_SortOrder As DevExpress.Data.ColumnSortOrder = DevExpress.Data.ColumnSortOrder.None
        Friend View As Views.Base.ColumnView

        Public Sub New()
        End Sub

        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property ToolTip As String = ""
        Public Property ImageIndex As Integer = -1
        Public Property ImageAlignment As StringAlignment = StringAlignment.Near
        Public Property UnboundType As DevExpress.Data.UnboundColumnType = DevExpress.Data.UnboundColumnType.Bound
        Public Property UnboundExpression As String = ""
        Public Property MinWidth As Integer = 20
        Public Property GroupIndex As Integer = -1
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property DisplayFormat As New FormatInfo

        Public ReadOnly Property ColumnType As Type
            Get
                If View IsNot Nothing Then Return View.GetColumnType(Me)
                Return GetType(Object)
            End Get
        End Property

        Public ReadOnly Property IsUnbound As Boolean
            Get
                Return UnboundType <> DevExpress.Data.UnboundColumnType.Bound
            End Get
        End Property

        Public Property FieldName As String
            Get
                Return m_FieldName
            End Get
            Set(value As String)
                m_FieldName = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(value As String)
                m_Caption = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return m_Width
            End Get
            Set(value As Integer)
                m_Width = value
                Changed()
            End Set
        End Property

        Public Property ColumnEdit As DevExpress.XtraEditors.Repository.RepositoryItem
            Get
                Return m_ColumnEdit
            End Get
            Set(value As DevExpress.XtraEditors.Repository.RepositoryItem)
                m_ColumnEdit = value
                Changed()
            End Set
        End Property

        Public Property SortOrder As DevExpress.Data.ColumnSortOrder
            Get
                Return m_SortOrder
            End Get
            Set(value As DevExpress.Data.ColumnSortOrder)
                m_SortOrder = value
                If View IsNot Nothing Then View.RefreshData()
            End Set
        End Property

        ''' <summary>Shown or not; showing a column puts it last, hiding it sets VisibleIndex to -1.</summary>
        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                If value = m_Visible Then Exit Property
                m_Visible = value
                If value AndAlso m_VisibleIndex < 0 Then
                    m_VisibleIndex = If(View Is Nothing, 0, View.Columns.Where(Function(c) c.m_Visible AndAlso c IsNot Me).Select(Function(c) c.m_VisibleIndex + 1).DefaultIfEmpty(0).Max())
                ElseIf Not value Then
                    m_VisibleIndex = -1
                End If
                If View IsNot Nothing AndAlso View.IsInitialized Then View.RenumberColumns(Nothing)
                Changed()
            End Set
        End Property

        ''' <summary>Position among the shown columns; a negative value hides the column. Once the view is
        ''' initialized, the shown columns keep the positions 0, 1, 2... (the others move up or down).</summary>
        Public Property VisibleIndex As Integer
            Get
                Return If(m_Visible, m_VisibleIndex, -1)
            End Get
            Set(value As Integer)
                m_VisibleIndex = value
                m_Visible = value >= 0
                If View IsNot Nothing AndAlso View.IsInitialized Then View.RenumberColumns(Me)
                Changed()
            End Set
        End Property

        Friend Sub SetRawVisibleIndex(value As Integer)
            m_VisibleIndex = value
        End Sub

        Friend ReadOnly Property RawVisibleIndex As Integer
            Get
                Return m_VisibleIndex
            End Get
        End Property

        Public Function GetCaption() As String
            Return If(m_Caption <> "", m_Caption, m_FieldName)
        End Function

        Private Sub Changed()
            If View IsNot Nothing Then View.OnColumnChanged(Me)
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption()
        End Function
    End Class

    Partial Public Class GridColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumn)

        Private ReadOnly m_View As Views.Base.ColumnView

        Friend Sub New(view As Views.Base.ColumnView)
            m_View = view
        End Sub

        Public ReadOnly Property View As Views.Base.ColumnView
            Get
                Return m_View
            End Get
        End Property

        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Sub AddRange(columns As GridColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub

        Public Overloads Function Add() As GridColumn
            Dim c As New GridColumn
            Add(c)
            Return c
        End Function

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As GridColumn)
            item.View = m_View
            MyBase.InsertItem(index, item)
            m_View.OnColumnChanged(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).View = Nothing
            MyBase.RemoveItem(index)
            m_View.OnColumnChanged(Nothing)
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Me
                c.View = Nothing
            Next
            MyBase.ClearItems()
            m_View.OnColumnChanged(Nothing)
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As GridColumn)
            item.View = m_View
            MyBase.SetItem(index, item)
            m_View.OnColumnChanged(item)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base

    ''' <summary>
    ''' DevExpress also defines ShowForFocusedRow, ShowForFocusedCell and ShowOnlyInEditor in this
    ''' enumeration; this stub has only Default and ShowAlways.
    ''' </summary>
    Public Enum ShowButtonModeEnum
        [Default] = 0
        ShowAlways = 1
    End Enum

    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    ''' <summary>
    ''' DevExpress also defines AnimateFocusedItem and NeverAnimate in this enumeration; this stub
    ''' has only Default and AnimateAllContent.
    ''' </summary>
    Public Enum GridAnimationType
        [Default] = 0
        AnimateAllContent = 1
    End Enum

    Partial Public Class ColumnViewOptionsBehavior
        Public Property Editable As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property AllowAddRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AllowDeleteRows As DefaultBoolean = DefaultBoolean.Default
        Public Property AutoSelectAllInEditor As Boolean = True
        Public Property AllowIncrementalSearch As Boolean
    End Class

    Partial Public Class ColumnViewOptionsSelection
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property UseIndicatorForSelection As Boolean = True
        Public Property MultiSelect As Boolean
    End Class

    Partial Public Class ColumnViewOptionsFilter
        Public Property AllowColumnMRUFilterList As Boolean = True
        Public Property AllowFilterEditor As Boolean = True
    End Class

    Partial Public Class ColumnViewOptionsFind
        Public Property AllowFindPanel As Boolean = True
        Public Property AlwaysVisible As Boolean
        Public Property ShowClearButton As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowFindButton As Boolean = True
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    ''' <summary>
    ''' DevExpress also defines RowFullFocus in this enumeration; this stub has only None, CellFocus
    ''' and RowFocus.
    ''' </summary>
    Public Enum DrawFocusRectStyle
        None = 0
        CellFocus = 1
        RowFocus = 2
    End Enum

    Partial Public Class GridOptionsView
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowGroupExpandCollapseButtons As Boolean = True
        Public Property ShowFilterPanelMode As Base.ShowFilterPanelMode = Base.ShowFilterPanelMode.Default
        Public Property ShowButtonMode As Base.ShowButtonModeEnum = Base.ShowButtonModeEnum.Default
        Public Property AnimationType As Base.GridAnimationType = Base.GridAnimationType.Default
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property RowAutoHeight As Boolean
        Public Property ShowHorizontalLines As DefaultBoolean = DefaultBoolean.Default
        Public Property ShowVerticalLines As DefaultBoolean = DefaultBoolean.Default
    End Class

    Partial Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowSort As Boolean = True
    End Class

    Partial Public Class GridOptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowAutoFilterRowItem As Boolean = True
    End Class

    ''' <summary>Appearances of the parts of a grid view (kept; Row, EvenRow, FocusedRow and HeaderPanel are applied).</summary>
    Partial Public Class GridViewAppearances
        ''' <summary>
        ''' DevExpress's GridViewAppearances has many more parts, among them FocusedCell,
        ''' SelectedRow, FooterPanel and GroupPanel; this stub has only these seven.
        ''' </summary>
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property GroupRow As New AppearanceObject
    End Class
End Namespace

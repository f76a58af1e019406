Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' Rows picked by ticks in a check column added to a grid view (the rows to download in the main window).
''' The ticks belong to the data rows, so they follow the rows through filters; ticking a cell, or
''' setting the column's value, adds or removes the row and raises CheckedChanged.
''' </summary>
Public Class GridCheckMarksSelection

    Private ReadOnly m_View As GridView
    Private ReadOnly m_Column As GridColumn
    Private ReadOnly m_Selection As New List(Of Object)

    Public Event CheckedChanged As EventHandler

    Public Sub New(ByVal view As GridView)
        m_View = view
        Dim edit As New RepositoryItemCheckEdit
        view.GridControl.RepositoryItems.Add(edit)
        m_Column = view.Columns.Add()
        m_Column.FieldName = "CheckMarkSelection"
        m_Column.UnboundType = DevExpress.Data.UnboundColumnType.Boolean
        m_Column.ColumnEdit = edit
        m_Column.VisibleIndex = 0
        AddHandler view.CustomUnboundColumnData, AddressOf View_CustomUnboundColumnData
    End Sub

    ''' <summary>The check column.</summary>
    Public ReadOnly Property CheckMarkColumn As GridColumn
        Get
            Return m_Column
        End Get
    End Property

    Public ReadOnly Property SelectedCount As Integer
        Get
            Return m_Selection.Count
        End Get
    End Property

    Public Function IsRowSelected(ByVal rowHandle As Integer) As Boolean
        Dim row As Object = CleDe(m_View.GetRow(rowHandle))
        Return row IsNot Nothing AndAlso m_Selection.Contains(row)
    End Function

    ''' <summary>A DataRowView stands for its DataRow, which stays the same whatever the view.</summary>
    Private Shared Function CleDe(ByVal row As Object) As Object
        Dim drv = TryCast(row, DataRowView)
        Return If(drv Is Nothing, row, drv.Row)
    End Function

    Private Sub View_CustomUnboundColumnData(ByVal sender As Object, ByVal e As CustomColumnDataEventArgs)
        If e.Column IsNot m_Column Then Exit Sub
        Dim row As Object = CleDe(e.Row)
        If e.IsGetData Then
            e.Value = m_Selection.Contains(row)
        ElseIf e.IsSetData AndAlso row IsNot Nothing Then
            Dim selected As Boolean = e.Value IsNot Nothing AndAlso Not TypeOf e.Value Is DBNull AndAlso CBool(e.Value)
            If m_Selection.Contains(row) = selected Then Exit Sub
            If selected Then m_Selection.Add(row) Else m_Selection.Remove(row)
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
        End If
    End Sub

End Class

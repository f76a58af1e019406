' Stand-in for DevExpress.Spreadsheet and DevExpress.XtraSpreadsheet (DevExpress WinForms, not served):
' SpreadsheetControl is a DataGridView that shows and edits the active sheet of a workbook; loading,
' saving and the cells' values and formatted texts are handed on to ClosedXML.
Imports ClosedXML.Excel

Namespace DevExpress.Spreadsheet

    ''' <summary>A sheet of the workbook; row and column indexes are 0-based.</summary>
    Public Class Worksheet
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal sheet As IXLWorksheet)
            Me.Sheet = sheet
        End Sub

        Public ReadOnly Property Rows(ByVal index As Integer) As Row
            Get
                Return New Row(Me, index)
            End Get
        End Property

        Public ReadOnly Property Cells(ByVal rowIndex As Integer, ByVal columnIndex As Integer) As Cell
            Get
                Return New Cell(Sheet.Cell(rowIndex + 1, columnIndex + 1), rowIndex, columnIndex)
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly m_sheet As Worksheet
        Private ReadOnly m_index As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal index As Integer)
            m_sheet = sheet
            m_index = index
        End Sub

        Default Public ReadOnly Property Item(ByVal columnIndex As Integer) As Cell
            Get
                Return m_sheet.Cells(m_index, columnIndex)
            End Get
        End Property
    End Class

    Public Class Cell
        Private ReadOnly m_cell As IXLCell
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColumnIndex As Integer

        Friend Sub New(ByVal cell As IXLCell, ByVal rowIndex As Integer, ByVal columnIndex As Integer)
            m_cell = cell
            Me.RowIndex = rowIndex
            Me.ColumnIndex = columnIndex
        End Sub

        Public ReadOnly Property Value As CellValue
            Get
                Return New CellValue(m_cell.Value)
            End Get
        End Property

        ''' <summary>The value as the cell's number format shows it.</summary>
        Public ReadOnly Property DisplayText As String
            Get
                Return m_cell.GetFormattedString()
            End Get
        End Property
    End Class

    Public Class CellValue
        Private ReadOnly m_value As XLCellValue

        Friend Sub New(ByVal value As XLCellValue)
            m_value = value
        End Sub

        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return m_value.IsBlank
            End Get
        End Property

        ''' <summary>A date cell, or a number read as a date serial.</summary>
        Public ReadOnly Property DateTimeValue As DateTime
            Get
                If m_value.IsDateTime Then Return m_value.GetDateTime()
                Return If(m_value.IsNumber, DateTime.FromOADate(m_value.GetNumber()), DateTime.MinValue)
            End Get
        End Property

        ''' <summary>A number, or a date as its serial; 0 for any other value.</summary>
        Public ReadOnly Property NumericValue As Double
            Get
                If m_value.IsNumber Then Return m_value.GetNumber()
                If m_value.IsDateTime Then Return m_value.GetDateTime().ToOADate()
                Return 0
            End Get
        End Property
    End Class

End Namespace

Namespace DevExpress.XtraSpreadsheet

    Public Class SpreadsheetControl
        Inherits DataGridView

        Private m_book As New XLWorkbook()
        Private m_sheet As Spreadsheet.Worksheet

        Public Sub New()
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            RowHeadersWidth = 50
            m_book.Worksheets.Add("Feuil1")
            ShowSheet()
        End Sub

        Public ReadOnly Property ActiveWorksheet As Spreadsheet.Worksheet
            Get
                Return m_sheet
            End Get
        End Property

        Public Property SelectedCell As Spreadsheet.Cell
            Get
                If CurrentCell Is Nothing Then Return Nothing
                Return m_sheet.Cells(CurrentCell.RowIndex, CurrentCell.ColumnIndex)
            End Get
            Set(ByVal value As Spreadsheet.Cell)
                If value.RowIndex < RowCount AndAlso value.ColumnIndex < ColumnCount Then CurrentCell = Me(value.ColumnIndex, value.RowIndex)
            End Set
        End Property

        Public Sub LoadDocument(ByVal fileName As String)
            Dim book As New XLWorkbook(fileName)
            m_book.Dispose()
            m_book = book
            ShowSheet()
        End Sub

        Public Sub SaveDocument(ByVal fileName As String)
            m_book.SaveAs(fileName)
        End Sub

        ''' <summary>Fills the grid with the formatted texts of the active sheet, with room around the used range.</summary>
        Private Sub ShowSheet()
            Dim ws As IXLWorksheet = If(m_book.Worksheets.FirstOrDefault(Function(w) w.TabActive), m_book.Worksheets.First())
            m_sheet = New Spreadsheet.Worksheet(ws)
            Dim used As IXLRange = ws.RangeUsed()
            Rows.Clear()
            ' The library's control shows the whole sheet. This grid has two columns past the last
            ' used column and five rows past the last used row, with at least 26 columns and 50
            ' rows. A sheet used up to column 30 and row 100 gives 32 columns and 105 rows, and an
            ' empty sheet gives 26 by 50.
            ColumnCount = Math.Max(If(used Is Nothing, 0, used.LastColumn().ColumnNumber()) + 2, 26)
            RowCount = Math.Max(If(used Is Nothing, 0, used.LastRow().RowNumber()) + 5, 50)
            For c As Integer = 0 To ColumnCount - 1
                Columns(c).HeaderText = XLHelper.GetColumnLetterFromNumber(c + 1)
                Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            For r As Integer = 0 To RowCount - 1
                Rows(r).HeaderCell.Value = (r + 1).ToString()
                If used IsNot Nothing AndAlso r < used.LastRow().RowNumber() Then
                    For c As Integer = 0 To ColumnCount - 1
                        Me(c, r).Value = ws.Cell(r + 1, c + 1).GetFormattedString()
                    Next
                End If
            Next
        End Sub

        ''' <summary>A typed text goes into the sheet as a number, a date or a text, then shows formatted.</summary>
        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            Dim cell As IXLCell = m_sheet.Sheet.Cell(e.RowIndex + 1, e.ColumnIndex + 1)
            Dim text As String = If(Me(e.ColumnIndex, e.RowIndex).Value, "").ToString()
            Dim number As Double, day As DateTime
            ' A text beginning with "=" fails both number and date parsing, so it is stored as
            ' plain text here, where the library's control would enter it as a formula.
            If text = "" Then
                cell.Value = Blank.Value
            ElseIf Double.TryParse(text, number) Then
                cell.Value = number
            ElseIf DateTime.TryParse(text, day) Then
                cell.Value = day
            Else
                cell.Value = text
            End If
            Me(e.ColumnIndex, e.RowIndex).Value = cell.GetFormattedString()
            MyBase.OnCellEndEdit(e)
        End Sub

    End Class

End Namespace

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

''' <summary>
''' A grid of text cells over a GridControl: one column per id, shown with its caption, and rows
''' given as lists of cell texts in column order. Row numbers are the grid's row handles.
''' </summary>
Public Class CMultiColumnSimpleGrid
    Private view As GridView
    Private ids As List(Of String)
    Private markerText As String
    Private markerFore As Color
    Private markerBack As Color

    ''' <summary>
    ''' The rows: one text column per id, named by the id, with its caption.
    ''' </summary>
    Public ReadOnly Property data As New DataTable

    Public Sub New(ByVal grid As GridControl, ByVal columnIds As List(Of String), ByVal captions As List(Of String))
        view = CType(grid.MainView, GridView)
        ids = columnIds
        For i As Integer = 0 To ids.Count - 1
            data.Columns.Add(ids(i)).Caption = captions(i)
            view.Columns.AddVisible(ids(i), captions(i))
        Next
        grid.DataSource = data
    End Sub

    Public Sub WidthColumn(ByVal id As String, ByVal width As Integer)
        view.Columns(id).Width = width
    End Sub

    Public Sub AllowSortAllColumns(ByVal allow As DevExpress.Utils.DefaultBoolean)
        For Each col As GridColumn In view.Columns
            col.OptionsColumn.AllowSort = allow
        Next
    End Sub

    Public Sub AddToList(ByVal content As List(Of String))
        data.Rows.Add(content.ToArray())
    End Sub

    Public Sub UpdateRow(ByVal row As Integer, ByVal content As List(Of String))
        For i As Integer = 0 To ids.Count - 1
            view.SetRowCellValue(row, ids(i), content(i))
        Next
    End Sub

    ''' <summary>
    ''' Takes the focus off the selected row, which raises FocusedRowChanged from that row, then removes
    ''' it; the grid then focuses the row now in its place, or the last row.
    ''' </summary>
    Public Sub RemoveSelected()
        Dim row As Integer = GetSelectedRow()
        view.FocusedRowHandle = -1
        view.DeleteRow(row)
    End Sub

    ''' <summary>
    ''' Focuses the row, which raises the view's FocusedRowChanged when the focus moves.
    ''' </summary>
    Public Sub SelectRow(ByVal row As Integer)
        view.FocusedRowHandle = row
    End Sub

    Public Function RowCount() As Integer
        Return view.RowCount
    End Function

    ''' <summary>
    ''' The selected row, or -1 when there is none. While FocusedRowChanged is handled this is already the
    ''' newly focused row.
    ''' </summary>
    Public Function GetSelectedRow() As Integer
        Dim rows As Integer() = view.GetSelectedRows()
        Return If(rows.Length = 0, -1, rows(0))
    End Function

    ''' <summary>
    ''' Nothing for a row that does not exist.
    ''' </summary>
    Public Function GetRowColumnValue(ByVal row As Integer, ByVal id As String) As String
        Dim value As Object = view.GetRowCellValue(row, id)
        If value Is Nothing Then Return Nothing
        Return value.ToString()
    End Function

    Public Sub ClearGrid()
        data.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Cells whose text equals text are drawn in the given colours, by gridView_RowCellStyle.
    ''' </summary>
    Public Sub SetRowCellMarker(ByVal text As String, ByVal foreColor As Color, ByVal backColor As Color)
        markerText = text
        markerFore = foreColor
        markerBack = backColor
    End Sub

    Public Sub gridView_RowCellStyle(ByVal sender As Object, ByVal e As RowCellStyleEventArgs)
        If markerText IsNot Nothing AndAlso markerText.Equals(e.CellValue) Then
            e.Appearance.ForeColor = markerFore
            e.Appearance.BackColor = markerBack
        End If
    End Sub
End Class

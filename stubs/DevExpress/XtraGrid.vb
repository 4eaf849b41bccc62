' Stand-in for DevExpress's grid (DevExpress.XtraGrid): a read-only DataGridView that shows its data source through a GridView.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraGrid
    ''' <summary>
    ''' Shows the rows of DataSource in the columns of its MainView, and exports them: to PDF one line
    ''' of captions, then one line per row; to workbooks a caption row, then the rows.
    ''' </summary>
    Public Class GridControl
        Inherits DataGridView
        ''' <summary>
        ''' Shows the data source through its main GridView: a new data source makes the view hook
        ''' the list's ListChanged and move the focus into the rows, a click or key move sets the
        ''' view's focused row, and cell formatting asks the view for RowCellStyle colours. Where
        ''' MainView is not a GridView, binding, focus and styling do nothing.
        ''' </summary>
        Public Property MainView As BaseView
        Public ReadOnly Property ViewCollection As New List(Of BaseView)
        Public Property MenuManager As Object

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToAddRows = False
            [ReadOnly] = True
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
        End Sub

        Private ReadOnly Property View As GridView
            Get
                Return TryCast(MainView, GridView)
            End Get
        End Property

        Public Sub ExportToPdf(ByVal path As String)
            TextExport.WritePdf(path, View.TextRows().Select(Function(cells) String.Join(ControlChars.Tab, cells)).ToList())
        End Sub

        Public Sub ExportToXls(ByVal path As String)
            TextExport.WriteXls(path, View.TextRows())
        End Sub

        Public Sub ExportToXlsx(ByVal path As String)
            TextExport.WriteXlsx(path, View.TextRows())
        End Sub

        Private Sub Rebound(ByVal sender As Object, ByVal e As EventArgs) Handles Me.DataSourceChanged
            View?.Bind()
        End Sub

        ''' <summary>A row the user clicks or moves to with the keys becomes the view's focused row.</summary>
        Private Sub Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles Me.CellClick, Me.KeyUp
            If CurrentCell IsNot Nothing AndAlso View IsNot Nothing Then View.FocusedRowHandle = CurrentCell.RowIndex
        End Sub

        Private Sub Styling(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles Me.CellFormatting
            View?.StyleCell(e)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    ''' <summary>A grid column showing the data source's field FieldName under Caption.</summary>
    Public Class GridColumn
        Inherits DataGridViewTextBoxColumn
        Public ReadOnly Property OptionsColumn As OptionsColumn

        Public Sub New()
            OptionsColumn = New OptionsColumn(Me)
        End Sub

        Public Property FieldName As String
            Get
                Return DataPropertyName
            End Get
            Set(ByVal value As String)
                DataPropertyName = value
            End Set
        End Property

        Public Property Caption As String
            Get
                Return HeaderText
            End Get
            Set(ByVal value As String)
                HeaderText = value
            End Set
        End Property
    End Class

    Public Class OptionsColumn
        Private ReadOnly column As GridColumn

        Friend Sub New(ByVal column As GridColumn)
            Me.column = column
        End Sub

        ''' <summary>False stops sorting by a click on the column's header.</summary>
        Public WriteOnly Property AllowSort As DefaultBoolean
            Set(ByVal value As DefaultBoolean)
                column.SortMode = If(value = DefaultBoolean.False, DataGridViewColumnSortMode.NotSortable, DataGridViewColumnSortMode.Automatic)
            End Set
        End Property
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Private ReadOnly view As GridView

        Friend Sub New(ByVal view As GridView)
            Me.view = view
        End Sub

        Public Function AddVisible(ByVal fieldName As String, ByVal caption As String) As GridColumn
            Dim col As New GridColumn With {.Name = fieldName, .FieldName = fieldName, .Caption = caption}
            Add(col)
            view.GridControl.Columns.Add(col)
            Return col
        End Function

        Default Public Overloads ReadOnly Property Item(ByVal fieldName As String) As GridColumn
            Get
                Return Me.FirstOrDefault(Function(col) col.FieldName = fieldName)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer

        Public Sub New(ByVal prevFocusedRowHandle As Integer, ByVal focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle
            Me.FocusedRowHandle = focusedRowHandle
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    ''' <summary>Settings that change looks only.</summary>
    Public Class ViewOptions
        Public Property Editable As Boolean
        Public Property AllowFilter As Boolean
        Public Property AllowFilterEditor As Boolean
        Public Property EnableAppearanceFocusedCell As Boolean
        Public Property EnableAppearanceFocusedRow As Boolean
        Public Property ShowDetailButtons As Boolean
        Public Property ShowGroupPanel As Boolean
        Public Property ShowIndicator As Boolean
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property Empty As New AppearanceObject
    End Class

    ''' <summary>
    ''' Carries only the cell's value, unlike DevExpress, whose arguments also give the row handle
    ''' and the column, so a handler here cannot tell which row or column it is styling.
    ''' </summary>
    Public Class RowCellStyleEventArgs
        Inherits EventArgs
        Public ReadOnly Property CellValue As Object
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Sub New(ByVal cellValue As Object)
            Me.CellValue = cellValue
        End Sub
    End Class

    ''' <summary>
    ''' The rows of its grid's data source, in the data source's order: row handle n is item n, and -1
    ''' stands for no row. After rows are added or removed the focus stays on its row number, moved into
    ''' the rows (the first row when there was none, -1 when the rows are gone); each move of the focus
    ''' raises FocusedRowChanged with the previous and the new row handle. The selected row is the
    ''' focused row.
    ''' </summary>
    Public Class GridView
        Inherits BaseView
        Private focused As Integer = -1
        Private rows As IBindingList
        Public Property GridControl As GridControl
        Public ReadOnly Property Columns As GridColumnCollection
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public Property BorderStyle As BorderStyles
        Public ReadOnly Property OptionsBehavior As New ViewOptions
        Public ReadOnly Property OptionsCustomization As New ViewOptions
        Public ReadOnly Property OptionsFilter As New ViewOptions
        Public ReadOnly Property OptionsSelection As New ViewOptions
        Public ReadOnly Property OptionsView As New ViewOptions
        Public Event FocusedRowChanged(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)
        Public Event RowCellStyle(ByVal sender As Object, ByVal e As RowCellStyleEventArgs)

        Public Sub New()
            Columns = New GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property RowCount As Integer
            Get
                Return If(rows Is Nothing, 0, rows.Count)
            End Get
        End Property

        Public Property FocusedRowHandle As Integer
            Get
                Return focused
            End Get
            Set(ByVal value As Integer)
                If value = focused Then Return
                Dim prev As Integer = focused
                focused = value
                If value >= 0 AndAlso value < GridControl.Rows.Count Then GridControl.CurrentCell = GridControl.Rows(value).Cells(0)
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, value))
            End Set
        End Property

        Public Function GetSelectedRows() As Integer()
            Return If(focused < 0 OrElse focused >= RowCount, New Integer() {}, New Integer() {focused})
        End Function

        ''' <summary>Nothing for a row handle that stands for no row.</summary>
        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return Nothing
            Return Field(fieldName).GetValue(rows(rowHandle))
        End Function

        ''' <summary>Does nothing for a row handle that stands for no row.</summary>
        Public Sub SetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String, ByVal value As Object)
            If rowHandle < 0 OrElse rowHandle >= RowCount Then Return
            Field(fieldName).SetValue(rows(rowHandle), value)
        End Sub

        Public Sub DeleteRow(ByVal rowHandle As Integer)
            rows.RemoveAt(rowHandle)
        End Sub

        Private Function Field(ByVal fieldName As String) As PropertyDescriptor
            Return ListBindingHelper.GetListItemProperties(rows).Find(fieldName, False)
        End Function

        ''' <summary>The captions, then each row's cell texts, column by column.</summary>
        Friend Function TextRows() As List(Of String())
            Dim lines As New List(Of String())
            lines.Add(Columns.Select(Function(col) col.Caption).ToArray())
            For h As Integer = 0 To RowCount - 1
                Dim row As Integer = h
                lines.Add(Columns.Select(Function(col) Convert.ToString(GetRowCellValue(row, col.FieldName))).ToArray())
            Next
            Return lines
        End Function

        Friend Sub Bind()
            If rows IsNot Nothing Then RemoveHandler rows.ListChanged, AddressOf RowsChanged
            rows = TryCast(ListBindingHelper.GetList(GridControl.DataSource), IBindingList)
            If rows IsNot Nothing Then AddHandler rows.ListChanged, AddressOf RowsChanged
            RowsChanged(Nothing, Nothing)
        End Sub

        Private Sub RowsChanged(ByVal sender As Object, ByVal e As ListChangedEventArgs)
            If e IsNot Nothing AndAlso e.ListChangedType = ListChangedType.ItemChanged Then Return
            FocusedRowHandle = If(RowCount = 0, -1, Math.Min(Math.Max(focused, 0), RowCount - 1))
        End Sub

        Friend Sub StyleCell(ByVal e As DataGridViewCellFormattingEventArgs)
            Dim args As New RowCellStyleEventArgs(e.Value)
            RaiseEvent RowCellStyle(Me, args)
            ' Only the colours reach the cell; a font set by the handler is ignored, whereas
            ' DevExpress draws the cell with it.
            If Not args.Appearance.ForeColor.IsEmpty Then e.CellStyle.ForeColor = args.Appearance.ForeColor
            If Not args.Appearance.BackColor.IsEmpty Then e.CellStyle.BackColor = args.Appearance.BackColor
        End Sub
    End Class
End Namespace

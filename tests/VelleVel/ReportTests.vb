Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports EvroLor
Imports VelleVel
Imports Xunit

''' <summary>
''' The report modules docked in a window, as the program docks them, with rows of 1 to 3 December.
''' </summary>
Public Class ReportTests : Implements IDisposable
    ''' <summary>
    ''' reportModule is set by Dock and read by every later step, so each test calls Dock first.
    ''' </summary>
    Private ReadOnly plugin As IPluginInterface = New Plugin
    Private ReadOnly host As New Form
    Private reportModule As IStatisticModule

    ''' <summary>
    ''' Disposing the host form also disposes the panel and the module docked in it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        host.Dispose()
    End Sub

    Private Function Dock(ByVal statisticModule As IStatisticModule, ByVal gridName As String) As GridView
        Dim panel As New PanelControl With {.Dock = DockStyle.Fill}
        host.Controls.Add(panel)
        reportModule = statisticModule
        reportModule.Register(panel)
        ' Showing the form and pumping messages creates the window handles before the dates are
        ' set and the grid is searched.
        host.Show()
        Application.DoEvents()
        ' VB date literals are month/day, so this is 1 to 3 December, as the expected PDF names
        ' show.
        reportModule.DateFrom = #12/1/2026#
        reportModule.DateUntil = #12/3/2026#
        ' Find searches all nested controls, and Single fails the test unless exactly one control
        ' has that name.
        Dim grid = CType(CType(reportModule, Control).Controls.Find(gridName, True).Single(), GridControl)
        Return CType(grid.MainView, GridView)
    End Function

    Private Function Cells(ByVal view As GridView, ByVal row As Integer) As String()
        ' One string per column, in column order, made by CStr from the row's cell values.
        Return view.Columns.Select(Function(col) CStr(view.GetRowCellValue(row, col.FieldName))).ToArray()
    End Function

    Private Sub AssertPdfWritten(ByVal expectedName As String)
        ' The returned path must equal ExportDirectory and the name joined by plain concatenation.
        ' The first four bytes %PDF are the PDF signature, and the file is deleted afterwards.
        Dim path As String = reportModule.ExportPDFNoDialog()
        Assert.Equal(CApplicationPaths.ExportDirectory & expectedName, path)
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(path), 0, 4))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub AveragesShowEachEmployeesDailyMean()
        Dim view = Dock(plugin.ReportEmployeeAverages(), "DataGridControl")
        Dim rows As New List(Of CGenericReportData)
        For dayNo As Integer = 1 To 3
            ' Anna's service of 100, 200 and 300 averages 200, and her takehome of 0, 10 and 20
            ' averages 10. Bert's constant 50 and 10 stay as they are.
            rows.Add(New CEmployeeDailyTurnoverReportData With {.employeeID = 1, .employeeName = "Anna", .service = dayNo * 100, .takehome = dayNo * 10 - 10})
            rows.Add(New CEmployeeDailyTurnoverReportData With {.employeeID = 2, .employeeName = "Bert", .service = 50, .takehome = 10})
        Next

        reportModule.TimespanChanged(rows)

        Assert.Equal(2, view.RowCount)
        Assert.Equal({"Anna", "200,00 €", "10,00 €"}, Cells(view, 0))
        Assert.Equal({"Bert", "50,00 €", "10,00 €"}, Cells(view, 1))
        AssertPdfWritten("DravaTro® Mitarbeiter Report 01.12.2026-03.12.2026.pdf")
        ' Nothing as data empties the grid.
        reportModule.TimespanChanged(Nothing)
        Assert.Equal(0, view.RowCount)
    End Sub

    Private Function Employee(ByVal name As String, ByVal customers As Integer, ByVal service As Decimal, ByVal product As Decimal, ByVal newCustomers As Integer) As CEmployeeReportData
        Dim emp As New CEmployeeReportData With {.employeeAlias = name}
        emp.customerTotal = New CEvalData With {.customerAmount = customers, .serviceSales = service, .productSales = product}
        emp.customerNew.customerAmount = newCustomers
        Return emp
    End Function

    <Fact>
    Public Sub RankingRanksAgainstTheSalonAverage()
        Dim view = Dock(plugin.ReportEmployeeRanking(), "RankingGridControl")
        Dim rows As New List(Of CGenericReportData) From {
            Employee("Anna", 10, 500, 200, 5), Employee("Bert", 10, 300, 50, 1), Employee("Carla", 10, 100, 150, 3), Employee("Dora", 0, 0, 0, 0)}

        reportModule.TimespanChanged(rows)

        ' The salon average: 900 / 4 service over CInt(30 / 4) = 8 customers is 28,125 a customer; a tie (Bert) earns the point.
        Assert.Equal(5, view.RowCount)
        ' Each grid row shows three rankings side by side as name and value pairs. Row 0 gives
        ' Anna 500/10 = 50 service and 200/10 = 20 products a customer, and 5 of 10 customers new
        ' = 50 %.
        Assert.Equal({"Anna", "50,00 €", "Anna", "20,00 €", "Anna", "50,00 %"}, Cells(view, 0))
        Assert.Equal({"Salon Ø", "28,13 €", "Salon Ø", "12,50 €", "Salon Ø", "25,00 %"}, Cells(view, 2))
        Dim statusList = Function(name As String) CType(CType(reportModule, Control).Controls.Find(name, True).Single(), ListBoxControl).Items.Cast(Of String)()
        ' Anna is above the salon row in all three columns and lands in Platinum. Dora, with no
        ' customers, lands in Homework.
        Assert.Equal({"Anna"}, statusList("ListPlatinum"))
        Assert.Equal({"Carla"}, statusList("ListGold"))
        Assert.Equal({"Bert"}, statusList("ListSilver"))
        Assert.Equal({"Dora"}, statusList("ListHomework"))
        AssertPdfWritten("DravaTro® Mitarbeiter-Ranking Report 01.12.2026-03.12.2026.pdf")

        Assert.True(reportModule.HasPrintMethod)
        ' Print opens exactly one form titled Vorschau, whose first control holds the status text.
        ' The form is closed here before the host is disposed.
        reportModule.Print()
        Dim preview = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Text = "Vorschau")
        Assert.Contains("GOLD Status", preview.Controls(0).Text)
        preview.Close()
    End Sub
End Class

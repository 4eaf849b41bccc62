Imports System.Globalization
Imports System.IO
Imports EvroLor

''' <summary>
''' Example host standing in for the salon program. It loads the plug-in through IPluginInterface,
''' offers each menu function the plug-in realizes and shows its result. The report modules get
''' rows read from two tab-separated files (beside the program, or in the folder named on the
''' command line) where the salon program would read its database.
''' </summary>
Public Class HostForm : Inherits Form

    ''' <summary>
    ''' Field initializers run before the constructor body, so the header can read the plug-in's
    ''' name, version and logo before InitPlugin is called.
    ''' </summary>
    Private ReadOnly plugin As IPluginInterface = New VelleVel.Plugin
    ''' <summary>
    ''' The folder that ReadRows looks in: the first command-line argument, or the program's folder.
    ''' </summary>
    Private ReadOnly dataFolder As String
    Private ReadOnly content As New Panel With {.Dock = DockStyle.Fill}
    Private ReadOnly progress As New ProgressBar With {.Dock = DockStyle.Bottom, .Visible = False}
    Private ReadOnly commentLabel As New Label With {.Dock = DockStyle.Bottom, .Height = 20}
    ''' <summary>
    ''' Shown only while a report module is displayed; ShowResult hides it for every other result.
    ''' </summary>
    Private ReadOnly reportMenu As New ToolStripMenuItem("Bericht") With {.Visible = False}
    Private ReadOnly reportPanel As New DevExpress.XtraEditors.PanelControl With {.Dock = DockStyle.Fill}
    Private ReadOnly fromPicker As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 120}
    Private ReadOnly untilPicker As New DateTimePicker With {.Format = DateTimePickerFormat.Short, .Width = 120}
    Private ReadOnly spanBar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32}
    ''' <summary>
    ''' The list last imported or downloaded; ExportArticleData writes this list, which stays empty
    ''' until one has been shown.
    ''' </summary>
    Private articles As New List(Of CArticleImportData)
    ''' <summary>
    ''' Set together with reportRows by ShowReport and cleared by ShowResult; while it is Nothing,
    ''' SpanChanged does nothing.
    ''' </summary>
    Private report As IStatisticModule
    Private reportRows As Func(Of Date, Date, List(Of CGenericReportData))

    <STAThread>
    Shared Sub Main(ByVal args As String())
        Application.EnableVisualStyles()
        Application.Run(New HostForm(If(args.Length > 0, args(0), Application.StartupPath)))
    End Sub

    Sub New(ByVal folder As String)
        dataFolder = folder
        Text = "Host"
        Size = New Size(1100, 750)
        Dim menu As New MenuStrip
        Dim functions As New ToolStripMenuItem("Plug-in")
        menu.Items.AddRange({functions, reportMenu})
        Dim header As New Panel With {.Dock = DockStyle.Top, .Height = 90}
        header.Controls.Add(New Label With {.Dock = DockStyle.Fill, .Text = String.Format("{0}{3}Version {1}{3}{2}", plugin.PluginName, plugin.PluginVersion, plugin.Copyright, vbCrLf)})
        header.Controls.Add(New PictureBox With {.Dock = DockStyle.Left, .Width = 240, .SizeMode = PictureBoxSizeMode.Zoom, .Image = plugin.GetBackgroundSELogo(New Size(240, 90))})
        ' Docking goes from the last control to the first, so the content comes first.
        Controls.AddRange({content, header, menu, commentLabel, progress})
        MainMenuStrip = menu
        spanBar.Controls.AddRange({New Label With {.Text = "Von", .AutoSize = True}, fromPicker, New Label With {.Text = "Bis", .AutoSize = True}, untilPicker})
        AddHandler fromPicker.ValueChanged, AddressOf SpanChanged
        AddHandler untilPicker.ValueChanged, AddressOf SpanChanged

        Dim ip As InitProgress = Sub(maximum)
                                     progress.Maximum = maximum
                                     progress.Value = 0
                                     progress.Visible = True
                                 End Sub
        Dim hp As HideProgress = Sub() progress.Visible = False
        ' Refresh repaints at once, so the bar moves while a long plug-in call keeps the UI thread
        ' from handling paint messages.
        Dim spr As SetProgress = Sub(value)
                                     progress.Value = value
                                     progress.Refresh()
                                 End Sub
        Dim ipr As IncProgress = Sub() progress.Increment(1)
        Dim c As Comment = Sub(t)
                               commentLabel.Text = t
                               commentLabel.Refresh()
                           End Sub
        ' On failure the constructor stops here: the Plug-in menu stays empty and no progress
        ' delegates are connected.
        If Not plugin.InitPlugin() Then
            MessageBox.Show(plugin.GetError, plugin.PluginName)
            Return
        End If
        plugin.ConnectProgressBar(ip, hp, spr, ipr, c)
        ' Only these six functions are offered, each only if the plug-in realizes it; the name
        ' travels in Tag for MenuClick.
        For Each f In {"DialogColorFormula", "ImportArticleData", "DownloadArticleData", "ExportArticleData", "ReportEmployeeAverages", "ReportEmployeeRanking"}
            If plugin.IsFunctionRealized(f) Then functions.DropDownItems.Add(New ToolStripMenuItem(plugin.menuName(f), Nothing, AddressOf MenuClick) With {.Tag = f})
        Next
    End Sub

    Private Sub MenuClick(ByVal sender As Object, ByVal e As EventArgs)
        Select Case CStr(CType(sender, ToolStripItem).Tag)
            Case "DialogColorFormula"
                ' Nothing counts as no result and leaves the shown content as it was.
                Dim formula = plugin.DialogColorFormula()
                If formula IsNot Nothing Then
                    Dim parts = formula.Colors.Select(Function(p) p.ToString()).ToList()
                    parts.Add("Entwickler: " & formula.Developer)
                    ShowResult(New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .Text = String.Join(vbCrLf, parts)})
                End If
            Case "ImportArticleData" : ShowArticles(plugin.ImportArticleData())
            Case "DownloadArticleData" : ShowArticles(plugin.DownloadArticleData(plugin.ArticleDataDownloadModified()))
            Case "ExportArticleData"
                Using dlg As New SaveFileDialog With {.Filter = "Textdateien (*.txt)|*.txt"}
                    ' Writes the articles field, the list last shown by ShowArticles.
                    If dlg.ShowDialog() = DialogResult.OK Then plugin.ExportArticleData(dlg.FileName, articles)
                End Using
            ' Each report module is paired with the file its rows come from and the function that
            ' turns them into report rows.
            Case "ReportEmployeeAverages" : ShowReport(plugin.ReportEmployeeAverages(), "DailyTurnover.txt", AddressOf TurnoverRows)
            Case "ReportEmployeeRanking" : ShowReport(plugin.ReportEmployeeRanking(), "EmployeeFigures.txt", AddressOf EmployeeRows)
        End Select
    End Sub

    Private Sub ShowResult(ByVal ParamArray controls As Control())
        ' Dropping the module here keeps later picker changes from reaching a module that is no
        ' longer shown.
        report = Nothing
        reportMenu.Visible = False
        content.Controls.Clear()
        content.Controls.AddRange(controls)
    End Sub

    Private Sub ShowArticles(ByVal list As List(Of CArticleImportData))
        If list Is Nothing Then Return
        articles = list
        ' The anonymous projection limits the grid to these seven properties, in this order.
        ShowResult(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True,
            .DataSource = list.Select(Function(a) New With {a.ean, a.orderNo, a.name, a.entity, a.price, a.groupname, a.photo}).ToList()})
    End Sub

    ''' <summary>
    ''' The date pickers start at the span of the rows in the module's file.
    ''' </summary>
    Private Sub ShowReport(ByVal m As IStatisticModule, ByVal file As String, ByVal rows As Func(Of Date, Date, List(Of CGenericReportData)))
        ' ShowResult clears report, so the picker changes below hit SpanChanged's early return;
        ' the single SpanChanged call at the end delivers the first span.
        ShowResult(reportPanel, spanBar)
        ' The panel is reused, so the previous module's controls go before the new one registers.
        reportPanel.Controls.Clear()
        ' The file needs at least one data row, since Min and Max have no result for an empty
        ' list.
        Dim dates = ReadRows(file).Select(Function(f) Date.Parse(f(0), CultureInfo.InvariantCulture)).ToList()
        fromPicker.Value = dates.Min()
        untilPicker.Value = dates.Max()
        m.Register(reportPanel)
        reportMenu.DropDownItems.Clear()
        ' Each lambda captures m, so these items keep acting on this module until the menu is
        ' rebuilt.
        reportMenu.DropDownItems.Add("PDF-Export", Nothing, Sub() m.ExportPDF())
        reportMenu.DropDownItems.Add("Excel-Export", Nothing, Sub() m.ExportExcel())
        If m.HasPrintMethod Then reportMenu.DropDownItems.Add("Drucken", Nothing, Sub() m.Print())
        reportMenu.Visible = True
        report = m
        reportRows = rows
        SpanChanged()
    End Sub

    Private Sub SpanChanged()
        If report Is Nothing Then Return
        ' .Date drops the time of day, so rows dated at midnight on the last day still pass the
        ' inclusive d <= dateUntil test.
        report.DateFrom = fromPicker.Value.Date
        report.DateUntil = untilPicker.Value.Date
        ' As the salon program does, a span without rows is handed on as Nothing.
        Dim rows = reportRows(report.DateFrom, report.DateUntil)
        report.TimespanChanged(If(rows.Count > 0, rows, Nothing))
    End Sub

    Private Function ReadRows(ByVal file As String) As IEnumerable(Of String())
        ' Skip(1) drops the header line, and each remaining line becomes its tab-separated fields.
        ' The file is read again on every call, so each span change sees its current content.
        Return IO.File.ReadAllLines(Path.Combine(dataFolder, file)).Skip(1).Select(Function(l) l.Split(ControlChars.Tab))
    End Function

    Private Shared Function Dec(ByVal s As String) As Decimal
        ' The invariant culture makes a dot the decimal separator whatever the current culture, so
        ' "12.50" is twelve and a half.
        Return Decimal.Parse(s, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' One row per employee and day: date, employeeID, employeeName, service, takehome.
    ''' </summary>
    Private Function TurnoverRows(ByVal dateFrom As Date, ByVal dateUntil As Date) As List(Of CGenericReportData)
        Dim res As New List(Of CGenericReportData)
        For Each f In ReadRows("DailyTurnover.txt")
            ' A row covers one day, so its date is both dateFrom and dateUntil.
            Dim d = Date.Parse(f(0), CultureInfo.InvariantCulture)
            If d >= dateFrom AndAlso d <= dateUntil Then
                res.Add(New CEmployeeDailyTurnoverReportData With {.dateFrom = d, .dateUntil = d, .employeeID = CInt(f(1)), .employeeName = f(2), .service = Dec(f(3)), .takehome = Dec(f(4))})
            End If
        Next
        Return res
    End Function

    ''' <summary>
    ''' One row per employee and day: date, employeeID, family name, first name, alias, then
    ''' customerAmount, productAmount, productSales, serviceAmount, serviceSales for new, chance and
    ''' regular customers. Summed per employee over the span; customerTotal is the sum of the groups.
    ''' </summary>
    Private Function EmployeeRows(ByVal dateFrom As Date, ByVal dateUntil As Date) As List(Of CGenericReportData)
        ' Keyed by employeeID; the first row of an employee within the span fixes the names, and
        ' later rows only add figures.
        Dim byID As New Dictionary(Of Integer, CEmployeeReportData)
        For Each f In ReadRows("EmployeeFigures.txt")
            Dim d = Date.Parse(f(0), CultureInfo.InvariantCulture)
            If d < dateFrom OrElse d > dateUntil Then Continue For
            Dim emp As CEmployeeReportData = Nothing
            If Not byID.TryGetValue(CInt(f(1)), emp) Then
                ' The object carries the requested span, not the date of the row that created it.
                emp = New CEmployeeReportData With {.dateFrom = dateFrom, .dateUntil = dateUntil, .employeeID = CInt(f(1)), .employeeFamilyName = f(2), .employeeFirstName = f(3), .employeeAlias = f(4)}
                byID.Add(emp.employeeID, emp)
            End If
            Dim groups = {emp.customerNew, emp.customerChance, emp.customerRegular}
            For g = 0 To 2
                ' Five columns per group follow the five leading ones: g = 0 reads fields 5 to 9
                ' (new), g = 1 fields 10 to 14 (chance), g = 2 fields 15 to 19 (regular).
                Dim i = 5 + 5 * g
                Dim v As New CEvalData With {.customerAmount = CInt(f(i)), .productAmount = CInt(f(i + 1)), .productSales = Dec(f(i + 2)), .serviceAmount = CInt(f(i + 3)), .serviceSales = Dec(f(i + 4))}
                groups(g).Add(v)
                ' The same values also go into customerTotal, which thus sums all three groups.
                emp.customerTotal.Add(v)
            Next
        Next
        ' Upcast to the base type TimespanChanged takes; a span with no rows gives an empty list.
        Return byID.Values.Cast(Of CGenericReportData).ToList()
    End Function
End Class

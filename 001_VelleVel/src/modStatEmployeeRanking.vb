' A statistics module that ranks employees for a date range by three per-customer figures and
' sorts them into four status lists. The host sets the dates, docks the control with Register and
' passes report data to TimespanChanged. That method appends a salon average entry, awards status
' points, fills the grid through dataTab and refills the list boxes. PreparePrint turns the list
' boxes and dataTab.data into a RepEmployeeRanking, which Print and the export methods share.
' dataTab is only created in the Load handler, so the grid and print paths depend on Load having
' run first.
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports EvroLor
Imports System.Drawing

Public Class ModStatEmployeeRanking : Inherits System.Windows.Forms.UserControl
    Implements EvroLor.IStatisticModule

    ''' <summary>
    ''' Grid wrapper created in the Load handler; its data property becomes the report's DataSource
    ''' in PreparePrint.
    ''' </summary>
    Dim dataTab As CMultiColumnSimpleGrid
    'Datenfelder:
    Dim _fromDate As Date
    Dim _untilDate As Date
    Dim _name As String
    Dim _acc As Integer
    Dim _uid As Integer
    Dim _employee As String
    Dim _period As EStatisticPeriod

    Dim flagInNew As Boolean = True

    Dim data As List(Of CEmployeeReportData)

    ''' <summary>
    ''' Three separate rankings, cleared and rebuilt on each TimespanChanged call. Each holds one
    ''' pair per entry of data, including the average entry, and is sorted descending.
    ''' </summary>
    Private IncomePerCustomerService As New List(Of Pair)
    Private IncomePerCustomerProduct As New List(Of Pair)
    Private NewCustomers As New List(Of Pair)

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' DateUntil is not set here and stays at Date's default until the host assigns it.
        Me.DateFrom = Date.Today
        Me.ModuleName = "DravaTro® Mitarbeiter-Ranking Report"

        flagInNew = False
        Me.Headline.Text = ModuleName
    End Sub

    Public Property DateFrom() As Date Implements IStatisticModule.DateFrom
        Get
            Return _fromDate
        End Get
        Set(ByVal Value As Date)
            _fromDate = Value
        End Set
    End Property

    Public Property DateUntil() As Date Implements IStatisticModule.DateUntil
        Get
            Return _untilDate
        End Get
        Set(ByVal Value As Date)
            _untilDate = Value
        End Set
    End Property

    Public Property ModuleName() As String Implements IStatisticModule.ModuleName
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public ReadOnly Property ReportHeader As String Implements IStatisticModule.ReportHeader
        Get
            Return ""
        End Get
    End Property

    Public Property UID() As Integer Implements IStatisticModule.UID
        Get
            Return _uid
        End Get
        Set(ByVal value As Integer)
            _uid = value
        End Set
    End Property

    Public Property Employee() As String Implements IStatisticModule.Employee
        Get
            Return _employee
        End Get
        Set(ByVal value As String)
            _employee = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as Byte for the interface while stored as EStatisticPeriod, so both directions rely
    ''' on implicit enum conversion.
    ''' </summary>
    Public Property Period() As Byte Implements IStatisticModule.Period
        Get
            Return _period
        End Get
        Set(ByVal value As Byte)
            _period = value
        End Set
    End Property
    Public ReadOnly Property HasPrintMethod() As Boolean Implements EvroLor.IStatisticModule.HasPrintMethod
        Get
            Return True
        End Get
    End Property

    Public Sub Init() Implements EvroLor.IStatisticModule.Init

    End Sub

    Public Sub ExportPDF() Implements EvroLor.IStatisticModule.ExportPDF
        ' When AskExportPath returns Nothing, nothing is exported.
        Dim path As String = AskExportPath(Me, "pdf", "PDF Dateien (*.pdf)|*.pdf", 1)
        If path IsNot Nothing Then
            Dim pp = PreparePrint()
            If pp IsNot Nothing Then
                pp.ExportToPdf(path)
            End If
        End If
    End Sub

    Public Sub ExportExcel() Implements EvroLor.IStatisticModule.ExportExcel
        Dim path As String = AskExportPath(Me, "xlsx", "Excel 97-2003 Dateien (*.xls)|*.xls|Excel ab 2005 Dateien (*.xlsx)|*.xlsx", 2)
        If path IsNot Nothing Then
            Dim pp = PreparePrint()
            If pp IsNot Nothing Then
                ' The chosen file's extension selects the format: exactly ".xls" writes the old
                ' Excel format, and any other extension writes xlsx.
                If New IO.FileInfo(path).Extension = ".xls" Then
                    pp.ExportToXls(path)
                Else
                    pp.ExportToXlsx(path)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This writes to the default export path without a dialog and returns that path; ExportDirectory
    ''' creates the directory.
    ''' </summary>
    Public Function ExportPDFNoDialog() As String Implements EvroLor.IStatisticModule.ExportPDFNoDialog
        Dim path As String = DefaultExportPath(Me, "pdf")

        Dim pp = PreparePrint()
        If pp IsNot Nothing Then
            pp.ExportToPdf(path)
        End If

        Return path
    End Function


    Private Function PreparePrint() As RepEmployeeRanking
        ' Copies the current items of the four status list boxes, so the report shows the ranking
        ' from the last TimespanChanged call. Each item is cast to String.
        Dim _Platinum As New List(Of String)
        Dim _Gold As New List(Of String)
        Dim _Silver As New List(Of String)
        Dim _Homework As New List(Of String)
        For i As Integer = 0 To ListPlatinum.Items.Count - 1
            _Platinum.Add(CType(ListPlatinum.Items(i), String))
        Next
        For i As Integer = 0 To ListGold.Items.Count - 1
            _Gold.Add(CType(ListGold.Items(i), String))
        Next
        For i As Integer = 0 To ListSilver.Items.Count - 1
            _Silver.Add(CType(ListSilver.Items(i), String))
        Next
        For i As Integer = 0 To ListHomework.Items.Count - 1
            _Homework.Add(CType(ListHomework.Items(i), String))
        Next
        ' The status lists and the date range go to the report constructor. The rows come from the
        ' grid wrapper's data, so the printed table matches the on-screen grid.
        Dim report As New RepEmployeeRanking(_Platinum, _Gold, _Silver, _Homework, DateFrom, DateUntil)
        report.DataSource = dataTab.data

        Return report
    End Function

    Public Sub Print() Implements EvroLor.IStatisticModule.Print
        Dim pp = PreparePrint()
        If pp IsNot Nothing Then
            pp.ShowPreview()
        End If
    End Sub

    ''' <summary>
    ''' Ausgabe der Daten als Grid und in den Status-Listen.
    ''' </summary>
    ''' <remarks>
    ''' data kann Nothing sein.
    ''' Methode des Interface IStatisticModule.
    ''' </remarks>
    Public Sub TimespanChanged(ByVal data As System.Collections.Generic.List(Of EvroLor.CGenericReportData)) Implements EvroLor.IStatisticModule.TimespanChanged
        ' When data is Nothing, only the grid is cleared. The rankings and the status list boxes
        ' keep their previous contents.
        If data IsNot Nothing Then
            Me.DateLabel.Text = String.Format("Datum: {0:d} - {1:d}", DateFrom, DateUntil)

            ' Builds the average entry: each employee's four customer groups are passed to Add,
            ' then each group is divided by the number of employees with Div. The entry is
            ' labelled with the alias "Salon Ø".
            Dim aggregatedTotalEmployee As New CEmployeeReportData
            With aggregatedTotalEmployee
                'alle Werte für den Durchschnitt zusammenzählen
                For Each emp As CEmployeeReportData In data
                    .customerChance.Add(emp.customerChance)
                    .customerNew.Add(emp.customerNew)
                    .customerRegular.Add(emp.customerRegular)
                    .customerTotal.Add(emp.customerTotal)
                Next
                .customerChance.Div(data.Count)
                .customerNew.Div(data.Count)
                .customerRegular.Div(data.Count)
                .customerTotal.Div(data.Count)
                .employeeAlias = "Salon Ø"
            End With
            ' The caller's list itself is extended. The average entry then takes part in all three
            ' rankings and grid rows, and later code recognises it only by its alias. Calling
            ' again with the same list would add a second average entry.
            data.Add(aggregatedTotalEmployee)

            ' Descending order puts the highest value in the first grid row.
            Dim comparer As New PairComparer(CompareDirection.descending)

            IncomePerCustomerService.Clear()
            IncomePerCustomerProduct.Clear()
            NewCustomers.Clear()
            Dim percentage As Decimal = 0
            Dim percentageTotal As Decimal = 0

            ' Service sales per customer. An employee with zero customers gets 0 and no point.
            ' Otherwise a point is added to the existing statusPoints when the figure is at least
            ' the average entry's. Example: 900 service sales over 20 customers gives 45. Against
            ' a salon figure of 40, that earns +1.
            For Each emp As CEmployeeReportData In data
                If emp.customerTotal.customerAmount = 0 Then
                    percentage = 0
                Else
                    percentage = emp.customerTotal.serviceSales / emp.customerTotal.customerAmount
                    If aggregatedTotalEmployee.customerTotal.customerAmount = 0 Then
                        percentageTotal = 0
                    Else
                        percentageTotal = aggregatedTotalEmployee.customerTotal.serviceSales / aggregatedTotalEmployee.customerTotal.customerAmount
                    End If
                    ' The average entry compares against itself and so also gains points, but it
                    ' is excluded when the list boxes are filled.
                    If percentage >= percentageTotal Then
                        emp.statusPoints += 1
                    End If
                End If
                Dim pair As New Pair(emp.EmployeeDisplayName, percentage)
                IncomePerCustomerService.Add(pair)
            Next
            IncomePerCustomerService.Sort(comparer)

            For Each emp As CEmployeeReportData In data
                If emp.customerTotal.customerAmount = 0 Then
                    percentage = 0
                Else
                    ' Same rule as the service pass, using product sales per customer.
                    percentage = emp.customerTotal.productSales / emp.customerTotal.customerAmount
                    If aggregatedTotalEmployee.customerTotal.customerAmount = 0 Then
                        percentageTotal = 0
                    Else
                        percentageTotal = aggregatedTotalEmployee.customerTotal.productSales / aggregatedTotalEmployee.customerTotal.customerAmount
                    End If
                    If percentage >= percentageTotal Then
                        emp.statusPoints += 1
                    End If
                End If
                Dim pair As New Pair(emp.EmployeeDisplayName, percentage)
                IncomePerCustomerProduct.Add(pair)
            Next
            IncomePerCustomerProduct.Sort(comparer)

            For Each emp As CEmployeeReportData In data
                If emp.customerTotal.customerAmount = 0 Then
                    percentage = 0
                Else
                    ' Share of new customers among all customers. VB's "/" yields a fractional
                    ' result, so 5 new out of 20 gives 0.25, which "p2" later shows as 25.00 %.
                    percentage = emp.customerNew.customerAmount / emp.customerTotal.customerAmount
                    If aggregatedTotalEmployee.customerTotal.customerAmount = 0 Then
                        percentageTotal = 0
                    Else
                        percentageTotal = aggregatedTotalEmployee.customerNew.customerAmount / aggregatedTotalEmployee.customerTotal.customerAmount
                    End If
                    If percentage >= percentageTotal Then
                        emp.statusPoints += 1
                    End If
                End If
                Dim pair As New Pair(emp.EmployeeDisplayName, percentage)
                NewCustomers.Add(pair)
            Next
            NewCustomers.Sort(comparer)

            ' Row i takes the i-th entry of each of the three independently sorted rankings. The
            ' three names in one row can therefore belong to different employees.
            dataTab.ClearGrid()
            Dim row As New List(Of String)
            ' All three rankings have data.Count entries, so the index stays in range for each of
            ' them.
            For i As Integer = 0 To data.Count - 1
                row.Clear()
                row.Add(IncomePerCustomerService(i).name)
                ' "c2" formats as currency in the current culture with two decimals.
                row.Add(String.Format("{0:c2}", IncomePerCustomerService(i).value))
                row.Add(IncomePerCustomerProduct(i).name)
                row.Add(String.Format("{0:c2}", IncomePerCustomerProduct(i).value))
                row.Add(NewCustomers(i).name)
                row.Add(String.Format("{0:p2}", NewCustomers(i).value))
                dataTab.AddToList(row)
            Next

            Me.ListPlatinum.Items.Clear()
            Me.ListGold.Items.Clear()
            Me.ListSilver.Items.Clear()
            Me.ListHomework.Items.Clear()

            ' The list boxes are rebuilt from the points gathered in the three passes. The average
            ' entry is skipped by its alias.
            For Each emp As CEmployeeReportData In data
                If emp.employeeAlias <> "Salon Ø" Then
                    ' Example: above average for service and product but not for new customers
                    ' gives 2 points and lands in Gold. A statusPoints value outside 0 to 3
                    ' matches no case and the employee appears in no list.
                    Select Case emp.statusPoints
                        Case 3
                            ListPlatinum.Items.Add(emp.EmployeeDisplayName)
                        Case 2
                            ListGold.Items.Add(emp.EmployeeDisplayName)
                        Case 1
                            ListSilver.Items.Add(emp.EmployeeDisplayName)
                        Case 0
                            ListHomework.Items.Add(emp.EmployeeDisplayName)
                    End Select

                End If
            Next
        Else
            dataTab.ClearGrid()
            Return
        End If

    End Sub

    ''' <summary>
    ''' The control fills the host panel it is placed in.
    ''' </summary>
    Public Sub Register(ByVal dockingControl As DevExpress.XtraEditors.PanelControl) Implements EvroLor.IStatisticModule.Register
        Me.Parent = dockingControl
        Me.Dock = DockStyle.Fill
    End Sub

    Private Sub ModStatEmployeeRanking_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Column names are in the same order as the six values each row gets in TimespanChanged.
        ' Value and name columns alternate per ranking.
        Dim columns As New List(Of String)
        columns.Add("IncomePerCustomerServiceName")
        columns.Add("IncomePerCustomerServiceValue")
        columns.Add("IncomePerCustomerProductName")
        columns.Add("IncomePerCustomerProductValue")
        columns.Add("NewCustomersName")
        columns.Add("NewCustomersValue")

        Dim captions As New List(Of String)
        captions.Add("Umsatz/Kunde - DL Ø")
        captions.Add("Betrag")
        captions.Add("Umsatz/Kunde - Verkauf Ø")
        captions.Add("Betrag")
        captions.Add("Neukundenanteil Ø")
        captions.Add("%")

        dataTab = New CMultiColumnSimpleGrid(RankingGridControl, columns, captions)
        dataTab.WidthColumn("IncomePerCustomerServiceValue", 70)
        dataTab.WidthColumn("IncomePerCustomerProductValue", 70)
        dataTab.WidthColumn("NewCustomersValue", 70)
        ' Sorting is switched off so the grid keeps the ranking order built in TimespanChanged.
        dataTab.AllowSortAllColumns(DevExpress.Utils.DefaultBoolean.False)
        ' Cell styling goes to the grid wrapper. It marks cells with the text "Salon Ø", the same
        ' text used as the average entry's alias, in black on dark khaki.
        AddHandler RankingGridView.RowCellStyle, AddressOf dataTab.gridView_RowCellStyle
        dataTab.SetRowCellMarker("Salon Ø", Drawing.Color.Black, Drawing.Color.DarkKhaki)
    End Sub

End Class

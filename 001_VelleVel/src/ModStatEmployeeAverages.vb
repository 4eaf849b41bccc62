Imports EvroLor
''' <summary>
''' Statistic module for the host's statistics view. The host sets dates, employee and period
''' through these properties and docks the control through Register.
''' </summary>
Public Class ModStatEmployeeAverages : Implements EvroLor.IStatisticModule

    Dim dataTab As CMultiColumnSimpleGrid
    Private _fromDate As Date
    Private _untilDate As Date
    Private _name As String
    Private _acc As Integer
    Private _uid As Integer
    Private _employee As String
    Private _period As EStatisticPeriod

    Public Property DateFrom As Date Implements IStatisticModule.DateFrom
        Get
            Return _fromDate
        End Get
        Set(value As Date)
            _fromDate = value
        End Set
    End Property

    Public Property DateUntil As Date Implements IStatisticModule.DateUntil
        Get
            Return _untilDate
        End Get
        Set(value As Date)
            _untilDate = value
        End Set
    End Property

    Public Property ModuleName As String Implements IStatisticModule.ModuleName
        Get
            Return _name
        End Get
        Set(value As String)
            _name = value
        End Set
    End Property

    Public Property UID As Integer Implements IStatisticModule.UID
        Get
            Return _uid
        End Get
        Set(value As Integer)
            _uid = value
        End Set
    End Property

    Public Property Employee As String Implements IStatisticModule.Employee
        Get
            Return _employee
        End Get
        Set(value As String)
            _employee = value
        End Set
    End Property

    Public Property Period As Byte Implements IStatisticModule.Period
        Get
            Return CByte(_period)
        End Get
        Set(value As Byte)
            ' The byte is cast to EStatisticPeriod without a range check, so a value outside the
            ' enum's members is stored as it is.
            _period = CType(value, EStatisticPeriod)
        End Set
    End Property

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' DateUntil is not set here, so it keeps Date's default value until the host assigns it.
        DateFrom = Date.Today
        ModuleName = "DravaTro® Mitarbeiter Report"
        ' The field initializer sets flagInNew to True before this constructor body runs, so it
        ' reads True only while construction is in progress.
        flagInNew = False

    End Sub



    ''' <summary>
    ''' Text for first page in pdf-export
    ''' </summary>
    Public ReadOnly Property ReportHeader() As String Implements IStatisticModule.ReportHeader
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Will be called when the user intends to export the module to Excel
    ''' </summary>
    Public Sub ExportExcel() Implements IStatisticModule.ExportExcel
        Dim path As String = AskExportPath(Me, "xlsx", "Excel 97-2003 Dateien (*.xls)|*.xls|Excel ab 2005 Dateien (*.xlsx)|*.xlsx", 2)
        If path Is Nothing Then
            Return
        End If
        ' As in the ranking module only a lower-case ".xls" selects the older format.
        If New IO.FileInfo(path).Extension = ".xls" Then
            DataGridControl.ExportToXls(path)
        Else
            DataGridControl.ExportToXlsx(path)
        End If
    End Sub

    ''' <summary>
    ''' Will be called when the user intends to export the module to PDF
    ''' </summary>
    Public Sub ExportPDF() Implements IStatisticModule.ExportPDF
        Dim path As String = AskExportPath(Me, "pdf", "PDF Dateien (*.pdf)|*.pdf", 1)
        If path IsNot Nothing Then
            DataGridControl.ExportToPdf(path)
        End If
    End Sub


    ''' <summary>
    ''' Is the module printable
    ''' </summary>
    ''' <returns>True,if the module has specific printing method that is different from 
    ''' ExportPDF
    ''' </returns>
    ReadOnly Property HasPrintMethod As Boolean Implements IStatisticModule.HasPrintMethod
        Get

        End Get
    End Property

    ''' <summary>
    ''' The module will be initialized
    ''' </summary>
    Public Sub Init() Implements IStatisticModule.Init


    End Sub

    ''' <summary>
    ''' will be called when the module will be printed (if not, then ExportPDF will be called
    ''' </summary>
    Public Sub Print() Implements IStatisticModule.Print

    End Sub

    ''' <summary>
    ''' Is called when the datespan has been changed within calrodex
    ''' </summary>
    ''' <param name="data">The newly calculated statistic states, stored in a generic class.</param>
    Public Sub TimespanChanged(ByVal data As System.Collections.Generic.List(Of EvroLor.CGenericReportData)) Implements IStatisticModule.TimespanChanged
        dataTab.ClearGrid()
        If data Is Nothing Then
            Return
        End If
        ' The rows are CEmployeeDailyTurnoverReportData, one per employee and day, so an employee's
        ' average daily turnover is the mean over that employee's rows.
        For Each days In data.Cast(Of CEmployeeDailyTurnoverReportData).GroupBy(Function(d) d.employeeID)
            dataTab.AddToList(New List(Of String) From {days.First().employeeName,
                String.Format("{0:c2}", days.Average(Function(d) d.service)),
                String.Format("{0:c2}", days.Average(Function(d) d.takehome))})
        Next
    End Sub

    Public Sub Register(ByVal dockingControl As DevExpress.XtraEditors.PanelControl) Implements IStatisticModule.Register
        ' Docking with Fill makes the module take on the size of the host panel.
        Me.Parent = dockingControl
        Me.Dock = DockStyle.Fill
    End Sub

    Dim flagInNew As Boolean = True
    Dim data As List(Of EvroLor.CEmployeeReportData)


    Private Sub ModStatEmployeeAverages_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim titles As New List(Of String), heads As New List(Of String)

        ' Field names and captions are added in matching order. The n-th entry in titles goes with
        ' the n-th entry in heads, so keep both lists in step.
        titles.Add("emplName")
        titles.Add("Service")
        titles.Add("Takehome")
        heads.Add("Mitarbeiter")
        heads.Add("durchschn. Tagesumsatz Service")
        heads.Add("durchschn. Tagesumsatz Verkauf")
        ' The grid is created on Load, not in the constructor, so dataTab is Nothing until the
        ' control has loaded.
        dataTab = New CMultiColumnSimpleGrid(DataGridControl, titles, heads)
    End Sub

    Public Function ExportPDFNoDialog() As String Implements EvroLor.IStatisticModule.ExportPDFNoDialog
        ' ExportDirectory creates the export folder.
        Dim path As String = DefaultExportPath(Me, "pdf")
        DataGridControl.ExportToPdf(path)
        Return path
    End Function
End Class

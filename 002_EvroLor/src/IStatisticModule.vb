''' <summary>
''' A report module that the program docks into its statistics view through Register. The program
''' sets the date span, then hands the rows of that span to TimespanChanged.
''' </summary>
Public Interface IStatisticModule
    Property DateFrom() As Date
    Property DateUntil() As Date
    Property ModuleName() As String
    Property UID() As Integer
    Property Employee() As String
    Property Period() As Byte
    ReadOnly Property ReportHeader() As String
    ReadOnly Property HasPrintMethod() As Boolean
    Sub Init()
    Sub ExportPDF()
    Sub ExportExcel()
    Sub Print()
    Sub TimespanChanged(ByVal data As List(Of CGenericReportData))
    Sub Register(ByVal dockingControl As DevExpress.XtraEditors.PanelControl)
    Function ExportPDFNoDialog() As String
End Interface

Public Enum EStatisticPeriod
    day
    week
    month
    year
End Enum

Public Enum EProductKind
    none
    service
    product
End Enum

''' <summary>
''' What the salon program calls on a plug-in. The program asks IsFunctionRealized before it offers
''' a function, and shows menuName as its caption.
''' </summary>
Public Interface IPluginInterface
    Function NeedsHostVersionAndHigher() As String
    ReadOnly Property SESerial() As String
    ReadOnly Property PluginVersion() As String
    ReadOnly Property Copyright() As String
    ReadOnly Property PluginName() As String
    ReadOnly Property Manufacturer() As String
    ReadOnly Property GetError() As String
    ReadOnly Property HasError() As Boolean
    Function InitPlugin() As Boolean
    ReadOnly Property NamePrefix() As String
    ''' <summary>
    ''' The four progress delegates are ByRef, so an implementation may replace the caller's
    ''' variables; the comment delegate is passed by value.
    ''' </summary>
    Sub ConnectProgressBar(ByRef ip As InitProgress, ByRef hp As HideProgress, ByRef spr As SetProgress, ByRef ipr As IncProgress, ByVal c As Comment)
    Function GetRssFeedData() As RSSItemTransient
    Function DialogColorFormula() As CFormula
    Function DialogColorReceipe() As CReceipe
    ''' <summary>
    ''' functionName is the member's name as a string, such as "ReportEmployeeRanking"; the example
    ''' host keeps that string in the menu item's Tag to choose the call on click.
    ''' </summary>
    Function IsFunctionRealized(ByVal functionName As String) As Boolean
    Function menuName(ByVal functionName As String) As String
    Function menuNames(ByVal functionName As String) As List(Of String)
    Function GetBackgroundSELogo(ByVal s As System.Drawing.Size, Optional ByVal dark As Boolean = True) As System.Drawing.Bitmap
    Function GetProgramSELogo(ByVal s As System.Drawing.Size) As System.Drawing.Image
    Function GetManufacturerLogo(ByVal s As System.Drawing.Size) As System.Drawing.Image
    Function GetLogoForArticleMenu(ByVal s As System.Drawing.Size) As System.Drawing.Image
    Function GetApplicationLogoRound(ByVal s As System.Drawing.Size) As System.Drawing.Image
    Function GetReportLogo(ByVal s As System.Drawing.Size) As System.Drawing.Image
    Function GetProductLogoByEAN(ByVal ean As String, ByVal s As System.Drawing.Size) As System.Drawing.Image
    Function GetProductLogoByName(ByVal name As String, ByVal s As System.Drawing.Size) As System.Drawing.Image
    Function GetSeriesLogo(ByVal name As String, ByVal s As System.Drawing.Size) As System.Drawing.Image
    Sub ExportArticleData(ByVal filepath As String, ByVal articles As List(Of CArticleImportData))
    ''' <summary>
    ''' The example host calls this without a path and treats a Nothing result as nothing to show.
    ''' </summary>
    Function ImportArticleData(Optional ByVal filepath As String = "") As List(Of CArticleImportData)
    Function DownloadArticleData(ByVal kind As EDownloadSpecifier) As List(Of CArticleImportData)
    ''' <summary>
    ''' The example host passes this result straight into DownloadArticleData.
    ''' </summary>
    Function ArticleDataDownloadModified() As EDownloadSpecifier
    ''' <summary>
    ''' The host docks each returned module with Register, then sets DateFrom and DateUntil and
    ''' calls TimespanChanged, passing Nothing for a span without rows.
    ''' </summary>
    Function ReportEmployeeAverages() As IStatisticModule
    Function ReportEmployeeRanking() As IStatisticModule
    Function ReportIncomeData() As IStatisticModule
    Function ReportExpenseData() As IStatisticModule
    Function ReportServiceData() As IStatisticModule
    Function GenericReport(ByVal name As String) As IStatisticModule
    Sub SetArticleData(ByVal dataList As List(Of CArticleImportData))
    Sub SetArticleGroups(ByVal dataList As List(Of CArticleGroup))
    ''' <summary>
    ''' Unlike the article and service setters, the expense and income setters also carry the date
    ''' span their rows cover.
    ''' </summary>
    Sub SetExpenseData(ByVal dateFrom As Date, ByVal dateUntil As Date, ByVal dataList As List(Of CExpenseData))
    Sub SetIncomeData(ByVal dateFrom As Date, ByVal dateUntil As Date, ByVal dataList As List(Of CIncomeData))
    Sub SetServiceData(ByVal dataList As List(Of CServiceData))
    Sub SetServiceGroups(ByVal dataList As List(Of CServiceGroup))
End Interface

''' <summary>
''' With no explicit values, none is 0, the default of an unset variable of this type.
''' </summary>
Public Enum EDownloadSpecifier
    none
    onlytxt
    onlyzip
    txtandzip
End Enum

''' <summary>
''' Where the program finds a plug-in's news feed: Select is the path to each entry, and the other
''' names are the entry elements that give its fields.
''' </summary>
Public Class RSSItemTransient
    Public [Select] As String
    Public Title As String
    Public Link As String
    Public Description As String
    Public URL As String
    Public ChangeDate As String
    Public Name As String
End Class

Public Class CServiceData
End Class

Public Class CServiceGroup
End Class

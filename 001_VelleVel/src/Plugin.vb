' Connects this colour-product extension to the host through IPluginInterface. The host first
' calls InitPlugin, which loads pmProducts and, if that fails, records the failure in _hasError
' and _errMessage for HasError and GetError. The host then asks IsFunctionRealized and menuName
' which optional features to offer. Colour formulas come from the DlgPMColor dialog, article data
' goes through PMImportArticles and PMExportArticles, and logos are read from a PMData folder next
' to the application. Members outside those feature names return Nothing or do nothing.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data
Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports EvroLor

Public Class Plugin

    Implements IPluginInterface

    ''' <summary>
    ''' Set only in InitPlugin's failure path and never cleared afterwards, so a later call to
    ''' HasError still reports an earlier failure.
    ''' </summary>
    Dim _hasError As Boolean = False
    Dim _errMessage As String = ""

    ' This will get the oldest host version the plugin can work with.
    Function NeedsHostVersionAndHigher() As String Implements IPluginInterface.NeedsHostVersionAndHigher
        Return "2.0.0.0"
    End Function

    Public ReadOnly Property SESerial() As String Implements IPluginInterface.SESerial
        Get
            ' Fixed value handed to the host as is; IsFunctionRealized reports "SESerial" as
            ' available.
            Return "0001-01012010-87"
        End Get
    End Property

    Public ReadOnly Property PluginVersion() As String Implements IPluginInterface.PluginVersion
        Get
            Return "1.3.1"
        End Get
    End Property

    Public ReadOnly Property Copyright() As String Implements IPluginInterface.Copyright
        Get
            Return "(c) 2009-2011 by dravania solutions"
        End Get
    End Property

    Public ReadOnly Property PluginName() As String Implements IPluginInterface.PluginName
        Get
            Return "PM Erweiterung für calrodex"
        End Get
    End Property

    Public ReadOnly Property Manufacturer() As String Implements IPluginInterface.Manufacturer
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property GetError() As String Implements IPluginInterface.GetError
        Get
            Return _errMessage
        End Get
    End Property

    Public ReadOnly Property HasError() As Boolean Implements IPluginInterface.HasError
        Get
            Return _hasError
        End Get
    End Property

    Function InitPlugin() As Boolean Implements IPluginInterface.InitPlugin

        ' Any exception from product initialization becomes a False result and a stored message,
        ' so it does not propagate into the host.
        Try
            'Initializations
            pmProducts.Initialize()
            Return True
        Catch ex As Exception
            _hasError = True
            ' A {0} in the exception message is replaced by the plug-in name.
            _errMessage = ex.Message.Replace("{0}", Me.PluginName)
            Return False
        End Try

    End Function

    Public ReadOnly Property NamePrefix() As String Implements IPluginInterface.NamePrefix
        Get
            Return "PM"
        End Get
    End Property

    Sub ConnectProgressBar(ByRef ip As InitProgress, ByRef hp As HideProgress, ByRef spr As SetProgress, ByRef ipr As IncProgress, ByVal c As Comment) Implements IPluginInterface.ConnectProgressBar
        ' The host's progress delegates go on unchanged to CGlobalProgress.Create. The ByRef
        ' parameters are not reassigned here.
        CGlobalProgress.Create(ip, hp, spr, ipr, c)
    End Sub

    Function GetRssFeedData() As RSSItemTransient Implements IPluginInterface.GetRssFeedData
        Dim feedData As New RSSItemTransient
        ' Each string except URL and Name is a path or element name inside an Atom-style feed: the
        ' entries are selected by /feed/entry, and their title, link, text and change date are
        ' taken from the child elements named here.
        With feedData
            .Select = "/feed/entry"
            .Title = "title"
            .Link = "id"
            .Description = "summary"
            .URL = "http://dravatro.example/news/feed/index"
            .ChangeDate = "updated"
            .Name = "DravaTro® News"
        End With
        Return feedData
    End Function

    Function DialogColorFormula() As CFormula Implements IPluginInterface.DialogColorFormula

        ' The Using block disposes the dialog whether the user confirms or cancels.
        Using dlg As New DlgPMColor()
            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim retFormula As New CFormula
                Dim part As CPMReceipeColor = Nothing
                Dim add As String = ""
                ' Only the first formula of the chosen recipe is converted, and any further
                ' formulas are ignored. Each of its colour parts becomes one CPMReceipeColor with
                ' the same amount, entity, series and tone.
                Dim f As PMColorFormula = dlg.TheReceipe.formulas(0)
                For Each color As PMColorPart In f.colors
                    part = New CPMReceipeColor
                    part.amount = color.amount
                    part.entity = color.entity
                    part.series = color.series
                    part.tone = color.tone
                    retFormula.Add(part)
                Next
                ' Developer is built as a comma-separated list of the liquids in use. add holds ",
                ' " only after something has been written, so if only cream developer and
                ' processing liquid are used, the result is "Cream Dev:…, Proc Liq:…" with no
                ' leading separator.
                retFormula.Developer = ""
                If f.clearDeveloper.used Then
                    retFormula.Developer += "Clear Dev:" & f.clearDeveloper.ToString()
                    add = ", "
                End If
                If f.creamDeveloper.used Then
                    retFormula.Developer += add & "Cream Dev:" & f.creamDeveloper.ToString()
                    add = ", "
                End If
                If f.processingLiquid.used Then
                    ' add is not updated here because processing liquid is always the last entry.
                    retFormula.Developer += add & "Proc Liq:" & f.processingLiquid.ToString()
                End If
                Return retFormula
            Else
                ' When the dialog is cancelled, the caller gets Nothing instead of an empty
                ' formula.
                Return Nothing
            End If
        End Using

    End Function

    Function DialogColorReceipe() As CReceipe Implements IPluginInterface.DialogColorReceipe
        Return Nothing
    End Function

    Function IsFunctionRealized(ByVal functionName As String) As Boolean Implements IPluginInterface.IsFunctionRealized

        ' Names that return True tell the host which optional interface members it may call.
        ' SESerial and GetRssFeedData are enabled but have no caption in menuName, so menuName
        ' returns Nothing for them.
        Select Case functionName
            Case "DialogColorFormula"
                Return True
            Case "ImportArticleData"
                Return True
            Case "DownloadArticleData"
                Return True
            Case "ArticleDataDownloadModified"
                Return True
            Case "SESerial"
                Return True
            Case "GetRssFeedData"
                Return True
            Case "ReportEmployeeAverages"
                Return True
            Case "ReportEmployeeRanking"
                Return True
            Case "ExportArticleData"
                Return True
            Case Else
                Return False
        End Select

    End Function

    Function menuName(ByVal functionName As String) As String Implements IPluginInterface.menuName

        ' Returns the menu caption shown by the host for each feature name. Any other name gives
        ' Nothing.
        Select Case functionName
            Case "DialogColorFormula"
                Return "DravaTro® Farbwähler"
            Case "ExportArticleData"
                Return "DravaTro® Artikeldaten-Export"
            Case "ImportArticleData"
                Return "DravaTro® Artikeldaten-Import"
            Case "DownloadArticleData"
                Return "DravaTro® Artikeldaten-Download ohne Bilder"
            Case "DownloadArticleDataWithImg"
                Return "DravaTro® Artikeldaten-Download mit Bildern"
            Case "ReportEmployeeAverages"
                Return "Mitarbeiter Report"
            Case "ReportEmployeeRanking"
                Return "Mitarbeiter-Ranking Report"
            Case Else
                Return Nothing
        End Select

    End Function

    Function GetBackgroundSELogo(ByVal s As System.Drawing.Size, Optional ByVal dark As Boolean = True) As System.Drawing.Bitmap Implements IPluginInterface.GetBackgroundSELogo
        ' By default (dark = True) the normal edition image is loaded, and otherwise the white
        ' variant. Either call yields Nothing when the file is missing.
        If dark Then
            Return getImage("PM edition.png")
        Else
            Return getImage("PM edition white.png")
        End If
    End Function

    Function GetProgramSELogo(ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetProgramSELogo
        Return getImage("PM Edition 128.png")
    End Function

    Function GetManufacturerLogo(ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetManufacturerLogo
        Return getImage("PM Edition.png")
    End Function

    Function GetLogoForArticleMenu(ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetLogoForArticleMenu
        Return getImage("articles.png")
    End Function

    Function GetApplicationLogoRound(ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetApplicationLogoRound
        Return getImage("logo rund PM edition 48.png")
    End Function

    Function GetReportLogo(ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetReportLogo
        Return getImage("PM edition report 32.png")
    End Function

    Private Function getImage(ByVal _name As String) As System.Drawing.Image
        ' Images are looked up by exact file name in the PMData subfolder of the directory that
        ' holds the running application.
        Dim imagefile As String = My.Application.Info.DirectoryPath & "\PMData\" & _name
        ' A missing file yields Nothing rather than an exception, so the callers return Nothing
        ' for a logo that is not installed.
        If IO.File.Exists(imagefile) Then
            ' The whole file is read into memory and decoded from a MemoryStream, so the returned
            ' image does not keep the file on disk open, as Image.FromFile would.
            Return System.Drawing.Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(imagefile)))
        End If
        Return Nothing
    End Function

    Function GetProductLogoByEAN(ByVal ean As String, ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetProductLogoByEAN
        Return Nothing
    End Function

    Function GetProductLogoByName(ByVal name As String, ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetProductLogoByName
        Return Nothing
    End Function

    Function GetSeriesLogo(ByVal name As String, ByVal s As System.Drawing.Size) As System.Drawing.Image Implements IPluginInterface.GetSeriesLogo
        Return Nothing
    End Function

    Sub ExportArticleData(ByVal filepath As String, ByVal articles As List(Of CArticleImportData)) Implements IPluginInterface.ExportArticleData
        ' The export is handed entirely to PMExportArticles with the target path and article list
        ' unchanged.
        PMExportArticles.StartExport(filepath, articles)
    End Sub

    Function ImportArticleData(Optional ByVal filepath As String = "") As List(Of CArticleImportData) Implements IPluginInterface.ImportArticleData
        ' The optional path defaults to an empty string and is passed through unchanged.
        Return PMImportArticles.ImportArticleData(filepath)
    End Function

    Function DownloadArticleData(ByVal kind As EDownloadSpecifier) As List(Of CArticleImportData) Implements IPluginInterface.DownloadArticleData
        ' Only onlytxt downloads the text article file together with the classification file.
        ' Every other value, including txtandzip and none, downloads the zip archive with an empty
        ' second file name.
        Select Case kind
            Case EDownloadSpecifier.onlytxt
                Return PMImportArticles.DownloadArticleData("PM_Artikel.txt", "articleclassification.txt")
            Case Else
                Return PMImportArticles.DownloadArticleData("PM_Artikel.zip", "")
        End Select
    End Function

    Function ArticleDataDownloadModified() As EDownloadSpecifier Implements IPluginInterface.ArticleDataDownloadModified
        ' Both download files are checked before the result is chosen, and the two Boolean results
        ' map to one value: both true gives txtandzip, only text gives onlytxt, only zip gives
        ' onlyzip, and neither gives none.
        Dim txtfile = PMImportArticles.CheckArticleDownloadFiles("PM_Artikel.txt")
        Dim zipfile = PMImportArticles.CheckArticleDownloadFiles("PM_Artikel.zip")
        If txtfile AndAlso zipfile Then
            Return EDownloadSpecifier.txtandzip
        Else
            If txtfile Then
                Return EDownloadSpecifier.onlytxt
            Else
                If zipfile Then
                    Return EDownloadSpecifier.onlyzip
                End If
            End If
        End If
        Return EDownloadSpecifier.none
    End Function

    Function ReportEmployeeAverages() As IStatisticModule Implements IPluginInterface.ReportEmployeeAverages
        ' Each call creates a new module instance, so no report state is carried over between
        ' calls.
        Return New ModStatEmployeeAverages
    End Function

    Function ReportEmployeeRanking() As IStatisticModule Implements IPluginInterface.ReportEmployeeRanking
        ' As with the averages report, each call returns a separate ranking module.
        Return New ModStatEmployeeRanking
    End Function

    Public Function ReportIncomeData() As EvroLor.IStatisticModule Implements EvroLor.IPluginInterface.ReportIncomeData
        Return Nothing
    End Function

    Public Function GenericReport(name As String) As EvroLor.IStatisticModule Implements IPluginInterface.GenericReport
        Return Nothing
    End Function

    Public Function menuNames(functionName As String) As System.Collections.Generic.List(Of String) Implements EvroLor.IPluginInterface.menuNames
        Return Nothing
    End Function

    Public Function ReportExpenseData() As EvroLor.IStatisticModule Implements EvroLor.IPluginInterface.ReportExpenseData
        Return Nothing
    End Function

    Public Function ReportServiceData() As EvroLor.IStatisticModule Implements EvroLor.IPluginInterface.ReportServiceData
        Return Nothing
    End Function

    Public Sub SetArticleData(dataList As System.Collections.Generic.List(Of EvroLor.CArticleImportData)) Implements EvroLor.IPluginInterface.SetArticleData

    End Sub

    Public Sub SetArticleGroups(dataList As System.Collections.Generic.List(Of EvroLor.CArticleGroup)) Implements EvroLor.IPluginInterface.SetArticleGroups

    End Sub

    Public Sub SetExpenseData(dateFrom As Date, dateUntil As Date, dataList As System.Collections.Generic.List(Of EvroLor.CExpenseData)) Implements EvroLor.IPluginInterface.SetExpenseData

    End Sub

    Public Sub SetIncomeData(dateFrom As Date, dateUntil As Date, dataList As System.Collections.Generic.List(Of EvroLor.CIncomeData)) Implements EvroLor.IPluginInterface.SetIncomeData

    End Sub

    Public Sub SetServiceData(dataList As System.Collections.Generic.List(Of EvroLor.CServiceData)) Implements EvroLor.IPluginInterface.SetServiceData

    End Sub

    Public Sub SetServiceGroups(dataList As System.Collections.Generic.List(Of EvroLor.CServiceGroup)) Implements EvroLor.IPluginInterface.SetServiceGroups

    End Sub
End Class

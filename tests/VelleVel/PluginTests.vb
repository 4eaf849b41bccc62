Imports EvroLor
Imports VelleVel
Imports Xunit

''' <summary>
''' Derives from nothing, so unlike ArticleTests it works on the real data path and on the PMData
''' folder next to the test binaries, which InitPlugin reads.
''' </summary>
Public Class PluginTests
    Private ReadOnly plugin As IPluginInterface = New Plugin

    <Fact>
    Public Sub InitPluginLoadsTheColourProducts()
        ' InitPlugin fills the shared pmProducts, and the counts of 7 series and 22 colours in the
        ' first depend on what PMData/colorproducts.txt holds.
        Assert.True(plugin.InitPlugin())
        Assert.False(plugin.HasError)
        Assert.Equal(7, pmProducts.getProductSeries().Count)
        Assert.Equal(22, pmProducts.findProductSeries(pmProducts.getProductSeries()(0)).colors.Count)
    End Sub

    <Fact>
    Public Sub InitPluginWithoutTheFileNamesThePlugin()
        Dim file As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "PMData", "colorproducts.txt")
        ' The file is moved rather than deleted, and the Finally moves it back even after a failed
        ' assert, so later tests that call InitPlugin still find it.
        IO.File.Move(file, file & ".away")
        Try
            Assert.False(plugin.InitPlugin())
            Assert.True(plugin.HasError)
            ' On failure InitPlugin returns False and sets HasError, and GetError carries a
            ' message that includes the plug-in's name.
            Assert.Contains(plugin.PluginName, plugin.GetError)
        Finally
            IO.File.Move(file & ".away", file)
        End Try
    End Sub

    <Fact>
    Public Sub FunctionsAndMenus()
        ' A function the plug-in implements is reported as realized and gets its German menu
        ' caption. DialogColorReceipe is reported as not realized.
        Assert.True(plugin.IsFunctionRealized("ReportEmployeeRanking"))
        Assert.False(plugin.IsFunctionRealized("DialogColorReceipe"))
        Assert.Equal("Mitarbeiter-Ranking Report", plugin.menuName("ReportEmployeeRanking"))
        Assert.Equal("/feed/entry", plugin.GetRssFeedData().Select)
    End Sub

    <Fact>
    Public Sub LogosComeFromPMData()
        Dim size As New Size(32, 32)
        ' Both forms of the background logo, with and without False as the second argument, and
        ' the manufacturer logo come back non-null for a 32×32 size.
        Assert.NotNull(plugin.GetBackgroundSELogo(size))
        Assert.NotNull(plugin.GetBackgroundSELogo(size, False))
        Assert.NotNull(plugin.GetManufacturerLogo(size))
        Assert.True(plugin.GetReportLogo(size).Width > 0)
    End Sub
End Class

''' <summary>
''' Import and export through the plug-in, in a data folder of their own.
''' </summary>
Public Class ArticleTests : Inherits TemporaryDataPath
    ''' <summary>
    ''' A new Plugin for each test, since xUnit builds the class per test, and TemporaryDataPath
    ''' gives it an empty data folder.
    ''' </summary>
    Private ReadOnly plugin As IPluginInterface = New Plugin

    <Fact>
    Public Sub ImportMapsEachRow()
        ' Only shampoo.jpg exists under Imports/Fotos. The first row names it plainly and ends
        ' with the photo in ImageDirectory/Product, while the third names it through ..\ and ends
        ' with an empty photo.
        IO.Directory.CreateDirectory(dataPath & "/Imports/Fotos")
        IO.File.WriteAllBytes(dataPath & "/Imports/Fotos/shampoo.jpg", {1, 2, 3})
        Dim file As String = dataPath & "/Imports/artikel.txt"
        ' Columns are tab separated. Klassifikation holds x in every row, and the group names
        ' asserted below follow the Klassifikationspfad instead.
        IO.File.WriteAllLines(file, {
            "Artikel" & vbTab & "Bezeichnung" & vbTab & "EAN" & vbTab & "UVP" & vbTab & "Klassifikationspfad" & vbTab & "Klassifikation" & vbTab & "Foto",
            "1001" & vbTab & "Shampoo Repair 250ml" & vbTab & "4000000000011" & vbTab & "12,50€" & vbTab & "20-10" & vbTab & "x" & vbTab & "shampoo.jpg",
            "1002" & vbTab & "Cremefarbe sample 60ml" & vbTab & "4000000000028" & vbTab & "0" & vbTab & "10-10" & vbTab & "x" & vbTab,
            "1003" & vbTab & "Farbschale" & vbTab & "4000000000035" & vbTab & "0" & vbTab & "40-10" & vbTab & "x" & vbTab & "..\shampoo.jpg",
            "1004" & vbTab & "Spitzenfluid 5ml" & vbTab & "4000000000042" & vbTab & "0,50" & vbTab & "20-30" & vbTab & "x" & vbTab})
        Dim progress As New List(Of String)
        plugin.ConnectProgressBar(Sub(m) progress.Add("init " & m), Sub() progress.Add("hide"), Sub(v) progress.Add("set " & v), Nothing, Sub(t) progress.Add(t))

        ' A trailing size in Bezeichnung becomes the entity, so Shampoo Repair 250ml splits into
        ' Shampoo Repair and 250ml. Farbschale, with no size, gets Stck.
        Dim articles = plugin.ImportArticleData(file)

        Assert.Equal(4, articles.Count)
        Dim shampoo = articles(0)
        Assert.Equal({"1001", "Shampoo Repair", "250ml", "4000000000011"}, {shampoo.orderNo, shampoo.name, shampoo.entity, shampoo.ean})
        ' 12,50€ parses to 12.5: the euro sign is dropped and the comma is the decimal separator,
        ' just as 0,50 gives 0.5 in the fourth row.
        Assert.Equal(12.5D, shampoo.price)
        Assert.Equal("Haarpflege Shampoo", shampoo.groupname)
        Assert.Equal(PMArticleImportData.EArticleType.sale, CType(shampoo.articletype, PMArticleImportData.EArticleType))
        Assert.Equal("shampoo.jpg", shampoo.photo)
        Assert.True(IO.File.Exists(CApplicationPaths.ImageDirectory & "/Product/shampoo.jpg"))
        ' The classification path picks the type: 20-10 and 20-30 are sale, 10-10 is sample with
        ' group Qualitätsmuster, and 40-10 is cabinet.
        Assert.Equal(PMArticleImportData.EArticleType.sample, CType(articles(1).articletype, PMArticleImportData.EArticleType))
        Assert.Equal("Qualitätsmuster", articles(1).groupname)
        Assert.Equal(PMArticleImportData.EArticleType.cabinet, CType(articles(2).articletype, PMArticleImportData.EArticleType))
        Assert.Equal("Stck", articles(2).entity)
        Assert.Equal("", articles(2).photo)
        Assert.Equal(0.5D, articles(3).price)
        Assert.Equal(PMArticleImportData.EArticleType.sale, CType(articles(3).articletype, PMArticleImportData.EArticleType))
        ' init gets 5, the file's line count with its header, and set then steps from 1 to 5. The
        ' text callback shows Lese Artikel before the steps and an empty text after them.
        Assert.Equal({"init 5", "Lese Artikel", "set 1", "set 2", "set 3", "set 4", "set 5", "", "hide"}, progress)

        ' A header without a tab is split on ";" like its rows.
        IO.File.WriteAllLines(file, {"Artikel;Bezeichnung;UVP", "2001;Haarspray 300ml;8,90"})
        Dim spray = plugin.ImportArticleData(file).Single()
        Assert.Equal({"2001", "Haarspray"}, {spray.orderNo, spray.name})
        Assert.Equal(8.9D, spray.price)
    End Sub

    <Fact>
    Public Sub ExportWritesHeaderAndOneLineEach()
        ' pricePurchase goes to VK and price to UVP, each followed by a € column. Name and entity
        ' are joined with a space, and 20-10 is written with the Klassifikation Shampoo.
        Dim art As New CArticleImportData With {.orderNo = "1001", .name = "Shampoo Repair", .entity = "250ml", .bnc = "4711",
            .ean = "4000000000011", .pricePurchase = 6, .price = 12.5D, .classification = "20-10", .photo = "shampoo.jpg"}
        ' A sample has no classification path; its Klassifikation column is written empty.
        Dim sample As New CArticleImportData With {.orderNo = "1002", .name = "Cremefarbe sample", .entity = "60ml", .price = 0, .classification = "", .photo = "muster.jpg"}
        Dim file As String = dataPath & "/export.txt"

        plugin.ExportArticleData(file, New List(Of CArticleImportData) From {art, sample})

        ' The export is read back as UTF-16. Decimals use the comma and drop trailing zeros, so
        ' 12.5 is written as 12,5.
        Dim lines = IO.File.ReadAllLines(file, Text.Encoding.Unicode)
        Assert.Equal(3, lines.Length)
        Assert.Equal(String.Join(vbTab, "Artikel", "Bezeichnung", "Barcode", "EAN", "VK", "Währung", "UVP", "Währung", "Klassifikationspfad", "Klassifikation", "Foto"), lines(0))
        Assert.Equal(String.Join(vbTab, "1001", "Shampoo Repair 250ml", "4711", "4000000000011", "6", "€", "12,5", "€", "20-10", "Shampoo", "shampoo.jpg"), lines(1))
        Assert.Equal(String.Join(vbTab, "1002", "Cremefarbe sample 60ml", "", "", "0", "€", "0", "€", "", "", "muster.jpg"), lines(2))
    End Sub
End Class

Imports System.IO
Imports EvroLor
Imports Xunit

''' <summary>
''' Article download and update check through Plugin, against the distributor's server name, which the
''' hosts line points at the FtpServer on port 21. CommonAppDataPath is a temporary folder meanwhile.
''' </summary>
<Collection("FtpServer")>
Public Class DownloadTests : Inherits TemporaryDataPath
    Private ReadOnly served As String, localText As String
    Private ReadOnly plugin As New VelleVel.Plugin
    Private Shared ReadOnly Photo As Byte() = {255, 216, 255, 217}

    Public Sub New(server As FtpServer)
        served = server.Folder
        localText = Path.Combine(Directory.CreateDirectory(Path.Combine(dataPath, "Imports")).FullName, "PM_Artikel.txt")
        Serve(served, Date.Now.AddMinutes(-1))
    End Sub

    ''' <summary>
    ''' The text file (article 1001, no photo), the classification (other texts than PMData's) and the zip (article 1002 with its photo, the text written a day before), dated modified.
    ''' </summary>
    Public Shared Sub Serve(folder As String, modified As Date)
        Dim content = Directory.CreateDirectory(Path.Combine(folder, "zip")).FullName
        File.WriteAllText(Path.Combine(folder, "PM_Artikel.txt"), Articles("1001", ""))
        File.WriteAllText(Path.Combine(folder, "articleclassification.txt"), "20" & vbTab & "Pflege" & vbLf & "20-10" & vbTab & "Shampoos" & vbLf)
        File.WriteAllText(Path.Combine(content, "PM_Artikel.txt"), Articles("1002", "photo.jpg"))
        File.SetLastWriteTime(Path.Combine(content, "PM_Artikel.txt"), modified.AddDays(-1))
        File.WriteAllBytes(Path.Combine(content, "photo.jpg"), Photo)
        File.Delete(Path.Combine(folder, "PM_Artikel.zip"))
        Compression.ZipFile.CreateFromDirectory(content, Path.Combine(folder, "PM_Artikel.zip"))
        For Each name In {"PM_Artikel.txt", "PM_Artikel.zip"}
            File.SetLastWriteTime(Path.Combine(folder, name), modified)
        Next
    End Sub

    Private Shared Function Articles(orderNo As String, foto As String) As String
        Return String.Join(vbTab, "Artikel", "Bezeichnung", "EAN", "UVP", "Klassifikationspfad", "Klassifikation", "Foto") & vbLf &
            String.Join(vbTab, orderNo, "Shampoo 250ml", "4000000000017", "12,50", "20-10", "Shampoos", foto) & vbLf
    End Function

    <Fact>
    Public Sub DownloadTextWithClassification()
        ' An import before the download has read PMData's classification; the downloaded one replaces it.
        File.WriteAllText(localText, Articles("0815", ""))
        Assert.Equal("Haarpflege Shampoo", plugin.ImportArticleData(localText).Single().groupname)
        Dim article = Assert.Single(plugin.DownloadArticleData(EDownloadSpecifier.onlytxt))
        Assert.Equal({"1001", "Shampoo", "250ml", "Pflege Shampoos", ""}, {article.orderNo, article.name, article.entity, article.groupname, article.photo})
        Assert.Equal(12.5D, article.price)
        Assert.Equal(File.ReadAllText(Path.Combine(served, "articleclassification.txt")), File.ReadAllText(Path.Combine(CApplicationPaths.CommonAppDataPath, "Imports", "articleclassification.txt")))
    End Sub

    <Fact>
    Public Sub DownloadZipUnpacksArticlesAndPhoto()
        File.WriteAllText(localText, Articles("0815", ""))
        Dim article = Assert.Single(plugin.DownloadArticleData(EDownloadSpecifier.onlyzip))
        Assert.Equal({"1002", "photo.jpg"}, {article.orderNo, article.photo})
        Assert.Equal(Photo, File.ReadAllBytes(CApplicationPaths.ImageDirectory & "\Product\photo.jpg"))
        Assert.Equal(EDownloadSpecifier.none, plugin.ArticleDataDownloadModified())
    End Sub

    ''' <summary>
    ''' Mono's CreationTime is the earlier of the write and change times, so the write time sets it too.
    ''' </summary>
    <Theory>
    <InlineData(2024, 2024, EDownloadSpecifier.txtandzip)>
    <InlineData(2024, 2020, EDownloadSpecifier.onlytxt)>
    <InlineData(2020, 2024, EDownloadSpecifier.onlyzip)>
    <InlineData(2020, 2020, EDownloadSpecifier.none)>
    Public Sub UpdateCheckComparesServedFilesWithLocalText(txtYear As Integer, zipYear As Integer, expected As EDownloadSpecifier)
        File.WriteAllText(localText, Articles("0815", ""))
        File.SetCreationTime(localText, New Date(2022, 1, 1))
        File.SetLastWriteTime(localText, New Date(2022, 1, 1))
        File.SetLastWriteTime(Path.Combine(served, "PM_Artikel.txt"), New Date(txtYear, 1, 1))
        File.SetLastWriteTime(Path.Combine(served, "PM_Artikel.zip"), New Date(zipYear, 1, 1))
        Assert.Equal(expected, plugin.ArticleDataDownloadModified())
    End Sub
End Class

''' <summary>
''' Outside the FtpServer collection, which runs before or after it, so this class can stop its own server.
''' </summary>
Public Class DownloadTestsWithoutServer : Inherits TemporaryDataPath
    <Fact>
    Public Sub UpdateCheckIsNoneWhenTheServerDoesNotAnswer()
        Dim server As New FtpServer
        DownloadTests.Serve(server.Folder, New Date(2100, 1, 1))
        server.Dispose()
        Assert.Equal(EDownloadSpecifier.none, New VelleVel.Plugin().ArticleDataDownloadModified())
    End Sub

    <Fact>
    Public Sub DownloadWithoutServerImportsTheLocalText()
        File.WriteAllText(Path.Combine(Directory.CreateDirectory(Path.Combine(dataPath, "Imports")).FullName, "PM_Artikel.txt"), "Artikel" & vbTab & "Bezeichnung" & vbLf & "0815" & vbTab & "Shampoo 250ml" & vbLf)
        Assert.Equal("0815", New VelleVel.Plugin().DownloadArticleData(EDownloadSpecifier.onlytxt).Single().orderNo)
    End Sub
End Class

Imports VelleVel
Imports Xunit

Public Class RuleTests
    <Fact>
    Public Sub RankingOrderPutsTheSalonAfterEqualValues()
        ' Descending puts Carla's 50 first, then the ties at 30 as Anna, Bert and the salon row
        ' last, with the Nothing entry at the end. Ascending puts Nothing first.
        Dim pairs As New List(Of Pair) From {New Pair("Bert", 30), New Pair("Salon Ø", 30), Nothing, New Pair("Anna", 30), New Pair("Carla", 50)}
        pairs.Sort(New PairComparer(CompareDirection.descending))
        Assert.Equal({"Carla", "Anna", "Bert", "Salon Ø"}, pairs.Take(4).Select(Function(p) p.name))
        Assert.Null(pairs(4))
        pairs.Sort(New PairComparer(CompareDirection.ascending))
        Assert.Null(pairs(0))
        Assert.Equal("Carla", pairs(4).name)
    End Sub

    <Fact>
    Public Sub ColourPartsShortenTheToneOfTheFirstTwoSeries()
        Dim plugin As New Plugin
        plugin.InitPlugin()
        Dim series = pmProducts.getProductSeries()
        Dim tone = pmProducts.getProductTone(series(0), 0)(0)
        ' For series(0) only the tone's first word is kept, while series(3) keeps the whole tone.
        ' An index past the tones gives Nothing, and an unknown series gives an empty result.
        Assert.Equal(series(0) & " " & Split(tone, " ")(0) & " [30 g]", New CPMReceipeColor With {.series = series(0), .tone = tone, .amount = 30, .entity = "g"}.ToString())
        Dim pastel = pmProducts.getProductTone(series(3), 0)(0)
        Assert.Equal(series(3) & " " & pastel & " [30 g]", New CPMReceipeColor With {.series = series(3), .tone = pastel, .amount = 30, .entity = "g"}.ToString())
        Assert.Null(pmProducts.getProductTone(series(0), 99))
        Assert.Empty(pmProducts.getProductTone("unbekannt", "Gold"))
    End Sub
End Class

' Formats one recipe colour part as "series tone [amount entity]", keeping only the first word of
' the tone for the first two listed series.
Imports EvroLor

Friend Class CPMReceipeColor
    Inherits CReceipeColor

    Public Overrides Function ToString() As String
        Dim tone As String = ""
        If series = pmProducts.pmSeries.Item(0).name OrElse series = pmProducts.pmSeries.Item(1).name Then
            tone = Split(Me.tone, " ")(0)
        Else
            tone = Me.tone
        End If
        Return String.Format("{0} {1} [{2} {3}]", series, tone, amount, entity)
    End Function

End Class

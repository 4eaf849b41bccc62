''' <summary>
''' Holds one color part of a formula and formats it as display text.
''' </summary>
Public Class CReceipeColor

    Public Property series As String
    Public Property tone As String
    Public Property amount As Decimal
    Public Property entity As String

    Public Overrides Function ToString() As String

        ' Yields "series tone (amount entity)", e.g. "A 10 (2.5 g)"; amount follows the current
        ' culture's decimal separator.
        Dim res = String.Format("{0} {1} ({2} {3})", _
                    Me.series, _
                    Me.tone, _
                    Me.amount, _
                    Me.entity)

        Return res
    End Function
End Class

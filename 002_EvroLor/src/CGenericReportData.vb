''' <summary>
''' Base for report records: shared date range, free Tag, string-keyed value lookup.
''' </summary>
Public MustInherit Class CGenericReportData

    Public dateFrom As DateTime
    Public dateUntil As DateTime

    Public Tag As Object

    Public MustOverride Function GetValue(ByVal valuename As String) As Object

End Class

' Stand-in for DevExpress XtraReports' label: a text of the report, which the report writes as one line.
Namespace DevExpress.XtraReports.UI
    Public Class XRLabel
        Public Property Text As String
    End Class
End Namespace

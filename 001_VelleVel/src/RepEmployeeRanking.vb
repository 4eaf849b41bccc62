Imports DevExpress.XtraReports.UI

''' <summary>
''' The ranking report: the title, the date span and the four status lists, each under the name the
''' module shows for it, then the ranking table, which is the module's grid rows given as DataSource.
''' </summary>
Public Class RepEmployeeRanking : Inherits XtraReport

    Public Sub New(ByVal platinum As List(Of String), ByVal gold As List(Of String), ByVal silver As List(Of String), ByVal homework As List(Of String), ByVal dateFrom As Date, ByVal dateUntil As Date)
        AddLabel("DravaTro® Mitarbeiter-Ranking Report")
        AddLabel(String.Format("Datum: {0:d} - {1:d}", dateFrom, dateUntil))
        AddStatusList("PLATIN Status", platinum)
        AddStatusList("GOLD Status", gold)
        AddStatusList("SILBER Status", silver)
        AddStatusList("Hausaufgaben Status", homework)
    End Sub

    Private Sub AddStatusList(ByVal caption As String, ByVal names As List(Of String))
        AddLabel(caption)
        For Each name As String In names
            AddLabel(name)
        Next
    End Sub

    Private Sub AddLabel(ByVal text As String)
        Labels.Add(New XRLabel With {.Text = text})
    End Sub
End Class

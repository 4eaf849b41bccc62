' Stand-in for DevExpress XtraReports' report. It lays out no pages: it writes its labels, one line each, then
' the captions and one line per row of its DataSource (a DataTable), through TextExport.
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraReports.UI
    Public Class XtraReport
        Inherits System.ComponentModel.Component

        Public Property DataSource As Object

        ''' <summary>
        ''' The report's texts above the data rows, in the order they are written.
        ''' </summary>
        Public ReadOnly Property Labels As New List(Of XRLabel)

        Public Sub ExportToPdf(ByVal path As String)
            TextExport.WritePdf(path, Lines())
        End Sub

        Public Sub ExportToXls(ByVal path As String)
            TextExport.WriteXls(path, Rows())
        End Sub

        Public Sub ExportToXlsx(ByVal path As String)
            TextExport.WriteXlsx(path, Rows())
        End Sub

        Public Sub ShowPreview()
            TextExport.ShowPreview(Lines())
        End Sub

        ''' <summary>
        ''' A label is a row of one cell; the captions and each data row are rows of one cell per column.
        ''' </summary>
        Private Function Rows() As List(Of String())
            Dim table As DataTable = CType(DataSource, DataTable)
            Dim result As List(Of String()) = (From label In Labels Select {label.Text}).ToList()
            result.Add((From column As DataColumn In table.Columns Select column.Caption).ToArray())
            For Each row As DataRow In table.Rows
                result.Add((From value In row.ItemArray Select Convert.ToString(value)).ToArray())
            Next
            Return result
        End Function

        Private Function Lines() As List(Of String)
            Return (From row In Rows() Select String.Join(vbTab, row)).ToList()
        End Function
    End Class
End Namespace

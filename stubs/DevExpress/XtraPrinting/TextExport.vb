' Stand-in's own helper, not a DevExpress type: the report and grid stand-ins write their text through it as a
' PDF (PDFsharp), as xls and xlsx workbooks (NPOI), and show it in a preview window.
Imports NPOI.SS.UserModel
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace DevExpress.XtraPrinting
    Friend Module TextExport
        Private Const Margin As Double = 40

        Sub New()
            ' The fonts PDFsharp carries in its package, so that no font of the system is needed.
            PdfSharp.Fonts.GlobalFontSettings.FontResolver = New PdfSharp.Snippets.Font.FailsafeFontResolver()
        End Sub

        ''' <summary>
        ''' One line of text per line, on as many A4 pages as needed. A tab starts the next column, and
        ''' each column is as wide as its widest cell.
        ''' </summary>
        Sub WritePdf(path As String, lines As IList(Of String))
            Dim doc As New PdfDocument()
            Dim font As New XFont("Arial", 9)
            Dim page As PdfPage = doc.AddPage()
            Dim gfx As XGraphics = XGraphics.FromPdfPage(page)
            Dim widths As New List(Of Double)
            For Each line As String In lines
                Dim cells As String() = line.Split(ControlChars.Tab)
                For c As Integer = 0 To cells.Length - 2
                    If c = widths.Count Then widths.Add(0)
                    widths(c) = Math.Max(widths(c), gfx.MeasureString(cells(c), font).Width + 12)
                Next
            Next
            Dim y As Double = Margin
            For Each line As String In lines
                If y > page.Height.Point - Margin Then
                    page = doc.AddPage()
                    gfx = XGraphics.FromPdfPage(page)
                    y = Margin
                End If
                Dim x As Double = Margin
                Dim cells As String() = line.Split(ControlChars.Tab)
                For c As Integer = 0 To cells.Length - 1
                    gfx.DrawString(cells(c), font, XBrushes.Black, x, y)
                    If c < widths.Count Then x += widths(c)
                Next
                y += font.GetHeight() * 1.3
            Next
            doc.Save(path)
        End Sub

        Sub WriteXls(path As String, rows As IList(Of String()))
            WriteWorkbook(New NPOI.HSSF.UserModel.HSSFWorkbook(), path, rows)
        End Sub

        Sub WriteXlsx(path As String, rows As IList(Of String()))
            WriteWorkbook(New NPOI.XSSF.UserModel.XSSFWorkbook(), path, rows)
        End Sub

        ''' <summary>
        ''' One sheet, one text cell per string, each column wide enough for its longest text.
        ''' </summary>
        Private Sub WriteWorkbook(book As IWorkbook, path As String, rows As IList(Of String()))
            Dim sheet As ISheet = book.CreateSheet("Report")
            For r As Integer = 0 To rows.Count - 1
                Dim row As IRow = sheet.CreateRow(r)
                For c As Integer = 0 To rows(r).Length - 1
                    row.CreateCell(c).SetCellValue(rows(r)(c))
                    sheet.SetColumnWidth(c, Math.Max(sheet.GetColumnWidth(c), (Len(rows(r)(c)) + 2) * 256))
                Next
            Next
            Using file As New System.IO.FileStream(path, System.IO.FileMode.Create)
                book.Write(file)
            End Using
        End Sub

        ''' <summary>
        ''' A window with the text, read-only; it stays open beside the caller's window.
        ''' </summary>
        Sub ShowPreview(lines As IList(Of String))
            Dim box As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False,
                .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = String.Join(vbCrLf, lines)}
            Dim preview As New Form With {.Text = "Vorschau", .Size = New Size(900, 700)}
            preview.Controls.Add(box)
            preview.Show()
            box.Select(0, 0)
        End Sub
    End Module
End Namespace

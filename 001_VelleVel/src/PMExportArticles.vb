' Writes articles to a delimited text file: a header line, then one line per article whose fields
' come from PMArticleImportData.GetValue for each column name. initexport fills the shared
' colnames list, which StartExport and the overloads without a column list rely on. StartExport
' writes a whole tab-separated file in one call, while exportHeader and exportLine write single
' semicolon-separated lines. Fields whose value is Nothing, or whose lookup throws, are written
' empty.
Imports EvroLor
Public Class PMExportArticles


    ' printfile als CSV

    Private Shared colnames As List(Of String)  ' Liste der Spalten

    Sub New()
    End Sub

    ''' <summary>
    ''' Spaltensuberschriften einsetzen
    ''' </summary>
    Shared Sub initexport()

        ' Each call builds a new list, so calling it again does not append duplicates; the two
        ' "Währung" columns follow VK and UVP.
        colnames = New List(Of String)

        colnames.AddRange(New String() {"Artikel", "Bezeichnung", "Barcode", "EAN", "VK", "Währung", "UVP", "Währung", "Klassifikationspfad", "Klassifikation", "Foto"})

    End Sub

    ''' <summary>
    ''' Spaltensuperscriften in Datei schreiben
    ''' </summary>
    ''' <remarks>_colnames enhält die gewünschten Spalten</remarks>
    Public Shared Sub exportHeader(ByRef wr As System.IO.StreamWriter, _colnames As List(Of String))
        Dim line As String = ""
        Dim isfirst As Boolean = True


        ' Joins the names without a trailing separator: {"Artikel", "EAN", "VK"} gives
        ' "Artikel;EAN;VK", and an empty list writes an empty line.
        For Each col As String In _colnames
            If isfirst Then
                line = col
                isfirst = False
            Else
                line = line + ";" + col
            End If

        Next

        wr.WriteLine(line)
    End Sub

    ''' <summary>
    ''' Spaltensuperscriften in Datei schreiben
    ''' </summary>
    ''' <remarks>Nimmt die Liste colnames</remarks>
    Public Shared Sub exportHeader(ByRef wr As System.IO.StreamWriter)


        ' Needs initexport to run first, because before that colnames is Nothing and the loop in
        ' the other overload fails.
        exportHeader(wr, colnames)

    End Sub


    ''' <summary>
    ''' Eine Zeile in die Datei einsetzen:
    ''' </summary>
    Sub exportLine(ByVal art As PMArticleImportData, ByRef wr As System.IO.StreamWriter, _colnames As List(Of String))
        Dim line As String = ""

        Dim isfirst As Boolean = True
        For Each col As String In _colnames
            Dim val As Object
            Try

                val = art.GetValue(col)
                If val Is Nothing Then
                    val = ""
                End If

                If isfirst Then
                    line = val.ToString
                    isfirst = False
                Else
                    line = line + ";" + val.ToString
                End If

            Catch ex As Exception
                ' Appends only the separator, so later fields keep their positions: if the first
                ' column throws and the next yields "X", the line becomes ";X".
                line = line + IIf(isfirst, "", ";")
                isfirst = False
            End Try
        Next
        wr.WriteLine(line)
    End Sub
    Sub exportLine(ByVal art As PMArticleImportData, ByRef wr As System.IO.StreamWriter)

        exportLine(art, wr, colnames)

    End Sub

    Public Shared Sub StartExport(filename As String, ByVal articles As List(Of CArticleImportData))
        PMArticleImportData.Initialize()

        Dim line As String = ""
        Dim isfirst As Boolean = True

        ' Encoding.Unicode writes UTF-16 with a byte-order mark, and the False argument overwrites
        ' any existing file instead of appending to it.
        Dim outf As New System.IO.StreamWriter(filename, False, System.Text.Encoding.Unicode)
        ' Fields are tab-separated here, unlike the semicolons used by exportHeader and
        ' exportLine.
        Dim delimit As String = vbTab
        initexport()  ' Enthält Spaltensuberschriften

        Dim val As Object
        For Each col As String In colnames
            If isfirst Then
                line = col
                isfirst = False
            Else
                line = line + delimit + col
            End If
        Next
        outf.WriteLine(line)
        line = ""


        ' One instance is reused: Assign is called with each article before its fields are read,
        ' and an empty list leaves a file with only the header.
        Dim art As New PMArticleImportData
        For Each article As CArticleImportData In articles

            isfirst = True

            art.Assign(article)

            For Each col As String In colnames
                ' As in exportLine, a column whose GetValue throws is written empty, so the later
                ' columns keep their positions.
                Try

                    val = art.GetValue(col)
                    If val Is Nothing Then
                        val = ""
                    End If

                    If isfirst Then
                        line = val.ToString
                        isfirst = False
                    Else
                        line = line + delimit + val.ToString
                    End If

                Catch ex As Exception
                    line = line + IIf(isfirst, "", delimit)
                    isfirst = False
                End Try
            Next
            outf.WriteLine(line)
            line = ""
        Next

        outf.Close()
    End Sub

End Class

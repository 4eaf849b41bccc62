' Loads a tab-separated product table into a shared, in-memory tree of series, colors and tone
' strings, and answers lookups against it. Initialize reads every line of a fixed file beside the
' application through ReadTXT and hands the lines to Analyse. For each row, Analyse finds or
' creates a series by name, then a color within it by numeric id, and adds the tone text once. The
' lookup functions only read the shared pmSeries list, so Initialize must run before them; until
' then they find nothing.
Imports System.IO

Public Class CPMSeries
    Public name As String
    Public id As Integer
    ''' <summary>
    ''' Colors appear in file order. Because Analyse keys them by id, ids stay unique within a
    ''' series, but two colors may share a name.
    ''' </summary>
    Public colors As New List(Of CPMColor)

    Public Sub New(_name As String, _id As Integer)
        name = _name
        id = _id
    End Sub

    Public Function GetColor(colid As Integer) As CPMColor
        For Each c As CPMColor In colors
            If (c.id = colid) Then
                Return c
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first color with this name, so a later color sharing that name is never reached
    ''' here.
    ''' </summary>
    Public Function GetColor(colname As String) As CPMColor
        For Each c As CPMColor In colors
            If (c.name = colname) Then
                Return c
            End If
        Next
        Return Nothing
    End Function
End Class

Public Class CPMColor
    Public name As String = ""
    Public id As Integer
    ''' <summary>
    ''' Distinct tone strings in insertion order, kept distinct by Add.
    ''' </summary>
    Public tones As New List(Of String)

    Public Sub New(_name As String, _id As Integer)
        name = _name
        id = _id
    End Sub

    Public Sub Add(value As String)
        If (Not existsInList(value)) Then
            tones.Add(value)
        End If
    End Sub
    ''' <summary>
    ''' When the loop ends without a match, the function falls through to the Boolean default,
    ''' False.
    ''' </summary>
    Private Function existsInList(key As String) As Boolean
        Try

            For Each s As String In tones
                If (s = key) Then
                    Return True
                End If
            Next
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Matches by substring, not equality, and returns the first stored tone containing depth. With
    ''' tones "17/0" then "7/1", depth "7" returns "17/0". Returns an empty string when nothing
    ''' matches.
    ''' </summary>
    Public Function FindToneForDepth(depth As String) As String
        For Each s As String In tones
            If (s.Contains(depth)) Then
                Return s
            End If
        Next
        Return ""
    End Function
End Class

Public Class pmProducts
    ''' <summary>
    ''' Shared across the application; only Analyse fills it, and every lookup reads it.
    ''' </summary>
    Public Shared pmSeries As New List(Of CPMSeries)

    Public Shared Sub Initialize()
        Try
            ' The path is fixed relative to the application's folder, so a missing file surfaces
            ' as the wrapped exception below.
            Dim filename As String = My.Application.Info.DirectoryPath & "\PMData\colorproducts.txt"
            Dim txtFile As FileInfo = New FileInfo(filename)
            Analyse(ReadTXT(txtFile))

        Catch ex As Exception
            Throw New Exception("Fehler bei der Initialisierung des Plugins {0} " & vbCrLf & ex.Message)
        End Try
    End Sub
    Private Shared Sub Analyse(prodlist As List(Of String))
        Dim splitter As String = vbTab
        Try
            ' A row with fewer than five fields, such as a blank line, is skipped. A non-numeric
            ' field 3 ends the loop; rows read before it stay loaded.
            For Each s As String In prodlist

                Dim subs() As String = s.Split(splitter)
                If subs.Length < 5 Then Continue For
                Dim series As CPMSeries
                ' subs(0) is a String, so the name overload is chosen. Rows sharing a name join
                ' one series, which keeps the id from its first row even if later rows give
                ' another.
                If (ItemInSeries(subs(0)) Is Nothing) Then
                    series = New CPMSeries(subs(0), subs(3))
                    pmSeries.Add(series)
                Else
                    series = ItemInSeries(subs(0))
                End If
                ' IIf evaluates both branches, so Val also runs on "."; it returns 0 there rather
                ' than throwing. A dot yields -1, and other text yields its leading number, so
                ' "12b" gives 12 and "b" gives 0.
                Dim colorid As Integer = IIf(subs(4) <> ".", Val(subs(4)), -1)
                Dim color As CPMColor
                ' Colors are matched by id only. A later row with the same id but another name
                ' adds its tone to the color named by the first row.
                If (series.GetColor(colorid) Is Nothing) Then
                    color = New CPMColor(subs(1), colorid)
                    series.colors.Add(color)
                Else
                    color = series.GetColor(colorid)
                End If
                ' A tone already present is skipped by CPMColor.Add.
                color.Add(subs(2))

            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Shared Function ItemInSeries(id As Integer) As CPMSeries
        For Each serie As CPMSeries In pmSeries
            If (serie.id = id) Then
                Return serie
            End If
        Next
        Return Nothing
    End Function
    Private Shared Function ItemInSeries(seriesname As String) As CPMSeries
        For Each serie As CPMSeries In pmSeries
            If (serie.name = seriesname) Then
                Return serie
            End If
        Next
        Return Nothing
    End Function
    Public Shared Function existsInList(l As List(Of String), value As String) As Boolean
        For Each s As String In l
            If (s = value) Then
                Return True
            End If
        Next
        Return False
    End Function
    Public Shared Function findProductSeries(name As String) As CPMSeries
        For Each ser As CPMSeries In pmSeries
            If (name = ser.name) Then
                Return ser
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function getProductSeries() As List(Of String)
        Dim ls As New List(Of String)
        For Each ser As CPMSeries In pmSeries
            ls.Add(ser.name)
        Next
        Return ls
    End Function
    Public Shared Function getProductColor(series As String) As List(Of String)
        Dim ls As New List(Of String)
        Dim el As CPMSeries = ItemInSeries(series)
        If (Not el Is Nothing) Then
            For Each c As CPMColor In el.colors
                ls.Add(c.name)
            Next
        End If
        Return ls
    End Function
    Public Shared Function getProductTone(series As String, col As Integer) As List(Of String)
        ' Returns the color's own tones list rather than a new one, so a caller's changes alter
        ' the loaded data. The result is Nothing when the series or color is missing, unlike the
        ' String overload.
        Dim ls As List(Of String) = Nothing
        Dim el As CPMSeries = ItemInSeries(series)
        If (Not el Is Nothing) Then
            Dim c As CPMColor = el.GetColor(col)
            If (Not c Is Nothing) Then
                ls = c.tones
            End If
        End If
        Return ls
    End Function
    Public Shared Function getProductTone(series As String, col As String) As List(Of String)
        ' Builds a fresh list, empty when nothing matches, and gathers tones from every color with
        ' this name, so same-named colors with different ids are merged here.
        Dim ls As New List(Of String)
        Dim el As CPMSeries = ItemInSeries(series)
        If (Not el Is Nothing) Then
            For Each c As CPMColor In el.colors
                If (Not c Is Nothing) Then
                    If (c.name = col) Then
                        For Each s As String In c.tones
                            ls.Add(s)
                        Next
                    End If
                End If
            Next
        End If
        Return ls
    End Function
    Friend Shared Function ReadTXT(fi As FileInfo) As List(Of String)
        Dim file As System.IO.StreamReader
        file = New System.IO.StreamReader(fi.FullName, System.Text.Encoding.Default)
        Dim s As New List(Of String)
        ' Blank lines are kept; Analyse skips them.
        While (file.Peek() > -1)
            Dim line As String = file.ReadLine()
            s.Add(line)
        End While
        file.Close()
        Return s
    End Function
End Class

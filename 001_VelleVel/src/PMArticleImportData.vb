''' <summary>
''' Maps the columns of an article list onto the base import record. The importer calls SetValue
''' once per column, and SetValue splits the description into name and unit, cleans prices, copies
''' photos into the product image folder and builds group names from a shared classification table.
''' GetValue reads the fields back by the same German or English keys. Initialize must run before
''' rows are parsed, because the group names and the "klassifikation" lookup read that table.
''' Columns depend on earlier ones in the same row: the description must come before the
''' classification path and before "klassifikation".
''' </summary>
Public Class PMArticleImportData
    Inherits EvroLor.CArticleImportData

    Public Enum EArticleType
        sale = 1
        cabinet = 2
        transitItem = 3
        sample = 4
    End Enum

    Private PMEntity As String

    ''' <summary>
    ''' Shared by all instances and filled from tab-separated "key&lt;TAB&gt;text" lines. The first
    ''' occurrence of a key wins and later duplicates are ignored. Initialize clears it, so each
    ''' reload holds only the chosen file's keys.
    ''' </summary>
    Private Shared classiDict As Dictionary(Of String, String) = New Dictionary(Of String, String)

    ''' <summary>
    ''' Raw description, unit included, kept by the "bezeichnung" column so that the later
    ''' "klassifikation" column can derive the unit from it.
    ''' </summary>
    Private storedArticleNameForEntityCalculation As String
    Public Sub New()
        clear()
        manufacturer = "DravaTro®"
        distributor = "Beispiel Vertrieb GmbH"
        storedArticleNameForEntityCalculation = ""
    End Sub

    Public Shared Sub Initialize()
        Dim filename As String = String.Format("{0}\PMData\articleclassification.txt", My.Application.Info.DirectoryPath)
        Dim defaultFilename As String = String.Format("{0}\Imports\articleclassification.txt", EvroLor.CApplicationPaths.CommonAppDataPath)

        Dim fiDefault As IO.FileInfo = New IO.FileInfo(defaultFilename)
        Dim fi As IO.FileInfo = New IO.FileInfo(filename)
        Dim classilist As List(Of String)
        ' The file created later wins. FileInfo reports the earliest possible time for a missing
        ' file, so a file that exists wins over one that does not.
        If fiDefault.CreationTime < fi.CreationTime Then
            classilist = ReadTXT(fi)
        Else
            classilist = ReadTXT(fiDefault)
        End If
        classiDict.Clear()
        InitClassification(classilist)
        classilist.Clear()
    End Sub

    ''' <summary>
    ''' articletype and the stored description are not copied, so this record's type and unit
    ''' derivation keep their own values.
    ''' </summary>
    Public Overloads Sub Assign(art As EvroLor.CArticleImportData)
        With art
            Me.ean = .ean
            Me.orderNo = .orderNo
            Me.bnc = .bnc
            Me.name = .name
            Me.manufacturer = .manufacturer
            Me.distributor = .distributor
            Me.entity = .entity
            Me.pricePurchase = .pricePurchase
            Me.price = .price
            Me.groupname = .groupname
            Me.vat = .vat
            Me.photo = .photo
            Me.classification = .classification
        End With

    End Sub

    Friend Shared Function ReadTXT(fi As IO.FileInfo) As List(Of String)
        ' Encoding.Default is the system ANSI code page on .NET Framework, so the file is read in
        ' that code page. Every line is kept, including empty ones.
        Dim reader As New IO.StreamReader(fi.FullName, System.Text.Encoding.Default)
        Dim list As List(Of String) = New List(Of String)
        While reader.Peek > -1
            Dim line As String = reader.ReadLine
            list.Add(line)
        End While
        reader.Close()
        Return list
    End Function


    Public Overrides Function GetValue(ByVal fieldName As String) As Object
        ' Keys are compared lower-cased, so "Artikel" and "ARTIKEL" reach the same case. Unknown
        ' keys return Nothing.
        Select Case fieldName.ToLower
            Case "artikel"
                Return orderNo
            Case "bezeichnung"
                'Name = Bezeichnung + Entity
                If entity.Contains("ml") OrElse entity.Contains("g") OrElse entity.Contains("Gallone") Then
                    ' Example: name "Pflege" with entity "250ml" returns "Pflege 250ml", and with
                    ' "Stck" only "Pflege". This rejoins what SetName and SetEntity split apart.
                    Return name & " " & entity
                Else
                    Return name
                End If
            Case "vk"
                Return Me.pricePurchase
            Case "uvp"
                Return Me.price
            Case "barcode"
                Return bnc
            Case "währung", "currency"
                Return "€"
            Case "mwst_satz", "vat"
                Return Me.vat
            Case "ean"
                Return ean
            Case "foto", "photo"
                Return photo
            Case "klassifikationspfad", "classification"
                Return classification
            Case "klassifikation"
                ' Nothing when the classification path is not in the table.
                Return If(classiDict.ContainsKey(classification), classiDict(classification), Nothing)
            Case Else
                Return Nothing

        End Select
    End Function

    Public Overrides Sub SetValue(ByVal fieldName As String, ByVal value As Object, Optional ByVal onlyCheck As Boolean = False)
        ' Only the cases that set field pass the value on to the base SetValue. The others write
        ' members directly or ignore the column.
        Dim field As String = ""
        Select Case fieldName.ToLower
            Case "artikel"

                field = "orderno"
                ' An article number marks the row as a sale item, and a missing price may later
                ' turn it into a cabinet item.
                articletype = EArticleType.sale
            Case "artikelintern"
                ' "artikelintern" fills ean only, while "ean" fills both ean and the barcode.
                ean = value
            Case "barcode"
                bnc = value
            Case "ean"
                ean = value
                bnc = value
            Case "bezeichnung"
                Dim strValue As String = value.ToString

                storedArticleNameForEntityCalculation = value
                SetName(strValue)

                ' Contains is case-sensitive, so "Sample" or "Muster" in the description does not
                ' mark a sample.
                If strValue.Contains("sample") OrElse strValue.Contains("muster") Then
                    articletype = EArticleType.sample
                    SetGroupname("Qualitätsmuster")
                End If
            ' Manufacturer and supplier columns are ignored, so the constructor's values stay.
            Case "hersteller"
            Case "lieferant"
            Case "vk"
                field = "purchaseprice"
            Case "uvp", "preis", "messepreis"
                field = "retailprice"
                vat = 2

                ' value is an Object and this call binds late, which works for the string cells
                ' the importer passes. Only the last character is dropped: "12,50€" becomes
                ' "12,50".
                If value.contains("€") Then
                    value = value.ToString
                    value = Left(value, value.ToString.Length - 1)
                End If
                ' IsNumeric and CDec read the price by the current culture, so "0,50" is 0,50.
                If IsNumeric(value) AndAlso CDec(value) > 0 Then
                    value = CDec(value)
                Else
                    ' An empty, non-numeric, zero or negative price stores 0 and turns the row
                    ' into a cabinet item; sample rows keep their type.
                    value = CDbl(0)
                    If Not articletype = EArticleType.sample Then
                        articletype = EArticleType.cabinet
                    End If

                End If

            Case "klassifikationspfad"
                ' Sample rows already carry their group from the description. Exiting here keeps
                ' that group, and the classification field is not passed on either.
                If groupname = "Qualitätsmuster" Then Exit Select

                SetGroupname(value)

                field = "classification"

            Case "klassifikation"
                ' The unit comes from the stored description, not from this column's value, so the
                ' description column must come earlier in the file.
                SetEntity(storedArticleNameForEntityCalculation)
            Case "foto", "photo"
                If Not value Is Nothing Then FindFoto(value)

        End Select
        If Not field = "" Then
            MyBase.SetValue(field, value, onlyCheck)
        End If

    End Sub


    Private Sub FindFoto(fname As String)
        Dim targetpath As String = EvroLor.CApplicationPaths.ImageDirectory + "\Product"
        Dim imagepath As String = EvroLor.CApplicationPaths.CommonAppDataPath + "\Imports"
        ' Both checks run before any file access, so a name such as "..\x.jpg" can neither be
        ' searched outside the import folder nor written outside the product folder.
        If Not IsInsideFolder(targetpath, targetpath + "\" + fname) OrElse Not IsInsideFolder(imagepath, imagepath + "\" + fname) Then
            photo = ""
            Exit Sub
        End If
        Dim filefound As String = FindFile(imagepath, fname)

        If Not filefound = "" Then
            Dim targetfile As String = targetpath + "\" + fname

            If System.IO.File.Exists(targetfile) Then
                Dim fi As System.IO.FileInfo = New System.IO.FileInfo(filefound)
                Dim fi2 As System.IO.FileInfo = New System.IO.FileInfo(targetfile)
                ' An existing picture is replaced only when the sizes differ and the source is
                ' newer. Equal sizes count as the same picture, and photo is set either way.
                If fi.Length <> fi2.Length Then
                    If fi.LastWriteTime > fi2.LastWriteTime Then
                        System.IO.File.Copy(filefound, targetfile, True)
                    End If
                End If
                photo = fname
            Else
                System.IO.File.Copy(filefound, targetfile)
                photo = fname
            End If

        Else
            photo = ""
        End If

    End Sub

    ''' <summary>
    ''' The trailing separator stops "C:\Img2" from counting as inside "C:\Img". Paths that cannot
    ''' be resolved return False.
    ''' </summary>
    Private Shared Function IsInsideFolder(baseFolder As String, candidate As String) As Boolean
        Try
            Dim basePath As String = System.IO.Path.GetFullPath(baseFolder).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            ' GetFullPath resolves ".." segments, so the comparison uses the candidate's real
            ' location.
            Dim fullPath As String = System.IO.Path.GetFullPath(candidate)
            Return fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Depth-first search: a match in the current folder wins over its subfolders, and the first
    ''' subfolder that yields a match ends the loop. An empty string means not found, and subfolders
    ''' are visited in the order Directory.GetDirectories returns them.
    ''' </summary>
    Private Function FindFile(startPath As String, fileName As String) As String
        Dim foundfile As String = ""
        If System.IO.File.Exists(startPath + "\" + fileName) Then
            foundfile = startPath + "\" + fileName
        Else
            For Each d In System.IO.Directory.GetDirectories(startPath)
                foundfile = FindFile(d, fileName)
                If Not foundfile = "" Then Exit For
            Next
        End If

        Return foundfile
    End Function

    Private Sub SetEntity(pmname As String)

        ' The last space-separated word becomes the unit when it contains "ml" or "Gallone", or
        ' ends in "g" with a positive leading number. Example: "Farbe Rot 60g" gives "60g", while
        ' "Farbe Rot Gold" gives "Stck" because Val("Gold") is 0.
        Dim list() As String = Split(pmname, " ")
        Dim lastToken As String = list(list.Length - 1)
        If lastToken.Contains("ml") OrElse (Right(lastToken, 1) = "g" AndAlso Val(lastToken) > 0) OrElse lastToken.Contains("Gallone") Then

            entity = lastToken
        Else
            entity = "Stck"
        End If

    End Sub


    Private Sub SetName(pmname As String)

        Dim list() As String = Split(pmname, " ")
        Dim lastToken As String = list(list.Length - 1)
        ' This is the same unit test as in SetEntity, so the name drops exactly the word that
        ' SetEntity takes as the unit, together with its preceding space.
        If lastToken.Contains("ml") OrElse (Right(lastToken, 1) = "g" AndAlso Val(lastToken) > 0) OrElse lastToken.Contains("Gallone") Then

            ' Math.Max stops a lone unit such as "100ml" from giving a length of -1. The name is
            ' then empty.
            name = pmname.Substring(0, Math.Max(0, pmname.Length - lastToken.Length - 1))
        Else
            name = pmname
        End If

    End Sub

    Private Sub SetEntityOld(classification As String)
        If name = classification Then
            entity = "1 Stck"  'first letter must be a number
        Else
            entity = name.Substring(classification.Length)
        End If
    End Sub
    Private Sub SetGroupname(value As String)
        ' Example: path "12-3" with table entries "12" as "Haar" and "12-3" as "Pflege" gives
        ' "Haar Pflege". A missing key throws inside the Try and leaves the default group set on
        ' the next line.
        Dim strArray() As String = Split(value, "-")
        Me.groupname = "DravaTro®"
        Try
            If strArray.Length > 1 Then
                groupname = classiDict(strArray(0)) & " " & classiDict(strArray(0) & "-" & strArray(1))
                ' Past 50 characters, either a second segment containing the brand text or the
                ' default name plus the subgroup text is used, and the result is cut to 50
                ' characters with Mid.
                If groupname.Length > 50 Then
                    If strArray(1).Contains("DravaTro") Then
                        groupname = strArray(1)
                    Else
                        groupname = "DravaTro® " & classiDict(strArray(0) & "-" & strArray(1))
                    End If

                    groupname = Mid(groupname, 1, 50)
                End If
            ElseIf value <> "DravaTro®" Then
                groupname = value
            End If
        Catch ex As Exception
            Me.groupname = "DravaTro®"
        End Try

    End Sub

    Private Shared Sub InitClassification(cl As List(Of String))
        Dim separator As String = vbTab
        ' Lines must split into exactly two tab-separated parts, so blank lines or lines with
        ' extra tabs are skipped. Any exception ends loading quietly and keeps the keys added so
        ' far.
        Try
            If cl.Count > 0 Then

                For Each line As String In cl
                    Dim strArray() As String = Split(line, separator)
                    If strArray.Length = 2 Then
                        If Not classiDict.ContainsKey(strArray(0)) Then
                            classiDict.Add(strArray(0), strArray(1))
                        End If

                    End If
                Next

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class

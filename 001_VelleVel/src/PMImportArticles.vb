' Fetches an article list from an FTP server, unpacks it when it is a zip archive, and parses the
' delimited text into PMArticleImportData records. DownloadArticleData downloads and then hands
' the text file to ImportArticleData, which reads the lines through ImportArticles and ReadCSV.
' ImportArticleData feeds each cell to SetValue under its column header. CheckArticleDownloadFiles
' compares the local list's creation time with the remote modification time to tell whether a
' download is worthwhile. The shared classification table is reloaded through
' PMArticleImportData.Initialize before any row is parsed.
#Region "Imports"

Imports System.Windows.Forms
Imports System.IO
Imports EvroLor
#End Region

Public Class PMImportArticles


    Public Shared Function DownloadArticleData(articlelist As String, Optional articlegroup As String = "") As List(Of CArticleImportData)
        Dim data As List(Of CArticleImportData)
        Dim folderpath As String = CApplicationPaths.CommonAppDataPath & "\Imports\"
        Dim articleFilename As String = folderpath & articlelist
        ' The text file is named after the list with ".zip" replaced, so an archive must contain a
        ' text file with the same base name. A plain ".txt" list maps to itself.
        Dim textFilename As String = folderpath & articlelist.Replace(".zip", ".txt")

        Dim user As String = "FTP_USER"
        Dim pw As String = "FTP_PASSWORD"
        Dim server As String = "ftp.distributor.example"
        Dim ftp As CFtp = New CFtp(server, user, pw, "")  'ftp access


        ' When the connection fails, nothing is downloaded and the text file already in the import
        ' folder is parsed instead.
        If ftp.connect() Then
            If File.Exists(articleFilename) Then File.Delete(articleFilename)
            If Not articlegroup = "" Then
                ' The group file is fetched first, and a failure here returns Nothing before the
                ' article list is tried.
                If Not ftp.Download(articlegroup, "") Then
                    MsgBox("Der Download der Warengruppendaten konnte nicht durchgeführt werden Grund: " & vbCrLf & ftp.errMessage)
                    ftp.disconnect(False)
                    Return Nothing
                End If
            End If

            If Not ftp.Download(articlelist, "") Then
                MsgBox("Der Download der Artikeldaten konnte nicht durchgeführt werden Grund: " & vbCrLf & ftp.errMessage)
                ftp.disconnect(False)
                Return Nothing
            End If
            If articlelist.EndsWith(".zip") Then
                Using zip As ZipArchive = ZipFile.OpenRead(articleFilename)
                    ' Written anew, not extracted with the entry's older time: the update check compares the text file's time.
                    For Each entry As ZipArchiveEntry In zip.Entries
                        ' Entries with an empty Name are folder entries and are skipped. Files are
                        ' written flat into the import folder, so same-named files from different
                        ' archive folders overwrite each other.
                        If entry.Name <> "" Then File.WriteAllBytes(folderpath & entry.Name, New BinaryReader(entry.Open()).ReadBytes(CInt(entry.Length)))
                    Next
                End Using
            End If


            ftp.disconnect(False)
        End If

        ' Nothing is returned only after a failed download. Otherwise the caller gets
        ' ImportArticleData's list, which is empty when the text file is missing.
        data = ImportArticleData(textFilename)

        Return data
    End Function

    Public Shared Function CheckArticleDownloadFiles(articlelist As String) As Boolean
        Dim updateAvailable As Boolean = False

        Try
            Dim filename As String = String.Format("{0}\PMData\PM_Artikel.txt", My.Application.Info.DirectoryPath)
            Dim defaultFilename As String = String.Format("{0}\Imports\PM_Artikel.txt", CApplicationPaths.CommonAppDataPath)
            Dim creationTime As DateTime
            Dim modifiedTime As DateTime
            ' The copy in the application folder takes precedence, and the shared Imports copy is
            ' used only when that one does not exist.
            Dim fiDefault As IO.FileInfo = New IO.FileInfo(filename)

            If Not fiDefault.Exists Then
                fiDefault = New IO.FileInfo(defaultFilename)
            End If

            ' When neither file exists, creationTime stays DateTime.MinValue, and any known remote
            ' date then counts as an update.
            If fiDefault.Exists Then
                creationTime = fiDefault.CreationTime
            End If


            Dim user As String = "FTP_USER"
            Dim pw As String = "FTP_PASSWORD"
            Dim server As String = "ftp.distributor.example"

            Dim ftp As CFtp = New CFtp(server, user, pw, "")  'ftp access

            If Not ftp Is Nothing Then
                modifiedTime = ftp.ModificationDate(articlelist, "")

                ' A MinValue from the server counts as no date, so no update is reported. Example:
                ' a local copy created an hour before the remote file last changed gives True, and
                ' one created after that change gives False.
                If Not modifiedTime.Equals(DateTime.MinValue) Then
                    If creationTime.Equals(DateTime.MinValue) OrElse creationTime < modifiedTime Then
                        updateAvailable = True
                    End If
                End If


            End If
        Catch ex As Exception
            ' Any failure is shown to the user and reported as no update.
            MsgBox("Fehler beim Remotezugriff. Ursache: " & ex.Message)
            Return False
        End Try

        Return updateAvailable
    End Function


    Public Shared Function ImportArticleData(Optional filepath As String = "") As List(Of CArticleImportData)

        Dim data As New List(Of CArticleImportData)
        Dim PMArtikel As PMArticleImportData
        Const separator As String = vbTab
        Dim splitter As String = ";"
        Dim fields() As String = Nothing
        Dim headers() As String = Nothing
        Dim index As Integer = 0
        Dim k As Integer = 0
        Dim importlist As List(Of String)
        Dim progress As CGlobalProgress

        'artikel filter
        If filepath = "" Then filepath = ChooseFile()
        ' An empty path means the dialog was cancelled or failed, and the empty list is returned.
        If Not filepath = "" Then
            importlist = ImportArticles(filepath)

            If Not importlist Is Nothing AndAlso importlist.Count > 0 Then
                ' The classification table is reloaded before any row is parsed, because SetValue
                ' builds group names from it.
                PMArticleImportData.Initialize()
                ' A tab in the header selects tab for the header and the data rows. Otherwise both
                ' are split on ";".
                If importlist(0).Contains(separator) Then
                    splitter = separator
                End If
                ' The header's names decide which SetValue case each column reaches.
                headers = Split(importlist(0), splitter)
                progress = CGlobalProgress.Progress
                progress.InitProgressBar(importlist.Count)
                progress.SetComment("Lese Artikel")


                For Each article As String In importlist
                    ' Index 0 is the header row. It is not parsed but still counts toward the
                    ' progress bar, which was sized to all lines.
                    If index > 0 Then


                        fields = Split(article, splitter)
                        PMArtikel = New PMArticleImportData
                        k = 0
                        ' Columns are matched by position, so header k receives field k. A row
                        ' shorter than the header leaves its trailing columns unset, and extra
                        ' fields are ignored.
                        For Each header As String In headers
                            Try


                                If (k + 1) <= fields.Length Then
                                    PMArtikel.SetValue(header.Trim(" "c), fields(k))
                                    k += 1
                                End If
                            Catch ex As Exception

                            End Try

                        Next
                        ' Every data row is added, even when all of its cells failed.
                        data.Add(PMArtikel)
                    End If


                    index += 1
                    progress.SetProgress(index)

                Next
                progress.SetComment("")
                progress.HideProgressBar()

            End If


        End If
        Return data
    End Function

    Friend Shared Function ImportArticles(importfile As String) As List(Of String)
        Dim list As List(Of String) = Nothing
        Try
            ' Nothing, not an empty list, is returned for an empty path, a missing file or a read
            ' error, so the caller checks for both.
            If Not importfile = String.Empty AndAlso System.IO.File.Exists(importfile) Then
                list = ReadCSV(New FileInfo(importfile))
            End If
        Catch e As Exception
            MsgBox("Es ist ein Fehler aufgetreten. " & vbCr & e.Message, , "Import")
        End Try
        Return list
    End Function

    Friend Shared Function ReadCSV(fi As FileInfo) As List(Of String)
        Dim reader As New StreamReader(fi.FullName, System.Text.Encoding.Default)
        Dim list As List(Of String) = New List(Of String)
        While reader.Peek > -1
            Dim line As String = reader.ReadLine
            list.Add(line)
        End While
        reader.Close()
        Return list
    End Function

    Public Shared Function ChooseFile() As String
        Dim filename As String = ""
        Dim dlg As OpenFileDialog = New OpenFileDialog()
        Try
            With dlg
                .DefaultExt = "csv"
                .InitialDirectory = CApplicationPaths.CommonAppDataPath & "\Imports"
                ' The folder is created so that the dialog opens in the import folder on first
                ' use.
                If Not IO.Directory.Exists(.InitialDirectory) Then
                    IO.Directory.CreateDirectory(.InitialDirectory)
                End If

                .Filter = "Textdateien (*.txt;*.csv)|*.txt;*.csv"
                .FilterIndex = 1
                .RestoreDirectory = True
                .FileName = ""
                ' Cancel, or any exception from the dialog, leaves the returned name empty.
                If .ShowDialog() = DialogResult.OK Then
                    filename = .FileName
                End If
            End With

        Catch ex As Exception

        End Try

        Return filename
    End Function


End Class

Imports EvroLor

''' <summary>
''' Where a report module exports to: the default path in the export folder, named after the module
''' and its date span in the short date format of the current culture, and the save dialog that
''' suggests it.
''' </summary>
Friend Module ReportExportPath

    Function DefaultExportPath(ByVal statisticModule As IStatisticModule, ByVal extension As String) As String
        Return String.Format("{0}{3} {1:d}-{2:d}.{4}", CApplicationPaths.ExportDirectory, statisticModule.DateFrom, statisticModule.DateUntil, statisticModule.ModuleName, extension)
    End Function

    ''' <summary>
    ''' The path the user chose, or Nothing when the dialog was cancelled.
    ''' </summary>
    Function AskExportPath(ByVal statisticModule As IStatisticModule, ByVal extension As String, ByVal filter As String, ByVal filterIndex As Integer) As String
        Using dialog As New SaveFileDialog
            With dialog
                .DefaultExt = extension
                .InitialDirectory = CApplicationPaths.ExportDirectory
                .Filter = filter
                .FileName = New IO.FileInfo(DefaultExportPath(statisticModule, extension)).Name
                .FilterIndex = filterIndex
                .RestoreDirectory = True
                If .ShowDialog() = DialogResult.OK Then
                    Return .FileName
                End If
            End With
        End Using
        Return Nothing
    End Function
End Module

Imports EvroLor

''' <summary>
''' While a test of a derived class runs, CommonAppDataPath is a new temporary folder, deleted after.
''' </summary>
Public MustInherit Class TemporaryDataPath : Implements IDisposable
    Private ReadOnly defaultPath As String = CApplicationPaths.CommonAppDataPath
    Protected ReadOnly dataPath As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString())).FullName

    Public Sub New()
        CApplicationPaths.CommonAppDataPath = dataPath
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CApplicationPaths.CommonAppDataPath = defaultPath
        IO.Directory.Delete(dataPath, True)
    End Sub
End Class

''' <summary>
''' The program's data folders. Each folder is created when it is asked for, so callers can copy and
''' write into it at once.
''' </summary>
Public Class CApplicationPaths
    Private Shared _commonAppDataPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "calrodex")

    ''' <summary>
    ''' The program sets this where its data lives elsewhere.
    ''' </summary>
    Public Shared Property CommonAppDataPath() As String
        Get
            IO.Directory.CreateDirectory(_commonAppDataPath)
            Return _commonAppDataPath
        End Get
        Set(ByVal value As String)
            _commonAppDataPath = value
        End Set
    End Property

    ''' <summary>
    ''' Product photos go into its Product folder.
    ''' </summary>
    Public Shared ReadOnly Property ImageDirectory() As String
        Get
            IO.Directory.CreateDirectory(CommonAppDataPath & "\Images\Product")
            Return CommonAppDataPath & "\Images"
        End Get
    End Property

    ''' <summary>
    ''' Ends with a separator, so a file name can follow it directly.
    ''' </summary>
    Public Shared ReadOnly Property ExportDirectory() As String
        Get
            IO.Directory.CreateDirectory(CommonAppDataPath & "\Export")
            Return CommonAppDataPath & "\Export\"
        End Get
    End Property
End Class

''' <summary>
''' FTP access to one server: connect, download into localDirectory, ask a file's modification date.
''' </summary>
Public Class CFtp

    Protected ftp As New Chilkat.Ftp2
    Protected connected As Boolean = False
    Protected localDirectory As String

    ''' <summary>
    ''' The last error of connect or Download.
    ''' </summary>
    Public errMessage As String = ""

    ''' <summary>
    ''' An empty localdirectory means the Imports folder under CommonAppDataPath; it is created.
    ''' </summary>
    Public Sub New(ByVal hostname As String, ByVal user As String, ByVal pwd As String, ByVal localdirectory As String)
        ftp.Hostname = hostname
        ftp.Username = user
        ftp.Password = pwd
        If localdirectory = "" Then localdirectory = CApplicationPaths.CommonAppDataPath & "\Imports"
        IO.Directory.CreateDirectory(localdirectory)
        Me.localDirectory = localdirectory

    End Sub

    Public Function connect() As Boolean
        connected = ftp.Connect()
        If Not connected Then errMessage = ftp.LastErrorText
        Return connected
    End Function

    ''' <summary>
    ''' abortTransfer also stops a running asynchronous download.
    ''' </summary>
    Public Sub disconnect(ByVal abortTransfer As Boolean)
        If abortTransfer Then ftp.AsyncAbort()
        ftp.Disconnect()
        connected = False
    End Sub

    ''' <summary>
    ''' Downloads into localDirectory under the same name, replacing a file there. An empty
    ''' remotepath keeps the current remote directory.
    ''' </summary>
    Public Function Download(ByVal filename As String, ByVal remotepath As String) As Boolean
        Download = connected AndAlso (remotepath = "" OrElse ftp.ChangeRemoteDir(remotepath)) AndAlso ftp.GetFile(filename, String.Format("{0}\{1}", localDirectory, filename))
        If Not Download Then errMessage = If(connected, ftp.LastErrorText, "Not connected")
    End Function

    ''' <summary>
    ''' Connects first where needed. Date.MinValue when the date is unknown or the server doesn't answer.
    ''' </summary>
    Public Function ModificationDate(ByVal filename As String, ByVal remotepath As String) As Date
        ModificationDate = Date.MinValue
        If connected OrElse connect() Then
            If remotepath = "" OrElse ftp.ChangeRemoteDir(remotepath) Then
                ModificationDate = ftp.GetLastModifiedTime(filename)
            End If
        End If
    End Function

End Class

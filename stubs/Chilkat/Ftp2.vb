' Stand-in for Chilkat's FTP component (Chilkat.Ftp2): real FTP over System.Net's FtpWebRequest.
Namespace Chilkat
    ''' <summary>
    ''' Each command is its own request, so Connect only checks that the server lets the user in,
    ''' and the remote directory is kept here.
    ''' </summary>
    Public Class Ftp2
        Public Property Hostname As String
        Public Property Username As String
        Public Property Password As String
        Public Property LastErrorText As String = ""
        Public ReadOnly Property AsyncFinished As Boolean = True
        Public ReadOnly Property AsyncSuccess As Boolean

        Private remoteDir As String = ""
        Private bytesReceived As Long
        Private started As Date
        Private abortRequested As Boolean

        Public ReadOnly Property AsyncBytesReceived As UInteger
            Get
                Return CUInt(bytesReceived)
            End Get
        End Property

        ''' <summary>
        ''' Bytes per second of the running or last download.
        ''' </summary>
        Public ReadOnly Property DownloadRate As Integer
            Get
                Return CInt(bytesReceived / Math.Max(0.001, (Date.Now - started).TotalSeconds))
            End Get
        End Property

        Public Function Connect() As Boolean
            Return Run(Net.WebRequestMethods.Ftp.PrintWorkingDirectory, "")
        End Function

        Public Sub Disconnect()
            remoteDir = ""
        End Sub

        ''' <summary>
        ''' A path relative to the current remote directory; False when the server can't list it.
        ''' </summary>
        Public Function ChangeRemoteDir(ByVal dir As String) As Boolean
            Dim previous As String = remoteDir
            remoteDir &= dir.Trim("/"c) & "/"
            Dim listed As Boolean = Run(Net.WebRequestMethods.Ftp.ListDirectory, "")
            If Not listed Then remoteDir = previous
            Return listed
        End Function

        ''' <summary>
        ''' The remote file's modification time in local time; Date.MinValue when the server doesn't tell it.
        ''' </summary>
        Public Function GetLastModifiedTime(ByVal remoteName As String) As Date
            Dim modified As Date = Date.MinValue
            Run(Net.WebRequestMethods.Ftp.GetDateTimestamp, remoteName, Sub(response) modified = response.LastModified)
            Return modified
        End Function

        ''' <summary>
        ''' Downloads and waits; a local file of the same name is replaced.
        ''' </summary>
        Public Function GetFile(ByVal remoteName As String, ByVal localPath As String) As Boolean
            StartTransfer()
            Return Transfer(remoteName, localPath)
        End Function

        ''' <summary>
        ''' Starts the download in the background; AsyncFinished tells when it has ended.
        ''' </summary>
        Public Function AsyncGetFileStart(ByVal remoteName As String, ByVal localPath As String) As Boolean
            StartTransfer()
            _AsyncFinished = False
            _AsyncSuccess = False
            Dim worker As New Threading.Thread(Sub()
                                                   _AsyncSuccess = Transfer(remoteName, localPath)
                                                   _AsyncFinished = True
                                               End Sub)
            worker.IsBackground = True
            worker.Start()
            Return True
        End Function

        ''' <summary>
        ''' Stops a running background download; it then ends without success.
        ''' </summary>
        Public Sub AsyncAbort()
            abortRequested = True
        End Sub

        ''' <summary>
        ''' Resets the transfer's state on the caller's thread, so an abort right after the start counts.
        ''' </summary>
        Private Sub StartTransfer()
            bytesReceived = 0
            started = Date.Now
            abortRequested = False
        End Sub

        Private Function Transfer(ByVal remoteName As String, ByVal localPath As String) As Boolean
            Return Run(Net.WebRequestMethods.Ftp.DownloadFile, remoteName, Sub(response) Receive(response, localPath))
        End Function

        Private Sub Receive(ByVal response As Net.FtpWebResponse, ByVal localPath As String)
            Using source As IO.Stream = response.GetResponseStream(), target As IO.FileStream = IO.File.Create(localPath)
                Dim buffer(65535) As Byte
                Dim count As Integer = source.Read(buffer, 0, buffer.Length)
                While count > 0 AndAlso Not abortRequested
                    target.Write(buffer, 0, count)
                    bytesReceived += count
                    count = source.Read(buffer, 0, buffer.Length)
                End While
            End Using
            If abortRequested Then Throw New OperationCanceledException("Download aborted")
        End Sub

        ''' <summary>
        ''' Sends one command; False with LastErrorText when it fails.
        ''' </summary>
        Private Function Run(ByVal method As String, ByVal remoteName As String, Optional ByVal use As Action(Of Net.FtpWebResponse) = Nothing) As Boolean
            Return Attempt(Sub()
                               Dim request As Net.FtpWebRequest = CType(Net.WebRequest.Create("ftp://" & Hostname & "/" & remoteDir & remoteName), Net.FtpWebRequest)
                               request.Method = method
                               request.Credentials = New Net.NetworkCredential(Username, Password)
                               request.KeepAlive = False
                               Using response As Net.FtpWebResponse = CType(request.GetResponse(), Net.FtpWebResponse)
                                   If use IsNot Nothing Then use(response)
                               End Using
                           End Sub, LastErrorText)
        End Function
    End Class
End Namespace

''' <summary>
''' Adds a background download on top of CFtp, using the ftp object, connection flag and local
''' directory that the base class holds. Download switches to the remote directory when one is
''' given, then starts the transfer and returns at once. Callers poll AsyncFinished, BytesReceived
''' and DownloadTransferRate, then read DownloadSuccess. AbortDownload stops a running transfer.
''' </summary>
Public Class CFtpAsync : Inherits CFtp

    Public Sub New(ByVal hostname As String, ByVal user As String, ByVal pwd As String)
        MyBase.New(hostname, user, pwd, "")

    End Sub

    Public ReadOnly Property AsyncFinished As Boolean
        Get
            Return ftp.AsyncFinished
        End Get
    End Property

    Public ReadOnly Property DownloadTransferRate As Integer
        Get
            Return ftp.DownloadRate
        End Get
    End Property

    Public ReadOnly Property BytesReceived() As UInteger
        Get
            Return ftp.AsyncBytesReceived
        End Get
    End Property

    Public ReadOnly Property DownloadSuccess() As Boolean
        Get
            Return ftp.AsyncSuccess
        End Get
    End Property


    Public Function Download(ByVal filename As String, Optional ByVal remotepath As String = "") As Boolean
        ' Stays False with no message when not connected; a failed directory change or start shows
        ' the FTP error text in a message box.
        Download = False
        Try
            If connected Then
                If remotepath <> "" Then
                    Download = ftp.ChangeRemoteDir(remotepath)
                Else
                    Download = True
                End If
                If Not Download Then
                    MsgBox(ftp.LastErrorText)
                End If

                If Download Then
                    ' The local copy keeps the remote name inside localDirectory, so "a.zip" is
                    ' saved as localDirectory\a.zip.
                    Dim localname As String = String.Format("{0}\{1}", localDirectory, filename)
                    Download = ftp.AsyncGetFileStart(filename, localname)
                    If Not Download Then
                        MsgBox(ftp.LastErrorText)
                    End If
                End If

            End If
        Catch ex As Exception
            Download = False
            errMessage = ex.Message
        End Try
    End Function


    Public Sub AbortDownload()
        If connected Then
            ftp.AsyncAbort()
        End If
    End Sub

End Class

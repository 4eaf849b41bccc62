Imports System.IO
Imports System.Net
Imports EvroLor
Imports Xunit

''' <summary>
''' A python3 server on a loopback port, serving its own temporary folder; ready once it accepts connections.
''' </summary>
Public Class PythonServer : Implements IDisposable
    ''' <summary>
    ''' Each instance gets its own new folder under the temporary path, so servers never share
    ''' files, and Dispose deletes it.
    ''' </summary>
    Public ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName
    Private ReadOnly server As Process

    Public Sub New(port As Integer, arguments As String)
        ' {0} in the argument pattern becomes the port and {1} the served folder, so one
        ' constructor starts either the HTTP or the FTP module.
        server = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Format(arguments, port, Folder)) With {.UseShellExecute = False})
        Dim deadline = Date.Now.AddSeconds(20)
        ' Polls by opening and at once closing a TCP connection: the first connection that
        ' succeeds ends the wait.
        Do
            Try
                Using client As New Sockets.TcpClient("127.0.0.1", port)
                End Using
                Exit Do
            Catch ex As Sockets.SocketException When Date.Now < deadline
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ''' <summary>
    ''' Binding to port 0 lets the system choose an unused loopback port; the listener is stopped so
    ''' the python server can bind that port next.
    ''' </summary>
    Public Shared Function FreePort() As Integer
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>
    ''' Waits for the process to exit before the folder it served is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
        server.WaitForExit()
        Directory.Delete(Folder, True)
    End Sub
End Class

''' <summary>
''' The FTP server on 127.0.0.1:21 with a small text file and a large one.
''' </summary>
Public Class FtpServer : Inherits PythonServer
    ''' <summary>
    ''' 500,000,000 bytes, large enough that an abort can reach the download before it ends, and
    ''' still below UInt32.MaxValue, so the CUInt in FtpAbortDownload does not overflow.
    ''' </summary>
    Public Const BigSize As Long = 500000000
    Public Shared ReadOnly Modified As New Date(2024, 3, 5, 10, 20, 30)

    Public Sub New()
        ' Port 21 is fixed, hence the shared collection; -w gives the account write permission,
        ' and the user and password match the ones the tests pass to CFtp and CFtpAsync.
        MyBase.New(21, "-m pyftpdlib -i 127.0.0.1 -p {0} -u FTP_USER -P FTP_PASSWORD -d {1} -w")
        File.WriteAllText(Path.Combine(Folder, "small.txt"), "Artikel")
        ' The tests compare modification dates with Modified, which has whole seconds only.
        File.SetLastWriteTime(Path.Combine(Folder, "small.txt"), Modified)
        Using big As FileStream = File.Create(Path.Combine(Folder, "big.bin"))
            ' SetLength gives the file its size without writing data in a loop.
            big.SetLength(BigSize)
        End Using
    End Sub
End Class

''' <summary>
''' The classes that need port 21 share one FtpServer, so they never clash.
''' </summary>
<CollectionDefinition("FtpServer")>
Public Class FtpServerCollection : Implements ICollectionFixture(Of FtpServer)
End Class

<Collection("FtpServer")>
Public Class NetworkTests
    ''' <summary>
    ''' Asking for the fixture makes xUnit start the shared FTP server before any test of this
    ''' class; the instance itself is not used.
    ''' </summary>
    Public Sub New(server As FtpServer)
    End Sub

    <Fact>
    Public Sub HttpDownloadAndModificationDate()
        Dim port = PythonServer.FreePort(), url = "http://127.0.0.1:" & port
        Using server As New PythonServer(port, "-m http.server {0} --bind 127.0.0.1 -d {1}")
            File.WriteAllText(Path.Combine(server.Folder, "a.txt"), "hello")
            File.SetLastWriteTime(Path.Combine(server.Folder, "a.txt"), FtpServer.Modified)
            Dim target = Directory.CreateDirectory(Path.Combine(server.Folder, "out")).FullName
            Dim http As New CHttp
            Assert.True(http.Download(url, "a.txt", target))
            Assert.Equal("hello", File.ReadAllText(Path.Combine(target, "a.txt")))
            ' The server's date for a.txt must come back as the file's last write time.
            Assert.Equal(FtpServer.Modified, http.ModificationDate(url, "a.txt"))
            ' A missing file gives Date.MinValue rather than an exception, and Download then
            ' returns False.
            Assert.Equal(Date.MinValue, http.ModificationDate(url, "missing.txt"))
            Assert.False(http.Download(url, "missing.txt", target))
        End Using
    End Sub

    <Fact>
    Public Sub FtpAsyncDownloadPolledToItsEnd()
        Dim ftp = DownloadToEnd("small.txt", False)
        Assert.True(ftp.DownloadSuccess)
        ' 7 is the length of "Artikel", the whole content of small.txt.
        Assert.Equal(7UI, ftp.BytesReceived)
        Assert.Equal("Artikel", File.ReadAllText(Path.Combine(CApplicationPaths.CommonAppDataPath, "Imports", "small.txt")))
        ftp.disconnect(False)
        Assert.Equal(FtpServer.Modified, New CFtp("127.0.0.1", "FTP_USER", "FTP_PASSWORD", "").ModificationDate("small.txt", ""))
    End Sub

    <Fact>
    Public Sub FtpAbortDownload()
        Dim ftp = DownloadToEnd("big.bin", True)
        Assert.False(ftp.DownloadSuccess)
        ' Any count below BigSize shows the transfer stopped before the end; 0 is allowed when the
        ' abort lands before the first byte.
        Assert.InRange(ftp.BytesReceived, 0UI, CUInt(FtpServer.BigSize - 1))
        File.Delete(Path.Combine(CApplicationPaths.CommonAppDataPath, "Imports", "big.bin"))
    End Sub

    <Fact>
    Public Sub FtpModificationDateWithoutServerIsMinValue()
        ' Nothing listens on a freshly chosen free port, so the connection must fail, and the date
        ' falls back to MinValue with errMessage set.
        Dim ftp As New CFtp("127.0.0.1:" & PythonServer.FreePort(), "FTP_USER", "FTP_PASSWORD", Path.GetTempPath())
        Assert.Equal(Date.MinValue, ftp.ModificationDate("small.txt", ""))
        Assert.NotEmpty(ftp.errMessage)
    End Sub

    ''' <summary>
    ''' Starts the download into the Imports folder, aborts it at once if asked, and polls until it has ended.
    ''' </summary>
    Private Shared Function DownloadToEnd(filename As String, abort As Boolean) As CFtpAsync
        Dim ftp As New CFtpAsync("127.0.0.1", "FTP_USER", "FTP_PASSWORD")
        Assert.True(ftp.connect())
        Assert.True(ftp.Download(filename))
        If abort Then ftp.AbortDownload()
        ' Polls every 50 ms for at most 30 seconds; the assertion after the loop fails the test if
        ' the download never finished.
        Dim deadline = Date.Now.AddSeconds(30)
        While Not ftp.AsyncFinished AndAlso Date.Now < deadline
            Threading.Thread.Sleep(50)
        End While
        Assert.True(ftp.AsyncFinished)
        Return ftp
    End Function
End Class

' Stand-in for Chilkat's HTTP component (Chilkat.Http, Chilkat.HttpResponse): real HTTP over System.Net.
Namespace Chilkat
    Public Class Http
        Public Property LastErrorText As String = ""

        ''' <summary>
        ''' No key unlocks the stand-in.
        ''' </summary>
        Public Function UnlockComponent(ByVal unlockCode As String) As Boolean
            Return False
        End Function

        Public Function Download(ByVal url As String, ByVal localPath As String) As Boolean
            Return Attempt(Sub()
                               Using client As New Net.WebClient
                                   client.DownloadFile(url, localPath)
                               End Using
                           End Sub, LastErrorText)
        End Function

        ''' <summary>
        ''' Sends a HEAD request; Nothing when it fails.
        ''' </summary>
        Public Function GetHead(ByVal url As String) As HttpResponse
            Dim head As HttpResponse = Nothing
            Attempt(Sub()
                        Dim request As Net.HttpWebRequest = CType(Net.WebRequest.Create(url), Net.HttpWebRequest)
                        request.Method = "HEAD"
                        Using response As Net.HttpWebResponse = CType(request.GetResponse(), Net.HttpWebResponse)
                            head = New HttpResponse With {.Date = response.LastModified}
                        End Using
                    End Sub, LastErrorText)
            Return head
        End Function
    End Class

    Public Class HttpResponse
        ''' <summary>
        ''' The file's modification date (Last-Modified), in local time.
        ''' </summary>
        Public Property [Date] As Date
    End Class
End Namespace

''' <summary>
''' Wraps a Chilkat HTTP object, unlocked on construction, for fetching files from a base URL.
''' Download joins url and filename with a slash, saves under the same name in destination and
''' returns False on any failure. ModificationDate reads the Date header of a HEAD response, or the
''' default Date when none comes back.
''' </summary>
Public Class CHttp

    Private h As New Chilkat.Http

    Public Sub New()
        h.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")

    End Sub

    Public ReadOnly Property errMessage As String
        Get
            Return h.LastErrorText
        End Get
    End Property

    Public Function Download(ByVal url As String, ByVal filename As String, ByVal destination As String) As Boolean
        Dim success As Boolean = False
        Try
            success = h.Download(String.Format("{0}/{1}", url, filename), String.Format("{0}\{1}", destination, filename))
        Catch ex As Exception

        End Try
        Return success
    End Function

    Public Function ModificationDate(ByVal url As String, ByVal filename As String) As Date
        Dim response As Chilkat.HttpResponse = h.GetHead(String.Format("{0}/{1}", url, filename))
        If response Is Nothing Then
            Return Nothing
        Else
            Return response.Date
        End If

    End Function
End Class

' Stand-in helper for the Chilkat components (Chilkat.Http, Chilkat.Ftp2): their calls report failure instead of throwing.
Namespace Chilkat
    Friend Module Attempts
        ''' <summary>
        ''' Runs work; on an exception, False with its message in errorText.
        ''' </summary>
        Function Attempt(ByVal work As Action, ByRef errorText As String) As Boolean
            Try
                work()
                Return True
            Catch ex As Exception
                errorText = ex.Message
                Return False
            End Try
        End Function
    End Module
End Namespace

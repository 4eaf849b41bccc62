''' <summary>
''' Orders Pair objects by their value, ascending or descending as set in the constructor, for any
''' code that takes an IComparer(Of Pair), such as List.Sort. When values tie, names containing
''' "Salon" go after the others, and other names are ordered by name; this tie-break ignores the
''' direction.
''' </summary>
Public Class PairComparer
    Implements System.Collections.Generic.IComparer(Of Pair)
    Private direct As CompareDirection

    Public Sub New(direction As CompareDirection)
        direct = direction
    End Sub

    Public Function Compare(ByVal x As Pair, ByVal y As Pair) As Integer Implements IComparer(Of Pair).Compare
        ' Nothing sorts before any pair when ascending and after it when descending.
        If x Is Nothing Then
            If y Is Nothing Then
                Return 0
            Else
                Return IIf(direct = CompareDirection.ascending, -1, 1)
            End If
        Else
            If y Is Nothing Then
                Return IIf(direct = CompareDirection.ascending, 1, -1)
            Else
                Dim retval As Integer = x.value.CompareTo(y.value)

                If retval <> 0 Then
                    ' Negating the result reverses the order for descending: values 3 and 5 give
                    ' -1, which is returned as 1.
                    Return IIf(direct = CompareDirection.ascending, retval, -retval)
                Else
                    ' Two "Salon" names count as equal, and a single one sorts last in either
                    ' direction.
                    If (x.name.Contains("Salon") AndAlso y.name.Contains("Salon")) Then
                        Return 0
                    End If
                    If (x.name.Contains("Salon")) Then
                        Return 1
                    End If
                    If (y.name.Contains("Salon")) Then
                        Return -1
                    End If
                    ' String.CompareTo compares by the current culture.
                    retval = x.name.CompareTo(y.name)

                    Return retval
                End If
            End If
        End If
    End Function
End Class

''' <summary>
''' Groups the CReceipeColor parts of one formula with a developer and a remark. Colors returns the
''' live internal list, so changes made through it or through Add, Remove, RemoveAt and Clear all
''' show in ColorCount.
''' </summary>
Public Class CFormula

    Private _colorparts As New List(Of CReceipeColor)
    Private _developer As String
    Private _remark As String

    Public ReadOnly Property Colors() As List(Of CReceipeColor)
        Get
            Return Me._colorparts
        End Get
    End Property

    Public Property Developer() As String
        Get
            Return Me._developer
        End Get
        Set(ByVal value As String)
            Me._developer = value
        End Set
    End Property

    Public Property Remark() As String
        Get
            Return Me._remark
        End Get
        Set(ByVal value As String)
            Me._remark = value
        End Set
    End Property

    Public ReadOnly Property ColorCount() As Integer
        Get
            Return Me._colorparts.Count
        End Get
    End Property

    Public Sub Add(ByVal color As CReceipeColor)
        Me._colorparts.Add(color)
    End Sub

    ''' <summary>
    ''' Removes only the first match; CReceipeColor does not override Equals, so matching is by
    ''' reference.
    ''' </summary>
    Public Sub Remove(ByVal color As CReceipeColor)
        Me._colorparts.Remove(color)
    End Sub

    ''' <summary>
    ''' An index outside 0 to ColorCount - 1 raises ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub RemoveAt(ByVal index As Integer)
        Me._colorparts.RemoveAt(index)
    End Sub

    Public Sub Clear()
        Me._colorparts.Clear()
    End Sub

End Class

''' <summary>
''' Stores article group names keyed by integer id in a dictionary and hands them back as
''' CArticleGroup objects. AddItem takes either a group or a key and name pair, and a duplicate key
''' makes the dictionary throw. Item builds a fresh object on each lookup and returns Nothing when
''' the key is absent.
''' </summary>
Public Class CArticleGroup
    Private _id As Integer
    Public name As String
    Public ReadOnly Property id As Integer
        Get
            Return _id
        End Get
    End Property

    Public Sub New(ByVal id As Integer)
        _id = id
    End Sub

End Class

Public Class CArticleGroups
    Private gdict As New Dictionary(Of Integer, String)

    Public Sub New()

    End Sub

    Public Sub AddItem(ByVal serviceGroup As CArticleGroup)
        gdict.Add(serviceGroup.id, serviceGroup.name)

    End Sub

    Public Sub AddItem(ByVal key As Integer, ByVal name As String)
        gdict.Add(key, name)
    End Sub

    Public Function Item(ByVal key As Integer) As CArticleGroup
        Dim group As CArticleGroup = Nothing
        Try
            Dim sgname As String = gdict(key)
            group = New CArticleGroup(key)
            group.name = sgname

        Catch ex As Exception

        End Try
        Return group
    End Function

End Class

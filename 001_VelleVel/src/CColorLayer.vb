''' <summary>
''' Holds a colour recipe as nested object lists: a PMColorPart is one measured ingredient, a
''' PMColorFormula owns a list of parts plus three PMColorDeveloper entries, and a PMColorReceipe
''' owns a list of formulas. All state lives in public fields. The Add and Remove methods only
''' forward to the lists, and Remove matches by reference because none of these classes overrides
''' Equals. Lookups return Nothing instead of throwing when nothing matches, and every constructor
''' that sets a unit starts it at "g".
''' </summary>
Public Class PMColorPart
    Public Sub New()
        series = ""
        color = ""
        tone = ""
        amount = 0
        entity = "g"
    End Sub
    Public series As String

    Public color As String
    Public tone As String
    Public amount As Decimal
    Public entity As String

End Class

Public Class PMColorFormula
    Public Sub New()
        name = "Neue Farbformel"
        amount = "0"
        entity = "g"
        remark = ""
    End Sub
    Public colors As New List(Of PMColorPart)
    Public amount As Decimal
    Public entity As String
    Public name As String
    Public remark As String
    ''' <summary>
    ''' Each formula creates its own three developer objects, so changing one formula's developer
    ''' never changes another formula's.
    ''' </summary>
    Public clearDeveloper As New PMColorDeveloper
    Public creamDeveloper As New PMColorDeveloper
    Public processingLiquid As New PMColorDeveloper
    Public Sub Add(color As PMColorPart)
        colors.Add(color)
    End Sub

    Public Sub Remove(color As PMColorPart)
        colors.Remove(color)
    End Sub

    Public Function GetColor(index As Integer) As PMColorPart
        ' Only an index at or past Count returns Nothing; a negative index still reaches the list
        ' indexer, which throws.
        If index < colors.Count Then
            Return colors(index)
        Else
            Return Nothing
        End If
    End Function

    Public Overrides Function ToString() As String
        ' Example: a new formula prints as "Neue Farbformel (0 g)".
        Return String.Format("{0} ({1} {2})", name, amount, entity)
    End Function

End Class

Public Class PMColorDeveloper
    Public Sub New()
        name = ""
        amount = 0
        entity = "g"
        used = False
    End Sub
    Public name As String
    Public amount As Decimal
    Public entity As String
    Public used As Boolean

    Public Function ToString() As String
        Return String.Format("{0} [{1} {2}]", name, amount, entity)
    End Function
End Class

Public Class PMColorReceipe
    Public Sub New()
    End Sub
    Public formulas As New List(Of PMColorFormula)
    Public name As String
    Public Sub Add(formula As PMColorFormula)
        formulas.Add(formula)
    End Sub

    Public Sub Remove(formula As PMColorFormula)
        formulas.Remove(formula)
    End Sub

    Public Function GetFormula(name As String) As PMColorFormula
        For Each frm As PMColorFormula In formulas
            ' Returns the first formula whose name matches, so later formulas with the same name
            ' are never reached.
            If frm.name = name Then
                Return frm
            End If
        Next
        Return Nothing
    End Function

    Public Function GetFormula(index As Integer) As PMColorFormula
        ' Same bounds rule as GetColor: an index at or past Count gives Nothing.
        If index < formulas.Count Then
            Return formulas(index)
        Else
            Return Nothing
        End If
    End Function

End Class

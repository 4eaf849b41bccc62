''' <summary>
''' Describes a recipe as a name, amount and entity plus an ordered list of CFormula entries.
''' Formulas returns the internal list itself, so edits through it and through Add, Remove, RemoveAt
''' and Clear act on the same data that FormulaCount reports.
''' </summary>
Public Class CReceipe

    Private _formulas As New List(Of CFormula)
    Private _name As String
    Private _amount As Decimal
    Private _entity As String

    Public ReadOnly Property Formulas() As List(Of CFormula)
        Get
            Return _formulas
        End Get
    End Property

    Public Property name() As String
        Get
            Return _name
        End Get
        Set(ByVal value As String)
            _name = value
        End Set
    End Property

    Public Property amount() As Decimal
        Get
            Return _amount
        End Get
        Set(ByVal value As Decimal)
            _amount = value
        End Set
    End Property

    Public Property entity() As String
        Get
            Return _entity
        End Get
        Set(ByVal value As String)
            _entity = value
        End Set
    End Property

    Public ReadOnly Property FormulaCount() As Integer
        Get
            Return Me._formulas.Count
        End Get
    End Property

    Public Sub Add(ByVal formula As CFormula)
        Me._formulas.Add(formula)
    End Sub

    ''' <summary>
    ''' Matches by reference, since CFormula does not override Equals, and drops only the first
    ''' occurrence.
    ''' </summary>
    Public Sub Remove(ByVal formula As CFormula)
        Me._formulas.Remove(formula)
    End Sub

    ''' <summary>
    ''' Throws ArgumentOutOfRangeException when index is not between 0 and FormulaCount - 1.
    ''' </summary>
    Public Sub RemoveAt(ByVal index As Integer)
        Me._formulas.RemoveAt(index)
    End Sub

    Public Sub Clear()
        Me._formulas.Clear()
    End Sub
End Class

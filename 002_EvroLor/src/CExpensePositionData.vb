''' <summary>
''' Represents one line of an expense, linked to its parent through expenseId, with the same
''' name-based access as CExpenseData. The id is set only by the constructor and survives clear.
''' </summary>
Public Class CExpensePositionData
    Inherits CGenericReportData

    Public expenseId As Integer
    Public description As String
    Public value As Decimal
    Public vat As Decimal
    Public contraAccount As String

    Private _id As Integer = 0

    ReadOnly Property id() As Integer
        Get
            Return _id
        End Get
    End Property

    Public Sub New(Optional ByVal id As Integer = 0)
        _id = id
    End Sub

    Public Overridable Sub clear()
        ' Nothing assigned to an Integer stores 0.
        expenseId = Nothing
        description = ""
        value = 0
        vat = 0
        contraAccount = ""
    End Sub

    ''' <summary>
    ''' The parameter is named _value so it does not clash with the value field; conversion follows
    ''' implicit Object casts, and unknown names are ignored.
    ''' </summary>
    Public Overridable Sub SetValue(ByVal fieldName As String, ByVal _value As Object)
        Select Case fieldName
            Case "expenseId" : Me.expenseId = _value
            Case "description" : Me.description = _value
            Case "value" : Me.value = _value
            Case "vat" : Me.vat = _value
            Case "contraAccount" : Me.contraAccount = _value
        End Select
    End Sub

    Public Overrides Function GetValue(ByVal fieldName As String) As Object
        Select Case fieldName
            Case "id" : Return id
            Case "expenseId" : Return expenseId
            Case "description" : Return description
            Case "value" : Return value
            Case "vat" : Return vat
            Case "contraAccount" : Return contraAccount
        End Select
        Return Nothing
    End Function
End Class

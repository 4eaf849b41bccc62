''' <summary>
''' Represents one expense entry with its header fields and a list of CExpensePositionData lines,
''' readable and writable by field name. The id is fixed at construction and has no setter, so
''' GetValue exposes it while SetValue cannot change it. clear resets the header and empties the
''' positions but keeps the id, so the same object can be refilled for that record.
''' </summary>
Public Class CExpenseData
    Inherits CGenericReportData

    Public expenseNo As String
    Public expenseDate As Date
    Public bookingDate As Date
    Public description As String
    Public sum As Decimal
    Public cashAccountId As Integer
    Public storno As Boolean

    ''' <summary>
    ''' Created with the object and only emptied, never reassigned, so PositionList and Add always
    ''' work on the same list.
    ''' </summary>
    Private _PositionList As New List(Of CExpensePositionData)

    Private _id As Integer = 0


    ReadOnly Property PositionList() As List(Of CExpensePositionData)
        Get
            Return _PositionList
        End Get
    End Property

    ReadOnly Property id() As Integer
        Get
            Return _id
        End Get
    End Property

    Public Sub New(Optional ByVal id As Integer = 0)
        _id = id
    End Sub

    Public Overridable Sub clear()
        If Not PositionList Is Nothing Then PositionList.Clear()
        Me.expenseNo = ""
        ' Assigning Nothing to a Date stores the type's default value, not an empty date.
        Me.expenseDate = Nothing
        Me.bookingDate = Nothing
        Me.description = ""
        Me.sum = 0
        Me.cashAccountId = 0
        Me.storno = False
    End Sub

    Public Sub ClearPositions()
        If Not PositionList Is Nothing Then PositionList.Clear()
    End Sub

    Public Sub Add(ByVal position As CExpensePositionData)
        PositionList.Add(position)
    End Sub

    ''' <summary>
    ''' Relies on implicit conversion from Object to each field's type; a value that cannot convert
    ''' raises InvalidCastException, and an unknown field name is ignored without error.
    ''' </summary>
    Public Overridable Sub SetValue(ByVal fieldName As String, ByVal value As Object)
        Select Case fieldName
            Case "expenseNo" : Me.expenseNo = value
            Case "expenseDate" : Me.expenseDate = value
            Case "bookingDate" : Me.bookingDate = value
            Case "description" : Me.description = value
            Case "sum" : Me.sum = value
            Case "cashAccountId" : Me.cashAccountId = value
            Case "storno" : Me.storno = value
        End Select
    End Sub

    ''' <summary>
    ''' Unlike SetValue this also answers "id"; unknown names return Nothing.
    ''' </summary>
    Public Overrides Function GetValue(ByVal fieldName As String) As Object
        Select Case fieldName
            Case "id" : Return Me.id
            Case "expenseNo" : Return Me.expenseNo
            Case "expenseDate" : Return Me.expenseDate
            Case "bookingDate" : Return Me.bookingDate
            Case "description" : Return Me.description
            Case "sum" : Return Me.sum
            Case "cashAccountId" : Return Me.cashAccountId
            Case "storno" : Return Me.storno
        End Select
        Return Nothing
    End Function

End Class

''' <summary>
''' Holds a name with a Decimal value, both set by the constructor.
''' </summary>
Public Class Pair
    Public name As String
    Public value As Decimal
    Public Sub New(_name As String, _value As Decimal)
        name = _name
        value = _value
    End Sub
End Class

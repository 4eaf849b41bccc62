''' <summary>
''' Accumulates customer, product and service counts and sales for one group, with helpers to reset,
''' merge, scale and copy them. Add sums another instance into this one and Div scales every field
''' down, so a caller can total several groups and then divide by their number to get a mean.
''' </summary>
Public Class CEvalData

    Public customerAmount As Integer
    Public productAmount As Integer
    Public productSales As Decimal
    Public serviceAmount As Integer
    Public serviceSales As Decimal

    Public Sub clear()
        Me.customerAmount = 0
        Me.productAmount = 0
        Me.serviceAmount = 0
        Me.productSales = 0
        Me.serviceSales = 0
    End Sub

    ''' <summary>
    ''' Combines only the two money fields; the counts do not enter.
    ''' </summary>
    Public Function totalSales() As Decimal
        Return Me.productSales + Me.serviceSales
    End Function

    Public Sub Add(ByVal value As CEvalData)
        With value
            Me.customerAmount += value.customerAmount
            Me.productAmount += value.productAmount
            Me.serviceAmount += value.serviceAmount
            Me.productSales += value.productSales
            Me.serviceSales += value.serviceSales
        End With
    End Sub

    Public Sub Div(ByVal value As Decimal)
        ' Each count is divided as a Decimal and rounded back by CInt with banker's rounding: 5/2
        ' = 2.5 becomes 2, while 7/2 = 3.5 becomes 4. A divisor of zero raises a
        ' DivideByZeroException.
        Me.customerAmount = CInt(Me.customerAmount / value)
        Me.productAmount = CInt(Me.productAmount / value)
        Me.serviceAmount = CInt(Me.serviceAmount / value)
        Me.productSales /= value
        Me.serviceSales /= value
    End Sub

    ''' <summary>
    ''' Copies field by field, so later changes to the source do not reach this instance.
    ''' </summary>
    Public Sub Copy(ByVal value As CEvalData)
        With value
            Me.customerAmount = value.customerAmount
            Me.productAmount = value.productAmount
            Me.serviceAmount = value.serviceAmount
            Me.productSales = value.productSales
            Me.serviceSales = value.serviceSales
        End With
    End Sub

End Class

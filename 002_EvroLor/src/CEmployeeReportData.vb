''' <summary>
''' Holds one employee's figures for a report period and lets a report read them by field name.
''' Identity fields and money totals sit beside four CEvalData buckets that split customer, product
''' and service counts and sales by customer category, with customerTotal kept as its own bucket.
''' GetValue maps dotted names such as "customerNew.productSales" onto those buckets, so nested
''' values can be read through the single string lookup that CGenericReportData defines.
''' </summary>
Public Class CEmployeeReportData
    Inherits CGenericReportData

    Public employeeID As Integer
    Public employeeFamilyName As String
    Public employeeFirstName As String
    Public employeeAlias As String

    Public coupon As Decimal
    Public discount As Decimal
    Public statusPoints As Integer


    ''' <summary>
    ''' Each bucket is created together with the record, so the dotted lookups in GetValue find an
    ''' instance from the start.
    ''' </summary>
    Public customerNew As New CEvalData
    Public customerChance As New CEvalData
    Public customerRegular As New CEvalData
    Public customerTotal As New CEvalData

    Public ReadOnly Property EmployeeDisplayName() As String
        Get
            ' Falls back to the alias alone only when both name parts are empty; VB string
            ' equality treats Nothing like "", so unset names count as empty too. Otherwise the
            ' form is "Family, First (Alias)", and a single missing part still keeps its comma,
            ' e.g. only a first name gives ", First (Alias)".
            If Me.employeeFamilyName = "" AndAlso Me.employeeFirstName = "" Then
                Return Me.employeeAlias
            End If
            Return String.Format("{0}, {1} ({2})", Me.employeeFamilyName, Me.employeeFirstName, Me.employeeAlias)
        End Get
    End Property

    Public Overrides Function GetValue(ByVal valuename As String) As Object
        ' Values come back boxed as Object; any name not listed here falls through to the Nothing
        ' at the end.
        Select Case valuename
            Case "employeeID" : Return Me.employeeID
            Case "employeeFamilyName" : Return Me.employeeFamilyName
            Case "employeeFirstName" : Return Me.employeeFirstName
            Case "employeeAlias" : Return Me.employeeAlias
            Case "coupon" : Return Me.coupon
            Case "discount" : Return Me.discount

            ' In dotted names the prefix selects the CEvalData bucket and the suffix selects the
            ' field inside it.
            Case "customerNew.customerAmount" : Return Me.customerNew.customerAmount
            Case "customerNew.productAmount" : Return Me.customerNew.productAmount
            Case "customerNew.productSales" : Return Me.customerNew.productSales
            Case "customerNew.serviceAmount" : Return Me.customerNew.serviceAmount
            Case "customerNew.serviceSales" : Return Me.customerNew.serviceSales

            Case "customerChance.customerAmount" : Return Me.customerChance.customerAmount
            Case "customerChance.productAmount" : Return Me.customerChance.productAmount
            Case "customerChance.productSales" : Return Me.customerChance.productSales
            Case "customerChance.serviceAmount" : Return Me.customerChance.serviceAmount
            Case "customerChance.serviceSales" : Return Me.customerChance.serviceSales

            Case "customerRegular.customerAmount" : Return Me.customerRegular.customerAmount
            Case "customerRegular.productAmount" : Return Me.customerRegular.productAmount
            Case "customerRegular.productSales" : Return Me.customerRegular.productSales
            Case "customerRegular.serviceAmount" : Return Me.customerRegular.serviceAmount
            Case "customerRegular.serviceSales" : Return Me.customerRegular.serviceSales

            Case "customerTotal.customerAmount" : Return Me.customerTotal.customerAmount
            Case "customerTotal.productAmount" : Return Me.customerTotal.productAmount
            Case "customerTotal.productSales" : Return Me.customerTotal.productSales
            Case "customerTotal.serviceAmount" : Return Me.customerTotal.serviceAmount
            Case "customerTotal.serviceSales" : Return Me.customerTotal.serviceSales

        End Select
        Return Nothing
    End Function
End Class

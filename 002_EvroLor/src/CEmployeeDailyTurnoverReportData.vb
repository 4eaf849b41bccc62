''' <summary>
''' Holds one employee's figures for a daily turnover report and exposes them, along with the
''' inherited date range, by name through GetValue.
''' </summary>
Public Class CEmployeeDailyTurnoverReportData : Inherits CGenericReportData

    Public employeeID As Integer
    Public employeeName As String
    Public service As Decimal
    Public takehome As Decimal
    Public Sub New()

    End Sub
    ''' <summary>
    ''' dateFrom and dateUntil come from CGenericReportData. Any other unknown name returns Nothing.
    ''' </summary>
    Public Overrides Function GetValue(valuename As String) As Object
        ' A field added to this class can only be read by name once a matching Case is added here.
        Select Case valuename
            Case "dateFrom"
                Return dateFrom
            Case "dateUntil"
                Return dateUntil
            Case "employeeID"
                ' Value fields come back boxed as Object, so callers must cast them back to
                ' Integer or Decimal.
                Return employeeID
            Case "employeeName"
                Return employeeName
            Case "service"
                Return service
            Case "takehome"
                Return takehome

        End Select
        Return Nothing
    End Function

End Class

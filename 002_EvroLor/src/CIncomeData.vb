''' <summary>
''' Holds one income record, such as a receipt with its customer, payment split and totals, together
''' with its list of position records. A generic report layer reads and writes its fields by name.
''' SetValue and GetValue accept both a lower-case column-style key and the field's own name for
''' each field, so values from either naming scheme land in the same field. clear resets the header
''' fields and empties the positions, while ClearPositions empties only the positions. The id is
''' fixed by the constructor and can be read by name but never written through SetValue.
''' </summary>
Public Class CIncomeData
    Inherits CGenericReportData

    Public TicketId As String
    ''' <summary>
    ''' Typed as Object rather than a date, so it can hold Nothing after clear and whatever value
    ''' SetValue passes in, without conversion.
    ''' </summary>
    Public IncomeDate As Object
    Public IncomeTime As TimeSpan
    Public CustomerId As Int32
    Public EmployeeId As Int32
	Public CashKind As Int32
    Public Sex As Byte
    Public CustomerName As String
    Public Street As String
    Public Addresse As String
    Public Discount As Decimal
    Public Sum As Decimal
    Public Given As Decimal
    Public Coupon As Decimal
    Public Credit As Decimal
    Public Payed As Boolean
    Public CashAccountId As Int32
    Public ByCash As Decimal
    Public ByCashCard As Decimal
    Public Storno As Boolean
    Public CustomerState As Byte
    Public ServiceVolume As Decimal
    Public TakeHomeVolume As Decimal
    Public ServiceCount As Integer
    Public TakeHomeCount As Integer
    Public BonusCredits As Integer
    Public Iban As String
    Public ByBankTransferOrDebit As Decimal
    ''' <summary>
    ''' Defaults to 0 when the constructor gets no id; no other member assigns it.
    ''' </summary>
    Private _id As Int32 = 0
    ReadOnly Property id As Int32
        Get
            Return _id
        End Get
    End Property
    ''' <summary>
    ''' Created with the instance, so Add and ClearPositions never meet Nothing unless a subclass
    ''' replaces it; PositionList hands out this same list, so callers changing it change this
    ''' record's positions.
    ''' </summary>
    Private _PositionList As New List(Of CIncomePositionData)
    ReadOnly Property PositionList As List(Of CIncomePositionData)
        Get
            Return _PositionList
        End Get
    End Property

    Public Sub New(Optional id As Int32 = 0)
        MyBase.new
        _id = id
    End Sub

    ''' <summary>
    ''' Unmatched names are ignored without error. Each assignment converts value implicitly to the
    ''' field's type, so a value that cannot convert (e.g. "abc" for Sum) throws at run time.
    ''' Example: SetValue("summe", 12.5) and SetValue("Sum", 12.5) both set Sum to 12.5, and
    ''' "Gender" also sets Sex.
    ''' </summary>
    Public Overridable Overloads Sub SetValue(fieldName As String, value As Object)
        Select Case fieldName
            Case "belegnummer", "TicketId" : TicketId = value
            Case "datum", "IncomeDate" : IncomeDate = value
            Case "time", "IncomeTime" : IncomeTime = value
            Case "kunden_id", "CustomerId" : CustomerId = value
            Case "mitarbeiter_id", "EmployeeId" : EmployeeId = value
            Case "zahlungsart", "CashKind" : CashKind = value
            Case "geschlecht", "Gender", "Sex" : Sex = value
            Case "kundenname", "CustomerName" : CustomerName = value
            Case "strasse", "Street" : Street = value
            Case "adresse", "Addresse" : Addresse = value
            Case "rabatt", "Discount" : Discount = value
            Case "summe", "Sum" : Sum = value
            Case "gutschein", "Coupon" : Coupon = value
            Case "kredit", "Credit" : Credit = value
            Case "bezahlt", "Payed" : Payed = value
            Case "kassen_id", "CashAccountId" : CashAccountId = value
            Case "bar", "ByCash" : ByCash = value
            Case "ec", "ByCashCard" : ByCashCard = value
            Case "Storno" : Storno = value
            Case "gegeben", "Given" : Given = value
            Case "kundentyp", "CustomerState" : CustomerState = value
            Case "service_vol", "ServiceVolume" : ServiceVolume = value
            Case "takehome_vol", "TakeHomeVolume" : TakeHomeVolume = value
            Case "service_cnt", "ServiceCount" : ServiceCount = value
            Case "takehome_cnt", "TakeHomeCount" : TakeHomeCount = value
            Case "bonus_credits", "BonusCredits" : BonusCredits = value
            Case "byBankTransferOrDebit", "ByBankTransferOrDebit" : ByBankTransferOrDebit = value
            Case "iban", "Iban" : Iban = value
        End Select
    End Sub

    ''' <summary>
    ''' Accepts the same keys as SetValue plus "id"; value-type fields come back boxed.
    ''' </summary>
    Public Overrides Function GetValue(fieldName As String) As Object
        Select Case fieldName
            Case "id" : Return _id
            Case "belegnummer", "TicketId" : Return TicketId
            Case "datum", "IncomeDate" : Return IncomeDate
            Case "time", "IncomeTime" : Return IncomeTime
            Case "kunden_id", "CustomerId" : Return CustomerId
            Case "mitarbeiter_id", "EmployeeId" : Return EmployeeId
            Case "zahlungsart", "CashKind" : Return CashKind
            Case "geschlecht", "Gender", "Sex" : Return Sex
            Case "kundenname", "CustomerName" : Return CustomerName
            Case "strasse", "Street" : Return Street
            Case "adresse", "Addresse" : Return Addresse
            Case "rabatt", "Discount" : Return Discount
            Case "summe", "Sum" : Return Sum
            Case "gutschein", "Coupon" : Return Coupon
            Case "kredit", "Credit" : Return Credit
            Case "bezahlt", "Payed" : Return Payed
            Case "kassen_id", "CashAccountId" : Return CashAccountId
            Case "bar", "ByCash" : Return ByCash
            Case "ec", "ByCashCard" : Return ByCashCard
            Case "Storno" : Return Storno
            Case "gegeben", "Given" : Return Given
            Case "kundentyp", "CustomerState" : Return CustomerState
            Case "service_vol", "ServiceVolume" : Return ServiceVolume
            Case "takehome_vol", "TakeHomeVolume" : Return TakeHomeVolume
            Case "service_cnt", "ServiceCount" : Return ServiceCount
            Case "takehome_cnt", "TakeHomeCount" : Return TakeHomeCount
            Case "bonus_credits", "BonusCredits" : Return BonusCredits
            Case "byBankTransferOrDebit", "ByBankTransferOrDebit" : Return ByBankTransferOrDebit
            Case "iban", "Iban" : Return Iban
        End Select
        ' Reached for any unmatched name, so a caller cannot tell an unknown name from a field
        ' that is itself Nothing, such as IncomeDate after clear.
        Return Nothing
    End Function

    ''' <summary>
    ''' Strings go back to "" rather than Nothing; id is left as given to the constructor.
    ''' </summary>
    Public Overridable Overloads Sub clear()
        If _PositionList IsNot Nothing Then _PositionList.Clear()
        TicketId = ""
        IncomeDate = Nothing
        ' Nothing on a TimeSpan gives its default value, a zero duration.
        IncomeTime = Nothing
        CustomerId = 0
        EmployeeId = 0
        CashKind = 0
        Sex = 0
        CustomerName = ""
        Street = ""
        Addresse = ""
        Discount = 0
        Sum = 0
        Given = 0
        Coupon = 0
        Credit = 0
        Payed = False
        CashAccountId = 0
        ByCash = 0.0
        ByCashCard = 0.0
        Storno = False
        CustomerState = 0
        ServiceVolume = 0.0
        TakeHomeVolume = 0.0
        ServiceCount = 0
        TakeHomeCount = 0
        BonusCredits = 0
        Storno = False
        ByBankTransferOrDebit = 0.0
        Iban = ""
    End Sub

    ''' <summary>
    ''' Unlike clear, this leaves every header field and the id untouched.
    ''' </summary>
    Public Sub ClearPositions()
        If _PositionList IsNot Nothing Then _PositionList.Clear()
    End Sub

    ''' <summary>
    ''' Appends without any checks, so the same position can be added twice and Nothing is accepted.
    ''' </summary>
    Public Sub Add(position As CIncomePositionData)
        _PositionList.Add(position)
    End Sub

End Class

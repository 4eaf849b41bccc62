' Holds the data of one position on an income receipt and lets generic report code read and write
' its fields by name. SetValue and GetValue each map a field name, either an English name or a
' German alias, onto the matching public field. Names neither method knows are ignored or answered
' with Nothing rather than raising an error.
Imports Microsoft.VisualBasic.CompilerServices

Public Class CIncomePositionData
    Inherits CGenericReportData

    Public incomeId As Integer
    Public positionNo As Integer
    Public description As String
    Public articleNo As String
    Public amount As Integer
    Public vat As Decimal
    Public stylist As String
    Public stylistId As Integer
    Public assistent As String
    Public assistentId As Integer
    Public account As String
    Public category As Integer
    Public price As Decimal
    Public sum As Decimal
    Public productKind As EProductKind
    Public productGroup As String
    Public productGroupID As Integer

    ''' <summary>
    ''' Backing field for id. It is set only by the constructor and by clear, since SetValue has no
    ''' "id" case.
    ''' </summary>
    Private _id As Integer

    Public ReadOnly Property id() As Integer
        Get
            Return _id
        End Get
    End Property

    ''' <summary>
    ''' The id defaults to 0. The string fields stay Nothing until clear sets them to empty strings.
    ''' </summary>
    Public Sub New(Optional id As Integer = 0)
        _id = id
    End Sub

    ''' <summary>
    ''' Resets every field, including the read-only id, to zero, an empty string or
    ''' EProductKind.service. Overridable so subclasses can reset their own extra fields as well.
    ''' </summary>
    Public Overridable Sub clear()
        _id = 0
        incomeId = 0
        positionNo = 0
        description = ""
        articleNo = ""
        amount = 0
        vat = 0
        stylist = ""
        stylistId = 0
        assistent = ""
        assistentId = 0
        account = ""
        category = 0
        price = 0
        sum = 0
        productKind = EProductKind.service
        productGroup = ""
        productGroupID = 0
    End Sub

    ''' <summary>
    ''' Each case accepts the English field name or its German alias, for example "anzahl" with
    ''' value "3" sets amount to 3 through CInt. A value that cannot be converted makes the CInt,
    ''' CDec or CByte call throw. An unknown name leaves the object unchanged.
    ''' </summary>
    Public Overridable Sub SetValue(fieldName As String, _value As Object, Optional onlyCheck As Boolean = False)

        Select Case fieldName
            Case "incomeId", "id_kassenbon"
                incomeId = CInt(_value)
            Case "positionNo", "position"
                positionNo = CInt(_value)
            Case "description", "bezeichnung"
                description = CStr(_value)
            Case "articleNo", "artikelnummer"
                articleNo = CStr(_value)
            Case "amount", "anzahl"
                amount = CInt(_value)
            Case "price", "preis"
                price = CDec(_value)
            Case "sum", "summe"
                sum = CDec(_value)
            Case "vat", "enthaltene_mwst"
                vat = CDec(_value)
            Case "stylist", "mitarbeiter"
                stylist = CStr(_value)
            Case "stylistId", "mitarbeiter_id"
                stylistId = CInt(_value)
            Case "assistent"
                assistent = CStr(_value)
            Case "assistent_id", "assistentId"
                assistentId = CInt(_value)
            Case "account", "konto"
                account = CStr(_value)
            Case "category", "kategorie"
                category = CInt(_value)
            Case "productKind", "produktart"
                ' The value goes through CByte before the enum cast, so it must lie between 0 and
                ' 255 or an OverflowException is raised.
                productKind = CType(CByte(_value), EProductKind)
            Case "productGroup", "produktgruppe"
                productGroup = CStr(_value)
            Case Else
                Exit Sub
        End Select

    End Sub

    ''' <summary>
    ''' Accepts the same names as SetValue, plus "id". It returns the field boxed as Object, so
    ''' after the example above GetValue("amount") yields 3.
    ''' </summary>
    Public Overrides Function GetValue(fieldName As String) As Object

        Select Case fieldName
            Case "id"
                Return id
            Case "incomeId", "id_kassenbon"
                Return incomeId
            Case "positionNo", "position"
                Return positionNo
            Case "description", "bezeichnung"
                Return description
            Case "articleNo", "artikelnummer"
                Return articleNo
            Case "amount", "anzahl"
                Return amount
            Case "price", "preis"
                Return price
            Case "sum", "summe"
                Return sum
            Case "vat", "enthaltene_mwst"
                Return vat
            Case "stylist", "mitarbeiter"
                Return stylist
            Case "stylistId", "mitarbeiter_id"
                Return stylistId
            Case "assistent"
                Return assistent
            Case "assistentId", "assistent_id"
                Return assistentId
            Case "konto", "account"
                Return account
            Case "kategorie", "category"
                Return category
            Case "productKind", "produktart"
                Return productKind
            Case "productGroup", "produktgruppe"
                Return productGroup
        End Select
        ' Any name not matched above returns Nothing instead of throwing.
        Return Nothing
    End Function

End Class

''' <summary>
''' Holds one article record during an import and maps field names onto its members. SetValue and
''' GetValue accept a German and an English key for most fields. SetValue also normalises some
''' input: prices, the group name and the unit get defaults when the value is empty or not positive.
''' clear resets the record so one instance can be refilled, and equalsData compares two records
''' field by field.
''' </summary>
Public Class CArticleImportData

    'Mandanteneinstellungen->Schnittstellen->XML->Kopfdaten


    Public ean As String
    Public orderNo As String
    Public bnc As String
    Public name As String

    Public manufacturer As String

    Public distributor As String

    Public entity As String


    Public pricePurchase As Decimal

    Public price As Decimal
    Public articletype As Integer

    Public groupname As String

    Public vat As Decimal

    Public photo As String
    Public classification As String

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Resets each field for reuse; articletype goes back to 1 rather than 0.
    ''' </summary>
    Public Overridable Sub clear()
        ean = ""
        orderNo = ""
        bnc = ""
        name = ""
        manufacturer = 0
        distributor = 0
        entity = ""
        pricePurchase = 0
        price = 0
        groupname = ""
        vat = 0
        photo = ""
        classification = ""
        articletype = 1


    End Sub

    ''' <summary>
    ''' Field names that match no case fall through the Select and leave the record unchanged.
    ''' </summary>
    Public Overridable Sub SetValue(fieldName As String, value As Object, Optional ByVal onlyCheck As Boolean = False)
        Select Case fieldName
            Case "bestellnummer", "orderno"
                orderNo = value
            Case "bnc_nummer", "barcode"
                bnc = value
            Case "ean"
                ean = value
            Case "bezeichnung", "name"
                name = value
            Case "hersteller", "manufacturer"
                manufacturer = value
            Case "lieferant", "distributor"
                distributor = value
            Case "preis_ek", "purchaseprice"
                ' Val reads the leading number and yields 0 for text, so "12.50" stores 12.50,
                ' while "-3", "0" or "n/a" store 0.
                If Val(value) > 0 Then
                    pricePurchase = value
                Else
                    pricePurchase = 0
                End If
            Case "artikeltyp", "articletype"
                ' Val takes the leading digits, so "3" gives 3 and a non-numeric value gives 0.
                articletype = Val(value)
            Case "warengruppe", "groupname"
                ' An empty value or "0" both mean no group and are replaced by the fallback name,
                ' so a set group is never blank.
                If value = "" OrElse value = "0" Then
                    value = "Ohne Warengruppe"
                End If
                groupname = value
            Case "preis", "retailprice"
                If Val(value) > 0 Then
                    price = value
                Else
                    price = 0
                End If
            Case "mwst_satz", "vat"
                ' CDec keeps a fractional rate, so 19.6 is stored as 19.6.
                vat = CDec(value)
            Case "einheit", "entity"
                ' An empty unit defaults to "Stck"; otherwise surrounding spaces are removed, so "
                ' kg " is stored as "kg".
                If value = "" Then
                    entity = "Stck"
                Else
                    entity = value.Trim(" ")
                End If

            Case "foto", "photo"
                photo = value
            Case "classification"
                classification = value
        End Select
    End Sub

    ''' <summary>
    ''' Unknown names return Nothing. Some keys differ from SetValue's: "orderNo", "bnc",
    ''' "pricePurchase" and "price" here, against "orderno", "barcode", "purchaseprice" and
    ''' "retailprice" there, and "interne_artikel_nr" reads ean.
    ''' </summary>
    Public Overridable Function GetValue(fieldName As String) As Object
        Select Case fieldName
            Case "bestellnummer", "orderNo"
                Return orderNo
            Case "bnc_nummer", "bnc"
                Return bnc
            Case "bezeichnung", "name"
                Return name
            Case "hersteller", "manufacturer"
                Return manufacturer
            Case "lieferant", "distributor"
                Return distributor
            Case "preis_ek", "pricePurchase"
                Return pricePurchase
            Case "artikeltyp", "articletype"
                Return articletype
            Case "warengruppe", "groupname"
                Return groupname
            Case "preis", "price"
                Return price
            Case "mwst_satz", "vat"
                Return vat
            Case "einheit", "entity"
                Return entity
            Case "interne_artikel_nr", "ean"
                Return ean
            Case "foto", "photo"
                Return photo
            Case "classification"
                Return classification
        End Select
        Return Nothing

    End Function

    ''' <summary>
    ''' And is used rather than AndAlso, so every comparison runs even after a mismatch; articletype
    ''' and classification take no part.
    ''' </summary>
    Public Function equalsData(ByRef art As CArticleImportData) As Boolean
        Dim match As Boolean = True

        match = match And ean = art.ean
        match = match And orderNo = art.orderNo
        match = match And bnc = art.bnc
        match = match And name = art.name
        match = match And manufacturer = art.manufacturer
        match = match And distributor = art.distributor
        match = match And entity = art.entity
        match = match And pricePurchase = art.pricePurchase
        match = match And price = art.price
        match = match And groupname = art.groupname
        match = match And vat = art.vat
        match = match And photo = art.photo

        Return match

    End Function


End Class

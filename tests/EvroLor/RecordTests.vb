Imports EvroLor
Imports Xunit

Public Class ArticleRecordTests
    <Fact>
    Public Sub SetValueTakesGermanAndEnglishNames()
        ' clear is called before use in every test here, so the values checked are those clear
        ' sets.
        Dim art As New CArticleImportData
        art.clear()
        art.SetValue("bezeichnung", "Shampoo")
        ' "4,5" with a decimal comma must read as 4.5.
        art.SetValue("purchaseprice", "4,5")
        ' A negative price must come back as 0.
        art.SetValue("preis", "-3")
        ' Only the leading digits of "3x" count, giving article type 3.
        art.SetValue("artikeltyp", "3x")
        ' Group "0" stands for no group and reads back as "Ohne Warengruppe".
        art.SetValue("groupname", "0")
        art.SetValue("mwst_satz", 19.6)
        ' An empty entity falls back to "Stck"; a given one is trimmed, as " 250ml " shows.
        art.SetValue("entity", "")
        Assert.Equal("Shampoo", art.GetValue("name"))
        Assert.Equal(4.5D, CDec(art.GetValue("preis_ek")))
        Assert.Equal(0D, art.GetValue("price"))
        Assert.Equal(3, art.GetValue("articletype"))
        Assert.Equal("Ohne Warengruppe", art.GetValue("warengruppe"))
        Assert.Equal(19.6D, art.GetValue("vat"))
        Assert.Equal("Stck", art.GetValue("einheit"))
        art.SetValue("einheit", " 250ml ")
        Assert.Equal("250ml", art.entity)
        ' A name SetValue and GetValue do not know gives Nothing, not an exception.
        Assert.Null(art.GetValue("unknown"))
    End Sub

    <Fact>
    Public Sub ClearAndEqualsData()
        Dim a As New CArticleImportData, b As New CArticleImportData
        a.clear() : b.clear()
        ' clear sets articletype to 1, not 0.
        Assert.Equal(1, a.articletype)
        b.articletype = 4
        b.classification = "10-20"
        ' equalsData must ignore articletype and classification, since b differs from a only in
        ' these, yet count price.
        Assert.True(a.equalsData(b))
        b.price = 1
        Assert.False(a.equalsData(b))
    End Sub

    <Fact>
    Public Sub GroupsKeepIdAndName()
        Dim groups As New CArticleGroups
        groups.AddItem(New CArticleGroup(7) With {.name = "Farbe"})
        groups.AddItem(8, "Pflege")
        Assert.Equal("Farbe", groups.Item(7).name)
        Assert.Equal(8, groups.Item(8).id)
        ' An unknown id gives Nothing; a second AddItem with an id already present throws
        ' ArgumentException.
        Assert.Null(groups.Item(9))
        Assert.Throws(Of ArgumentException)(Sub() groups.AddItem(8, "doppelt"))
    End Sub
End Class

Public Class ReportRowTests
    <Fact>
    Public Sub EmployeeRowsAnswerByName()
        Dim emp As New CEmployeeReportData With {.employeeFamilyName = "Family", .employeeFirstName = "First", .employeeAlias = "FF"}
        emp.customerNew.serviceSales = 12.5D
        ' With both names the display reads "Family, First (FF)"; with only an alias it is the
        ' alias alone.
        Assert.Equal("Family, First (FF)", emp.EmployeeDisplayName)
        ' GetValue follows a dotted path into the nested customerNew data; an unknown last part
        ' gives Nothing.
        Assert.Equal(12.5D, emp.GetValue("customerNew.serviceSales"))
        Assert.Null(emp.GetValue("customerNew.unknown"))
        Assert.Equal("FF", New CEmployeeReportData With {.employeeAlias = "FF"}.EmployeeDisplayName)

        Dim day As New CEmployeeDailyTurnoverReportData With {.employeeName = "Anna", .service = 80, .takehome = 20, .dateFrom = #12/1/2026#}
        Assert.Equal(80D, day.GetValue("service"))
        Assert.Equal(#12/1/2026#, day.GetValue("dateFrom"))
    End Sub

    <Fact>
    Public Sub EvalDataArithmetic()
        Dim a As New CEvalData With {.customerAmount = 3, .productAmount = 4, .serviceAmount = 2, .productSales = 10, .serviceSales = 5}
        Dim sum As New CEvalData
        sum.Add(a)
        sum.Add(a)
        Assert.Equal(6, sum.customerAmount)
        ' Two Adds double each field: totalSales is 2 × (10 + 5) = 30.
        Assert.Equal(30D, sum.totalSales())
        sum.customerAmount = 5
        sum.serviceAmount = 7
        ' Div rounds the integer counts half to even: 5 / 2 = 2.5 gives 2 and 7 / 2 = 3.5 gives 4,
        ' while productSales 20 / 2 gives exactly 10.
        sum.Div(2)
        Assert.Equal(2, sum.customerAmount)
        Assert.Equal(4, sum.serviceAmount)
        Assert.Equal(10D, sum.productSales)
        Dim copy As New CEvalData
        copy.Copy(a)
        ' Changing a after Copy must leave copy untouched, so Copy takes the values, not a link to
        ' a.
        a.serviceSales = 0
        Assert.Equal(5D, copy.serviceSales)
        Assert.Throws(Of DivideByZeroException)(Sub() copy.Div(0))
    End Sub
End Class

Public Class BookingTests
    <Fact>
    Public Sub IncomeWithPositions()
        Dim income As New CIncomeData(5)
        ' German names set on write and English ones read back the same fields: summe is Sum,
        ' mitarbeiter_id is EmployeeId, produktart is productKind.
        income.SetValue("summe", 42.5D)
        income.SetValue("mitarbeiter_id", 3)
        Dim pos As New CIncomePositionData(9)
        pos.SetValue("produktart", 2)
        pos.SetValue("preis", "12")
        income.Add(pos)
        Assert.Equal(5, income.GetValue("id"))
        Assert.Equal(42.5D, income.GetValue("Sum"))
        Assert.Equal(3, income.GetValue("EmployeeId"))
        Assert.Equal(EProductKind.product, income.PositionList(0).GetValue("productKind"))
        Assert.Equal(12D, pos.GetValue("price"))
        income.SetValue("byBankTransferOrDebit", 30D)
        ' Set as byBankTransferOrDebit and read as ByBankTransferOrDebit, so this name matches
        ' regardless of case.
        Assert.Equal(30D, income.GetValue("ByBankTransferOrDebit"))
        ' 300 must not fit the product kind and throws OverflowException rather than being stored.
        Assert.Throws(Of OverflowException)(Sub() pos.SetValue("productKind", 300))
        pos.clear()
        ' clear on a position resets productKind to service and id to 0, while clear on the income
        ' empties its positions and keeps its id of 5.
        Assert.Equal(EProductKind.service, pos.productKind)
        Assert.Equal(0, pos.id)
        income.clear()
        Assert.Empty(income.PositionList)
        Assert.Equal(5, income.id)
    End Sub

    <Fact>
    Public Sub ExpenseWithPositions()
        Dim expense As New CExpenseData(4)
        expense.SetValue("sum", 19.99D)
        expense.SetValue("description", "Miete")
        Dim pos As New CExpensePositionData(6)
        pos.SetValue("value", 19.99D)
        pos.SetValue("description", "Strom")
        pos.SetValue("contraAccount", "4200")
        Assert.Equal({"Strom", "4200"}, {pos.GetValue("description"), pos.GetValue("contraAccount")})
        expense.Add(pos)
        Assert.Equal(4, expense.GetValue("id"))
        Assert.Equal(6, expense.PositionList(0).GetValue("id"))
        Assert.Equal(19.99D, expense.PositionList(0).GetValue("value"))
        ' Text that is no date throws InvalidCastException for expenseDate.
        Assert.Throws(Of InvalidCastException)(Sub() expense.SetValue("expenseDate", "kein Datum"))
        Dim list = expense.PositionList
        expense.clear()
        ' clear empties the same list instance instead of replacing it, so a list taken earlier
        ' sees the change, and description goes back to "".
        Assert.Same(list, expense.PositionList)
        Assert.Empty(list)
        Assert.Equal("", expense.GetValue("description"))
    End Sub
End Class

Public Class RecipeTests
    <Fact>
    Public Sub RecipeHoldsFormulasOfColours()
        Dim color As New CReceipeColor With {.series = "7", .tone = "1", .amount = 30, .entity = "ml"}
        Dim formula As New CFormula With {.Developer = "Cream Dev"}
        formula.Add(color)
        formula.Add(New CReceipeColor)
        ' A new empty colour is not an entry of the formula, so Remove changes nothing and two
        ' colours remain.
        formula.Remove(New CReceipeColor)
        Assert.Equal(2, formula.ColorCount)
        formula.RemoveAt(1)
        Dim receipe As New CReceipe With {.name = "Blond"}
        receipe.Add(formula)
        ' A colour shows as "series tone (amount entity)".
        Assert.Equal("7 1 (30 ml)", receipe.Formulas(0).Colors(0).ToString())
        ' With one formula left, index 1 is out of range.
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() receipe.RemoveAt(1))
        receipe.Remove(formula)
        Assert.Equal(0, receipe.FormulaCount)
    End Sub
End Class

Public Class StreamAndProgressTests
    <Fact>
    Public Sub WriteToCopiesRestOrCount()
        Dim source As New IO.MemoryStream(Enumerable.Range(0, 100).Select(Function(i) CByte(i)).ToArray())
        source.Position = 30
        Dim target As New IO.MemoryStream
        ' Copies from the current position to the end: 100 − 30 = 70 bytes, in 16-byte reads (four
        ' full and one of 6).
        StreamX.WriteTo(source, target, bufSize:=16)
        Assert.Equal(70, target.Length)
        Assert.Equal(CByte(30), target.ToArray()(0))
        source.Position = 0
        target = New IO.MemoryStream
        StreamX.WriteTo(source, target, 40)
        Assert.Equal(40, target.Length)
        source.Position = 100
        target = New IO.MemoryStream
        StreamX.WriteTo(source, target)
        Assert.Equal(0, target.Length)
        source.Position = 90
        ' From position 90 only 10 bytes remain, fewer than the 20 asked for, which throws
        ' ArgumentException.
        Assert.Throws(Of ArgumentException)(Sub() StreamX.WriteTo(source, New IO.MemoryStream, 20))
    End Sub

    <Fact>
    Public Sub ProgressCallsTheHostsDelegates()
        Dim calls As New List(Of String)
        ' The delegates are taken in the order init, hide, set, a fourth left as Nothing here,
        ' then comment; each recorded call names which delegate ran.
        CGlobalProgress.Create(Sub(m) calls.Add("init " & m), Sub() calls.Add("hide"), Sub(v) calls.Add("set " & v), Nothing, Sub(t) calls.Add(t))
        Dim progress = CGlobalProgress.Progress
        progress.InitProgressBar(3)
        progress.SetComment("Lese Artikel")
        progress.SetProgress(2)
        progress.HideProgressBar()
        Assert.Equal({"init 3", "Lese Artikel", "set 2", "hide"}, calls)
    End Sub
End Class

Imports System.Text.RegularExpressions

''' <summary>
''' Each test here calls one of the page's web methods directly and checks the HTML table it
''' returns, reading the rows with Cells.
''' </summary>
Public Class ItemInfoTests

    ' The cells of the popup's rows after its heading row.
    Private Shared Function Cells(ByVal html As String) As List(Of String)
        ' Matches only rows made entirely of plain-text td cells, so a heading row of th cells is
        ' skipped. Each row becomes its cell texts joined by "|", so <td>A</td><td>B</td> gives
        ' "A|B". TrimEnd removes every trailing "|", so empty last cells drop out as well.
        Return Regex.Matches(html, "<tr>((?:<td[^>]*>[^<]*</td>)+)</tr>").Cast(Of Match)().Select(Function(row) Regex.Replace(row.Groups(1).Value, "<td[^>]*>([^<]*)</td>", "$1|").TrimEnd("|"c)).ToList()
    End Function

    <Fact>
    Public Sub StockInLocationListsTheOutletsAndStoresThatHoldTheItem()
        Dim html = New Browser().WebMethod("StockInLocation", New With {.ItmCode = "IT001", .ItemName = "Paracetamol 500mg Tab"})
        Assert.Contains("Stock in location details of", html)
        ' The order is part of the check: the outlet row comes before the store row, and
        ' quantities have two decimals.
        Assert.Equal({"Op Pharmacy|Outlet|20.00", "Main Store|Store|500.00"}, Cells(html))
    End Sub

    <Fact>
    Public Sub LastThreePurchasesAreTheNewestThreeReceipts()
        Dim html = New Browser().WebMethod("lastThreePurchaseDetails", New With {.ItmCode = "IT001", .ItemName = "Paracetamol 500mg Tab", .RateRound = "2", .QtyRound = "1"})
        Dim rows = Cells(html)
        ' The receipts must come newest first: 0004, then 0003, then 0002.
        Assert.Equal({"GRN/0004", "GRN/0003", "GRN/0002"}, rows.Select(Function(r) r.Split("|"c)(0)))
        ' The expected date is today minus five days, formatted dd/MM/yyyy in the invariant
        ' culture so the machine's culture cannot change the text.
        Assert.Equal("GRN/0004|B-7304|" & Date.Today.AddDays(-5).ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "|Medline Distributors|PC104|11.50|575.0|50.0|Strip|5.0|Strip", rows(0))
    End Sub

    <Fact>
    Public Sub LastDaysTotalsCoverTheStoresPurchaseAndIssueDays()
        ' The method name is used exactly as the page exposes it, and the days value, sent as the
        ' string "90", comes back in the heading.
        Dim html = New Browser().WebMethod("LastXDaysDetaisl", New With {.ItmCode = "IT001", .ItemName = "Paracetamol 500mg Tab", .days = "90", .RateRound = "2", .QtyRound = "2"})
        Assert.Contains("Last 90 days Purchased and Issued qty", html)
        ' There is one row, holding the purchased and issued totals with two decimals.
        Assert.Equal({"400.00|100.00"}, Cells(html))
    End Sub

    <Fact>
    Public Sub AnItemWithNothingGivesEmptyAnswers()
        Dim browser As New Browser()
        ' An item with no stock, receipts or movement gives an empty string, not an empty table.
        Assert.Equal("", browser.WebMethod("StockInLocation", New With {.ItmCode = "IT007", .ItemName = "Azithromycin 500mg Tab"}))
        Assert.Equal("", browser.WebMethod("lastThreePurchaseDetails", New With {.ItmCode = "IT007", .ItemName = "Azithromycin 500mg Tab", .RateRound = "2", .QtyRound = "2"}))
        Assert.Equal("", browser.WebMethod("LastXDaysDetaisl", New With {.ItmCode = "IT007", .ItemName = "Azithromycin 500mg Tab", .days = "90", .RateRound = "2", .QtyRound = "2"}))
    End Sub

End Class

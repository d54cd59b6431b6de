''' <summary>
''' These tests cover a Specific indent: items are entered one at a time in the grid's entry row
''' through Browser.AddItem, then edited, removed and saved, and the entry and save checks must give
''' their messages. The save tests read indentmast and indentdetail back through the number shown
''' before saving, and one counts indentmast rows to show that a failed save writes nothing. The
''' last two tests call the look-up handler and a page web method directly instead of posting the
''' form.
''' </summary>
Public Class SpecificIndentTests

    <Fact>
    Public Sub AddEditRemoveAndSaveWritesTheIndentWithItsLines()
        Dim browser As New Browser()
        Dim number = browser.Value("indentnumber")
        browser.AddItem("IT001", "25")
        browser.AddItem("IT006", "12")
        browser.AddItem("IT003", "4")
        ' Grid rows keep the order in which the items were added.
        Assert.Equal({"25", "12", "4"}, browser.Values("TxtQtybind"))
        Assert.Equal({"20.00", "60.00", "0.00"}, browser.Values("txtlocstockbind"))

        ' The first row's ImageButton1 loads that row into the entry row, the last TxtQty.
        browser.Post(image:=browser.Names("ImageButton1")(0))
        Assert.Equal("25", browser.Values("TxtQty").Last())
        ' Adding the edited entry replaces the row in place. Deleting the second row (12) then
        ' leaves 40 and 4.
        browser.Post(image:=browser.Entry("imgAdd"), changes:=New Dictionary(Of String, String) From {{browser.Entry("TxtQty"), "40"}})
        browser.Post(image:=browser.Names("imgDelete")(1))
        Assert.Equal({"40", "4"}, browser.Values("TxtQtybind"))

        ' The second row's quantity is set to 0 in this post. Only one detail line is expected, so
        ' a zero-quantity line is not written.
        browser.Post("btSave", changes:=New Dictionary(Of String, String) From {{"txtRemarks", "specific"}, {browser.Names("TxtQtybind")(1), "0"}})
        Assert.Contains("Success: Indent Prepared...", browser.Messages())
        Assert.NotEqual(number, browser.Value("indentnumber"))
        Assert.Empty(browser.Names("TxtQtybind"))
        Dim saved = Database.Table("SELECT m.ou_code, m.inc_type, m.inc_remark, m.us_code, m.ind_date, m.ind_finyear, d.it_code, d.inn_qty, d.su_code FROM indentmast m JOIN indentdetail d USING (inc_slno) WHERE m.in_no = $1", number)
        Assert.Equal(1, saved.Rows.Count)
        ' Type S comes from the Specific path, U01 from sign-in, and SU01 from the look-up's
        ' supplier for IT001.
        Assert.Equal({"OP01", "S", "specific", "U01", "IT001", "SU01"}, {saved.Rows(0)("ou_code"), saved.Rows(0)("inc_type"), saved.Rows(0)("inc_remark"), saved.Rows(0)("us_code"), saved.Rows(0)("it_code"), saved.Rows(0)("su_code")})
        Assert.Equal(40D, CDec(saved.Rows(0)("inn_qty")))
        Assert.Equal(Date.Today, saved.Rows(0)("ind_date"))
        ' The financial year saved is the one whose range holds today.
        Assert.Equal(Database.Scalar("SELECT fy_code FROM finyear WHERE CURRENT_DATE BETWEEN fyd_from AND fyd_to"), saved.Rows(0)("ind_finyear"))
    End Sub

    <Fact>
    Public Sub EntryRowChecksGiveTheirMessages()
        Dim browser As New Browser()
        ' An empty entry row fails on the item first, then on the quantity.
        browser.Post(image:=browser.Entry("imgAdd"))
        Assert.Equal({"Warning: Item Name cannot be blank"}, browser.Messages())
        browser.Post(image:=browser.Entry("imgAdd"), changes:=New Dictionary(Of String, String) From {{browser.Entry("TxtItem"), "Paracetamol 500mg Tab"}, {browser.Entry("TxtItemhidden"), "IT001"}})
        Assert.Equal({"Warning: Quantity cannot be blank"}, browser.Messages())
        browser.AddItem("IT001", "5")
        ' Adding the same item again gives the duplicate warning and keeps the first line with
        ' quantity 5.
        browser.AddItem("IT001", "3")
        Assert.Equal({"Warning: Item duplicate"}, browser.Messages())
        Assert.Equal({"5"}, browser.Values("TxtQtybind"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheEntryRow()
        Dim browser As New Browser()
        browser.AddItem("IT001", "5")
        ' The entry row's ImageButton4 clears only that row. The grid line stays, and the quantity
        ' goes back to "0" rather than blank.
        browser.Post(image:=browser.Entry("ImageButton4"), changes:=New Dictionary(Of String, String) From {
            {browser.Entry("TxtItem"), "Ibuprofen 400mg Tab"}, {browser.Entry("TxtItemhidden"), "IT006"}, {browser.Entry("TxtQty"), "7"}, {browser.Entry("txtUnit"), "Strip"}})
        Assert.Equal({"", "", "0", ""}, {browser.Values("TxtItem").Last(), browser.Values("TxtItemhidden").Last(), browser.Values("TxtQty").Last(), browser.Values("txtUnit").Last()})
        Assert.Equal({"5"}, browser.Values("TxtQtybind"))
    End Sub

    <Fact>
    Public Sub SaveChecksGiveTheirMessagesAndNewClearsTheScreen()
        Dim browser As New Browser()
        ' With no outlet, the outlet check comes first; with an outlet and an empty grid, the save
        ' stops at the item check.
        browser.Post("btSave")
        Assert.Equal({"Warning: Outlet cannot be blank"}, browser.Messages())
        browser.Post("btSave", changes:=New Dictionary(Of String, String) From {{"txtOutlet", "OP Pharmacy"}, {"txtoutlethidden", "OP01"}})
        Assert.Equal({"Warning: No item found for save..."}, browser.Messages())
        browser.AddItem("IT001", "5")
        browser.Post("btnEntryCancel", changes:=New Dictionary(Of String, String) From {{"txtRemarks", "to clear"}})
        Assert.Empty(browser.Names("TxtQtybind"))
        Assert.DoesNotContain("to clear", browser.Html)
        browser.Post("btSave", changes:=New Dictionary(Of String, String) From {{"txtOutlet", "OP Pharmacy"}, {"txtoutlethidden", "OP01"}})
        ' The grid is just as empty as in the second save, yet this save stops at the type check,
        ' so New also cleared the indent type.
        Assert.Equal({"Warning: Please select any type"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub FailedSaveWritesNothingAndKeepsTheNumber()
        Dim browser As New Browser()
        Dim number = browser.Value("indentnumber")
        Dim indents = Database.Scalar("SELECT count(*) FROM indentmast")
        browser.AddItem("IT001", "5")
        ' Replacing the row's hidden item code with one that is not in the item table makes the
        ' save fail.
        browser.Post("btSave", changes:=New Dictionary(Of String, String) From {{browser.Names("TxtItembindhidden")(0), "NO-SUCH-ITEM"}})
        Assert.Equal({"Error: Failed to save..."}, browser.Messages())
        Assert.Equal(indents, Database.Scalar("SELECT count(*) FROM indentmast"))
        ' A new Browser signs in again and opens a fresh screen. It must show the same next
        ' number, so the failed save did not advance it.
        Assert.Equal(number, New Browser().Value("indentnumber"))
    End Sub

    <Fact>
    Public Sub LookupsAnswerItemsWithStocksOutletsOfTheStoreAndSuppliers()
        Dim browser As New Browser()
        ' The lower-case term still matches, and Single requires exactly one item.
        Dim item = browser.Lookup("item", "ibuprofen", "OP01").Single()
        Assert.Equal({"IT006", "Strip", "SU01", "Medline Distributors"}, {item("itemcode"), item("unit"), item("supcode"), item("supplier")})
        Assert.Equal({300D, 60D, 40D}, {CDec(item("pstitn_qoh")), CDec(item("loc_stock")), CDec(item("rolqty"))})
        ' IT006 at OP01 has no pending PO quantity, so poqty is null, while the atorvastatin
        ' look-up without an outlet gives 60.
        Assert.Null(item("poqty"))
        Assert.Equal(60D, CDec(browser.Lookup("item", "atorva").Single()("poqty")))
        ' Outlets come back in code order, and only those of store ST01, the store Browser.Lookup
        ' always sends.
        Assert.Equal({"ER01", "IP01", "OP01"}, browser.Lookup("outlet", "pharmacy").Select(Function(o) CStr(o("code"))))
        Assert.Empty(browser.Lookup("outlet", "theatre"))
        Assert.Equal({"SU03"}, browser.Lookup("supplier", "city").Select(Function(o) CStr(o("code"))))
    End Sub

    <Fact>
    Public Sub PendingOrderCheckNamesTheQuantityOnTheStoresPendingIndents()
        Dim browser As New Browser()
        ' Only IT010 has a pending quantity. The answer names the quantity and the indent, and
        ' every other item gives an empty string.
        Assert.Equal("Quantity 5 of this item is pending in indent ST01/IND/000004", browser.WebMethod("CheckItemPendingOrder", New With {.ItmCode = "IT010"}))
        Assert.Equal("", browser.WebMethod("CheckItemPendingOrder", New With {.ItmCode = "IT004"}))
        Assert.Equal("", browser.WebMethod("CheckItemPendingOrder", New With {.ItmCode = "IT002"}))
        Assert.Equal("", browser.WebMethod("CheckItemPendingOrder", New With {.ItmCode = "IT009"}))
    End Sub

End Class

''' <summary>
''' These tests load the indent grid from pending requisitions and from stock by posting the type
''' choice and the load buttons through Browser, then reading the grid's hidden item names and
''' quantity boxes. Several tests keep the HTML of the page that shows a dialog and put it back into
''' browser.Html before each further post. That way every variant is posted from the same page
''' state, not from the grid the previous post produced. The last test writes its own requisition
''' into the database, saves it as an indent through the screen, and checks the saved rows and that
''' the requisition is no longer pending.
''' </summary>
Public Class RequisitionStockTests

    Private Shared Function Rows(ByVal browser As Browser) As List(Of String)
        ' Pairs each row's hidden item name with its quantity box by position, as "name:qty". Zip
        ' stops at the shorter of the two lists.
        Return browser.Values("hiditname").Zip(browser.Values("TxtQtybind"), Function(item, quantity) item & ":" & quantity).ToList()
    End Function

    ''' <summary>
    ''' Takes alternating name and value arguments. The count must be even, or pairs(i + 1) runs
    ''' past the end. When a name is repeated, the last value is kept.
    ''' </summary>
    Private Shared Function Fields(ByVal ParamArray pairs() As String) As Dictionary(Of String, String)
        Dim form As New Dictionary(Of String, String)
        For i = 0 To pairs.Length - 1 Step 2
            form(pairs(i)) = pairs(i + 1)
        Next
        Return form
    End Function

    <Fact>
    Public Sub PendingOutletRequisitionsOfTheChosenOutletLoad()
        Dim browser As New Browser()
        ' Choosing type P without an outlet only gives the warning and loads nothing.
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "P"))
        Assert.Equal({"Warning: Must select any one outlet"}, browser.Messages())
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "P", "txtOutlet", "OP Pharmacy", "txtoutlethidden", "OP01"))
        Assert.Equal({"Paracetamol 500mg Tab:100.00", "Vitamin B Complex Syrup:20.00"}, Rows(browser))
        ' Every loaded line must carry its requisition line number.
        Assert.All(browser.Values("hdnReqSlno"), Sub(line) Assert.NotEqual("", line))
        ' Switching to ER01, which has no pending lines, gives a warning instead of a grid.
        browser.Post("BtnOutletChange", changes:=Fields("txtOutlet", "Emergency Pharmacy", "txtoutlethidden", "ER01"))
        Assert.Equal({"Warning: No item found"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub PendingStoreRequisitionsLoadAllTheirItemsOrThosePicked()
        Dim browser As New Browser()
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "R"))
        ' Type R opens the dialog of pending store requisitions. Superset lets other pending ones,
        ' such as those written by the last test, appear too.
        Assert.Contains("ShowStoreReqDialog();", browser.Html)
        Assert.Superset(New HashSet(Of String) From {"SRQ003", "SRQ004"}, New HashSet(Of String)(browser.Values("hdnSrcSlno")))
        ' This page is kept so that each later post starts again from the dialog.
        Dim requisitions = browser.Html

        ' With item-wise selection N, every item of both requisitions loads straight into the
        ' grid.
        browser.Post("btnPendStorereq", changes:=Fields("hdnPendSrcSlno", "SRQ003,SRQ004", "hdnItemWiseSelect", "N"))
        Assert.Equal({"Amoxicillin 250mg Cap:50.00", "Ibuprofen 400mg Tab:30.00", "Atorvastatin 10mg Tab:15.00", "Azithromycin 500mg Tab:10.00"}, Rows(browser))
        browser.Html = requisitions
        ' A txtMaxItems of 3 caps the grid at three of those four lines.
        browser.Post("btnPendStorereq", changes:=Fields("hdnPendSrcSlno", "SRQ003,SRQ004", "hdnItemWiseSelect", "N", "txtMaxItems", "3"))
        Assert.Equal(3, Rows(browser).Count)

        browser.Html = requisitions
        ' With Y, the dialog comes back listing the items of the chosen requisitions by code
        ' instead of loading them.
        browser.Post("btnPendStorereq", changes:=Fields("hdnPendSrcSlno", "SRQ003,SRQ004", "hdnItemWiseSelect", "Y"))
        Assert.Contains("ShowStoreReqDialog();", browser.Html)
        Assert.Equal({"IT002", "IT006", "IT005", "IT007"}, browser.Values("hdnitCode"))
        ' This post starts from the item list, since Html is not reset here. hdnPendItCode limits
        ' the load to the two picked codes, and they keep the requisitions' order.
        browser.Post("btnPendStorereq", changes:=Fields("hdnPendSrcSlno", "SRQ003,SRQ004", "hdnItemWiseSelect", "N", "hdnPendItCode", "IT006,IT007"))
        Assert.Equal({"Ibuprofen 400mg Tab:30.00", "Azithromycin 500mg Tab:10.00"}, Rows(browser))
    End Sub

    <Fact>
    Public Sub StockInOutletTakesAllItemsOrThoseAtTheirReorderLevel()
        Dim browser As New Browser()
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "O", "txtOutlet", "OP Pharmacy", "txtoutlethidden", "OP01"))
        Assert.Contains("ReorderLevelDialog('O');", browser.Html)
        Dim dialog = browser.Html
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "I"))
        Assert.Equal({"Amoxicillin 250mg Cap:0.00", "Ibuprofen 400mg Tab:0.00", "Paracetamol 500mg Tab:30.00", "Vitamin B Complex Syrup:5.00"}, Rows(browser))
        Assert.Equal({"40.00", "60.00", "20.00", "5.00"}, browser.Values("txtlocstockbind"))
        browser.Html = dialog
        ' R keeps only the items at their reorder level, here the two with non-zero quantities.
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "R"))
        Assert.Equal({"Paracetamol 500mg Tab:30.00", "Vitamin B Complex Syrup:5.00"}, Rows(browser))
        browser.Html = dialog
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "I", "txtOutlet", "Emergency Pharmacy", "txtoutlethidden", "ER01"))
        Assert.Equal({"Warning: No item found in emergency pharmacy"}, browser.Messages())
        browser.Html = dialog
        ' The warning uses the typed outlet name in lower case, not the hidden code, which is ER01
        ' both times. The apostrophe survives the script string because Messages unescapes it.
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "I", "txtOutlet", "St. Mary's Pharmacy", "txtoutlethidden", "ER01"))
        Assert.Equal({"Warning: No item found in st. mary's pharmacy"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub StockInStoreFiltersByReorderLevelAbcClassCategoriesAndOrders()
        Dim browser As New Browser()
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "T"))
        Assert.Contains("ReorderLevelDialog('T');", browser.Html)
        Dim dialog = browser.Html
        ' Type T works on the main store, and here it is filtered to reorder level with ABC class
        ' A.
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "R", "hidABCClass", "A"))
        Assert.Equal({"Amoxicillin 250mg Cap:50.00", "Azithromycin 500mg Tab:30.00", "Metoprolol 25mg Tab:0.00"}, Rows(browser))
        browser.Html = dialog
        ' Categories go as a comma list, and "on" ticks chkPo as a browser would post it.
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "I", "hdnCategoryCodes", "ANTI,CARD", "chkPo", "on"))
        Assert.Equal({"Amoxicillin 250mg Cap", "Azithromycin 500mg Tab", "Ceftriaxone 1g Inj", "Metoprolol 25mg Tab"}, browser.Values("hiditname"))
        browser.Html = dialog
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "R", "hidABCClass", "C"))
        Assert.Equal({"Warning: No item found in main store"}, browser.Messages())

        ' Reopening with Mode=O starts from a fresh screen before the same kind of load.
        browser.Open("?Mode=O")
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "T"))
        browser.Post("BtnloadStockInOutLetOrStore", changes:=Fields("hidReorderLevel", "I", "hdnCategoryCodes", "CARD", "chkPo", "on"))
        Assert.Equal({"Atorvastatin 10mg Tab", "Metoprolol 25mg Tab"}, browser.Values("hiditname"))
        ' The expected values stand as the page gives them: the first PO quantity has decimals and
        ' the second is a bare "0".
        Assert.Equal({"60.00", "0"}, browser.Values("txtPOQty"))
    End Sub

    <Fact>
    Public Sub SavingARequisitionIndentTakesItsLinesOutOfThePendingOnes()
        ' A random suffix gives each run its own requisition number. The inserted rows are not
        ' removed.
        Dim requisition = "SRQ-" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Database.Table("INSERT INTO storereq VALUES ($1, 'SR/T', CURRENT_DATE, 'ST01', NULL, 'Ward 9')", requisition)
        Database.Table("INSERT INTO storereqdetail (src_slno, it_code, srn_qty) VALUES ($1, 'IT003', 9)", requisition)
        Dim browser As New Browser()
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "R"))
        ' The new requisition must be listed as pending before it is loaded.
        Assert.Contains(requisition, browser.Values("hdnSrcSlno"))
        browser.Post("btnPendStorereq", changes:=Fields("hdnPendSrcSlno", requisition, "hdnItemWiseSelect", "N"))
        Assert.Equal({"Ceftriaxone 1g Inj:9.00"}, Rows(browser))
        ' The number shown before saving is the one the saved indent must carry.
        Dim number = browser.Value("indentnumber")
        browser.Post("btSave")
        Assert.Equal({"Success: Indent Prepared..."}, browser.Messages())
        ' Saving marks the requisition line with status I.
        Assert.Equal("I", Database.Scalar("SELECT src_status FROM storereqdetail WHERE src_slno = $1", requisition))
        ' Joining on srn_slno ties the indent line to the requisition line, and the quantity of 9
        ' is carried over.
        Assert.Equal(9D, CDec(Database.Scalar("SELECT d.inn_qty FROM indentdetail d JOIN storereqdetail r USING (srn_slno) WHERE r.src_slno = $1", requisition)))
        Assert.Equal("R", Database.Scalar("SELECT m.inc_type FROM indentmast m JOIN indentdetail d USING (inc_slno) JOIN storereqdetail r USING (srn_slno) WHERE r.src_slno = $1 AND m.in_no = $2", requisition, number))
        browser.Post("IndentTypeDdl", changes:=Fields("IndentTypeDdl", "R"))
        ' After the save, the requisition is no longer offered as pending.
        Assert.DoesNotContain(requisition, browser.Values("hdnSrcSlno"))
    End Sub

End Class

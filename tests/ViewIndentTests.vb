Imports System.Globalization

Public Class ViewIndentTests

    Private Shared Function Criteria(ByVal day As String, ByVal number As String, Optional ByVal type As String = "Select") As Dictionary(Of String, String)
        Return New Dictionary(Of String, String) From {{"txtDate", day}, {"txtIndentNo", number}, {"CmbType", type}}
    End Function

    <Fact>
    Public Sub SearchFindsTheStoresIndentsByDateNumberOrTypeAndCloseGoesBack()
        Dim browser As New Browser()
        browser.Post("btnView")
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), browser.Value("txtDate"))
        browser.Post("btnSearch", changes:=Criteria(Date.Today.AddDays(-1).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), ""))
        Assert.Equal({"ST01/IND/000004"}, browser.Values("TxtItembind"))
        browser.Post("btnSearch", changes:=Criteria("", "000003"))
        Assert.Equal({"ST01/IND/000003"}, browser.Values("TxtItembind"))
        Assert.Equal({"Y"}, browser.Values("hidCancelStatus"))
        Assert.Contains("<div class=""LGShadow"" style='background-color", browser.Html)
        browser.Post("btnSearch", changes:=Criteria("", "", "R"))
        Assert.Contains("ST01/IND/000002", browser.Values("TxtItembind"))
        Assert.All(browser.Values("txtIncType"), Sub(type) Assert.Equal("R", type))
        browser.Post("BtnCancel")
        Assert.Single(browser.Names("TxtItem"))
        Assert.DoesNotContain("btnSearch", browser.Html)
    End Sub

    <Fact>
    Public Sub SearchMessages()
        Dim browser As New Browser()
        browser.Post("btnView")
        browser.Post("btnSearch", changes:=Criteria("", ""))
        Assert.Equal({"Warning: Please enter any searching criteria"}, browser.Messages())
        browser.Post("btnSearch", changes:=Criteria("", "NO-SUCH"))
        Assert.Equal({"Warning: No data Found"}, browser.Messages())
    End Sub

    <Fact>
    Public Sub OpeningAnIndentShowsItsSavedLinesWithPrintAndDelete()
        Dim browser As New Browser()
        browser.OpenIndent("ST01/IND/000004")
        Assert.Empty(browser.Messages())
        Assert.Equal("ST01/IND/000004", browser.Value("indentnumber"))
        Assert.Equal("OP Pharmacy", browser.Value("txtOutlet"))
        Assert.Equal({"Ibuprofen 400mg Tab", "Metoprolol 25mg Tab"}, browser.Values("hiditname"))
        Assert.Equal({"15.00", "5.00"}, browser.Values("TxtQtybind"))
        Assert.Equal({"1", "1"}, browser.Values("HidSaved").Take(2))
        Assert.Matches("name=""btnPrint""[^>]*onclick=""PrintInfo\(\);", browser.Html)
        Assert.Contains("id=""BtnDelete""", browser.Html)
    End Sub

    <Fact>
    Public Sub AuthorisedQuotedAndCancelledIndentsAreLocked()
        Dim locks = {({"ST01/IND/000001", "Warning: Indent has been authorised cannot edit or delete"}), ({"ST01/IND/000002", "Warning: Indent has been linked with quotation ,Cannot edit or delete"}), ({"ST01/IND/000003", "Warning: Indent already cancelled"})}
        For Each locked In locks
            Dim browser As New Browser()
            browser.OpenIndent(locked(0))
            Assert.Equal({locked(1)}, browser.Messages())
            Assert.Matches("<input[^>]*name=""btSave""[^>]*disabled=""disabled""", browser.Html)
            Assert.DoesNotContain("id=""BtnDelete""", browser.Html)
        Next
    End Sub

    <Fact>
    Public Sub SavingAnOpenedIndentUpdatesChangedRemovedAndNewLines()
        Dim browser As New Browser()
        Dim number = browser.SaveNewIndent("to reopen", {"IT001", "10"}, {"IT006", "4"})
        browser.OpenIndent(number)
        browser.Post(image:=browser.Names("imgDelete")(1), changes:=New Dictionary(Of String, String) From {{browser.Names("TxtQtybind")(0), "12"}})
        browser.AddItem("IT008", "3")
        browser.Post("btSave")
        Assert.Equal({"Success: Indent Prepared..."}, browser.Messages())
        Dim lines = Database.Table("SELECT d.it_code, d.inn_qty FROM indentmast m JOIN indentdetail d USING (inc_slno) WHERE m.in_no = $1 ORDER BY d.itn_slno", number)
        Assert.Equal({"IT001:12.00", "IT008:3.00"}, lines.Rows.Cast(Of DataRow)().Select(Function(r) r("it_code") & ":" & CDec(r("inn_qty")).ToString("0.00", CultureInfo.InvariantCulture)))
        Assert.Equal(1L, Database.Scalar("SELECT count(*) FROM indentmast WHERE in_no = $1", number))
    End Sub

    <Fact>
    Public Sub CancellingAnIndentMarksItCancelledForItsStoreOnly()
        Dim browser As New Browser()
        Dim number = browser.SaveNewIndent("to cancel", {"IT001", "6"})
        browser.OpenIndent(number)
        browser.Post("BtnTepDelete")
        Assert.Equal({"Info: Indent cancelled successfully"}, browser.Messages())
        Assert.Equal("Y", Database.Scalar("SELECT inc_cancel FROM indentmast WHERE in_no = $1", number))
        browser.Post("btnView")
        browser.Post("btnSearch", changes:=Criteria("", number))
        Assert.Equal({"Y"}, browser.Values("hidCancelStatus"))

        Dim otherStore As New Browser("ST02")
        otherStore.AddItem("IT009", "2", "SO01")
        otherStore.Post("BtnTepDelete", changes:=New Dictionary(Of String, String) From {{"hidInSlno", "H0100000004"}})
        Assert.Empty(otherStore.Messages())
        Assert.Equal("N", Database.Scalar("SELECT inc_cancel FROM indentmast WHERE inc_slno = 'H0100000004'"))
    End Sub

End Class

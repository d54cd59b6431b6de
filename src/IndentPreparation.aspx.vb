Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Reflection
Imports System.Globalization
Imports System.Text

Partial Class PharmacyStore_IndentPreparation
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' Page-wide helper used for the session check, client script output, date parsing and logging.
    ''' Page_Load's Catch block and FillCategory each declare a local of the same name, and inside
    ''' those blocks the local hides this field.
    ''' </summary>
    Dim objGenFun As New GenFunction
    ''' <summary>
    ''' Every request, first-load or postback, checks the session first. Only the first request
    ''' seeds the defaults, binds the empty entry grid and fills the lookups. setpageheight is
    ''' queued on every request, and the Catch block queues it again so the layout script still runs
    ''' after a failure.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            objGenFun.CheckSession()
            If Not IsPostBack Then
                hidReorderLevel.Value = "I"
                Dim objCommon As New IndentPreparationBLL
                Dim dtpurchasedays As New DataTable
                ' Store parameters give the purchase-days figure shown to the user and the
                ' quotation-based flag. The flag is kept in hdnpramQtnbased and later passed to
                ' every pending-requisition, stock and save call. With no parameter row, the page
                ' falls back to 90 days and "N".
                dtpurchasedays = objCommon.GetStoreParameters(Session("StoreCounter"))
                If dtpurchasedays.Rows.Count > 0 Then
                    SpnPurchaseDays.InnerText = dtpurchasedays.Rows(0)("PSN_PURISSDAYS")

                    hdnpramQtnbased.Value = dtpurchasedays.Rows(0)("PSC_QUOTBASEDONOFFERITEM")
                Else
                    SpnPurchaseDays.InnerText = 90
                    hdnpramQtnbased.Value = "N"

                End If

                Dim dtStParams As DataTable = New PharmacyStoreBLL().GetStoreParams(Session("StoreCounter"))

                ' The quantity and rate decimal counts go into hidden fields so they travel with
                ' the page. If the settings table has no row, both fields keep whatever markup
                ' value they started with.
                Dim dtsettings = New PharmacyStoreBLL().GetInventorySettingsForHospital()
                If dtsettings.Rows.Count > 0 Then
                    hdnQtyDecimal.Value = dtsettings.Rows(0).Item("HON_DECIMAL")
                    hidrateDecimal.Value = dtsettings.Rows(0).Item("HON_INVENTORYDECIMAL")

                End If

                Dim dtIndentNo As New DataTable
                ' FetchIndentNO must return at least one row. Rows(0) throws otherwise, and the
                ' Catch block below only logs the error, leaving the rest of the first-load setup
                ' undone.
                dtIndentNo = objCommon.FetchIndentNO(Session("StoreCounter"))
                indentnumber.Value = dtIndentNo.Rows(0)("INNO")
                Datelbl.Value = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")

                ' DefaultFillRepater must run before anything touches the repeater footer, because
                ' the footer row only exists after a bind. It also fetches the indent number again
                ' and clears hidReorderLevel, so the "I" set above does not survive this call.
                DefaultFillRepater()
                btnPrint.Visible = False
                LoadMedicineType()
                FillCategory()
            End If
            objGenFun.RunScript(Me, "setpageheight();", True)
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.RunScript(Me, "setpageheight();", True)
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Page method called from the browser. A shared method has no page instance, so the store
    ''' counter is read through HttpContext.Current.Session. A failure is logged and reported as a
    ''' fixed message string, so the caller always receives text and must tell success from failure
    ''' by its content.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function CheckItemPendingOrder(ItmCode As String) As String
        Try
            Dim objCommDetails As New IndentPreparationBLL()
            Dim result = objCommDetails.CheckItemPendingOrder(ItmCode, System.Web.HttpContext.Current.Session("StoreCounter"))
            Return result
        Catch ex As Exception
            Dim objGenFun As New GenFunction
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message, ex, "", "")
            Return "Failed to check pending orders of this item"
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Builds an HTML fragment listing the item's stock per location and outlet. The fragment is an
    ''' empty string when no rows come back, and also on any exception, which is swallowed without
    ''' logging. Text from the data is HTML-encoded before it is embedded.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function StockInLocation(ItmCode As String, ItemName As String) As String
        Try
            Dim objCommon As New IndentPreparationBLL()
            Dim dtStockInlcoation As New DataTable()
            Dim sbStockInLcoation As New StringBuilder()
            dtStockInlcoation = objCommon.GetStockInLocation(ItmCode)
            If dtStockInlcoation.Rows.Count > 0 Then
                sbStockInLcoation.Append("<div>")
                sbStockInLcoation.Append("<table style='width:100%;'><tr><td>Stock in location details of <b style='color: rgb(255, 255, 255);background-color: #FF6600;padding: 5px;text-shadow: 1px 1px 2px #2F2626;'>" + HttpUtility.HtmlEncode(ItemName) + "</b></td></tr></table>")
                sbStockInLcoation.Append("<table style='width:100%;' class='RulledTable'>")
                sbStockInLcoation.Append("<tr>")
                sbStockInLcoation.Append("<th>Location</th><th>Outlet</th><th style='text-align:right;'>Qty(No.)</th>")
                sbStockInLcoation.Append("</tr>")
                Dim RowItemCurrStock As DataRow
                For Each RowItemCurrStock In dtStockInlcoation.Rows
                    sbStockInLcoation.Append("<tr>")
                    ' vbProperCase capitalises each word, so "MAIN STORE" is shown as "Main
                    ' Store". Null descriptions become an empty cell instead of failing the
                    ' conversion.
                    If Not IsDBNull(RowItemCurrStock("OUC_DESC")) Then
                        sbStockInLcoation.Append("<td>" + HttpUtility.HtmlEncode(StrConv(RowItemCurrStock("OUC_DESC"), vbProperCase)) + "</td>")
                    Else
                        sbStockInLcoation.Append("<td></td>")
                    End If
                    ' The column is looked up by the literal name 'OUTLET', quotes included, so
                    ' the data layer must return a column named exactly that.
                    If Not IsDBNull(RowItemCurrStock("'OUTLET'")) Then
                        sbStockInLcoation.Append("<td>" + HttpUtility.HtmlEncode(StrConv(RowItemCurrStock("'OUTLET'"), vbProperCase)) + "</td>")
                    Else
                        sbStockInLcoation.Append("<td></td>")
                    End If
                    ' The "##.00" pattern always prints two decimals but suppresses a leading
                    ' zero: 12.5 becomes "12.50", 0.5 becomes ".50" and 0 becomes ".00". A null
                    ' quantity makes Format throw, and the method then returns an empty string.
                    sbStockInLcoation.Append("<td style='text-align: right;'>" + Format(RowItemCurrStock("ITN_QOH"), "##.00") + "</td>")
                    sbStockInLcoation.Append("</tr>")
                Next
                sbStockInLcoation.Append("</table>")
                sbStockInLcoation.Append("</div>")
            End If
            Return sbStockInLcoation.ToString
        Catch ex As Exception
            Return ""
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Same fragment pattern as StockInLocation, for the item's recent purchases. RateRound and
    ''' QtyRound are digit counts passed as text and converted implicitly by FormatNumber. Stock
    ''' value, quantity and free quantity all round with QtyRound; only the purchase rate uses
    ''' RateRound.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function lastThreePurchaseDetails(ItmCode As String, ItemName As String, RateRound As String, QtyRound As String) As String
        Try
            Dim objCommon As New IndentPreparationBLL()
            Dim dtLastThreePur As New DataTable()
            Dim sbLastThreePur As New StringBuilder()
            dtLastThreePur = objCommon.GetlastThreePurchaseDetails(ItmCode)
            If (Not IsNothing(dtLastThreePur) AndAlso dtLastThreePur.Rows.Count > 0) Then
                sbLastThreePur.Append("<div>")
                sbLastThreePur.Append("<table style='width:100%;'><tr><td>Last 3 Purchase details of <b style='color: rgb(255, 255, 255);background-color: #FF6600;padding: 5px;text-shadow: 1px 1px 2px #2F2626;'>" + HttpUtility.HtmlEncode(ItemName) + "</b></td></tr></table>")
                sbLastThreePur.Append("<table style='width:100%;' class='RulledTable'>")
                sbLastThreePur.Append("<tr>")
                ' Qty and Free each span two columns: one cell holds the number and the next holds
                ' purchtype or freetype.
                sbLastThreePur.Append("<th>Doc#</th><th>Bill#</th><th>Pur.Date</th><th>Party</th><th>Batch</th><th style='text-align: right;'>Pur.Rate</th><th style='text-align: right;'>Stock Value</th><th colspan='2' align='center' style='text-align: right;'>Qty</th><th colspan='2' style='text-align: right;'>Free</th>")
                sbLastThreePur.Append("</tr>")

                For Each rowPurchase As DataRow In dtLastThreePur.Rows
                    sbLastThreePur.Append("<tr>")
                    sbLastThreePur.Append("<td>" & HttpUtility.HtmlEncode(rowPurchase("doc").ToString()) & "</td>")
                    sbLastThreePur.Append("<td>" & HttpUtility.HtmlEncode(rowPurchase("bill").ToString()) & "</td>")
                    ' CDate has no null guard here. A null DAY value throws, and the whole method
                    ' then returns an empty string instead of a partial table.
                    sbLastThreePur.Append("<td>" + CDate(rowPurchase("DAY")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture) + "</td>")
                    If Not IsDBNull(rowPurchase("Suplier")) Then
                        sbLastThreePur.Append("<td>" + HttpUtility.HtmlEncode(StrConv(rowPurchase("Suplier"), vbProperCase)) + "</td>")
                    Else
                        sbLastThreePur.Append("<td></td>")
                    End If
                    sbLastThreePur.Append("<td>" & HttpUtility.HtmlEncode(rowPurchase("itc_batchno").ToString()) & "</td>")
                    If Not IsDBNull(rowPurchase("rates")) Then
                        ' Val turns non-numeric text into 0. The FormatNumber flags mean: leading
                        ' zero on, no parentheses for negatives, no digit grouping. So 1234.5 with
                        ' RateRound "2" prints as "1234.50".
                        sbLastThreePur.Append("<td style='text-align: right;'>" + FormatNumber(Val(rowPurchase("rates")), RateRound, TriState.True, TriState.False, TriState.False) + "</td>")
                    Else
                        sbLastThreePur.Append("<td style='text-align: right;'></td>")
                    End If
                    If Not IsDBNull(rowPurchase("stkvalue")) Then
                        sbLastThreePur.Append("<td style='text-align: right;'>" + FormatNumber(Val(rowPurchase("stkvalue")), QtyRound, TriState.True, TriState.False, TriState.False) + "</td>")
                    Else
                        sbLastThreePur.Append("<td style='text-align: right;'></td>")
                    End If

                    If Not IsDBNull(rowPurchase("qty")) Then
                        sbLastThreePur.Append("<td style='text-align: right;'>" + FormatNumber(Val(rowPurchase("qty")), QtyRound, TriState.True, TriState.False, TriState.False) + "</td>")
                    Else
                        sbLastThreePur.Append("<td style='text-align: right;'></td>")
                    End If
                    sbLastThreePur.Append("<td>" & HttpUtility.HtmlEncode(rowPurchase("purchtype").ToString()) & "</td>")
                    If Not IsDBNull(rowPurchase("free")) Then
                        sbLastThreePur.Append("<td style='text-align: right;'>" + FormatNumber(Val(rowPurchase("free")), QtyRound, TriState.True, TriState.False, TriState.False) + "</td>")
                    Else
                        sbLastThreePur.Append("<td style='text-align: right;'></td>")
                    End If
                    sbLastThreePur.Append("<td>" & HttpUtility.HtmlEncode(rowPurchase("freetype").ToString()) & "</td>")
                    sbLastThreePur.Append("</tr>")
                Next
                sbLastThreePur.Append("</table>")
                sbLastThreePur.Append("</div>")
            End If
            Return sbLastThreePur.ToString()
        Catch ex As Exception
            Return ""
        Finally
        End Try
    End Function
    ''' <summary>
    ''' The BLL call receives only the item code and the store counter, so the days argument changes
    ''' only the heading text. Empty result or exception gives an empty string, and cells are
    ''' centred rather than right-aligned.
    ''' </summary>
    <System.Web.Services.WebMethod()>
    Public Shared Function LastXDaysDetaisl(ItmCode As String, ItemName As String, days As String, RateRound As String, QtyRound As String) As String
        Try
            Dim objCommon As New IndentPreparationBLL()
            Dim dtlastDays As New DataTable()
            Dim sblastDays As New StringBuilder()
            dtlastDays = objCommon.GetlastParamDayspurchasenadIssuedQuty(ItmCode, HttpContext.Current.Session("StoreCounter"))
            If (Not IsNothing(dtlastDays) AndAlso dtlastDays.Rows.Count > 0) Then
                sblastDays.Append("<div>")
                sblastDays.Append("<table style='width:100%;'><tr><td>Last " + HttpUtility.HtmlEncode(days) + " days Purchased and Issued qty  of <b style='color: rgb(255, 255, 255);background-color: #FF6600;padding: 5px;text-shadow: 1px 1px 2px #2F2626;'>" + HttpUtility.HtmlEncode(ItemName) + "</b></td></tr></table>")
                sblastDays.Append("<table style='width:100%;' class='RulledTable'>")
                sblastDays.Append("<tr>")
                sblastDays.Append("<th style='text-align: center;'>Purchased Qty</th><th  style='text-align: center;'>Issued Qty</th>")
                sblastDays.Append("</tr>")
                Dim rowDaysPurIssue As DataRow
                For Each rowDaysPurIssue In dtlastDays.Rows
                    sblastDays.Append("<tr>")
                    If Not IsDBNull(rowDaysPurIssue("purchase")) Then
                        sblastDays.Append("<td style='text-align: center;'>" + FormatNumber(Val(rowDaysPurIssue("purchase")), QtyRound, TriState.True, TriState.False, TriState.False) + "</td>")
                    Else
                        sblastDays.Append("<td style='text-align: center;'></td>")
                    End If
                    If Not IsDBNull(rowDaysPurIssue("issued")) Then
                        sblastDays.Append("<td style='text-align: center;'>" + FormatNumber(Val(rowDaysPurIssue("issued")), QtyRound, TriState.True, TriState.False, TriState.False) + "</td>")
                    Else
                        sblastDays.Append("<td style='text-align: center;'></td>")
                    End If
                    sblastDays.Append("</tr>")
                Next
                sblastDays.Append("</table>")
                sblastDays.Append("</div>")
            End If
            Return sblastDays.ToString()
        Catch ex As Exception
            Return ""
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Binds an empty table that carries every column the item template evaluates, so the repeater
    ''' renders only its header and footer entry row. Blanking hidInSlno and hidIndentNo means
    ''' btSave_Click will send empty indent numbers. The search fields are reset to today and type
    ''' "S", and btSave is re-enabled.
    ''' </summary>
    Private Sub DefaultFillRepater()
        Dim dt As New DataTable
        Dim genObj As New GenFunction
        dt.Columns.Add("Sl")
        dt.Columns.Add("VSl")
        dt.Columns.Add("Item")
        dt.Columns.Add("Itemcode")
        dt.Columns.Add("supcode")
        dt.Columns.Add("Quantity")

        dt.Columns.Add("Date")
        dt.Columns.Add("Unit")
        dt.Columns.Add("Supplier")
        dt.Columns.Add("Saved")
        dt.Columns.Add("Removed")
        dt.Columns.Add("ITN_SLNO")
        dt.Columns.Add("PSTITN_QOH")
        dt.Columns.Add("Loc_stock")
        dt.Columns.Add("ROLQTY")
        dt.Columns.Add("ReqSlno")
        RptAddItems.DataSource = dt
        RptAddItems.DataBind()

        ' After binding, the repeater's last child control is the footer item, and its first child
        ' holds the entry controls. The footer date box is seeded with today each time the grid is
        ' rebound.
        CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
        hidInSlno.Value = ""
        hidIndentNo.Value = ""
        hidReorderLevel.Value = ""
        txtDate.Value = objGenFun.GetDateString(DateTime.Now.Date, "dd/MM/yyyy")
        Dim dtIndentNo As New DataTable
        dtIndentNo = New IndentPreparationBLL().FetchIndentNO(Session("StoreCounter"))
        indentnumber.Value = dtIndentNo.Rows(0)("INNO")
        txtIndentNo.Value = ""
        txtRemarks.Value = ""
        CmbType.SelectedValue = "S"
        btSave.Enabled = True
        genObj.RunScript(Me, "setpageheight();", True)
    End Sub

    ''' <summary>
    ''' The grid has no stored data source, so each command rebuilds a DataTable from the posted
    ''' control values of every row. Sl identifies a row and is matched against the command argument
    ''' through slnohidden. VSl counts only non-removed rows. Removed = "1" is a soft delete: the
    ''' row is hidden but still posted and sent to the save.
    ''' </summary>
    Protected Sub RptAddItems_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptAddItems.ItemCommand
        Try
            Dim dt As New DataTable
            Dim slnocal As Integer = 0
            Dim virtualSlno As Integer = 0
            Dim dr As DataRow
            Dim UpdatEdit As Integer = 0
            Dim genObj As New GenFunction
            dt.Columns.Add("VSl")
            dt.Columns.Add("Sl")
            dt.Columns.Add("Item")
            dt.Columns.Add("Itemcode")
            dt.Columns.Add("supcode")
            dt.Columns.Add("Quantity")
            dt.Columns.Add("Date")
            dt.Columns.Add("Unit")
            dt.Columns.Add("Supplier")
            dt.Columns.Add("Saved")
            dt.Columns.Add("Removed")
            dt.Columns.Add("ITN_SLNO")
            dt.Columns.Add("PSTITN_QOH")
            dt.Columns.Add("Loc_stock")
            dt.Columns.Add("POQTY")
            dt.Columns.Add("ROLQTY")
            dt.Columns.Add("ReqSlno")
            Select Case e.CommandName
                Case "AddRow"

                    With RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)
                        ' The footer entry is checked before anything is rebuilt. An early exit
                        ' leaves the grid exactly as posted and skips repeaterSlnoSet.
                        If CType(.FindControl("TxtItem"), HtmlInputText).Value = "" Then
                            genObj.RunScript(Me, "ShowError('Warning','Item Name cannot be blank');", False)
                            genObj.RunScript(Me, "setpageheight();", True)
                            CType(.FindControl("TxtItem"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        If Val(CType(.FindControl("TxtQty"), HtmlInputText).Value) <= 0 Then
                            genObj.RunScript(Me, "ShowError('Warning','Quantity cannot be blank');", False)
                            genObj.RunScript(Me, "setpageheight();", True)

                            CType(.FindControl("TxtQty"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        ' Val reads only the leading digits of the date text, so "05/06/2024"
                        ' gives 5 and passes. Only a blank or non-numeric start yields 0 and
                        ' fails; the real parse happens further down.
                        If Val(CType(.FindControl("txtDate"), HtmlInputText).Value) <= 0 Then
                            genObj.RunScript(Me, "ShowError('Warning','Date cannot be blank');", False)
                            genObj.RunScript(Me, "setpageheight();", True)
                            CType(.FindControl("txtDate"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                    End With
                    dt.Clear()
                    For i As Integer = 0 To RptAddItems.Items.Count - 1
                        dr = dt.NewRow()
                        slnocal = slnocal + 1
                        ' In edit mode the existing Sl values are kept, so the Sl stored in
                        ' footerslno by EditRow can still be found below. Otherwise rows are
                        ' renumbered 1..n in grid order.
                        If hdnMode.Value = "E" Then
                            dr("Sl") = CType(RptAddItems.Items(i).FindControl("slnohidden"), HtmlInputHidden).Value
                        Else
                            dr("Sl") = slnocal
                        End If
                        ' For rows flagged Removed 0, 1, 0 the running VSl values come out as 1,
                        ' 1, 2. A removed row repeats the previous number, and the row is hidden
                        ' anyway.
                        If CType(RptAddItems.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                            virtualSlno = virtualSlno + 1
                        End If
                        dr("VSl") = virtualSlno
                        dr("Item") = CType(RptAddItems.Items(i).FindControl("TxtItembind"), HtmlInputText).Value
                        dr("Itemcode") = CType(RptAddItems.Items(i).FindControl("TxtItembindhidden"), HtmlInputHidden).Value
                        dr("supcode") = CType(RptAddItems.Items(i).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value
                        dr("Quantity") = CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value
                        Dim dtDate As DateTime
                        ' A blank date is stored as Date.MinValue so the untyped column always
                        ' holds a date. Text that fails to parse ends up as whatever dtDate holds
                        ' after the ConvertToDate call.
                        If CType(RptAddItems.Items(i).FindControl("txtDatebind"), HtmlInputText).Value.Trim.Length > 0 Then
                            If Not objGenFun.ConvertToDate(CType(RptAddItems.Items(i).FindControl("txtDatebind"), HtmlInputText).Value.Trim, dtDate, "dd/MM/yyyy") Then
                                dr("Date") = Date.MinValue
                            End If
                            dr("Date") = dtDate
                        Else
                            dr("Date") = Date.MinValue
                        End If
                        dr("Unit") = CType(RptAddItems.Items(i).FindControl("txtUnitbind"), HtmlInputText).Value
                        dr("Supplier") = CType(RptAddItems.Items(i).FindControl("txtSupplierbind"), HtmlInputText).Value
                        dr("Saved") = CType(RptAddItems.Items(i).FindControl("HidSaved"), HtmlInputHidden).Value
                        dr("Removed") = CType(RptAddItems.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                        dr("ITN_SLNO") = Val(CType(RptAddItems.Items(i).FindControl("hidItnSlno"), HtmlInputHidden).Value.Trim())
                        dr("PSTITN_QOH") = CType(RptAddItems.Items(i).FindControl("txtQOH"), HtmlInputText).Value
                        dr("Loc_stock") = Val(CType(RptAddItems.Items(i).FindControl("txtlocstockbind"), HtmlInputText).Value)
                        dr("POQTY") = Val(CType(RptAddItems.Items(i).FindControl("txtPOQty"), HtmlInputText).Value)
                        dr("ROLQTY") = Val(CType(RptAddItems.Items(i).FindControl("TxtROLQty"), HtmlInputText).Value)
                        dr("ReqSlno") = CType(RptAddItems.Items(i).FindControl("hdnReqSlno"), HtmlInputHidden).Value
                        dt.Rows.Add(dr)

                    Next
                    With RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)
                        Dim itemcode As String = CType(.FindControl("TxtItemhidden"), HtmlInputHidden).Value.Trim()
                        ' The duplicate check applies only when not editing. It skips rows already
                        ' soft-deleted, so an item removed earlier can be added again as a new
                        ' row.
                        If hdnMode.Value.Trim() <> "E" And dt.Select("Itemcode='" & itemcode & "' and Removed <> 1").Count > 0 Then
                            genObj.RunScript(Me, "ShowError('Warning','Item duplicate ');", False)
                            genObj.RunScript(Me, "setpageheight();", True)
                            CType(.FindControl("TxtItem"), HtmlInputText).Focus()
                            Exit Sub
                        End If
                        dr = dt.NewRow()
                        dr("Sl") = slnocal + 1


                        ' When editing and footerslno matches an existing Sl, dr is switched to
                        ' that existing row, so the assignments below update it in place rather
                        ' than adding a row. hdnMode is set to "0" so the next AddRow appends
                        ' again.
                        If dt.Select("Sl='" & CType(.FindControl("footerslno"), HtmlInputHidden).Value & "'").Count <> 0 And hdnMode.Value = "E" Then
                            hdnMode.Value = "0"
                            UpdatEdit = 1
                            dr = dt.Select("Sl='" & CType(.FindControl("footerslno"), HtmlInputHidden).Value & "'").FirstOrDefault()
                        Else
                            dr("Sl") = slnocal + 1
                        End If
                        dr("Item") = CType(.FindControl("TxtItem"), HtmlInputText).Value
                        dr("Itemcode") = CType(.FindControl("TxtItemhidden"), HtmlInputHidden).Value
                        dr("supcode") = CType(.FindControl("txtSupplierhidden"), HtmlInputHidden).Value

                        dr("Quantity") = CType(.FindControl("TxtQty"), HtmlInputText).Value

                        Dim dtDate As DateTime
                        If CType(.FindControl("txtDate"), HtmlInputText).Value.Trim.Length > 0 Then
                            If Not objGenFun.ConvertToDate(CType(.FindControl("txtDate"), HtmlInputText).Value.Trim, dtDate, "dd/MM/yyyy") Then
                                dr("Date") = Date.MinValue
                            End If
                            dr("Date") = dtDate
                        Else
                            dr("Date") = Date.MinValue
                        End If

                        dr("Unit") = CType(.FindControl("txtUnit"), HtmlInputText).Value
                        dr("Supplier") = CType(.FindControl("txtSupplier"), HtmlInputText).Value
                        ' A new row is added first, so Rows.Count already includes it: with 3
                        ' earlier rows, Count is 4 and ITN_SLNO becomes 5. New rows start as not
                        ' saved and not removed. An edited row instead keeps the ITN_SLNO, Saved
                        ' and Removed values that EditRow copied into the footer's hidden fields.
                        If Not UpdatEdit = 1 Then
                            dt.Rows.Add(dr)

                            dr("ITN_SLNO") = dt.Rows.Count + 1
                            dr("Saved") = 0
                            dr("Removed") = 0

                        Else

                            dr("ITN_SLNO") = CType(.FindControl("hidItnSlno"), HtmlInputHidden).Value
                            dr("Saved") = CType(.FindControl("HidSaved"), HtmlInputHidden).Value
                            dr("Removed") = CType(.FindControl("hidRemoved"), HtmlInputHidden).Value

                        End If

                        ' VSl continues the count from the loop, but the displayed numbers are
                        ' recalculated by repeaterSlnoSet after the rebind, so this value only
                        ' feeds the bound template.
                        If CType(.FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                            virtualSlno = virtualSlno + 1
                        Else
                            virtualSlno = virtualSlno - 1
                        End If
                        dr("PSTITN_QOH") = CType(.FindControl("txtfooterQOH"), HtmlInputText).Value
                        dr("Loc_stock") = Val(CType(.FindControl("hdnFootlocStock"), HtmlInputText).Value)
                        dr("POQTY") = Val(CType(.FindControl("txtFootPoQTy"), HtmlInputText).Value)
                        dr("ROLQTY") = Val(CType(.FindControl("txtFootROLQty"), HtmlInputText).Value)
                        dr("ReqSlno") = CType(.FindControl("hdnFootReqSlno"), HtmlInputHidden).Value
                        dr("VSl") = virtualSlno
                    End With
                    ' After the rebind the footer is recreated, so its date is reset to today and
                    ' TxtItem is re-enabled. EditRow had disabled TxtItem to keep the item fixed
                    ' while editing.
                    dt.AcceptChanges()
                    RptAddItems.DataSource = dt
                    RptAddItems.DataBind()
                    RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem").Focus()
                    CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
                    CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Disabled = False

                ' Does not rebind. It copies the chosen row's values, including the hidden
                ' ITN_SLNO, Saved, Removed and requisition number, into the footer and sets
                ' hdnMode to "E". The next AddRow then writes them back into that same row. The
                ' item box is disabled so only quantity, date and supplier details change.
                Case "EditRow"
                    hdnMode.Value = "E"
                    dt.Clear()
                    For i As Integer = 0 To RptAddItems.Items.Count - 1
                        If e.CommandArgument = CType(RptAddItems.Items(i).FindControl("slnohidden"), HtmlInputHidden).Value Then

                            With RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)
                                CType(.FindControl("footerslno"), HtmlInputHidden).Value = CType(RptAddItems.Items(i).FindControl("slnohidden"), HtmlInputHidden).Value
                                CType(.FindControl("TxtItem"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("TxtItembind"), HtmlInputText).Value
                                CType(.FindControl("TxtItemhidden"), HtmlInputHidden).Value = CType(RptAddItems.Items(i).FindControl("TxtItembindhidden"), HtmlInputHidden).Value
                                CType(.FindControl("txtSupplierhidden"), HtmlInputHidden).Value = CType(RptAddItems.Items(i).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value
                                CType(.FindControl("TxtQty"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value
                                CType(.FindControl("txtDate"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("txtDatebind"), HtmlInputText).Value
                                CType(.FindControl("txtUnit"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("txtUnitbind"), HtmlInputText).Value
                                CType(.FindControl("txtSupplier"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("txtSupplierbind"), HtmlInputText).Value
                                CType(.FindControl("hidItnSlno"), HtmlInputHidden).Value = CType(RptAddItems.Items(i).FindControl("hidItnSlno"), HtmlInputHidden).Value
                                CType(.FindControl("TxtItem"), HtmlInputText).Disabled = True
                                CType(.FindControl("txtfooterQOH"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("txtQOH"), HtmlInputText).Value
                                CType(.FindControl("hdnFootlocStock"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("txtlocstockbind"), HtmlInputText).Value
                                CType(.FindControl("txtFootROLQty"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("TxtROLQty"), HtmlInputText).Value
                                CType(.FindControl("txtFootPoQTy"), HtmlInputText).Value = CType(RptAddItems.Items(i).FindControl("txtPOQty"), HtmlInputText).Value

                                CType(.FindControl("HidSaved"), HtmlInputHidden).Value = CType(RptAddItems.Items(i).FindControl("HidSaved"), HtmlInputHidden).Value
                                CType(.FindControl("hidRemoved"), HtmlInputHidden).Value = CType(RptAddItems.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                                CType(.FindControl("hdnFootReqSlno"), HtmlInputHidden).Value = CType(RptAddItems.Items(i).FindControl("hdnReqSlno"), HtmlInputHidden).Value
                                CType(.FindControl("TxtQty"), HtmlInputText).Focus()
                            End With
                        End If
                    Next

                ' Soft delete. Every row is rebuilt with Sl renumbered 1..n, and the row whose
                ' slnohidden matches the command argument gets Removed = 1. The other rows keep
                ' their flag, so saved rows can still be sent to the save as removed.
                Case "DeleteRow"
                    dt.Clear()
                    For i As Integer = 0 To RptAddItems.Items.Count - 1
                        dr = dt.NewRow()

                        slnocal = slnocal + 1
                        dr("Sl") = slnocal
                        dr("Item") = CType(RptAddItems.Items(i).FindControl("TxtItembind"), HtmlInputText).Value
                        dr("Itemcode") = CType(RptAddItems.Items(i).FindControl("TxtItembindhidden"), HtmlInputHidden).Value
                        dr("supcode") = CType(RptAddItems.Items(i).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value
                        dr("Quantity") = CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value


                        Dim dtDate As DateTime
                        If CType(RptAddItems.Items(i).FindControl("txtDatebind"), HtmlInputText).Value.Trim.Length > 0 Then
                            If Not objGenFun.ConvertToDate(CType(RptAddItems.Items(i).FindControl("txtDatebind"), HtmlInputText).Value.Trim, dtDate, "dd/MM/yyyy") Then
                                dr("Date") = Date.MinValue
                            End If
                            dr("Date") = dtDate
                        Else
                            dr("Date") = Date.MinValue
                        End If


                        dr("Unit") = CType(RptAddItems.Items(i).FindControl("txtUnitbind"), HtmlInputText).Value
                        dr("Supplier") = CType(RptAddItems.Items(i).FindControl("txtSupplierbind"), HtmlInputText).Value

                        dr("Saved") = CType(RptAddItems.Items(i).FindControl("HidSaved"), HtmlInputHidden).Value
                        dr("ITN_SLNO") = CType(RptAddItems.Items(i).FindControl("hidItnSlno"), HtmlInputHidden).Value
                        dr("PSTITN_QOH") = CType(RptAddItems.Items(i).FindControl("txtQOH"), HtmlInputText).Value
                        dr("Loc_stock") = Val(CType(RptAddItems.Items(i).FindControl("txtlocstockbind"), HtmlInputText).Value)
                        dr("POQTY") = Val(CType(RptAddItems.Items(i).FindControl("txtPOQty"), HtmlInputText).Value)
                        dr("ROLQTY") = Val(CType(RptAddItems.Items(i).FindControl("TxtROLQty"), HtmlInputText).Value)
                        dr("ReqSlno") = CType(RptAddItems.Items(i).FindControl("hdnReqSlno"), HtmlInputHidden).Value
                        dr("Saved") = CType(RptAddItems.Items(i).FindControl("HidSaved"), HtmlInputHidden).Value
                        If e.CommandArgument = CType(RptAddItems.Items(i).FindControl("slnohidden"), HtmlInputHidden).Value Then


                            dr("Removed") = 1
                        Else
                            dr("Removed") = CType(RptAddItems.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                        End If
                        ' virtualSlno starts at 0 and only goes down, once per row that was
                        ' already removed. VSl here is therefore 0 or negative, and the visible
                        ' numbering comes from repeaterSlnoSet at the end.
                        If CType(RptAddItems.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                        Else
                            virtualSlno = virtualSlno - 1
                        End If
                        dr("VSl") = virtualSlno
                        dt.Rows.Add(dr)

                    Next
                    dt.AcceptChanges()
                    RptAddItems.DataSource = dt
                    RptAddItems.DataBind()
                    CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
                    ' e.Item.ItemIndex is the deleted row's index from before the rebind. Focus
                    ' moves to the row above it, or to the row below when it was first. If no
                    ' neighbour exists, for example when the only row is deleted, the out-of-range
                    ' error is swallowed.
                    Try
                        If (RptAddItems.Items.Count - 1 > e.Item.ItemIndex - 1) And e.Item.ItemIndex > 0 Then
                            CType(RptAddItems.Items(e.Item.ItemIndex - 1).FindControl("TxtQtybind"), HtmlInputText).Focus()

                        Else
                            CType(RptAddItems.Items(e.Item.ItemIndex + 1).FindControl("TxtQtybind"), HtmlInputText).Focus()
                        End If

                    Catch ex As Exception
                    End Try

                ' Blanks the footer entry fields and sets the quantity to "0". The footer date and
                ' the footer's Saved, Removed and footerslno hidden fields keep their values.
                Case "ClearTxt"
                    With RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0)
                        CType(.FindControl("TxtItem"), HtmlInputText).Value = ""
                        CType(.FindControl("TxtItemhidden"), HtmlInputHidden).Value = ""
                        CType(.FindControl("txtSupplierhidden"), HtmlInputHidden).Value = ""
                        CType(.FindControl("TxtQty"), HtmlInputText).Value = "0"
                        CType(.FindControl("txtUnit"), HtmlInputText).Value = ""
                        CType(.FindControl("txtSupplier"), HtmlInputText).Value = ""
                        CType(.FindControl("hidItnSlno"), HtmlInputHidden).Value = ""
                        CType(.FindControl("txtfooterQOH"), HtmlInputText).Value = ""
                        CType(.FindControl("hdnFootlocStock"), HtmlInputText).Value = ""
                        CType(.FindControl("txtFootROLQty"), HtmlInputText).Value = ""
                    End With
            End Select
            ' Runs after every command that reaches the end of the Select, so the visible serial
            ' numbers stay consecutive among non-removed rows.
            repeaterSlnoSet()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Add/Edit items ');", True)
            objGenFun.RunScript(Me, "setpageheight();", True)
        End Try
    End Sub
    ''' <summary>
    ''' Numbers only the rows not flagged as removed: flags 0, 1, 0, 0 give 1, blank, 2, 3. Removed
    ''' rows keep their old txtSlno value, but ItemDataBound hides them.
    ''' </summary>
    Private Sub repeaterSlnoSet()
        Dim slnonew As Integer = 0
        For index As Integer = 0 To RptAddItems.Items.Count - 1


            If CType(RptAddItems.Items(index).FindControl("hidRemoved"), HtmlInputHidden).Value <> "1" Then
                slnonew = slnonew + 1
                CType(RptAddItems.Items(index).FindControl("txtSlno"), HtmlInputText).Value = slnonew
            End If
        Next
    End Sub
    Protected Sub RptAddItems_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptAddItems.ItemDataBound
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            ' Comparing the hidden value with the integer 1 converts the string to a number, so
            ' the bound Removed value must be numeric text. Hidden items remain in
            ' RptAddItems.Items, which is how the other handlers still read and save them.
            If CType(e.Item.FindControl("hidRemoved"), HtmlInputHidden).Value = 1 Then
                e.Item.Visible = False
            End If
        End If
    End Sub
    ''' <summary>
    ''' The button is disabled first and re-enabled on every early exit and on failure. The outlet
    ''' check runs before the type check and applies to every type except "R". Index 0 of
    ''' IndentTypeDdl counts as no type chosen.
    ''' </summary>
    Protected Sub btSave_Click(sender As Object, e As System.EventArgs) Handles btSave.Click
        Try
            btSave.Enabled = False
            Dim IndPrepI As New IndentPreparationDto
            Dim Obj As New IndentPreparationBLL
            Dim objSetting = New SettingsBLL
            Dim dt As New DataTable
            Dim dt1 As New DataTable
            Dim genFun As New GenFunction

            If IndentTypeDdl.SelectedValue <> "R" Then
                If txtOutlet.Value.Trim().Length <= 0 Or txtoutlethidden.Value.Trim.Length <= 0 Then
                    genFun.RunScript(Me, "ShowError('Warning','Outlet cannot be blank');", False)
                    genFun.RunScript(Me, "setpageheight();", True)
                    txtOutlet.Focus()
                    btSave.Enabled = True
                    Exit Sub

                End If
            End If
            If IndentTypeDdl.SelectedIndex <= 0 Then
                genFun.RunScript(Me, "ShowError('Warning','Please select any type');", False)
                genFun.RunScript(Me, "setpageheight();", True)
                IndentTypeDdl.Focus()
                btSave.Enabled = True
                Exit Sub
            End If


            dt1 = Obj.FetchIndentNO(Session("StoreCounter"))
            dt = Obj.FetchIncSLNO(Session("HoCode"))
            ' These hold the numbers EditIndent loaded for an existing indent. After
            ' DefaultFillRepater or ClearData they are blank.
            IndPrepI.IN_NO = hidIndentNo.Value.Trim
            IndPrepI.INC_SLNO = hidInSlno.Value.Trim
            Dim dtDate As DateTime
            ' An unparsable header date throws here. The outer Catch then logs it, shows the
            ' generic save error and re-enables the button. A blank date falls back to the current
            ' date and time.
            If Datelbl.Value.Trim.Length > 0 Then
                If Not genFun.ConvertToDate(Datelbl.Value.Trim, dtDate, "dd/MM/yyyy") Then
                    genFun.RunScript(Me, "setpageheight();", True)
                    Throw New Exception("Invalid date")
                End If
                IndPrepI.IND_DATE = dtDate
            Else
                IndPrepI.IND_DATE = Date.Now

            End If

            IndPrepI.OU_CODE = txtoutlethidden.Value
            IndPrepI.INC_TYPE = IndentTypeDdl.SelectedValue
            IndPrepI.INC_REMARK = txtRemarks.Value
            IndPrepI.US_CODE = Session("UserCode")
            IndPrepI.ST_CODE = Session("StoreCounter")
            ' The financial year is taken from the current date, not from IND_DATE, so a
            ' back-dated indent is filed under today's year.
            IndPrepI.IND_FINYEAR = objSetting.GetFinancialYear(Date.Now)
            IndPrepI.INC_MHCODE = Session("HoCode")
            IndPrepI.MultiHospitalCode = Session("HoCode")

            Dim IndentPrepareDetailDto As IndentpreparationDetailDTO
            Dim dteditdate As DateTime = New DateTime()
            ' Every grid row, hidden removed rows included, adds a detail object. Rows with
            ' quantity 0 or less add an empty DTO because the With block fills nothing for them.
            ' The result of ConvertToDate is not checked here.
            For i As Integer = 0 To RptAddItems.Items.Count - 1
                IndentPrepareDetailDto = New IndentpreparationDetailDTO()
                With IndentPrepareDetailDto
                    If Val(CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value) > 0 Then

                        genFun.ConvertToDate(CType(RptAddItems.Items(i).FindControl("txtDatebind"), HtmlInputText).Value, dteditdate, "dd/MM/yyyy")
                        .IT_CODE = CType(RptAddItems.Items(i).FindControl("TxtItembindhidden"), HtmlInputHidden).Value
                        .INN_QTY = Val(CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value)
                        .IND_DATE = dteditdate
                        .SU_CODE = CType(RptAddItems.Items(i).FindControl("txtSupplierbindhidden"), HtmlInputHidden).Value
                        .INN_ORDQTY = Val(CType(RptAddItems.Items(i).FindControl("TxtQtybind"), HtmlInputText).Value)
                        .Saved = CType(RptAddItems.Items(i).FindControl("HidSaved"), HtmlInputHidden).Value
                        .Removed = CType(RptAddItems.Items(i).FindControl("hidRemoved"), HtmlInputHidden).Value
                        .ITN_SLNO = CType(RptAddItems.Items(i).FindControl("hidItnSlno"), HtmlInputHidden).Value
                        .IT_NAME = CType(RptAddItems.Items(i).FindControl("hiditname"), HtmlInputHidden).Value
                        .ReqSlno = CType(RptAddItems.Items(i).FindControl("hdnReqSlno"), HtmlInputHidden).Value
                    End If

                End With
                IndPrepI.LisDetial.Add(IndentPrepareDetailDto)
            Next
            Dim savedIndentNo As String = ""
            ' Items.Count includes hidden removed rows, so a grid whose rows are all removed still
            ' goes to the save.
            If RptAddItems.Items.Count > 0 Then

                savedIndentNo = Obj.SaveIndentPreparation(IndPrepI, hdnpramQtnbased.Value)
                ' Only Nothing counts as failure, so an empty string returned by the BLL is
                ' treated as saved. ClearData calls DefaultFillRepater, which enables btSave
                ' again, so the page is ready for the next indent despite the disable just before.
                If Not IsNothing(savedIndentNo) Then
                    genFun.RunScript(Me, "ShowError('Success','Indent Prepared...');", False)
                    genFun.RunScript(Me, "setpageheight();", True)
                    btSave.Enabled = False
                    ClearData()
                Else
                    genFun.RunScript(Me, "ShowError('Error','Failed to save...');", False)
                    genFun.RunScript(Me, "setpageheight();", True)

                    btSave.Enabled = True
                End If
            Else
                genFun.RunScript(Me, "ShowError('Warning','No item found for save...');", False)
                genFun.RunScript(Me, "setpageheight();", True)

                btSave.Enabled = True
                BtnDelete.Visible = False
                Exit Sub
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to save indent preparation ');", True)
            objGenFun.RunScript(Me, "setpageheight();", True)
            btSave.Enabled = True
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the grid for the new type through TypeChange, then re-enables save in case an
    ''' earlier save or lock left it disabled.
    ''' </summary>
    Protected Sub IndentTypeDdl_SelectedIndexChanged(sender As Object, e As EventArgs) Handles IndentTypeDdl.SelectedIndexChanged
        TypeChange()
        btSave.Enabled = True
    End Sub
    ''' <summary>
    ''' PoType ends as "N" only when the query string Mode is absent or "N" and chkPo is ticked;
    ''' every other combination gives "O". For example, Mode absent with chkPo unticked gives "O".
    ''' </summary>
    Private Sub TypeChange()

        Try
            Dim PoType As String = "N"
            If Not IsNothing(Request("Mode")) Then
                PoType = Request("Mode")
            End If


            If PoType = "N" And chkPo.Checked Then
                PoType = "N"
            Else
                PoType = "O"
            End If

            Dim Obj As New IndentPreparationBLL
            Dim dtPendingReq As New DataTable
            ' Type "R" locks the outlet box. Every other type except "T" needs an outlet first.
            ' Without one, the type is reset to the placeholder and the grid is cleared.
            txtOutlet.Disabled = False
            If IndentTypeDdl.SelectedValue = "R" Then
                txtOutlet.Disabled = True
            ElseIf IndentTypeDdl.SelectedValue <> "T" Then
                If txtoutlethidden.Value.Trim().Length <= 0 Or txtOutlet.Value.Trim.Length <= 0 Then
                    objGenFun.RunScript(Me, "ShowError('Warning','Must select any one outlet  ');", True)
                    objGenFun.RunScript(Me, "setpageheight();", True)
                    txtOutlet.Focus()
                    IndentTypeDdl.SelectedIndex = 0
                    DefaultFillRepater()
                    Exit Sub
                End If

            End If

            ' "P" binds the outlet's pending requisitions straight into the grid. "O" and "T" only
            ' open the client reorder-level dialog, and the grid is filled later by
            ' BtnloadStockInOutLetOrStore. "S" starts an empty grid. "R" lists pending store
            ' requisitions for selection, which LoadPendingStoreReq later turns into grid rows.
            If IndentTypeDdl.SelectedIndex > 0 Then
                If IndentTypeDdl.SelectedValue = "P" Then
                    dtPendingReq = Obj.GetPendingRequesition("S"c, Session("StoreCounter"), Session("HoCode"), txtoutlethidden.Value.Trim, hdnpramQtnbased.Value, 0, "", "", PoType)

                    If dtPendingReq.Rows.Count <= 0 Then
                        IndentTypeDdl.SelectedIndex = 0
                        objGenFun.RunScript(Me, "ShowError('Warning','No item found  ');", True)
                        objGenFun.RunScript(Me, "setpageheight();", True)
                        DefaultFillRepater()
                        Exit Sub
                    End If

                    RptAddItems.DataSource = dtPendingReq
                    RptAddItems.DataBind()
                ElseIf IndentTypeDdl.SelectedValue = "O" Or IndentTypeDdl.SelectedValue = "T" Then
                    objGenFun.RunScript(Me, "ReorderLevelDialog('" + IndentTypeDdl.SelectedValue + "');", True)
                    objGenFun.RunScript(Me, "setpageheight();", True)
                    Exit Sub

                ElseIf IndentTypeDdl.SelectedValue = "S" Then
                    DefaultFillRepater()

                ElseIf IndentTypeDdl.SelectedValue = "R" Then
                    'Store Requisition 
                    dtPendingReq = Obj.GetPendingRequesition("S"c, Session("StoreCounter"), Session("HoCode"), "", hdnpramQtnbased.Value, Val(txtMaxItems.Value), "", "", PoType)

                    If dtPendingReq.Rows.Count <= 0 Then
                        IndentTypeDdl.SelectedIndex = 0
                        objGenFun.RunScript(Me, "ShowError('Warning','No item found  ');", True)
                        objGenFun.RunScript(Me, "setpageheight();", True)
                        txtOutlet.Disabled = False
                        DefaultFillRepater()
                        Exit Sub
                    End If
                    ' Distinct on the four requisition columns so each requisition appears once
                    ' even if it has many items. The empty ITEM and ITEMCODE columns let
                    ' rptPendStoreReq use the same template as the item-wise list. The Select call
                    ' returns the rows ordered by DATE, then SR_NO.
                    Dim dv = New DataView(dtPendingReq)
                    Dim dt As DataTable = dv.ToTable(True, "SR_NO", "DATE", "SRC_SLNO", "SRC_REQUEST")
                    dt.Columns.Add("ITEM")
                    dt.Columns.Add("ITEMCODE")
                    rptPendStoreReq.DataSource = dt.Select("", "DATE,SR_NO")
                    rptPendStoreReq.DataBind()
                    objGenFun.RunScript(Me, "ShowStoreReqDialog();", True)

                End If

                repeaterSlnoSet()

            End If
            ' Reached for "P", "S" and "R", and when no type is chosen. The footer exists in each
            ' of these cases because every branch has bound the grid.
            CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Focus()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to change indent type ');", True)
            objGenFun.RunScript(Me, "setpageheight();", True)
            txtOutlet.Disabled = False
            IndentTypeDdl.SelectedIndex = 0
        End Try

    End Sub
    ''' <summary>
    ''' Re-runs TypeChange so the grid is reloaded for the newly chosen outlet under the current
    ''' type.
    ''' </summary>
    Protected Sub BtnOutletChange_ServerClick(sender As Object, e As EventArgs) Handles BtnOutletChange.ServerClick

        TypeChange()
        objGenFun.RunScript(Me, "setpageheight();", True)

    End Sub
    ''' <summary>
    ''' Second half of the "O" and "T" flow, run after the reorder dialog sets hidReorderLevel and
    ''' the filters. The grid is bound before the empty check, so an empty result binds, then resets
    ''' the type and rebinds a blank grid. The Finally block puts hidReorderLevel back to "I"
    ''' whether or not the load succeeded.
    ''' </summary>
    Protected Sub BtnloadStockInOutLetOrStore_ServerClick(sender As Object, e As EventArgs) Handles BtnloadStockInOutLetOrStore.ServerClick
        Try
            Dim PoType As String = "N"
            If Not IsNothing(Request("Mode")) Then
                PoType = Request("Mode")
            End If


            If PoType = "N" And chkPo.Checked Then
                PoType = "N"
            Else
                PoType = "O"
            End If

            Dim Obj As New IndentPreparationBLL
            Dim dtOutletStock As New DataTable
            Dim catCodes = ""
            If IndentTypeDdl.SelectedValue = "O" Then
                objGenFun.RunScript(Me, "$('.LblReaorderHead').text('Re-Order Level');", True)
                dtOutletStock = Obj.GetStockInOutletitems(txtoutlethidden.Value.Trim, Session("StoreCounter"), hidReorderLevel.Value.Trim, hdnpramQtnbased.Value, PoType)
                RptAddItems.DataSource = dtOutletStock
                RptAddItems.DataBind()
                If dtOutletStock.Rows.Count <= 0 Then
                    IndentTypeDdl.SelectedIndex = 0
                    objGenFun.RunScript(Me, "ShowError('Warning','No item found in " + HttpUtility.JavaScriptStringEncode(txtOutlet.Value.ToLower()) + "');", True)
                    objGenFun.RunScript(Me, "setpageheight();", True)
                    DefaultFillRepater()
                End If
            ElseIf IndentTypeDdl.SelectedValue = "T" Then
                objGenFun.RunScript(Me, "$('.LblReaorderHead').text('Re-Order Level');", True)
                catCodes = hdnCategoryCodes.Value.Trim()
                If (catCodes.Length > 0) Then
                    ' Quotes are doubled first, then commas become "','", so "C1,C'2" becomes
                    ' "C1','C''2". Wrapping the result in single quotes yields a quoted list.
                    catCodes = catCodes.Replace("'", "''").Replace(",", "','")
                End If
                dtOutletStock = Obj.GetStockInStoreitems(Session("StoreCounter"), hidReorderLevel.Value.Trim, hdnpramQtnbased.Value, hidABCClass.Value, catCodes, PoType)
                RptAddItems.DataSource = dtOutletStock
                RptAddItems.DataBind()
                If dtOutletStock.Rows.Count <= 0 Then
                    IndentTypeDdl.SelectedIndex = 0
                    objGenFun.RunScript(Me, "ShowError('Warning','No item found in " + HttpUtility.JavaScriptStringEncode(Session("CounterName").ToString().ToLower()) + "');", True)
                    objGenFun.RunScript(Me, "setpageheight();", True)
                    DefaultFillRepater()
                End If
            End If
            repeaterSlnoSet()
            CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Focus()
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")


            objGenFun.RunScript(Me, "ShowError('Error','Failed to load stock in outlet ');", True)
            objGenFun.RunScript(Me, "setpageheight();", True)
        Finally

            hidReorderLevel.Value = "I"
        End Try


    End Sub
    ''' <summary>
    ''' At least one criterion is required; CmbType index 0 counts as no type. Each fragment starts
    ''' with AND, so the combined text can only follow an existing condition inside GetIndentView.
    ''' hdnmodetype is set to "E" whether or not rows are found.
    ''' </summary>
    Protected Sub btnSearch_ServerClick(sender As Object, e As EventArgs) Handles btnSearch.ServerClick
        Try
            If txtDate.Value.Trim.Length <= 0 And txtIndentNo.Value.Trim.Length <= 0 And CmbType.SelectedIndex <= 0 Then
                objGenFun.RunScript(Me, "ShowError('Warning','Please enter any searching criteria  ');", True)
                txtDate.Focus()
                Exit Sub
            End If
            Dim dt As New DataTable
            Dim Obj As New IndentPreparationBLL
            Dim strCommandName As String = ""


            If txtDate.Value.Trim.Length > 0 Then
                Dim dtDate As DateTime

                If Not objGenFun.ConvertToDate(txtDate.Value.Trim, dtDate, "dd/MM/yyyy") Then
                    Throw New Exception("Invalid Date")
                End If

                ' The date filter spans the whole chosen day, from 00:00:00 to 23:59:59, so
                ' indents stamped with any time on that date match.
                strCommandName = strCommandName + " AND INDENTMAST.IND_DATE between to_date('" + objGenFun.GetDateString(dtDate, "dd/MM/yyyy") + " 00:00:00','dd/MM/yyyy hh24:mi:ss') and to_date('" + objGenFun.GetDateString(dtDate, "dd/MM/yyyy") + " 23:59:59','dd/MM/yyyy hh24:mi:ss') "
            End If
            If txtIndentNo.Value.Trim.Length > 0 Then
                ' A substring match on the indent number, with quotes doubled so the text stays
                ' inside its literal.
                strCommandName = strCommandName + " and INDENTMAST.IN_NO like '%" + txtIndentNo.Value.Trim.Replace("'", "''") + "%'"
            End If
            If CmbType.SelectedIndex > 0 Then
                strCommandName = strCommandName + " and INDENTMAST.INC_TYPE ='" + CmbType.SelectedValue + "'"
            End If

            dt = Obj.GetIndentView(Session("StoreCounter"), strCommandName)
            RptView.DataSource = dt
            RptView.DataBind()
            hdnmodetype.Value = "E"
            objGenFun.RunScript(Me, "setpageheight();", True)
            If dt.Rows.Count <= 0 Then
                objGenFun.RunScript(Me, "ShowError('Warning','No data Found');", True)
                hdnmodetype.Value = "E"
                objGenFun.RunScript(Me, "setpageheight();", True)
                Exit Sub
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Search indent list ');", True)
            objGenFun.RunScript(Me, "setpageheight();", True)

        Finally

        End Try
    End Sub
    ''' <summary>
    ''' Switches to the search view with today's date preset and an empty result list. The pending
    ''' store requisition list is unbound and its client panel is hidden, so it does not linger from
    ''' the entry view.
    ''' </summary>
    Protected Sub btnView_Click(sender As Object, e As System.EventArgs) Handles btnView.Click
        Dim genObj As New GenFunction
        txtDate.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        DivEntry.Visible = False
        DivView.Visible = True
        btSave.Visible = False
        btnPrint.Visible = False
        divFooterTools.Visible = False
        Dim dt As New DataTable
        RptView.DataSource = dt
        RptView.DataBind()
        hdnmodetype.Value = "E"
        txtDate.Focus()
        rptPendStoreReq.DataSource = New DataTable()
        rptPendStoreReq.DataBind()
        genObj.RunScript(Me, "setpageheight();$('#divPendStoreReq,#tblPendStoreReq').hide();", True)
    End Sub
    ''' <summary>
    ''' Returns to entry mode. It only restores visibility and does not reload the grid, so any rows
    ''' in it stay as they were.
    ''' </summary>
    Protected Sub BtnCancel_Click(sender As Object, e As System.EventArgs) Handles BtnCancel.Click
        Dim genObj As New GenFunction
        DivEntry.Visible = True
        DivView.Visible = False
        btSave.Visible = True
        divFooterTools.Visible = True
        Dim dt As New DataTable
        RptView.DataSource = dt
        RptView.DataBind()
        genObj.RunScript(Me, "setpageheight();", True)
        hdnmodetype.Value = ""
    End Sub
    ''' <summary>
    ''' Loads an indent's master and detail rows into the entry view. A non-"R" indent with INC_MARK
    ''' "Y" is authorised, and a "R" indent with any detail carrying a non-blank QU_NO is linked to
    ''' a quotation. In both cases save and delete are locked. Passing "Y" as FrmSave locks silently
    ''' without the warning.
    ''' </summary>
    Private Sub EditIndent(ByVal IndSlno As String, Optional ByVal FrmSave As String = "N")
        Dim genObj As New GenFunction
        Dim dt As New DataTable
        Dim dt1 As New DataTable

        Dim objCOMM As New IndentPreparationBLL

        'seting the master data

        dt = objCOMM.GetIndentPreparationMasterDetails(IndSlno)
        If dt.Rows.Count > 0 Then

            ' This assumes the master query returned a row. The later INC_TYPE read, outside this
            ' If, throws on an empty result, and the caller's Catch reports it.
            If dt.Rows(0)("INC_TYPE") <> "R" Then
                If dt.Rows(0)("INC_MARK") = "Y" Then
                    btSave.Enabled = False
                    BtnDelete.Visible = False
                    If FrmSave = "N" Then

                        objGenFun.RunScript(Me, "ShowError('Warning','Indent has been authorised cannot edit or delete');", True)

                        objGenFun.RunScript(Me, "setpageheight();", True)
                    End If
                End If
            End If
            indentnumber.Value = dt.Rows(0)("IN_NO")
            If Not IsDBNull(dt.Rows(0)("IND_DATE")) Then
                Datelbl.Value = CDate(dt.Rows(0)("IND_DATE")).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
            End If

            If Not IsDBNull(dt.Rows(0)("INC_REMARK")) Then
                txtRemarks.Value = dt.Rows(0)("INC_REMARK")
            End If
            ' When OU_CODE is present, OUC_DESC must also be non-null, because it is assigned
            ' without a guard.
            If Not IsDBNull(dt.Rows(0)("OU_CODE")) Then
                txtoutlethidden.Value = dt.Rows(0)("OU_CODE")
                txtOutlet.Value = dt.Rows(0)("OUC_DESC")
            End If


            IndentTypeDdl.SelectedValue = dt.Rows(0)("INC_TYPE")
            ' Filling these makes a later btSave_Click send this indent's number and serial rather
            ' than blank ones.
            hidIndentNo.Value = dt.Rows(0)("IN_NO")
            hidInSlno.Value = dt.Rows(0)("INC_SLNO")
        End If

        dt1 = objCOMM.GetIndentPreparationDetails(IndSlno)


        If dt.Rows(0)("INC_TYPE") = "R" Then
            Dim countQu As Integer = 0
            For Each row As DataRow In dt1.Rows
                If Not IsDBNull(row("QU_NO")) Then
                    If row("QU_NO").ToString().Trim().Length > 0 Then
                        countQu = countQu + 1
                    End If
                End If
            Next
            If countQu > 0 Then
                btSave.Enabled = False
                BtnDelete.Visible = False
                If FrmSave = "N" Then

                    objGenFun.RunScript(Me, "ShowError('Warning','Indent has been linked with quotation ,Cannot edit or delete');", True)

                    objGenFun.RunScript(Me, "setpageheight();", True)
                End If
            End If

        End If

        RptAddItems.DataSource = dt1
        RptAddItems.DataBind()
        DivEntry.Visible = True
        DivView.Visible = False
        btSave.Visible = True
        divFooterTools.Visible = True
        repeaterSlnoSet()
        CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("txtDate"), HtmlInputText).Value = New GenFunction().GetDateString(Date.Now.Date, "dd/MM/yyyy")
        CType(RptAddItems.Controls(RptAddItems.Controls.Count - 1).Controls(0).FindControl("TxtItem"), HtmlInputText).Focus()
        genObj.RunScript(Me, "setpageheight();", True)

    End Sub
    ''' <summary>
    ''' Button states are set before EditIndent runs, so EditIndent's own authorised or
    ''' quotation-linked lock can still disable save and delete afterwards. A cancelled indent still
    ''' opens, but with print, save and delete turned off.
    ''' </summary>
    Protected Sub RptView_ItemCommand(source As Object, e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptView.ItemCommand
        Dim genObj As New GenFunction
        Try
            If e.CommandName = "Edit" Then
                If CType(e.Item.FindControl("hidCancelStatus"), HtmlInputHidden).Value.Trim = "Y" Then
                    btnPrint.Enabled = False
                    btSave.Enabled = False
                    BtnDelete.Visible = False
                    objGenFun.RunScript(Me, "ShowError('Warning','Indent already cancelled ');", True)
                    hdnmodetype.Value = ""

                Else
                    btnPrint.Visible = True
                    btnPrint.Enabled = True
                    BtnDelete.Visible = True
                    btSave.Enabled = True
                    hdnmodetype.Value = ""
                End If
                EditIndent(e.CommandArgument.ToString.Trim())
                genObj.RunScript(Me, "setpageheight();", True)

            End If

        Catch ex As Exception

            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to Open Indent Edit Screen ');", True)
            objGenFun.RunScript(Me, "setpageheight();", True)

        End Try
    End Sub
    ''' <summary>
    ''' For a null date this returns today; otherwise the value as dd/MM/yyyy in invariant culture,
    ''' so 2 March prints as "02/03/…" whatever the server culture.
    ''' </summary>
    Protected Function DateCheck(ByVal ItemDate As Object) As String
        If IsDBNull(ItemDate) Then
            DateCheck = Date.Now.Date.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Else
            DateCheck = CDate(ItemDate).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        End If
    End Function

    Protected Sub btnEntryCancel_Click(sender As Object, e As EventArgs) Handles btnEntryCancel.Click

        ClearData()
    End Sub

    ''' <summary>
    ''' Cancels only when an indent is loaded (hidInSlno set) and the grid has rows. A false result
    ''' shows nothing. After success DefaultFillRepater blanks hidInSlno, so a second click reports
    ''' that the indent is not found.
    ''' </summary>
    Protected Sub BtnTepDelete_ServerClick(sender As Object, e As EventArgs) Handles BtnTepDelete.ServerClick
        Try
            If hidInSlno.Value.Trim.Length > 0 And RptAddItems.Items.Count > 0 Then
                Dim res As Boolean = False
                res = New PharmacyStoreBLL().UpdateIndentCancellation(hidInSlno.Value.Trim, Session("UserCode"), Session("StoreCounter"))
                If res Then
                    objGenFun.RunScript(Me, "ShowError('Info','Indent cancelled successfully ');", True)
                    objGenFun.RunScript(Me, "setpageheight();", True)
                    DefaultFillRepater()
                    BtnDelete.Visible = False
                End If

            Else
                objGenFun.RunScript(Me, "ShowError('Warning','Indent not found ');", True)
                objGenFun.RunScript(Me, "setpageheight();", True)

            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error','Failed to cancel indent ');", True)
            objGenFun.RunScript(Me, "setpageheight();", True)

        End Try

    End Sub
    ''' <summary>
    ''' The "--Select--" placeholder with value "-1" is inserted only when types exist. With no rows
    ''' the list is left unbound.
    ''' </summary>
    Private Sub LoadMedicineType()
        Dim Obj As New IndentPreparationBLL
        Dim dt As New DataTable
        dt = Obj.GetMedicineType()
        If dt.Rows.Count > 0 Then
            DdlMedType.DataSource = dt
            DdlMedType.DataTextField = "MTC_DESC"
            DdlMedType.DataValueField = "MT_CODE"
            DdlMedType.DataBind()
            DdlMedType.Items.Insert(0, New ListItem("--Select--", "-1"))
        End If
    End Sub
    ''' <summary>
    ''' An empty filter is passed to GetMedCategory. A null or empty result and an exception both
    ''' show the same error, but only the exception is logged.
    ''' </summary>
    Private Sub FillCategory()
        Dim objGenFun As New GenFunction
        Dim dt As DataTable = New DataTable()
        Try
            dt = New MedicineBLL().GetMedCategory("")
            If Not IsNothing(dt) AndAlso dt.Rows.Count > 0 Then
                rptCategory.DataSource = dt
                rptCategory.DataBind()
            Else
                objGenFun.RunScript(Me, "ShowError('Error', 'Failed to load categories ')", False)
            End If
        Catch ex As Exception
            objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
            objGenFun.RunScript(Me, "ShowError('Error', 'Failed to load categories ')", False)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' The comma lists from the dialog are turned into quoted-list bodies the same way as the
    ''' category codes, for example "A,B" becomes "A','B". PoType is always "O" here, unlike
    ''' TypeChange. With hdnItemWiseSelect "Y" the dialog is reshown at item level, with one row per
    ''' requisition and item; otherwise the rows go straight into the grid. Exceptions are only
    ''' logged, without a message.
    ''' </summary>
    Public Sub LoadPendingStoreReq()

        Dim dtPendingReq As New DataTable
        Dim Obj As New IndentPreparationBLL
        Dim genObj As New GenFunction

        Dim srcSlnos As String = ""
        Dim itemcodes As String = ""

        Try
            srcSlnos = hdnPendSrcSlno.Value.Replace("'", "''").Replace(",", "','")
            itemcodes = hdnPendItCode.Value.Replace("'", "''").Replace(",", "','")

            dtPendingReq = Obj.GetPendingRequesition("S"c, Session("StoreCounter"), Session("HoCode"), "", hdnpramQtnbased.Value, Val(txtMaxItems.Value), srcSlnos, itemcodes, "O")

            If dtPendingReq.Rows.Count <= 0 Then
                IndentTypeDdl.SelectedIndex = 0
                objGenFun.RunScript(Me, "ShowError('Warning','No item found  ');", True)
                objGenFun.RunScript(Me, "setpageheight();", True)
                txtOutlet.Disabled = False
                DefaultFillRepater()
                Exit Sub
            End If
            If hdnItemWiseSelect.Value = "Y" Then
                Dim dv = New DataView(dtPendingReq)
                Dim dt As DataTable = dv.ToTable(True, "SR_NO", "DATE", "SRC_SLNO", "SRC_REQUEST", "ITEM", "ITEMCODE")
                rptPendStoreReq.DataSource = dt.Select("", "DATE,SR_NO")
                rptPendStoreReq.DataBind()
                objGenFun.RunScript(Me, "ShowStoreReqDialog();", True)

            Else
                RptAddItems.DataSource = dtPendingReq
                RptAddItems.DataBind()
                repeaterSlnoSet()
            End If
        Catch ex As Exception
            genObj.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub
    Protected Sub btnPendStorereq_ServerClick(sender As Object, e As EventArgs) Handles btnPendStorereq.ServerClick

        LoadPendingStoreReq()

    End Sub
    ''' <summary>
    ''' Resets the page for a new indent. DefaultFillRepater already fetches the next indent number,
    ''' and it is fetched again here. SelectedIndex -1 clears the type selection, and the category
    ''' filter is emptied so the next store reorder load starts unfiltered.
    ''' </summary>
    Public Sub ClearData()

        DefaultFillRepater()
        Dim dtIndentNo As New DataTable
        Dim obj As New IndentPreparationBLL
        dtIndentNo = obj.FetchIndentNO(Session("StoreCounter"))
        indentnumber.Value = dtIndentNo.Rows(0)("INNO")
        IndentTypeDdl.SelectedIndex = -1
        BtnOutletChange.Visible = True
        Datelbl.Value = DateTime.Now.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        txtRemarks.Value = ""
        btnPrint.Visible = False
        BtnDelete.Visible = False
        hdnCategoryCodes.Value = String.Empty
    End Sub

End Class

Namespace Cylaza.Mediware.CAS.Core

    Public Class IndentPreparationBLL

        ' What the item grid binds of an item i, with its supplier s, the stock ls of the location (the
        ' store's when none), the store's stock ss and open purchase orders po (joined by StoreJoins);
        ' rows loaded from stock suggest the re-order level less the stock, never below zero.
        Private Const ItemColumns As String = "row_number() OVER w AS sl, row_number() OVER w AS vsl, i.itc_name AS item, i.it_code AS itemcode, s.su_code AS supcode, s.suc_name AS supplier, i.itc_unit AS unit, ss.itn_qoh AS pstitn_qoh, ls.itn_qoh AS loc_stock, po.poqty, COALESCE(ls.itn_rolqty, ss.itn_rolqty) AS rolqty"
        Private Const NewRowColumns As String = ", '0' AS saved, '0' AS removed, 0 AS itn_slno"
        Private Const SuggestedQuantity As String = ", GREATEST(COALESCE(ls.itn_rolqty, ss.itn_rolqty) - COALESCE(ls.itn_qoh, ss.itn_qoh), 0.00) AS quantity"

        Private Shared Function StoreJoins(ByVal store As String) As String
            Return " LEFT JOIN storestock ss ON ss.st_code = " & store & " AND ss.it_code = i.it_code LEFT JOIN pendingpo po ON po.st_code = " & store & " AND po.it_code = i.it_code "
        End Function

        Public Function GetStoreParameters(ByVal storeCode As String) As DataTable
            Return New PharmacyStoreBLL().GetStoreParams(storeCode)
        End Function

        ' The number the store's next indent gets.
        Public Function FetchIndentNO(ByVal storeCode As String) As DataTable
            Return DataAccess.GetTable("SELECT $1 || '/IND/' || lpad((COALESCE(MAX(sen_last), 0) + 1)::text, 6, '0') AS inno FROM series WHERE se_name = 'IND/' || $1", storeCode)
        End Function

        ' The serial (INC_SLNO) the hospital's next indent gets.
        Public Function FetchIncSLNO(ByVal hospitalCode As String) As DataTable
            Return DataAccess.GetTable("SELECT $1 || lpad((COALESCE(MAX(sen_last), 0) + 1)::text, 8, '0') AS incslno FROM series WHERE se_name = 'INC/' || $1", hospitalCode)
        End Function

        Public Function GetMedicineType() As DataTable
            Return DataAccess.GetTable("SELECT mt_code, mtc_desc FROM medicinetype ORDER BY mtc_desc")
        End Function

        ' The quantity of the item on the store's pending indents (not cancelled, not yet quoted); empty when none.
        Public Function CheckItemPendingOrder(ByVal itemCode As String, ByVal storeCode As String) As String
            Dim pending = DataAccess.GetTable("SELECT SUM(d.inn_qty) AS qty, string_agg(DISTINCT m.in_no, ', ') AS nos FROM indentdetail d JOIN indentmast m ON m.inc_slno = d.inc_slno WHERE d.it_code = $1 AND m.st_code = $2 AND m.inc_cancel = 'N' AND d.qu_no IS NULL", itemCode, storeCode).Rows(0)
            If IsDBNull(pending("qty")) Then Return ""
            Return String.Format("Quantity {0:0.##} of this item is pending in indent {1}", pending("qty"), pending("nos"))
        End Function

        ' The outlets and stores that hold the item; the column 'OUTLET' says which kind.
        Public Function GetStockInLocation(ByVal itemCode As String) As DataTable
            Return DataAccess.GetTable("SELECT o.ouc_desc, 'OUTLET' AS ""'OUTLET'"", os.itn_qoh FROM outletstock os JOIN outlet o ON o.ou_code = os.ou_code WHERE os.it_code = $1 AND os.itn_qoh > 0 " &
                "UNION ALL SELECT p.stc_name, 'STORE', ss.itn_qoh FROM storestock ss JOIN pharmacystore p ON p.st_code = ss.st_code WHERE ss.it_code = $1 AND ss.itn_qoh > 0 ORDER BY 2, 1", itemCode)
        End Function

        ' The item's three latest purchase receipts, newest first.
        Public Function GetlastThreePurchaseDetails(ByVal itemCode As String) As DataTable
            Return DataAccess.GetTable("SELECT r.pr_no AS doc, r.prc_billno AS bill, r.prd_date AS day, s.suc_name AS suplier, r.itc_batchno, r.prn_rate AS rates, r.prn_rate * r.prn_qty AS stkvalue, r.prn_qty AS qty, r.prc_purtype AS purchtype, r.prn_free AS free, r.prc_freetype AS freetype " &
                "FROM purchasereceipt r LEFT JOIN supplier s ON s.su_code = r.su_code WHERE r.it_code = $1 ORDER BY r.prd_date DESC, r.pr_no DESC LIMIT 3", itemCode)
        End Function

        ' The quantity of the item that the store purchased and issued over its last PSN_PURISSDAYS days; no row when none.
        Public Function GetlastParamDayspurchasenadIssuedQuty(ByVal itemCode As String, ByVal storeCode As String) As DataTable
            Return DataAccess.GetTable("SELECT * FROM (SELECT (SELECT SUM(prn_qty) FROM purchasereceipt WHERE it_code = $1 AND st_code = p.st_code AND prd_date > CURRENT_DATE - p.psn_purissdays) AS purchase, " &
                "(SELECT SUM(isn_qty) FROM issue WHERE it_code = $1 AND st_code = p.st_code AND isd_date > CURRENT_DATE - p.psn_purissdays) AS issued FROM pharmacystore p WHERE p.st_code = $2) t WHERE purchase IS NOT NULL OR issued IS NOT NULL", itemCode, storeCode)
        End Function

        ' Items of the outlet with their stock there; reorderLevel R takes only those at or below their re-order level,
        ' poType N leaves out items on an open purchase order.
        Public Function GetStockInOutletitems(ByVal outletCode As String, ByVal storeCode As String, ByVal reorderLevel As String, ByVal quotationBased As String, ByVal poType As String) As DataTable
            Return DataAccess.GetTable("SELECT " & ItemColumns & NewRowColumns & SuggestedQuantity & ", CURRENT_DATE AS date, '' AS reqslno " &
                "FROM outletstock ls JOIN item i ON i.it_code = ls.it_code LEFT JOIN supplier s ON s.su_code = i.su_code" & StoreJoins("$1") &
                "WHERE ls.ou_code = $3 AND ($4 <> 'R' OR ls.itn_qoh <= ls.itn_rolqty) AND ($2 = 'O' OR po.poqty IS NULL) WINDOW w AS (ORDER BY i.itc_name) ORDER BY i.itc_name", storeCode, poType, outletCode, reorderLevel)
        End Function

        ' Items of the store with their stock, as GetStockInOutletitems, of the ABC class and the categories given (all when empty).
        Public Function GetStockInStoreitems(ByVal storeCode As String, ByVal reorderLevel As String, ByVal quotationBased As String, ByVal abcClass As String, ByVal categoryCodes As String, ByVal poType As String) As DataTable
            Return DataAccess.GetTable("SELECT " & ItemColumns & NewRowColumns & SuggestedQuantity & ", CURRENT_DATE AS date, '' AS reqslno " &
                "FROM item i LEFT JOIN supplier s ON s.su_code = i.su_code LEFT JOIN outletstock ls ON FALSE" & StoreJoins("$1") &
                "WHERE ss.st_code IS NOT NULL AND ($3 <> 'R' OR ss.itn_qoh <= ss.itn_rolqty) AND ($4 = '' OR i.itc_abcclass = $4) AND (cardinality($5::text[]) = 0 OR i.medcatcode = ANY($5)) AND ($2 = 'O' OR po.poqty IS NULL) " &
                "WINDOW w AS (ORDER BY i.itc_name) ORDER BY i.itc_name", storeCode, poType, reorderLevel, If(abcClass, ""), DataAccess.QuotedList(categoryCodes))
        End Function

        ' Lines of the store's requisitions in the given status (S: pending): of the outlet, or when it is empty
        ' those of wards and departments; of the requisitions and items listed (all when empty); at most maxItems
        ' (0: all), with the quantity requested. Requisitions of an outlet take its stock and re-order level.
        Public Function GetPendingRequesition(ByVal status As Char, ByVal storeCode As String, ByVal hospitalCode As String, ByVal outletCode As String, ByVal quotationBased As String, ByVal maxItems As Integer, ByVal requisitions As String, ByVal itemCodes As String, ByVal poType As String) As DataTable
            Return DataAccess.GetTable("SELECT " & ItemColumns & NewRowColumns & ", d.srn_qty AS quantity, r.sr_no, r.srd_date AS date, r.src_slno, r.src_request, d.srn_slno AS reqslno " &
                "FROM storereq r JOIN storereqdetail d ON d.src_slno = r.src_slno JOIN item i ON i.it_code = d.it_code LEFT JOIN supplier s ON s.su_code = i.su_code" & StoreJoins("$1") &
                "LEFT JOIN outletstock ls ON ls.ou_code = r.ou_code AND ls.it_code = i.it_code WHERE r.st_code = $1 AND d.src_status = $3 AND COALESCE(r.ou_code, '') = $4 AND ($2 = 'O' OR po.poqty IS NULL) " &
                "AND (cardinality($5::text[]) = 0 OR r.src_slno = ANY($5)) AND (cardinality($6::text[]) = 0 OR i.it_code = ANY($6)) WINDOW w AS (ORDER BY r.srd_date, r.sr_no, i.itc_name) ORDER BY r.srd_date, r.sr_no, i.itc_name LIMIT NULLIF($7, 0)",
                storeCode, poType, status.ToString(), If(outletCode, ""), DataAccess.QuotedList(requisitions), DataAccess.QuotedList(itemCodes), maxItems)
        End Function

        ' The store's indents, narrowed by the page's filter (SQL on INDENTMAST).
        Public Function GetIndentView(ByVal storeCode As String, ByVal filter As String) As DataTable
            Return DataAccess.GetTable("SELECT INDENTMAST.IN_NO, to_char(INDENTMAST.IND_DATE, 'DD/MM/YYYY') AS date, OUTLET.OUC_DESC, INDENTMAST.INC_TYPE, INDENTMAST.INC_REMARK, USERS.USC_NAME, INDENTMAST.INC_CANCEL, INDENTMAST.INC_SLNO " &
                "FROM INDENTMAST LEFT JOIN OUTLET ON OUTLET.OU_CODE = INDENTMAST.OU_CODE LEFT JOIN USERS ON USERS.US_CODE = INDENTMAST.US_CODE WHERE INDENTMAST.ST_CODE = $1 " & filter & " ORDER BY INDENTMAST.IND_DATE DESC, INDENTMAST.IN_NO DESC", storeCode)
        End Function

        Public Function GetIndentPreparationMasterDetails(ByVal indentSlno As String) As DataTable
            Return DataAccess.GetTable("SELECT m.inc_type, m.inc_mark, m.in_no, m.ind_date, m.inc_remark, m.ou_code, o.ouc_desc, m.inc_slno FROM indentmast m LEFT JOIN outlet o ON o.ou_code = m.ou_code WHERE m.inc_slno = $1", indentSlno)
        End Function

        ' The indent's lines as the item grid binds them, marked saved, with the quotation each is linked with.
        Public Function GetIndentPreparationDetails(ByVal indentSlno As String) As DataTable
            Return DataAccess.GetTable("SELECT " & ItemColumns & ", d.inn_qty AS quantity, d.ind_date AS date, '1' AS saved, '0' AS removed, d.itn_slno, d.srn_slno AS reqslno, d.qu_no " &
                "FROM indentdetail d JOIN indentmast m ON m.inc_slno = d.inc_slno JOIN item i ON i.it_code = d.it_code LEFT JOIN supplier s ON s.su_code = d.su_code" & StoreJoins("m.st_code") &
                "LEFT JOIN outletstock ls ON ls.ou_code = m.ou_code AND ls.it_code = i.it_code WHERE d.inc_slno = $1 WINDOW w AS (ORDER BY d.itn_slno) ORDER BY d.itn_slno", indentSlno)
        End Function

        ' Items whose names hold the text, with their stock in the store and the outlet.
        Public Function GetItemLookup(ByVal text As String, ByVal storeCode As String, ByVal outletCode As String) As DataTable
            Return DataAccess.GetTable("SELECT " & ItemColumns & " FROM item i LEFT JOIN supplier s ON s.su_code = i.su_code" & StoreJoins("$2") &
                "LEFT JOIN outletstock ls ON ls.ou_code = $3 AND ls.it_code = i.it_code WHERE i.itc_name ILIKE '%' || $1 || '%' WINDOW w AS (ORDER BY i.itc_name) ORDER BY i.itc_name LIMIT 20", If(text, ""), storeCode, If(outletCode, ""))
        End Function

        Public Function GetOutletLookup(ByVal text As String, ByVal storeCode As String) As DataTable
            Return DataAccess.GetTable("SELECT ou_code AS code, ouc_desc AS label FROM outlet WHERE st_code = $2 AND ouc_desc ILIKE '%' || $1 || '%' ORDER BY ouc_desc LIMIT 20", If(text, ""), storeCode)
        End Function

        Public Function GetSupplierLookup(ByVal text As String) As DataTable
            Return DataAccess.GetTable("SELECT su_code AS code, suc_name AS label FROM supplier WHERE suc_name ILIKE '%' || $1 || '%' ORDER BY suc_name LIMIT 20", If(text, ""))
        End Function

        ' Writes the indent and its lines in one transaction: a new indent (no INC_SLNO) takes the next numbers
        ' of its series; lines without an item or quantity are left out, saved lines removed are deleted, and
        ' a line from a requisition takes that line out of the pending ones. Returns the indent number, or
        ' Nothing when the save fails.
        Public Function SaveIndentPreparation(ByVal indent As Cylaza.Mediware.CAS.Domain.IndentPreparationDto, ByVal quotationBased As String) As String
            Try
                Using connection = DataAccess.Open(), transaction = connection.BeginTransaction()
                    If String.IsNullOrEmpty(indent.INC_SLNO) Then
                        indent.IN_NO = indent.ST_CODE & "/IND/" & TakeNumber(connection, "IND/" & indent.ST_CODE).ToString("000000")
                        indent.INC_SLNO = indent.INC_MHCODE & TakeNumber(connection, "INC/" & indent.INC_MHCODE).ToString("00000000")
                        DataAccess.Execute(connection, "INSERT INTO indentmast (inc_slno, in_no, ind_date, st_code, ou_code, inc_type, inc_remark, us_code, ind_finyear, inc_mhcode) VALUES ($1, $2, $3, $4, NULLIF($5, ''), $6, $7, $8, $9, $10)",
                            indent.INC_SLNO, indent.IN_NO, indent.IND_DATE, indent.ST_CODE, indent.OU_CODE, indent.INC_TYPE, indent.INC_REMARK, indent.US_CODE, indent.IND_FINYEAR, indent.INC_MHCODE)
                    Else
                        DataAccess.Execute(connection, "UPDATE indentmast SET ind_date = $2, ou_code = NULLIF($3, ''), inc_type = $4, inc_remark = $5 WHERE inc_slno = $1", indent.INC_SLNO, indent.IND_DATE, indent.OU_CODE, indent.INC_TYPE, indent.INC_REMARK)
                    End If
                    For Each line In indent.LisDetial
                        If String.IsNullOrEmpty(line.IT_CODE) OrElse line.INN_QTY <= 0 Then Continue For
                        If line.Saved = "1" AndAlso line.Removed = "1" Then
                            DataAccess.Execute(connection, "DELETE FROM indentdetail WHERE itn_slno = $1 AND inc_slno = $2", CInt(line.ITN_SLNO), indent.INC_SLNO)
                        ElseIf line.Saved = "1" Then
                            DataAccess.Execute(connection, "UPDATE indentdetail SET inn_qty = $3, inn_ordqty = $4, ind_date = $5, su_code = NULLIF($6, '') WHERE itn_slno = $1 AND inc_slno = $2",
                                CInt(line.ITN_SLNO), indent.INC_SLNO, line.INN_QTY, line.INN_ORDQTY, line.IND_DATE, line.SU_CODE)
                        ElseIf line.Removed <> "1" Then
                            Dim requisitionLine = If(String.IsNullOrEmpty(line.ReqSlno), DBNull.Value, CObj(CInt(line.ReqSlno)))
                            DataAccess.Execute(connection, "INSERT INTO indentdetail (inc_slno, it_code, inn_qty, inn_ordqty, ind_date, su_code, srn_slno) VALUES ($1, $2, $3, $4, $5, NULLIF($6, ''), $7)",
                                indent.INC_SLNO, line.IT_CODE, line.INN_QTY, line.INN_ORDQTY, line.IND_DATE, line.SU_CODE, requisitionLine)
                            If Not IsDBNull(requisitionLine) Then DataAccess.Execute(connection, "UPDATE storereqdetail SET src_status = 'I' WHERE srn_slno = $1", requisitionLine)
                        End If
                    Next
                    transaction.Commit()
                    Return indent.IN_NO
                End Using
            Catch ex As Exception
                Call New GenFunction().AddToLogFile("Method : SaveIndentPreparation , Exception: " & ex.Message, ex, indent.US_CODE, "")
                Return Nothing
            End Try
        End Function

        ' Uses up the next number of a series (as FetchIndentNO and FetchIncSLNO show it).
        Private Shared Function TakeNumber(ByVal connection As Npgsql.NpgsqlConnection, ByVal series As String) As Integer
            Return DataAccess.GetTable(connection, "INSERT INTO series VALUES ($1, 1) ON CONFLICT (se_name) DO UPDATE SET sen_last = series.sen_last + 1 RETURNING sen_last", series).Rows(0)(0)
        End Function

    End Class

End Namespace

Imports Npgsql

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Serves the indent preparation screen: each read builds a fresh command and hands it to
    ''' DataAccess.GetTable, which opens and disposes a connection per call, while
    ''' SaveIndentPreparation runs all its commands on one connection and transaction.
    ''' </summary>
    Public Class IndentPreparationBLL

        ' What the item grid binds of an item, with its supplier, the store's stock and open purchase orders
        ' (StoreStockJoins); rows loaded from stock (types O and T) suggest the re-order level less the stock,
        ' never below zero.
        Private Const ItemColumns As String = "ITEM.ITC_NAME AS ITEM, ITEM.IT_CODE AS ITEMCODE, ITEM.ITC_UNIT AS UNIT, SUPPLIER.SU_CODE AS SUPCODE, SUPPLIER.SUC_NAME AS SUPPLIER, STORESTOCK.ITN_QOH AS PSTITN_QOH, PENDINGPO.POQTY"
        ''' <summary>
        ''' Rows from stock or requisitions start unsaved, not removed and with line number 0, so
        ''' SaveIndentPreparation inserts them; GetIndentPreparationDetails marks stored lines '1'
        ''' instead, so they are updated or deleted.
        ''' </summary>
        Private Const NewRowColumns As String = "'0' AS SAVED, '0' AS REMOVED, 0 AS ITN_SLNO"

        Private Function StoreStockJoins(ByVal StoreCode As String) As String
            Return " LEFT JOIN STORESTOCK ON STORESTOCK.ST_CODE = " + StoreCode + " AND STORESTOCK.IT_CODE = ITEM.IT_CODE" +
                " LEFT JOIN PENDINGPO ON PENDINGPO.ST_CODE = " + StoreCode + " AND PENDINGPO.IT_CODE = ITEM.IT_CODE"
        End Function

        ''' <summary>
        ''' Returns the whole PHARMACYSTORE row of the store, or an empty table for an unknown code.
        ''' </summary>
        Public Function GetStoreParameters(ByVal StoreCode As String) As DataTable
            Return New PharmacyStoreBLL().GetStoreParams(StoreCode)
        End Function

        ''' <summary>
        ''' Shows the next indent number without using it up: the SERIES value plus one, and 1 when
        ''' the series has no row yet. For example, store "S1" with SEN_LAST 41 gives
        ''' "S1/IND/000042". The number is only taken when TakeNumber runs in SaveIndentPreparation,
        ''' so a save by another user in between can change it.
        ''' </summary>
        Public Function FetchIndentNO(ByVal StoreCode As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT @StoreCode || '/IND/' || LPAD((COALESCE(MAX(SERIES.SEN_LAST), 0) + 1)::TEXT, 6, '0') AS INNO FROM SERIES WHERE SERIES.SE_NAME = 'IND/' || @StoreCode")
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Uses the same scheme as FetchIndentNO, padded to 8 digits with no separator: HoCode "H"
        ''' with SEN_LAST 7 gives "H00000008". This matches the format SaveIndentPreparation uses
        ''' for INC_SLNO.
        ''' </summary>
        Public Function FetchIncSLNO(ByVal HoCode As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT @HoCode || LPAD((COALESCE(MAX(SERIES.SEN_LAST), 0) + 1)::TEXT, 8, '0') AS INCSLNO FROM SERIES WHERE SERIES.SE_NAME = 'INC/' || @HoCode")
            cmd.Parameters.AddWithValue("HoCode", HoCode)
            Return DataAccess.GetTable(cmd)
        End Function

        Public Function GetMedicineType() As DataTable
            Return DataAccess.GetTable(New NpgsqlCommand("SELECT MEDICINETYPE.MT_CODE, MEDICINETYPE.MTC_DESC FROM MEDICINETYPE ORDER BY MEDICINETYPE.MTC_DESC"))
        End Function

        ''' <summary>
        ''' Counts only lines of the store's indents that are not cancelled and have no QU_NO yet.
        ''' </summary>
        Public Function CheckItemPendingOrder(ByVal ItmCode As String, ByVal StoreCode As String) As String
            Dim cmd As New NpgsqlCommand("SELECT SUM(INDENTDETAIL.INN_QTY) AS QTY, STRING_AGG(DISTINCT INDENTMAST.IN_NO, ', ') AS INDENTNOS FROM INDENTDETAIL JOIN INDENTMAST ON INDENTMAST.INC_SLNO = INDENTDETAIL.INC_SLNO " +
                "WHERE INDENTDETAIL.IT_CODE = @ItmCode AND INDENTMAST.ST_CODE = @StoreCode AND INDENTMAST.INC_CANCEL = 'N' AND INDENTDETAIL.QU_NO IS NULL")
            cmd.Parameters.AddWithValue("ItmCode", ItmCode)
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            Dim dt As New DataTable
            dt = DataAccess.GetTable(cmd)
            ' An aggregate with no GROUP BY always returns exactly one row, so Rows(0) exists; a
            ' NULL sum means no line matched.
            If IsDBNull(dt.Rows(0)("QTY")) Then
                Return ""
            End If
            ' The "0.##" format drops trailing zeros (12.50 becomes "12.5", 12 becomes "12").
            ' INDENTNOS holds the distinct indent numbers joined by ", ".
            Return "Quantity " + Format(dt.Rows(0)("QTY"), "0.##") + " of this item is pending in indent " + dt.Rows(0)("INDENTNOS")
        End Function

        ' The column 'OUTLET' says whether the location is an outlet or a store.
        Public Function GetStockInLocation(ByVal ItmCode As String) As DataTable
            ' UNION ALL takes its column names from the first SELECT, so the second column is
            ' named 'OUTLET', quotes included, for both kinds. ORDER BY 2, 1 sorts by kind and
            ' then by name, which puts outlets before stores. Only locations with stock above zero
            ' are listed.
            Dim cmd As New NpgsqlCommand("SELECT OUTLET.OUC_DESC, 'OUTLET' AS ""'OUTLET'"", OUTLETSTOCK.ITN_QOH FROM OUTLETSTOCK JOIN OUTLET ON OUTLET.OU_CODE = OUTLETSTOCK.OU_CODE WHERE OUTLETSTOCK.IT_CODE = @ItmCode AND OUTLETSTOCK.ITN_QOH > 0 " +
                "UNION ALL SELECT PHARMACYSTORE.STC_NAME, 'STORE', STORESTOCK.ITN_QOH FROM STORESTOCK JOIN PHARMACYSTORE ON PHARMACYSTORE.ST_CODE = STORESTOCK.ST_CODE WHERE STORESTOCK.IT_CODE = @ItmCode AND STORESTOCK.ITN_QOH > 0 " +
                "ORDER BY 2, 1")
            cmd.Parameters.AddWithValue("ItmCode", ItmCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Covers receipts in every store, newest first; PR_NO descending orders receipts that
        ''' share a date. STKVALUE is rate times quantity (2.50 × 40 = 100.00), and the free
        ''' quantity is not counted in it. The LEFT JOIN keeps receipts whose supplier row is
        ''' missing.
        ''' </summary>
        Public Function GetlastThreePurchaseDetails(ByVal ItmCode As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT PURCHASERECEIPT.PR_NO AS DOC, PURCHASERECEIPT.PRC_BILLNO AS BILL, PURCHASERECEIPT.PRD_DATE AS DAY, SUPPLIER.SUC_NAME AS SUPLIER, PURCHASERECEIPT.ITC_BATCHNO, " +
                "PURCHASERECEIPT.PRN_RATE AS RATES, PURCHASERECEIPT.PRN_RATE * PURCHASERECEIPT.PRN_QTY AS STKVALUE, PURCHASERECEIPT.PRN_QTY AS QTY, PURCHASERECEIPT.PRC_PURTYPE AS PURCHTYPE, PURCHASERECEIPT.PRN_FREE AS FREE, PURCHASERECEIPT.PRC_FREETYPE AS FREETYPE " +
                "FROM PURCHASERECEIPT LEFT JOIN SUPPLIER ON SUPPLIER.SU_CODE = PURCHASERECEIPT.SU_CODE WHERE PURCHASERECEIPT.IT_CODE = @ItmCode ORDER BY PURCHASERECEIPT.PRD_DATE DESC, PURCHASERECEIPT.PR_NO DESC LIMIT 3")
            cmd.Parameters.AddWithValue("ItmCode", ItmCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' The window is the store's PSN_PURISSDAYS. With 30, dates strictly after CURRENT_DATE -
        ''' 30 count, which is today and the 29 days before it. The outer WHERE drops the row when
        ''' both sums are NULL, so an item with no purchase and no issue in the window, or an
        ''' unknown store, gives an empty table rather than a row of NULLs.
        ''' </summary>
        Public Function GetlastParamDayspurchasenadIssuedQuty(ByVal ItmCode As String, ByVal StoreCode As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT * FROM (SELECT " +
                "(SELECT SUM(PURCHASERECEIPT.PRN_QTY) FROM PURCHASERECEIPT WHERE PURCHASERECEIPT.IT_CODE = @ItmCode AND PURCHASERECEIPT.ST_CODE = PHARMACYSTORE.ST_CODE AND PURCHASERECEIPT.PRD_DATE > CURRENT_DATE - PHARMACYSTORE.PSN_PURISSDAYS) AS PURCHASE, " +
                "(SELECT SUM(ISSUE.ISN_QTY) FROM ISSUE WHERE ISSUE.IT_CODE = @ItmCode AND ISSUE.ST_CODE = PHARMACYSTORE.ST_CODE AND ISSUE.ISD_DATE > CURRENT_DATE - PHARMACYSTORE.PSN_PURISSDAYS) AS ISSUED " +
                "FROM PHARMACYSTORE WHERE PHARMACYSTORE.ST_CODE = @StoreCode) AS QTY WHERE QTY.PURCHASE IS NOT NULL OR QTY.ISSUED IS NOT NULL")
            cmd.Parameters.AddWithValue("ItmCode", ItmCode)
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Suggests the outlet's re-order level less the outlet's stock, never below zero: a level
        ''' of 50 with stock 12 gives 38, and stock 60 gives 0. SL and VSL use the same order as the
        ''' final ORDER BY, so their numbering follows the row order.
        ''' </summary>
        Public Function GetStockInOutletitems(ByVal OutletCode As String, ByVal StoreCode As String, ByVal ReorderLevel As String, ByVal QtnBased As String, ByVal PoType As String) As DataTable
            Dim strSql As String = "SELECT ROW_NUMBER() OVER (ORDER BY ITEM.ITC_NAME) AS SL, ROW_NUMBER() OVER (ORDER BY ITEM.ITC_NAME) AS VSL, " + ItemColumns + ", " +
                "OUTLETSTOCK.ITN_QOH AS LOC_STOCK, OUTLETSTOCK.ITN_ROLQTY AS ROLQTY, GREATEST(OUTLETSTOCK.ITN_ROLQTY - OUTLETSTOCK.ITN_QOH, 0.00) AS QUANTITY, CURRENT_DATE AS DATE, " + NewRowColumns + ", '' AS REQSLNO " +
                "FROM OUTLETSTOCK JOIN ITEM ON ITEM.IT_CODE = OUTLETSTOCK.IT_CODE LEFT JOIN SUPPLIER ON SUPPLIER.SU_CODE = ITEM.SU_CODE" + StoreStockJoins("@StoreCode") +
                " WHERE OUTLETSTOCK.OU_CODE = @OutletCode"
            ' "R" keeps only items at or below their re-order level; any other value keeps every
            ' item the outlet holds.
            If ReorderLevel = "R" Then
                strSql = strSql + " AND OUTLETSTOCK.ITN_QOH <= OUTLETSTOCK.ITN_ROLQTY"
            End If
            ' Unless PoType is "O", items with a pending purchase order for the store are dropped.
            ' This relies on StoreStockJoins' LEFT JOIN giving NULL POQTY when there is no order.
            If PoType <> "O" Then
                strSql = strSql + " AND PENDINGPO.POQTY IS NULL"
            End If
            ' Npgsql binds parameters by name, so the order of AddWithValue calls does not matter.
            Dim cmd As New NpgsqlCommand(strSql + " ORDER BY ITEM.ITC_NAME")
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            cmd.Parameters.AddWithValue("OutletCode", OutletCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' LOC_STOCK is NULL because no outlet is involved. PENDINGPO is joined directly on the
        ''' STORESTOCK row, since STORESTOCK drives the query, and PSTITN_QOH is that same row's
        ''' stock.
        ''' </summary>
        Public Function GetStockInStoreitems(ByVal StoreCode As String, ByVal ReorderLevel As String, ByVal QtnBased As String, ByVal ABCClass As String, ByVal CatCodes As String, ByVal PoType As String) As DataTable
            Dim strSql As String = "SELECT ROW_NUMBER() OVER (ORDER BY ITEM.ITC_NAME) AS SL, ROW_NUMBER() OVER (ORDER BY ITEM.ITC_NAME) AS VSL, " + ItemColumns + ", " +
                "NULL AS LOC_STOCK, STORESTOCK.ITN_ROLQTY AS ROLQTY, GREATEST(STORESTOCK.ITN_ROLQTY - STORESTOCK.ITN_QOH, 0.00) AS QUANTITY, CURRENT_DATE AS DATE, " + NewRowColumns + ", '' AS REQSLNO " +
                "FROM STORESTOCK JOIN ITEM ON ITEM.IT_CODE = STORESTOCK.IT_CODE LEFT JOIN SUPPLIER ON SUPPLIER.SU_CODE = ITEM.SU_CODE " +
                "LEFT JOIN PENDINGPO ON PENDINGPO.ST_CODE = STORESTOCK.ST_CODE AND PENDINGPO.IT_CODE = ITEM.IT_CODE WHERE STORESTOCK.ST_CODE = @StoreCode"
            ' The command is created before the SQL is finished so that each optional filter can
            ' add its parameter as it adds its condition; CommandText is set only at the end.
            Dim cmd As New NpgsqlCommand()
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            If ReorderLevel = "R" Then
                strSql = strSql + " AND STORESTOCK.ITN_QOH <= STORESTOCK.ITN_ROLQTY"
            End If
            ' An empty or Nothing ABC class means no class filter.
            If Not String.IsNullOrEmpty(ABCClass) Then
                strSql = strSql + " AND ITEM.ITC_ABCCLASS = @ABCClass"
                cmd.Parameters.AddWithValue("ABCClass", ABCClass)
            End If
            If Not String.IsNullOrEmpty(CatCodes) Then
                ' CatCodes arrives in the quoted-list form that DataAccess.QuotedList reads and is
                ' matched as an array. For example, "A1','B''2" becomes {"A1", "B'2"}.
                strSql = strSql + " AND ITEM.MEDCATCODE = ANY(@CatCodes)"
                cmd.Parameters.AddWithValue("CatCodes", DataAccess.QuotedList(CatCodes))
            End If
            If PoType <> "O" Then
                strSql = strSql + " AND PENDINGPO.POQTY IS NULL"
            End If
            cmd.CommandText = strSql + " ORDER BY ITEM.ITC_NAME"
            Return DataAccess.GetTable(cmd)
        End Function

        ' Status S: pending lines. With no outlet, the requisitions of wards and departments.
        Public Function GetPendingRequesition(ByVal Status As Char, ByVal StoreCode As String, ByVal HoCode As String, ByVal OutletCode As String, ByVal QtnBased As String, ByVal MaxItems As Integer, ByVal SrcSlnos As String, ByVal ItemCodes As String, ByVal PoType As String) As DataTable
            ' One order string feeds both row numbers and the final ORDER BY, so SL and VSL follow
            ' requisition date, requisition number and item name. LIMIT cuts the rows in that same
            ' order.
            Dim strOrder As String = "STOREREQ.SRD_DATE, STOREREQ.SR_NO, ITEM.ITC_NAME"
            ' QUANTITY is the quantity requested on the requisition line. ROLQTY takes the
            ' outlet's re-order level and falls back to the store's. REQSLNO carries the
            ' requisition line's serial, which SaveIndentPreparation uses to close that line.
            Dim strSql As String = "SELECT ROW_NUMBER() OVER (ORDER BY " + strOrder + ") AS SL, ROW_NUMBER() OVER (ORDER BY " + strOrder + ") AS VSL, " + ItemColumns + ", " +
                "OUTLETSTOCK.ITN_QOH AS LOC_STOCK, COALESCE(OUTLETSTOCK.ITN_ROLQTY, STORESTOCK.ITN_ROLQTY) AS ROLQTY, STOREREQDETAIL.SRN_QTY AS QUANTITY, STOREREQ.SRD_DATE AS DATE, " + NewRowColumns + ", " +
                "STOREREQ.SR_NO, STOREREQ.SRC_SLNO, STOREREQ.SRC_REQUEST, STOREREQDETAIL.SRN_SLNO AS REQSLNO " +
                "FROM STOREREQ JOIN STOREREQDETAIL ON STOREREQDETAIL.SRC_SLNO = STOREREQ.SRC_SLNO JOIN ITEM ON ITEM.IT_CODE = STOREREQDETAIL.IT_CODE LEFT JOIN SUPPLIER ON SUPPLIER.SU_CODE = ITEM.SU_CODE" + StoreStockJoins("@StoreCode") +
                " LEFT JOIN OUTLETSTOCK ON OUTLETSTOCK.OU_CODE = STOREREQ.OU_CODE AND OUTLETSTOCK.IT_CODE = ITEM.IT_CODE WHERE STOREREQ.ST_CODE = @StoreCode AND STOREREQDETAIL.SRC_STATUS = @Status"
            Dim cmd As New NpgsqlCommand()
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            ' The Char status is sent as a one-character string.
            cmd.Parameters.AddWithValue("Status", Status.ToString())
            If String.IsNullOrEmpty(OutletCode) Then
                strSql = strSql + " AND STOREREQ.OU_CODE IS NULL"
            Else
                strSql = strSql + " AND STOREREQ.OU_CODE = @OutletCode"
                cmd.Parameters.AddWithValue("OutletCode", OutletCode)
            End If
            ' SrcSlnos, in the quoted-list form, narrows the result to the chosen requisitions;
            ' empty means all of them.
            If Not String.IsNullOrEmpty(SrcSlnos) Then
                strSql = strSql + " AND STOREREQ.SRC_SLNO = ANY(@SrcSlnos)"
                cmd.Parameters.AddWithValue("SrcSlnos", DataAccess.QuotedList(SrcSlnos))
            End If
            ' ItemCodes works like SrcSlnos and narrows the result to the listed items.
            If Not String.IsNullOrEmpty(ItemCodes) Then
                strSql = strSql + " AND ITEM.IT_CODE = ANY(@ItemCodes)"
                cmd.Parameters.AddWithValue("ItemCodes", DataAccess.QuotedList(ItemCodes))
            End If
            If PoType <> "O" Then
                strSql = strSql + " AND PENDINGPO.POQTY IS NULL"
            End If
            strSql = strSql + " ORDER BY " + strOrder
            ' A MaxItems of zero or less means no limit. The limit is bound as a parameter and
            ' applies after the ORDER BY.
            If MaxItems > 0 Then
                strSql = strSql + " LIMIT @MaxItems"
                cmd.Parameters.AddWithValue("MaxItems", MaxItems)
            End If
            cmd.CommandText = strSql
            Return DataAccess.GetTable(cmd)
        End Function

        ' The store's indents, narrowed by the page's filter (SQL on INDENTMAST).
        Public Function GetIndentView(ByVal StoreCode As String, ByVal strCommandName As String) As DataTable
            ' strCommandName is inserted verbatim between the store condition and ORDER BY, so it
            ' must be empty or begin with " AND". DATE is returned as DD/MM/YYYY text, so sorting
            ' uses IND_DATE itself.
            Dim cmd As New NpgsqlCommand("SELECT INDENTMAST.IN_NO, TO_CHAR(INDENTMAST.IND_DATE, 'DD/MM/YYYY') AS DATE, OUTLET.OUC_DESC, INDENTMAST.INC_TYPE, INDENTMAST.INC_REMARK, USERS.USC_NAME, INDENTMAST.INC_CANCEL, INDENTMAST.INC_SLNO " +
                "FROM INDENTMAST LEFT JOIN OUTLET ON OUTLET.OU_CODE = INDENTMAST.OU_CODE LEFT JOIN USERS ON USERS.US_CODE = INDENTMAST.US_CODE WHERE INDENTMAST.ST_CODE = @StoreCode " + strCommandName +
                " ORDER BY INDENTMAST.IND_DATE DESC, INDENTMAST.IN_NO DESC")
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Returns one row or none. The LEFT JOIN keeps an indent with no outlet, and its OUC_DESC
        ''' is then NULL.
        ''' </summary>
        Public Function GetIndentPreparationMasterDetails(ByVal IndSlno As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT INDENTMAST.INC_TYPE, INDENTMAST.INC_MARK, INDENTMAST.IN_NO, INDENTMAST.IND_DATE, INDENTMAST.INC_REMARK, INDENTMAST.OU_CODE, OUTLET.OUC_DESC, INDENTMAST.INC_SLNO " +
                "FROM INDENTMAST LEFT JOIN OUTLET ON OUTLET.OU_CODE = INDENTMAST.OU_CODE WHERE INDENTMAST.INC_SLNO = @IndSlno")
            cmd.Parameters.AddWithValue("IndSlno", IndSlno)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Loads stored lines in the same column layout as the stock and requisition lists, with
        ''' SAVED '1'. The supplier comes from the line itself rather than the item's default, and
        ''' the stock columns are those of the indent's own store and outlet.
        ''' </summary>
        Public Function GetIndentPreparationDetails(ByVal IndSlno As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT ROW_NUMBER() OVER (ORDER BY INDENTDETAIL.ITN_SLNO) AS SL, ROW_NUMBER() OVER (ORDER BY INDENTDETAIL.ITN_SLNO) AS VSL, " + ItemColumns + ", " +
                "OUTLETSTOCK.ITN_QOH AS LOC_STOCK, COALESCE(OUTLETSTOCK.ITN_ROLQTY, STORESTOCK.ITN_ROLQTY) AS ROLQTY, INDENTDETAIL.INN_QTY AS QUANTITY, INDENTDETAIL.IND_DATE AS DATE, " +
                "'1' AS SAVED, '0' AS REMOVED, INDENTDETAIL.ITN_SLNO, INDENTDETAIL.SRN_SLNO AS REQSLNO, INDENTDETAIL.QU_NO " +
                "FROM INDENTDETAIL JOIN INDENTMAST ON INDENTMAST.INC_SLNO = INDENTDETAIL.INC_SLNO JOIN ITEM ON ITEM.IT_CODE = INDENTDETAIL.IT_CODE LEFT JOIN SUPPLIER ON SUPPLIER.SU_CODE = INDENTDETAIL.SU_CODE" + StoreStockJoins("INDENTMAST.ST_CODE") +
                " LEFT JOIN OUTLETSTOCK ON OUTLETSTOCK.OU_CODE = INDENTMAST.OU_CODE AND OUTLETSTOCK.IT_CODE = ITEM.IT_CODE WHERE INDENTDETAIL.INC_SLNO = @IndSlno ORDER BY INDENTDETAIL.ITN_SLNO")
            cmd.Parameters.AddWithValue("IndSlno", IndSlno)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Matches names containing Text without regard to case, and returns at most 20. An empty
        ''' Text matches every name, giving the first 20 alphabetically; % and _ in Text act as
        ''' wildcards.
        ''' </summary>
        Public Function GetItemLookup(ByVal Text As String, ByVal StoreCode As String, ByVal OutletCode As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT " + ItemColumns + ", OUTLETSTOCK.ITN_QOH AS LOC_STOCK, COALESCE(OUTLETSTOCK.ITN_ROLQTY, STORESTOCK.ITN_ROLQTY) AS ROLQTY " +
                "FROM ITEM LEFT JOIN SUPPLIER ON SUPPLIER.SU_CODE = ITEM.SU_CODE" + StoreStockJoins("@StoreCode") +
                " LEFT JOIN OUTLETSTOCK ON OUTLETSTOCK.OU_CODE = @OutletCode AND OUTLETSTOCK.IT_CODE = ITEM.IT_CODE WHERE ITEM.ITC_NAME ILIKE '%' || @Text || '%' ORDER BY ITEM.ITC_NAME LIMIT 20")
            cmd.Parameters.AddWithValue("Text", Text)
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            cmd.Parameters.AddWithValue("OutletCode", OutletCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Only outlets belonging to the given store are searched.
        ''' </summary>
        Public Function GetOutletLookup(ByVal Text As String, ByVal StoreCode As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT OUTLET.OU_CODE AS CODE, OUTLET.OUC_DESC AS LABEL FROM OUTLET WHERE OUTLET.ST_CODE = @StoreCode AND OUTLET.OUC_DESC ILIKE '%' || @Text || '%' ORDER BY OUTLET.OUC_DESC LIMIT 20")
            cmd.Parameters.AddWithValue("Text", Text)
            cmd.Parameters.AddWithValue("StoreCode", StoreCode)
            Return DataAccess.GetTable(cmd)
        End Function

        ''' <summary>
        ''' Suppliers are not narrowed by store.
        ''' </summary>
        Public Function GetSupplierLookup(ByVal Text As String) As DataTable
            Dim cmd As New NpgsqlCommand("SELECT SUPPLIER.SU_CODE AS CODE, SUPPLIER.SUC_NAME AS LABEL FROM SUPPLIER WHERE SUPPLIER.SUC_NAME ILIKE '%' || @Text || '%' ORDER BY SUPPLIER.SUC_NAME LIMIT 20")
            cmd.Parameters.AddWithValue("Text", Text)
            Return DataAccess.GetTable(cmd)
        End Function

        ' Writes the indent and its lines in one transaction: a new indent (no INC_SLNO) takes the next numbers
        ' of its series; lines without an item or quantity are left out, saved lines removed are deleted, and
        ' a line from a requisition takes that line out of the pending ones. Returns the indent number, or
        ' Nothing when the save fails.
        Public Function SaveIndentPreparation(ByVal IndPrepI As Cylaza.Mediware.CAS.Domain.IndentPreparationDto, ByVal QtnBased As String) As String
            ' Any exception, including one from a later line, is logged and turned into a return
            ' of Nothing. The transaction is then never committed, so its work, including the
            ' series numbers taken, is rolled back when the connection closes.
            Try
                Using con As NpgsqlConnection = DataAccess.OpenConnection()
                    ' Every command below is created with con and trans, so DataAccess.Execute
                    ' uses them rather than opening its own connection. A command created without
                    ' them would run outside this transaction.
                    Dim trans As NpgsqlTransaction = con.BeginTransaction()
                    Dim cmd As NpgsqlCommand
                    If String.IsNullOrEmpty(IndPrepI.INC_SLNO) Then
                        ' Taking the number inside the transaction means a failed save also undoes
                        ' the increment. For example, 42 formats as "S1/IND/000042", the same as
                        ' FetchIndentNO shows.
                        IndPrepI.IN_NO = IndPrepI.ST_CODE + "/IND/" + TakeNumber(con, trans, "IND/" + IndPrepI.ST_CODE).ToString("000000")
                        ' The head office code plus 8 digits, such as "H00000008", becomes the key
                        ' of the new indent and of all its lines.
                        IndPrepI.INC_SLNO = IndPrepI.INC_MHCODE + TakeNumber(con, trans, "INC/" + IndPrepI.INC_MHCODE).ToString("00000000")
                        ' NULLIF stores an empty outlet code as NULL; a Nothing code already goes
                        ' as NULL through DataAccess.
                        cmd = New NpgsqlCommand("INSERT INTO INDENTMAST (INC_SLNO, IN_NO, IND_DATE, ST_CODE, OU_CODE, INC_TYPE, INC_REMARK, US_CODE, IND_FINYEAR, INC_MHCODE) " +
                            "VALUES (@IncSlno, @InNo, @IndDate, @StoreCode, NULLIF(@OutletCode, ''), @IncType, @IncRemark, @UserCode, @FinYear, @HoCode)", con, trans)
                        cmd.Parameters.AddWithValue("InNo", IndPrepI.IN_NO)
                        cmd.Parameters.AddWithValue("StoreCode", IndPrepI.ST_CODE)
                        cmd.Parameters.AddWithValue("UserCode", IndPrepI.US_CODE)
                        cmd.Parameters.AddWithValue("FinYear", IndPrepI.IND_FINYEAR)
                        cmd.Parameters.AddWithValue("HoCode", IndPrepI.INC_MHCODE)
                    Else
                        ' An update changes only date, outlet, type and remark; number, store,
                        ' user and financial year keep their first saved values.
                        cmd = New NpgsqlCommand("UPDATE INDENTMAST SET IND_DATE = @IndDate, OU_CODE = NULLIF(@OutletCode, ''), INC_TYPE = @IncType, INC_REMARK = @IncRemark WHERE INDENTMAST.INC_SLNO = @IncSlno", con, trans)
                    End If
                    ' These parameters are common to both statements, so they are added after the
                    ' branch.
                    cmd.Parameters.AddWithValue("IncSlno", IndPrepI.INC_SLNO)
                    cmd.Parameters.AddWithValue("IndDate", IndPrepI.IND_DATE)
                    cmd.Parameters.AddWithValue("OutletCode", IndPrepI.OU_CODE)
                    cmd.Parameters.AddWithValue("IncType", IndPrepI.INC_TYPE)
                    cmd.Parameters.AddWithValue("IncRemark", IndPrepI.INC_REMARK)
                    DataAccess.Execute(cmd)

                    For Each IndDetail As Cylaza.Mediware.CAS.Domain.IndentpreparationDetailDTO In IndPrepI.LisDetial
                        If Not String.IsNullOrEmpty(IndDetail.IT_CODE) AndAlso IndDetail.INN_QTY > 0 Then
                            ' Saved and Removed decide the action: both "1" deletes the line,
                            ' Saved alone updates it, and neither inserts it. An unsaved line
                            ' marked removed was never stored, so nothing is done for it.
                            If IndDetail.Saved = "1" AndAlso IndDetail.Removed = "1" Then
                                cmd = New NpgsqlCommand("DELETE FROM INDENTDETAIL WHERE INDENTDETAIL.ITN_SLNO = @ItnSlno AND INDENTDETAIL.INC_SLNO = @IncSlno", con, trans)
                                ' CInt throws on an empty or non-numeric serial, and that aborts
                                ' the whole save through the Catch.
                                cmd.Parameters.AddWithValue("ItnSlno", CInt(IndDetail.ITN_SLNO))
                                cmd.Parameters.AddWithValue("IncSlno", IndPrepI.INC_SLNO)
                                DataAccess.Execute(cmd)
                            ElseIf IndDetail.Saved = "1" Then
                                ' An update leaves the item and the requisition link unchanged and
                                ' rewrites only quantities, date and supplier.
                                cmd = New NpgsqlCommand("UPDATE INDENTDETAIL SET INN_QTY = @InnQty, INN_ORDQTY = @InnOrdQty, IND_DATE = @IndDate, SU_CODE = NULLIF(@SuCode, '') WHERE INDENTDETAIL.ITN_SLNO = @ItnSlno AND INDENTDETAIL.INC_SLNO = @IncSlno", con, trans)
                                cmd.Parameters.AddWithValue("ItnSlno", CInt(IndDetail.ITN_SLNO))
                                cmd.Parameters.AddWithValue("IncSlno", IndPrepI.INC_SLNO)
                                cmd.Parameters.AddWithValue("InnQty", IndDetail.INN_QTY)
                                cmd.Parameters.AddWithValue("InnOrdQty", IndDetail.INN_ORDQTY)
                                cmd.Parameters.AddWithValue("IndDate", IndDetail.IND_DATE)
                                cmd.Parameters.AddWithValue("SuCode", IndDetail.SU_CODE)
                                DataAccess.Execute(cmd)
                            ElseIf IndDetail.Removed <> "1" Then
                                cmd = New NpgsqlCommand("INSERT INTO INDENTDETAIL (INC_SLNO, IT_CODE, INN_QTY, INN_ORDQTY, IND_DATE, SU_CODE, SRN_SLNO) VALUES (@IncSlno, @ItmCode, @InnQty, @InnOrdQty, @IndDate, NULLIF(@SuCode, ''), @ReqSlno)", con, trans)
                                cmd.Parameters.AddWithValue("IncSlno", IndPrepI.INC_SLNO)
                                cmd.Parameters.AddWithValue("ItmCode", IndDetail.IT_CODE)
                                cmd.Parameters.AddWithValue("InnQty", IndDetail.INN_QTY)
                                cmd.Parameters.AddWithValue("InnOrdQty", IndDetail.INN_ORDQTY)
                                cmd.Parameters.AddWithValue("IndDate", IndDetail.IND_DATE)
                                cmd.Parameters.AddWithValue("SuCode", IndDetail.SU_CODE)
                                ' Nothing is sent as NULL by DataAccess, so a line not taken from
                                ' a requisition stores no SRN_SLNO.
                                Dim ReqSlno As Object = Nothing
                                If Not String.IsNullOrEmpty(IndDetail.ReqSlno) Then
                                    ReqSlno = CInt(IndDetail.ReqSlno)
                                End If
                                cmd.Parameters.AddWithValue("ReqSlno", ReqSlno)
                                DataAccess.Execute(cmd)
                                If Not IsNothing(ReqSlno) Then
                                    ' Status 'I' means GetPendingRequesition called with status
                                    ' "S" no longer returns this requisition line.
                                    cmd = New NpgsqlCommand("UPDATE STOREREQDETAIL SET SRC_STATUS = 'I' WHERE STOREREQDETAIL.SRN_SLNO = @ReqSlno", con, trans)
                                    cmd.Parameters.AddWithValue("ReqSlno", ReqSlno)
                                    DataAccess.Execute(cmd)
                                End If
                            End If
                        End If
                    Next
                    ' The commit comes only after every line has been written. For an update,
                    ' IN_NO is returned as the caller supplied it and is not read back.
                    trans.Commit()
                    Return IndPrepI.IN_NO
                End Using
            Catch ex As Exception
                Dim objGenFun As New GenFunction
                ' The log entry has an empty user and form name.
                objGenFun.AddToLogFile("Method : " + System.Reflection.MethodInfo.GetCurrentMethod.Name + " , Exception: " + ex.Message, ex, "", "")
                Return Nothing
            End Try
        End Function

        ' Uses up the next number of a series (as FetchIndentNO and FetchIncSLNO show it).
        Private Function TakeNumber(ByVal con As NpgsqlConnection, ByVal trans As NpgsqlTransaction, ByVal SeName As String) As Integer
            ' The first use of a series inserts 1; each later use increments the value atomically
            ' and RETURNING gives the new value. Concurrent saves on the same series wait on the
            ' row lock, so each gets a distinct number. ON CONFLICT (SE_NAME) requires a unique
            ' index on SE_NAME.
            Dim cmd As New NpgsqlCommand("INSERT INTO SERIES (SE_NAME, SEN_LAST) VALUES (@SeName, 1) ON CONFLICT (SE_NAME) DO UPDATE SET SEN_LAST = SERIES.SEN_LAST + 1 RETURNING SEN_LAST", con, trans)
            cmd.Parameters.AddWithValue("SeName", SeName)
            Return DataAccess.GetTable(cmd).Rows(0)("SEN_LAST")
        End Function

    End Class

End Namespace

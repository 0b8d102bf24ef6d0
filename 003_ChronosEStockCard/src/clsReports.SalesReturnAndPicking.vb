' Produces the sales return and picking report data by assembling T-SQL text in the shared sb
' builder and filling the caller's DataSet through the shared da adapter on the DBsetting
' connection. Both summary methods send two SELECT statements in one command, so a single Fill
' yields a header table and a line table, and the caller's filter is appended to each statement.
' GetPickingDetails adds one line-level table. Every method opens, fills, disposes and closes in
' that order. On failure it sets g_bool_ShowErrorCode, shows the message and returns the DataSet
' as it stands instead of throwing.
Imports System.Data.SqlClient
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts

Partial Public Class clsReports

    ''' <summary>
    ''' Assigned a new DataSet at the start of GetPickingDetails and set back to Nothing on both its
    ''' success path and its error path.
    ''' </summary>
    Private dsSalesReturnInfo As DataSet

#Region "Sales Return Reports"
    ''' <summary>
    ''' Returns credit note documents with form code SET for one company, as header rows plus
    ''' per-product return lines. An intRowLimit of -1 leaves the header query unlimited, while 20
    ''' inserts Top 20 after its Select; the line query is never limited.
    ''' </summary>
    Public Function GetSalesReturnSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strTopSelect As String = ""
        If intRowLimit <> -1 Then
            strTopSelect = "Top " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter
            sb = New System.Text.StringBuilder
            sb.Append("Select " & strTopSelect & " t1.TransactionID, t1.Customer_ID, sls.sls_LoginName, t3.cus_AddrLine1 as DefTrdrNme, t1.Salesperson_ID, " & vbNewLine)
            ' Style 103 renders DocDate as dd/mm/yyyy text, which would sort by day first, so the
            ' ORDER BY below uses the raw TransactionDate.
            sb.Append("CONVERT(VARCHAR(10),t1.TransactionDate,103) as DocDate, ")
            sb.Append("t1.VoucherNo , t2.DocCode  as TrxType, t1.Remark, t1.Salesperson_ID,  " & vbNewLine)
            ' Each branch yields the same product, so DocAmt is document amount times exchange
            ' rate times return quantity, with a null amount counted as 0: 100 × 1.5 × 2 = 300.
            sb.Append("DocAmt = CASE t4.cnlst_DocCode WHEN 'CN-TAX2' THEN (ISNULL(t1.DocAmt,0) * (cn.cnlst_ExchangeRate) * cn.cnlst_DocQty) WHEN 'CN-TAX3' THEN (ISNULL(t1.DocAmt,0) * (cn.cnlst_ExchangeRate) * cn.cnlst_DocQty) ELSE (ISNULL(t1.DocAmt,0)* (cn.cnlst_ExchangeRate) * cn.cnlst_DocQty) END,   " & vbNewLine)
            sb.Append("t5.curr_Code as DocCurrCode ,  '0' as AgingDays " & vbNewLine)
            sb.Append("From Data_GroupHdr as t1 " & vbNewLine)
            sb.Append("left Join lstDocType t2 on t2.DocNo = t1.DocCode " & vbNewLine)
            sb.Append("left Join Mst_Customer as t3 on t3.cus_CusCode =t1.Customer_ID " & vbNewLine)
            sb.Append("left Join Mst_Currency as t5 on t5.curr_Currency =t1.ForeignCurr_ID " & vbNewLine)
            sb.Append("left join Mst_Salesperson as sls on t1.salesperson_id = sls.sls_SlsCode" & vbNewLine)
            sb.Append("LEFT JOIN Data_CreditNoteLinesDetail as cn ON cn.GroupHdr_ID = t1.GroupHdr_ID" & vbNewLine)
            sb.Append("LEFT JOIN LstDocType as t4 on cn.DocType_ID = t4.DocNo" & vbNewLine)

            sb.Append("WHERE t1.ActiveInd =1 and  t1.formcode = 'SET' and cn.ActiveInd = 1  " & vbNewLine)
            sb.Append("AND t1.Company_ID =" & company_id & "" & vbNewLine)
            sb.Append("and cn.Company_ID =" & company_id & "" & vbNewLine & "and t1.Module_Type = 'SET'" & vbNewLine)

            ' The filter is appended verbatim after " and " to both statements, so it may only use
            ' aliases that exist in both, such as t1, t3 and cn.
            If strwhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strwhereclause)
            End If

            sb.Append(" ORDER BY t1.TransactionDate DESC")
            ' This second statement runs in the same batch. Fill names its result table
            ' "Summary1", after the first one's "Summary", and DISTINCT drops fully repeated lines
            ' produced by the joins.
            sb.Append("  SELECT  DISTINCT t1.GroupHdr_ID,t1.TransactionID , t1.voucherno as DocNo, " & vbNewLine)
            sb.Append("t1.docCode as DocType,t1.TransactionDate as DocDate, t1.Remark,  t1.Customer_ID as DefTrdrCode, t3.cus_CompName as DefTrdrNme,  " & vbNewLine)
            ' The tax code picks the amount: CN-TAX2 uses the total line amount, CN-TAX3 uses the
            ' final line amount, and any other code converts the total, so 200 at rate 4 gives
            ' 800.
            sb.Append("case cn.cnlst_DocCode WHEN 'CN-TAX2' THEN cn.cnlst_TotalLineAmt WHEN 'CN-TAX3' THEN cn.cnlst_FinalLineAmt ELse cn.cnlst_TotalLineAmt*cnlst_ExchangeRate END " & vbNewLine)
            sb.Append("as TotalLineAmt, 0 as CNMapAmount, '' as CNRefNo, t6.Prd_PartNo as ItemCode," & vbNewLine)
            ' Variance is picked quantity minus returned quantity: 10 picked and 3 returned give
            ' 7.00. With no picking row the delivery side is 0, giving -3.00.
            sb.Append("cn.cnlst_DocQty as ReturnQty, ISNULL(t5.Quantity,0.00) as DeliveryQty, CAST(ISNULL(t5.Quantity,0.00) - ISNULL(cn.cnlst_DocQty,0.00) as Decimal(13,2)) as Variance," & vbNewLine)
            ' When the return exceeds picked plus remaining, RemainingQty becomes remaining minus
            ' the return: picked 5, remaining 2 and returned 10 give 2 - 10 = -8, while returning
            ' 4 keeps 2.
            sb.Append("Case when cn.cnlst_DocQty > (ISNULL(t5.Quantity,0.00)+ CAST(ISNULL(t6.RemainingQty,0.00) as Decimal(13,2))) then (CAST(ISNULL(t6.RemainingQty,0.00) as Decimal(13,2)) - cn.cnlst_DocQty) ELSE CAST(ISNULL(t6.RemainingQty,0.00) as Decimal(13,2)) END as RemainingQty, ISNULL(v.Prd_UOM,0.00) as UOM," & vbNewLine)
            ' The picking list is found by the last nine characters of the voucher number and by
            ' the same product. A line with nothing picked gives Pending Pick, even when other
            ' lines are partly picked. Otherwise, a line with at least 1 picked but fewer than its
            ' Quantity gives Partially Picked. Every other case, including no picking list at all,
            ' reads Fully Picked. For Quantity 5, picking 0, 3 or 5 gives the three statuses in
            ' that order.
            sb.Append("Case when exists(select * from Data_PickingGroupHdr as x inner join Data_PickingGroupLinesDetail as y on x.PickingGroupHdr_ID = y.PickingGroupHdr_ID  where x.TransactionID = right(t1.voucherno,9) and (ISNULL(y.PickQty4,0.00) + ISNULL(y.PickQty1,0.00) + ISNULL(y.PickQty2,0.00) + ISNULL(y.PickQty3,0.00)) = 0 and y.Product_ID = cn.Product_ID and y.ActiveInd = 1 ) " & vbNewLine)
            sb.Append("then'Pending Pick' " & vbNewLine)
            sb.Append("when exists(select * from Data_PickingGroupHdr as x inner join Data_PickingGroupLinesDetail as y on x.PickingGroupHdr_ID = y.PickingGroupHdr_ID  where x.TransactionID = right(t1.voucherno,9) and (ISNULL(y.PickQty4,0.00) + ISNULL(y.PickQty1,0.00) + ISNULL(y.PickQty2,0.00) + ISNULL(y.PickQty3,0.00)) >= '1' and (ISNULL(y.PickQty4,0.00) + ISNULL(y.PickQty1,0.00) + ISNULL(y.PickQty2,0.00) + ISNULL(y.PickQty3,0.00)) < ISNULL(y.Quantity,0.00) and y.Product_ID = cn.Product_ID and y.ActiveInd = 1 ) " & vbNewLine)
            sb.Append("then'Partially Picked' " & vbNewLine)
            sb.Append("Else 'Fully Picked' " & vbNewLine)
            sb.Append("End as PickStatus, " & vbNewLine)
            sb.Append("cn.cnlst_PriceAf, 0.00 as AgingDays ,co.cusnt_CreditLimit, " & vbNewLine)
            sb.Append("t1.GroupOrderNo, " & vbNewLine)
            sb.Append("ISNULL(v.Prd_SecondryUOM,0.00) as UOM2, " & vbNewLine)
            sb.Append("ISNULL(cn.cnlst_InHouseCreditFlag,0.00) as CreditBalanceFlag, cn.cnlst_ExchangeRate , cn.cnlst_ExchangeRate,  " & vbNewLine)
            sb.Append("SLS.sls_ShortName ,v.prd_part1,v.Prd_part2,v.Prd_part3, t3.cus_AddrLine2 as DefTrdrAdd, t3.cus_AddrLine3, t3.cus_AddrLine4, ")
            ' The T-SQL alias = expression form adds four address columns that always hold empty
            ' strings.
            sb.Append("cus_AddrLine5='',cus_AddrLine6='',cus_AddrLine7='',cus_AddrLine8='' ")

            sb.Append("From Data_GroupHdr as t1 " & vbNewLine)
            sb.Append("left Join mst_Customer as t3 on t3.cus_CusCode = t1.Customer_ID  " & vbNewLine)
            sb.Append("Left Join Mst_CustomerCreditLimitPeriod as co on t3.cus_CusCode = co.Customer_ID " & vbNewLine)
            sb.Append("LEFT JOIN Data_CreditNoteLinesDetail as cn ON cn.GroupHdr_ID = t1.GroupHdr_ID" & vbNewLine)
            sb.Append("Left join mst_Product as v on cn.product_ID = v.PRd_code" & vbNewLine)
            sb.Append("Left join Mst_Salesperson as SLS on t1.salesperson_id= sls.sls_slscode " & vbNewLine)

            sb.Append("Left Join ( " & vbNewLine)
            ' t5 totals the four pick quantity slots per picking transaction and product, counting
            ' missing slots as 0, and is matched on the full voucher number.
            sb.Append("Select x.TransactionID, SUM(COALESCE(y.PickQty1,'0.00') + COALESCE(y.PickQty2,'0.00') + COALESCE(y.PickQty3,'0.00') + COALESCE(y.PickQty4,'0.00')) as Quantity, " & vbNewLine)
            sb.Append("COALESCE(y.Product_ID,'NIL') as Product_ID From Data_PickingGroupHdr as x " & vbNewLine)
            sb.Append("Left Join Data_PickingGroupLinesDetail as y on x.PickingGroupHdr_ID = y.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("WHERE x.ActiveInd = 1 " & vbNewLine)
            sb.Append("And y.ActiveInd = 1 " & vbNewLine)
            sb.Append("group by x.TransactionID, y.Product_iD" & vbNewLine)
            sb.Append(") as t5 On t5.TransactionID = t1.Voucherno AND t5.product_id = cn.product_id " & vbNewLine)

            sb.Append("Left Join ( " & vbNewLine)
            ' t6 supplies the remaining quantity per transaction and product, reading a null as
            ' 0.00; DISTINCT removes repeated rows.
            sb.Append("Select DISTINCT x.TransactionID, COALESCE(y.RemainingQty,'0.00') as RemainingQty, COALESCE(y.Product_ID,'NIL') as Product_ID From Data_PickingGroupHdr as x " & vbNewLine)
            sb.Append("Left Join Data_PickingGroupLinesDetail as y on x.PickingGroupHdr_ID = y.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("WHERE x.ActiveInd = 1 " & vbNewLine)
            sb.Append("And y.ActiveInd = 1 " & vbNewLine)
            sb.Append(") as t6 On t6.TransactionID = t1.Voucherno AND t6.product_id = cn.product_id " & vbNewLine)

            sb.Append("WHERE t1.ActiveInd =1 and  t1.FormCode = 'SET' AND cn.ActiveInd = 1 " & vbNewLine)
            sb.Append("AND t1.Company_ID =" & company_id & "" & vbNewLine)
            sb.Append("and cn.Company_ID =" & company_id & "" & vbNewLine)

            If strwhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strwhereclause)
            End If

            ' Here docdate resolves to the select-list alias, which in this statement is the raw
            ' TransactionDate, so the order is chronological.
            sb.Append(" ORDER BY docdate DESC")
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' The adapter leaves a connection that was already open in the state it found it, so
            ' after OpenDB the explicit CloseDB is what closes it.
            da.SelectCommand.CommandTimeout = g_Timeout
            da.Fill(ds, "Summary")
            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing

        Catch ex As Exception
            ' Callers detect failure through this flag, because the exception is shown and
            ' swallowed here.
            g_bool_ShowErrorCode = True

            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        End Try

        Return ds
    End Function
#End Region

#Region "Picking Reports"
    ''' <summary>
    ''' Returns the picking lists of one company as a header statement and a line statement, filled
    ''' into "PickingSummary" and "PickingSummary1". The headers gather salesperson, warehouse
    ''' location, delivery date, related order, back-sales and balance order numbers and picker. The
    ''' lines split picked and packed quantities into their four slots.
    ''' </summary>
    Public Function GetPickingSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strTopSelect As String = ""
        If intRowLimit <> -1 Then
            strTopSelect = "Top " & intRowLimit
        End If
        Try
            Dim objcustomInfo As New clsCustomInfoOp

            ' The helper object is prepared here before its column text is inserted into both
            ' select lists below.
            objcustomInfo.RestoreCustomLName(" select data_groupldrdetail.ln_01 as Agent  ,data_groupldrdetail.ln_02  as DR_No ")
            objcustomInfo.ReserveColStr(" ")

            da = New SqlDataAdapter
            sb = New System.Text.StringBuilder
            sb.Append("Select " & strTopSelect & " t1.PickingGroupHdr_ID, t1.TransactionID, ParentGroupHdr_ID," & vbNewLine)
            ' DeliveryDate takes the first non-null creation date, trying t4 before t7, and Date
            ' shows the same value as dd/mm/yyyy text.
            sb.Append("Customer_ID as DefTrdrCode, SLS.sls_ShortName,mtl.loc_prefix,COALESCE(t4.CreatedDate,t7.CreatedDate) as DeliveryDate, rcpt.rgrp_code1," & vbNewLine)
            sb.Append("CONVERT(NVARCHAR,COALESCE(t4.CreatedDate, t7.CreatedDate),103) as Date, ")
            sb.Append("t1.OrderNo as OrderType, ")
            sb.Append("COALESCE(t1.invNo,'-') as InvNo,")
            sb.Append("v.trdr_CompName as DefTrdrNme,COALESCE(t3.Customer_ID ,'NIL') as bs_doccode,")
            sb.Append("SUBSTRING('1-1-INV-000-000001-MY',6, CHARINDEX('-',SUBSTRING('1-1-INV-000-000001-MY',6, LEN('1-1-INV-000-000001-MY')+1))-1) as BackSalDocCode, COALESCE(t1.BSVoucherNo,'NIL') as VoucherNo,  " & vbNewLine)
            sb.Append("Rsln.GroupOrderNo ,	t1.BSVoucherNo, t1.ref4,half=NULL,t5.Prd_part1,t5.Prd_part2,t5.Prd_part3," & vbNewLine)
            sb.Append("A4=NULL,Pdrm=bs_OrderNo,Remark=t2.Remark,aut.Remark2, t6.GroupOrderNo as BalanceOrderNo, ")
            ' The select list before this point ends in a comma, so the helper's text supplies the
            ' final column or columns ahead of From.
            sb.Append(objcustomInfo.RemoveLastChar(objcustomInfo.GetColStrBuilderAs()))

            sb.Append(" From Data_PickingGroupHdr as t1 " & vbNewLine)
            sb.Append("Left Join data_picklinesdetail as u  on t1.PickingGroupHdr_ID= u.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("left join mst_Warehouse as rcpt on u.Warehouse_ID =rcpt.rgrp_ID " & vbNewLine)
            sb.Append("left join mst_Location as mtl on mtl.Loc_ID= rcpt.rgrp_LocationID  " & vbNewLine)
            sb.Append("Left Join mst_salesperson as SLS on t1.salesp_ID = sls.sls_SlsCode " & vbNewLine)

            sb.Append("Left Join ( " & vbNewLine)
            sb.Append("Select x.PickingGroupHdr_ID,y.Parentgrouphdr_ID as bs_doccode ,y.TransactionID As BSVoucherNo From Data_PickingGroupHdr as x Left Join Data_GroupHdr as y " & vbNewLine)
            ' Both sides are converted to VARCHAR(250), so the IDs are compared as text.
            sb.Append("on CONVERT(VARCHAR(250),x.GroupHdr_ID) = CONVERT(VARCHAR(250),y.Parentgrouphdr_ID) Where x.ActiveInd = 1 " & vbNewLine)
            sb.Append("and y.ActiveInd = 1 and x.PickStatus = '9' " & vbNewLine)
            sb.Append(") as t3 On t1.TransactionID =  t3.TransactionID " & vbNewLine)

            sb.Append("left join Data_GroupHdr as Rsln on t1.ParentGroupHdr_ID = Rsln.GroupHdr_ID" & vbNewLine)
            sb.Append("left join Lsttransactionstatus As chk ON t1.PickListStp_ID = chk.tstap_ID " & vbNewLine)
            sb.Append("Left Join ( " & vbNewLine)
            sb.Append("Select Distinct x.GroupOrderNo,x.SalesPerson_ID,y.PickingGroupHdr_ID,x.Customer_ID As BSCustCode,  " & vbNewLine)
            sb.Append("z.GroupHdr_ID ,z.Customer_ID From Data_GroupHdr as x  " & vbNewLine)
            sb.Append("Left Join Data_PickingGroupLinesDetail as y  on CONVERT(VARCHAR(100),x.GroupHdr_ID) = CONVERT(VARCHAR(100),y.ParentGroupHdr_ID)  " & vbNewLine)
            sb.Append("Left Join Data_GroupLinesDetail as z  on CONVERT(VARCHAR(100),x.GroupHdr_ID) = CONVERT(VARCHAR(100),z.ParentGroupHdr_ID)  " & vbNewLine)
            sb.Append("where  x.ActiveInd = 1 And y.ActiveInd = 1 ) as t4 " & vbNewLine)
            sb.Append("On t1.PickingGroupHdr_ID = t4.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("left join Data_GroupHdr as rvr on t1.ParentGroupHdr_ID = rvr.GroupHdr_ID" & vbNewLine)
            sb.Append("left join Data_GroupHdr as ls on t4.bs_doccode = ls.GroupHdr_ID" & vbNewLine)

            ' Data_groupldrdetail is joined without an alias, so any column text referring to it
            ' must use the full table name.
            sb.Append("left join Data_groupldrdetail on Data_groupldrdetail.GroupHdr_ID=rvr.GroupHdr_ID" & vbNewLine)
            sb.Append("Left Join Data_PickingGroupLinesDetail as t2 on t1.PickingGroupHdr_ID = t2.PickingGroupHdr_ID " & vbNewLine)

            sb.Append("left join data_picklinesdetailnotesMap as notemap on notemap.PickingGroupLinesDetail_ID = t2.PickingGroupLinesDetail_ID" & vbNewLine)
            sb.Append("LEFT JOIN data_picklinesdetailnotes as notes on notes.PickLnNotes_ID = notemap.PickLnNotes_ID  " & vbNewLine)
            sb.Append("Left join mst_product as t5 on t2.Product_ID=  t5.prd_code" & vbNewLine)
            sb.Append("left join mst_Unit_Of_Measurement as uom on t5.Prd_UOM =uom.uom_unit" & vbNewLine)
            sb.Append("Left join ( " & vbNewLine)
            sb.Append("Select x.GroupHdr_ID,x.TransactionID as TransactionID2, y.* From Data_GroupHdr as x  " & vbNewLine)
            sb.Append("Left Join Data_GroupLinesDetail as y on x.GroupHdr_ID = y.GroupHdr_ID  " & vbNewLine)
            sb.Append("Where x.ActiveInd = 1 and y.ActiveInd =1) as t6 " & vbNewLine)
            sb.Append("on t6.Product_ID = t2.Product_ID and t6.GroupOrderNo = t1.OrderNO And t5.Prd_Part1 = t6.Prd_Part1 " & vbNewLine)
            sb.Append("Left Join Data_CustomerAdvOrderListingHdr as t8 on t6.GroupHdr_ID = t8.ParentGroupHdr_ID " & vbNewLine)
            sb.Append("Left Join Data_GroupHdr as t7 on t6.ParentGroupHdr_ID = t7.GroupHdr_ID " & vbNewLine)
            sb.Append("Left Join Mst_Customer v on t1.Customer_ID =v.cus_CusCode" & vbNewLine)
            sb.Append("left join ( " & vbNewLine)
            ' pckemp lists each distinct picker per picking header with the employee user name,
            ' limited to this company's active headers. Several pickers on one list repeat that
            ' header row.
            sb.Append("Select Distinct y.PickEmp_ID,y.PickingGroupHdr_ID, pickemp.emp_Username  From Data_PickingGroupHdr as x " & vbNewLine)
            sb.Append("left Join Data_PickingGroupLinesDetail as y on x.PickingGroupHdr_ID = y.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("left join mst_Employee as pickemp on y.PickEmp_ID = pickemp.emp_EmpCode " & vbNewLine)
            sb.Append("where x.Company_ID = " & company_id & " and x.ActiveInd = 1 " & vbNewLine)
            sb.Append(") as pckemp on pckemp.PickingGroupHdr_ID = t1.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("LEFT JOIN (  " & vbNewLine)
            ' abc pairs each active PDRM document with any document whose BackSalesRefNo equals
            ' its TransactionID, and is matched to the list on order number and customer.
            sb.Append("Select x.GroupHdr_ID, x.TransactionID AS pdrm, x.OrderNo AS bs_orderno, " & vbNewLine)
            sb.Append("y.TransactionID AS invoiceno,y.OrderNo AS inv_orderno, x.Customer_ID  " & vbNewLine)
            sb.Append("From Data_GroupHdr AS x " & vbNewLine)
            sb.Append("LEFT JOIN Data_GroupHdr AS y  " & vbNewLine)
            sb.Append("ON x.TransactionID = y.BackSalesRefNo  " & vbNewLine)
            sb.Append("WHERE x.docCode = 'PDRM'  " & vbNewLine)
            sb.Append("AND x.ActiveInd = 1  AND x.Company_ID = " & company_id & " " & vbNewLine)
            sb.Append(") as abc ON t1.OrderNo = abc.bs_orderno And t1.Customer_ID = abc.Customer_ID  " & vbNewLine)
            sb.Append("LEFT JOIN Data_GroupHdrDetailNotesMap as groupnotesmap ON groupnotesmap.GroupHdr_ID = rvr.GroupHdr_ID " & vbNewLine)
            sb.Append("LEFT JOIN Data_GroupHdrDetailNotes as groupnotes ON groupnotes.GroupHdrNotes_ID = groupnotesmap.GroupHdrNotes_ID" & vbNewLine & "Left Join ( " & vbNewLine)
            ' t9 finds active SOR documents whose parent is a picking header's group document. It
            ' is matched back to the list through a text comparison of GroupHdr_ID.
            sb.Append("Select y.GroupHdr_ID,  y.TransactionID As BalanceOrderNo From Data_PickingGroupHdr as x Left Join Data_GroupHdr as y " & vbNewLine)
            sb.Append("on CONVERT(VARCHAR(250),x.GroupHdr_ID) = CONVERT(VARCHAR(250),y.Parentgrouphdr_ID) Where x.ActiveInd = 1 and x.Company_ID = " & company_id & "  " & vbNewLine)
            sb.Append("and y.ActiveInd = 1 and y.FormCode='SOR' " & vbNewLine)
            sb.Append(") as t9 On CONVERT(VARCHAR(250),t1.GroupHdr_ID) =  CONVERT(VARCHAR(250),t9.GroupHdr_ID) " & vbNewLine)
            sb.Append("left join Data_automationHdr as aut on aut.ParentGroupHdr_ID =  CONVERT(VARCHAR(250),rvr.GroupHdr_ID)" & vbNewLine)

            sb.Append("Where t1.ActiveInd = 1 and t1.Company_ID = " & company_id & "  " & vbNewLine)

            ' Both statements receive this filter after " and ", so it must use only aliases
            ' defined in both, such as t1, t2, t5 and SLS. t3, t4, t6 and t7 exist in both but
            ' stand for different sources.
            If strwhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strwhereclause)
            End If

            sb.Append(" order by t1.TransactionID " & vbNewLine)
            ' PickedQty adds the four pick slots with nulls as 0, so 2, null, 1 and 4 give 7. The
            ' helper's column text follows the CheckoutTraderName comma and is itself followed by
            ' more columns.
            sb.Append("  SELECT  Distinct t1.PickingGroupHdr_ID,t1.TransactionID,t1.OrderNo,t1.Customer_ID,COALESCE(t4.CreatedDate,t7.CreatedDate) as DeliveryDate,CONVERT(NVARCHAR,COALESCE(t4.CreatedDate,t7.CreatedDate),103) as Date,t1.OrderNo as OrderType,(ISNULL(t2.PickQty1,0.00) + ISNULL(t2.PickQty2,0.00) + ISNULL(t2.PickQty3,0.00) + ISNULL(t2.PickQty4,0.00))as PickedQty,t2.PackedQty,t2.RemainingQty,v.trdr_CompName as DefTrdrNme,t5.Prd_Part1,t5.Prd_Part2,t5.Prd_Part3,t2.Balance as BalQty,'0.00' as BackSalCode,SLS.sls_ShortName,COALESCE(t2.ParentGroupHdr_ID,'0.00') as ParentGroupHdr_ID,CheckoutEmp_ID as CheckoutCode,t6.trdr_CompName as CheckoutTraderName, " & vbNewLine & objcustomInfo.GetColStrBuilder())
            ' Each slot is reported separately; a null slot becomes 0.00 because the literal is
            ' converted to the slot's numeric type.
            sb.Append("COALESCE(t2.PickQty1,'0.00') as UPickedQty, COALESCE(t2.PickQty2,'0.00') as UPickedQty1, COALESCE(t2.PickQty3,'0.00') as UPickedQty2, COALESCE(t2.PickQty4,'0.00') as UPickedQty3,  " & vbNewLine)
            sb.Append("COALESCE(t2.PackedQty1,'0.00') as UPackedQty, COALESCE(t2.PackedQty2,'0.00') as UPackedQty1, COALESCE(t2.PackedQty3,'0.00') as UPackedQty2, COALESCE(t2.PackedQty4,'0.00') as UPackedQty3,  " & vbNewLine)
            sb.Append("t7.OrderNo as SalesOrderNo " & vbNewLine)
            sb.Append("From Data_PickingGroupHdr as t1 " & vbNewLine)
            sb.Append("Left Join Data_PickingGroupLinesDetail as t2 on t1.PickingGroupHdr_ID = t2.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("Left Join Mst_Product as t5 on t2.Product_ID= t5.Prd_Code " & vbNewLine)
            sb.Append("Left Join mst_salesperson as SLS on t1.salesp_ID = sls.sls_SlsCode " & vbNewLine)

            sb.Append("Left Join ( " & vbNewLine)
            sb.Append("Select x.GroupHdr_ID,x.OrderNo, y.* From Data_GroupHdr as x  " & vbNewLine)
            sb.Append("Left Join Data_GroupLinesDetail as y on x.GroupHdr_ID = y.GroupHdr_ID  " & vbNewLine)
            sb.Append("Where x.ActiveInd = 1 and y.ActiveInd =1) as t3 " & vbNewLine)
            sb.Append("on t3.Product_ID = t2.Product_ID and t3.OrderNo = t1.OrderNO " & vbNewLine)

            sb.Append("Left Join Data_CustomerAdvOrderListingHdr as t4 on t3.GroupHdr_ID = t4.ParentGroupHdr_ID " & vbNewLine)
            sb.Append("Left Join Mst_Customer v on t1.Customer_ID =v.trdr_Code" & vbNewLine)
            sb.Append("Left Join Mst_Customer as t6 on t2.CheckoutEmp_ID = t6.trdr_Code " & vbNewLine)
            sb.Append("left join Lsttransactionstatus As chk ON t1.PickListStp_ID = chk.tstap_ID " & vbNewLine)
            sb.Append("Left Join Data_GroupHdr as t7 on t3.ParentGroupHdr_ID = t7.GroupHdr_ID " & vbNewLine)

            sb.Append("left join data_picklinesdetailnotesMap as notemap on notemap.PickingGroupLinesDetail_ID = t2.PickingGroupLinesDetail_ID" & vbNewLine)
            sb.Append("LEFT JOIN data_picklinesdetailnotes as notes on notes.PickLnNotes_ID = notemap.PickLnNotes_ID  " & vbNewLine)

            sb.Append("Where t1.ActiveInd = 1 and t1.Company_ID = " & company_id & "  " & vbNewLine)

            If strwhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strwhereclause)
            End If

            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = g_Timeout
            da.Fill(ds, "PickingSummary")
            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing

        Catch ex As Exception
            g_bool_ShowErrorCode = True

            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Fills "Details" with rows for each picking line of the company, carrying product data and
    ''' the BonusStock of the matching sales order line as FOC. An intRowLimit of 20 inserts Top 20.
    ''' </summary>
    Public Function GetPickingDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strTopSelect As String = ""
        If intRowLimit <> -1 Then
            strTopSelect = "Top " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter
            sb = New System.Text.StringBuilder
            dsSalesReturnInfo = New DataSet


            sb.Append("Select " & strTopSelect & " t1.PickingGroupHdr_ID,t1.TransactionID,t1.OrderNo,t1.Customer_ID, " & vbNewLine)
            sb.Append("(ISNULL(t2.PickQty1,'0.00') + ISNULL(t2.PickQty2,'0.00') + ISNULL(t2.PickQty3,'0.00') + ISNULL(t2.PickQty4,'0.00'))as PickedQty, " & vbNewLine)
            sb.Append("t2.PackedQty,t4.prd_code,t4.prd_desc,  " & vbNewLine)
            sb.Append("COALESCE(t4.prd_part1,'NIL')as prd_part1,COALESCE(t4.prd_part2,'NIL') as prd_part2,COALESCE(Z.FOC,'0') as FOC,'' as sln_freeproducts, " & vbNewLine)
            sb.Append("t2.RemainingQty, '0' as SalesQty, '0' as SalesRetQty,t4.Prd_UOM,'' as Remark, ISNULL(t2.Quantity,0.00) as Quantity, t2.Balance, " & vbNewLine)
            sb.Append("'NIL' as BalanceOrderNo " & vbNewLine)
            sb.Append("From Data_PickingGroupHdr as t1 " & vbNewLine)
            sb.Append("Left Join Data_PickingGroupLinesDetail as t2 on t1.PickingGroupHdr_ID = t2.PickingGroupHdr_ID " & vbNewLine)
            sb.Append("Left Join Mst_Product as t4 on t2.Product_ID=t4.Prd_Code " & vbNewLine)
            sb.Append("Left Join ( " & vbNewLine)
            sb.Append("Select CONVERT(VARCHAR,y.GroupHdr_ID) + CONVERT(VARCHAR,y.groupLinesdetail_ID) AS GroupHdrTrxNo,  " & vbNewLine)
            sb.Append("x.TransactionID, y.Quantity AS orderqty, y.Balance, y.BonusStock AS FOC, x.OrderNo,  " & vbNewLine)
            ' BalFreeProduct is Balance times FOC, so 3 × 2 = 6. When no order line matches, FOC
            ' falls back to '0'.
            sb.Append("y.Product_ID, y.Balance * FOC AS BalFreeProduct " & vbNewLine)
            sb.Append("FROM Data_PickingGroupHdr AS x  " & vbNewLine)
            sb.Append("LEFT JOIN Data_GroupHdr AS w ON x.OrderNo = w.GroupOrderNo  " & vbNewLine)
            sb.Append("LEFT JOIN Data_GroupLinesDetail AS y  " & vbNewLine)
            sb.Append("ON w.GroupHdr_ID = y.GroupHdr_ID   " & vbNewLine)
            ' Only active SOR order headers count, and order lines are kept only where ActiveInd
            ' equals LnStatus_ID.
            sb.Append("WHERE x.ActiveInd = 1 AND w.ActiveInd = 1 AND w.formcode = 'SOR'  " & vbNewLine)
            sb.Append("AND y.ActiveInd = y.LnStatus_ID  " & vbNewLine)
            sb.Append(") as Z On Z.Product_ID = t2.Product_ID AND t2.groupLinesdetail_ID = Z.GroupHdrTrxNo  " & vbNewLine)

            sb.Append("WHERE t1.ActiveInd = 1 And t1.Company_ID = " & company_id)
            If strwhereclause.ToString <> String.Empty Then
                sb.Append(" and " & strwhereclause)
            End If
            ' Ordering by picking header and then by product keeps each list's lines together.
            sb.Append(" order by t1.PickingGroupHdr_ID,t2.product_id " & vbNewLine)
            dbconn.OpenDB()

            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            da.SelectCommand.CommandTimeout = g_Timeout
            da.Fill(ds, "Details")
            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
            dsSalesReturnInfo = Nothing

        Catch ex As Exception
            g_bool_ShowErrorCode = True

            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            da.Dispose()
            dbconn.CloseDB()
            sb = Nothing
            dsSalesReturnInfo = Nothing
        End Try

        Return ds
    End Function

#End Region

End Class

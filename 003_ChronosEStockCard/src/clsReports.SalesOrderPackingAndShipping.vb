' Builds three sales-order reports on the tb_salesorder_master tables. The first is an order list
' with invoice numbers; the other two are packing and shipping listings that join each order line
' to its packing batches. Every method composes T-SQL in sbSQL, runs it through the sdaData field
' on the dbconn connection with intCommandTimeout, fills a named table in the caller's DataSet and
' returns that DataSet. sdaData and ds_tmp are class-level fields reassigned on each call. The
' order-list method adds a second pass that merges invoice numbers from GetSOInvoiceNo into the
' rows it just loaded. Errors set a flag, show a message box and return the DataSet as it stands.
Imports System.Text
Imports Chronos.EStockCard.Globals

Partial Public Class clsReports

    ''' <summary>
    ''' Scratch DataSet for the invoice-number merge; it is created and set to Nothing only inside
    ''' GetSalesOrderSummaryByTxnDetails.
    ''' </summary>
    Private ds_tmp As DataSet
    ''' <summary>
    ''' Shared by all three methods in this file; each call replaces it and disposes it when done.
    ''' </summary>
    Private sdaData As SqlClient.SqlDataAdapter

    ''' <summary>
    ''' Returns one row per sales order with its project, an INV_NO and a concatenated per-line
    ''' text. A merge pass then updates INV_NO from a second query that uses the same filter.
    ''' </summary>
    Public Function GetSalesOrderSummaryByTxnDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "top " & intRowLimit
        End If

        Try

            sdaData = New SqlClient.SqlDataAdapter
            sbSQL = New StringBuilder

            sbSQL.Append("Select " + strRowLimit + " ")
            ' INV_NO is MAX(doc_no) over stock-transaction documents of type BCTXNTYPE_SINV whose
            ' number appears among the order's transaction codes. If several qualify, only the
            ' greatest is kept here; the merge loop below may then add the multi-invoice marker.
            sbSQL.Append(" SO.SO_NO,SO.SO_DATE, PRJ.PROJECT_NAME,PRJ.PROJECT_NO as HIDDEN_PROJECT_NO,  " &
                         " (select max(doc_no) from tb_stktxn_master  " &
                         " Where doc_no in (Select sotx_txncode from tb_salesorder_txn where sotx_somsid=SO.sosh_sohash) ")
            sbSQL.Append(" and  txn_type =  '" + BCTXNTYPE_SINV + "') as INV_NO ")
            ' FOR XML PATH ('') joins, in sotx_rowindex order, the order's UDF_CUS_SO and each
            ' line's item code into one value per order. The raw field is also returned separately
            ' as Hidden_UDF_CUS_SO.
            sbSQL.Append("  ,SO.Remark as so_remark,  SO.UDF_CUS_SO as Hidden_UDF_CUS_SO,   " &
                         " (select SO.UDF_CUS_SO + ' ' + (Select item_code from tb_item where item_id=SOT.SOTX_ITMID) as stk_name from tb_salesorder_txn SOT where SOT.sotx_somsid=SO.sosh_sohash order by sotx_rowindex FOR XML PATH ('')) as udf_Cus_SO " &
                         " From tb_salesorder_master SO   " &
                         " left outer join tb_Project_master PRJ on  PRJ.project_id= SO.SO_PROJECTID " &
                         " left outer join tb_cusdebtor CusDebtor on  CUSDEBTOR.customer_id= SO.SO_CUSTOMERID")

            ' The clause gets its own " where ", so the caller passes a condition without the
            ' keyword. The same text goes unchanged to GetSOInvoiceNo, so both result sets cover
            ' the same orders.
            If strwhereclause.ToString <> String.Empty Then
                sbSQL.Append(" where " & strwhereclause)
            End If

            sbSQL.Append(" order by so_no")

            dbconn.OpenDB()
            sdaData.SelectCommand = New SqlClient.SqlCommand
            sdaData.SelectCommand.Connection = dbconn.DBConnection
            sdaData.SelectCommand.CommandText = sbSQL.ToString
            sdaData.SelectCommand.CommandTimeout = intCommandTimeout


            sdaData.Fill(ds, "tb_SalesOrderInfo")

            ' The loop reads SO_NO and INV_NO from ds_tmp's tb_SalesOrderInfo table by name, so
            ' GetSOInvoiceNo must create that table. If the table is absent, the exception lands
            ' in the Catch below.
            ds_tmp = New DataSet
            GetSOInvoiceNo(dbconn, company_id, ds_tmp, strwhereclause)

            ' For each returned row, the first report row with the same SO_NO is updated and the
            ' search stops (Exit For). An empty or DBNull INV_NO takes the returned number. A
            ' filled one gets CST_MULTIINV appended once, since InStr returns 0 only while the
            ' marker is absent. Example: INV_NO "INV-5" and two returned rows give "INV-5" plus
            ' the marker after the first; the second row then finds the marker and changes
            ' nothing.
            For intSO As Integer = 0 To ds_tmp.Tables("tb_SalesOrderInfo").Rows.Count - 1
                With ds.Tables("tb_SalesOrderInfo")
                    For intActualSO As Integer = 0 To .Rows.Count - 1
                        If .Rows(intActualSO).Item("SO_NO").ToString = ds_tmp.Tables("tb_SalesOrderInfo").Rows(intSO).Item("SO_NO").ToString Then
                            If .Rows(intActualSO).Item("INV_NO").ToString = String.Empty Then
                                .Rows(intActualSO).Item("INV_NO") = ds_tmp.Tables("tb_SalesOrderInfo").Rows(intSO).Item("INV_NO").ToString
                            Else
                                If InStr(.Rows(intActualSO).Item("INV_NO").ToString, clsSalesOrderGeneral.Instance.CST_MULTIINV) = 0 Then
                                    .Rows(intActualSO).Item("INV_NO") = .Rows(intActualSO).Item("INV_NO").ToString & clsSalesOrderGeneral.Instance.CST_MULTIINV
                                End If
                            End If
                            Exit For
                        End If
                    Next
                End With
            Next

            ' CloseDB runs only after GetSOInvoiceNo and the merge have finished.
            sdaData.Dispose()
            dbconn.CloseDB()
            sbSQL = Nothing
            ds_tmp = Nothing


        Catch ex As Exception
            ev = True
            'prompt error
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            sdaData.Dispose()
            dbconn.CloseDB()
            sbSQL = Nothing
            ds_tmp = Nothing
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Lists, per sales order, invoice and packing batch line, the packed quantities, units and
    ''' item details. Because the joins to the invoice, packing detail and packing batch are inner,
    ''' only orders with a sales invoice for this company and packing linked to that invoice appear.
    ''' </summary>
    Public Function GetSalesPackingSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "top " & intRowLimit
        End If

        Try
            ' The custom-name object is set up inside the Try. Its aliased list is added to the
            ' select list and its plain list to GROUP BY.
            Dim mCustomLNameOp As New clsCustomInfoOp
            mCustomLNameOp.RestoreCustomLName("Sales Order")
            mCustomLNameOp.ReserveColStr("UDF")

            sdaData = New SqlClient.SqlDataAdapter
            sbSQL = New StringBuilder

            sbSQL.Append("Select " + strRowLimit + " ")
            sbSQL.Append(" SO.SO_NO, ")
            sbSQL.Append(" SO.SO_Date, PRJ.PROJECT_NAME,PRJ.PROJECT_NO as HIDDEN_PROJECT_NO, ")
            sbSQL.Append(" SI.DOC_NO AS PSI_NO, SI.doc_date AS PSI_Date,   ")
            sbSQL.Append(" SI.Remark as SI_remark,   ")
            ' This correlated subquery joins each line's SODTX_UDF_SOLH and item code, in
            ' sotx_rowindex order, into one value per order; lines without a UDF row add nothing
            ' because the join to tb_salesorder_Dtxn_UDF is inner.
            sbSQL.Append(" (select X.SODTX_UDF_SOLH + ' ' + (Select item_code from tb_item where item_id=SOT.SOTX_ITMID) as stk_name ")
            sbSQL.Append("  from tb_salesorder_txn SOT ")
            sbSQL.Append(" inner join  tb_salesorder_Dtxn_UDF X on X.SODTX_SODTXID=SOT.sotx_id ")
            sbSQL.Append(" where SOT.sotx_somsid=SO.sosh_sohash  and SI.SISH_SOHASH=sot.sotx_somsid   ")
            sbSQL.Append("  order by sotx_rowindex FOR XML PATH ('')) as udf_Cus_SO, SI.SISH_CTCTX_REFINFO as Hidden_REFINFO,SI.SISH_MISCINFO1 AS Hidden_MISCINFO1,SI.SISH_MISCINFO2 AS Hidden_MISCINFO2,SI.SISH_MISCINFO3 AS Hidden_MISCINFO3,SI.SISH_MISCINFO4 AS Hidden_MISCINFO4,SI.SISH_MISCINFO5 AS Hidden_MISCINFO5,SI.SISH_MISCINFO6 AS Hidden_MISCINFO6,SI.SISH_MISCINFO7 AS Hidden_MISCINFO7,SI.SISH_MISCINFO8 AS Hidden_MISCINFO8, ")
            sbSQL.Append(" Ps.Doc_No AS PS_NO, SRVNT.EMPLOYEE_NAME as Sales_PS,  ")  'Sales PS NO.
            sbSQL.Append(" Ps.Doc_date AS PS_Date, ")
            ' A batch whose packb_itmid matches no active item (clsItem.item_code NULL) is
            ' reported as a package. With summed packb_qty 3 and package code BOX,
            ' Packing_NO_TOTAL reads "Total Packing No : 3 ,  BOX" and the item columns stay
            ' blank. For item batches this text is empty.
            sbSQL.Append("  case when clsItem.item_code IS NULL then 'Total Packing No : ' + convert(nvarchar(10),sum(PACKB.packb_qty)) + case when clsPB.packb_code is null then '' else ' ,  ' + clsPB.packb_code  end   ELSE '' END as Packing_NO_TOTAL   " &
                         " ,MAX(RTrim(PackDetail.doc_no)) as Hidden_Packing_No,MAX(PackDetail.doc_date) as Packing_Date, MAX(clsNSC.non_sys_desc) as Packing_Type,  ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then case when clsPB.packb_code is null then '' else 'Package : ' + clsPB.packb_code end ELSE '' END as Package,   ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then'' ELSE sum(PackB.Packb_Qty) end as Packing_QTY, ")
            sbSQL.Append(" SOT.SOTX_UNIT_PRICE as SO_TXN_U_Price, SOT.sotx_txnuomcode as SO_TXN_UOM, clsItemU.uom_code as INV_STK_UOM,   ")
            sbSQL.Append(" clsD.details_code as STK_CATAGORY, ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then '' ELSE sum(PackB.packb_sysumqty) end as Pack_INV_STK_QTY, ")
            ' ACT_QTY and ACT_UOM switch source the same way. Package rows use packb_g1qty with
            ' the InsG1 unit; item rows use the system-unit quantity with the item's base unit.
            sbSQL.Append(" case when clsItem.item_code IS NULL then sum(PackB.packb_g1qty) ELSE sum(PackB.packb_sysumqty) END as ACT_QTY,  " &
                         " case when clsItem.item_code IS NULL then max(InsG1.uom_code) ELSE max(clsItemU.uom_code) END as ACT_UOM,  ")
            sbSQL.Append(" max(SOT.sotx_itmid) as Item_id, max(case when clsItem.item_code IS NULL then PackB.packb_itmstkcode ELSE clsItem.item_code END) as STK_CODE, AL.SALES_ITEM as Customer_Item, ")
            ' STK_Name appends " @", the g1 unit rate cast to Char(6) and the unit code. A rate
            ' that casts to "12" with code PCS gives "Desc @12    PCS", because Char(6) pads to
            ' six characters.
            sbSQL.Append(" case when clsItem.item_code IS NULL then '' ELSE clsItem.item_desc end +  " &
                         " case when clsItemUO.uom_code is null Then '' ELSE ' @' + cast(clsItemUO.uom_rate as Char(6)) + clsItemUO.uom_code END AS STK_Name,  ")
            sbSQL.Append(" clsItemSUO.uom_code as INV_STK_SUOM ")
            ' No comma follows INV_STK_SUOM, so the text appended here must be empty or begin with
            ' a comma for the select list to parse.
            sbSQL.Append(mCustomLNameOp.RemoveLastChar(mCustomLNameOp.GetColStrBuilderAs()))

            sbSQL.Append(" From tb_salesorder_master SO ")
            sbSQL.Append(" left outer join tb_Project_master PRJ on  PRJ.project_id= SO.SO_PROJECTID ")
            sbSQL.Append(" left outer join tb_cusdebtor CusDebtor on  CUSDEBTOR.customer_id= SO.SO_CUSTOMERID  ")
            sbSQL.Append(" inner join tb_salesorder_Txn SOT on SOT.sotx_somsid = SO.sosh_sohash ")
            sbSQL.Append(" left join tb_cusitem AL on AL.customer_id = SO.So_customerId and Al.Sys_Itemid = SOT.Sotx_Itmid  ")
            sbSQL.Append(" Inner join tb_item item on item.item_id = SOT.sotx_itmid ")
            ' company_id limits the invoice side through sish_sistkmcid. A packing detail must
            ' point at both the order (PACK_SOID) and this invoice (pack_irefsishid).
            sbSQL.Append(" inner join tb_salesinvoice_master SI on SI.SISH_SOHASH = SO.SOSH_SOHASH and SI.sish_sistkmcid = " & company_id & " inner join tb_packingdetail PackDetail on PackDetail.PACK_SOID = So.sosh_sohash and PackDetail.pack_irefsishid = SI.sish_sohash  ")
            ' Items and units are left-joined with status_id = 1. An inactive item or unit yields
            ' NULLs and switches the CASE expressions to their package branch instead of dropping
            ' the row.
            sbSQL.Append(" inner join tb_packingbatch PackB on PackB.packb_pack_id = PackDetail.PACK_INDID and PackB.PACKB_SOTXID = sot.sotx_id " &
                         " left outer join tb_item clsItem on  clsItem.item_id= PackB.packb_itmid and clsItem.status_id = 1 " &
                         " left outer join tb_item_uom clsItemU on  clsItemU.uom_id= clsItem.item_base_uom_id  and clsItemU.status_id = 1  " &
                         " left outer join tb_item_uom clsItemUO on  clsItemUO.uom_id= PackB.packb_g1qty_uomid   and clsItemUO.status_id = 1 " &
                         " left outer join tb_item_uom clsItemSUO on  clsItemSUO.uom_id= PackB.packb_sysuom_id   and clsItemSUO.status_id = 1 " &
                         " left join tb_details clsD on  clsD.details_id = clsItem.item_Category  " &
                         " left join tb_item_uom InsG1 on  InsG1.uom_id = PackB.packb_g1qty_uomid " &
                         " left join tb_item_uom InsG2 on  InsG2.uom_id = PackB.packb_g2qty_uomid " &
                         " left join tb_item_uom InsG3 on  InsG3.uom_id = PackB.packb_g3qty_uomid " &
                         " left join tb_item_uom InsG4 on  InsG4.uom_id = PackB.packb_g4qty_uomid " &
                         " left outer join tb_packbase clsPB on  clsPB.packb_id= PackB.packb_Packagebase_Id " &
                         " left outer join tb_salesman clsSALESPS on  clsSALESPS.salesman_id= SI.sish_salesmanid " &
                         " LEFT OUTER JOIN TB_SERVICE_MODULE_MASTER PS ON PS.SERVICE_SOHASH = SO.sosh_sohash ")
            ' Packing_Type is filled only when the order's SOSH_SOMSID equals company_id (compared
            ' as a quoted string) and the code is active and of type ACMasterTypes.COMPANY_ID;
            ' otherwise it is NULL.
            sbSQL.Append(" left outer join tb_non_sys_codes clsNSC on PackDetail.PACK_PKGCODEID =clsNSC.non_sys_id AND SO.SOSH_SOMSID  = '" & company_id & "' AND clsNSC.non_sys_type='" & ACMasterTypes.COMPANY_ID & "' AND clsNSC.status_id = 1 " &
                         " left outer join tb_details SRVNT on SRVNT.details_id = clsSALESPS.salesman_no ")

            ' The filter goes in before GROUP BY, so it tests row-level columns, not the sums and
            ' maxima.
            If strwhereclause.ToString <> String.Empty Then
                sbSQL.Append(" where " & strwhereclause)
            End If
            ' SI.Remark is followed by a comma and the custom list comes right after it, so that
            ' list must be empty or end with a comma. Grouping also on the order and invoice
            ' hashes keeps apart orders that share a number.
            sbSQL.Append(" group by So.So_NO, So.So_Date, PRJ.PROJECT_NAME,PRJ.PROJECT_NO, SI.Doc_No , SI.doc_date, SO.UDF_CUS_SO , SI.Remark , ")
            sbSQL.Append(" " & mCustomLNameOp.GetColStrBuilder())
            sbSQL.Append(" Ps.Doc_No, SRVNT.EMPLOYEE_NAME, Ps.Doc_date, ")
            sbSQL.Append(" clsItemUO.uom_code, clsItemUO.uom_rate, clsItem.item_code, clsItem.item_desc, clsPB.packb_code, PackB.packb_itmstkcode, ")
            ' UNASSIGN_UNIT_PRICE is grouped on but not selected, so lines that differ only in it
            ' give separate rows.
            sbSQL.Append(" SOT.UNASSIGN_UNIT_PRICE , SOT.SOTX_UNIT_PRICE , ")
            sbSQL.Append(" SOT.sotx_txnuomcode, clsItemU.uom_code, clsD.details_code, clsItemSUO.uom_code,  AL.SALES_ITEM, SI.SISH_CTCTX_REFINFO ,SI.SISH_MISCINFO1 ,SI.SISH_MISCINFO2 ,SI.SISH_MISCINFO3 ,SI.SISH_MISCINFO4 ,SI.SISH_MISCINFO5,SI.SISH_MISCINFO6,SI.SISH_MISCINFO7,SI.SISH_MISCINFO8, SO.sosh_sohash, SI.SISH_SOHASH ")


            dbconn.OpenDB()
            sdaData.SelectCommand = New SqlClient.SqlCommand
            sdaData.SelectCommand.Connection = dbconn.DBConnection
            sdaData.SelectCommand.CommandText = sbSQL.ToString
            sdaData.SelectCommand.CommandTimeout = intCommandTimeout
            sdaData.Fill(ds, "tb_SalesPackingInfo")

            sdaData.Dispose()
            dbconn.CloseDB()
            sbSQL = Nothing

        Catch ex As Exception
            ev = True
            'prompt error
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            sdaData.Dispose()
            dbconn.CloseDB()
            sbSQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Same layout as the packing report, but driven by delivery orders (DN) and their
    ''' service-module record (SC), with tracking numbers from tb_ST_SubTxn3 (SCT3).
    ''' </summary>
    Public Function GetSalesShippingSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "top " & intRowLimit
        End If

        Try

            Dim mCustomLNameOp As New clsCustomInfoOp
            mCustomLNameOp.RestoreCustomLName("Sales Order")
            mCustomLNameOp.ReserveColStr("UDF")

            sdaData = New SqlClient.SqlDataAdapter
            sbSQL = New StringBuilder

            sbSQL.Append("Select " + strRowLimit + " ")
            sbSQL.Append(" SO.SO_NO, ")
            sbSQL.Append(" SO.SO_Date, PRJ.PROJECT_NAME,PRJ.PROJECT_NO as HIDDEN_PROJECT_NO, ")
            sbSQL.Append(" DN.DOC_NO AS PSL_NO, DN.doc_date AS PSL_Date, ")
            sbSQL.Append(" DN.Remark as SI_remark,   ")
            sbSQL.Append(" (select X.SODTX_UDF_SOLH + ' ' + (Select item_code from tb_item where item_id=SOT.SOTX_ITMID) as stk_name ")
            sbSQL.Append("  from tb_salesorder_txn SOT ")
            sbSQL.Append(" inner join  tb_salesorder_Dtxn_UDF X on X.SODTX_SODTXID=SOT.sotx_id ")
            ' The concatenated per-line text is limited to lines of the order this delivery order
            ' belongs to; DN's remark and misc fields follow as Hidden_ columns.
            sbSQL.Append(" where SOT.sotx_somsid=SO.sosh_sohash and DN.dnsh_sohash=SOT.sotx_somsid   order by sotx_rowindex FOR XML PATH ('')) as udf_Cus_SO,DN.DNSH_REMARK2 as Hidden_REMARK2,DN.DNSH_MISCINFO1 AS Hidden_MISCINFO1,DN.DNSH_MISCINFO2 AS Hidden_MISCINFO2,DN.DNSH_MISCINFO3 AS Hidden_MISCINFO3,DN.DNSH_MISCINFO4 AS Hidden_MISCINFO4,DN.DNSH_MISCINFO5 AS Hidden_MISCINFO5,DN.DNSH_MISCINFO6 AS Hidden_MISCINFO6,DN.DNSH_MISCINFO7 AS Hidden_MISCINFO7,DN.DNSH_MISCINFO8 AS Hidden_MISCINFO8, ")
            sbSQL.Append(" SC.Doc_No AS SC_NO,SCT3.SST3_TRACKING_NO AS Trcking_no, SRVNT.EMPLOYEE_NAME as SAlES_PSL, ")  'Sales PS NO.
            sbSQL.Append(" SC.Doc_date AS SC_Date, ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then 'Total Package No : ' + convert(nvarchar(10),sum(PACKB.packb_qty)) + case when clsPB.packb_code is null then '' else ' ,  ' + clsPB.packb_code  end  ELSE '' END as Pack_NO_TOTAL  ")
            ' Packing_QTY here is the plain sum of packb_qty for every row. The packing report
            ' instead blanks it for item rows.
            sbSQL.Append(" ,MAX(RTrim(PackDetail.doc_no)) as Hidden_Packing_No,MAX(PackDetail.doc_date) as Packing_Date, sum(PackB.Packb_Qty) as Packing_QTY, ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then case when clsPB.packb_code is null then '' else 'Package : ' + clsPB.packb_code end ELSE '' END as Package,   ")
            sbSQL.Append(" SOT.SOTX_UNIT_PRICE as SO_TXN_U_Price, SOT.sotx_txnuomcode as SO_TXN_UOM, clsItemU.uom_code as INV_STK_UOM, ")
            sbSQL.Append(" clsD.details_code as STK_CATAGORY,  ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then '' ELSE sum(PackB.packb_sysumqty) end as Pack_INV_STK_QTY,  ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then sum(PackB.packb_g1qty) ELSE sum(PackB.packb_sysumqty) END as ACT_DELI_QTY, ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then max(InsG1.uom_code) ELSE max(clsItemU.uom_code) END as ACT_DELI_UOM,  ")
            sbSQL.Append(" max(SOT.sotx_itmid) as Item_id, max(case when clsItem.item_code IS NULL then PackB.PACKB_ITMSTKCODE ELSE clsItem.item_code END) as STK_CODE, ")
            sbSQL.Append(" case when clsItem.item_code IS NULL then '' ELSE clsItem.item_desc end +  " &
                         " case when clsItemUO.uom_code is null Then '' ELSE ' @' + cast(clsItemUO.uom_rate as Char(6)) + clsItemUO.uom_code END AS STK_Name, ")
            sbSQL.Append(" AL.SALES_ITEM as Customer_Item, ")
            sbSQL.Append(" clsItemSUO.uom_code as INV_STK_SUOM ")
            sbSQL.Append(mCustomLNameOp.RemoveLastChar(mCustomLNameOp.GetColStrBuilderAs()))

            sbSQL.Append(" From tb_salesorder_master SO ")
            sbSQL.Append(" left outer join tb_Project_master PRJ on  PRJ.project_id= SO.SO_PROJECTID  ")
            sbSQL.Append(" left outer join tb_cusdebtor CusDebtor on  CUSDEBTOR.customer_id= SO.SO_CUSTOMERID ")
            sbSQL.Append(" inner join tb_salesorder_Txn SOT on SOT.sotx_somsid = SO.sosh_sohash ")
            sbSQL.Append(" left join tb_cusitem AL on AL.customer_id = SO.So_customerId And Al.Sys_Itemid = SOT.Sotx_Itmid  ")
            sbSQL.Append(" Inner join tb_item item on item.item_id = SOT.sotx_itmid ")
            ' Delivery orders are limited to this company by dnsh_stkmcid. A packing detail must
            ' match the order hash and the delivery order's dnsh_psrefsohash.
            sbSQL.Append(" inner join tb_Deliveryorder_Master DN On DN.dnsh_sohash = SO.sosh_sohash And DN.dnsh_stkmcid = " & company_id & " inner join tb_packingdetail PackDetail on PackDetail.Pack_sohash = So.sosh_sohash and PackDetail.pack_irefsishid = DN.dnsh_psrefsohash  ")
            ' SCT3 is a left join limited to non-NULL tracking numbers, but SC is inner-joined on
            ' SCT3.SST3_MCID. A packing line with no such tracking row gets NULL there and is left
            ' out, so only tracked shipments are listed.
            sbSQL.Append(" inner join tb_packingbatch PackB on PackB.PACKB_PACK_ID = PackDetail.PACK_INDID and packb.packb_sotxid = sot.sotx_id " &
                         " left outer join tb_item clsItem on  clsItem.item_id= PackB.packb_itmid   and clsItem.status_id = 1 " &
                         " left outer join tb_item_uom clsItemU on  clsItemU.uom_id= clsItem.item_base_uom_id   and clsItemU.status_id = 1 " &
                         " left outer join tb_item_uom clsItemUO on  clsItemUO.uom_id= PackB.packb_g1qty_uomid   and clsItemUO.status_id = 1 " &
                         " left outer join tb_item_uom clsItemSUO on  clsItemSUO.uom_id= PackB.packb_sysuom_id   and clsItemSUO.status_id = 1 " &
                         " left join tb_details clsD on  clsD.details_id = clsItem.item_Category " &
                         " left join tb_item_uom InsG1 on  InsG1.uom_id = PackB.packb_g1qty_uomid " &
                         " left join tb_item_uom InsG2 on  InsG2.uom_id = PackB.packb_g2qty_uomid " &
                         " left join tb_item_uom InsG3 on  InsG3.uom_id = PackB.packb_g3qty_uomid " &
                         " left join tb_item_uom InsG4 on  InsG4.uom_id = PackB.packb_g4qty_uomid " &
                         " left outer join tb_packbase clsPB on  clsPB.packb_id= PackB.packb_Packagebase_Id " &
                         " LEFT JOIN  tb_ST_SubTxn3 SCT3 ON ( SCT3.sst3_sish = DN.dnsh_sohash  and SCT3.sst3_refinno = PackDetail.doc_no AND SCT3.sst3_mastID = PackDetail.pack_indid  AND SCT3.SST3_tracking_NO IS NOT  NULL ) " &
                         " left outer join tb_salesman clsSALESPS on  clsSALESPS.salesman_id= DN.dnsh_salesmanid " &
                         " inner join tb_Service_Module_Master SC  on (SC.Service_SOHASH  = DN.dnsh_sohash  and SC.service_slid = SCT3.SST3_MCID)   " &
                         " left outer join tb_details SRVNT on SRVNT.details_id = clsSALESPS.salesman_no ")

            ' As in the packing report, the filter precedes grouping and carries its own " where
            ' ".
            If strwhereclause.ToString <> String.Empty Then
                sbSQL.Append(" where " & strwhereclause)
            End If

            sbSQL.Append(" group by")
            ' Here the custom list opens the GROUP BY, so it must be empty or end with a comma
            ' before So.So_NO.
            sbSQL.Append(" " & mCustomLNameOp.GetColStrBuilder())
            ' SCT3.SST3_TRACKING_NO is grouped on, so a packing line with two tracking numbers
            ' yields two rows.
            sbSQL.Append(" So.So_NO, So.So_Date, PRJ.PROJECT_NAME,PRJ.PROJECT_NO, DN.Doc_No , DN.doc_date, SO.UDF_CUS_SO , DN.Remark ,SCT3.SST3_TRACKING_NO, ")
            sbSQL.Append(" Sc.Doc_No, SRVNT.EMPLOYEE_NAME, Sc.Doc_date, ")
            sbSQL.Append(" clsItemUO.uom_code, clsItemUO.uom_rate, clsItem.item_code, clsItem.item_desc, clsPB.packb_code, PackB.packb_itmstkcode, ")
            sbSQL.Append(" SOT.UNASSIGN_UNIT_PRICE , SOT.SOTX_UNIT_PRICE , ")
            sbSQL.Append(" SOT.sotx_txnuomcode, clsItemU.uom_code, clsD.details_code, clsItemSUO.uom_code, AL.SALES_ITEM, ")
            sbSQL.Append(" DN.DNSH_REMARK2 ,DN.DNSH_MISCINFO1 ,DN.DNSH_MISCINFO8 ,DN.DNSH_MISCINFO7 ,DN.DNSH_MISCINFO6 ,DN.DNSH_MISCINFO5 ,DN.DNSH_MISCINFO4 ,DN.DNSH_MISCINFO3 ,DN.DNSH_MISCINFO2 ,DN.DNSH_MISCINFO1, SO.sosh_sohash, DN.dnsh_sohash ")


            dbconn.OpenDB()
            sdaData.SelectCommand = New SqlClient.SqlCommand
            sdaData.SelectCommand.Connection = dbconn.DBConnection
            sdaData.SelectCommand.CommandText = sbSQL.ToString
            sdaData.SelectCommand.CommandTimeout = intCommandTimeout
            ' Fills tb_SalesShippingInfo. The other methods in this file fill tb_SalesPackingInfo
            ' and tb_SalesOrderInfo, so all three results can share one DataSet.
            sdaData.Fill(ds, "tb_SalesShippingInfo")

            sdaData.Dispose()
            dbconn.CloseDB()
            sbSQL = Nothing

        Catch ex As Exception
            ' The error path runs the same cleanup as the success path and then returns ds as it
            ' stands.
            ev = True
            'prompt error
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            sdaData.Dispose()
            dbconn.CloseDB()
            sbSQL = Nothing
        End Try

        Return ds
    End Function

End Class

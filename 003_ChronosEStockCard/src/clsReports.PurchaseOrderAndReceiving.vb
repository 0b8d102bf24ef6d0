' Builds and runs SQL reports on purchase orders, goods received and goods rejected. Each method
' fills a named table in the caller's DataSet and returns that same DataSet. Every method follows
' the same path: an optional SET ROWCOUNT prefix, then a concatenated SELECT with the company id,
' then the caller's where clause appended among fixed filters, then open the connection, fill,
' dispose the adapter and close. The adapter lives in the class field cmd and the text in
' strSQLCmd, both shared across the partial class, so calls must not overlap. Three methods add
' custom label columns through clsCustomInfoOp: the select list uses GetColStrBuilderAs and the
' GROUP BY or ORDER BY uses GetColStrBuilder.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports eStockCardCustomReport.clsCustomReport
Partial Public Class clsReports
    ''' <summary>
    ''' Every method here replaces this adapter with a new instance before use and disposes it
    ''' afterwards, both on success and in the Catch block.
    ''' </summary>
    Dim cmd As SqlDataAdapter
#Region "new reports for version 3"
    ''' <summary>
    ''' Returns receiving lines of type B orders for one company, with the receipt header, item
    ''' line, order rows and SKU row joined, sorted by query date. The trailing * also brings in
    ''' every column of each joined table after the named aliases.
    ''' </summary>
    Public Function GetPurchaseByItemDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim intRowStr As String = ""
        ' The default of -1 means no limit. Any other value, e.g. 50, puts "SET ROWCOUNT 50" in
        ' the same batch ahead of the SELECT and caps the rows returned. In SQL Server, ROWCOUNT 0
        ' means no cap.
        If intRowLimit <> -1 Then
            intRowStr = "SET ROWCOUNT " & intRowLimit
        End If
        Try
            cmd = New SqlDataAdapter
            strSQLCmd = New System.Text.StringBuilder

            strSQLCmd.Append(" " & intRowStr & " SELECT ")

            strSQLCmd.Append("	PL.Querydate PO_Date  ")
            strSQLCmd.Append("	,OC.ORDID PO_No  ")
            strSQLCmd.Append("	,OP.ORDQTY Order_Qty  ")
            strSQLCmd.Append("	,OP.RCVQTY Rec_Qty_sys ")

            strSQLCmd.Append("	,OC.RcvNo  Delv_Order_No     ")
            strSQLCmd.Append("	,PL.QUERYNO Invoice_No     ")

            strSQLCmd.Append(",	(PL.PAYNO ) Credit					    ")
            strSQLCmd.Append(",	(PL.Cash )  Debit			    ")

            strSQLCmd.Append(",PO.SMCode ")

            strSQLCmd.Append("	,*  ")
            strSQLCmd.Append("FROM  ")
            strSQLCmd.Append("OCRCVem AS OC  ")
            strSQLCmd.Append("INNER JOIN ORdrirp AS OP ")
            strSQLCmd.Append("	ON OC.RcvNo = OP.RcvNo  ")
            strSQLCmd.Append("INNER JOIN ORDRCV AS PL ")
            strSQLCmd.Append("	ON OC.ORDID = PL.ORDID  ")
            ' ORDRcv is joined twice. PL matches on the receipt's order id and supplies dates and
            ' amounts. PO matches on the item line's OrdSEL and is used only for SMCode.
            strSQLCmd.Append("INNER JOIN ORDRcv AS PO ")
            strSQLCmd.Append("	ON OP.OrdSEL = PO.OrdSEL  ")
            strSQLCmd.Append("INNER JOIN ORDRSKU AS PM ")
            strSQLCmd.Append("	ON OP.SKUSEL = PM.SKUSEL  ")

            ' The caller's clause is appended with a leading "And", so it must be a bare condition
            ' over the aliases OC, OP, PL, PO and PM. Because AND binds tighter than OR, a clause
            ' containing OR needs its own parentheses.
            strSQLCmd.Append("WHERE  PM.COMSEL = " & company_id & "         ")
            strSQLCmd.Append(" AND PL.ORDTYPE='B' ")
            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" And " & strwhereclause)

            End If
            ' These fixed filters come after the caller's clause, so they apply regardless of what
            ' the caller passes.
            strSQLCmd.Append(" AND  OP.ORDTYPE='B' ")
            strSQLCmd.Append(" AND OC.BCode='B' ")
            strSQLCmd.Append(" AND OC.cclosed <> 'C' ")
            strSQLCmd.Append(" ORDER BY ")
            strSQLCmd.Append("PL.Querydate ")




            dbconn.OpenDB()
            cmd.SelectCommand = New SqlCommand
            cmd.SelectCommand.Connection = dbconn.DBConnection
            cmd.SelectCommand.CommandText = strSQLCmd.ToString
            cmd.SelectCommand.CommandTimeout = DBTimeOut
            ' If ds already holds this table from an earlier call, Fill adds the new rows to it
            ' instead of replacing them.
            Call cmd.Fill(ds, TABLE_PURCHASE_BY_ITEM)
            cmd.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing
        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            cmd.Dispose()
            strSQLCmd = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Returns one row per order, showing the net amount, the submission date and job (earliest
    ''' type B line) and the approval date and job (latest type B line not controlled by ADMIN),
    ''' ordered by name, TCODE and order id.
    ''' </summary>
    Public Function GetPOSumm(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim intRowStr As String = ""
        If intRowLimit <> -1 Then
            intRowStr = "SET ROWCOUNT " & intRowLimit
        End If
        Try

            ' Loads the "LCST" custom label set and reserves PC.LCODE. The resulting column
            ' strings are added to the select list and the GROUP BY further down.
            Dim clsCust As New clsCustomInfoOp
            clsCust.RestoreCustomLName("LCST")
            clsCust.ReserveColStr("PC.LCODE")

            cmd = New SqlDataAdapter
            strSQLCmd = New System.Text.StringBuilder

            strSQLCmd.Append(" " & intRowStr & " SELECT ")
            strSQLCmd.Append("	OE.ORDID ,Y.TCODE ")
            strSQLCmd.Append("	,P.LNAME ,PE.ORDPAY ")
            ' The amount is PAYNO plus Cash minus the summed type E PAYQUTN for the order.
            ' Example: 100 + 20 - 30 = 90. With no type E rows, ISNULL gives 120.
            strSQLCmd.Append(",(PE.PAYNO+PE.Cash-ISNULL(PEq.PAYQUTN,0)) [Amount]")
            ' CONVERT styles 111 and 108 produce yyyy/mm/dd and hh:mi:ss, which are joined with a
            ' space into one text column.
            strSQLCmd.Append("	,CONVERT(VARCHAR,MIN(P1.Querydate),111) + N' ' + CONVERT(VARCHAR,MIN(P1.Querydate),108) [SubmitDate] ")
            strSQLCmd.Append("	,CONVERT(VARCHAR,MAX(P2.Querydate),111) + N' ' + CONVERT(VARCHAR,MAX(P2.Querydate),108) [ApprovedDate] ")
            strSQLCmd.Append("	,MIN(P1.QUERYNO) [SubmitJob] ")
            strSQLCmd.Append("	,MAX(P2.QUERYNO) [ApprovedJob] ")
            strSQLCmd.Append("	,2000 PageSize ,0 PageNo, ")
            strSQLCmd.Append(clsCust.RemoveLastChar(clsCust.GetColStrBuilderAs))
            strSQLCmd.Append(" FROM	PCLASS AS PC ")
            strSQLCmd.Append("	INNER JOIN POLICY AS P ON PC.COMSEL = P.COMSEL ")
            strSQLCmd.Append("	AND PC.POLSEL = P.POLSEL ")
            strSQLCmd.Append("	INNER JOIN OCORDER AS YP ON P.COMSEL = YP.COMSEL AND P.POLSEL = YP.POLSEL AND YP.COMSEL = " & company_id & " ")
            strSQLCmd.Append("	INNER JOIN ORDPayM AS OE ON OE.ORDSEL = YP.ORDSEL AND OE.ORDTYPE='B' ")
            strSQLCmd.Append("	INNER JOIN ORDRcv AS PE ON OE.ORDSEL = PE.ORDSEL AND PE.ORDTYPE='B' ")
            ' Pre-aggregates type E rows per ORDSEL. The LEFT JOIN keeps orders that have none.
            strSQLCmd.Append("	LEFT JOIN (SELECT ORDSEL,SUM(PAYQUTN) PAYQUTN FROM ORDRcv WHERE ORDTYPE='E' GROUP BY ORDSEL) PEq ON OE.ORDSEL = PEq.ORDSEL ")
            strSQLCmd.Append("	LEFT JOIN ORDRcv AS P1 ON OE.ORDID = P1.ORDID ")
            ' P1 is limited to the lowest ordlid among type B lines of the same order, which makes
            ' it the submission line.
            strSQLCmd.Append("   	AND P1.ordlid IN (SELECT MIN(p11.ordlid) FROM ORDRcv AS p11  LEFT JOIN ORDPayM AS o11 ON P11.ORDID=o11.ORDID WHERE o11.ordtype='B' AND p11.ordtype='B' AND p11.ORDID=p1.ORDID)")
            strSQLCmd.Append("	LEFT JOIN ORDRcv AS P2 ON OE.ORDID = P2.ORDID ")
            strSQLCmd.Append("	AND P2.ctrlby <> '" & ADMIN & "' ")
            ' P2 is the highest ordlid among type B lines of the order whose CTRLBY differs from
            ' ADMIN. If no such line exists, the approval columns are NULL.
            strSQLCmd.Append("   AND P2.ordlid IN (SELECT MAX(p21.ordlid) FROM ORDRcv AS p21  LEFT JOIN ORDPayM AS o21 ON P21.ORDID=o21.ORDID  WHERE o21.ordtype='B' AND p21.ordtype='B' AND p21.ORDID=p2.ORDID  AND P21.CTRLBY <> '" & ADMIN & "') ")
            ' X and Y are comma-joined after the explicit joins and tied in the WHERE. X must be
            ' an open type B order. Y is the same row as PE (matched on ordlid) and supplies
            ' TCODE.
            strSQLCmd.Append(",	OCORDER X,ORDRCV Y WHERE	PC.COMSEL = " & company_id & "         ")
            strSQLCmd.Append(" AND OE.ORDSEL=X.ORDSEL AND OE.ORDTYPE='B' AND X.BCode='B' AND X.cclosed <> 'C' AND PE.ordlid=Y.ordlid ")


            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" And " & strwhereclause)

            End If
            ' Every non-aggregated select column must also be listed here. The custom columns go
            ' first, so when GetColStrBuilder returns text it must end in a separator before
            ' OE.ORDID.
            strSQLCmd.Append(" GROUP BY ")
            strSQLCmd.Append(" " & clsCust.GetColStrBuilder)
            strSQLCmd.Append("OE.ORDID,Y.TCODE,P.LNAME,Y.ordlid,PE.ORDPay,PE.PAYNO,PE.cash,PEq.PAYQUTN ")
            strSQLCmd.Append("ORDER BY P.LNAME")
            strSQLCmd.Append(",Y.TCODE")
            strSQLCmd.Append(",OE.ORDID")


            dbconn.OpenDB()
            cmd.SelectCommand = New SqlCommand
            cmd.SelectCommand.Connection = dbconn.DBConnection
            cmd.SelectCommand.CommandText = strSQLCmd.ToString
            cmd.SelectCommand.CommandTimeout = DBTimeOut
            Call cmd.Fill(ds, TABLE_PO_SUMM)
            cmd.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing
        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            cmd.Dispose()
            strSQLCmd = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Returns per-group outstanding balances for open type B order lines with a positive Balact,
    ''' plus first receipt and supply dates, sorted by PC.LCODE.
    ''' </summary>
    Public Function GetGRSumm(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim intRowStr As String = ""
        If intRowLimit <> -1 Then
            intRowStr = "SET ROWCOUNT " & intRowLimit
        End If
        Try
            Dim clsCust As New clsCustomInfoOp
            clsCust.RestoreCustomLName("LCST")
            clsCust.ReserveColStr("PC.LCODE")
            cmd = New SqlDataAdapter
            strSQLCmd = New System.Text.StringBuilder

            strSQLCmd.Append(" " & intRowStr & " SELECT ")
            ' balvol is the ordered quantity minus all type C receipts of that SKU. Example:
            ' ORDQTY 10 with C receipts of 4 gives 6. balbon does the same with type D receipts.
            ' P1 and P3 join on identical keys.
            strSQLCmd.Append("	sum(p1.ORDQTY-ISNULL(p0.RCVQTY,0)) as balvol")
            strSQLCmd.Append(",	sum(p3.ORDQTY-ISNULL(p2.RCVQTY,0)) as balbon")
            strSQLCmd.Append(",	pr1.querydate [1stRcvdate]")
            strSQLCmd.Append(",	pr2.querydate [FirstSupplydate]")
            strSQLCmd.Append(", P5.LNAME ")
            strSQLCmd.Append(",	2000 PageSize ")
            strSQLCmd.Append(",	0 PageNo, ")
            strSQLCmd.Append(clsCust.RemoveLastChar(clsCust.GetColStrBuilderAs))

            strSQLCmd.Append(" FROM	ocordrd AS M1 ")
            strSQLCmd.Append("  INNER JOIN pclass as PC on M1.comsel=pc.comsel and M1.polsel=pc.polsel ")
            strSQLCmd.Append("  LEFT OUTER JOIN POLICY AS P5 ON PC.COMSEL=P5.COMSEL AND PC.POLSEL=P5.POLSEL ")
            ' P0 and P2 sum receipts per SKU across the whole company, not per order, so receipts
            ' from other orders of the same SKU are subtracted too.
            strSQLCmd.Append("	LEFT JOIN (SELECT SKUSEL, SUM(RCVQTY) RCVQTY FROM ORDRIRP WHERE ordtype='C' ")
            strSQLCmd.Append("		AND comsel = " & company_id & " ")
            strSQLCmd.Append("		AND BCode='B' GROUP BY SKUSEL) AS P0 ON M1.SKUSEL = P0.SKUSEL   ")
            strSQLCmd.Append("	INNER JOIN ORDRIRP AS P1 ON M1.OrdSEL = P1.OrdSEL AND M1.SKUSEL = P1.SKUSEL INNER JOIN OCORDER P ON M1.ordsel=P.ordsel  ")
            ' PS1 is the order's lowest-ordlid type B row. PR1 then takes every ORDRCV row with
            ' that ordid, and its querydate becomes 1stRcvdate.
            strSQLCmd.Append("	INNER JOIN ORDRCV as PS1 ON p.ordsel=ps1.ordsel  and ps1.ordlid=(SELECT MIN(ORDLID) FROM ORDRCV WHERE ORDTYPE='B' AND ORDSEL=P1.ORDSEL)")
            ' The inner join to ocsupply drops any order line that has no type C supply row for
            ' the same SKU.
            strSQLCmd.Append("	INNER JOIN ORDRCV AS PR1 ON PS1.ordid= pr1.ordid INNER JOIN ocsupply AS PS  ON  M1.ordsel= ps.ordsel AND M1.skusel = ps.skusel AND  ps.ordtype  = 'C'  ")
            strSQLCmd.Append("	LEFT JOIN (SELECT SKUSEL, SUM(RCVQTY) RCVQTY FROM ORDRIRP WHERE ordtype='D' ")
            strSQLCmd.Append("		AND comsel = " & company_id & " ")
            strSQLCmd.Append("		AND BCode='B' GROUP BY SKUSEL ) AS P2 ON M1.SKUSEL = P2.SKUSEL  ")
            strSQLCmd.Append("	INNER JOIN ORDRIRP AS P3 ON (M1.ORDSEL = P3.ORDSEL AND M1.SKUSEL = P3.SKUSEL) INNER JOIN OCORDER p4 on p3.ordsel=p4.ordsel INNER JOIN ORDRCV as PS2 ON p4.ordsel=ps2.ordsel  and ps2.ordlid=(SELECT MIN(ORDLID) FROM ORDRCV WHERE ORDTYPE='B' AND ORDSEL=P3.ORDSEL) INNER JOIN ORDRCV AS PR2 ON PS2.ordid = pr2.ordid  ")
            strSQLCmd.Append("WHERE  M1.comsel = " & company_id & " ")
            strSQLCmd.Append("	AND ( M1.ordtype <> 'E'   ) And ( M1.ordtype = 'B'  ) And  (M1.Ccever <> 'C')")
            ' VOID and OPENBAL are compared as quoted text against bch and Ctype.
            strSQLCmd.Append("	And  (M1.bch <> '" & VOID & "') And ( M1.Ctype <> '" & OPENBAL & "') and M1.Balact > 0 AND PC.COMSEL = " & company_id & " ")

            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" And " & strwhereclause)

            End If
            strSQLCmd.Append(" GROUP BY ")
            strSQLCmd.Append(" " & clsCust.GetColStrBuilder)
            strSQLCmd.Append("ps1.ordid,pr1.querydate,pr2.querydate,p5.LNAME ")
            ' PageSize and PageNo are constant on every row, so in effect the rows are ordered by
            ' PC.LCODE alone.
            strSQLCmd.Append("ORDER BY ")
            strSQLCmd.Append("PC.LCODE")
            strSQLCmd.Append(",PageSize")
            strSQLCmd.Append(",PageNo")

            dbconn.OpenDB()
            cmd.SelectCommand = New SqlCommand
            cmd.SelectCommand.Connection = dbconn.DBConnection
            cmd.SelectCommand.CommandText = strSQLCmd.ToString
            cmd.SelectCommand.CommandTimeout = DBTimeOut
            Call cmd.Fill(ds, TABLE_GR_SUMM)
            cmd.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing
        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            cmd.Dispose()
            strSQLCmd = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Lists goods-reject documents for open type B orders whose ORDEDA is GR or CBGR. Each row
    ''' shows the return number, summary note, formatted date and the absolute balance.
    ''' </summary>
    Public Function GetGoodsRejectSumm(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim intRowStr As String = ""
        If intRowLimit <> -1 Then
            intRowStr = "SET ROWCOUNT " & intRowLimit
        End If
        Try
            Dim clsCust As New clsCustomInfoOp
            clsCust.RestoreCustomLName("LCST")
            clsCust.ReserveColStr("PC.LCODE")

            cmd = New SqlDataAdapter
            strSQLCmd = New System.Text.StringBuilder

            strSQLCmd.Append(" " & intRowStr & " SELECT ")
            strSQLCmd.Append(" [Remark2] [SupReturn_No] ")
            strSQLCmd.Append(", DN.REFNOTE  [SupSummCn_No] ")


            strSQLCmd.Append(",CONVERT(VARCHAR,DN.querydate,111)+ N' ' + CONVERT(VARCHAR,DN.querydate,108) [PH_Date] ")
            ' ABS shows negative balances as positive, e.g. -250 becomes 250.
            strSQLCmd.Append(",ABS(PE.BALACT)  [Total_Amount] ")
            strSQLCmd.Append(",2000 PageSize ")
            strSQLCmd.Append(",0 PageNo ")
            strSQLCmd.Append(",")
            strSQLCmd.Append(clsCust.RemoveLastChar(clsCust.GetColStrBuilderAs))
            strSQLCmd.Append(" FROM PCLASS AS PC ")
            strSQLCmd.Append("	INNER JOIN POLICY AS P ON PC.COMSEL = P.COMSEL AND PC.POLSEL = P.POLSEL AND P.COMSEL = " & company_id & " ")
            strSQLCmd.Append("	INNER JOIN OCORDER AS YP ON P.COMSEL = YP.COMSEL AND P.POLSEL = YP.POLSEL ")
            strSQLCmd.Append("	INNER JOIN ORDPayM AS OE ON OE.ORDTYPE='B' AND OE.ORDSEL = YP.ORDSEL ")
            strSQLCmd.Append("	INNER JOIN ORDRcv AS PE ON PE.ORDTYPE='B' AND OE.ORDSEL = PE.ORDSEL ")
            ' In the SQL, ds is a table alias, not the DataSet parameter. The order needs at least
            ' one type D row with REMARK1 'Goods Reject', and each such row repeats the matching
            ' DN rows (TCODE 2 or 4).
            strSQLCmd.Append("	INNER JOIN ORDRCV AS ds ON OE.ordsel=ds.ordsel and ds.ordtype='D' and ds.REMARK1='Goods Reject' INNER JOIN ORDRCV AS DN ON OE.ordsel=DN.ordsel AND ((DN.TCODE=2) or (dn.tcode=4)) ")
            strSQLCmd.Append("	WHERE PC.COMSEL = " & company_id & "         ")
            strSQLCmd.Append("	AND OE.ORDTYPE='B' AND YP.BCode='B' AND YP.cclosed <> 'C' ")


            If strwhereclause.ToString <> String.Empty Then
                strSQLCmd.Append(" And " & strwhereclause)

            End If
            ' The ORDEDA filter is added after the caller's clause and takes the GR and CBGR
            ' constants as quoted text.
            strSQLCmd.Append("	And ((OE.ORDEDA ='" & GR & "') OR (OE.ORDEDA ='" & CBGR & "')) ")
            ' Sorting starts with the custom columns and then uses the signed PE.balact, not the
            ' ABS value shown in Total_Amount.
            strSQLCmd.Append("ORDER BY " & clsCust.GetColStrBuilder)
            strSQLCmd.Append("PE.balact")
            strSQLCmd.Append(",PageSize")
            strSQLCmd.Append(",PageNo")
            strSQLCmd.Append(" ")
            dbconn.OpenDB()
            cmd.SelectCommand = New SqlCommand
            cmd.SelectCommand.Connection = dbconn.DBConnection
            cmd.SelectCommand.CommandText = strSQLCmd.ToString
            cmd.SelectCommand.CommandTimeout = DBTimeOut
            Call cmd.Fill(ds, TABLE_GOODS_REJECT_LIST)
            cmd.Dispose()
            dbconn.CloseDB()
            strSQLCmd = Nothing
        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            cmd.Dispose()
            strSQLCmd = Nothing
        End Try
        Return ds
    End Function
#End Region

End Class

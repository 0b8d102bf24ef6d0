' Builds SQL report queries over the document_data header and document_data_child line tables and
' fills each result into a named table of the passed DataSet. Document kinds such as stock
' transfer, purchase order, goods delivery, goods receiving, purchase-order return and sales are
' chosen by joining document_codes_id to the ids that dbo.fCSVToTable returns from the matching
' application_settings column, so which documents qualify is set by that data, not by this code.
' Each method assembles its text in SQL, appends caller filters as raw SQL, opens dbconn, runs the
' command with SysCommandTimeout, fills, then closes the connection. On an exception
' SysErrorStatus is set, the message is shown in an error box, and the DataSet is returned holding
' whatever it already had.
Imports System.Text
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Services
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraCharts
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports eStockCardCustomReport

Partial Public Class clsReports

    ''' <summary>
    ''' retrieves stock transfer detail 
    ''' </summary>
    ''' <param name="dbconn"></param>
    ''' <param name="ds"></param>
    ''' <param name="intRowLimit"></param>
    ''' <returns>dataset</returns>
    ''' <remarks></remarks>
    Public Function GetStockTransferDetail(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        ' -1 means no limit; another value n becomes TOP n right after SELECT, so 100 returns at
        ' most the first 100 lines in document-date order, since TOP applies after ORDER BY.
        Dim strLimit As String = ""
        If (intRowLimit <> -1) Then
            strLimit = " TOP " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter

            SQL = New StringBuilder
            ' Each row is one document line with its header date and number; the chain through
            ' document_codes and document_label reaches the company, read from the chronos_main
            ' database.
            SQL.Append("SELECT " & strLimit & " DD.document_date,DD.document_no,DC.item_code,DC.description,DC.unit_measure,DC.quantity,")
            SQL.Append("DC.remarks FROM document_data_child AS DC")
            SQL.Append(" INNER JOIN document_data AS DD ON DC.document_data_id = DD.document_data_id")
            SQL.Append(" INNER JOIN document_codes AS DCODE ON DD.document_codes_id = DCODE.document_codes_id")
            SQL.Append(" INNER JOIN document_label AS DL ON DCODE.document_label_id = DL.document_label_id")
            SQL.Append(" INNER JOIN chronos_main.dbo.company AS CO ON DL.company_id = CO.company_id")
            ' Only documents whose code id is among the ids returned for trans_type_stock_transfer
            ' are kept; if an id comes back twice, the inner join returns each matching line
            ' twice.
            SQL.Append(" INNER JOIN (select id from application_settings ")
            SQL.Append(" CROSS APPLY dbo.fCSVToTable (trans_type_stock_transfer) ) AS APPS ON DD.document_codes_id = APPS.id ")
            SQL.Append(" WHERE CO.company_id = " & company_id & " ")

            ' The caller's clause follows the company condition on a new line and may use the
            ' aliases DD, DC, DCODE, DL and CO.
            If strwhereclause.ToString <> String.Empty Then
                SQL.Append(vbCrLf & " AND " & strwhereclause)
            End If

            SQL.Append(" ORDER BY DD.document_date")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = SQL.ToString
            da.SelectCommand.CommandTimeout = SysCommandTimeout
            ' Rows go into StockTransferDetail of ds, added to any rows already there.
            da.Fill(ds, "StockTransferDetail")
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing

        Catch ex As Exception
            SysErrorStatus = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' retrieves purchase orders
    ''' </summary>
    ''' <param name="dbconn"></param>
    ''' <param name="ds"></param>
    ''' <param name="intRowLimit"></param>
    ''' <returns>dataset</returns>
    ''' <remarks></remarks>
    Public Function GetPurchaseOrderDetailsReport(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strLimit As String = ""
        If (intRowLimit <> -1) Then
            strLimit = " TOP " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter

            SQL = New StringBuilder
            ' The first SELECT uses inner joins only, so a document SP appears only when it has
            ' lines, has at least one goods-delivery document with lines whose template is SP, and
            ' was itself created from a purchase-order document that has lines.
            SQL.Append("SELECT SP.document_no AS 'PurchaseOrderNumber',SP.document_date as 'DocumentDate',SP.due_date as 'DueDate',SP.supplier_name as 'SupplierName',SP.[description] as 'SupplierDescription',")
            SQL.Append("SP.[status] as 'Status',SP.document_ref_no as 'RequestNumber', ")
            SQL.Append("DS.document_no as 'DeliveryNumber',sum(DSC.quantity) as 'QuantityDelivered' FROM document_data AS SP ")
            SQL.Append("Inner Join  document_data_child AS SPC ON SPC.document_data_id= SP.document_data_id ")

            ' DS holds documents with a goods-delivery code id, matched to SP when
            ' DS.template_document_data_id equals SP.document_data_id.
            SQL.Append("LEFT JOIN (SELECT document_data.document_no,document_data.document_data_id,document_data.template_document_data_id FROM document_data inner join (select id from application_settings ")
            SQL.Append("cross apply dbo.fCSVToTable (trans_type_goods_delivery) ) as deliveryTypeID on ")
            SQL.Append("document_data.document_codes_id = deliveryTypeID.id) AS DS ON SP.document_data_id=DS.template_document_data_id ")

            SQL.Append("Inner Join  document_data_child AS DSC ON DSC.document_data_id= DS.document_data_id ")

            SQL.Append("INNER JOIN (SELECT document_data.document_no,document_data.document_data_id FROM document_data inner join (select id from application_settings ")
            SQL.Append("cross apply dbo.fCSVToTable(trans_type_purchase_order)) as purchaseOrderTransTypeId on ")
            SQL.Append("document_data.document_codes_id = purchaseOrderTransTypeId.id) AS TP ON SP.template_document_data_id =TP.document_data_id ")

            SQL.Append("INNER JOIN document_data_child AS TSPC ON TSPC.document_data_id = TP.document_data_id ")
            SQL.Append("Group by SP.document_no,SP.document_date,SP.due_date,SP.supplier_name,SP.description,DS.document_no,DSC.quantity,SP.status,SP.document_ref_no ")
            ' This UNION ALL branch repeats the same columns with left joins throughout, so
            ' documents without a delivery or without a purchase-order template are returned as
            ' well, with DeliveryNumber and QuantityDelivered NULL.
            SQL.Append("UNION ALL SELECT SP.document_no AS 'PurchaseOrderNumber',SP.document_date as 'DocumentDate',SP.due_date as 'DueDate',SP.supplier_name as 'SupplierName',SP.[description] as 'SupplierDescription',")
            SQL.Append("SP.[status] as 'Status',SP.document_ref_no as 'RequestNumber' , ")
            SQL.Append("DS.document_no as 'DeliveryNumber',sum(DSC.quantity) as 'QuantityDelivered' FROM document_data AS SP ")

            SQL.Append("LEFT JOIN  document_data_child AS SPC ON SPC.document_data_id= SP.document_data_id ")
            SQL.Append("LEFT JOIN (SELECT document_data.document_no,document_data.document_data_id,document_data.template_document_data_id FROM document_data inner join (select id from application_settings ")
            SQL.Append("cross apply dbo.fCSVToTable (trans_type_goods_delivery) ) as deliveryTypeID on ")
            SQL.Append("document_data.document_codes_id = deliveryTypeID.id) AS DS ON SP.document_data_id=DS.template_document_data_id ")
            SQL.Append("LEFT JOIN (SELECT document_data.document_no,document_data.document_data_id,document_data.template_document_data_id FROM document_data inner join (select id from application_settings ")
            SQL.Append("cross apply dbo.fCSVToTable(trans_type_purchase_order)) as purchaseOrderTransTypeId on ")
            SQL.Append("document_data.document_codes_id = purchaseOrderTransTypeId.id) AS TP ON SP.template_document_data_id =TP.document_data_id ")
            SQL.Append("Left JOIN document_data_child AS TSPC ON TSPC.document_data_id = TP.document_data_id ")
            SQL.Append("Left Outer Join  document_data_child AS DSC ON DSC.document_data_id= DS.document_data_id ")

            If strwhereclause <> String.Empty Then
                SQL.Append(vbCrLf & " AND " & strwhereclause)
            End If

            SQL.Append("Group by SP.document_no,SP.document_date,SP.due_date,SP.supplier_name,SP.description,DS.document_no,DSC.quantity,SP.status,SP.document_ref_no ")
            SQL.Append("order by SP.document_no ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = SQL.ToString
            da.SelectCommand.CommandTimeout = SysCommandTimeout
            ' The combined rows fill purchase_orders of ds.
            da.Fill(ds, "purchase_orders")
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing

        Catch ex As Exception
            SysErrorStatus = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' retrieves purchase order summary
    ''' </summary>
    ''' <param name="strWhere"></param>
    ''' <returns>dataset</returns>
    ''' <remarks></remarks>
    Public Function GetPurchaseOrderSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strWhere As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Try
            Dim strLimit As String = ""
            If (intRowLimit <> -1) Then
                strLimit = " TOP " & intRowLimit
            End If

            da = New SqlDataAdapter

            SQL = New StringBuilder
            ' One summary row per purchase order; the TOP n limit, when given, applies after the
            ' grouping and ordering.
            SQL.Append("SELECT " & strLimit & " TPC.document_no AS PurchaseOrderId,TPC.due_date AS DueDate,TPC.supplier_name AS Supplier  ")
            SQL.Append(",ISNULL(SUM(TPC.quantity),0) AS PurchaseQty,ISNULL(SUM(DDC.DeliveredQty),0) AS DeliveredQty   ")
            ' PercentageServed is delivered over ordered times 100: with 120 ordered and 30
            ' delivered it is 0.25 × 100 = 25 for decimal quantities, while integer quantity
            ' columns would divide to 0. A NULL ratio becomes 0.
            SQL.Append(",(ISNULL((SUM(DDC.DeliveredQty)/SUM(TPC.quantity)),0) * 100) AS PercentageServed   ")
            SQL.Append("FROM (   ")
            SQL.Append("	-- get all purchase order not yet completely delivered	  " & vbCrLf)
            ' TPC lists purchase-order lines of documents with a purchase-order code id, each
            ' compared with the status ids dbo.fCSVToTable returns from status_completed_closed.
            SQL.Append("	SELECT document_data.document_no, document_data.document_data_id, document_data.due_date, document_data.supplier_name, document_data.document_codes_id, document_data.company_id, po_line.item_code, po_line.quantity ")
            SQL.Append("	FROM document_data INNER JOIN document_data_child AS po_line ON po_line.document_data_id = document_data.document_data_id ")
            SQL.Append("	INNER JOIN (select id from application_settings cross apply dbo.fCSVToTable(trans_type_purchase_order)) AS po_code ON document_data.document_codes_id = po_code.id")
            SQL.Append("				 cross apply ")
            SQL.Append("				 ( ")
            SQL.Append("				select * from document_status ")
            SQL.Append("				cross apply dbo.fCSVToTable (status_completed_closed) ")
            SQL.Append("				) as completedDocumentStauses ")
            SQL.Append("	WHERE document_data.[status] <> completedDocumentStauses.id ")
            SQL.Append(" ")
            SQL.Append(") AS TPC   ")
            SQL.Append("INNER JOIN (   ")
            SQL.Append("	-- delivery referenced from purchase order   " & vbCrLf)
            ' DDC pairs each document line with the document it was created from; joined on
            ' template id and item code, a delivered quantity is tied to the purchase-order line
            ' for the same item.
            SQL.Append("	SELECT dd.document_data_id, dd.template_document_data_id, ddc.item_code, ddc.quantity as DeliveredQty   ")
            SQL.Append("	FROM document_data AS dd   ")
            SQL.Append("	LEFT JOIN (select id from application_settings")
            SQL.Append("				cross apply   ")
            SQL.Append("				dbo.fCSVToTable (trans_type_goods_delivery)) AS tp_doc_code  ")
            SQL.Append("	ON dd.document_codes_id = tp_doc_code.id   ")
            SQL.Append("	INNER JOIN document_data_child AS ddc ON dd.document_data_id = ddc.document_data_id  ")
            ' Because this join is inner, purchase-order lines with no matching delivery line are
            ' left out, and a purchase order with nothing delivered yields no row.
            SQL.Append(") AS DDC ON TPC.document_data_id = DDC.template_document_data_id AND TPC.item_code = DDC.item_code ")
            SQL.Append("INNER JOIN (select id from application_settings ")
            SQL.Append("			 cross apply dbo.fCSVToTable (trans_type_purchase_order)) AS tp_doc_code ")
            SQL.Append("ON TPC.document_codes_id = tp_doc_code.id ")
            ' ISNULL maps a NULL id to 0, so both NULL and non-positive ids are excluded; the
            ' company is checked on the purchase-order header.
            SQL.Append("WHERE isnull(TPC.document_Data_id,0) > 0 AND TPC.company_id = " & company_id.ToString())

            ' strWhere may use the aliases TPC, DDC and tp_doc_code.
            If strWhere.ToString <> String.Empty Then
                SQL.Append(vbCrLf & " AND " & strWhere)
            End If

            ' Quantities are summed over all matched lines per purchase order number, due date and
            ' supplier.
            SQL.Append(" GROUP BY TPC.document_no, TPC.due_date, TPC.supplier_name ORDER BY TPC.document_no   ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = SQL.ToString
            da.SelectCommand.CommandTimeout = SysCommandTimeout
            da.Fill(ds, "purchase_summary")
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing


        Catch ex As Exception
            SysErrorStatus = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' retrieves goods receiving information
    ''' </summary>
    ''' <param name="strwhere"></param>
    ''' <param name="intRowLimit"></param>
    ''' <returns>dataset</returns>
    ''' <remarks></remarks>
    Public Function GetGoodsReceivingDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhere As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Try
            Dim strLimit As String = ""
            If (intRowLimit <> -1) Then
                strLimit = " TOP " & intRowLimit
            End If

            da = New SqlDataAdapter

            SQL = New StringBuilder
            ' Each row pairs a goods-receiving line (GR, GRC) with the purchase order it was
            ' created from (PO); both headers must carry the configured goods-receiving and
            ' purchase-order code ids.
            SQL.Append("SELECT " & strLimit & " GR.document_date AS Created,GR.document_no AS 'GoodsReceivingId',PO.due_date AS 'DueDate',PO.document_no AS 'PurchaseOrderId',")
            SQL.Append("PO.supplier_name AS 'Supplier',PO.document_ref_no as 'Request_Reference',POC.item_code AS 'ItemCode',item_master.category as 'Category',")
            ' ReceivedQty and TotalReceivedQty are sums; RejectedQty, acceptedQty and ReturnQty
            ' are grouped columns, so each distinct combination of them produces its own row.
            SQL.Append(" GRC.rejectQty AS 'RejectedQty',ISNULL(SUM(GRC.quantity),0) AS 'ReceivedQty',ISNULL(SUM(POC.qty_received),0) AS 'TotalReceivedQty',TRC.acceptedQty AS 'ReturnQty',GRC.quantity as 'acceptedQty',GRC.document_label_code as 'reject_document_label_code' FROM document_data AS GR ")
            SQL.Append(" INNER JOIN document_data_child AS GRC ON GR.document_data_id = GRC.document_data_id ")
            SQL.Append("	INNER JOIN (select id from application_settings ")
            SQL.Append("			   cross apply dbo.fCSVToTable (trans_type_goods_receiving) ) AS tp_doc_code_gr ON GR.document_codes_id = tp_doc_code_gr.id ")
            SQL.Append(" INNER JOIN document_data AS PO ON GR.template_document_data_id = PO.document_data_id  ")
            SQL.Append("	INNER JOIN (select id from application_settings ")
            SQL.Append("			   cross apply dbo.fCSVToTable (trans_type_purchase_order) ) AS tp_doc_code_po ON PO.document_codes_id = tp_doc_code_po.id ")
            SQL.Append(" INNER JOIN document_data_child AS POC ON PO.document_data_id = POC.document_data_id ")
            ' TRC collects lines of non-cancelled purchase-order-return documents and links each
            ' to the receiving line it references through template_document_child_item_id and the
            ' same item code; as a left join, receiving lines without a return keep ReturnQty
            ' NULL.
            SQL.Append("LEFT JOIN (SELECT DD.document_no,DDC.quantity AS acceptedQty,DDC.template_document_child_item_id,DDC.item_code FROM document_data AS DD ")
            SQL.Append("INNER JOIN document_data_child AS DDC ON DD.document_data_id = DDC.document_data_id ")
            SQL.Append("	INNER JOIN (select id from application_settings ")
            SQL.Append("			   cross apply dbo.fCSVToTable(trans_type_purchase_order_return) ) AS tp_doc_code_pr ON DD.document_codes_id = tp_doc_code_pr.id ")
            SQL.Append("WHERE DD.cancelled = 0) AS TRC ON TRC.template_document_child_item_id = GRC.document_child_item_id AND TRC.item_code=GRC.item_code ")
            ' item_master is left-joined on item code within the company, so an item missing from
            ' the master still appears with a NULL Category.
            SQL.Append("Left Join item_master on item_master.item_code = POC.item_code and item_master.company_id=" & company_id.ToString() & " ")

            If strwhere.ToString <> String.Empty Then
                SQL.Append(vbCrLf & " AND " & strwhere)
            End If

            ' Grouping ends with the receiving document number order, so all lines of one receipt
            ' stay together.
            SQL.Append(" GROUP BY GR.document_date, GR.document_no,PO.due_date, PO.document_no,PO.supplier_name,PO.document_ref_no,POC.item_code,item_master.category,GRC.rejectQty,GRC.quantity,TRC.acceptedQty ,GRC.document_label_code ORDER BY GR.document_no")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = SQL.ToString
            da.SelectCommand.CommandTimeout = SysCommandTimeout
            ' Rows fill goods_receiving of ds.
            da.Fill(ds, "goods_receiving")
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing

        Catch ex As Exception
            SysErrorStatus = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Compares, per item, sales quantity in the current month with an earlier window and fills
    ''' average_sales. The date windows in the SQL come from GETDATE() on the server.
    ''' </summary>
    Public Function GetAverageMovingReport(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, _
                                           ByVal ReferenceDate As String, Optional ByVal strMasterFilterString As String = "", _
                                           Optional ByVal strSrMovementFilterString As String = "", _
                                           Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strLimit As String = ""
        Dim dateRef As Date
        Dim dateStartTrans As Date
        ' A row limit restricts items to n item codes of the company's item_master, added to the
        ' item_master join; TOP has no ORDER BY there, so which n codes are taken is up to the
        ' server.
        If (intRowLimit <> -1) Then
            strLimit = " currenttrans.item_code IN (SELECT TOP " & intRowLimit & " item_code FROM item_master WHERE company_id = " & company_id & ")"
        End If

        Try

            ' A ReferenceDate that IsDate rejects returns ds unchanged, with no query and without
            ' setting SysErrorStatus.
            If IsDate(ReferenceDate) = False Then
                Return ds
            End If

            dateRef = CDate(ReferenceDate)
            dateStartTrans = DateAdd(DateInterval.Month, -2, dateRef)
            If dateRef.Date.Equals(Today.Date) Then
                dateRef = DateAdd(DateInterval.Day, -1, dateRef)
            End If

            da = New SqlDataAdapter
            SQL = New StringBuilder
            SQL.Append("SELECT GETDATE() AS RunningDate, currenttrans.item_code AS item_code,  ")
            SQL.Append("item_master.description AS description, ")
            SQL.Append("ISNULL(Sum(lastmonthtrans.quantity), 0) AS lastmonthsales, ")
            SQL.Append("ISNULL(Sum(currenttrans.quantity), 0) AS currentmonthsales ")
            SQL.Append("FROM document_data_child AS currenttrans ")
            SQL.Append("INNER JOIN (SELECT document_data.document_data_id FROM document_data  inner join (select id from application_settings")
            SQL.Append(" cross apply dbo.fCSVToTable(trans_type_sales)) as tp_doc_code on document_data.document_codes_id = tp_doc_code.id ")
            ' The lower bound is the first of the current month: on the 17th, day(GETDATE()) is
            ' 17, so 16 days are subtracted and the range runs from the 1st to now.
            SQL.Append("WHERE document_data.document_date BETWEEN dateadd(day,-(day(GETDATE())-1),GETDATE())  ")
            SQL.Append("AND GETDATE()) AS currentsales ON currenttrans.document_data_id = currentsales.document_data_id ")
            SQL.Append("LEFT JOIN document_data_child AS lastmonthtrans ON ")
            SQL.Append("lastmonthtrans.item_code = currenttrans.item_code ")
            SQL.Append("AND lastmonthtrans.unit_measure = currenttrans.unit_measure  ")
            SQL.Append("LEFT JOIN (SELECT document_data.document_data_id FROM document_data inner join (select id from application_settings ")
            SQL.Append(" cross apply dbo.fCSVToTable(trans_type_sales)) as tp_doc_code on document_data.document_codes_id = tp_doc_code.id  ")
            ' The earlier window runs from two months before now to the last day of the previous
            ' month: on the 17th, subtracting 17 days lands on that last day.
            SQL.Append("WHERE document_data.document_date BETWEEN dateadd(month,-2,GETDATE()) ")
            SQL.Append("AND dateadd(day,-day(GETDATE()),GETDATE())  ")
            SQL.Append(") AS lastmonthsales ON lastmonthtrans.document_data_id = lastmonthsales.document_data_id ")
            SQL.Append("INNER JOIN item_master ON ")
            ' Lines count only when their unit_measure equals the item's unit_of_measure, so sales
            ' recorded in another unit are left out.
            SQL.Append("currenttrans.item_code = item_master.item_code AND currenttrans.unit_measure = item_master.unit_of_measure AND item_master.company_id = " & company_id & " ")
            If strLimit.Trim() <> String.Empty Then
                SQL.Append(" AND ( " & strLimit & " )")
            End If
            ' strSrMovementFilterString becomes the WHERE clause after all joins and may use
            ' currenttrans, lastmonthtrans and item_master.
            If strSrMovementFilterString.ToString() <> String.Empty Then
                SQL.Append(" Where " & strSrMovementFilterString)
            End If
            ' One row per item code and description; RunningDate is the server time when the query
            ' runs.
            SQL.Append(" GROUP BY currenttrans.item_code,item_master.description ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = SQL.ToString
            da.SelectCommand.CommandTimeout = SysCommandTimeout
            ' Rows fill average_sales of ds, added to any rows already there.
            da.Fill(ds, "average_sales")
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing

        Catch ex As Exception
            SysErrorStatus = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            SQL = Nothing
        End Try

        Return ds
    End Function
End Class

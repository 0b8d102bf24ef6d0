Partial Public Class Common

    ''' <summary>
    ''' Names the stock-take adjustment (XtraFrmStockTake) works with: the columns of its manual and
    ''' adjustment tables, the lock and reserve rows, the codes it posts, and the pieces of the SQL
    ''' it builds. A value goes in as cFixSQLString gives it (opening quote and text); the piece
    ''' after it closes the quote.
    ''' </summary>
    Public NotInheritable Class ConstantClass
        ' Columns of the manual count rows (dtManual).
        Public Const CHECK_BOX As String = "CheckBox"
        Public Const INIT_TYPE As String = "InitType"
        Public Const ITEM_CODE As String = "ItemCode"
        Public Const LOCATION_CODE As String = "LocationCode"
        Public Const SERIAL_NO As String = "SerialNo"
        Public Const ADJ_QTY As String = "AdjQty"
        Public Const CNT_QTY As String = "CntQty"
        Public Const QTY As String = "Qty"
        Public Const STORE_QTY As String = "StoreQty"
        Public Const UOM As String = "UOM"
        Public Const UOM_RATE As String = "UOMRate"
        Public Const ROW_STATUS As String = "RowStatus"
        Public Const ROW_STATUS_ADJUSTED As String = "ADJUSTED"
        ' Kinds of count row.
        Public Const INIT_TYPE_AUDIT As String = "AUDIT"
        Public Const INIT_TYPE_RECEIVE_CNT As String = "RECEIVE"
        Public Const INIT_COUNT As String = "1"
        ' The adjustment list (OUT and IN rows) and its columns.
        Public Const DATAROW_ADJ As String = "AdjList"
        Public Const DATAROW_ITEM_CODE As String = "ItemCode"
        Public Const DATAROW_UOM As String = "UOM"
        Public Const DATAROW_UOM_RATE As String = "UOMRate"
        Public Const DATAROW_UOM_STORE_UOM As String = "StoreUOM"
        Public Const DATAROW_SERIAL_NO As String = "SerialNo"
        Public Const DATAROW_QTY As String = "Qty"
        Public Const DATAROW_SUM As String = "Sum"
        Public Const DATAROW_LOCATION_CODE As String = "LocationCode"
        Public Const DATAROW_LOCATION_ITEM_CODE As String = "LocationItemCode"
        Public Const DATAROW_STOCK_ITEM_CODE As String = "StockItemCode"
        Public Const DATAROW_INIT_TYPE As String = "InitType"
        Public Const DATAROW_TXN_TYPE As String = "TxnType"
        Public Const DATAROW_REMARK As String = "Remark"
        Public Const DATAROW_CONTAINER_NO As String = "ContainerNo"
        Public Const DATAROW_DATE_EXPIRY As String = "ExpiryDate"
        Public Const DATAROW_JOB_NO As String = "JobNo"
        Public Const DATAROW_RECEIPT_COUNT As String = "ReceiptCount"
        ' Lock (reserve) rows of a location.
        Public Const DATAROW_LOCK_ID As String = "LockID"
        Public Const DATAROW_LOCK_NO As String = "LockNo"
        Public Const DATAROW_LOCK_DESC As String = "LockDesc"
        Public Const DATAROW_LOCK_ITEM_CODE As String = "LockItemCode"
        Public Const DATAROW_LOCK_LOCATION_CODE As String = "LockLocationCode"
        Public Const DATAROW_LOCK_SERIAL_NO As String = "LockSerialNo"
        Public Const LOCK_QTY_PARAM As String = "LockedQty"
        Public Const LOCK_UOM_PARAM As String = "UOM"
        Public Const STORE_QTY_PARAM As String = "StoreQty"
        ' Result rows of the OUT posting.
        Public Const RESULT_RET As String = "Ret"
        Public Const RESULT_ITEM_CODE As String = "ItemCode"
        ' Sequences, tasks, transaction types and statuses the adjustment posts.
        Public Const SEQ_TYPE_RELEASE As String = "StockReleaseTxnNo"
        Public Const SEQ_TYPE_RESERVE As String = "SR"
        Public Const TASK_STOCK_TAKE As String = "STOCKTAKE"
        Public Const TASK_RESERVE_BY_STOCK_TAKE As String = "STOCKTAKE RESERVE"
        Public Const TXN_TYPE_ADJUST_OUT_NO As String = "ADJ-OUT"
        Public Const TXN_TYPE_ADJUST_IN_NO As String = "ADJ-IN"
        Public Const STATUS_CONFIRM As String = "CONFIRM"
        Public Const DB_SYSDATE As String = "getdate()"
        ' Separators.
        Public Const SINGLE_COTATION As String = "'"
        Public Const RIGHT_PARENTHESIS As String = ")"
        Public Const SPACE_SEP As String = " "
        Public Const COMMA_SEP As String = ","
        ' Filters of the lock and reserve look-ups: location IN ('code').
        Public Const SP_GET_LOCK_TXN_SQL As String = "strLocationCode IN ("
        Public Const SP_GET_LOCK_TXN_ORDER As String = "strSerialNo"
        Public Const SP_GET_SUM_STOCK_RESERVE As String = "strLocationCode IN ("
        ' Pieces of the count updates.
        Public Const CONTROL_BEGIN_TRAN As String = "BEGIN TRAN; "
        Public Const CONTROL_END_TRAN_COMMIT As String = "COMMIT TRAN"
        Public Const CONTROL_END_TRAN_ROLLBACK As String = "ROLLBACK TRAN"
        Public Const CONTROL_UPDATE As String = "UPDATE ims_stocktake_detail SET strUpdateUserID = "
        Public Const CONTROL_SET_BEGIN As String = "', dtUpdateDatetime = GETDATE()"
        Public Const CONTROL_SET_ITEM_CODE As String = ", strItemCode = "
        Public Const CONTROL_SET_UOM As String = ", strUOM = "
        Public Const CONTROL_SET_UOM_RATE As String = ", dblUOMRate = "
        Public Const CONTROL_WHERE_TXN_NO As String = " WHERE intTxnNo = "
        Public Const CONTROL_AND_COMPANY_ID As String = " AND intCompanyID = "
        Public Const CONTROL_AND_LOCATION_CODE As String = " AND strLocationCode = "
        Public Const CONTROL_AND_SERIAL_NO As String = "' AND strSerialNo = "
        Public Const CONTROL_AND_ITEM_CODE_EQ As String = " AND strItemCode = "
        Public Const CONTROL_AND_LOCATION_CODE_EQ As String = "' AND strLocationCode = "
        Public Const CONTROL_AND_ITEM_CODE_EMPTY As String = " AND (strItemCode = ''"
        Public Const CONTROL_OR_ITEM_CODE_NULL As String = " OR strItemCode IS NULL)"
        Public Const CONTROL_STATEMENT_END As String = "'; "
        Public Const CONTROL_END_LINE As String = "; "
        Public Const CONTROL_RESET_COUNT_QTY As String = "UPDATE ims_stocktake SET intCountQty = 0"
        Public Const CONTROL_UPDATE_COUNT_QTY As String = "UPDATE ims_stocktake SET intCountQty = "
    End Class

End Class

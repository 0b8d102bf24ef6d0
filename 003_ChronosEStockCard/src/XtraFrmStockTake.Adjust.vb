' Turns the checked manual stock-take rows into stock adjustments when the Adjust button is
' pressed. A first pass over dtManual does several things: it validates each row, fills in item
' code, UOM and UOM rate from serial or init-type lookups, and releases and re-reserves locked
' stock where the stored and counted quantities differ. It also sorts rows into an OUT list
' (dtAdjList) and a list of positive adjustments posted as IN transactions (dtOutAdjList). If both
' lists are empty, the user is offered to close the stock take instead. Otherwise a begin batch
' carrying the release script is sent, the OUT transaction and one IN transaction per IN row are
' posted, and the reserve-back and stock-take update scripts run. Finally the batch is committed
' or rolled back from the OUT and IN result codes, and in-memory row edits are accepted on success
' or rejected otherwise.
#Region " Imports "

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting

#End Region

Partial Public Class XtraFrmStockTake
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Events "


#Region " Adjust "

    ''' <summary>
    ''' Nothing is written to the database until the first pass over dtManual has finished without
    ''' an early Return. Any validation message or sequence failure before the begin batch leaves
    ''' the database untouched. However, values already written back into dtManual rows (init type,
    ''' item code, UOM, UOM rate) stay in memory on those early exits, because RejectChanges is only
    ''' called after the transaction step or in the outer Catch.
    ''' </summary>
    Private Sub cmdAdjust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdjust.Click
        ' Set once any row needs its locks released. It decides whether the release script is
        ' generated and prepended to the begin batch.
        Dim bLock As Boolean = False
        Dim vINConfirmResult As INConfirmResult
        Dim vOUTConfirmResult As OUTConfirmResult
        Dim objStockRelease As clsStockRelease
        ' True only between sending the begin batch and sending commit or rollback. The outer
        ' Catch uses it to decide whether a rollback must be sent and the connection closed.
        Dim bTranOpen As Boolean = False
        Try
            ' Every exit path below puts the cursor back to Default before showing a message or
            ' returning, so any new Return must do the same.
            Cursor = Cursors.WaitCursor

            'validate existing records
            If Not validateExistingCycleCountDetails() Then
                Cursor = Cursors.Default
                Return
            End If

            If Not validateAllProcessingStock() Then
                Cursor = Cursors.Default
                Return
            End If

            If Not validateAllItemLocation() Then
                Cursor = Cursors.Default
                Return
            End If

            ' Both confirm results start as fresh objects rather than Nothing. The IN result is
            ' read unconditionally in the final Select Case even when no IN transaction is posted.
            vOUTConfirmResult = New OUTConfirmResult
            vINConfirmResult = New INConfirmResult
            ' A single release object collects the master and detail rows for every location whose
            ' locks are released in the loop below. One script is built from it after the loop.
            objStockRelease = New clsStockRelease

            ' Accumulates the reserve-back insert statements from every relocked row. The text is
            ' executed on the open command only after the OUT and IN transactions have been
            ' posted.
            Dim strScriptStockReleaseDetails As String = ""

            ' dtAdjList feeds InsertOUTTransaction with the adjust-out transaction type.
            ' dtOutAdjList holds rows with a positive adjustment quantity and feeds
            ' InsertINTransactionBySerialNo one row at a time.
            Dim dtAdjList As New DataSet
            Dim dtOutAdjList As New DataSet
            ' Reused as the new-row holder for dtAdjList both in the locked-item branch and in the
            ' UOM-rate branch further down.
            Dim drAdjOutList As DataRow

            ' Both lists have a location column. The IN list also has a stock item code
            ' column.
            dtAdjList.Tables.Add(Common.ConstantClass.DATAROW_ADJ)
            dtAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_ITEM_CODE)
            dtAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_SERIAL_NO)
            dtAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_UOM_RATE)
            dtAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_UOM)
            dtAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_LOCATION_CODE)
            dtAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_QTY)

            dtOutAdjList.Tables.Add(Common.ConstantClass.DATAROW_SUM)
            dtOutAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_ITEM_CODE)
            dtOutAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_SERIAL_NO)
            dtOutAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_UOM_RATE)
            dtOutAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_STOCK_ITEM_CODE)
            dtOutAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_UOM)
            dtOutAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_QTY)
            dtOutAdjList.Tables(0).Columns.Add(Common.ConstantClass.DATAROW_LOCATION_CODE)

            ' Walks every manual row by index, so row positions in dtManual must not change while
            ' the loop runs. Only rows with the check box set and an init type other than
            ' INIT_TYPE_AUDIT are processed; already audited rows are skipped entirely.
            For intRowNo As Integer = 0 To CType(dtManual.Tables(0), DataTable).Rows.Count - 1

                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.CHECK_BOX) Then

                    If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString.Trim <> ConstantClass.INIT_TYPE_AUDIT Then

                        ' A new row is created for every processed row, but it is only added to
                        ' dtAdjList when the item code is set and not yet present.
                        drAdjOutList = dtAdjList.Tables(0).NewRow

                        If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ITEM_CODE).ToString.Trim <> String.Empty Then
                            ' The Select filter is built by concatenating the item code, escaped
                            ' with cFixSQLString, between the column name and the closing quote
                            ' constant. Matching is by item code only, so a second row for the
                            ' same item at another location is not added to dtAdjList.
                            Dim foundRows() As DataRow = dtAdjList.Tables(0).Select(Common.ConstantClass.DATAROW_ITEM_CODE & " = " & cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ITEM_CODE).ToString.Trim) & Common.ConstantClass.SINGLE_COTATION)
                            'If Items are not exists in OutAdjList
                            If foundRows.Length < 1 Then
                                ' Only the first manual row seen for an item code contributes its
                                ' serial, UOM rate, store UOM, location and adjustment quantity to
                                ' the OUT list. For example, rows for item X at L1 and then at L2
                                ' yield a single OUT entry carrying L1.
                                drAdjOutList(Common.ConstantClass.DATAROW_ITEM_CODE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ITEM_CODE).ToString.Trim
                                drAdjOutList(Common.ConstantClass.DATAROW_SERIAL_NO) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString.Trim
                                drAdjOutList(Common.ConstantClass.DATAROW_UOM_RATE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.UOM_RATE).ToString.Trim
                                drAdjOutList(Common.ConstantClass.DATAROW_UOM) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM_STORE_UOM).ToString.Trim
                                drAdjOutList(Common.ConstantClass.DATAROW_LOCATION_CODE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString.Trim
                                ' Rounded to CurrenctDigit decimals. With 2 digits, an adjustment
                                ' of 2.3456 becomes 2.35. A blank or non-numeric ADJ_QTY makes the
                                ' Double conversion throw, which lands in the outer Catch.
                                drAdjOutList(Common.ConstantClass.DATAROW_QTY) = Math.Round(CType(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ADJ_QTY).ToString.Trim, Double), CurrenctDigit)
                                dtAdjList.Tables(0).Rows.Add(drAdjOutList)
                            End If

                            ' The lock quantity is looked up per location, not per item. Lock
                            ' release and re-reserve are only considered when some quantity is
                            ' currently locked at this row's location.
                            Dim decLockQty As Double = objStockTake.GetLockQty(DBSetting, CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString.Trim)

                            If decLockQty > 0 Then

                                ' Release applies when the row's item code equals the item code
                                ' the location record reports, or when the row has no serial
                                ' number.
                                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ITEM_CODE).ToString.Trim = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_LOCATION_ITEM_CODE).ToString.Trim _
                                     OrElse CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString.Trim = String.Empty Then

                                    ' Both quantities are rounded before comparing, so tiny
                                    ' differences do not trigger a release. With 2 digits, a store
                                    ' quantity of 10.004 and a count of 10.001 both become 10.00
                                    ' and nothing is released. A store of 10 against a count of 8
                                    ' does trigger it.
                                    If Math.Round(CType(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.STORE_QTY).ToString.Trim, Double), CurrenctDigit) <> Math.Round(CType(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.CNT_QTY).ToString.Trim, Double), CurrenctDigit) Then

                                        'Release Lock Qty if store qty <> cnt qty
                                        'get lock qty remain
                                        dsLock = New DataSet
                                        dsReserveQty = New DataSet

                                        ' Fetches every lock transaction recorded at this
                                        ' location. Each returned row becomes one release detail
                                        ' below, so all locks at the location are released in full
                                        ' before anything is reserved back.
                                        dsLock = objStockTake.Get_Lock_Txn(DBSetting, Common.ConstantClass.SP_GET_LOCK_TXN_SQL _
                                                                         & cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString.Trim) _
                                                                         & Common.ConstantClass.SINGLE_COTATION _
                                                                         & Common.ConstantClass.RIGHT_PARENTHESIS, Common.ConstantClass.SP_GET_LOCK_TXN_ORDER)

                                        ' The reserved-quantity summary for the same location is
                                        ' passed to StockTakeRelock together with the store
                                        ' quantity, to work out what should be locked again after
                                        ' the release.
                                        dsReserveQty = objStockTake.Get_Lock_Summ(DBSetting, Common.ConstantClass.SP_GET_SUM_STOCK_RESERVE _
                                                                                & cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString.Trim) _
                                                                                & Common.ConstantClass.SINGLE_COTATION _
                                                                                & Common.ConstantClass.RIGHT_PARENTHESIS, "")

                                        'Total lock qty: last time
                                        'qty: need to UNLOCK now

                                        '-----Release-----
                                        bLock = True

                                        Dim dblReservedQty As Double = 0
                                        ' The rounded store quantity, passed as text, is the
                                        ' quantity handed to the relock calculation.
                                        dblReservedQty = Math.Round(CType(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.STORE_QTY).ToString.Trim, Double), CurrenctDigit)

                                        Dim vRelock As ReLockResult
                                        vRelock = XtraFrmStockTakeLock.StockTakeRelock(dsReserveQty, dblReservedQty.ToString)

                                        Dim intTxnNo As Integer
                                        ' Each released location gets its own release transaction
                                        ' number from the sequence. A non-positive number aborts
                                        ' the whole adjustment before the database batch starts,
                                        ' so earlier master and detail rows in objStockRelease are
                                        ' simply discarded.
                                        intTxnNo = Common.GetSeqByName(DBSetting, ConstantClass.SEQ_TYPE_RELEASE, CompanyID, Nothing)
                                        If intTxnNo <= 0 Then
                                            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0025, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            Cursor = Cursors.Default
                                            Return
                                        End If
                                        'create RELEASE Master
                                        Dim objStockReleaseMasterRow As New clsStockRelease.StockReleaseTable
                                        objStockReleaseMasterRow.intTxnNo = intTxnNo
                                        objStockReleaseMasterRow.strCreatorUserID = CurrentUser.UserID
                                        objStockReleaseMasterRow.strCreatorDatetime = ConstantClass.DB_SYSDATE
                                        objStockReleaseMasterRow.intCompanyID = CompanyID

                                        objStockReleaseMasterRow.strTxnStatusID = 3
                                        objStockReleaseMasterRow.strRemark = ""
                                        objStockRelease.AddMasterRow(objStockReleaseMasterRow)

                                        'loop releaseqty to release
                                        'create RELEASE Detail
                                        For intLockRowNo As Integer = 0 To dsLock.Tables(0).Rows.Count - 1

                                            Dim objStockReleaseDetailRow As New clsStockRelease.StockReleaseDetailsTable
                                            objStockReleaseDetailRow.intTxnNo = intTxnNo
                                            objStockReleaseDetailRow.intReserveID = CType(dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_ID).ToString.Trim, Integer)
                                            objStockReleaseDetailRow.intReserveNo = CType(dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_NO).ToString.Trim, Integer)
                                            objStockReleaseDetailRow.strItemCode = dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_ITEM_CODE).ToString.Trim
                                            objStockReleaseDetailRow.strItemDesc = dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_DESC).ToString.Trim
                                            objStockReleaseDetailRow.strSerialNo = dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_SERIAL_NO).ToString.Trim
                                            objStockReleaseDetailRow.strLocationCode = dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_LOCATION_CODE).ToString.Trim
                                            If dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCK_QTY_PARAM).ToString.Trim <> String.Empty Then
                                                objStockReleaseDetailRow.dblReserveQty = Math.Round(CType(dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCK_QTY_PARAM).ToString.Trim, Double), CurrenctDigit)
                                                objStockReleaseDetailRow.dblReleaseQty = Math.Round(CType(dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCK_QTY_PARAM).ToString.Trim, Double), CurrenctDigit)
                                            Else
                                                objStockReleaseDetailRow.dblReserveQty = 0
                                                objStockReleaseDetailRow.dblReleaseQty = 0
                                            End If

                                            objStockReleaseDetailRow.strUOM = dsLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCK_UOM_PARAM).ToString.Trim

                                            objStockReleaseDetailRow.strItemRemark = ""
                                            objStockReleaseDetailRow.strTxnTask = ConstantClass.TASK_STOCK_TAKE
                                            objStockReleaseDetailRow.strItemStatusID = 1
                                            objStockRelease.AddDetailsRow(objStockReleaseDetailRow)
                                        Next

                                        '-----Reserve Back ------
                                        'Write Stock Reserve (Reserve back)
                                        If vRelock.bStatus Then
                                            'create RESERVE Detail
                                            For intLockRowNo As Integer = 0 To vRelock.dsReLock.Tables(0).Rows.Count - 1

                                                ' Relock rows whose item code equals
                                                ' INIT_TYPE_RECEIVE_CNT are skipped. Only real items
                                                ' get a reserve transaction.
                                                If vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_ITEM_CODE).ToString.Trim <> Common.ConstantClass.INIT_TYPE_RECEIVE_CNT Then
                                                    ' A fresh reserve object per relock row means each
                                                    ' generated insert script contains only that row's
                                                    ' master and detail.
                                                    Dim clsStkReserve As New clsStockReserve
                                                    Dim intTxnNoReserve As Integer
                                                    ' Each re-reserved row consumes its own reserve
                                                    ' sequence number. A non-positive number aborts the
                                                    ' adjustment before the transaction batch, dropping
                                                    ' any reserve scripts built so far.
                                                    intTxnNoReserve = Common.GetSeqByName(DBSetting, ConstantClass.SEQ_TYPE_RESERVE, CompanyID, Nothing)
                                                    If intTxnNoReserve <= 0 Then
                                                        XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0006, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                                        Cursor = Cursors.Default
                                                        Return
                                                    End If

                                                    'create RESERVE Master
                                                    Dim objStockReserveRow As New clsStockReserve.StockReserveTable
                                                    objStockReserveRow.intTxnNo = intTxnNoReserve
                                                    objStockReserveRow.strCreatorUserID = CurrentUser.UserID
                                                    objStockReserveRow.strCreatorDatetime = ConstantClass.DB_SYSDATE
                                                    objStockReserveRow.intCompanyID = CompanyID

                                                    objStockReserveRow.strTxnStatusID = 3
                                                    objStockReserveRow.strRemark = ""
                                                    clsStkReserve.AddMasterRow(objStockReserveRow)

                                                    Dim objStockReserveDetailsRow As New clsStockReserve.StockReserveDetailsTable
                                                    objStockReserveDetailsRow.intTxnNo = intTxnNoReserve
                                                    objStockReserveDetailsRow.strItemCode = vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_ITEM_CODE).ToString.Trim
                                                    objStockReserveDetailsRow.strItemDesc = vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_DESC).ToString.Trim
                                                    objStockReserveDetailsRow.strSerialNo = vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.DATAROW_LOCK_SERIAL_NO).ToString.Trim
                                                    ' The location for the reserve detail is read from
                                                    ' LOCATION_CODE, while the release details above
                                                    ' read DATAROW_LOCK_LOCATION_CODE from the lock
                                                    ' rows.
                                                    objStockReserveDetailsRow.strLocationCode = vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCATION_CODE).ToString.Trim

                                                    ' The available quantity comes from the relock row's
                                                    ' store quantity and the reserve quantity from its
                                                    ' lock quantity. Each is rounded to CurrenctDigit
                                                    ' and defaults to 0 when blank.
                                                    If vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.STORE_QTY_PARAM).ToString.Trim <> String.Empty Then
                                                        objStockReserveDetailsRow.dblAvailableQty = Math.Round(CType(vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.STORE_QTY_PARAM).ToString.Trim, Double), CurrenctDigit)
                                                    Else
                                                        objStockReserveDetailsRow.dblAvailableQty = 0
                                                    End If
                                                    If vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCK_QTY_PARAM).ToString.Trim <> String.Empty Then
                                                        objStockReserveDetailsRow.dblReserveQty = Math.Round(CType(vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCK_QTY_PARAM).ToString.Trim, Double), CurrenctDigit)
                                                    Else
                                                        objStockReserveDetailsRow.dblReserveQty = 0
                                                    End If

                                                    objStockReserveDetailsRow.strUOM = vRelock.dsReLock.Tables(0).Rows(intLockRowNo)(Common.ConstantClass.LOCK_UOM_PARAM).ToString.Trim

                                                    objStockReserveDetailsRow.strItemRemark = ""
                                                    objStockReserveDetailsRow.strTxnTask = ConstantClass.TASK_RESERVE_BY_STOCK_TAKE
                                                    objStockReserveDetailsRow.strItemStatusID = 5
                                                    clsStkReserve.AddDetailsRow(objStockReserveDetailsRow)

                                                    ' Only the SQL text is produced here. It is appended
                                                    ' to strScriptStockReleaseDetails and executed
                                                    ' inside the transaction after the IN transactions.
                                                    strScriptStockReleaseDetails &= clsStkReserve.BuildString_InsertStockReserveDetails(DBSetting, CompanyID)
                                                End If
                                            Next

                                        End If 'write reserve back
                                    End If
                                End If ' location

                            End If 'decLockQty > 0
                        End If ' item

                        ' A row with an adjustment quantity but no UOM stops the whole run with a
                        ' warning. Earlier rows have only been collected in memory at this point,
                        ' so nothing has been posted.
                        If dvManual.Table.Rows(intRowNo)(Common.ConstantClass.ADJ_QTY).ToString.Trim <> String.Empty _
                            AndAlso dvManual.Table.Rows(intRowNo)(Common.ConstantClass.UOM).ToString.Trim = String.Empty Then
                            Cursor = Cursors.Default
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_MUST_ENTER_ADJ_QTY, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return
                        End If

                        ' Init-type values must be unique across all manual rows, checked or not.
                        ' If the current row's init type appears in more than one row, the
                        ' adjustment is refused.
                        If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString.Trim <> String.Empty Then

                            Dim drTemp() As DataRow = dtManual.Tables(0).Select(Common.ConstantClass.DATAROW_INIT_TYPE & " = " & cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString) & Common.ConstantClass.SINGLE_COTATION)

                            If drTemp.Length > 1 Then
                                Cursor = Cursors.Default
                                'Multiple ReceiptCount cannot exist
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_0067, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return
                            End If

                        End If

                        Dim strItemCode As String = ""
                        Dim strUOM As String = ""
                        Dim dtItem As New DataSet

                        ' Rows with a serial number or an init type are resolved through
                        ' Get_ItemCode. The init type is preferred as the lookup key; otherwise
                        ' the serial is used and also copied into the init-type column, which
                        ' makes the serial count as the row's init type from here on.
                        If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString.Trim <> String.Empty OrElse CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString.Trim <> String.Empty Then
                            'If Adjusted By Serial no
                            If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString.Trim <> String.Empty Then
                                dtItem = Get_ItemCode(DBSetting, CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString.Trim, CompanyID)
                            Else
                                dtItem = Get_ItemCode(DBSetting, CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString.Trim, CompanyID)
                                CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_INIT_TYPE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString.Trim
                            End If

                            ' An empty lookup result means the serial or init type is unknown, and
                            ' the run stops with the invalid-serial message.
                            If dtItem.Tables(0).Rows.Count > 0 Then
                                strItemCode = dtItem.Tables(0).Rows(0)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString.Trim
                                strUOM = dtItem.Tables(0).Rows(0)(Common.ConstantClass.DATAROW_UOM).ToString.Trim

                                'validate if same serial no , the item code and item uom should same also
                                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ITEM_CODE).ToString.Trim <> String.Empty Then
                                    If strItemCode <> CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ITEM_CODE).ToString.Trim Then
                                        Cursor = Cursors.Default 'change cursor
                                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_ITEM_MUST_SAME_SERIAL_ITEM & CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Return
                                    End If
                                End If
                                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM).ToString.Trim <> String.Empty Then
                                    If strUOM <> CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM).ToString.Trim Then
                                        Cursor = Cursors.Default
                                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_UOM_MUST_SAME_SERIAL_UOM & CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Return
                                    End If
                                End If
                                ' A serial-tracked row must carry a quantity, even when item and
                                ' UOM match.
                                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.QTY).ToString.Trim = String.Empty Then
                                    Cursor = Cursors.Default
                                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_SERIAL_QTY_CANNOT_EMPTY & CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString, My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Return
                                End If

                                ' Filling blanks writes the looked-up item code, UOM and UOM rate
                                ' back into the manual row. The later OUT-list check, the IN-list
                                ' row and the stock-take update script all read these columns.
                                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ITEM_CODE).ToString.Trim = String.Empty Then
                                    CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_ITEM_CODE) = strItemCode
                                End If
                                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM).ToString.Trim = String.Empty Then
                                    CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM) = strUOM
                                End If
                                If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM_RATE).ToString.Trim = String.Empty Then
                                    CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM_RATE) = dtItem.Tables(0).Rows(0)(Common.ConstantClass.DATAROW_UOM_RATE).ToString.Trim
                                End If
                            Else
                                Cursor = Cursors.Default
                                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_INVALID_SERIAL_NO & CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString(), My.Resources.Msg_Title_WAR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Return
                            End If

                        End If

                        ' For rows with an adjustment quantity, the item and UOM (possibly just
                        ' filled in above) are used to fetch the UOM rate. If the item is not yet
                        ' in the OUT list, it is added from that result.
                        If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ADJ_QTY).ToString.Trim <> String.Empty Then
                            Dim dtItemUOMRate As New DataSet
                            If GetUOMRate(DBSetting, CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString, CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM).ToString, dtItemUOMRate) Then

                                Dim drAdjOutExists() As DataRow = dtAdjList.Tables(0).Select(Common.ConstantClass.DATAROW_ITEM_CODE & " = " & cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString.Trim) & Common.ConstantClass.SINGLE_COTATION)

                                If drAdjOutExists.Length < 1 Then
                                    drAdjOutList = dtAdjList.Tables(0).NewRow
                                    ' The result row is read by column position: 0 for item code,
                                    ' 1 for UOM rate, 3 for UOM and 4 for location. These values
                                    ' are escaped with cFixSQLString before being stored, and no
                                    ' quantity is set on this row.
                                    drAdjOutList(Common.ConstantClass.DATAROW_ITEM_CODE) = cFixSQLString(dtItemUOMRate.Tables(0).Rows(0)(0).ToString.Trim)
                                    drAdjOutList(Common.ConstantClass.DATAROW_SERIAL_NO) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString.Trim
                                    drAdjOutList(Common.ConstantClass.DATAROW_UOM_RATE) = cFixSQLString(dtItemUOMRate.Tables(0).Rows(0)(1).ToString.Trim)
                                    drAdjOutList(Common.ConstantClass.DATAROW_UOM) = cFixSQLString(dtItemUOMRate.Tables(0).Rows(0)(3).ToString.Trim)
                                    drAdjOutList(Common.ConstantClass.DATAROW_LOCATION_CODE) = cFixSQLString(dtItemUOMRate.Tables(0).Rows(0)(4).ToString.Trim)
                                    dtAdjList.Tables(0).Rows.Add(drAdjOutList)
                                End If

                            End If

                        End If

                        ' Only rows whose adjustment quantity is non-blank and greater than zero
                        ' go into the IN list. The trimmed text is compared with 0 through VB's
                        ' implicit conversion, so a non-numeric value throws and is caught by the
                        ' outer Catch. Zero or negative adjustments produce no IN row.
                        If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ADJ_QTY).ToString.Trim <> String.Empty AndAlso CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ADJ_QTY).ToString.Trim > 0 Then

                            Dim drAdjOutList1 As DataRow = dtOutAdjList.Tables(0).NewRow

                            drAdjOutList1(Common.ConstantClass.DATAROW_ITEM_CODE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString()

                            ' The serial for the IN row is the row's own serial when the init type
                            ' is empty, otherwise the init type. Serial-based rows had their
                            ' serial copied into the init type above, so both routes give the same
                            ' value.
                            If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString = String.Empty Then
                                drAdjOutList1(Common.ConstantClass.DATAROW_SERIAL_NO) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.SERIAL_NO).ToString
                            Else
                                drAdjOutList1(Common.ConstantClass.DATAROW_SERIAL_NO) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.INIT_TYPE).ToString
                            End If

                            drAdjOutList1(Common.ConstantClass.DATAROW_UOM_RATE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM_RATE).ToString()

                            ' Blank item code and UOM fall back to the values from the serial
                            ' lookup. If no lookup ran, these locals are still empty strings.
                            If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString.Trim = String.Empty Then
                                drAdjOutList1(Common.ConstantClass.DATAROW_STOCK_ITEM_CODE) = strItemCode
                            Else
                                drAdjOutList1(Common.ConstantClass.DATAROW_STOCK_ITEM_CODE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString.Trim
                            End If

                            If CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM).ToString.Trim = String.Empty Then
                                drAdjOutList1(Common.ConstantClass.DATAROW_UOM) = strUOM
                            Else
                                drAdjOutList1(Common.ConstantClass.DATAROW_UOM) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.DATAROW_UOM).ToString.Trim
                            End If

                            ' The IN quantity is the adjustment quantity rounded to CurrenctDigit.
                            ' The location is taken as entered on the manual row.
                            drAdjOutList1(Common.ConstantClass.DATAROW_QTY) = Math.Round(CType(CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.ADJ_QTY).ToString.Trim, Double), CurrenctDigit)
                            drAdjOutList1(Common.ConstantClass.DATAROW_LOCATION_CODE) = CType(dtManual.Tables(0), DataTable).Rows(intRowNo)(Common.ConstantClass.LOCATION_CODE).ToString.Trim
                            dtOutAdjList.Tables(0).Rows.Add(drAdjOutList1)
                        End If

                    End If

                End If

            Next

            ' When neither list received a row, no adjustment is posted. The user may instead
            ' close the stock take; the default button is No.
            If dtOutAdjList.Tables(0).Rows.Count = 0 AndAlso dtAdjList.Tables(0).Rows.Count = 0 Then
                Try

                    Cursor = Cursors.Default

                    If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_NO_RECORD_ADJ & Common.ConstantClass.SPACE_SEP & My.Resources.Msg_CYCLE_COUNT_CLOSE, My.Resources.Msg_Title_INFO, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                        Cursor = Cursors.WaitCursor

                        ' Closing writes the stock-take master with the status value 17, the
                        ' current user, the database system-date marker and the remark text box.
                        ' On success, the form is refreshed and its controls are locked.
                        Dim StockTakeMasterRow As New clsStockTake.StockTakeTable
                        StockTakeMasterRow.intTxnNo = strStockTakeTxnNo
                        StockTakeMasterRow.strUpdateUserID = CurrentUser.UserID
                        StockTakeMasterRow.strUpdateDatetime = ConstantClass.DB_SYSDATE

                        StockTakeMasterRow.strTxnStatusID = 17
                        StockTakeMasterRow.strRemark = txtRemark.Text
                        StockTakeMasterRow.intCompanyID = CompanyID

                        If objStockTake.Close(DBSetting, StockTakeMasterRow) Then
                            RefreshStockTake()
                            lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Closed_Text
                            Cursor = Cursors.Default
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_CLOSE_SUCCESS, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            LockStockTakeControls()
                        Else
                            Cursor = Cursors.Default
                            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_CLOSE_FAIL, My.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If


                    End If

                    ' Both after the close and when the user answers No, the method ends here
                    ' without touching the adjustment path. The inner Catch only reports close
                    ' errors.
                    Exit Sub

                Catch ex As Exception
                    Cursor = Cursors.Default
                    XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try

                Exit Sub
            End If

            Dim strScriptStockRelease As String = ""
            ' The release script is built only if some location had its locks released. An empty
            ' script at that point is treated as a generation failure and the adjustment stops
            ' before the database batch.
            If bLock Then
                '------script UNLOCK -----
                'remain: when receiving ,deduct the lock qty, if item is locked
                strScriptStockRelease = objStockRelease.BuildString_InsertStockReleaseDetails(DBSetting, CompanyID, False, Nothing, Nothing)
                If strScriptStockRelease.Trim = String.Empty Then
                    ''----execute failed ------
                    Cursor = Cursors.Default
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ERROR_GEN_UNLOCK_REC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return
                End If
            End If

            Dim dsAdvSearchInfo As New DataSet
            ' The IN field lookup is fetched before the connection is opened. The same DataSet is
            ' later passed to the OUT call and reused as the header table for every IN call.
            dsAdvSearchInfo = Common.LookupINField(DBSetting.DBConnection, CompanyID, False, True, True)

            DBSetting.OpenDB()

            Dim cmd As New SqlCommand
            cmd.Connection = DBSetting.DBConnection
            cmd.CommandType = CommandType.Text
            ' The begin-transaction control text and the release script go out in one batch. When
            ' no locks were released, the script is empty and only the transaction is begun.
            ' bTranOpen is set only after this succeeds.
            cmd.CommandText = Common.ConstantClass.CONTROL_BEGIN_TRAN & strScriptStockRelease.Trim
            cmd.ExecuteNonQuery()
            bTranOpen = True

            'write out record
            If dtAdjList.Tables(0).Rows.Count > 0 Then

                ' The OUT transaction posts every row of dtAdjList in one call, using the
                ' stock-take OUT settings and the adjust-out transaction type. Stock-take audit
                ' logging follows the disable_stock_take_audit setting.
                Dim clsOutAdj As New clsOUT
                Dim vOUTInfo As New OUTConfirmInfo
                vOUTInfo.strUser = CurrentUser.UserID
                vOUTInfo.dsAddInfo = New DataSet
                vOUTInfo.dsAddInfo = objStockTake.Get_OUTSetting_txn_task(DBSetting)
                vOUTInfo.dsAdvancedSearchInfo = dsAdvSearchInfo
                ' A copy is added because a DataTable can belong to only one DataSet, and
                ' dtAdjList still owns the original.
                vOUTInfo.dsRetrieveList.Tables.Add(dtAdjList.Tables(0).Copy)
                vOUTInfo.intCompanyID = CompanyID
                vOUTInfo.strTxnType = ConstantClass.TXN_TYPE_ADJUST_OUT_NO
                vOUTInfo.DisableSrLog = My.Settings.disable_stock_take_audit
                vOUTConfirmResult = clsOutAdj.InsertOUTTransaction(vOUTInfo, DBSetting)

            End If

            Dim clsSerIN As New clsStockTakeIN
            Dim dsSerINInfo As New DataSet
            ' This is a reference to the same DataSet as dsAdvSearchInfo, so the header row added
            ' below also appears in the lookup DataSet. This is harmless here because the OUT call
            ' has already used it.
            dsSerINInfo = dsAdvSearchInfo

            Dim drINList As DataRow

            drINList = Nothing
            ' The header row marks the IN batch as an adjust-in transaction with confirm status,
            ' an empty job number and INIT_TYPE_RECEIVE_CNT as container number. LoadDataRow adds
            ' it and accepts it immediately, so it survives the per-row removals below.
            drINList = dsSerINInfo.Tables(0).NewRow()
            drINList(Common.ConstantClass.DATAROW_TXN_TYPE) = ConstantClass.TXN_TYPE_ADJUST_IN_NO
            drINList(Common.ConstantClass.DATAROW_REMARK) = ConstantClass.STATUS_CONFIRM
            drINList(Common.ConstantClass.DATAROW_JOB_NO) = ""
            drINList(Common.ConstantClass.DATAROW_CONTAINER_NO) = ConstantClass.INIT_TYPE_RECEIVE_CNT
            dsSerINInfo.Tables(0).LoadDataRow(drINList.ItemArray, True)

            ' Each IN-list row is posted as its own IN transaction. The row is cloned into a
            ' one-row table renamed to DATAROW_RECEIPT_COUNT, because ImportRow copies it without
            ' detaching it from dtOutAdjList.
            For intDr As Integer = 0 To dtOutAdjList.Tables(0).Rows.Count - 1
                Dim dsAdjInTmp As New DataSet
                dsAdjInTmp.Tables.Add(dtOutAdjList.Tables(0).Clone())
                dsAdjInTmp.Tables(0).TableName = Common.ConstantClass.DATAROW_RECEIPT_COUNT
                dsAdjInTmp.Tables(0).ImportRow(dtOutAdjList.Tables(0).Rows(intDr))

                ' The search parameters require location and serial number and carry the row's
                ' item, UOM, company and rounded quantity. The one-row table is handed over
                ' through the search result.
                Dim clsSearchParams As New SearchParams
                clsSearchParams.ItemCode = dsAdjInTmp.Tables(0).Rows(0)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString.Trim
                clsSearchParams.ItemUOM = dsAdjInTmp.Tables(0).Rows(0)(Common.ConstantClass.DATAROW_UOM).ToString.Trim
                clsSearchParams.LocationRequired = 1
                clsSearchParams.CompanyID = CompanyID
                clsSearchParams.SerialNoRequired = 1
                clsSearchParams.StoreQty = Math.Round(CType(dsAdjInTmp.Tables(0).Rows(0)(Common.ConstantClass.DATAROW_QTY).ToString.Trim(), Double), CurrenctDigit)

                Dim clsSearchResult As New SearchResult
                clsSearchResult.ReturnDataSet.Tables.Add(dsAdjInTmp.Tables(0).Copy)
                clsSearchResult.UserID = CurrentUser.UserID

                ' A location row is added to the shared info table just for this call and removed
                ' right after it. Each IN call therefore sees the header row plus only its own
                ' location row.
                drINList = dsSerINInfo.Tables(0).NewRow()
                drINList(Common.ConstantClass.DATAROW_ITEM_CODE) = ConstantClass.INIT_TYPE_RECEIVE_CNT
                drINList(Common.ConstantClass.DATAROW_SERIAL_NO) = ConstantClass.INIT_TYPE_AUDIT
                drINList(Common.ConstantClass.DATAROW_LOCATION_CODE) = dsAdjInTmp.Tables(0).Rows(0)(Common.ConstantClass.LOCATION_CODE).ToString.Trim
                drINList(Common.ConstantClass.DATAROW_DATE_EXPIRY) = ""
                dsSerINInfo.Tables(0).Rows.Add(drINList)

                vINConfirmResult = clsSerIN.InsertINTransactionBySerialNo(clsSearchParams, clsSearchResult, dsSerINInfo, DBSetting)
                ' Removing an added row drops it entirely, and AcceptChanges marks the remaining
                ' rows unchanged before the next iteration.
                dsSerINInfo.Tables(0).Rows.Remove(drINList)
                dsSerINInfo.Tables(0).AcceptChanges()
                ' The first failing IN transaction stops the loop. Its negative result is kept in
                ' vINConfirmResult and later forces the rollback.
                If Not IsNothing(vINConfirmResult) AndAlso vINConfirmResult.intRet < 0 Then
                    Exit For
                End If
            Next

            'Start Insert Reserve 
            If strScriptStockReleaseDetails.Trim <> String.Empty Then

                cmd.CommandText = strScriptStockReleaseDetails.Trim
                cmd.ExecuteNonQuery()

            End If

            ' Here the stock-take rows are updated and the count quantities recomputed in one
            ' generated script. Its statements are then undone by the rollback below if either OUT
            ' or IN returned a negative code.
            If IsNothing(vOUTConfirmResult) OrElse vOUTConfirmResult.intRet >= 0 OrElse (Not IsNothing(vINConfirmResult) AndAlso vINConfirmResult.intRet < 0) Then

                Dim arrSerialNoNow As New ArrayList
                Dim intQty As Integer = 0
                Dim arrinvpk_usr As New ArrayList
                Dim arrItem_loa As New ArrayList
                Dim stb As New System.Text.StringBuilder
                ' Each checked, non-audited row gets one UPDATE keyed by stock-take transaction
                ' and location. The serial is added to the condition only when present, so a row
                ' without a serial updates all rows at its location in this stock take. Item code,
                ' UOM and UOM rate are set only when non-blank.
                For i As Integer = 0 To CType(dtManual.Tables(0), DataTable).Rows.Count - 1

                    If CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.CHECK_BOX) AndAlso CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.INIT_TYPE).ToString.Trim <> ConstantClass.INIT_TYPE_AUDIT Then

                        stb.Append(Common.ConstantClass.CONTROL_UPDATE)
                        stb.Append(cFixSQLString(CurrentUser.UserID))
                        stb.Append(Common.ConstantClass.CONTROL_SET_BEGIN)

                        If CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString.Trim <> String.Empty Then
                            stb.Append(Common.ConstantClass.CONTROL_SET_ITEM_CODE)
                            stb.Append(cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.DATAROW_ITEM_CODE).ToString.Trim))
                            stb.Append(Common.ConstantClass.SINGLE_COTATION)
                        End If
                        If CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.DATAROW_UOM).ToString.Trim <> String.Empty Then
                            stb.Append(Common.ConstantClass.CONTROL_SET_UOM)
                            stb.Append(cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.DATAROW_UOM).ToString.Trim))
                            stb.Append(Common.ConstantClass.SINGLE_COTATION)
                        End If
                        If CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.DATAROW_UOM_RATE).ToString.Trim <> String.Empty Then
                            stb.Append(Common.ConstantClass.CONTROL_SET_UOM_RATE)
                            stb.Append(cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.DATAROW_UOM_RATE).ToString.Trim))
                            stb.Append(Common.ConstantClass.SINGLE_COTATION)
                        End If

                        stb.Append(Common.ConstantClass.CONTROL_WHERE_TXN_NO)
                        stb.Append(strStockTakeTxnNo)
                        stb.Append(Common.ConstantClass.CONTROL_AND_LOCATION_CODE)
                        stb.Append(cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.LOCATION_CODE).ToString.Trim))
                        If Not IsDBNull(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.SERIAL_NO)) AndAlso CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.SERIAL_NO).ToString.Trim <> "" Then
                            stb.Append(Common.ConstantClass.CONTROL_AND_SERIAL_NO)
                            stb.Append(cFixSQLString(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.SERIAL_NO).ToString.Trim))
                        End If
                        stb.Append(Common.ConstantClass.CONTROL_STATEMENT_END)
                        ' Marking the row as audited and adjusted in memory lets the counting pass
                        ' below include it. RejectChanges later reverts these marks if the
                        ' adjustment does not succeed.
                        CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.INIT_TYPE) = ConstantClass.INIT_TYPE_AUDIT
                        CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.ROW_STATUS) = Common.ConstantClass.ROW_STATUS_ADJUSTED
                    End If

                    ' Audited rows are counted per item and location pair using two parallel
                    ' lists. Rows without an item code are counted together in intQty. For
                    ' example, rows A@L1, A@L1, B@L1 and one blank row give lists [A,B] and
                    ' [L1,L1]; A's count is INIT_COUNT plus one, B's is INIT_COUNT, and intQty is
                    ' 1.
                    If CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.INIT_TYPE).ToString.Trim = ConstantClass.INIT_TYPE_AUDIT Then
                        If CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.ITEM_CODE).ToString.Trim = String.Empty Then
                            intQty += 1
                        Else
                            Dim bFound As Boolean = False
                            For intIdx As Integer = 0 To arrinvpk_usr.Count - 1
                                If CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.ITEM_CODE).ToString.Trim = arrinvpk_usr(intIdx).ToString.Trim AndAlso CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.LOCATION_CODE).ToString.Trim = arrItem_loa(intIdx).ToString.Trim Then
                                    arrSerialNoNow(intIdx) = CInt(arrSerialNoNow(intIdx)) + 1
                                    bFound = True
                                End If
                            Next
                            If Not bFound Then
                                arrinvpk_usr.Add(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.ITEM_CODE).ToString.Trim)
                                arrItem_loa.Add(CType(dtManual.Tables(0), DataTable).Rows(i)(Common.ConstantClass.LOCATION_CODE).ToString.Trim)
                                ' A new pair starts at INIT_COUNT, and each later matching row
                                ' adds one to it.
                                arrSerialNoNow.Add(CInt(Common.ConstantClass.INIT_COUNT))
                            End If
                        End If
                    End If

                Next

                ' The count quantities for the whole stock take and company are reset first. The
                ' per-pair statements below then set the recounted values, so any pair not in the
                ' lists keeps the reset value.
                stb.Append(Common.ConstantClass.CONTROL_RESET_COUNT_QTY)
                stb.Append(Common.ConstantClass.CONTROL_WHERE_TXN_NO)
                stb.Append(strStockTakeTxnNo)
                stb.Append(Common.ConstantClass.CONTROL_AND_COMPANY_ID)
                stb.Append(CompanyID)
                stb.Append(Common.ConstantClass.CONTROL_END_LINE)

                For intIdx As Integer = 0 To arrinvpk_usr.Count - 1
                    stb.Append(Common.ConstantClass.CONTROL_UPDATE_COUNT_QTY)
                    stb.Append(arrSerialNoNow(intIdx).ToString())
                    stb.Append(Common.ConstantClass.CONTROL_WHERE_TXN_NO)
                    stb.Append(strStockTakeTxnNo)
                    stb.Append(Common.ConstantClass.CONTROL_AND_COMPANY_ID)
                    stb.Append(CompanyID)
                    stb.Append(Common.ConstantClass.CONTROL_AND_ITEM_CODE_EQ)
                    stb.Append(cFixSQLString(arrinvpk_usr(intIdx).ToString()))
                    stb.Append(Common.ConstantClass.CONTROL_AND_LOCATION_CODE_EQ)
                    stb.Append(cFixSQLString(arrItem_loa(intIdx).ToString()))
                    stb.Append(Common.ConstantClass.CONTROL_STATEMENT_END)
                Next

                ' Rows with no item code are updated in one statement matching item codes that are
                ' empty or NULL, but only if at least one such audited row exists.
                If intQty > 0 Then
                    stb.Append(Common.ConstantClass.CONTROL_UPDATE_COUNT_QTY)
                    stb.Append(intQty.ToString())
                    stb.Append(Common.ConstantClass.CONTROL_WHERE_TXN_NO)
                    stb.Append(strStockTakeTxnNo)
                    stb.Append(Common.ConstantClass.CONTROL_AND_COMPANY_ID)
                    stb.Append(CompanyID)
                    stb.Append(Common.ConstantClass.CONTROL_AND_ITEM_CODE_EMPTY)
                    stb.Append(Common.ConstantClass.CONTROL_OR_ITEM_CODE_NULL)
                    stb.Append(Common.ConstantClass.CONTROL_END_LINE)
                End If

                cmd.CommandText = stb.ToString()
                cmd.ExecuteNonQuery()

            End If

            ' The batch is rolled back when either the OUT result or the IN result is negative;
            ' otherwise it is committed. Any missing result counts as no failure.
            If Not IsNothing(vOUTConfirmResult) AndAlso vOUTConfirmResult.intRet < 0 OrElse (Not IsNothing(vINConfirmResult) AndAlso vINConfirmResult.intRet < 0) Then
                cmd.CommandText = Common.ConstantClass.CONTROL_END_TRAN_ROLLBACK

            Else
                cmd.CommandText = Common.ConstantClass.CONTROL_END_TRAN_COMMIT
            End If

            cmd.ExecuteNonQuery()
            ' Cleared before closing the connection, so an exception after this point does not try
            ' to roll back an already finished transaction.
            bTranOpen = False

            DBSetting.CloseDB()

            ' Negative OUT codes map to resource messages. Codes 0 and -2 show nothing, and -1
            ' shows the message returned by the OUT call.
            If Not vOUTConfirmResult Is Nothing Then

                Select Case vOUTConfirmResult.intRet
                    Case 0
                    Case -1
                        XtraMessageBox.Show(LookAndFeel, vOUTConfirmResult.strMsg, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Case -2
                    Case -3
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_NO_SERIAL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Case -5
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_STOCK, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Case -6
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_INV, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Case -7
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_INV_DETAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Case -8
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_MOVEMENT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Case -9
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_ITEM_LIMIT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    Case -10
                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_AT_RC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

                    ' For code -4, every result row flagged with c_FLAG_ERROR contributes its
                    ' RESULT_ITEM_CODE value, joined with COMMA_SEP, to the message. For example,
                    ' two failed rows give their values separated by one separator.
                    Case -4
                        'Insert fail all record
                        Dim strSerialNoMsg As New System.Text.StringBuilder
                        For c_intX As Integer = 0 To vOUTConfirmResult.dtResult.Rows.Count - 1
                            If vOUTConfirmResult.dtResult.Rows(c_intX)(Common.ConstantClass.RESULT_RET).ToString.Trim = c_FLAG_ERROR Then
                                If strSerialNoMsg.ToString() <> String.Empty Then
                                    strSerialNoMsg.Append(Common.ConstantClass.COMMA_SEP)
                                End If
                                'item code in result data table will be serial no in case sn retrun value happen
                                strSerialNoMsg.Append(vOUTConfirmResult.dtResult.Rows(c_intX)(Common.ConstantClass.RESULT_ITEM_CODE))
                            End If
                        Next

                        XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_OUT_INSERT_FAIL_SERIAL_NO_EXIST & strSerialNoMsg.ToString(), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            End If

            ' The IN result is read without a Nothing check. It holds either the initial empty
            ' object or the last value returned by the IN loop, and only the listed negative codes
            ' show a message.
            Select Case vINConfirmResult.intRet
                Case 0
                Case -2
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_ITEM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -3
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_INV_DETAIL, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -4
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_INV, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -5
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_STOCK, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -6
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_STORAGE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -7
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_MOVEMENT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -8
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_ITEM_LIMIT, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -9
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_LOC_HR, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Case -10
                    XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_IN_INSERT_FAIL_AT_ITEM_HR, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select

            ' The form is refreshed whether the adjustment succeeded or failed, after the result
            ' messages have been shown.
            RefreshStockTake()

            Cursor = Cursors.Default
            ' Success requires both results to be missing or non-negative. The controls are then
            ' locked, the in-memory edits accepted, the status label set to Adjusted and label
            ' printing enabled. Otherwise all edits made to dtManual during this run are reverted.
            If (IsNothing(vOUTConfirmResult) OrElse vOUTConfirmResult.intRet >= 0) AndAlso (IsNothing(vINConfirmResult) OrElse vINConfirmResult.intRet >= 0) Then
                LockStockTakeControls()
                dtManual.Tables(0).AcceptChanges()
                lblStatusText.Text = My.Resources.String_FrmStockTake_lblStatusText_Adjusted_Text
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_CYCLE_COUNT_ADJ_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.cmdPrintLbl.Enabled = True
            Else
                dtManual.Tables(0).RejectChanges()
            End If
        Catch ex As Exception
            ' The in-memory rows are reverted here. An open transaction is rolled back and the
            ' connection closed.
            If bTranOpen Then
                ' The rollback is attempted on the still-open connection, and any error it raises
                ' is ignored so the connection is still closed and the original error reported.
                Try
                    Dim cmdRollback As New SqlCommand(Common.ConstantClass.CONTROL_END_TRAN_ROLLBACK, DBSetting.DBConnection)
                    cmdRollback.ExecuteNonQuery()
                Catch exRollback As Exception
                End Try
                DBSetting.CloseDB()
            End If
            ' In-memory changes to the manual rows are reverted whether or not a transaction was
            ' open, so the grid matches what was actually stored.
            dtManual.Tables(0).RejectChanges()
            Cursor = Cursors.Default
            XtraMessageBox.Show(LookAndFeel, ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#End Region

End Class

' Voids goods-receiving transactions, confirms a receipt's lines against its purchase rows, and
' copies per-item receipt and purchase-order details into a caller's field/value table. Only
' VoidTxn opens and closes the database itself. The other methods take c_DBsetting's connection as
' it is and call no OpenDB or CloseDB, so the connection's state is left to the caller. The two
' UpdateGoodsReceivingToPurchase methods read the receipt's lines whose item is not yet confirmed
' and raise dblConfirmedQuantity on tb_GoodsReceiving. The two Retrieve methods run one query each
' and write its column values into the rows of dsaddinfo whose strFieldName names that column.
Imports Chronos.Setting
Imports Chronos.Mapper
Imports Chronos.Main
Imports System.Text
Imports System.Data.SqlClient


Partial Public Class clsNewGoodsReceiving
    ' the class's one connection (m_setting, set by New)
    Private ReadOnly Property c_DBsetting As DBsetting
        Get
            Return m_setting
        End Get
    End Property

    ''' <summary>
    ''' Returns True only when every statement runs without an exception. Any exception is caught
    ''' and gives False, and CloseDB runs in the Finally block either way, so the connection opened
    ''' here is never left open.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean

        Dim sqlObject As SqlCommand = Nothing
        Dim sqlCmd As StringBuilder = Nothing
        Dim IsSuccess As Boolean

        IsSuccess = False
        Try
            sqlObject = New SqlCommand
            sqlCmd = New StringBuilder
            ' Only a strType equal to the goods-receiving constant builds a statement. For any
            ' other type sqlCmd stays empty, so ExecuteNonQuery below has no command text, throws,
            ' and the function returns False.
            Select Case _voidInfo.strType
                Case Mapper.Constants.goodsReceiving

                    ' Marks every tb_GoodsReceiving row of the given receipt revision inactive and
                    ' clears its credit-note flag in one statement.
                    sqlCmd.Append("UPDATE dbo.tb_GoodsReceiving SET intIsActive = 0,IntIsCreditNote=0 WHERE intRevTxnNo = " & _voidInfo.intRevTxnNo)

            End Select

            ' OpenDB has to run before the connection is handed to the command so that
            ' ExecuteNonQuery finds it open.
            c_DBsetting.OpenDB()
            sqlObject.Connection = c_DBsetting.DBConnection()
            sqlObject.CommandText = sqlCmd.ToString
            Dim rowCount As Integer = sqlObject.ExecuteNonQuery
            ' For an UPDATE, ExecuteNonQuery returns the number of rows changed, so this branch
            ' runs only when the driver reports -1 instead of a count.
            If rowCount = -1 Then
                sqlObject.CommandText = "UPDATE dbo.tb_Purchase SET intRowStatus = 0,intIsCreditNote=0 WHERE intRevTxnNo = "
                sqlObject.ExecuteNonQuery()
            End If

            sqlObject.CommandText = "SELECT * FROM dbo.tb_GoodsReceiving"
            sqlObject.ExecuteNonQuery()

            IsSuccess = True
        Catch ex As Exception
            sqlObject.Dispose()
            sqlCmd = Nothing
        Finally
            Call c_DBsetting.CloseDB()
        End Try
        Return IsSuccess
    End Function

    ''' <summary>
    ''' Sets intConfirm = 1 on every tb_GoodsReceiving row of the receipt revision. It returns False
    ''' when the update reports -1 or a SqlException is shown; any other exception type is not
    ''' caught here and reaches the caller.
    ''' </summary>
    Public Function UpdateGoodsReceivingTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean

        Dim rowCount As Integer
        Dim _result As Boolean = True

        ' For Goods Receiving Transaction
        Try
            Dim sqlObject As New SqlCommand
            ' The connection is used as it is, with no open or close in this method.
            sqlObject.Connection = c_DBsetting.DBConnection

            Dim sqlCmd As New StringBuilder
            sqlCmd.Append("UPDATE dbo.tb_GoodsReceiving SET intConfirm = 1")
            sqlCmd.Append(",updatedby = @updatedby,updatedon = @updatedon")
            sqlCmd.Append(" WHERE intRevTxnNo = " & _ConfirmInfo.intRevTxnNo)

            sqlObject.CommandText = sqlCmd.ToString
            rowCount = sqlObject.ExecuteNonQuery()
            If (rowCount = -1) Then
                _result = False
            End If

        Catch sqlexc As SqlException
            MsgBox(sqlexc.Message)
            _result = False
        End Try
        Return _result
    End Function

    ' For Goods Purchase
    Public Function UpdateGoodsReceivingToPurchase(ByRef _confirmInfo As ConfirmInfo) As Boolean
        ' Starts as True, so a receipt with no pending lines, or no matching purchase rows, counts
        ' as success.
        Dim _result As Boolean = True

        Try
            Const DATABASE_COL_TXN_NO As String = "strTxnNo"
            Const DATABASE_COL_CONFIRMED_QUANTITY As String = "dblConfirmedQuantity"
            Const DATABASE_COL_QUANTITY As String = "dblQuantity"

            Dim _sqlCommand As New SqlCommand
            Dim _dataSet As New DataSet
            Dim _dataSet2 As DataSet
            Dim _dataAdapter As New SqlClient.SqlDataAdapter
            Dim _drPurchase As DataRow
            Dim _drGR As DataRow
            Dim _rowAffected As Integer
            Dim _QuantityNeedToUpdated As Double
            Dim _Calculate As Double
            Dim dblPurchaseQty As Double
            Dim dblGRQty As Double

            _sqlCommand.Connection = c_DBsetting.DBConnection

            ' Reads the receipt's lines but leaves out items already confirmed in
            ' tb_GoodsReceiving for the same revision, so running the confirm again skips the
            ' items done before.
            _sqlCommand.CommandText = "SELECT * FROM tb_GoodsReceivingTxn Where intRevTxnNo = " & _confirmInfo.intRevTxnNo & " AND intItemID NOT IN (Select intItemID FROM tb_GoodsReceiving Where intConfirm = 1 AND intRevTxnNo = tb_GoodsReceivingTxn.intRevTxnNo)"
            _dataAdapter.SelectCommand = _sqlCommand
            _dataAdapter.Fill(_dataSet, "Purchase")

            If _dataSet.Tables.Contains("Purchase") Then
                If _dataSet.Tables("Purchase").Rows.Count > 0 Then
                    For Each _drPurchase In _dataSet.Tables("Purchase").Rows
                        If _drPurchase.RowState <> DataRowState.Deleted Then
                            _dataSet2 = New DataSet
                            ' For each pending line, finds the purchase rows with the same
                            ' strPurchaseID that are neither invoiced nor confirmed and belong to
                            ' the company's inventory. They are ordered by strTxnNo, so the line's
                            ' quantity is handed out to earlier transaction numbers first.
                            _sqlCommand.CommandText = "SELECT * FROM tb_Purchase,tb_Inventory WHERE tb_Purchase.intInventoryID = tb_Inventory.intID AND strPurchaseID = '" & SqlHelper.EscapeQuotes(_drPurchase("strPurchaseID").ToString) & "' AND tb_Purchase.intInvoiced = 0 AND tb_Purchase.intConfirm = 0 AND tb_Inventory.intCompanyID = " & _confirmInfo.intCompanyID & " ORDER BY tb_Purchase.strTxnNo"
                            _dataAdapter.SelectCommand = _sqlCommand
                            _dataAdapter.Fill(_dataSet2, "GR")

                            ' The quantity still to hand out for this line; each purchase row
                            ' below takes part of it until it reaches zero.
                            dblPurchaseQty = LibCPM.Common.GetDouble(_drPurchase("dblPurchaseQty"))


                            If _dataSet2.Tables.Count > 0 Then
                                If _dataSet2.Tables(0).Rows.Count > 0 Then

                                    For Each _drGR In _dataSet2.Tables(0).Rows
                                        dblGRQty = 0
                                        If _drGR.RowState <> DataRowState.Deleted Then
                                            ' Once the remaining quantity reaches zero, the later
                                            ' purchase rows of this line are passed over without
                                            ' an update.
                                            If dblPurchaseQty > 0 Then
                                                ' Conversion factor between the line's unit and the
                                                ' purchase row's unit. It stays 1 when both rows
                                                ' carry the same strTxnNo. Otherwise it becomes the
                                                ' first tb_InventoryBreakDown dblQty found for the
                                                ' purchase row's inventory and the line's UOM.
                                                _Calculate = 1
                                                If Not _drGR(DATABASE_COL_TXN_NO).ToString.Equals(_drPurchase(DATABASE_COL_TXN_NO).ToString) Then

                                                    Dim _returnValue As Object
                                                    Dim _strSQL As String = "SELECT ISNULL(tb_InventoryBreakDown.dblQty,0) FROM tb_InventoryBreakDown WHERE tb_InventoryBreakDown.intInventoryID = '" & SqlHelper.EscapeQuotes(_drGR("intInventoryID").ToString) & "' AND tb_InventoryBreakDown.strUOM = '" & SqlHelper.EscapeQuotes(_drPurchase("strUOM").ToString) & "' ORDER BY tb_InventoryBreakDown.intInventoryID ASC"
                                                    _returnValue = ExecuteScalar(c_DBsetting, _strSQL)

                                                    ' A missing or null breakdown quantity leaves the
                                                    ' factor at 1.
                                                    If Not _returnValue Is Nothing AndAlso Not Convert.IsDBNull(_returnValue) Then
                                                        _Calculate = CDbl(_returnValue)
                                                    End If
                                                End If

                                                _QuantityNeedToUpdated = 0

                                                ' Worked example with dblQuantity 10, confirmed 6
                                                ' and factor 2. A remaining 12 gives 6 + 6 = 12 >
                                                ' 10, so 4 is taken and 12 - 4 × 2 = 4 is left. A
                                                ' remaining 8 gives 6 + 4 = 10, the equal case, so 4
                                                ' is taken and 0 is left. A remaining 4 gives 6 + 2
                                                ' = 8 < 10, so 2 is taken and 0 is left.
                                                If _
                                                LibCPM.Common.
                                                GetDouble(_drGR(DATABASE_COL_CONFIRMED_QUANTITY)) + (dblPurchaseQty / _Calculate) > LibCPM.Common.GetDouble(_drGR(DATABASE_COL_QUANTITY)) Then
                                                    _QuantityNeedToUpdated =
                                                    LibCPM.Common.GetDouble(_drGR(DATABASE_COL_QUANTITY)) -
                                                    LibCPM.Common.GetDouble(_drGR(DATABASE_COL_CONFIRMED_QUANTITY))
                                                    ' The amount taken is in the purchase row's unit, so
                                                    ' it is multiplied back by the factor before it is
                                                    ' removed from the line's remaining quantity.
                                                    dblPurchaseQty -= (_QuantityNeedToUpdated * _Calculate)

                                                ElseIf _
                                                LibCPM.Common.
                                                GetDouble(_drGR(DATABASE_COL_CONFIRMED_QUANTITY)) + (dblPurchaseQty / _Calculate) = LibCPM.Common.GetDouble(_drGR(DATABASE_COL_QUANTITY)
                                                    ) Then
                                                    _QuantityNeedToUpdated = dblPurchaseQty / _Calculate
                                                    dblPurchaseQty = 0

                                                ElseIf _
                                                LibCPM.Common.
                                                GetDouble(_drGR(DATABASE_COL_CONFIRMED_QUANTITY)) + (dblPurchaseQty / _Calculate) <
                                                    LibCPM.Common.GetDouble(_drGR(DATABASE_COL_QUANTITY)) Then
                                                    ' Here the whole remainder fits, so after the
                                                    ' subtraction the remaining quantity is zero, up to
                                                    ' floating-point rounding.
                                                    _QuantityNeedToUpdated = dblPurchaseQty / _Calculate
                                                    dblPurchaseQty -= (_QuantityNeedToUpdated * _Calculate)

                                                End If

                                                ' Writes the computed amount in place of the stored
                                                ' value rather than adding to it. The row is keyed
                                                ' by the receipt line's intID and intItemID, not by
                                                ' the purchase row, so every purchase row in this
                                                ' loop targets the same tb_GoodsReceiving row.
                                                _sqlCommand.CommandText = "UPDATE dbo.tb_GoodsReceiving SET dblConfirmedQuantity = @DBLConfirmedQuantity WHERE intID = @INTID AND intItemID = @INTITEMID"
                                                ' The same command object serves every iteration and
                                                ' the SELECTs above, so the previous row's
                                                ' parameters are cleared before the new ones are
                                                ' added.
                                                _sqlCommand.Parameters.Clear()

                                                _sqlCommand.Parameters.Add(
                                                        "@DBLConfirmedQuantity", SqlDbType.
                                                            Float).Value = _QuantityNeedToUpdated
                                                _sqlCommand.Parameters.Add(
                                                    "@INTID", SqlDbType.
                                                        BigInt).Value = _drPurchase("intID")
                                                _sqlCommand.Parameters.Add(
                                                    "@INTITEMID", SqlDbType.
                                                        Int).Value = _drPurchase("intItemID")
                                                _sqlCommand.Parameters.Add("@TXNNO", SqlDbType.NVarChar).Value = _drGR("strTxnNo")
                                                _rowAffected = _sqlCommand.ExecuteNonQuery()

                                                ' Any count other than exactly one row stops the
                                                ' whole method with False. Updates already run stay
                                                ' in place, since no transaction is opened here.
                                                If Not _rowAffected = 1 Then
                                                    _result = False
                                                    Return _result
                                                End If

                                            End If
                                        End If
                                    Next
                                End If
                            End If


                        End If

                    Next
                End If
            End If

        Catch sqlex As SqlException
            ' A SqlException is shown to the user and reported as False. Other exception types are
            ' not caught and reach the caller.
            MsgBox(sqlex.Message)
            _result = False
        End Try

        Return _result
    End Function
    ''' <summary>
    ''' Variant for purchase rows handled without a unit lookup. For each pending line it reads the
    ''' breakdown's dblOriginalQty for the line's inventory and UOM, then adds dblPurchaseQty times
    ''' that value to the matching tb_GoodsReceiving rows. For example, purchase qty 3 with original
    ''' qty 12 raises the confirmed quantity by 36.
    ''' </summary>
    Public Function UpdateGoodsReceivingToPurchaseForNonInventory(ByRef _confirmInfo As ConfirmInfo) As Boolean
        Dim _result As Boolean = True

        Try
            Dim _sqlCommand As New SqlCommand
            Dim _dataSet As New DataSet
            Dim _dataAdapter As New SqlClient.SqlDataAdapter
            Dim _drPurchase As DataRow
            Dim _rowAffected As Integer
            Dim _returnValue As Object
            _sqlCommand.Connection = c_DBsetting.DBConnection
            ' Same pending-line query as the inventory variant, so items already confirmed for
            ' this revision are skipped.
            _sqlCommand.CommandText = "SELECT * FROM tb_GoodsReceivingTxn WHERE intRevTxnNo = " & _confirmInfo.
                intRevTxnNo & " AND intItemID NOT IN (SELECT intItemID FROM tb_GoodsReceiving WHERE intConfirm = 1 AND intRevTxnNo = tb_GoodsReceivingTxn.intRevTxnNo)"
            _dataAdapter.SelectCommand = _sqlCommand
            _dataAdapter.Fill(_dataSet, "Purchase")

            If _dataSet.Tables.Contains("Purchase") Then
                If _dataSet.Tables("Purchase").Rows.Count > 0 Then
                    For Each _drPurchase In _dataSet.Tables("Purchase").Rows
                        If _drPurchase.RowState <> DataRowState.Deleted Then
                            _returnValue =
                                ExecuteScalar(
                                    c_DBsetting,
                                    "SELECT tb_InventoryBreakDown.dblOriginalQty FROM tb_InventoryBreakDown,tb_Purchase,tb_Inventory WHERE tb_InventoryBreakDown.intBreakdownID = tb_Inventory.intBreakdownID AND tb_Purchase.intInventoryID = tb_Inventory.intID AND tb_Inventory.intID = " & _drPurchase("intInventoryID").ToString & " AND tb_Purchase.strUOM = '" & SqlHelper.EscapeQuotes(_drPurchase("strUOM").ToString) & "'")
                            ' A null breakdown quantity skips the line, with no update and no
                            ' failure.
                            If Not Convert.IsDBNull(_returnValue) Then

                                ' Unlike the inventory variant, this adds to the stored confirmed
                                ' quantity. It matches on revision, item and the line's strTxnNo,
                                ' so it can change several rows or none.
                                _sqlCommand.CommandText = "UPDATE dbo.tb_GoodsReceiving SET dblConfirmedQuantity = [dblConfirmedQuantity] + " & _drPurchase("dblPurchaseQty").ToString & " * " & CStr(_returnValue) & " WHERE intRevTxnNo = " & _confirmInfo.intRevTxnNo & " AND intItemID = " & _drPurchase("intItemID").ToString & " AND strTxnNo = '" & SqlHelper.EscapeQuotes(_drPurchase("strTxnNo").ToString) & "'"
                                _rowAffected = _sqlCommand.ExecuteNonQuery()
                                ' Only -1 counts as failure; an update that touches zero rows
                                ' still leaves the result True.
                                If _rowAffected = -1 Then
                                    _result = False
                                    GoTo ExitRoutine
                                End If
                            End If

                        End If

                    Next
                End If
            Else
                ' Having no "Purchase" table is treated as success. The Return after the
                ' ExitRoutine label is reached only through these GoTo jumps, because the Return
                ' above it runs first otherwise.
                _result = True
                GoTo ExitRoutine
            End If

        Catch sqlex As SqlException
            MsgBox(sqlex.Message)
            _result = False


        End Try
        Return _result
ExitRoutine:
        Return _result
    End Function

    ''' <summary>
    ''' Method to retrieve item specific info for each item
    ''' </summary>
    ''' <param name="_confirminfo">confirminfo object</param>
    ''' <param name="dsaddinfo">dataset to be filled with additional info stored</param>
    ''' <param name="ItemCode">item code of the item to be queried</param>
    Public Function RetrieveItemSpecificInfoForStockUpdate(ByRef _confirminfo As ConfirmInfo, ByVal dsaddinfo As DataSet, ByVal ItemCode As String) As Boolean
        ' Starts as True, so an empty query result leaves dsaddinfo untouched and still reports
        ' success.
        Dim returnValue As Boolean = True
        Try
            Using _sqlCmd As New SqlCommand
                _sqlCmd.Connection = c_DBsetting.DBConnection
                Dim sqladapter As New SqlClient.SqlDataAdapter
                sqladapter.SelectCommand = _sqlCmd
                ' Returns the item's receipt lines for the revision, with location, quantities,
                ' free items, unit price, UOM and inventory code. Two subqueries add the active
                ' credit amounts for the same supplier and PO: discounts and rebates in
                ' dblTotalCreditAmount1, GST types in dblTotalCreditAmount2. In each, UOM 'ALL'
                ' matches any unit. A subquery that matches more than one credit row makes SQL
                ' Server raise an error, which ends as a SqlException and False.
                sqladapter.SelectCommand.CommandText = "USE [eStockCard]" & _
                            "SELECT DISTINCT tb_InventoryLocation.strLocationName,tb_GoodsReceivingTxn.dblQuantity,tb_GoodsReceivingTxn.dblFreeItem,tb_InventoryLocation.strLocationName,tb_POhdr.strSupplierCode,tb_GoodsReceivingTxn.curUnitPrice,tb_GoodsReceivingTxn.strTxnNo" & _
                         ",tb_GoodsReceivingTxn.strUOM,VW_inventoryMain.strInventoryCode,VW_inventoryMain.strInventoryDescription," & _
                            "(SELECT ISNULL(tb_PurchaseCredit.curOriginalAmount,0)" & _
                            " FROM tb_PurchaseCredit,tb_MasterItem" & _
                            " WHERE tb_PurchaseCredit.strInventoryCode = tb_GoodsReceivingTxn.strInventoryCode" & _
                            " AND (tb_MasterItem.strItemCode = tb_PurchaseCredit.strItemCode OR tb_PurchaseCredit.strInventoryCode = 'ALL')" & _
                            " AND tb_MasterItem.strItemCode = '" & SqlHelper.EscapeQuotes(ItemCode) & "'" & _
                            " AND tb_PurchaseCredit.strSupplierCode = tb_POhdr.strSupplierCode" & _
                            " AND tb_PurchaseCredit.strType IN ('Disc','Rebate')" & _
                            " AND tb_PurchaseCredit.intIsActive = 1" & _
                            " AND ((tb_PurchaseCredit.strUOM = 'ALL') OR (tb_PurchaseCredit.strUOM = tb_GoodsReceivingTxn.strUOM))" & _
                            " AND tb_PurchaseCredit.strTxnNo = tb_POhdr.strPONo " & _
                            " ) AS dblTotalCreditAmount1," & _
                            "(SELECT ISNULL(tb_PurchaseCredit.curOriginalAmount,0)" & _
                            " FROM tb_PurchaseCredit,tb_MasterItem" & _
                            " WHERE tb_PurchaseCredit.strInventoryCode = tb_GoodsReceivingTxn.strInventoryCode" & _
                            " AND (tb_MasterItem.strItemCode = tb_PurchaseCredit.strItemCode OR tb_PurchaseCredit.strInventoryCode = 'ALL')" & _
                            " AND tb_MasterItem.strItemCode = '" & SqlHelper.EscapeQuotes(ItemCode) & "'" & _
                            " AND tb_PurchaseCredit.strSupplierCode = tb_POhdr.strSupplierCode" & _
                            " AND tb_PurchaseCredit.strType IN ('C.GST','D.GST')" & _
                            " AND tb_PurchaseCredit.intIsActive = 1" & _
                            " AND ((tb_PurchaseCredit.strUOM = 'ALL') OR (tb_PurchaseCredit.strUOM = tb_GoodsReceivingTxn.strUOM))" & _
                            " AND tb_PurchaseCredit.strTxnNo = tb_POhdr.strPONo " & _
                            " ) AS dblTotalCreditAmount2" & _
                      " FROM tb_GoodsReceivingTxn,tb_POhdr,tb_POtxn,tb_MasterItem,tb_InventoryLocation,VW_inventoryMain" & _
                      " WHERE tb_GoodsReceivingTxn.strTxnNo = tb_POhdr.strPONo" & _
                      " AND tb_POtxn.intRevTxnNo = tb_POhdr.intRevTxnNo" & _
                      " AND tb_MasterItem.intItemID = tb_GoodsReceivingTxn.intItemID" & _
                      " AND VW_inventoryMain.strInventoryCode = tb_GoodsReceivingTxn.strInventoryCode" & _
                      " AND tb_POtxn.strItemCode = tb_MasterItem.strItemCode" & _
                      " AND tb_GoodsReceivingTxn.strLocationCode = tb_InventoryLocation.strLocationCode" & _
                      " AND tb_GoodsReceivingTxn.intRevTxnNo = " & _confirminfo.intRevTxnNo & _
                      " AND tb_MasterItem.strItemCode='" & SqlHelper.EscapeQuotes(ItemCode) & "'" & _
                      " AND tb_MasterItem.intCompanyID = " & _confirminfo.intCompanyID & _
                      " AND (tb_MasterItem.intRowStatus=0 Or tb_MasterItem.intRowStatus=1)"

                Dim _ds As New DataSet
                ' Fill with no table name puts the result in the first table of _ds, which the
                ' check below reads.
                sqladapter.Fill(_ds)
                If _ds.Tables.Count > 0 AndAlso _ds.Tables(0).Rows.Count > 0 Then
                    ' Each column of each result row is copied to the first non-deleted dsaddinfo
                    ' row whose strFieldName matches the column name, ignoring case and outer
                    ' spaces (" strUOM " matches strUOM). Exit For only leaves the innermost loop.
                    ' A later result row overwrites the values of an earlier one, so the last
                    ' row's values remain.
                    For Each row As DataRow In _ds.Tables(0).Rows
                        For Each column As DataColumn In _ds.Tables(0).Columns
                            ' dsaddinfo must hold at least one table when the query returns rows.
                            ' Indexing a missing table throws an exception that the SqlException
                            ' handler does not catch.
                            For Each rowAddInfo As DataRow In dsaddinfo.Tables(0).Rows
                                If rowAddInfo.RowState <> DataRowState.Deleted Then
                                    If rowAddInfo("strFieldName").ToString.ToUpper.Trim.Equals(column.ColumnName.ToUpper.Trim) Then
                                        rowAddInfo("strFieldValue") = row(column)
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    Next
                End If
            End Using
        Catch sqlex As SqlException
            MsgBox(sqlex.Message)
            returnValue = False
        End Try
ExitRoutine:
        Return returnValue
    End Function

    ''' <summary>
    ''' Method to retrieve goods receiving info for each item
    ''' </summary>
    ''' <param name="_confirmInfo">confirmInfo object</param>
    ''' <param name="dsaddinfo">dataset to be filled with additional info stored</param>
    ''' <param name="TxnNo">goods receiving transaction number</param>
    Public Function RetrieveGRNInfoForStockUpdatedPerItem(ByRef _confirmInfo As ConfirmInfo, ByRef dsaddinfo As DataSet, ByVal TxnNo As String) As Boolean
        ' Copies the purchase-order header details of the PO numbered TxnNo into dsaddinfo, using
        ' the same field-name matching as the item method above.
        Dim returnValue As Boolean = True
        Try
            Using _sqlCmd As New SqlCommand
                _sqlCmd.Connection = c_DBsetting.DBConnection
                Dim sqladapter As New SqlClient.SqlDataAdapter
                sqladapter.SelectCommand = _sqlCmd
                ' Selects the header of PO TxnNo unless its intStsFlag is 4, with supplier, staff,
                ' delivery term and delivery method names. TxnNo itself comes back as
                ' XStrTxnRefNo. strDeliveryAddress and curInvoiceAmount are constant empty
                ' strings, so fields of those names are written blank.
                sqladapter.SelectCommand.CommandText = "USE [eStockCard]" & _
                            "SELECT DISTINCT '" & SqlHelper.EscapeQuotes(TxnNo) & "' AS XStrTxnRefNo,tb_POhdr.dtmPODate,tb_Supplier.strName,tb_Staff.strStaffID" & _
                            ",dbo.tb_DeliveryTerm.strDelName,dbo.tb_DeliveryMethod.strName,tb_POhdr.strDeliverTo,'' AS strDeliveryAddress" & _
                            ",tb_POhdr.strTermCode,tb_POhdr.strRemark,tb_POhdr.strDONo,tb_POhdr.strInvoiceNo" & _
                            ",tb_POhdr.strShipmentNo,tb_POhdr.strFOBNo,'' AS curInvoiceAmount" & _
                      " FROM tb_POhdr,tb_POTxn,tb_Supplier,tb_MasterItem,tb_GoodsReceivingTxn,tb_Staff,dbo.tb_DeliveryTerm,dbo.tb_DeliveryMethod" & _
                      " WHERE tb_POhdr.intStsFlag<>4" & _
                      " AND tb_POtxn.strItemCode = tb_MasterItem.strItemCode" & _
                      " AND tb_POtxn.intRevTxnNo = tb_POhdr.intRevTxnNo" & _
                      " AND tb_Supplier.strSupplierCode = tb_POhdr.strSupplierCode" & _
                      " AND tb_MasterItem.intItemID = tb_GoodsReceivingTxn.intItemID" & _
                      " AND tb_POhdr.strPONo = tb_GoodsReceivingTxn.strTxnNo" & _
                      " AND tb_POhdr.strStaffCode = tb_Staff.strStaffCode" & _
                      " AND tb_POHdr.intDlyTermID = dbo.tb_DeliveryTerm.intID" & _
                      " AND dbo.tb_POHdr.intDlvMethodID=dbo.tb_DeliveryMethod.intID" & _
                      " AND tb_GoodsReceivingTxn.intRevTxnNo = " & _confirmInfo.intRevTxnNo & _
                      " AND tb_POhdr.strPONo='" & SqlHelper.EscapeQuotes(TxnNo) & "' AND tb_MasterItem.intCompanyID  = " & _confirmInfo.intCompanyID
                Dim _ds As New DataSet
                ' Fill with no table name puts the result in the first table of _ds, which the
                ' loop below reads.
                sqladapter.Fill(_ds)
                If _ds.Tables.Count > 0 AndAlso _ds.Tables(0).Rows.Count > 0 Then
                    ' Supplier and delivery method both come back as strName, and the columns are
                    ' read in order. So a field named strName first receives the supplier name,
                    ' then is overwritten by the delivery method name.
                    For Each row As DataRow In _ds.Tables(0).Rows
                        For Each column As DataColumn In _ds.Tables(0).Columns
                            For Each rowAddInfo As DataRow In dsaddinfo.Tables(0).Rows
                                If rowAddInfo.RowState <> DataRowState.Deleted Then
                                    If rowAddInfo("strFieldName").ToString.ToUpper.Trim.Equals(column.ColumnName.ToUpper.Trim) Then
                                        rowAddInfo("strFieldValue") = row(column)
                                        Exit For
                                    End If
                                End If
                            Next
                        Next
                    Next
                End If
            End Using
        Catch sqlex As SqlException
            ' A SqlException is shown to the user and reported as False. Other exception types,
            ' such as a dsaddinfo with no table, reach the caller.
            MsgBox(sqlex.Message)
            returnValue = False
        End Try
ExitRoutine:
        Return returnValue
    End Function
End Class

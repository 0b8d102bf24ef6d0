' Reads transaction and inventory rows for a sales picking from per-revision tables, and records
' the picking's transaction number in the master table. The three Get methods share one pattern:
' choose a SELECT by the criteria's strType, join tables whose names end in intRevTxnNo, open the
' shared DB connection, fill a DataSet table named "SpecifiedTable", then dispose the adapter and
' close the connection on both the success and the exception path. SaveMaster works on a
' caller-supplied open connection and on the pSalesPickingTable field, which must be set before
' the call; it may write a generated transaction number and revision number back into that field
' before inserting the master row.
Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Picking header read by SaveMaster, which may overwrite its strTxnNo and intRevTxnNo; the new
    ''' values stay on this instance after the call.
    ''' </summary>
    Private pSalesPickingTable As SalesPickingMasterTable


    ''' <summary>
    ''' Get detail for convert to shipping list
    ''' </summary>
    ''' <param name="TxnCriteria"></param>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function GetTransactionDetailConvertToShippingList(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim adapter As SqlClient.SqlDataAdapter = Nothing
        GetTransactionDetailConvertToShippingList = Nothing
        Dim strSQL As Text.StringBuilder = Nothing
        Dim strCondition As String

        Try

            adapter = New SqlClient.SqlDataAdapter
            GetTransactionDetailConvertToShippingList = New DataSet
            strSQL = New Text.StringBuilder
            strCondition = String.Empty

            ' Only "CNV_TXN" builds a query; any other strType leaves CommandText empty, Fill then
            ' throws, the Catch absorbs it, and the caller gets an empty DataSet.
            Select Case TxnCriteria.strType

                Case "CNV_TXN"

                    strSQL.Append("SELECT   Txn.fld_Status1, Txn.fld_Status2, Txn.fld_FromCompanyID, ")
                    strSQL.Append("         Txn.fld_ToCompanyID, Txn.fld_TxnNo, inv.fld_FromLocation, ")
                    strSQL.Append("         inv.fld_ToLocation, Txn.fld_ItemNo, Txn.fld_DateCreated, ")
                    strSQL.Append("         Txn.fld_TxnDate, Txn.fld_Quantity, Txn.fld_UOM, Txn.fld_BaseQty, ")
                    strSQL.Append("         Txn.fld_BaseUOM, Txn.fld_CreatedUserID ")
                    ' Table names come from intRevTxnNo, so each revision reads its own pair of
                    ' tables, e.g. 12 reads tbl_Transaction_12 and tbl_Inventory_12; NOLOCK reads
                    ' without waiting on locks, so uncommitted rows can appear.
                    strSQL.Append("FROM     tbl_Transaction_" & TxnCriteria.intRevTxnNo & " Txn (NOLOCK), ")
                    strSQL.Append("         tbl_Inventory_" & TxnCriteria.intRevTxnNo & " inv (NOLOCK) ")
                    ' The join is the only filter: one output row per transaction and inventory
                    ' pair that share fld_TxnNo.
                    strSQL.Append("WHERE    Txn.fld_TxnNo = inv.fld_TxnNo ")

            End Select
            ' DB holds the shared connection; it is closed after the fill and again in the Catch,
            ' so each call leaves it closed.
            DB.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = DB.DBConnection
            adapter.SelectCommand.CommandText = strSQL.ToString

            ' Callers read the result from the table named "SpecifiedTable", not from index 0 by
            ' name of the source table.
            adapter.Fill(GetTransactionDetailConvertToShippingList, "SpecifiedTable")
            adapter.Dispose()
            DB.CloseDB()
            strSQL = Nothing

        Catch ex As Exception

            ' Errors are not rethrown; the caller receives the DataSet created above, possibly
            ' without the SpecifiedTable table.
            adapter.Dispose()
            DB.CloseDB()
            strSQL = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Get detail for convert to pack list
    ''' </summary>
    ''' <param name="TxnCriteria"></param>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function GetTransactionDetailConvertToPackList(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim adapter As SqlClient.SqlDataAdapter = Nothing
        GetTransactionDetailConvertToPackList = Nothing
        Dim strSQL As Text.StringBuilder = Nothing
        Dim strCondition As String

        Try

            adapter = New SqlClient.SqlDataAdapter
            GetTransactionDetailConvertToPackList = New DataSet
            strSQL = New Text.StringBuilder
            strCondition = String.Empty

            Select Case TxnCriteria.strType

                Case "CNV_PCK"

                    ' @PickingNo is returned as a constant column, so every row carries the
                    ' picking number passed in the criteria.
                    strSQL.Append("SELECT   @PickingNo AS fld_PickingNo, ")
                    strSQL.Append("         Txn.fld_Status1, Txn.fld_Status2, Txn.fld_FromCompanyID, ")
                    strSQL.Append("         Txn.fld_ToCompanyID, Txn.fld_TxnNo, inv.fld_FromLocation, ")
                    strSQL.Append("         inv.fld_ToLocation, Txn.fld_ItemNo, Txn.fld_DateCreated, ")
                    strSQL.Append("         Txn.fld_TxnDate, Txn.fld_Quantity, Txn.fld_UOM, Txn.fld_BaseQty, ")
                    strSQL.Append("         Txn.fld_BaseUOM, Txn.fld_CreatedUserID ")
                    strSQL.Append("FROM     tbl_Transaction_" & TxnCriteria.intRevTxnNo & " Txn (NOLOCK), ")
                    strSQL.Append("         tbl_Inventory_" & TxnCriteria.intRevTxnNo & " inv (NOLOCK) ")
                    strSQL.Append("WHERE    Txn.fld_TxnNo = inv.fld_TxnNo ")

            End Select
            DB.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = DB.DBConnection
            adapter.SelectCommand.CommandText = strSQL.ToString
            ' A null strPickingNo is sent as an empty string, so the column holds "" rather than
            ' DBNull.
            adapter.SelectCommand.Parameters.AddWithValue("@PickingNo", If(TxnCriteria.strPickingNo, String.Empty))

            adapter.Fill(GetTransactionDetailConvertToPackList, "SpecifiedTable")
            adapter.Dispose()
            DB.CloseDB()
            strSQL = Nothing

        Catch ex As Exception

            adapter.Dispose()
            DB.CloseDB()
            strSQL = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Get tranasction view
    ''' </summary>
    ''' <param name="TxnCriteria"></param>
    ''' <returns>DataSet</returns>
    ''' <remarks></remarks>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim adapter As SqlClient.SqlDataAdapter = Nothing
        GetTransactionDetail = Nothing
        Dim strSQL As Text.StringBuilder = Nothing
        Dim strCondition As String

        Try

            adapter = New SqlClient.SqlDataAdapter
            GetTransactionDetail = New DataSet
            strSQL = New Text.StringBuilder
            strCondition = String.Empty

            Select Case TxnCriteria.strType

                Case "VIEW_TXN"

                    ' Positive inventory quantities only, with the item description from
                    ' tbl_ItemMaster (matched on company and item) and replacement cost from
                    ' tbl_ItemBranch (matched on item alone), showing the source location; an item
                    ' with several tbl_ItemBranch rows appears once per branch row.
                    strSQL.Append("SELECT   Txn.fld_Status1 AS fld_Status, Txn.fld_TxnNo, inv.fld_ItemNo, tbl_ItemMaster.fld_Description AS fld_Description, ")
                    strSQL.Append("         tbl_ItemBranch.fld_ReplacementCost AS fld_ReplacementCost, inv.fld_Quantity, tbl_ItemMaster.fld_BaseUOM, inv.fld_ExpiryDate, ")
                    strSQL.Append("         inv.fld_FromLocation, inv.fld_BatchNo, Txn.fld_Remark1, Txn.fld_Remark2, Txn.fld_Remark3, Txn.fld_Remark4, ")
                    strSQL.Append("         Txn.fld_DateCreated, Txn.fld_UpdatedUserID ")
                    strSQL.Append("FROM     tbl_Transaction_" & TxnCriteria.intRevTxnNo & " Txn (NOLOCK), ")
                    strSQL.Append("         tbl_Inventory_" & TxnCriteria.intRevTxnNo & " inv (NOLOCK), tbl_ItemMaster (NOLOCK), tbl_ItemBranch (NOLOCK) ")
                    strSQL.Append("WHERE    Txn.fld_TxnNo = inv.fld_TxnNo AND inv.fld_Quantity > 0 ")
                    strSQL.Append("AND      Txn.fld_CompanyID = tbl_ItemMaster.fld_CompanyID ")
                    strSQL.Append("AND      inv.fld_ItemNo = tbl_ItemMaster.fld_ItemNo ")
                    strSQL.Append("AND      tbl_ItemMaster.fld_ItemNo = tbl_ItemBranch.fld_ItemNo ")

                Case "VIEW_TXN_TFR"

                    ' Same shape as VIEW_TXN but for negative quantities and showing
                    ' fld_ToLocation; quantities come back negative as stored.
                    strSQL.Append("SELECT   Txn.fld_Status1 AS fld_Status, Txn.fld_TxnNo, inv.fld_ItemNo, tbl_ItemMaster.fld_Description AS fld_Description, ")
                    strSQL.Append("         tbl_ItemBranch.fld_ReplacementCost AS fld_ReplacementCost, inv.fld_Quantity, tbl_ItemMaster.fld_BaseUOM, inv.fld_ExpiryDate, ")
                    strSQL.Append("         inv.fld_ToLocation, inv.fld_BatchNo, Txn.fld_Remark1, Txn.fld_Remark2, Txn.fld_Remark3, Txn.fld_Remark4, ")
                    strSQL.Append("         Txn.fld_DateCreated, Txn.fld_UpdatedUserID ")
                    strSQL.Append("FROM     tbl_Transaction_" & TxnCriteria.intRevTxnNo & " Txn (NOLOCK), ")
                    strSQL.Append("         tbl_Inventory_" & TxnCriteria.intRevTxnNo & " inv (NOLOCK), tbl_ItemMaster (NOLOCK), tbl_ItemBranch (NOLOCK) ")
                    strSQL.Append("WHERE    Txn.fld_TxnNo = inv.fld_TxnNo AND inv.fld_Quantity < 0 ")
                    strSQL.Append("AND      Txn.fld_CompanyID = tbl_ItemMaster.fld_CompanyID ")
                    strSQL.Append("AND      inv.fld_ItemNo = tbl_ItemMaster.fld_ItemNo ")
                    strSQL.Append("AND      tbl_ItemMaster.fld_ItemNo = tbl_ItemBranch.fld_ItemNo ")

                Case "VIEW_TXN_SUMMARY"

                    ' The builder is still empty here, so replacing it does not change the query
                    ' text.
                    strSQL = Nothing
                    strSQL = New Text.StringBuilder
                    strSQL.Append("SELECT   inv.fld_TxnNo, ")
                    strSQL.Append("         inv.fld_ItemNo, ")
                    strSQL.Append("         inv.fld_FromLocation, ")
                    strSQL.Append("         inv.fld_ToLocation, ")
                    ' Example for one group with quantities +5, -3 and +2: fld_QtyIn 7, fld_QtyOut
                    ' 3, fld_Quantity 4, fld_LineCount 3.
                    strSQL.Append("         SUM(CASE WHEN inv.fld_Quantity > 0 ")
                    strSQL.Append("                  THEN inv.fld_Quantity ")
                    strSQL.Append("                  ELSE 0 ")
                    strSQL.Append("             END) AS fld_QtyIn, ")
                    strSQL.Append("         SUM(CASE WHEN inv.fld_Quantity < 0 ")
                    strSQL.Append("                  THEN 0 - inv.fld_Quantity ")
                    strSQL.Append("                  ELSE 0 ")
                    strSQL.Append("             END) AS fld_QtyOut, ")
                    strSQL.Append("         SUM(inv.fld_Quantity) AS fld_Quantity, ")
                    strSQL.Append("         COUNT(inv.fld_ItemNo) AS fld_LineCount, ")
                    ' COUNT DISTINCT and the MIN/MAX columns skip NULL batch numbers and expiry
                    ' dates, so a group with only NULLs gives 0 batches and NULL bounds.
                    strSQL.Append("         COUNT(DISTINCT inv.fld_BatchNo) AS fld_BatchCount, ")
                    strSQL.Append("         MIN(inv.fld_ExpiryDate) AS fld_FirstExpiryDate, ")
                    strSQL.Append("         MAX(inv.fld_ExpiryDate) AS fld_LastExpiryDate, ")
                    strSQL.Append("         MIN(inv.fld_BatchNo) AS fld_FirstBatchNo, ")
                    strSQL.Append("         MAX(inv.fld_BatchNo) AS fld_LastBatchNo ")
                    ' Reads only the inventory table, without the transaction join, so every
                    ' transaction in the revision table is summarised; the hint is appended
                    ' separately and still follows the alias.
                    strSQL.Append("FROM     tbl_Inventory_" & TxnCriteria.intRevTxnNo & " inv ")
                    strSQL.Append("(NOLOCK) ")
                    ' One row per transaction, item and location pair; the same item moved between
                    ' different locations yields separate rows.
                    strSQL.Append("GROUP BY inv.fld_TxnNo, inv.fld_ItemNo, inv.fld_FromLocation, inv.fld_ToLocation ")

            End Select
            DB.OpenDB()
            adapter.SelectCommand = New SqlClient.SqlCommand
            adapter.SelectCommand.Connection = DB.DBConnection
            adapter.SelectCommand.CommandText = strSQL.ToString

            adapter.Fill(GetTransactionDetail, "SpecifiedTable")
            adapter.Dispose()
            DB.CloseDB()
            strSQL = Nothing

        Catch ex As Exception

            adapter.Dispose()
            DB.CloseDB()
            strSQL = Nothing

        End Try

    End Function

    ''' <summary>
    ''' Gives pSalesPickingTable a transaction number and revision number if needed, then inserts a
    ''' tbl_Transaction_Master row linking them for the company. The connection must already be
    ''' open; no transaction is started here. Returns False on a SqlException or when
    ''' ExecuteNonQuery reports -1; other exception types reach the caller.
    ''' </summary>
    Public Function SaveMaster(ByRef sqlconn As SqlClient.SqlConnection) As Boolean

        Dim returnValue As Boolean = True
        Dim objResult As Object
        Dim sqlstmt As SqlClient.SqlCommand
        Dim strSQL As System.Text.StringBuilder
        Dim intResult As Integer
        Dim dateTransaction As Date

        Try

            ' SQL Retrieve Script
            strSQL = New System.Text.StringBuilder
            sqlstmt = New SqlClient.SqlCommand

            ' check for auto generate txn no
            If pSalesPickingTable.strTxnNo.Trim = "<<new>>" Then
                pSalesPickingTable.strTxnNo = Common.GetSeqByName(sqlconn, "SQ", pSalesPickingTable.intCompanyID, Nothing)

                Dim strTxnDate As String = String.Empty
                ' The date part is filled only for the server-date option, using today's date in
                ' parDateFormatSQL.
                If modGlobal.parGL.gYearFormatReset.Equals(modGlobal.parGL.ISSUE_DATE_SET_BASED_ON_SERVER) Then
                    dateTransaction = Today()
                    strTxnDate = dateTransaction.ToString(modGlobal.parGL.parDateFormatSQL)
                End If

                Dim strTransactionPrefix As String = String.Empty
                If modGlobal.parGL.gYearFormat.Trim <> String.Empty Then
                    strTransactionPrefix = modGlobal.parGL.gYearFormat & "-"
                End If

                strTransactionPrefix = strTransactionPrefix & pSalesPickingTable.strTxnNo
                ' Example: gYearFormat "YY", sequence "0001" and the server-date option give
                ' "YY-0001-" plus the date; with any other non-empty reset value strTxnDate stays
                ' empty and the number ends in "-".
                If modGlobal.parGL.gYearFormatReset.Trim <> String.Empty Then
                    strTransactionPrefix = strTransactionPrefix & "-" & strTxnDate
                End If
                pSalesPickingTable.strTxnNo = strTransactionPrefix
            End If

            ' -1 marks an unassigned revision; the "TR" sequence value is parsed as an integer, so
            ' a non-numeric value throws FormatException, which the SqlException handler does not
            ' catch.
            If pSalesPickingTable.intRevTxnNo = -1 Then
                pSalesPickingTable.intRevTxnNo = Integer.Parse(Common.GetSeqByName(sqlconn, "TR", pSalesPickingTable.intCompanyID, Nothing))
            End If
            sqlstmt.Connection = sqlconn

            ' Counts existing master rows for this number and company to choose the insert form;
            ' these parameters stay on the command and are reused by the insert.
            sqlstmt.CommandText = "SELECT COUNT(*) FROM tbl_Transaction_Master WHERE fld_txnno = @TxnNo AND fld_companyid = @CompanyID "
            sqlstmt.Parameters.AddWithValue("@TxnNo", pSalesPickingTable.strTxnNo)
            sqlstmt.Parameters.AddWithValue("@CompanyID", pSalesPickingTable.intCompanyID)

            objResult = sqlstmt.ExecuteScalar

            If CInt(objResult) = 0 Then

                ' First revision of this number: a plain row of number, company and revision.
                strSQL.Append("INSERT INTO tbl_Transaction_Master (fld_TxnNo, fld_CompanyID, fld_RevTxnNo) VALUES (")
                strSQL.Append("@TxnNo, ")
                strSQL.Append("@CompanyID")
                strSQL.Append(", @RevTxnNo)")

            Else
                ' Existing number: copies number and company from the existing rows with the new
                ' revision; DISTINCT keeps it to one inserted row even when several revisions
                ' exist, and the insert relies on the table's column order matching the SELECT
                ' list.
                strSQL.Append("INSERT INTO tbl_Transaction_Master SELECT DISTINCT tra.fld_TxnNo, tra.fld_CompanyID, @RevTxnNo FROM tbl_Transaction_Master tra ")
                strSQL.Append("WHERE tra.fld_txnno = @TxnNo AND   tra.fld_companyid = @CompanyID ")

            End If

            sqlstmt.Connection = sqlconn
            sqlstmt.CommandText = strSQL.ToString
            ' @RevTxnNo is the only new parameter; @TxnNo and @CompanyID from the COUNT are still
            ' attached.
            sqlstmt.Parameters.AddWithValue("@RevTxnNo", pSalesPickingTable.intRevTxnNo)

            intResult = sqlstmt.ExecuteNonQuery

            ' Only -1 counts as failure; an insert reporting 0 rows still returns True.
            If intResult = -1 Then
                Return False
            End If

            Return True

        Catch ex As SqlClient.SqlException
            ' SQL errors come back as False; any number generated above stays in
            ' pSalesPickingTable.
            Return False

        End Try
        Return returnValue
    End Function

End Class

' Reads staged transaction lines for one transaction key into DataSets and runs two yes/no checks
' that back return-quantity validation. Each fetch method picks its SQL from TxnCriteria.strType
' and puts the lines into a table named "Txn" with the same column aliases every time. Some types
' also fill a "touchmi" table of serial-number links, which matches a Txn row through SubTxn =
' TraceItem_Key. Every method shares the connection from objDBSetting: it opens it, runs its
' queries on it and closes it again.
Option Explicit On
Imports System.Text
Imports System.Data
Imports System.Data.SqlClient
Imports System.Math
Partial Public Class clsNewGoodsReceiving

    ' the class's one connection (m_setting, set by New)
    Private ReadOnly Property objDBSetting As DBsetting
        Get
            Return m_setting
        End Get
    End Property

#Region "Methods"

    ''' <summary>
    ''' Only "REV", "PIN" and "POS" build SQL. For any other type the builder stays empty and the
    ''' first Fill throws. The Catch swallows that, so the caller gets an empty DataSet instead of
    ''' an exception.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim SQL As StringBuilder = Nothing
        Dim sqlTraceItemSerialNo As StringBuilder = Nothing
        Dim msg As String

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            SQL = New StringBuilder
            sqlTraceItemSerialNo = New StringBuilder
            msg = String.Empty

            Select Case TxnCriteria.strType
                Case "REV"
                    ' Date and number are each aliased twice (Txn_No/trans_No,
                    ' Txn_Date/created_date), so callers can read either name. Sale quantity is a
                    ' fixed 0, and RunningBalQty is the staged quantity, with NULL read as 0.
                    SQL.Append("SELECT pt.Trans_No AS Txn_No,pt.Trans_Date AS Txn_Date,'CLOSE BALANCE' AS Txn_Description")
                    SQL.Append(", '' AS Txn_BatchNo, '' AS Txn_ExpiredDate, '' AS Txn_CostPerUnit, 0 AS Txn_PurchaseQty, 0 AS Txn_SaleQty, pt.Item_Code as Item_Code ")
                    SQL.Append(", i.Item_Code + '-' + i.Description as Txn_Desc, i.Item_Type as Txn_Type, pt.Trans_Unit as txn_unit, pt.Trans_Date as created_date, pt.Trans_No AS trans_No ")
                    SQL.Append(", 0 AS PriceLevel, 0 as SubTxn ")
                    SQL.Append(", ISNULL(pt.Trans_Qty, 0) as RunningBalQty ")
                    SQL.Append("FROM PMT_Tmp pt ")
                    SQL.Append("LEFT JOIN Item i on pt.Item_Code = i.Item_Code ")
                    SQL.Append("WHERE pt.trans_key = " & TxnCriteria.intRevTxnNo & " ")

                    ' The "=" means the subquery must give at most one TraceItem_Key for this
                    ' trans_key. If it gives more, SQL Server raises an error, the Catch swallows
                    ' it, and the DataSet comes back holding only "Txn".
                    sqlTraceItemSerialNo.Append("SELECT tiSN.TraceItem_Key, tiSN.SerialNo_Key, tiSN.TraceItem_Qty ")
                    sqlTraceItemSerialNo.Append("FROM TraceItem_SerialNo_TMP tiSN ")
                    sqlTraceItemSerialNo.Append("WHERE tiSN.TraceItem_Key = (SELECT TraceItem_Key FROM PMT_Tmp ")
                    sqlTraceItemSerialNo.Append("WHERE trans_key = " & TxnCriteria.intRevTxnNo & ")")

                Case "PIN"
                    SQL.Append("SELECT pt.Trans_No AS Txn_No,pt.Trans_Date AS Txn_Date,'Purchase Invoice' AS Txn_Description")
                    ' The quantity is negated only for Txn_SaleQty. With Trans_Qty 5, Txn_SaleQty
                    ' is -5 and RunningBalQty is 5. A NULL Trans_Qty gives a NULL sale quantity
                    ' but a running balance of 0.
                    SQL.Append(", '' as Txn_BatchNo,'' as Txn_ExpiredDate, 0 as Txn_CostPerUnit, 0 as Txn_PurchaseQty, pt.Trans_Qty *-1 as Txn_SaleQty, pt.Item_Code as Item_Code ")
                    SQL.Append(", i.Item_Code+'-'+i.description as Txn_Desc, i.Item_Type as Txn_Type, pt.Trans_Unit as txn_unit, pt.Trans_Date as created_date, pt.Trans_No as trans_No ")
                    SQL.Append(", 0 as PriceLevel, 0 as SubTxn ")
                    SQL.Append(", ISNULL(pt.Trans_Qty, 0) as RunningBalQty ")
                    SQL.Append("FROM PMT_Tmp pt ")
                    SQL.Append("left join Item i on pt.Item_Code = i.Item_Code ")
                    SQL.Append("WHERE pt.trans_key = " & TxnCriteria.intRevTxnNo & " ")

                Case "POS"
                    SQL.Append("SELECT pt.Trans_No AS Txn_No, pt.Trans_Date AS Txn_Date, 'Purchase Order' AS Txn_Description")
                    SQL.Append(", '' as Txn_BatchNo,'' as Txn_ExpiredDate, 0 as Txn_CostPerUnit, 0 as Txn_PurchaseQty, pt.Trans_Qty *-1 as Txn_SaleQty, pt.Item_Code as Item_Code ")
                    SQL.Append(", i.Item_Code+'-'+i.description as Txn_Desc, i.Item_Type as Txn_Type, pt.Trans_Unit as txn_unit, pt.Trans_Date as created_date, pt.Trans_No as trans_No ")
                    SQL.Append(", 0 as PriceLevel, 0 as SubTxn ")
                    SQL.Append(", ISNULL(pt.Trans_Qty, 0) as RunningBalQty ")
                    SQL.Append("FROM PMT_Tmp pt ")
                    SQL.Append("left join Item i on pt.Item_Code = i.Item_Code ")
                    SQL.Append("WHERE pt.trans_key = " & TxnCriteria.intRevTxnNo.ToString() & " ")

            End Select

            ' The connection has to be open before either Fill. Both Fills reuse the same adapter
            ' and connection and only swap CommandText.
            objDBSetting.OpenDB()


            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = objDBSetting.DBConnection
            da.SelectCommand.CommandText = SQL.ToString

            da.Fill(ds, "Txn")

            'Retrieve Serial No
            If sqlTraceItemSerialNo.ToString.Trim <> String.Empty Then
                da.SelectCommand.CommandText = sqlTraceItemSerialNo.ToString
                da.Fill(ds, "touchmi")
            End If

            ' There is no Finally, so the Catch repeats these cleanup steps to make sure the
            ' connection is closed on both paths.
            da.Dispose()

            objDBSetting.CloseDB()

            SQL = Nothing

        Catch ex As Exception
            ' The exception is dropped, and the caller can't tell a failed query from an empty
            ' result. Whatever tables were filled before the failure stay in the returned DataSet.
            da.Dispose()
            objDBSetting.CloseDB()
            SQL = Nothing

        End Try

        Return ds


    End Function

    ''' <summary>
    ''' Same pattern and column shape as GetTransactionDetail, but only the "CAP" type is handled
    ''' and no serial table is filled. Unlike "PIN", Trans_Qty is not negated here, so 5 staged
    ''' units give Txn_SaleQty 5.
    ''' </summary>
    Public Function GetTransactionDetailConvertToPurchasePayment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim SQL As StringBuilder = Nothing
        Dim msg As String

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            SQL = New StringBuilder
            msg = String.Empty

            Select Case TxnCriteria.strType
                Case "CAP"
                    SQL.Append("SELECT ct.Trans_No AS Txn_No,ct.Trans_Date AS Txn_Date,'Purchase Credit Note' AS Txn_Description")
                    SQL.Append(", '' as Txn_BatchNo, '' as Txn_ExpiredDate, 0 as Txn_CostPerUnit, 0 as Txn_PurchaseQty, ct.Trans_Qty as Txn_SaleQty, ct.Item_Code as Item_Code ")
                    SQL.Append(", i.Item_Code + '-' + i.Description as Txn_Desc, i.Item_Type as Txn_Type, ct.Trans_Unit as txn_unit, ct.Trans_Date as created_date, ct.Trans_No as trans_No ")
                    SQL.Append(", 0 as PriceLevel, 0 as SubTxn ")
                    SQL.Append(", ISNULL(ct.Trans_Qty, 0) as RunningBalQty ")
                    SQL.Append("FROM CAP_tmp ct ")
                    SQL.Append("left join Item i on ct.Item_Code = i.Item_Code ")
                    SQL.Append("WHERE ct.trans_key = " & TxnCriteria.intRevTxnNo & " ")

            End Select

            objDBSetting.OpenDB()


            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = objDBSetting.DBConnection
            da.SelectCommand.CommandText = SQL.ToString

            da.Fill(ds, "Txn")
            da.Dispose()

            objDBSetting.CloseDB()

            SQL = Nothing

        Catch ex As Exception
            da.Dispose()
            objDBSetting.CloseDB()
            SQL = Nothing

        End Try

        Return ds


    End Function
    ''' <summary>
    ''' Returns False when the first ChildItemQty found (through the item links of goods returns
    ''' whose ledger key maps to the GRN number in the current company) converts to a value above 0.
    ''' Otherwise it returns True.
    ''' </summary>
    Public Function IsNonInventoryOverReturn(ByVal GRNNO As String, ByVal ItemCode As String, ByVal ReturnQty As Double, ByVal CompanyID As Integer) As Boolean
        Dim Flag As Boolean = False
        Try
            Dim obj As Object
            Using cmd As New SqlCommand
                objDBSetting.OpenDB()
                cmd.Connection = objDBSetting.DBConnection

                ' A blank GRNNO leaves CommandText empty. ExecuteScalar then throws an
                ' InvalidOperationException, which this handler does not catch, so it reaches the
                ' caller after Finally closes the connection.
                If Not GRNNO.Trim = String.Empty Then
                    cmd.CommandText = "SELECT DT.ChildItemQty AS ChildItemQty FROM Item_Link AS IL INNER JOIN GRTN_Dtl AS DT ON IL.Child_Item = DT.Item_Code INNER JOIN GRTN_Hdr AS HD ON DT.GRTN_Key = HD.GRTN_Key WHERE HD.LEDGER_KEY IN (SELECT GRNKEY FROM TAX_INVOICE_HDR WHERE GRN_NO = " & modGlobal.objGlobal.SQLStr(GRNNO) & " AND COMPANY_ID = " & modGlobal.objGlobal.intCompanyID & ")"
                End If

                cmd.Parameters.Add("@ReturnQty", SqlDbType.Float).Value = ReturnQty
                ' ExecuteScalar gives the first column of the first row, or Nothing when there are
                ' no rows. CInt(Nothing) is 0, so no match returns True. CInt rounds, so 0.4
                ' becomes 0 (True) and 3 gives False. A NULL value raises an InvalidCastException
                ' that is not caught here.
                obj = cmd.ExecuteScalar()

                If CInt(obj) > 0 Then
                    Flag = False
                Else
                    Flag = True
                End If

            End Using
        Catch sqlExp As SqlException
            ' On a database error the user sees the message and the method returns the starting
            ' False.
            MsgBox(sqlExp.Message)
        Finally
            objDBSetting.CloseDB()
        End Try
        Return Flag
    End Function
    ''' <summary>
    ''' Counts the trace rows linked to any SerialNo row with this serial text in the current
    ''' company. A count of 1 or more returns False, and 0 returns True. COUNT always yields one
    ''' row, so obj is never Nothing.
    ''' </summary>
    Public Function IsSerialNoOverReturn(ByVal GRNNO As String, ByVal SerialNo As String, ByVal ReturnQty As Double, ByVal CompanyId As Integer) As Boolean
        Dim Flag As Boolean = False
        Try
            Dim obj As Object
            Using cmd As New SqlCommand
                objDBSetting.OpenDB()
                cmd.Connection = objDBSetting.DBConnection
                cmd.CommandText = "SELECT COUNT(TraceItemSN_Key) FROM TraceItem_SerialNo WHERE SerialNo_key IN (SELECT SerialNo_key FROM SerialNo WHERE SerialNo = " & modGlobal.objGlobal.SQLStr(SerialNo) & " AND Company_id = " & modGlobal.objGlobal.intCompanyID & ")"
                cmd.Parameters.Add("@ReturnQty", SqlDbType.Float).Value = ReturnQty
                obj = cmd.ExecuteScalar()

                If CInt(obj) > 0 Then
                    Flag = False
                Else
                    Flag = True
                End If

            End Using
        Catch sqlExp As SqlException
            MsgBox(sqlExp.Message)
        Finally
            objDBSetting.CloseDB()
        End Try
        Return Flag
    End Function
    ''' <summary>
    ''' Handles only "GRT". It merges goods-return staging lines with purchase staging lines for the
    ''' same trans_key into "Txn". Goods-return quantities are negated and purchase quantities are
    ''' not, so 4 units give -4 and 4 respectively.
    ''' </summary>
    Public Function GetTransactionDetailConvertToGoodsReturn(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim SQL As StringBuilder = Nothing
        Dim sqlTraceItemSerialNo As StringBuilder = Nothing
        Dim msg As String

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            SQL = New StringBuilder
            sqlTraceItemSerialNo = New StringBuilder
            msg = String.Empty

            Select Case TxnCriteria.strType
                Case "GRT"
                    SQL.Append("SELECT gr_tmp.Trans_No AS Txn_No,gr_tmp.Trans_Date AS Txn_Date,'Goods Return Invoice' AS Txn_Description")
                    SQL.Append(", gr_tmp.Batch_No as Txn_BatchNo, gr_tmp.Expiry_Date as Txn_ExpiredDate, 0 as Txn_CostPerUnit, 0 as Txn_PurchaseQty, ISNULL(gr_tmp.Trans_Qty, 0)*-1 as Txn_SaleQty, gr_tmp.Item_Code as Item_Code ")
                    SQL.Append(", i.Item_Code + '-' + i.Description as Txn_Desc, i.Item_Type as Txn_Type, gr_tmp.Trans_Unit as txn_unit, gr_tmp.Trans_Date as created_date, gr_tmp.Trans_No AS trans_No ")
                    ' SubTxn carries the row's TraceItem_Key, so the serial rows in "touchmi" can
                    ' be joined back to the line they belong to.
                    SQL.Append(", 0 AS PriceLevel, gr_tmp.TraceItem_Key as SubTxn ")
                    SQL.Append(", ISNULL(gr_tmp.Trans_Qty, 0)*-1 as RunningBalQty ")
                    SQL.Append("FROM GRTN_tmp gr_tmp ")
                    SQL.Append("LEFT JOIN Item i on gr_tmp.Item_Code = i.Item_Code ")
                    SQL.Append("WHERE gr_tmp.trans_key = " & TxnCriteria.intRevTxnNo & " ")

                    ' UNION ALL needs both SELECTs to keep the same column count and compatible
                    ' types in the same order. Any column change must be made in both halves.
                    SQL.Append("UNION ALL ")

                    SQL.Append("SELECT pmt.Trans_No AS Txn_No,pmt.Trans_Date AS Txn_Date,'Purchase Credit Note' AS Txn_Description")
                    SQL.Append(", pmt.Batch_No as Txn_BatchNo, pmt.Expiry_Date as Txn_ExpiredDate, 0 as Txn_CostPerUnit, 0 as Txn_PurchaseQty, ISNULL(pmt.Trans_Qty, 0) as Txn_SaleQty, pmt.Item_Code as Item_Code ")
                    SQL.Append(", i.Item_Code + '-' + i.Description as Txn_Desc, i.Item_Type as Txn_Type, pmt.Trans_Unit as txn_unit, pmt.Trans_Date as created_date, pmt.Trans_No AS trans_No ")
                    SQL.Append(", 0 AS PriceLevel, pmt.TraceItem_Key as SubTxn ")
                    SQL.Append(", ISNULL(pmt.Trans_Qty, 0) as RunningBalQty ")
                    SQL.Append("FROM PMT_tmp pmt ")
                    SQL.Append("LEFT JOIN Item i on pmt.Item_Code = i.Item_Code ")
                    SQL.Append("WHERE pmt.trans_key = " & TxnCriteria.intRevTxnNo & " ")

                    ' Here IN is used, so several trace keys per transaction are allowed. A key
                    ' present in both staging tables returns its serial rows twice.
                    sqlTraceItemSerialNo.Append("SELECT tiSN.TraceItem_Key, tiSN.SerialNo_Key, tiSN.TraceItem_Qty ")
                    sqlTraceItemSerialNo.Append("FROM TraceItem_SerialNo_TMP tiSN ")
                    sqlTraceItemSerialNo.Append("WHERE tiSN.TraceItem_Key IN ")
                    sqlTraceItemSerialNo.Append("(SELECT tmp.TraceItem_Key FROM GRTN_tmp tmp ")
                    sqlTraceItemSerialNo.Append("WHERE trans_key = " & TxnCriteria.intRevTxnNo & ") ")

                    sqlTraceItemSerialNo.Append("UNION ALL ")

                    sqlTraceItemSerialNo.Append("SELECT ti.TraceItem_Key, ti.SerialNo_Key, ti.TraceItem_Qty ")
                    sqlTraceItemSerialNo.Append("FROM TraceItem_SerialNo_TMP ti ")
                    sqlTraceItemSerialNo.Append("WHERE ti.TraceItem_Key IN ")
                    sqlTraceItemSerialNo.Append("(SELECT pmt.TraceItem_Key FROM PMT_tmp pmt ")
                    sqlTraceItemSerialNo.Append("WHERE trans_key = " & TxnCriteria.intRevTxnNo & ")")

            End Select

            objDBSetting.OpenDB()


            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = objDBSetting.DBConnection
            da.SelectCommand.CommandText = SQL.ToString

            da.Fill(ds, "Txn")

            'Retrieve Serial No
            da.SelectCommand.CommandText = sqlTraceItemSerialNo.ToString
            da.Fill(ds, "touchmi")

            da.Dispose()

            objDBSetting.CloseDB()

            SQL = Nothing

        Catch ex As Exception
            da.Dispose()
            objDBSetting.CloseDB()
            SQL = Nothing

        End Try

        Return ds


    End Function

#End Region

End Class

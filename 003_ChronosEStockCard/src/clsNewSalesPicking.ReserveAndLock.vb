' Releases reserved stock for a sales transaction and checks whether a serial has enough free
' stock to lock, always on a connection the caller supplies. UpdateReserveQtyAndUnlockInventory
' maps the transaction number through SalesOrderNo_TO_GroupDocNo to its group documents. It then
' reads each document's non-void stock lines and has clsStockRelease build an update for every
' line that has a serial number, running each update at once. IsStockAvailableToLock reads one
' StockBalance row and compares on-hand less reserved quantity with the amount requested. Neither
' method throws: both show any error in a message box and return False.
Option Strict Off
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports System.Text

Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Returns True when no group document matches, when documents have no open lines, and after
    ''' all releases have run. It returns False only when an exception is caught.
    ''' </summary>
    Public Function UpdateReserveQtyAndUnlockInventory(ByRef sqlconn As SqlClient.SqlConnection, ByVal TxnNo As String, ByVal CompanyID As Integer) As Boolean
        Dim sqldata As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim ds_doc As New DataSet
        Dim sb As New Text.StringBuilder
        Dim sqlcmd As New SqlClient.SqlCommand
        Dim RtnResult As Boolean = True

        Try
            ' One command object serves the document lookup and every line query. Parameters are
            ' added once and only their values change per query.
            sqlcmd.Parameters.Add("@cid", SqlDbType.Int)
            sqlcmd.Parameters.Add("@item_code", SqlDbType.NVarChar, MAX_LEN_CODE)
            sqlcmd.Parameters.Add("@serial_no", SqlDbType.NVarChar, MAX_LEN_CODE)
            sqlcmd.Parameters.Add("@storage_bin", SqlDbType.NVarChar, MAX_LEN_CODE)
            sqlcmd.Parameters.Add("@doc_no", SqlDbType.NVarChar, MAX_LEN_CODE)
            sqlcmd.Parameters("@item_code").Value = DBNull.Value
            sqlcmd.Parameters("@serial_no").Value = DBNull.Value
            sqlcmd.Parameters("@storage_bin").Value = DBNull.Value
            sqlcmd.Parameters("@cid").Value = CompanyID
            sqlcmd.Parameters("@doc_no").Value = ReplaceSQLChar(TxnNo)
            ' Mapping rows are matched to Document by GroupDocNo, so one transaction can yield
            ' several documents, each processed in turn below.
            sqlcmd.CommandText = "SELECT * FROM Document WHERE GroupDocNo IN (SELECT Doc_KeyValue from SalesOrderNo_TO_GroupDocNo WHERE Doc_No = @doc_no AND Doc_KeyValue <> '') ;"
            sqldata.SelectCommand = sqlcmd
            sqlcmd.Connection = sqlconn
            sqldata.Fill(ds_doc, "ds_doc")
            If ds_doc.Tables.Contains("ds_doc") = True AndAlso ds_doc.Tables("ds_doc").Rows.Count > 0 Then
                For Each dr As DataRow In ds_doc.Tables("ds_doc").Rows
                    ' @serial_no carries the document's DocNo here, not a serial number. The line
                    ' query filters LineStockTx.Doc_No with it.
                    sqlcmd.Parameters("@serial_no").Value = dr("DocNo").ToString
                    sb = New StringBuilder
                    sb.Append("SELECT LineStockTx.Line_ItemCode,LineStockTx.Line_SerialNo,LineStockTx.Line_StorageBin,LineStockTx.Line_BalQty," & _
                                "LineStockTx.Line_BalValue FROM LineStockTx WHERE LineStockTx.Doc_No = @serial_no AND LineStockTx.Line_VoidStatus = 0 " & _
                                "AND LineStockTx.Company_ID=@cid ")
                    sb.Append(";")
                    sqlcmd.CommandText = sb.ToString
                    sqlcmd.Connection = sqlconn
                    sqldata.SelectCommand = sqlcmd
                    ds = New DataSet
                    sqldata.Fill(ds, "ds")
                    sqldata.Dispose()

                    sb = New StringBuilder
                    ' A document without open lines is skipped without affecting the result, so
                    ' later documents are still released.
                    If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count <= 0 Then
                        RtnResult = True
                        Continue For
                    End If
                    Dim objStockRelease As New clsStockRelease
                    For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                        ' Lines with no serial number are not released. CDbl on Line_BalQty throws
                        ' on a null value, which ends the whole run in the Catch below.
                        If ds.Tables(0).Rows(i)("Line_SerialNo").ToString <> String.Empty Then
                            Dim cmdRelease As SqlClient.SqlCommand = objStockRelease.SqlCommand_UpdStockAndInvenotyReserveQty(sqlconn, ds.Tables(0).Rows(i)("Line_ItemCode").ToString, ds.Tables(0).Rows(i)("Line_SerialNo").ToString, ds.Tables(0).Rows(i)("Line_StorageBin").ToString, CDbl(ds.Tables(0).Rows(i)("Line_BalQty")), CompanyID, False, TxnNo)
                            ' Each update runs at once on sqlconn and no transaction is opened
                            ' here, so an exception part-way leaves the earlier updates applied.
                            ' sqlcmd keeps the lookup text and @cid for the next document.
                            cmdRelease.ExecuteNonQuery()
                        End If
                    Next
                Next
            End If


            ds_doc = Nothing
            ds = Nothing

            GoTo exit_function
        Catch ex As Exception
            ' The error is shown here instead of being raised, so callers see only False and
            ' cannot tell which document failed.
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ds = Nothing
            sb = Nothing
            sqldata.Dispose()
            RtnResult = False
            GoTo exit_function
        End Try
' Both labels return RtnResult, so the label a GoTo targets does not change the result.
exit_function:
        Return RtnResult
success_exit_function:
        Return RtnResult
    End Function

    ''' <summary>
    ''' Returns True only when a StockBalance row exists for the company and serial and its free
    ''' quantity covers Lock_Qty.
    ''' </summary>
    Public Function IsStockAvailableToLock(ByRef sqlconn As SqlClient.SqlConnection, ByVal company_id As Integer, ByVal Serial_No As String, ByVal Lock_Qty As Double) As Boolean
        Dim sqldata As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim RtnResult As Boolean = False
        Dim sb As New Text.StringBuilder
        Try
            sb.Append("SELECT TOP 1 StockBalance.QtyOnHand AS QtyOnHand " & _
                      " ,StockBalance.RRReservedQty AS RRReservedQty FROM StockBalance " & _
                      " WHERE StockBalance.Company_ID=@cid AND StockBalance.Serial_No=@serial_no;")

            sqldata.SelectCommand = New SqlClient.SqlCommand
            sqldata.SelectCommand.Connection = sqlconn
            sqldata.SelectCommand.CommandText = sb.ToString
            sqldata.SelectCommand.Parameters.Add("@cid", SqlDbType.Int).Value = company_id
            sqldata.SelectCommand.Parameters.Add("@serial_no", SqlDbType.NVarChar).Value = If(Serial_No, String.Empty)
            sqldata.Fill(ds, "ds")
            sqldata.Dispose()
            sb = Nothing

            ' No balance row for the serial counts as not available to lock.
            If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                RtnResult = False
                GoTo exit_function
            End If

            ' For example, QtyOnHand 10 and RRReservedQty 3.5 give 6.5. Rounding to g_DecimalPlace
            ' keeps floating-point remainders from deciding the comparison below.
            Dim stockBalSerial_No_Balance As Double = Math.Round(CDbl(ds.Tables(0).Rows(0)("QtyOnHand")) - CDbl(ds.Tables(0).Rows(0)("RRReservedQty")), g_DecimalPlace)
            ' Equal quantities pass: with 6.5 free, a Lock_Qty of 6.5 returns True and 7 returns
            ' False.
            If stockBalSerial_No_Balance < Lock_Qty Then
                RtnResult = False
                GoTo exit_function
            End If

            RtnResult = True

            GoTo success_exit_function
        Catch ex As Exception
            ' A failed query also returns False, the same answer as insufficient stock.
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sqldata.Dispose()
            RtnResult = False
            sb = Nothing
            ds = Nothing
            GoTo success_exit_function
        End Try

success_exit_function:
        Return RtnResult
exit_function:
        Return RtnResult
    End Function

End Class

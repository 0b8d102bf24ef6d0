' Applies a confirmed delivery against stored balances through two routines that share no state
' beyond the class connection setting. One walks the open delivery-order detail lines of a sales
' order revision and spreads each line's BalDoQty across matching open detail rows, lowering
' SOBalance and closing the matching StockCard_Sales rows. The other spreads a delivered quantity,
' converted by an item UOM factor, across the sales order detail lines of one item, raising DOQty
' and lowering BalDOQty line by line. Both reuse a single SqlCommand and clear its parameters
' before every statement, and both stop at the first update whose row count they reject.
#Region "Imports"
Imports System.Data.SqlClient

#End Region

Partial Public Class clsNewSalesDeliveryOrder
    ''' <summary>
    ''' Connection source for UpdateBalToDeliveryUsingSerialNo only; that method never opens it, so
    ''' its update statements need the caller to have it open already.
    ''' </summary>
    Private mDBsetting As DBsetting

#Region "Update Balance Qty when Confirm"

    ''' <summary>
    ''' Update Balance Qty according to _ConfirmInfo.intRevTxnNo
    ''' </summary>
    Public Function UpdateBalToDeliveryUsingSerialNo(ByRef _ConfirmInfo As ConfirmInfo) As Boolean


        ' Starts True; it stays True for an empty sales order number and is set False only on the
        ' NotOK path.
        Dim bytResult As Boolean
        Dim cmd As New SqlClient.SqlCommand
        Dim ds As New DataSet
        Dim da As New SqlClient.SqlDataAdapter
        da.SelectCommand = cmd
        bytResult = True
        Try
            ' A blank or missing sono is not an error: nothing is touched and the method reports
            ' success.
            If _ConfirmInfo.sono Is Nothing OrElse _ConfirmInfo.sono.Trim() = String.Empty Then
                bytResult = True
                Return bytResult
            End If
            cmd.Connection = mDBsetting.DBConnection
            ' Selects the open (Status=0) detail lines of the sales order for the given revision;
            ' each line's BalDoQty is the amount to distribute.
            cmd.CommandText = "select * from SalesDeliveryOrderDetails where SONo=@SONo and RevTxnNo=" + _ConfirmInfo.intRevTxnNo.ToString + " and Status=0"
            cmd.Parameters.Clear()
            cmd.Parameters.Add("@SONo", SqlDbType.NVarChar).Value = _ConfirmInfo.sono
            da.Fill(ds, "SalesDeliveryOrderDetails")

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each sdod As DataRow In ds.Tables(0).Rows
                        If (sdod.RowState <> DataRowState.Deleted) Then
                            ' Remaining amount for this line; it is shared by all stock card rows
                            ' and inner detail rows below and only shrinks, so once it reaches
                            ' zero no further rows are updated for this line.
                            Dim dblInputNewBalQty As Double = GetDouble(sdod("BalDoQty"))
                            Dim sds As New DataSet
                            ' Open stock card rows for the same ComCode in the company; each is
                            ' paired with every inner detail row, and the WHERE clause of the
                            ' update (ID, DOTxnNo, BatchNo) decides which pairs really match.
                            cmd.CommandText = "select * from StockCard_Sales where ComCode=@ComCode and CompanyID=" & _ConfirmInfo.intCompanyID & " and Status=0"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add("@ComCode", SqlDbType.NVarChar).Value = sdod("ComCode").ToString
                            da.Fill(sds, "StockCard_Sales")

                            If sds.Tables.Count > 0 Then
                                If sds.Tables(0).Rows.Count > 0 Then
                                    For Each sd As DataRow In sds.Tables(0).Rows
                                        If (sd.RowState <> DataRowState.Deleted) Then
                                            ' Re-reads open detail rows with this ComCode and the
                                            ' outer line's TxnNo, so the outer line can meet
                                            ' itself here as well.
                                            cmd.CommandText = "select * from SalesDeliveryOrderDetails where ComCode=@ComCode and TxnNo=@TxnNo and Status=0"
                                            cmd.Parameters.Clear()
                                            cmd.Parameters.Add("@ComCode", SqlDbType.NVarChar).Value = sd("ComCode").ToString
                                            cmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = sdod("TxnNo").ToString
                                            Dim dods As New DataSet
                                            da.Fill(dods, "SalesDeliveryOrderDetails")

                                            If dods.Tables.Count > 0 Then
                                                If dods.Tables(0).Rows.Count > 0 Then
                                                    For Each dod As DataRow In dods.Tables(0).Rows
                                                        ' Rows with no positive balance are skipped, and
                                                        ' nothing more happens once the remaining amount is
                                                        ' used up.
                                                        If dod.RowState <> DataRowState.Deleted AndAlso GetDouble(dod("BalDoQty")) > 0 AndAlso dblInputNewBalQty > 0 Then
                                                            Dim dblSOBalUpdate As Double = 0


                                                            'Check if SO value more than SO Blance value
                                                            If System.Math.Round(dblInputNewBalQty - GetDouble(dod("BalDoQty")), g_DecimalPlace) > 0 Then
                                                                ' Example: remaining 10, row BalDoQty 4: the
                                                                ' difference 6 is above zero, so 4 is taken and 6
                                                                ' remain for the next row.
                                                                dblSOBalUpdate = GetDouble(dod("BalDoQty"))
                                                                dblInputNewBalQty = dblInputNewBalQty - dblSOBalUpdate 'because now SO balance become Zero so need to minus to get new Balance
                                                            ElseIf System.Math.Round((dblInputNewBalQty - GetDouble(dod("BalDoQty"))), g_DecimalPlace) = 0 Then
                                                                ' Differences are rounded to g_DecimalPlace decimals before
                                                                ' comparing, so float noise cannot move an exact
                                                                ' match into the greater or smaller branch.
                                                                dblSOBalUpdate = GetDouble(dod("BalDoQty"))
                                                                dblInputNewBalQty = 0
                                                            ElseIf System.Math.Round((dblInputNewBalQty - GetDouble(dod("BalDoQty"))), g_DecimalPlace) < 0 Then
                                                                ' Example: remaining 3, row BalDoQty 5: the
                                                                ' difference is -2, so only 3 is taken and the
                                                                ' remaining amount becomes zero.
                                                                dblSOBalUpdate = dblInputNewBalQty
                                                                dblInputNewBalQty = 0
                                                            End If

                                                            ' Closes the stock card row and subtracts the taken
                                                            ' amount from its SOBalance; the match requires the
                                                            ' stock card row to carry this detail row's TxnNo
                                                            ' and BatchNo.
                                                            cmd.CommandText = "update StockCard_Sales set Status=1 , SOBalance=SOBalance-@SOBal where ID=@StockCardSalesID and DOTxnNo=@DOTxnNo and BatchNo=@BatchNo"
                                                            cmd.Parameters.Clear()
                                                            cmd.Parameters.Add("@SOBal", SqlDbType.Float).Value = dblSOBalUpdate
                                                            cmd.Parameters.Add("@StockCardSalesID", SqlDbType.BigInt).Value = sd("ID")
                                                            cmd.Parameters.Add("@DOTxnNo", SqlDbType.BigInt).Value = dod("TxnNo")
                                                            cmd.Parameters.Add("@BatchNo", SqlDbType.NVarChar).Value = dod("BatchNo")
                                                            Dim intResult As Integer = cmd.ExecuteNonQuery()
                                                            ' Exactly one row must change; zero (no stock card
                                                            ' row matching this pair) or more than one aborts
                                                            ' through NotOK, and updates already made in this
                                                            ' call are not undone here.
                                                            If intResult <> 1 Then
                                                                GoTo NotOK
                                                            End If
                                                        End If
                                                    Next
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
            ' Normal completion returns here, so the NotOK block runs only after the jump.
            Return True
        Catch ex As Exception
            ' Any exception, such as a closed connection at ExecuteNonQuery, yields False without
            ' a message.
            Return False
        Finally

        End Try
NotOK:
        ' Reached only through the GoTo; shows a modal message before returning False.
        MsgBox("Update Balance Qty to StockIn Error!")

        bytResult = False
        Return bytResult

    End Function

#End Region

#Region "Update Delivery Qty to Sales Order"

    ''' <summary>
    ''' Distributes Qty, given in UOM, over the sales order detail lines of ItemID in SONO,
    ''' converting to each line's BaseUOM through Item_UOM_lookup. With OpenConnection True it opens
    ''' and closes dbset itself; with False the caller must supply an open connection. Returns False
    ''' on a SqlException or a rejected update; other exceptions propagate.
    ''' </summary>
    Public Function UpdateDeliveryQtyToSalesOrder(ByRef dbset As DBsetting, ByRef _ConfirmInfo As ConfirmInfo, ByVal ItemID As Integer, ByVal UOM As String, ByVal Qty As Double, ByVal CompanyID As Integer, ByVal SONO As String, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim gen_result As Boolean = True
        Try
            Dim cmd As New SqlClient.SqlCommand
            Dim da As New SqlClient.SqlDataAdapter
            da.SelectCommand = cmd
            If OpenConnection = True Then dbset.OpenDB()
            cmd.Connection = dbset.DBConnection

            cmd.CommandText = "select * from Salesorder_Details where TxnNo =@SONO" _
                                & " and CompanyID=" & CompanyID _
                                & " and ItemID=" & ItemID
            cmd.Parameters.Clear()
            ' A Nothing SONO is sent as an empty string rather than NULL.
            cmd.Parameters.Add("@SONO", SqlDbType.NVarChar).Value = If(SONO, String.Empty)

            Dim ds As New DataSet
            da.Fill(ds)

            If ds.Tables.Count <> 0 Then
                If ds.Tables(0).Rows.Count > 0 Then

                    ' Remaining quantity in the delivered UOM, carried from line to line in the
                    ' order the rows come back.
                    Dim DOQty As Double = Qty

                    For Each dr As DataRow In ds.Tables(0).Rows
                        If dr.RowState <> DataRowState.Deleted Then


                            ' Stays 1 when no conversion row exists or it is NULL, so UOM is then
                            ' treated as the line's base unit.
                            Dim dblFactor As Double = 1
                            Dim strStatement As String = "select ConvFactor from Item_UOM_lookup where ItemID= " & ItemID & " and UOM=@BaseUOM and ConvUOM=@ConvUOM"
                            cmd.CommandText = strStatement
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add("@BaseUOM", SqlDbType.NVarChar).Value = dr("BaseUOM").ToString
                            cmd.Parameters.Add("@ConvUOM", SqlDbType.NVarChar).Value = If(UOM, String.Empty)


                            Dim rs As Object = cmd.ExecuteScalar()
                            If rs IsNot Nothing Then
                                If Convert.IsDBNull(rs) = False Then
                                    dblFactor = CDbl(rs)
                                End If
                            End If

                            Dim dblAffectBalance As Double = 0
                            ' Compares in base units with exact equality and no rounding, unlike
                            ' the first method, so the middle branch is taken only on an exact
                            ' match.
                            If GetDouble(dr("DOQty")) + DOQty / dblFactor > GetDouble(dr("Qty")) Then
                                ' Over-delivery only fills the line up to BalDOQty,
                                ' and the remainder stays in DOQty for the next line.
                                dblAffectBalance = GetDouble(dr("BalDOQty"))
                                ' Example: Qty 24 with factor 12 gives 2 base units; a line with
                                ' Qty 1, DOQty 0 and BalDOQty 1 takes 1, leaving 24 - 1*12 = 12
                                ' for the next line.
                                DOQty = DOQty - CDbl(dblAffectBalance) * dblFactor

                            ElseIf GetDouble(dr("DOQty")) + DOQty / dblFactor = GetDouble(dr("Qty")) Then
                                dblAffectBalance = GetDouble(dr("BalDOQty"))
                                DOQty = 0

                            ElseIf GetDouble(dr("DOQty")) + DOQty / dblFactor < GetDouble(dr("Qty")) Then
                                ' Example continued: next line with Qty 3 and DOQty 0: 0 + 12/12 =
                                ' 1 < 3, so it takes 1 and the remainder becomes 0.
                                dblAffectBalance = DOQty / dblFactor
                                DOQty = DOQty - (dblAffectBalance * dblFactor)

                            End If

                            Dim intResult As Integer = 0

                            ' Status is written back with the row's own value, so in effect this
                            ' statement only adds the taken amount to DOQty.
                            cmd.CommandText = "update Salesorder_Details set Status= @Status, DOQty=DOQty+@DOQty  where ID=@ID"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add("@ID", SqlDbType.BigInt).Value = dr("ID")
                            cmd.Parameters.Add("@DOQty", SqlDbType.Float).Value = dblAffectBalance
                            cmd.Parameters.AddWithValue("@Status", dr("Status"))
                            cmd.Parameters.Add("@Qty", SqlDbType.Float).Value = dblAffectBalance
                            cmd.Parameters.Add("@ItemID", SqlDbType.Int).Value = dr("ItemID")
                            cmd.Parameters.Add("@PartNo", SqlDbType.NVarChar).Value = dr("PartNo")
                            cmd.Parameters.Add("@UOM", SqlDbType.NVarChar).Value = UOM
                            cmd.Parameters.Add("@convfactor", SqlDbType.Float).Value = dblFactor
                            cmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = CompanyID
                            cmd.Parameters.Add("@UserID", SqlDbType.NVarChar).Value = _ConfirmInfo.UserID

                            intResult = cmd.ExecuteNonQuery()

                            ' Only -1 counts as failure here; an update that matches no row
                            ' returns 0 and the loop carries on.
                            If intResult = -1 Then
                                gen_result = False
                                GoTo end_line
                            End If

                            ' The balance is lowered in a second statement by the same amount, so
                            ' DOQty and BalDOQty move together for each line.
                            cmd.CommandText = "update Salesorder_Details set  BalDOQty=BalDOQty-@Qty  where ID=@SalesOrderDetailsID"
                            cmd.Parameters.Clear()
                            cmd.Parameters.Add("@Qty", SqlDbType.Float).Value = dblAffectBalance
                            cmd.Parameters.Add("@SalesOrderDetailsID", SqlDbType.Int).Value = dr("ID")
                            cmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = dr("TxnNo")
                            intResult = cmd.ExecuteNonQuery()

                            ' Unlike the first update, this one must change exactly one row or the
                            ' method stops with False.
                            If Not intResult = 1 Then
                                gen_result = False
                                GoTo end_line
                            End If

                        End If
                    Next

                End If
            End If

        Catch sqlex As SqlClient.SqlException
            ' Only SqlException is caught and shown in a message box; the Finally still closes a
            ' connection this method opened.
            MsgBox(sqlex.Message)
            gen_result = False
        Finally
            ' Also runs when a GoTo leaves the Try or an exception propagates, so a connection
            ' this method opened is closed on every exit path.
            If OpenConnection = True Then dbset.CloseDB()
        End Try
' Reached both on normal completion and after a rejected update, with the Finally already done.
end_line:
        Return gen_result
    End Function

#End Region
End Class

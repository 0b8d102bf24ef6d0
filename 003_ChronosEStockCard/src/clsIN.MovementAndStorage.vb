' Records stock-in movements for a serial number and keeps the item's average cost and storage
' rows in step with them. UpdateSrMovementTable reads the serial's current price from [IN] and the
' item's stock level from IC, then writes one InLog row built as an INSERT ... SELECT over [IN].
' When GenSerial is false it then calls CalculateAverageCost, which recomputes the IC averages and
' stamps them back onto InLog and IN_Container_Txn. UpdateStorageTable separately marks or creates
' the SR row for the serial. Every statement runs on the connection held in the DBsetting passed
' in.
Imports System.Text
Imports System.Data.SqlClient
Imports Chronos.EStockCard.Extensions

Partial Public Class clsIN

    ''' <summary>
    ''' Returns 0 when logging is disabled or the log insert and cost update have run, and -1 when
    ''' the insert's ExecuteNonQuery reports -1. The InLog column list and the SELECT values are
    ''' built in two parallel builders, so every column appended to strInsertBuilder must get
    ''' exactly one value appended to strValuesBuilder in the same order.
    ''' </summary>
    Public Function UpdateSrMovementTable(ByRef UpdateInfo As INConfirmInfo, ByVal dbSet As DBsetting) As Integer

        Dim strSQLBuilder As New StringBuilder
        Dim strInsertBuilder As StringBuilder
        Dim strValuesBuilder As StringBuilder
        Dim strGodtSerialInDoBuilder As StringBuilder
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim currPrice, balQty As Double
        Dim iCounter As Integer
        Dim returnValue As Integer
        Dim PRICE As Double

        strInsertBuilder = New StringBuilder
        strValuesBuilder = New StringBuilder

        ' Skipping here leaves InLog and the IC averages untouched.
        If UpdateInfo.DisableSrLog = True Then
            Return 0
        End If

        command.Connection = dbSet.DBConnection
        command.CommandType = CommandType.Text
        command.CommandText = "SELECT PRICE FROM [IN] WHERE SERIALNO = " & SQLs(UpdateInfo.strSerialNo) & _
                              " AND COMPANYID = " & UpdateInfo.intCompanyID & " "
        ' With no matching [IN] row, Read finds nothing and currPrice falls back to 0.
        dr = command.ExecuteReader
        Try
        dr.Read()

        If dr.HasRows = True Then
            currPrice = dr.GetDouble(0)
        Else
            currPrice = 0
        End If

        Finally
        ' Only one reader can be open on the connection at a time, so it is closed before the next
        ' query on the same command.
        dr.Close()
        End Try


        ' The stock level read here is later passed to CalculateAverageCost as the balance
        ' quantity.
        command.CommandText = "SELECT Stocklevel FROM IC WHERE ITEMCODE = " & SQLs(UpdateInfo.strItemCode) & _
                              " AND COMPANYID = " & UpdateInfo.intCompanyID & " "

        dr = command.ExecuteReader
        dr.Read()

        If dr.HasRows = True Then
            balQty = dr.GetDouble(0)
        Else
            balQty = 0
        End If

        ' Must be closed before the INSERT reuses the command.
        dr.Close()


        strInsertBuilder.Append("insert into InLog")
        strInsertBuilder.Append("(TxnNo, SeqNo, TxnType, SERIALNO, ItemCode,uom, Qty, LocationCode, Created, Createdby, currPrice, avgPrice, Modified, CompanyID, PRICE")

        ' The values are a SELECT run against [IN], so the insert adds one InLog row per [IN] row
        ' matching the serial and company, and none if there is no such row.
        strValuesBuilder.Append("select " & UpdateInfo.intTxnNo & "," & UpdateInfo.intSeqNo & "," & SQLs(UpdateInfo.strTxnType) & "," & SQLs(UpdateInfo.strSerialNo))
        strValuesBuilder.Append("," & SQLs(UpdateInfo.strItemCode) & "," & SQLs(UpdateInfo.strItemUOM) & ",")
        strValuesBuilder.Append(UpdateInfo.dblStoreQty)
        strValuesBuilder.Append("," & SQLs(UpdateInfo.strLocationCode) & ",getdate()," & SQLs(UpdateInfo.strUser) & ",")
        strValuesBuilder.Append(currPrice & "," & balQty & ", getdate(), " & UpdateInfo.intCompanyID & ", ")
        ' PRICE is taken from the first price found among the serial's container transactions.
        strValuesBuilder.Append("(SELECT TOP 1 isnull(PRICE, 0) FROM (SELECT PRICE FROM IN_CONTAINER_TXN WHERE SERIALNO = [IN].SERIALNO AND CompanyID = [IN].CompanyID")

        If UpdateInfo.GenSerial = False Then
            ' Only without GenSerial are TEMP_CONTAINER prices added to the candidates.
            strValuesBuilder.Append(" UNION ALL SELECT Isnull(Price, 0) FROM [TEMP_CONTAINER] WHERE SerialNo = [IN].SerialNo AND CompanyID = [IN].CompanyID) AS P)")
        Else
            strValuesBuilder.Append(") AS P)")
        End If

        ' Get godt serial from condition
        strGodtSerialInDoBuilder = New StringBuilder
        iCounter = 0
        PRICE = 0

        Dim strColumnName As String
        Dim drAC As DataRow

        ' Only rows whose REFTYPEStr is 'IN' add columns in this pass, and each one's ReftYpe text
        ' is used directly as the InLog column name.
        If Not (UpdateInfo.dsAddInfo Is Nothing) AndAlso UpdateInfo.dsAddInfo.Tables.Count > 0 Then

            For Each drAC In UpdateInfo.dsAddInfo.Tables(0).Select("REFTYPEStr = 'IN'")

                strColumnName = drAC.Item("ReftYpe").ToString
                Select Case strColumnName
                    Case "BinNo"
                        ' A blank refvalue makes BinNo fall back to Oldvalue, and BinDesc is then
                        ' looked up in BIN for that bin and company.
                        If drAC.Item("refvalue").ToString.Trim.Equals("") Then
                            strInsertBuilder.Append(",[BinNo]")
                            strValuesBuilder.Append("," & SQLs(drAC.Item("Oldvalue").ToString) & "")
                            strInsertBuilder.Append(",[BinDesc]")
                            strValuesBuilder.Append(",(SELECT TOP 1 BinDesc FROM BIN WHERE BinNo = " & SQLs(drAC.Item("Oldvalue").ToString) & " AND CompanyID = " & UpdateInfo.intCompanyID & ")")
                        Else
                            strInsertBuilder.Append("," & drAC.Item("ReftYpe").ToString)
                            strValuesBuilder.Append("," & SQLs(drAC.Item("refvalue").ToString) & "")
                        End If

                    Case "GoodsType"
                        strInsertBuilder.Append("," & drAC.Item("ReftYpe").ToString)
                        ' GoodsType is stored as a flag: "Y" in any case gives 1, anything else
                        ' gives 0.
                        If drAC.Item("refvalue").ToString.ToUpper = "Y" Then
                            strValuesBuilder.Append(",1")
                        Else
                            strValuesBuilder.Append(",0")
                        End If

                    Case "JOBNO"

                        ' A JOBNO of "-1" takes refQty as the unit price for the average-cost
                        ' update, and PRICE stays 0 otherwise.
                        If Common.GetString(drAC.Item("refvalue")) = "-1" Then
                            PRICE = Common.GetDouble(drAC.Item("refQty"))
                        End If

                        strInsertBuilder.Append("," & drAC.Item("ReftYpe").ToString)
                        strValuesBuilder.Append("," & SQLs(drAC.Item("refvalue").ToString) & "")

                    Case "MFGDATE"
                        ' A refvalue that is not a date adds neither column nor value, so the two
                        ' builders stay aligned.
                        If IsDate(drAC.Item("refvalue")) = True Then
                            strInsertBuilder.Append("," & drAC.Item("ReftYpe").ToString)
                            strValuesBuilder.Append(",'" & Format(CDate(drAC.Item("refvalue")), gc_ShortDateFormat) & "'")
                        End If

                End Select

                ' Every 'IN' row, whatever its ReftYpe, adds a GODT test, and the tests are joined
                ' with OR.
                If iCounter <> 0 Then
                    strGodtSerialInDoBuilder.Append(" or ")
                End If

                strGodtSerialInDoBuilder.Append(" GODT = " & SQLs(drAC.Item("Oldvalue").ToString) & " ")

                iCounter = iCounter + 1
            Next

        End If


        ' Second pass: rows whose GODT equals any Oldvalue collected above and whose SerialNo is
        ' blank add their ReftYpe and refvalue as further columns.
        If Not (UpdateInfo.dsAddInfo Is Nothing) AndAlso UpdateInfo.dsAddInfo.Tables.Count > 0 Then
            Dim strGodtSerialWhere As String = String.Empty

            If strGodtSerialInDoBuilder.ToString.Trim <> String.Empty Then
                strGodtSerialWhere = "(" & strGodtSerialInDoBuilder.ToString & ") and ISNULL(SerialNo,'') = '' "
            Else
                ' With no 'IN' rows the filter is only the blank-SerialNo test, so every such row
                ' is added.
                strGodtSerialWhere = "ISNULL(SerialNo,'') = '' "
            End If

            Dim drSerial As DataRow

            For Each drSerial In UpdateInfo.dsAddInfo.Tables(0).Select(strGodtSerialWhere)

                strInsertBuilder.Append("," & drSerial.Item("ReftYpe").ToString)
                strValuesBuilder.Append("," & SQLs(drSerial.Item("refvalue").ToString) & "")

            Next

        Else

            'legacy code
            strInsertBuilder.Append(", NewSerialNo")
            ' Without additional info, NewSerialNo is written as NULL.
            strValuesBuilder.Append(", null")
        End If

        strInsertBuilder.Append(") ")
        ' This FROM clause gives the inner [IN].SERIALNO and [IN].CompanyID references their row.
        strValuesBuilder.Append(" FROM [IN] where COMPANYID = " & UpdateInfo.intCompanyID & " AND [SerialNo] = " & SQLs(UpdateInfo.strSerialNo) & " ")

        strSQLBuilder.Append(strInsertBuilder.ToString & strValuesBuilder.ToString)

        If strSQLBuilder.ToString.Trim <> String.Empty Then

            command.CommandText = strSQLBuilder.ToString

            returnValue = command.ExecuteNonQuery

            If returnValue = -1 Then
                Return -1
            End If

        End If

        If UpdateInfo.GenSerial = False Then
            ' Passes the stock level as the balance, the stored quantity as the incoming quantity,
            ' no outgoing quantity, and the JOBNO price.
            CalculateAverageCost(dbSet.DBConnection, UpdateInfo.intTxnNo, UpdateInfo.intSeqNo, UpdateInfo.strItemCode, UpdateInfo.strItemUOM, balQty, UpdateInfo.dblStoreQty, 0, PRICE)
        End If

        Return 0

    End Function

    ''' <summary>
    ''' Counts the digits in the integer part of the amount, and gives 1 when that part is 0. For
    ''' example, 123.7 becomes 123, and log10(123.99) + 1 ≈ 3.09 truncates to 3. For 9, log10(9.99)
    ''' + 1 ≈ 1.9996 gives 1.
    ''' </summary>
    Private Shared Function AveCostDecimalPlaceFormula(ByVal VarAmount As Double) As Int64

        VarAmount = Int(Math.Abs(VarAmount))

        If VarAmount > 0 Then
            ' The +0.99 and the tiny excess over 1 keep exact powers of ten from truncating one
            ' digit short. For 10, log10(10.99) + 1 ≈ 2.04 gives 2.
            AveCostDecimalPlaceFormula = CLng(Int(Math.Log(VarAmount + 0.99) / Math.Log(10) + 1.000000000000001))
        Else
            AveCostDecimalPlaceFormula = 1
        End If

    End Function

    ''' <summary>
    ''' BalanceQty is treated as already including InQty. The stock value before the movement is
    ''' avgCost × (BalanceQty − InQty), and InQty × Price is added to it. Example: avgCost 10,
    ''' BalanceQty 15, InQty 5, Price 12 gives 100 + 60 = 160 total value and 160 / 15 ≈ 10.667 new
    ''' average cost.
    ''' </summary>
    Public Shared Function CalculateAverageCost(ByVal Conn As SqlConnection, ByVal txnNo As Integer, ByVal SeqNo As Long, ByVal Itemcode As String, ByVal UOM As String, ByVal BalanceQty As Double, ByVal InQty As Double, ByVal OutQty As Double, ByVal Price As Double) As Boolean
        Dim cmd As SqlCommand
        Dim TotalOldQty, avgCost, totalOldCost As Double
        Dim inCost, avgPrice, totalOutCost As Double
        Dim InItemCost As Double
        Dim ReturnValue As Boolean = False
        Dim AveDecimal As Integer
        Dim results As Integer
        Dim strSQL As String = String.Empty

        cmd = New SqlCommand
        cmd.Connection = Conn
        cmd.CommandTimeout = TIMEOUT_VALUE

        cmd.CommandText = "SELECT isnull(AVGCOS, 0) FROM IC WHERE ITEMCODE = " & SQLs(Itemcode) & " AND UOM = " & SQLs(UOM) & " "
        ' With AveDecimal fixed at 1, the divisions below leave their values unchanged.
        AveDecimal = 1

        ' An item with no IC row for this code and UOM gets an average cost of 0.
        avgCost = Common.GetDouble(cmd.ExecuteScalar)


        TotalOldQty = avgCost * (BalanceQty - InQty) / AveDecimal
        inCost = InQty * Price
        totalOldCost = (TotalOldQty + inCost) / AveDecimal
        totalOutCost = OutQty * avgCost / AveDecimal
        avgPrice = (totalOldCost - totalOutCost) / AveDecimal

        ' Negative results are clamped to 0 so a large outgoing cost never stores a negative
        ' price.
        If avgPrice < 0 Then
            avgPrice = 0
        End If

        InItemCost = avgCost

        ' When nothing comes in, or the balance is 0, the old average is kept, which also avoids
        ' dividing by zero.
        If InQty = 0 Then
            InItemCost = avgCost
        ElseIf BalanceQty = 0 Then
            InItemCost = avgCost
        Else
            InItemCost = (totalOldCost) / BalanceQty
        End If

        cmd.CommandText = "SELECT COUNT(*) FROM IC WHERE ITEMCODE = " & SQLs(Itemcode) & " AND UOM = " & SQLs(UOM) & " "

        ' Creates the IC row when this item and UOM have none, and otherwise updates it. Either
        ' way AvgCos receives the new unit cost and AvgPrice the total stock value.
        If CInt(cmd.ExecuteScalar) = 0 Then
            cmd.CommandText = "INSERT INTO IC (ItemCode, uom, AvgCos, Modified, ModifiedBy, AvgPrice, CreatedBy) VALUES(" & _
                              SQLs(Itemcode) & "," & SQLs(UOM) & "," & Utils.FrDBLToInvariantString(InItemCost) & ",getdate(),'0'," & Utils.FrDBLToInvariantString(totalOldCost) & ",'0')"
        Else
            cmd.CommandText = "UPDATE IC SET AvgCos = " & Utils.FrDBLToInvariantString(InItemCost) & _
                               ", Modified = getdate(), ModifiedBy = " & "'0', " & _
                               "AvgPrice = " & Utils.FrDBLToInvariantString(totalOldCost) & _
                               " WHERE ItemCode = " & SQLs(Itemcode) & " AND UOM = " & SQLs(UOM) & " "
        End If

        results = cmd.ExecuteNonQuery

        If results = -1 Then
            ReturnValue = False
        Else
            ReturnValue = True
        End If

        ' Stamps the figures onto the log row for this transaction and sequence number.
        cmd.CommandText = "UPDATE InLog SET InBalAvgCos = " & Utils.FrDBLToInvariantString(InItemCost) & _
                          ",InBalPrice = " & Utils.FrDBLToInvariantString(totalOldCost) & _
                          ",OutCost = " & Utils.FrDBLToInvariantString(totalOutCost) & _
                          ", NewAvgPrice = " & Utils.FrDBLToInvariantString(avgPrice) & _
                          " WHERE txnNo = " & txnNo.ToString & " AND SeqNo = " & SeqNo.ToString & " "

        results = cmd.ExecuteNonQuery

        If results = -1 Then
            ReturnValue = False
        Else
            ReturnValue = True
        End If


        ' Every container transaction for this item, UOM and company receives the new average
        ' cost.
        cmd.CommandText = "UPDATE IN_Container_Txn SET InBalAvgCos = " & Utils.FrDBLToInvariantString(InItemCost) & _
                         "  WHERE Itemcode = " & SQLs(Itemcode).ToUpper & " and UOM = " & SQLs(UOM).ToUpper & " and CompanyID = " & CompanyId & " "

        results = cmd.ExecuteNonQuery

        If results = -1 Then
            ReturnValue = False
        Else
            ReturnValue = True
        End If

        ' Each result check overwrites ReturnValue, so the returned value comes from the
        ' IN_Container_Txn update alone.
        Return ReturnValue

    End Function

    ''' <summary>
    ''' Returns -1 when ExecuteNonQuery reports -1, and 0 otherwise.
    ''' </summary>
    Public Function UpdateStorageTable(ByRef UpdateInfo As INConfirmInfo, ByVal dbSet As DBsetting) As Integer
        Dim strSQLBuilder As New StringBuilder
        Dim command As New SqlCommand
        Dim dr As SqlDataReader
        Dim results As Integer

        command.Connection = dbSet.DBConnection
        command.CommandType = CommandType.Text

        command.CommandText = "SELECT * FROM SR WHERE serialno = " & SQLs(UpdateInfo.strSerialNo) & " "

        dr = command.ExecuteReader
        dr.Read()

        ' An existing SR row for the serial gets this sequence number and the current time as its
        ' stock-in.
        If dr.HasRows = True Then
            strSQLBuilder.Append("UPDATE SR SET " & "STOCKINNO = " & UpdateInfo.intSeqNo & ",STOCKINDATE = GETDATE()" & " WHERE serialno = " & SQLs(UpdateInfo.strSerialNo) & " ")
        Else
            strSQLBuilder.Append("INSERT INTO SR ")
            strSQLBuilder.Append("(SERIALNO, STOCKINDATE, STOCKINNO, LOCATIONCODE) SELECT " & SQLs(UpdateInfo.strSerialNo))
            strSQLBuilder.Append(", getdate(), " & UpdateInfo.intSeqNo & "," & SQLs(UpdateInfo.strLocationCode) & " ")
            ' The new row is inserted only if no SR row already uses this location code. Otherwise
            ' nothing is inserted, and the method still returns 0 unless the count is -1.
            strSQLBuilder.Append(" WHERE " & SQLs(UpdateInfo.strLocationCode) & " NOT IN (SELECT locationCode from sr)")
        End If

        ' Closed before ExecuteNonQuery reuses the same connection.
        dr.Close()

        If strSQLBuilder.ToString.Trim <> String.Empty Then
            command.CommandText = strSQLBuilder.ToString
            results = command.ExecuteNonQuery

            If results = -1 Then
                Return -1
            End If
        End If

        Return 0

    End Function

End Class

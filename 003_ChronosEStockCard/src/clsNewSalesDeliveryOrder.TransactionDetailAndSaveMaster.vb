' Builds the detail rows used when a sales delivery order is converted to an invoice, reads
' delivery order detail for display, and saves the delivery order header.
' GetTransactionDetailConvertToInvoice reads the DeliveryOrder rows for one number and revision
' and asks clsNewSalesOrder for the converted detail of each row. When there are no such rows, it
' falls back to Picking rows handed to clsNewSalesPicking, and all results are merged into a table
' laid out by clsNewSalesInvoice.FillSalesInvoiceDetailScheme. Both readers open and close the
' shared cDBsetting connection around each query. SaveMaster works on a connection the caller has
' already opened and writes the numbers it draws from sequences back into _MasterTable.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewSalesDeliveryOrder
    ''' <summary>
    ''' Connection holder that both readers open and close around every Fill. It is also passed to
    ''' the clsNewSalesOrder and clsNewSalesPicking objects created during conversion.
    ''' </summary>
    Private cDBsetting As DBsetting

    ''' <summary>
    ''' Returns a DataSet whose first table holds invoice detail rows for the delivery order named
    ''' by TxnCriteria.strDoNo and intRevTxnNo. Only the SalesDeliveryOrder type is handled, and any
    ''' other strType returns the empty DataSet created below. The table is named tbSIDtl when its
    ''' rows come through sales orders or pickings, but vwDtl when no Picking rows exist.
    ''' </summary>
    Public Function GetTransactionDetailConvertToInvoice(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim daDO As SqlDataAdapter = Nothing
        Dim dsDO As DataSet = Nothing
        Dim SQLStmt As StringBuilder = Nothing
        Dim strSQLCmd As String

        Try
            daDO = New SqlDataAdapter
            dsDO = New DataSet
            SQLStmt = New StringBuilder
            strSQLCmd = String.Empty

            Select Case TxnCriteria.strType
                Case clsConstant.ScreenModule.SalesDeliveryOrder
                    '20100726
                    Dim cmdDO As New SqlCommand
                    cDBsetting.OpenDB()
                    Dim objRet As New DataSet
                    cmdDO.Connection = cDBsetting.DBConnection
                    cmdDO.CommandText = "SELECT Table1.* FROM DeliveryOrder AS Table1 WHERE ((Table1.strDONO=@strDONO) AND (Table1.intRevTxnNo=" & TxnCriteria.intRevTxnNo & ")) "
                    ' A Nothing document number is sent as an empty string, so the parameter
                    ' always carries a value and the query just finds no rows.
                    cmdDO.Parameters.AddWithValue("@strDONO", If(TxnCriteria.strDoNo, String.Empty))
                    daDO.SelectCommand = cmdDO
                    daDO.Fill(objRet, "tbDoMst")
                    cDBsetting.CloseDB()
                    If objRet Is Nothing Then Return New DataSet
                    If objRet.Tables.Contains("tbDoMst") = False Then Return New DataSet

                    Dim cloneDS As New DataSet
                    Dim objNewSalesInvoice As clsNewSalesOrder
                    Dim TempDS As DataSet
                    ' The empty target table gets the invoice detail columns first, so the
                    ' ImportRow calls below copy only the columns whose names match that layout.
                    Call clsNewSalesInvoice.FillSalesInvoiceDetailScheme(cloneDS)
                    ' Tables(0) is tbDoMst, the only table filled above. Any DeliveryOrder row for
                    ' this number and revision means the detail comes from the linked sales
                    ' orders. No rows means the same number is tried as a picking number instead.
                    If objRet.Tables(0).Rows.Count > 0 Then
                        For Each drDO As DataRow In objRet.Tables("tbDoMst").Rows
                            If drDO.RowState = DataRowState.Deleted Then Continue For
                            Dim objSOTxnCrit As New clsNewSalesOrder.GetTxnCriteria
                            objSOTxnCrit.strType = clsConstant.ScreenModule.SalesOrder
                            ' Each master row points at its sales order through strSONo and
                            ' intSORevTxnNo. Integer.Parse throws on an empty or non-numeric
                            ' revision, and that exception reaches the Catch and is rethrown.
                            ' Example: two master rows naming sales order revisions 5 and 6 give
                            ' two separate lookups, whose rows are appended one after the other.
                            objSOTxnCrit.strSoNoNo = drDO("strSONo").ToString.Trim
                            objSOTxnCrit.intRevTxnNo = Integer.Parse(drDO("intSORevTxnNo").ToString)
                            objNewSalesInvoice = New clsNewSalesOrder(cDBsetting)
                            TempDS = objNewSalesInvoice.GetTransactionDetailConvertToInvoice(objSOTxnCrit)
                            If Not TempDS Is Nothing AndAlso TempDS.Tables.Count > 0 AndAlso TempDS.Tables(0).Rows.Count > 0 Then
                                For Each r As DataRow In TempDS.Tables(0).Rows
                                    If r.RowState = DataRowState.Deleted Then Continue For
                                    cloneDS.Tables(0).ImportRow(r)
                                Next
                            End If
                        Next
                        ' Renaming the table to tbSIDtl lets callers find it by that name. Copy
                        ' returns a DataSet that is independent of cloneDS.
                        If cloneDS.Tables.Count > 0 Then cloneDS.Tables(0).TableName = "tbSIDtl"
                        dsDO = cloneDS.Copy()
                    Else
                        objRet = Nothing
                        objRet = New DataSet
                        cDBsetting.OpenDB()
                        cmdDO.Connection = cDBsetting.DBConnection
                        cmdDO.CommandText = "SELECT Table1.* FROM Picking AS Table1 WHERE ((Table1.strPickingNo=@strDONO) AND (Table1.intRevTxnNo=" & TxnCriteria.intRevTxnNo & ")) "
                        ' cmdDO still carries @strDONO from the first query, and adding the same
                        ' name twice makes the command fail, so the list is cleared before the
                        ' parameter is added again.
                        cmdDO.Parameters.Clear()
                        cmdDO.Parameters.AddWithValue("@strDONO", If(TxnCriteria.strDoNo, String.Empty))
                        daDO.SelectCommand = cmdDO
                        daDO.Fill(objRet, "tbDoMst")
                        cDBsetting.CloseDB()
                        If objRet Is Nothing Then Return New DataSet
                        If objRet.Tables.Contains("tbDoMst") = False Then Return New DataSet

                        Dim cloneDS2 As DataSet
                        Dim objSalesPicking As clsNewSalesPicking
                        Dim TempDS2 As DataSet

                        cloneDS2 = Nothing
                        cloneDS2 = New DataSet
                        Call clsNewSalesInvoice.FillSalesInvoiceDetailScheme(cloneDS2)
                        If objRet.Tables(0).Rows.Count > 0 Then
                            For Each drPick As DataRow In objRet.Tables("tbDoMst").Rows
                                If drPick.RowState = DataRowState.Deleted Then Continue For
                                Dim objSOTxnCrit As New clsNewSalesPicking.GetTxnCriteria
                                ' Each picking row is converted by clsNewSalesPicking under the
                                ' DeliveryOrder type, keyed by picking number, sales order number
                                ' and the picking's own revision.
                                objSOTxnCrit.strType = clsConstant.ScreenModule.DeliveryOrder
                                objSOTxnCrit.strPickingNo = drPick("strPickingNo").ToString.Trim
                                objSOTxnCrit.strSONO = GetString(drPick("strSONO"))
                                objSOTxnCrit.intRevTxnNo = Integer.Parse(drPick("intRevTxnNo").ToString)
                                objSalesPicking = New clsNewSalesPicking(cDBsetting)
                                TempDS2 = objSalesPicking.GetTransactionDetailConvertToInvoice(objSOTxnCrit)
                                If Not TempDS2 Is Nothing AndAlso TempDS2.Tables.Count > 0 AndAlso TempDS2.Tables(0).Rows.Count > 0 Then
                                    For Each r As DataRow In TempDS2.Tables(0).Rows
                                        If r.RowState = DataRowState.Deleted Then Continue For
                                        cloneDS2.Tables(0).ImportRow(r)
                                    Next
                                End If
                            Next
                            '20110415
                            SQLStmt.Append("SELECT 'P' as SI_DO_PickingType, tbSODtl.strItemCode, tbSILoc.strLocation, tbSILoc_0.strLoco AS strToLoco, tbSILoc.intQty AS CurrentIQty, ")
                            ' Adds DeliveryOrderDtl rows flagged 'P', each joined to its DO
                            ' movements in ItemLocationTxn. intPickQty is the largest
                            ' Picking.intPickQty for the same number and revision, or 0 when there
                            ' is none. intInvRowCnt counts rows within each item, so an item moved
                            ' from two locations gets 1 and 2.
                            SQLStmt.Append("COALESCE ((SELECT MAX(Picking.intPickQty) FROM Picking WHERE (Picking.strPickingNo = tbSODtl.strDONO) AND (Picking.intRevTxnNo = tbSODtl.intRevTxnNo)), 0) AS intPickQty, ")
                            SQLStmt.Append("tbSILoc.strBatchNo, 0 AS dblAllocInvQty, 1 AS intInvCnt, ")
                            SQLStmt.Append("ROW_NUMBER() OVER (PARTITION BY tbSODtl.strItemCode ORDER BY tbSILoc.strItemCode) AS intInvRowCnt, tbSODtl.intRevTxnNo ")
                            SQLStmt.Append("FROM DeliveryOrderDtl AS tbSODtl LEFT OUTER JOIN ")
                            SQLStmt.Append("(SELECT strTxnNo, strItemCode, strLocation, intQty, strLoco, strBatchNo FROM ItemLocationTxn WHERE (strTxnType = N'DO')) AS tbSILoc ")
                            SQLStmt.Append("ON tbSODtl.strDONO = tbSILoc.strTxnNo AND tbSODtl.strItemCode = tbSILoc.strItemCode ")
                            SQLStmt.Append("LEFT JOIN (SELECT strTxnNo, strItemCode, strLocation, strBatchNo, strLoco, intQty FROM ItemLocationTxn WHERE (strTxnType = 'DO')) AS tbSILoc_0 ")
                            ' This second ItemLocationTxn join matches the same transaction, item,
                            ' location and batch, with a null batch compared as empty. It supplies
                            ' strLoco as strToLoco.
                            SQLStmt.Append("ON tbSODtl.strDONO = tbSILoc_0.strTxnNo AND tbSODtl.strItemCode = tbSILoc_0.strItemCode AND tbSILoc.strLocation = tbSILoc_0.strLocation AND ISNULL(tbSILoc.strBatchNo, '') = ISNULL(tbSILoc_0.strBatchNo, '') ")
                            ' Rows are selected by revision number alone and sorted by item and
                            ' then location.
                            SQLStmt.Append("WHERE (tbSODtl.intRevTxnNo = " & TxnCriteria.intRevTxnNo & ") ORDER BY tbSILoc.strItemCode, tbSODtl.strItemCode, tbSILoc.strLocation")

                            cDBsetting.OpenDB()
                            daDO.SelectCommand = New SqlCommand()
                            daDO.SelectCommand.Connection = cDBsetting.DBConnection
                            daDO.SelectCommand.CommandText = SQLStmt.ToString
                            Dim dsDtl As New DataSet
                            Call daDO.Fill(dsDtl, "vwDtl")
                            cDBsetting.CloseDB()
                            ' Fill always leaves a vwDtl table, so Tables(0) exists even when the
                            ' query returns no rows. These DO detail rows are appended after the
                            ' picking rows in the same target table.
                            For Each r As DataRow In dsDtl.Tables(0).Rows
                                cloneDS2.Tables(0).ImportRow(r)
                            Next
                            If cloneDS2.Tables.Count > 0 Then cloneDS2.Tables(0).TableName = "tbSIDtl"
                            dsDO = cloneDS2.Copy()
                        Else
                            '20110415
                            SQLStmt.Append("SELECT 'P' as SI_DO_PickingType, tbSODtl.strItemCode, tbSILoc.strLocation, tbSILoc_0.strLoco AS strToLoco, tbSILoc.intQty AS CurrentIQty, ")
                            ' No Picking rows exist for this number. The same DO detail query
                            ' therefore fills dsDO directly, without sorting, and the table keeps
                            ' the name vwDtl rather than tbSIDtl.
                            SQLStmt.Append("COALESCE ((SELECT MAX(Picking.intPickQty) FROM Picking ")
                            SQLStmt.Append("WHERE (Picking.strPickingNo = tbSODtl.strDONO) AND (Picking.intRevTxnNo = tbSODtl.intRevTxnNo)), 0) AS intPickQty, ")
                            SQLStmt.Append("tbSILoc.strBatchNo, 0 AS dblAllocInvQty, 1 AS intInvCnt, ")
                            SQLStmt.Append("ROW_NUMBER() OVER (PARTITION BY tbSODtl.strItemCode ORDER BY tbSILoc.strItemCode) AS intInvRowCnt, tbSODtl.intRevTxnNo ")
                            SQLStmt.Append("FROM DeliveryOrderDtl AS tbSODtl LEFT OUTER JOIN ")
                            SQLStmt.Append("(SELECT strTxnNo, strItemCode, strLocation, intQty, strLoco, strBatchNo FROM ItemLocationTxn WHERE (strTxnType = N'DO')) AS tbSILoc ")
                            SQLStmt.Append("ON tbSODtl.strDONO = tbSILoc.strTxnNo AND tbSODtl.strItemCode = tbSILoc.strItemCode ")
                            SQLStmt.Append("LEFT JOIN (SELECT strTxnNo, strItemCode, strLocation, strBatchNo, strLoco, intQty FROM ItemLocationTxn WHERE (strTxnType = 'DO')) AS tbSILoc_0 ")
                            SQLStmt.Append("ON tbSODtl.strDONO = tbSILoc_0.strTxnNo AND tbSODtl.strItemCode = tbSILoc_0.strItemCode AND tbSILoc.strLocation = tbSILoc_0.strLocation AND ISNULL(tbSILoc.strBatchNo, '') = ISNULL(tbSILoc_0.strBatchNo, '') ")
                            SQLStmt.Append("WHERE tbSODtl.intRevTxnNo = " & TxnCriteria.intRevTxnNo & "")

                            cDBsetting.OpenDB()
                            daDO.SelectCommand = New SqlCommand()
                            daDO.SelectCommand.Connection = cDBsetting.DBConnection
                            daDO.SelectCommand.CommandText = SQLStmt.ToString
                            Call daDO.Fill(dsDO, "vwDtl")
                            daDO.Dispose()
                            cDBsetting.CloseDB()
                            SQLStmt = Nothing
                        End If

                    End If

            End Select

        Catch ex As Exception
            ' The adapter and connection are released and the failure is passed on to the caller.
            daDO.Dispose()
            cDBsetting.CloseDB()
            SQLStmt = Nothing
            Throw
        End Try
        ' dsDO is still the empty DataSet from the start when strType is anything other than
        ' SalesDeliveryOrder.
        Return dsDO
    End Function

    ''' <summary>
    ''' Returns detail rows flagged 'F' in table DtlView for one revision. The SalesDeliveryOrder
    ''' type reads DeliveryOrder rows whose strType is 'NoPicking', and the DeliveryOrder type reads
    ''' DeliveryOrderDtl with its DO movements. Exceptions are not rethrown here, so the caller gets
    ''' whatever dsGetDetail holds, which may be an empty DataSet.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim daGetDetail As SqlDataAdapter = Nothing
        Dim dsGetDetail As DataSet = Nothing
        Dim SQLStmt As StringBuilder = Nothing
        Dim strSQLCmd As String

        Try
            daGetDetail = New SqlDataAdapter
            dsGetDetail = New DataSet
            SQLStmt = New StringBuilder
            strSQLCmd = String.Empty


            Select Case TxnCriteria.strType
                Case clsConstant.ScreenModule.SalesDeliveryOrder
                    '20110415
                    SQLStmt.Append("SELECT 'F' as SI_DO_PickingType, Table1.strItemCode, Table1.strLocation, Table1.strToLoco, Table1.intQty AS intCurrentIQty, Table1.intQty AS intInvQty, ")
                    ' Both intCurrentIQty and intInvQty are taken from intQty, and intInvRowCnt
                    ' restarts at 1 for each item code.
                    SQLStmt.Append("Table1.strBatchNo, Table1.dblAllocQty AS dblAllocInvQty, 1 AS intInvCnt, ROW_NUMBER() OVER (PARTITION BY Table1.strItemCode ORDER BY Table1.strItemCode) AS intInvRowCnt ")
                    SQLStmt.Append("FROM DeliveryOrder AS Table1 LEFT OUTER JOIN DeliveryOrderDtl AS Table2 ON ")
                    SQLStmt.Append("Table1.strDoNo = Table2.strDONO AND Table1.intDoRevTxnNo = Table2.intRevTxnNo AND Table1.strItemCode = Table2.strItemCode ")
                    SQLStmt.Append("WHERE (Table1.strType = 'NoPicking') AND (Table1.intDoRevTxnNo = " & TxnCriteria.intRevTxnNo & ")")

                Case clsConstant.ScreenModule.DeliveryOrder
                    SQLStmt.Append("SELECT  'F' as SI_DO_PickingType ,DeliveryOrderDtl .strItemCode,ItemLocationTxn.strLocation,ItemLocationTxn.strLoco As strToLoco,ItemLocationTxn .intQty ")
                    ' Here intInvQty starts at 0 and intInvCnt is the text '1' rather than a
                    ' number. dblAllocInvQty comes from the DeliveryOrder row whose strPickingNo
                    ' equals the movement's transaction number.
                    SQLStmt.Append(" As intCurrentIQty,0 As intInvQty,ItemLocationTxn .strBatchNo, DeliveryOrder.dblAllocQty As dblAllocInvQty ,'1' As intInvCnt,ROW_NUMBER() over ")
                    SQLStmt.Append(" (partition by ItemLocationTxn .strItemCode ORDER By ItemLocationTxn .strItemCode) AS intInvRowCnt  from DeliveryOrderDtl ")
                    SQLStmt.Append(" Left join  ItemLocationTxn on DeliveryOrderDtl.strItemCode=ItemLocationTxn .strItemCode ")
                    SQLStmt.Append(" And DeliveryOrderDtl.strDONO=ItemLocationTxn.strTxnNo")
                    SQLStmt.Append(" And ItemLocationTxn.strTxnType ='DO'")
                    SQLStmt.Append(" Left join DeliveryOrder ON ItemLocationTxn .strTxnNo = DeliveryOrder.strPickingNo ")
                    SQLStmt.Append(" And ItemLocationTxn .strItemCode = DeliveryOrder.strItemCode")
                    SQLStmt.Append(" And ItemLocationTxn .strLocation = DeliveryOrder.strLocation")
                    ' Batches are compared with plain equality, so a movement with a null batch
                    ' finds no DeliveryOrder row and its dblAllocInvQty is null.
                    SQLStmt.Append(" And ItemLocationTxn .strBatchNo = DeliveryOrder.strBatchNo")
                    SQLStmt.Append(" where (DeliveryOrderDtl.intRevTxnNo=" & TxnCriteria.intRevTxnNo.ToString.Trim & ")")

            End Select

            ' When strType matches neither case, the command text stays empty and Fill fails. The
            ' Catch then leaves the empty DataSet to be returned.
            cDBsetting.OpenDB()
            daGetDetail.SelectCommand = New SqlCommand()
            daGetDetail.SelectCommand.Connection = cDBsetting.DBConnection
            daGetDetail.SelectCommand.CommandText = SQLStmt.ToString
            Call daGetDetail.Fill(dsGetDetail, "DtlView")
            daGetDetail.Dispose()
            cDBsetting.CloseDB()
            SQLStmt = Nothing

        Catch ex As Exception
            daGetDetail.Dispose()
            cDBsetting.CloseDB()
            SQLStmt = Nothing
        End Try
        Return dsGetDetail
    End Function


    ''' <summary>
    ''' Inserts or updates the header for _MasterTable on dbset's connection, which must already be
    ''' open because nothing here opens it. Only SqlException is caught, so any other exception
    ''' reaches the caller.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim blnCommit As Boolean = True
        Dim objRes As Object
        Dim cmd As SqlCommand
        Dim strSQL As StringBuilder
        Dim intRes As Integer

        Try
            strSQL = New StringBuilder
            cmd = New SqlCommand
            ' "UCT" means a number is still to be assigned. The new number is written back into
            ' _MasterTable, so a later call after a failed save keeps it instead of drawing another.
            If _MasterTable.strTxnNo.Trim = "UCT" Then
                '20101202 add new function to determine transaction number
                _MasterTable.strTxnNo = GetSeqByName(dbset.DBConnection, clsConstant.ScreenModule.SalesDeliveryOrder, _MasterTable.intCompanyID, Nothing)
                '20101119 --to check the "TxnDateFormat" is select in menu/DB
                Dim StrDate As String = String.Empty
                ' StrDate is filled only when gEnumTxnDate equals gTxnDateOption, by formatting
                ' today's date with gTxnDateFormat.
                If gEnumTxnDate.Equals(gTxnDateOption) Then
                    Dim tod As Date = Today
                    StrDate = tod.ToString(gTxnDateFormat)
                End If

                ' The number is built as prefix, Dash, sequence, then Dash and date. Example:
                ' prefix P, sequence S and date D are joined as P, Dash, S, Dash, D. With an empty
                ' prefix the number starts at S.
                Dim S1 As String = String.Empty
                If gTxnNoPrefix.Trim <> String.Empty Then
                    S1 = gTxnNoPrefix & clsConstant.Others.Dash
                End If
                S1 = S1 & _MasterTable.strTxnNo
                ' The date part is added whenever gEnumTxnDate is non-empty, which is a separate
                ' test from the one that filled StrDate.
                If gEnumTxnDate.Trim <> String.Empty Then S1 = S1 & clsConstant.Others.Dash & StrDate
                _MasterTable.strTxnNo = S1
            End If

            ' A revision of -1 is replaced by a number drawn from the RevisionNo sequence, which
            ' is stored back into _MasterTable like the transaction number.
            If _MasterTable.intRevTxnNo = -1 Then
                _MasterTable.intRevTxnNo = Integer.Parse(GetSeqByName(dbset.DBConnection, clsConstant.ScreenModule.RevisionNo, _MasterTable.intCompanyID, Nothing))
            End If

            cmd.Connection = dbset.DBConnection
            ' The header exists if a DeliveryOrder row has this number for this company. A count
            ' of 0 leads to an insert, and any other count leads to an update.
            cmd.CommandText = "SELECT COUNT(*) FROM DeliveryOrder WHERE strDONO='" & gEmu.EncodeString(_MasterTable.strTxnNo) & "' AND intCompanyID=" & _MasterTable.intCompanyID & " "
            objRes = cmd.ExecuteScalar

            If CInt(objRes) = 0 Then
                strSQL.Append("INSERT INTO DeliveryOrder(strDONO,intCompanyID,intRevTxnNo) ")
                strSQL.Append("VALUES ('" & gEmu.EncodeString(_MasterTable.strTxnNo) & "'")
                strSQL.Append("," & _MasterTable.intCompanyID & "")
                strSQL.Append("," & _MasterTable.intRevTxnNo & ")")
            Else
                ' An existing header only has its revision number replaced.
                strSQL.Append("UPDATE DeliveryOrder SET intRevTxnNo=" & _MasterTable.intRevTxnNo & " ")
                strSQL.Append("WHERE ((DeliveryOrder .strDONO)='" & gEmu.EncodeString(_MasterTable.strTxnNo) & "') AND ((DeliveryOrder .intCompanyID)=" & _MasterTable.intCompanyID & ")")
            End If
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = strSQL.ToString
            intRes = cmd.ExecuteNonQuery()

            ' ExecuteNonQuery returns the affected row count for INSERT and UPDATE, so an update
            ' that touches 0 rows still counts as success. Only -1 is treated as failure.
            If intRes = -1 Then
                blnCommit = False
                Exit Try
            End If

            blnCommit = True

        Catch sqlExp As SqlException
            ' A SqlException from the count or from the write becomes a False result, and its
            ' details are not passed on to the caller.
            blnCommit = False
        End Try

        Return blnCommit
    End Function

End Class

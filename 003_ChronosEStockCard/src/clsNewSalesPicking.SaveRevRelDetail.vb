' Writes a sales picking's reverse/release detail lines and its sales relation row through an open
' SqlConnection that the caller passes in. SaveRevRelDetail first calls
' UpdateReserveQtyAndUnlockInventory, deletes the stored detail rows for the revision, then
' inserts each line again, checking and updating stock reservations for lines that carry a serial
' number. SaveSalesRelations records a single link from the source document to this picking and
' then flags the conversion as done. Both read the three private fields, which must be filled
' before either is called. The ExecuteScalar overloads return one value, or Nothing when the query
' fails.
Imports System.Data.SqlClient

Partial Public Class clsNewSalesPicking

    ''' <summary>
    ''' Master record for the save: intRevTxnNo picks the detail rows to replace, strTxnNo goes to
    ''' the reservation calls and the relation row, and intCompanyID is written on every inserted
    ''' row. Left as Nothing, any save call fails with a NullReferenceException.
    ''' </summary>
    Private pSaveMasterTable As SalesPickingMasterTable
    ''' <summary>
    ''' Conversion source for SaveSalesRelations; its AlreadyConvert flag and To fields are changed
    ''' in place after a successful insert.
    ''' </summary>
    Private pSaveConvertToInfo As SalesModuleConvertToInfo
    ''' <summary>
    ''' Detail lines for SaveRevRelDetail. Each item is cast to SalesPickingRevRelDetailTable by the
    ''' For Each, so an item of another type raises InvalidCastException, which the SqlException
    ''' handler does not catch.
    ''' </summary>
    Private pSaveRevRelDetailLines As ArrayList

#Region "Save Records"
    ''' <summary>
    ''' Returns True only when every step succeeds. On any early False the delete and the rows
    ''' already inserted by this call have still been executed on the connection. Sample lines:
    ''' serial "" with reserve 5 gets only the first insert; serial "S1" with reserve 3 gets the
    ''' lock check, the second insert and a reserve update; serial "S1" with reserve 0 gets only the
    ''' second insert; serial "S1" with reserve -2 gets the lock check and the insert but no reserve
    ''' update.
    ''' </summary>
    Public Function SaveRevRelDetail(ByRef sqlconn As SqlClient.SqlConnection) As Boolean
        Dim _result As Boolean = True
        Try
            Dim iInsertSelectCount As Integer
            Dim _strBuilder As New Text.StringBuilder
            Dim _SqlCommand As New SqlCommand

            ' A revision number of -1 or an empty line list makes the method return False before
            ' anything is written.
            If Me.pSaveMasterTable.intRevTxnNo = -1 Or (pSaveRevRelDetailLines.Count = 0) Then
                _result = False
                Return _result
            End If

            If pSaveRevRelDetailLines.Count = 0 Then
                _result = False
                Return _result
            End If

            ' Runs before the old rows are deleted and before any line reserves stock, so the
            ' per-line reservations further down are applied after whatever this call changes for
            ' the transaction.
            If Not UpdateReserveQtyAndUnlockInventory(sqlconn, pSaveMasterTable.strTxnNo, pSaveMasterTable.intCompanyID) Then
                _result = False
                Return _result
            End If

            _SqlCommand.Connection = sqlconn
            ' Removes every existing detail row for this revision so the loop can insert the
            ' complete current set. This statement builds the number into the text, and the
            ' inserts below use parameters.
            _SqlCommand.CommandText = "DELETE FROM tblPickingRevRelDetail WHERE intRevTxnNo = " & pSaveMasterTable.intRevTxnNo & " "

            _SqlCommand.ExecuteNonQuery()

            ' The parameter collection is built once and reused for every line; each pass of the
            ' loop overwrites the values. Parameters are matched by name, so the column order of
            ' the two INSERT texts does not have to match the order here.
            _SqlCommand.Parameters.Add("@intIDX", SqlDbType.Int)
            _SqlCommand.Parameters.Add("@intRevTxnNo", SqlDbType.Int)
            _SqlCommand.Parameters.Add("@strSONO", SqlDbType.NVarChar, EIGHTY_STRING)
            ' @intStockID starts as DBNull, is reset for each row and is set by the lookup below.
            _SqlCommand.Parameters.Add("@intStockID", SqlDbType.Int).Value = DBNull.Value
            _SqlCommand.Parameters.Add("@strItemCode", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strItemDesc", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@MoreDesc", SqlDbType.NText)
            _SqlCommand.Parameters.Add("@dlbQty", SqlDbType.Float)
            _SqlCommand.Parameters.Add("@strUOM", SqlDbType.NVarChar)
            _SqlCommand.Parameters.Add("@strReserveCol1", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strReserveCol2", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strReserveCol3", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strReserveCol4", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strReserveCol5", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strReserveCol6", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@dtReserveCol7", SqlDbType.DateTime)
            _SqlCommand.Parameters.Add("@dtReserveCol8", SqlDbType.DateTime)
            _SqlCommand.Parameters.Add("@bReserveCol9", SqlDbType.Bit)
            _SqlCommand.Parameters.Add("@bReserveCol10", SqlDbType.Bit)
            _SqlCommand.Parameters.Add("@intCompanyID", SqlDbType.Int)
            _SqlCommand.Parameters.Add("@strSerialNo", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strLctCode", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strStockUOM", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@dbReserveQty", SqlDbType.Float)
            _SqlCommand.Parameters.Add("@dbActualQty", SqlDbType.Float)
            _SqlCommand.Parameters.Add("@strReleaseBy", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strLotNo", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strWoNo", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strBatchNo", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@dtExpiryDate", SqlDbType.DateTime)
            _SqlCommand.Parameters.Add("@dtProduceDate", SqlDbType.DateTime)
            _SqlCommand.Parameters.Add("@dbTotalPickQty", SqlDbType.Float)
            _SqlCommand.Parameters.Add("@strStockPack", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@strStockItemCode", SqlDbType.NVarChar, EIGHTY_STRING)
            _SqlCommand.Parameters.Add("@Ratio", SqlDbType.Float)
            _SqlCommand.Parameters.Add("@ItemType", SqlDbType.NVarChar, EIGHTY_STRING)


            ' CommandText is set again on every pass because the reserve update at the end of a
            ' pass replaces it with other SQL on the same command object.
            For Each _SalesPickingDtl As SalesPickingRevRelDetailTable In pSaveRevRelDetailLines

                ' This check compares the untrimmed serial with empty, while the insert choice
                ' below trims it. A serial made only of spaces therefore gets the lock check but
                ' the first insert. Any nonzero reserve quantity, negative included, is checked.
                If _SalesPickingDtl.strSerialNo <> String.Empty And _SalesPickingDtl.dbReserveQty <> 0 Then
                    If Not IsStockAvailableToLock(sqlconn, _SalesPickingDtl.intCompanyID, _SalesPickingDtl.strSerialNo, _SalesPickingDtl.dbReserveQty) Then
                        MessageBox.Show(My.Resources.Msg_PICK_LOCK_STOCK_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        _result = False
                        Return _result
                    End If
                End If

                ' The stock id lookup runs only for a non-blank strSONO. A DBNull or missing
                ' result leaves @intStockID as DBNull for this row.
                _SqlCommand.Parameters("@intStockID").Value = DBNull.Value
                If _SalesPickingDtl.strSONO.Trim <> String.Empty Then
                    Dim _stockid As Object
                    ' Matches the line's strSONO against the view's strSerialNo column and the
                    ' line's own company. The value is passed through strToSQL and built into the
                    ' query text.
                    _stockid = ExecuteScalar(sqlconn, "SELECT intStockID FROM vew_Stock WHERE strSerialNo = " & strToSQL(_SalesPickingDtl.strSONO) & " AND intCompanyID = " & _SalesPickingDtl.intCompanyID & " ")
                    ' ExecuteScalar gives Nothing when no row matches and DBNull when the column
                    ' is NULL, and ExecuteScalar in this class also gives Nothing when the query
                    ' fails. All of these leave the parameter as DBNull.
                    If _stockid IsNot Nothing AndAlso Not Convert.IsDBNull(_stockid) Then
                        _SqlCommand.Parameters("@intStockID").Value = CType(_stockid, Integer)
                    End If
                End If

                ' Lines without a serial use this text, which is the only one that writes
                ' intStockID, so the stock id looked up above reaches the table only for these
                ' lines.
                If _SalesPickingDtl.strSerialNo.Trim = String.Empty Then
                    _SqlCommand.CommandText = "INSERT INTO [tblPickingRevRelDetail]" & _
                                        "([intIDX]" & _
                                        ",[intRevTxnNo]" & _
                                        ",[strItemCode]" & _
                                        ",[strItemDesc]" & _
                                        ",[strSerialNo]" & _
                                        ",[dlbQty]" & _
                                        ",[strUOM]" & _
                                        ",[strSONO]" & _
                                        ",[dbTotalPickQty]" & _
                                        ",[strReserveCol1]" & _
                                        ",[strReserveCol2]" & _
                                        ",[strReserveCol3]" & _
                                        ",[strReserveCol4]" & _
                                        ",[strReserveCol5]" & _
                                        ",[strReserveCol6]" & _
                                        ",[dtReserveCol7]" & _
                                        ",[dtReserveCol8]" & _
                                        ",[bReserveCol9]" & _
                                        ",[bReserveCol10]" & _
                                        ",[intCompanyID]" & _
                                        ",[strStockItemCode]" & _
                                        ",[strLctCode]" & _
                                        ",[strStockUOM]" & _
                                        ",[dbReserveQty]" & _
                                        ",[dbActualQty]" & _
                                        ",[strReleaseBy]" & _
                                        ",[strLotNo]" & _
                                        ",[strWoNo]" & _
                                        ",[strBatchNo]" & _
                                        ",[strStockPack]" & _
                                        ",[Ratio]" & _
                                        ",[ItemType]" & _
                                        ",[MoreDesc]" & _
                                        ",[dtExpiryDate]" & _
                                        ",[dtProduceDate]" & _
                                        ",[intStockID])" & _
                                        "VALUES(@intIDX" & _
                                        ",@intRevTxnNo" & _
                                        ",@strItemCode" & _
                                        ",@strItemDesc" & _
                                        ",@strSerialNo" & _
                                        ",@dlbQty" & _
                                        ",@strUOM" & _
                                        ",@strSONO" & _
                                        ",@dbTotalPickQty" & _
                                        ",@strReserveCol1" & _
                                        ",@strReserveCol2" & _
                                        ",@strReserveCol3" & _
                                        ",@strReserveCol4" & _
                                        ",@strReserveCol5" & _
                                        ",@strReserveCol6" & _
                                        ",@dtReserveCol7" & _
                                        ",@dtReserveCol8" & _
                                        ",@bReserveCol9" & _
                                        ",@bReserveCol10" & _
                                        ",@intCompanyID" & _
                                        ",@strStockItemCode" & _
                                        ",@strLctCode" & _
                                        ",@strStockUOM" & _
                                        ",@dbReserveQty" & _
                                        ",@dbActualQty" & _
                                        ",@strReleaseBy" & _
                                        ",@strLotNo" & _
                                        ",@strWoNo" & _
                                        ",@strBatchNo" & _
                                        ",@strStockPack" & _
                                        ",@Ratio" & _
                                        ",@ItemType" & _
                                        ",@MoreDesc" & _
                                        ",@dtExpiryDate" & _
                                        ",@dtProduceDate" & _
                                        ",@intStockID" & _
                                        ")"
                Else
                    ' Lines with a serial use this text, which has no intStockID column, so the
                    ' looked-up stock id is not stored for them.
                    _SqlCommand.CommandText = "INSERT INTO [tblPickingRevRelDetail]" & _
                                        "([intIDX]" & _
                                        ",[intRevTxnNo]" & _
                                        ",[strItemCode]" & _
                                        ",[strItemDesc]" & _
                                        ",[strStockItemCode]" & _
                                        ",[strSerialNo]" & _
                                        ",[dlbQty]" & _
                                        ",[strUOM]" & _
                                        ",[strSONO]" & _
                                        ",[dbTotalPickQty]" & _
                                        ",[strReserveCol1]" & _
                                        ",[strReserveCol2]" & _
                                        ",[strReserveCol3]" & _
                                        ",[strReserveCol4]" & _
                                        ",[strReserveCol5]" & _
                                        ",[strReserveCol6]" & _
                                        ",[dtReserveCol7]" & _
                                        ",[dtReserveCol8]" & _
                                        ",[bReserveCol9]" & _
                                        ",[bReserveCol10]" & _
                                        ",[intCompanyID]" & _
                                        ",[strLctCode]" & _
                                        ",[strStockUOM]" & _
                                        ",[dbReserveQty]" & _
                                        ",[dbActualQty]" & _
                                        ",[strReleaseBy]" & _
                                        ",[strLotNo]" & _
                                        ",[strWoNo]" & _
                                        ",[strBatchNo]" & _
                                        ",[strStockPack]" & _
                                        ",[Ratio]" & _
                                        ",[ItemType]" & _
                                        ",[MoreDesc]" & _
                                        ",[dtExpiryDate]" & _
                                        ",[dtProduceDate]" & _
                                        ")" & _
                                        "VALUES(@intIDX" & _
                                        ",@intRevTxnNo" & _
                                        ",@strItemCode" & _
                                        ",@strItemDesc" & _
                                        ",@strStockItemCode" & _
                                        ",@strSerialNo" & _
                                        ",@dlbQty" & _
                                        ",@strUOM" & _
                                        ",@strSONO" & _
                                        ",@dbTotalPickQty" & _
                                        ",@strReserveCol1" & _
                                        ",@strReserveCol2" & _
                                        ",@strReserveCol3" & _
                                        ",@strReserveCol4" & _
                                        ",@strReserveCol5" & _
                                        ",@strReserveCol6" & _
                                        ",@dtReserveCol7" & _
                                        ",@dtReserveCol8" & _
                                        ",@bReserveCol9" & _
                                        ",@bReserveCol10" & _
                                        ",@intCompanyID" & _
                                        ",@strLctCode" & _
                                        ",@strStockUOM" & _
                                        ",@dbReserveQty" & _
                                        ",@dbActualQty" & _
                                        ",@strReleaseBy" & _
                                        ",@strLotNo" & _
                                        ",@strWoNo" & _
                                        ",@strBatchNo" & _
                                        ",@strStockPack" & _
                                        ",@Ratio" & _
                                        ",@ItemType" & _
                                        ",@MoreDesc" & _
                                        ",@dtExpiryDate" & _
                                        ",@dtProduceDate" & _
                                        ")"
                End If
                ' Every row takes its revision number and company id from the master record. The
                ' line's own intCompanyID is used only in the lock check and the reserve update.
                _SqlCommand.Parameters("@intIDX").Value = _SalesPickingDtl.intIDX
                _SqlCommand.Parameters("@intRevTxnNo").Value = pSaveMasterTable.intRevTxnNo
                ' Without a serial, the item code and description come from the line. With a
                ' serial, the stock item code is stored as the item code and the description as
                ' DBNull.
                If _SalesPickingDtl.strSerialNo.Trim = String.Empty Then
                    _SqlCommand.Parameters("@strItemCode").Value = _SalesPickingDtl.strItemCode
                    _SqlCommand.Parameters("@strItemDesc").Value = _SalesPickingDtl.strItemDesc
                Else
                    _SqlCommand.Parameters("@strItemCode").Value = _SalesPickingDtl.strStockItemCode
                    _SqlCommand.Parameters("@strItemDesc").Value = DBNull.Value
                End If
                _SqlCommand.Parameters("@dlbQty").Value = _SalesPickingDtl.dlbQty
                _SqlCommand.Parameters("@strUOM").Value = _SalesPickingDtl.strUOM
                _SqlCommand.Parameters("@strSONO").Value = _SalesPickingDtl.strSONO
                _SqlCommand.Parameters("@dbTotalPickQty").Value = _SalesPickingDtl.dbTotalPickQty
                _SqlCommand.Parameters("@strReserveCol1").Value = _SalesPickingDtl.strReserveCol1
                _SqlCommand.Parameters("@strReserveCol2").Value = _SalesPickingDtl.strReserveCol2
                _SqlCommand.Parameters("@strReserveCol3").Value = _SalesPickingDtl.strReserveCol3
                _SqlCommand.Parameters("@strReserveCol4").Value = _SalesPickingDtl.strReserveCol4
                _SqlCommand.Parameters("@strReserveCol5").Value = _SalesPickingDtl.strReserveCol5
                _SqlCommand.Parameters("@strReserveCol6").Value = _SalesPickingDtl.strReserveCol6
                ' A date field equal to the fixed CDate value in the comparison is sent as DBNull,
                ' so that column is stored as NULL. The same rule applies to dtReserveCol8,
                ' dtExpiryDate and dtProduceDate.
                If _SalesPickingDtl.dtReserveCol7 = CDate("1/1/1900") Then
                    _SqlCommand.Parameters("@dtReserveCol7").Value = DBNull.Value
                Else
                    _SqlCommand.Parameters("@dtReserveCol7").Value = _SalesPickingDtl.dtReserveCol7
                End If
                If _SalesPickingDtl.dtReserveCol8 = CDate("1/1/1900") Then
                    _SqlCommand.Parameters("@dtReserveCol8").Value = DBNull.Value
                Else
                    _SqlCommand.Parameters("@dtReserveCol8").Value = _SalesPickingDtl.dtReserveCol8
                End If
                ' The Boolean fields are sent to the bit parameters as 1 for True and 0 for False.
                If _SalesPickingDtl.bReserveCol9 = True Then
                    _SqlCommand.Parameters("@bReserveCol9").Value = 1
                Else
                    _SqlCommand.Parameters("@bReserveCol9").Value = 0
                End If
                If _SalesPickingDtl.bReserveCol10 = True Then
                    _SqlCommand.Parameters("@bReserveCol10").Value = 1
                Else
                    _SqlCommand.Parameters("@bReserveCol10").Value = 0
                End If
                _SqlCommand.Parameters("@intCompanyID").Value = pSaveMasterTable.intCompanyID
                _SqlCommand.Parameters("@strSerialNo").Value = _SalesPickingDtl.strSerialNo
                _SqlCommand.Parameters("@strLctCode").Value = _SalesPickingDtl.strLctCode
                _SqlCommand.Parameters("@strStockUOM").Value = _SalesPickingDtl.strStockUOM
                _SqlCommand.Parameters("@dbReserveQty").Value = _SalesPickingDtl.dbReserveQty
                _SqlCommand.Parameters("@dbActualQty").Value = _SalesPickingDtl.dbActualQty
                _SqlCommand.Parameters("@strReleaseBy").Value = _SalesPickingDtl.strReleaseBy
                _SqlCommand.Parameters("@strLotNo").Value = _SalesPickingDtl.strLotNo
                _SqlCommand.Parameters("@strWoNo").Value = _SalesPickingDtl.strWoNo
                _SqlCommand.Parameters("@strBatchNo").Value = _SalesPickingDtl.strBatchNo
                _SqlCommand.Parameters("@strStockPack").Value = _SalesPickingDtl.strStockPack
                _SqlCommand.Parameters("@strStockUOM").Value = _SalesPickingDtl.strStockUOM
                _SqlCommand.Parameters("@strStockItemCode").Value = _SalesPickingDtl.strStockItemCode
                _SqlCommand.Parameters("@Ratio").Value = _SalesPickingDtl.Ratio
                _SqlCommand.Parameters("@ItemType").Value = _SalesPickingDtl.ItemType
                _SqlCommand.Parameters("@MoreDesc").Value = _SalesPickingDtl.MoreDesc
                If _SalesPickingDtl.dtExpiryDate = CDate("1/1/1900") Then
                    _SqlCommand.Parameters("@dtExpiryDate").Value = DBNull.Value
                Else
                    _SqlCommand.Parameters("@dtExpiryDate").Value = _SalesPickingDtl.dtExpiryDate
                End If
                If _SalesPickingDtl.dtProduceDate = CDate("1/1/1900") Then
                    _SqlCommand.Parameters("@dtProduceDate").Value = DBNull.Value
                Else
                    _SqlCommand.Parameters("@dtProduceDate").Value = _SalesPickingDtl.dtProduceDate
                End If

                ' A result of -1 from the insert is treated as failure and ends the save with
                ' False.
                iInsertSelectCount = _SqlCommand.ExecuteNonQuery
                If iInsertSelectCount = -1 Then
                    _result = False
                    Return _result
                End If

                ' The reserve update runs only for a serial line with a positive quantity. A
                ' negative quantity passes the lock check above but gets no update here.
                If _SalesPickingDtl.strSerialNo <> String.Empty And _SalesPickingDtl.dbReserveQty > 0 Then

                    Dim _objClsSalesPickingDtlTable As New clsStockReserve
                    Dim _strClsSalesPickingDtlTable As String
                    Dim _iReturnValue As Integer

                    ' clsStockReserve returns the SQL text of the reservation update for this
                    ' serial, stock item code, stock UOM, quantity and company, with False and the
                    ' master transaction number as the last arguments. An empty string stops the
                    ' save.
                    _strClsSalesPickingDtlTable = _objClsSalesPickingDtlTable.BuildString_UpdStockAndInvenotyReserveQty(sqlconn, _SalesPickingDtl.strSerialNo, _SalesPickingDtl.strStockItemCode, _SalesPickingDtl.strStockUOM, _SalesPickingDtl.dbReserveQty, _SalesPickingDtl.intCompanyID, False, Me.pSaveMasterTable.strTxnNo)

                    If _strClsSalesPickingDtlTable = String.Empty Then
                        MsgBox("Fail to save picking Data!")
                        _result = False
                        Return _result
                    End If

                    ' The reservation SQL runs on the same command, with this row's insert
                    ' parameters still attached, and a result of -1 ends the save.
                    _SqlCommand.CommandText = _strClsSalesPickingDtlTable
                    _iReturnValue = _SqlCommand.ExecuteNonQuery

                    If _iReturnValue = -1 Then
                        _result = False
                        Return _result
                    End If

                    _objClsSalesPickingDtlTable = Nothing
                End If

            Next
        Catch sqlExcp As SqlException
            ' Only SqlException is caught here. The message is shown and the method returns False;
            ' other exception types pass to the caller.
            _result = False
            MsgBox(sqlExcp.Message)
        End Try

        Return _result
    End Function

    ''' <summary>
    ''' Returns True without writing when the conversion is already flagged, when FromRevNo is -1 or
    ''' when FromTxnNo is empty. So True means that nothing failed, not that a row was inserted.
    ''' </summary>
    Public Function SaveSalesRelations(ByRef sqlconn As SqlClient.SqlConnection) As Boolean
        Dim _result As Boolean = True
        Try
            Dim _sqlCommand As New SqlClient.SqlCommand

            If pSaveConvertToInfo.AlreadyConvert = False Then
                If pSaveConvertToInfo.FromRevNo <> -1 AndAlso pSaveConvertToInfo.FromTxnNo <> "" Then
                    ' The relation links the source transaction and revision to this picking's
                    ' strTxnNo and intRevTxnNo, stamped with the current user's id and the master
                    ' company.
                    _sqlCommand.CommandText = "insert into tblSalesRelations (strSONo,strFromTxnNo,intFromRevNo,strFromType,strToTxnNo,intToRevNo,strToType,strRelUsrID,intCompanyID) values (@strSONo,@strFromTxnNo,@intFromRevNo,@strFromType,@strToTxnNo,@intToRevNo,@strToType,@strRelUsrID,@intCompanyID)"
                    _sqlCommand.Connection = sqlconn

                    ' The command is new, so this Clear finds no parameters to remove.
                    _sqlCommand.Parameters.Clear()

                    _sqlCommand.Parameters.Add("@strSONo", SqlDbType.NVarChar, EIGHTY_STRING).Value = pSaveConvertToInfo.StrSONO
                    _sqlCommand.Parameters.Add("@strFromTxnNo", SqlDbType.NVarChar, EIGHTY_STRING).Value = pSaveConvertToInfo.FromTxnNo
                    _sqlCommand.Parameters.Add("@intFromRevNo", SqlDbType.Int).Value = pSaveConvertToInfo.FromRevNo
                    _sqlCommand.Parameters.Add("@strFromType", SqlDbType.NVarChar, EIGHTY_STRING).Value = pSaveConvertToInfo.FromType
                    _sqlCommand.Parameters.Add("@strToTxnNo", SqlDbType.NVarChar, EIGHTY_STRING).Value = Me.pSaveMasterTable.strTxnNo
                    _sqlCommand.Parameters.Add("@intToRevNo", SqlDbType.Int).Value = Me.pSaveMasterTable.intRevTxnNo
                    _sqlCommand.Parameters.Add("@strToType", SqlDbType.NVarChar, EIGHTY_STRING).Value = pSaveConvertToInfo.ToType
                    _sqlCommand.Parameters.Add("@strRelUsrID", SqlDbType.NVarChar, EIGHTY_STRING).Value = g_CurrentUser.UserID
                    _sqlCommand.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = Me.pSaveMasterTable.intCompanyID

                    ' A result of -1 returns False before the conversion fields are changed, so a
                    ' later call tries the insert again.
                    Dim iReturn As Integer = _sqlCommand.ExecuteNonQuery

                    If iReturn = -1 Then
                        _result = False
                        Return _result
                    End If

                    ' After a successful insert, the conversion is marked done and points at this picking's
                    ' transaction and revision. A second call therefore writes no duplicate
                    ' relation.
                    pSaveConvertToInfo.AlreadyConvert = True
                    ' ToType is copied from the FromConvertToInfo property rather than kept from
                    ' pSaveConvertToInfo, so it can differ from the value just written in
                    ' strToType.
                    pSaveConvertToInfo.ToType = Me.FromConvertToInfo.ToType
                    pSaveConvertToInfo.ToTxnNo = Me.pSaveMasterTable.strTxnNo
                    pSaveConvertToInfo.ToRevNo = Me.pSaveMasterTable.intRevTxnNo
                    _result = True

                End If
            End If
        Catch sqlExcp As SqlException
            ' As in SaveRevRelDetail, only SqlException is caught; the message is shown and False
            ' is returned.
            _result = False
            MsgBox(sqlExcp.Message)
        End Try
        Return _result

    End Function
#End Region

#Region "Execute Scalar For LOtSerial"
    ''' <summary>
    ''' Runs the given SQL text on a new command over the passed connection and returns the first
    ''' column of the first row. On a SqlException it shows the message and returns Nothing, so
    ''' callers cannot tell a failed query from an empty result.
    ''' </summary>
    Public Function ExecuteScalar(ByRef sqlconn As SqlClient.SqlConnection, ByVal sqlstring As String) As Object
        Dim MyScalar As Object = Nothing
        Try
            Dim _sqlComm As New SqlClient.SqlCommand
            _sqlComm.Connection = sqlconn
            _sqlComm.CommandText = sqlstring
            MyScalar = _sqlComm.ExecuteScalar
        Catch sqlExcp As SqlException
            MsgBox(sqlExcp.Message)
        End Try

        Return MyScalar
    End Function

    ''' <summary>
    ''' Uses a command the caller has prepared, for example with parameters, and binds it to the
    ''' passed connection, replacing any connection it had. The optional text replaces CommandText
    ''' only when it is not blank.
    ''' </summary>
    Public Function ExecuteScalar(ByRef sqlconn As SqlClient.SqlConnection, ByVal _sqlcommand As SqlClient.SqlCommand, Optional ByVal sqlString As String = "") As Object
        Dim MyScalar As Object = Nothing

        Try
            _sqlcommand.Connection = sqlconn
            If sqlString.Trim <> String.Empty Then _sqlcommand.CommandText = sqlString
            MyScalar = _sqlcommand.ExecuteScalar

        Catch fch As Exception
            ' This overload catches every exception type, not only SqlException, shows the message
            ' and returns Nothing.
            MessageBox.Show(fch.Message)
        End Try

        Return MyScalar
    End Function
#End Region

End Class

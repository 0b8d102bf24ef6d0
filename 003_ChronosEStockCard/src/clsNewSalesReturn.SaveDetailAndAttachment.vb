' Saves a sales-return revision's detail lines, its link back to the source document, and its
' file-attachment links. Each table name is built from Common.gc_strTempTableHeader plus a fixed
' suffix. SaveRevRelDetail, SaveSalesRelations and SaveAttachment take the revision number from
' the master row and run on the connection the caller passes in a DBsetting. So the master's
' revision must be assigned and that connection already open before they are called.
' RemoveTxnAttachment instead opens and closes its own connection through the dbSettingObject
' field. Each method catches SqlException and reports failure as False (Nothing for
' ExecuteScalar), mostly after showing the message in a message box.
Imports System.Data.SqlClient
Imports DevExpress.Xpo
Imports System.Text
Partial Public Class clsNewSalesReturn

#Region "Member Variables"
    ''' <summary>
    ''' Only RemoveTxnAttachment uses this field, and none of these methods assign it. It must
    ''' therefore hold a DBsetting before that call, or OpenDB raises a NullReferenceException.
    ''' </summary>
    Private dbSettingObject As DBsetting
#End Region

#Region "Functions"
    ''' <summary>
    ''' Replaces every stored revision detail row for the master's current revision with the rows in
    ''' al2Detail. Returns False when there is no revision, no rows, an insert reports -1,
    ''' or a SqlException occurs. Any other exception type propagates to the caller.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        ' Stays True unless an insert reports -1 or a SqlException is caught, so a full loop with
        ' no such event returns True.
        Dim ReturnVal As Boolean = True
        Try
            Dim sb As New StringBuilder
            Dim cmd As New SqlCommand
            ' -1 marks a master that has no revision yet. VB's Or does not short-circuit, so
            ' al2Detail.Count is read even when the revision is -1, and al2Detail must therefore
            ' not be Nothing.
            If _MasterRow.intRevTxnNo = -1 Or al2Detail.Count = 0 Then
                Return False
            End If

            If al2Detail.Count = 0 Then
                Return False
            End If

            ' The command only borrows the caller's connection. ExecuteNonQuery needs it already
            ' open, and this method never opens or closes it.
            cmd.Connection = dbset.DBConnection
            ' Deleting every row of this revision before inserting makes the save a full
            ' replacement: a line removed from al2Detail disappears from the table, and a line
            ' saved twice is not duplicated. The revision number is an Integer, so only digits and
            ' a possible minus sign enter the SQL text.
            cmd.CommandText = "DELETE FROM " & Common.gc_strTempTableHeader & "_SLRRRD " & _
                        "WHERE (intRevTxnNo = " & CStr(_MasterRow.intRevTxnNo) & ")"
            cmd.ExecuteNonQuery()

            ' The parameter set is built once, before the loop, and reused for every row. The loop
            ' only overwrites values, so any parameter the loop does not assign keeps the value
            ' given here for every insert.
            With cmd.Parameters
                .Add("@dblQty", SqlDbType.Int).Value = DBNull.Value
                .Add("@dblStoredUOMQty", SqlDbType.Int)
                .Add("@strStoredUOM", SqlDbType.NVarChar)
                .Add("@NumberOfDecimalPlace", SqlDbType.NVarChar).Value = DBNull.Value
                .Add("@strLookup", SqlDbType.NVarChar).Value = String.Empty
                .Add("@DeliveredDate", SqlDbType.DateTime).Value = DBNull.Value
                .Add("@SerialNo", SqlDbType.NVarChar).Value = String.Empty
                .Add("@strBatchNo", SqlDbType.NVarChar).Value = String.Empty
                .Add("@LotNo", SqlDbType.NVarChar).Value = String.Empty
                .Add("@MoreDesc", SqlDbType.NText).Value = String.Empty
                .Add("@dblPrice", SqlDbType.Float)
                .Add("@strCurCode", SqlDbType.NVarChar)
                .Add("@dblCurRate", SqlDbType.Float)
                .Add("@dtTaxDate", SqlDbType.NVarChar).Value = DBNull.Value
                .Add("@dtTaxRegNo", SqlDbType.NVarChar).Value = DBNull.Value
                .Add("@strReserveCol1", SqlDbType.NVarChar)
                .Add("@strReserveCol2", SqlDbType.NVarChar)
                .Add("@strReserveCol3", SqlDbType.NVarChar)
                .Add("@strReserveCol4", SqlDbType.NVarChar)
                .Add("@strReserveCol5", SqlDbType.NVarChar)
                .Add("@strReserveCol6", SqlDbType.NVarChar)
                .Add("@dtReserveCol7", SqlDbType.DateTime)
                .Add("@dtReserveCol8", SqlDbType.DateTime)
                .Add("@bReserveCol9", SqlDbType.Bit)
                .Add("@bReserveCol10", SqlDbType.Bit)
                .Add("@strRowGUID", SqlDbType.NVarChar)
                .Add("@strItemCode", SqlDbType.NVarChar)
                .Add("@UOM", SqlDbType.NVarChar)
                .Add("@strBaseUOM", SqlDbType.NVarChar)
                .Add("@strCreatedBy", SqlDbType.NVarChar)
                .Add("@dtCreatedDate", SqlDbType.DateTime)
                .Add("@dtLastUpdDate", SqlDbType.DateTime)
                .Add("@strLctCode", SqlDbType.NVarChar)
                .Add("@strBatchNumber", SqlDbType.NVarChar)
                .Add("@dblCoverCaseQty", SqlDbType.NVarChar)
                .Add("@strCoverCaseUOM", SqlDbType.NVarChar)
                .Add("@intSeqNo", SqlDbType.Int)
                .Add("@dblModifier", SqlDbType.NVarChar).Value = DBNull.Value
                .Add("@dblConvert2Ton", SqlDbType.Float).Value = DBNull.Value
                .Add("@intCompanyID", SqlDbType.Int)
                .Add("@intIdx", SqlDbType.Int)
                .Add("@intRevTxnNo", SqlDbType.Int)
                .Add("@strTxnNo", SqlDbType.NVarChar)
                .Add("@strTxnType", SqlDbType.NVarChar)
                .Add("@DeliveredQty", SqlDbType.Float)
                .Add("@ReturnedQty", SqlDbType.Float)
                .Add("@strItemDesc", SqlDbType.NVarChar)
                .Add("@Action", SqlDbType.NVarChar)
                .Add("@Reason", SqlDbType.NVarChar)
                .Add("@BatchNo", SqlDbType.NVarChar)
                .Add("@Packing", SqlDbType.NVarChar)
                .Add("@ProdStage", SqlDbType.NVarChar)
                .Add("@WoNo", SqlDbType.NVarChar)
                .Add("@ItemType", SqlDbType.NVarChar)
                .Add("@StoredItemCode", SqlDbType.NVarChar)
                .Add("@StoredItemUOM", SqlDbType.NVarChar)
                .Add("@Sono", SqlDbType.NVarChar)
                .Add("@SotxnNo", SqlDbType.Int)
                .Add("@GenSerialNo", SqlDbType.NVarChar)
                .Add("@StoreQty", SqlDbType.Float)
                .Add("@ExpiryDate", SqlDbType.DateTime)
                .Add("@ProduceDate", SqlDbType.DateTime)
            End With

            ' The loop variable is typed, so each element of al2Detail is converted to
            ' SalesReturnRevRelDetailTable. An element of another type raises
            ' InvalidCastException, which is not a SqlException and so reaches the caller.
            For Each dr As SalesReturnRevRelDetailTable In al2Detail

                If Common.GetString(dr.strItemCode).Trim = String.Empty Then

                    cmd.CommandText = "INSERT INTO " & Common.gc_strTempTableHeader & "_SLRRRD" & _
                       "([intIdx] " & _
                       ", [intRevTxnNo] " & _
                       ", [strTxnNo] " & _
                       ", [strTxnType] " & _
                       ", [DeliveredDate] " & _
                       ", [SerialNo] " & _
                       ", [DeliveredQty] " & _
                       ", [ReturnedQty] " & _
                       ", [UOM] " & _
                       ", [strItemCode] " & _
                       ", [strItemDesc] " & _
                       ", [Action] " & _
                       ", [Reason] " & _
                       ", [strLctCode] " & _
                       ", [strReserveCol1] " & _
                       ", [strReserveCol2] " & _
                       ", [strReserveCol3] " & _
                       ", [strReserveCol4] " & _
                       ", [strReserveCol5] " & _
                       ", [strReserveCol6] " & _
                       ", [dtReserveCol7] " & _
                       ", [dtReserveCol8] " & _
                       ", [bReserveCol9] " & _
                       ", [bReserveCol10] " & _
                       ", [dblCoverCaseQty] " & _
                       ", [strCoverCaseUOM] " & _
                       ", [strBatchNumber] " & _
                       ", [BatchNo] " & _
                       ", [LotNo] " & _
                       ", [Packing] " & _
                       ", [ProdStage] " & _
                       ", [WoNo] " & _
                       ", [intCompanyID] " & _
                       ", [ItemType] " & _
                       ", [StoredItemCode] " & _
                       ", [StoredItemUOM] " & _
                       ", [Sono] " & _
                       ", [SotxnNo] " & _
                       ", [GenSerialNo] " & _
                       ", [StoreQty] " & _
                       ", [MoreDesc] " & _
                       ", [ExpiryDate] " & _
                       ", [ProduceDate] " & _
                       ") " & _
                       "VALUES(@intIdx" & _
                       ", @intRevTxnNo " & _
                       ", @strTxnNo" & _
                       ", @strTxnType" & _
                       ", @DeliveredDate" & _
                       ", @SerialNo" & _
                       ", @DeliveredQty" & _
                       ", @ReturnedQty" & _
                       ", @UOM" & _
                       ", @strItemCode" & _
                       ", @strItemDesc" & _
                       ", @Action" & _
                       ", @Reason" & _
                       ", @strLctCode" & _
                       ", @strReserveCol1" & _
                       ", @strReserveCol2" & _
                       ", @strReserveCol3" & _
                       ", @strReserveCol4" & _
                       ", @strReserveCol5" & _
                       ", @strReserveCol6" & _
                       ", @dtReserveCol7" & _
                       ", @dtReserveCol8" & _
                       ", @bReserveCol9" & _
                       ", @bReserveCol10" & _
                       ", @dblCoverCaseQty" & _
                       ", @strCoverCaseUOM" & _
                       ", @strBatchNo" & _
                       ", @BatchNo" & _
                       ", @LotNo" & _
                       ", @Packing" & _
                       ", @ProdStage" & _
                       ", @WoNo" & _
                       ", @intCompanyID" & _
                       ", @ItemType" & _
                       ", @StoredItemCode" & _
                       ", @StoredItemUOM" & _
                       ", @Sono" & _
                       ", @SotxnNo" & _
                       ", @GenSerialNo" & _
                       ", @StoreQty" & _
                       ", @MoreDesc" & _
                       ", @ExpiryDate" & _
                       ", @ProduceDate" & _
                       ")"

                Else

                    cmd.CommandText = "INSERT INTO " & Common.gc_strTempTableHeader & "_SLRRRD" & _
                      "([intIdx] " & _
                      ", [intRevTxnNo] " & _
                      ", [strTxnNo] " & _
                      ", [strTxnType] " & _
                      ", [DeliveredDate] " & _
                      ", [SerialNo] " & _
                      ", [DeliveredQty] " & _
                      ", [ReturnedQty] " & _
                      ", [UOM] " & _
                      ", [strItemCode] " & _
                      ", [strItemDesc] " & _
                      ", [Action] " & _
                      ", [Reason] " & _
                      ", [strLctCode] " & _
                      ", [strReserveCol1] " & _
                      ", [strReserveCol2] " & _
                      ", [strReserveCol3] " & _
                      ", [strReserveCol4] " & _
                      ", [strReserveCol5] " & _
                      ", [strReserveCol6] " & _
                      ", [dtReserveCol7] " & _
                      ", [dtReserveCol8] " & _
                      ", [bReserveCol9] " & _
                      ", [bReserveCol10] " & _
                      ", [dblCoverCaseQty] " & _
                      ", [strCoverCaseUOM] " & _
                      ", [strBatchNumber] " & _
                      ", [BatchNo] " & _
                      ", [LotNo] " & _
                      ", [Packing] " & _
                      ", [ProdStage] " & _
                      ", [WoNo] " & _
                      ", [intCompanyID] " & _
                      ", [ItemType] " & _
                      ", [StoredItemCode] " & _
                      ", [StoredItemUOM] " & _
                      ", [Sono] " & _
                      ", [SotxnNo] " & _
                      ", [GenSerialNo] " & _
                      ", [StoreQty] " & _
                      ", [MoreDesc] " & _
                      ", [ExpiryDate] " & _
                      ", [ProduceDate] " & _
                      ") " & _
                      "VALUES(@intIdx" & _
                      ", @intRevTxnNo " & _
                      ", @strTxnNo" & _
                      ", @strTxnType" & _
                      ", @DeliveredDate" & _
                      ", @SerialNo" & _
                      ", @DeliveredQty" & _
                      ", @ReturnedQty" & _
                      ", @UOM" & _
                      ", @strItemCode" & _
                      ", @strItemDesc" & _
                      ", @Action" & _
                      ", @Reason" & _
                      ", @strLctCode" & _
                      ", @strReserveCol1" & _
                      ", @strReserveCol2" & _
                      ", @strReserveCol3" & _
                      ", @strReserveCol4" & _
                      ", @strReserveCol5" & _
                      ", @strReserveCol6" & _
                      ", @dtReserveCol7" & _
                      ", @dtReserveCol8" & _
                      ", @bReserveCol9" & _
                      ", @bReserveCol10" & _
                      ", @dblCoverCaseQty" & _
                      ", @strCoverCaseUOM" & _
                      ", @strBatchNo" & _
                      ", @BatchNo" & _
                      ", @LotNo" & _
                      ", @Packing" & _
                      ", @ProdStage" & _
                      ", @WoNo" & _
                      ", @intCompanyID" & _
                      ", @ItemType" & _
                      ", @StoredItemCode" & _
                      ", @StoredItemUOM" & _
                      ", @Sono" & _
                      ", @SotxnNo" & _
                      ", @GenSerialNo" & _
                      ", @StoreQty" & _
                      ", @MoreDesc" & _
                      ", @ExpiryDate" & _
                      ", @ProduceDate" & _
                      ")"
                End If


                ' intIdx comes from the detail row, but intRevTxnNo and intCompanyID come from the
                ' master. Every inserted line is therefore filed under the current revision and
                ' company, whatever the row itself carries.
                cmd.Parameters("@intIdx").Value = dr.intIdx
                cmd.Parameters("@intRevTxnNo").Value = _MasterRow.intRevTxnNo
                cmd.Parameters("@strTxnNo").Value = dr.strTxnNo
                cmd.Parameters("@strTxnType").Value = dr.strTxnType
                ' 01/01/0100 is the "no date" marker for detail rows, and a row holding it is
                ' written as NULL. The day and month are both 01, so CDate parses it the same
                ' under day-first and month-first cultures. Year 100 also lies outside the SQL
                ' Server datetime range, which starts in 1753, so the marker could not be stored
                ' as a value anyway.
                If dr.DeliveredDate = CDate("01/01/0100") Then
                    cmd.Parameters("@DeliveredDate").Value = DBNull.Value
                Else
                    cmd.Parameters("@DeliveredDate").Value = dr.DeliveredDate
                End If
                cmd.Parameters("@SerialNo").Value = dr.SerialNo
                cmd.Parameters("@DeliveredQty").Value = dr.DeliveredQty
                cmd.Parameters("@ReturnedQty").Value = dr.ReturnedQty
                cmd.Parameters("@UOM").Value = dr.UOM
                cmd.Parameters("@strItemCode").Value = dr.strItemCode
                cmd.Parameters("@strItemDesc").Value = dr.strItemDesc
                cmd.Parameters("@Action").Value = dr.Action
                cmd.Parameters("@Reason").Value = dr.Reason
                cmd.Parameters("@strLctCode").Value = dr.strLctCode
                cmd.Parameters("@strReserveCol1").Value = dr.strReserveCol1
                cmd.Parameters("@strReserveCol2").Value = dr.strReserveCol2
                cmd.Parameters("@strReserveCol3").Value = dr.strReserveCol3
                cmd.Parameters("@strReserveCol4").Value = dr.strReserveCol4
                cmd.Parameters("@strReserveCol5").Value = dr.strReserveCol5
                cmd.Parameters("@strReserveCol6").Value = dr.strReserveCol6
                ' The reserve date columns use the same marker-to-NULL rule as DeliveredDate.
                If dr.dtReserveCol7 = CDate("01/01/0100") Then
                    cmd.Parameters("@dtReserveCol7").Value = DBNull.Value
                Else
                    cmd.Parameters("@dtReserveCol7").Value = dr.dtReserveCol7
                End If
                If dr.dtReserveCol8 = CDate("01/01/0100") Then
                    cmd.Parameters("@dtReserveCol8").Value = DBNull.Value
                Else
                    cmd.Parameters("@dtReserveCol8").Value = dr.dtReserveCol8
                End If
                ' The Boolean flags are written to their Bit parameters as explicit 1 or 0.
                If dr.bReserveCol9 = True Then
                    cmd.Parameters("@bReserveCol9").Value = 1
                Else
                    cmd.Parameters("@bReserveCol9").Value = 0
                End If
                If dr.bReserveCol10 = True Then
                    cmd.Parameters("@bReserveCol10").Value = 1
                Else
                    cmd.Parameters("@bReserveCol10").Value = 0
                End If
                cmd.Parameters("@BatchNo").Value = dr.BatchNo
                cmd.Parameters("@LotNo").Value = dr.LotNo
                cmd.Parameters("@Packing").Value = dr.Packing
                cmd.Parameters("@ProdStage").Value = dr.ProdStage
                cmd.Parameters("@WoNo").Value = dr.WoNo
                cmd.Parameters("@intCompanyID").Value = _MasterRow.intCompanyID
                cmd.Parameters("@ItemType").Value = dr.ItemType
                cmd.Parameters("@StoredItemCode").Value = dr.StoredItemCode
                cmd.Parameters("@StoredItemUOM").Value = dr.StoredItemUOM
                cmd.Parameters("@Sono").Value = dr.Sono
                cmd.Parameters("@SotxnNo").Value = dr.SotxnNo
                cmd.Parameters("@GenSerialNo").Value = dr.GenSerialNo
                cmd.Parameters("@StoreQty").Value = dr.StoreQty
                cmd.Parameters("@MoreDesc").Value = dr.MoreDesc
                ' Expiry and produce dates follow the same rule: a row still holding 01/01/0100
                ' stores NULL, and any real date is stored unchanged.
                If dr.ExpiryDate = CDate("01/01/0100") Then
                    cmd.Parameters("@ExpiryDate").Value = DBNull.Value
                Else
                    cmd.Parameters("@ExpiryDate").Value = dr.ExpiryDate
                End If
                If dr.ProduceDate = CDate("01/01/0100") Then
                    cmd.Parameters("@ProduceDate").Value = DBNull.Value
                Else
                    cmd.Parameters("@ProduceDate").Value = dr.ProduceDate
                End If

                ' ExecuteNonQuery returns the number of rows affected, which is 1 for a normal
                ' single-row insert. It returns -1 when the server reports no count. On the first
                ' -1 the method stops and returns False, while rows inserted earlier in the loop
                ' stay in the table.
                Dim i As Integer = cmd.ExecuteNonQuery
                If i = -1 Then
                    ReturnVal = False
                    Return ReturnVal
                End If
            Next

            ' Reached only after every row's insert returned a count other than -1.
            Return ReturnVal

        Catch exSQL As SqlClient.SqlException
            ReturnVal = False
            MsgBox(exSQL.Message)
        End Try

        ' Reached after a SqlException has been caught and shown, with ReturnVal already False.
        Return ReturnVal
    End Function

    ''' <summary>
    ''' Writes one row into the _CONVERT_TO table linking the source document (FromTxnNo, FromRevNo,
    ''' FromType) to this sales return's transaction and revision. It returns True without writing
    ''' when the link was already saved, when FromRevNo is -1, or when FromTxnNo is empty. It
    ''' returns False when the insert reports -1 or a SqlException is caught.
    ''' </summary>
    Public Function SaveSalesRelations(ByVal dbset As DBsetting) As Boolean
        Dim bRet As Boolean = True
        Try
            Dim cmd As New SqlCommand

            ' AlreadyConvert is set to True after a successful insert. Saving the same document
            ' again therefore does not add a second link row.
            If Not _FromConvertToInfo.AlreadyConvert Then

                If _FromConvertToInfo.FromRevNo <> -1 Then
                    If _FromConvertToInfo.FromTxnNo = "" Then
                        ' Exit Try leaves with bRet still True, so an empty source transaction
                        ' number counts as success with nothing written.
                        Exit Try
                    End If

                    cmd.CommandText = "INSERT INTO " & Common.gc_strTempTableHeader & "_CONVERT_TO(strSONO,FromTxnNo,FromRevNo,FromCode,ToTxnNo,ToRevNo,ToCode,CreatedBy,intCompanyID) VALUES(@strSONo,@FromTxnNo,@FromRevNo,@FromCode,@ToTxnNo,@ToRevNo,@ToCode,@CreatedBy,@intCompanyID)"
                    cmd.Connection = dbset.DBConnection
                    cmd.Parameters.Clear()
                    cmd.Parameters.Add("@strSONo", SqlDbType.NVarChar).Value = _FromConvertToInfo.StrSONO
                    cmd.Parameters.Add("@FromTxnNo", SqlDbType.NVarChar).Value = _FromConvertToInfo.FromTxnNo
                    cmd.Parameters.Add("@FromRevNo", SqlDbType.Int).Value = _FromConvertToInfo.FromRevNo
                    cmd.Parameters.Add("@FromCode", SqlDbType.NVarChar).Value = _FromConvertToInfo.FromType
                    cmd.Parameters.Add("@ToTxnNo", SqlDbType.NVarChar).Value = _MasterRow.strTxnNo
                    cmd.Parameters.Add("@ToRevNo", SqlDbType.Int).Value = _MasterRow.intRevTxnNo
                    cmd.Parameters.Add("@ToCode", SqlDbType.NVarChar).Value = _FromConvertToInfo.ToType
                    ' The creating user is taken from PI_System.UserID rather than from the master
                    ' row.
                    cmd.Parameters.Add("@CreatedBy", SqlDbType.NVarChar).Value = PI_System.UserID
                    cmd.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = _MasterRow.intCompanyID
                    ' As in SaveRevRelDetail, -1 means the server reported no row count, and the
                    ' method returns False without marking the link as saved.
                    Dim iReturnVal As Integer = cmd.ExecuteNonQuery()
                    If iReturnVal = -1 Then
                        bRet = False
                        Return bRet
                    End If

                    ' Recording the target transaction and revision on _FromConvertToInfo after
                    ' the insert keeps it in step with the stored row. It also makes later calls
                    ' skip the insert.
                    _FromConvertToInfo.AlreadyConvert = True
                    _FromConvertToInfo.ToType = FromConvertToInfo.ToType
                    _FromConvertToInfo.ToTxnNo = _MasterRow.strTxnNo
                    _FromConvertToInfo.ToRevNo = _MasterRow.intRevTxnNo
                    bRet = True

                End If

            End If

        Catch exSQL As SqlClient.SqlException
            bRet = False
            MsgBox(exSQL.Message)
        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Runs any SQL text on the caller's already-open connection and returns the first column of
    ''' the first row. ADO.NET gives Nothing for an empty result and DBNull.Value for a NULL cell,
    ''' and this method also returns Nothing after showing a SqlException. Callers must therefore
    ''' test for both Nothing and DBNull.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim result As Object = Nothing
        Try
            Dim cmd As New SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = sqlstring
            result = cmd.ExecuteScalar
        Catch exsql As SqlException
            MsgBox(exsql.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Saves link rows for attachments in _MasterTable that are not yet tied to a revision, marked
    ''' by intRevTxnNo "-1". After each successful insert it stamps the DataRow with the current
    ''' revision, so a repeated call skips rows already saved. It returns False on a -1 count or a
    ''' SqlException, without showing a message.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim bRet As Boolean = True
        Try
            '--check if the datatable is null- happen if no attachment is done for that transaction/deleted all related attachment done for the txn
            If _MasterTable Is Nothing OrElse _MasterTable.Rows.Count = 0 Then
                Return True
            End If

            Dim cmdInsert As New SqlCommand

            For Each dRow As DataRow In _MasterTable.Rows
                ' RowState is tested first, and AndAlso short-circuits. This matters because
                ' reading Item on a deleted DataRow throws DeletedRowInaccessibleException. The
                ' revision is compared as text, so only a value whose string form is exactly "-1"
                ' qualifies.
                If dRow.RowState <> DataRowState.Deleted AndAlso dRow.Item("intRevTxnNo").ToString.Equals("-1") Then
                    cmdInsert.Connection = dbset.DBConnection
                    cmdInsert.CommandText = "INSERT INTO " & Common.gc_strTempTableHeader & "_FILE_ATTACHMENT(intAttachID,intRevTxnNo,strSysTxnNo,strTnxNo,strRowGuid) VALUES(@intAttachID,@intRevTxnNo,@strSysTxnNo,@strTnxNo,@strRowGuid)"
                    cmdInsert.Parameters.Clear()
                    ' CLng parses the text form of intAttachID. A non-numeric value raises
                    ' InvalidCastException, which is not caught here and reaches the caller.
                    cmdInsert.Parameters.Add("@intAttachID", SqlDbType.BigInt).Value = CLng(dRow.Item("intAttachID").ToString)
                    cmdInsert.Parameters.Add("@intRevTxnNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                    cmdInsert.Parameters.Add("@strSysTxnNo", SqlDbType.NVarChar).Value = PI_System.UserID
                    cmdInsert.Parameters.Add("@strTnxNo", SqlDbType.NVarChar).Value = dRow.Item("strTnxNo").ToString
                    cmdInsert.Parameters.Add("@strRowGuid", SqlDbType.NVarChar).Value = dRow.Item("strRowGuid").ToString

                    Dim iReturnVal As Integer = cmdInsert.ExecuteNonQuery()
                    If iReturnVal = -1 Then
                        bRet = False
                        ' Exit Try stops at the first unconfirmed insert. Rows handled before it
                        ' have already been inserted and stamped, while this row and those after
                        ' it stay at -1 and will be tried again on the next call.
                        Exit Try
                    End If

                    ' Assigning a column on an unchanged DataRow moves its RowState to Modified.
                    ' Any later AcceptChanges or adapter update on _MasterTable will therefore see
                    ' this row as changed.
                    dRow.Item("intRevTxnNo") = MasterRow.intRevTxnNo
                End If
            Next

        Catch exSQL As SqlClient.SqlException
            bRet = False
        End Try
        Return bRet
    End Function

    ''' <summary>
    ''' Soft-deletes an attachment by setting bDeleted = 1 rather than removing the row. The update
    ''' applies only while the attachment is still unbound (intRevTxnNo = -1). For an attachment
    ''' already saved to a revision, the update affects 0 rows, which is not -1, so the method still
    ''' returns True.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim bRet As Boolean = True
        Try
            Dim cmdUpdate As New SqlCommand
            cmdUpdate.CommandText = "UPDATE " & Common.gc_strTempTableHeader & "_FILE_ATTACHMENT SET bDeleted = 1 WHERE intAttachID = " & _AttachInfo.intAttachID & " AND intRevTxnNo = -1"
            ' OpenDB is called inside the Try, so a SqlException while opening is caught as well.
            ' The Finally block then still calls CloseDB.
            dbSettingObject.OpenDB()
            cmdUpdate.Connection = dbSettingObject.DBConnection
            ' Only -1 counts as failure here. An update that matches no row returns 0 and leaves
            ' bRet True.
            Dim ireturn As Integer = cmdUpdate.ExecuteNonQuery
            If ireturn = -1 Then
                bRet = False
            End If
        Catch exSQL As SqlClient.SqlException
            MsgBox(exSQL.Message)
            bRet = False
        Finally
            ' The connection this method opened is closed on every path, including when an
            ' exception that is not a SqlException passes on to the caller.
            dbSettingObject.CloseDB()
        End Try

        Return bRet
    End Function
#End Region

End Class

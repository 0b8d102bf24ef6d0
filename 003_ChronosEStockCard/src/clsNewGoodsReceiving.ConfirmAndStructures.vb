' Confirms a goods-receiving revision into stock under one SQL Server transaction, and defines the
' data holders used for goods-receiving searches and records. ConfirmTxn opens the connection,
' starts the transaction with plain T-SQL and takes locks. It then runs the receiving, purchase
' and stock-movement updates in a fixed order and rolls back on the first False.
' UpdateStoreStockToSrMovement fills an IN field-setting DataSet from the revision's header and
' detail rows, validates locations per supplier row, inserts the IN transaction and writes the
' returned serial numbers into the detail revision table. Commands here take their connection from
' db.DBConnection, the one ConfirmTxn opens, so they run inside its transaction. When called from
' ConfirmTxn, non-SQL exceptions reach its catch block.
#Region " Imports "

Imports System.Data.SqlClient
Imports System.Text

#End Region
Partial Public Class clsNewGoodsReceiving

#Region " Variables "

    ' the class's one connection (m_setting, set by New)
    Private ReadOnly Property db As DBsetting
        Get
            Return m_setting
        End Get
    End Property


#End Region

#Region " Update "

    ''' <summary>
    ''' Copies values from the revision's joined header and detail rows into dsaddinfo.Tables(0). A
    ''' setting row whose field_name equals a result column name, ignoring case and surrounding
    ''' spaces, gets that column's value in field_value. Returns True unless a SqlException occurs,
    ''' which is shown and gives False; the caller must pass a DataSet with at least one table.
    ''' </summary>
    Public Function RetrieveGRNInfoForStockUpdated(ByRef _confirmInfo As ConfirmInfo, ByRef dsaddinfo As DataSet) As Boolean

        Dim RetrieveAddField As Boolean = True

        Try


            Using sqlCmd As SqlCommand = New SqlCommand
                sqlCmd.Connection = db.DBConnection

                Dim dataAdapter As SqlDataAdapter = New SqlDataAdapter
                dataAdapter.SelectCommand = sqlCmd
                ' SELECT * over both tables offers every header and detail column for matching,
                ' and intRevTxnNo is concatenated into the SQL text.
                dataAdapter.SelectCommand.CommandText = "SELECT * FROM [B040_P_GOODS_RECEIVING_REV] as A1 INNER JOIN " & _
                                                           "[B040_P_GOODS_RECEIVING_DETAIL_REV] AS A2 on A1.rev_txn_no= A2.rev_txn_no " & _
                                                            "where A1.rev_txn_no = " & _confirmInfo.intRevTxnNo & " " & _
                                                            "and A2.rev_txn_no = " & _confirmInfo.intRevTxnNo & _
                                                            ""
                Dim Expdataset As DataSet = New DataSet

                dataAdapter.Fill(Expdataset)

                If Not Expdataset Is Nothing Then


                    If Expdataset.Tables.Count > 0 Then

                        If Expdataset.Tables(0).Rows.Count > 0 Then

                            ' Every result row is applied in turn, so with several detail rows
                            ' each matched field_value ends up holding the last row's value;
                            ' detail rows with item A then item B leave B.
                            For Each sdr As DataRow In Expdataset.Tables(0).Rows

                                For Each dc As DataColumn In Expdataset.Tables(0).Columns
                                    For Each dr As DataRow In dsaddinfo.Tables(0).Rows


                                        ' Deleted rows are skipped because reading a field of a
                                        ' deleted DataRow throws.
                                        If dr.RowState <> DataRowState.Deleted Then

                                            If dr.Item("field_name").ToString.ToUpper.Trim.Equals(dc.ColumnName.ToUpper.Trim) Then
                                                dr.Item("field_value") = sdr.Item(dc)
                                                ' Exit For leaves only the setting-row loop, so only
                                                ' the first setting row matching a column is filled
                                                ' and any later row with the same field_name keeps
                                                ' its old value.
                                                Exit For

                                            End If

                                        End If


                                    Next





                                Next


                            Next

                        End If
                    End If
                End If

            End Using

        Catch ex As SqlException

            ' Only SqlException is caught here; other exceptions pass to the caller.
            MsgBox(ex.Message)
            RetrieveAddField = False

        End Try

        Return RetrieveAddField
    End Function

    ''' <summary>
    ''' Writes the confirmed receiving into stock movement. It prepares the IN field settings, then
    ''' for each supplier row validates locations, inserts the IN transaction and stores the
    ''' returned serial numbers in the detail revision table. Returns False after the first failing
    ''' step and leaves the rollback to the caller; on success it puts a copy of the supplier rows
    ''' in _ConfirmInfo.dsResult.
    ''' </summary>
    Public Function UpdateStoreStockToSrMovement(ByRef _ConfirmInfo As ConfirmInfo) As Boolean

        Dim blnupdate As Boolean = True


        Try

            Dim dbcon As SqlConnection = db.DBConnection

            ' The returned DataSet is the field_name/field_value list that the following steps
            ' fill in and that InsertINTransaction later receives.
            Dim INFieldSetting As DataSet = Common.LookupINField(dbcon, _ConfirmInfo.intCompanyID, False, False, False)

            ' A blank or space-only operation task falls back to the Default_IN_OPE setting; when
            ' no OPE_NAME row exists, neither branch sets anything.
            If _ConfirmInfo.strOperationTask.Trim = String.Empty Then

                Dim drarr As DataRow() = INFieldSetting.Tables(0).Select("field_name='OPE_NAME'")

                If drarr.Length > 0 Then

                    drarr(0).Item("field_value") = My.Settings.Default_IN_OPE

                End If


            Else

                Dim drarr As DataRow() = INFieldSetting.Tables(0).Select("field_name='OPE_NAME'")

                If drarr.Length > 0 Then

                    drarr(0).Item("field_value") = _ConfirmInfo.strOperationTask


                End If

            End If


            ' Header and detail values are loaded first; the per-item retrievals further down
            ' receive the same DataSet afterwards.
            If RetrieveGRNInfoForStockUpdated(_ConfirmInfo, INFieldSetting) = False Then


                blnupdate = False
                ' Exit Try also skips the blnupdate = True at the end of the Try block, so False
                ' is returned.
                Exit Try

            End If

            Dim Supplierdataset As New DataSet
            Dim dataadpt As New SqlDataAdapter
            Dim cmd As New SqlCommand
            Dim CommandText As New StringBuilder
            '------------------------------------------------------------
            'Retrieve Supplier Code from Goods Receiving rev table 
            '------------------------------------------------------------

            cmd.Connection = db.DBConnection
            dataadpt.SelectCommand = cmd

            ' Distinct gives one row per supplier code on the revision, and only the Supplier
            ' column is selected.
            CommandText.Append("SELECT Distinct  supp_code as 'Supplier' fROM B040_P_GOODS_RECEIVING_REV ")

            CommandText.Append(String.Concat("where rev_txn_no =  ", CStr(_ConfirmInfo.intRevTxnNo), ""))

            CommandText.Append(" ")
            cmd.CommandText = CommandText.ToString


            dataadpt.Fill(Supplierdataset, "B040_P_GOODS_RECEIVING_REV")

            If Not Supplierdataset Is Nothing Then

                If Supplierdataset.Tables.Count > 0 Then
                    If Supplierdataset.Tables(0).Rows.Count > 0 Then
                        Dim Strdatatable As New DataSet

                        ' This one-table DataSet carries the supplier code as strlctCode and is
                        ' what ValidateLoc receives through SearchResult.ReturnDataSet.
                        Strdatatable.Tables.Add("B020_M_STORE")
                        Strdatatable.Tables("B020_M_STORE").Columns.Add("strlctCode")

                        For Each sdr As DataRow In Supplierdataset.Tables(0).Rows
                            If sdr.RowState <> DataRowState.Deleted Then
                                ' Clearing first keeps exactly one row in the table for each
                                ' supplier row processed.
                                Strdatatable.Tables(0).Rows.Clear()
                                Dim dr As DataRow
                                dr = Strdatatable.Tables("B020_M_STORE").NewRow

                                dr("strlctCode") = sdr("Supplier").ToString


                                Strdatatable.Tables("B020_M_STORE").Rows.Add(dr)


                                Dim strResults As New SearchResult
                                strResults.UserID = oGlobalVariable.LoginUser.UserID
                                strResults.ReturnDataSet = Strdatatable.Copy
                                strResults.ReturnStatusCode = 0


                                Dim searchParameters As New SearchParams


                                ' ITEM_CODE, ITEM_UOM and STORE_QTY are read from the current
                                ' supplier row by column name.
                                searchParameters.ItemCode = sdr("ITEM_CODE").ToString
                                searchParameters.ItemUOM = sdr("ITEM_UOM").ToString

                                searchParameters.CompanyID = _ConfirmInfo.intCompanyID
                                searchParameters.LocationRequired = 1
                                searchParameters.SerialNoRequired = 1

                                ' Double.Parse throws FormatException on an empty or non-numeric
                                ' value; that is not a SqlException, so it leaves this method
                                ' uncaught.
                                searchParameters.StoreQty = Double.Parse(sdr("STORE_QTY").ToString)

                                Dim result As New INConfirmResult
                                Dim loccls As New clsIN
                                loccls.ValidateLoc(strResults, db, searchParameters, False)

                                If Not strResults Is Nothing Then

                                    ' The location flags are examined only when ValidateLoc left
                                    ' rows in B010_M_LOCATION; any ScreenData row with one of the
                                    ' five flags set to 'Y' stops the confirm.
                                    If strResults.ReturnDataSet.Tables("B010_M_LOCATION").Rows.Count > 0 Then

                                        Dim rowsarr As DataRow() = strResults.ReturnDataSet.Tables("ScreenData").Select("CheckAllow= 'Y' or CheckQty ='Y' or BalCheckQty = 'Y' " & _
                                                                                                                             "or PiCheck='Y' or MoveQtyCheck='Y'")
                                        If rowsarr.Length > 0 Then

                                            Dim strerror As String = String.Empty

                                            ' Each flagged row adds LctCode:UOM1 and a newline,
                                            ' with a comma before every entry after the first;
                                            ' rows A1/PCS and B2/BOX give "A1:PCS", newline,
                                            ' ",B2:BOX", newline.
                                            For Each srow As DataRow In rowsarr

                                                If strerror.Trim = String.Empty Then

                                                    strerror = strerror & srow("LctCode").ToString & ":" & srow("UOM1").ToString & _
                                                                vbNewLine


                                                Else

                                                    strerror = strerror & "," & srow("LctCode").ToString & ":" & srow("UOM1").ToString & _
                                                        vbNewLine
                                                End If

                                            Next

                                            ' Every entry contains at least the colon, so whenever
                                            ' a row was flagged the message is shown and False is
                                            ' returned.
                                            If strerror.Trim <> String.Empty Then

                                                MsgBox(strerror & My.Resources.Resources.Msg_IN_SEARCH_AGAIN, MsgBoxStyle.OkOnly, "Error")
                                                blnupdate = False


                                                Exit Try


                                            End If
                                        End If
                                    End If
                                End If


                                ' Item-specific and per-item receiving values go into the same
                                ' settings DataSet before InsertINTransaction reads it.
                                If RetrieveItemSpecificInfoForStockUpdate(_ConfirmInfo, INFieldSetting, sdr("ITEM_CODE").ToString) = False Then

                                    blnupdate = False
                                    Exit Try

                                End If

                                If RetrieveGRNInfoForStockUpdatedPerItem(_ConfirmInfo, INFieldSetting, sdr("ITEM_CODE").ToString) = False Then

                                    blnupdate = False
                                    Exit Try

                                End If


                                ' A negative intRet is treated as failure; zero or a positive
                                ' value continues.
                                result = loccls.InsertINTransaction(searchParameters, strResults, INFieldSetting, db)

                                If result.intRet < 0 Then

                                    'insert into tx table transaction failed
                                    blnupdate = False
                                    Exit Try

                                End If

                                ' Each result row's ser_no is written with values from the current
                                ' supplier row; the update must report exactly one affected row or
                                ' the method returns False.
                                For Each sdrw As DataRow In result.dtResult.Rows

                                    cmd.CommandText = "update B040_P_GOODS_RECEIVING_DETAIL_REV SET ser_no=@ser_no" & _
                                                        ",store_line_item_no=@store_line_item_no" & _
                                                        ",store_item_no=@store_item_no" & _
                                                        ",lct_code=@lct_code" & _
                                                        ",batch_no=@batch_no" & _
                                                        ",lot_no=@lot_no"
                                    ' cmd is reused for every result row, so its parameters are
                                    ' cleared to avoid a second set with the same names.
                                    cmd.Parameters.Clear()
                                    cmd.Parameters.AddWithValue("@ser_no", sdrw("ser_no").ToString)
                                    cmd.Parameters.AddWithValue("@store_line_item_no", sdr("suppliercode").ToString)
                                    cmd.Parameters.AddWithValue("@store_item_no", sdr("itemcode").ToString)
                                    cmd.Parameters.AddWithValue("@lct_code", sdr("strLctcode").ToString)
                                    cmd.Parameters.AddWithValue("@batch_no", sdr("strBatchNo").ToString)
                                    cmd.Parameters.AddWithValue("@lot_no", sdr("strLotNo").ToString)


                                    Dim inscoun As Integer = cmd.ExecuteNonQuery()

                                    If inscoun <> 1 Then
                                        blnupdate = False
                                        Exit Try

                                    End If

                                    ' The supplier row's strLctCode is replaced with the formatted
                                    ' location from the result row, and this value is what later
                                    ' reaches _ConfirmInfo.dsResult.
                                    sdr("strLctCode") = oGlobalVariable.FormatDBString(sdrw("strLctcode").ToString)

                                Next

                            End If

                        Next

                        ' Copied after all supplier rows are processed, so the caller sees their
                        ' updated strLctCode values.
                        _ConfirmInfo.dsResult = Supplierdataset.Copy()

                    End If
                End If

            End If


            ' Reached only when no step exited early, including when the revision has no supplier
            ' rows.
            blnupdate = True

        Catch ex As SqlException

            MsgBox(ex.Message)
            blnupdate = False

        End Try


        Return (blnupdate)


    End Function

    ''' <summary>
    ''' Only strType "STK_UPDATE" does any work; any other value returns False without opening the
    ''' database, though Finally still calls CloseDB. The five steps run in order under one
    ''' transaction, and a False from any of them rolls all of them back.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean


        Dim sqlcmd As SqlCommand = Nothing
        Dim strsql As StringBuilder = Nothing
        ConfirmTxn = False

        Try
            sqlcmd = New SqlCommand
            strsql = New StringBuilder

            Select Case _ConfirmInfo.strType

                Case "STK_UPDATE"

                    db.OpenDB()
                    sqlcmd.Connection = db.DBConnection

                    ' The transaction is started with T-SQL text instead of a SqlTransaction
                    ' object, so every later command on this connection, including those in the
                    ' called methods, belongs to it until COMMIT TRAN or Rollback without setting
                    ' a Transaction property.
                    sqlcmd.CommandText = "BEGIN TRAN"
                    sqlcmd.ExecuteNonQuery()


                    ' HOLDLOCK keeps shared locks on what each SELECT reads until the transaction
                    ' ends; the rows are discarded because only the locks matter.
                    sqlcmd.CommandText = "SELECT TOP 1 1 FROM B040_P_GOODS_RECEIVING_REV WITH (HOLDLOCK);SELECT TOP 1 1 FROM B040_P_GOODS_RECEIVING_DETAIL_REV WITH (HOLDLOCK);" & _
                                         "SELECT TOP 1 1 FROM B040_P_PO_REV WITH (HOLDLOCK);SELECT TOP 1 1 FROM B040_P_PO_DETAIL_REV WITH (HOLDLOCK);SELECT TOP 1 1 FROM SR_MOVEMENT WITH (HOLDLOCK)"
                    sqlcmd.ExecuteNonQuery()

                    If UpdateGoodsReceivingTxnTable(_ConfirmInfo) = False Then
                        sqlcmd.CommandText = "Rollback"
                        sqlcmd.ExecuteNonQuery()
                        ' Returning inside Try still runs Finally, so the connection is closed
                        ' after the rollback.
                        Return False
                    End If

                    If UpdateGoodsReceivingToPurchase(_ConfirmInfo) = False Then
                        sqlcmd.CommandText = "Rollback"
                        sqlcmd.ExecuteNonQuery()
                        Return False
                    End If

                    If UpdateGoodsReceivingToPurchaseForNonInventory(_ConfirmInfo) = False Then
                        sqlcmd.CommandText = "Rollback"
                        sqlcmd.ExecuteNonQuery()
                        Return False
                    End If

                    If UpdateStoreStockToSrMovement(_ConfirmInfo) = False Then
                        sqlcmd.CommandText = "Rollback"
                        sqlcmd.ExecuteNonQuery()
                        Return False
                    End If

                    ' Checked last because the serial numbers it counts are written by
                    ' UpdateStoreStockToSrMovement; it sees them uncommitted because it runs in
                    ' the same session.
                    If IsSerialNoGenerated(_ConfirmInfo) = False Then
                        sqlcmd.CommandText = "Rollback"
                        sqlcmd.ExecuteNonQuery()
                        MsgBox("No Serial Numbers were selected for confirm.")
                        Return False
                    End If

                    sqlcmd.CommandText = "COMMIT TRAN"
                    sqlcmd.ExecuteNonQuery()

                    ConfirmTxn = True

            End Select

        Catch ex As Exception

            ' Rollback is attempted and any error from it is swallowed, for example when no
            ' transaction is left open; ConfirmTxn stays False.
            MsgBox(ex.Message)
            Try
                sqlcmd.CommandText = "Rollback"
                sqlcmd.ExecuteNonQuery()
            Catch
            End Try
            sqlcmd.Dispose()
            strsql = Nothing
        Finally

            db.CloseDB()
        End Try
    End Function
#End Region

#Region " Criteria "

    ''' <summary>
    ''' Returns True when the count is greater than zero. On an SqlException the message is shown
    ''' and False is returned.
    ''' </summary>
    Protected Function IsSerialNoGenerated(ByRef _confirmInfo As ConfirmInfo) As Boolean

        Dim blnSerialNoGenerated As Boolean = True

        Try
            Dim cmd As New SqlCommand()
            cmd.Connection = db.DBConnection
            ' count(SER_NO) already skips nulls, so the extra condition leaves the count
            ' unchanged; rev_txn_no is concatenated into the text.
            cmd.CommandText = "select count(SER_NO) from B040_P_GOODS_RECEIVING_DETAIL_REV where rev_txn_no = " & _confirmInfo.intRevTxnNo & " and ser_no is not null "
            ' Zero means no detail row of the revision has a serial number.
            If CInt(cmd.ExecuteScalar) = 0 Then
                blnSerialNoGenerated = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            blnSerialNoGenerated = False
        End Try

        Return blnSerialNoGenerated

    End Function


    ''' <summary>
    ''' Filter values for goods-receiving searches; the string fields start empty rather than
    ''' Nothing, while TxnDateFrom and TxnDateTo start at DateTime's default value.
    ''' </summary>
    Public Class SearchGoodsReceivingCriteria

        Public strPONO As String = String.Empty
        Public strGRNNo As String = String.Empty
        Public strPurchasePaymentNo As String = String.Empty
        Public strGReturnNo As String = String.Empty
        Public strSupplier As String = String.Empty
        Public strStatus As String = String.Empty
        Public SupplierName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As DateTime
        Public TxnDateTo As DateTime
        Public ModUser As String = String.Empty

    End Class
#End Region

#Region " Structures "

    ''' <summary>
    ''' Header values of a goods-receiving revision; only the string reserve columns are initialised
    ''' to empty, and every other field keeps its type's default.
    ''' </summary>
    Public Class GoodsReceivingRevRelTable

        Public strRevisionNo As String
        Public strStatus As String

        Public dtTxnDate As Date
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As Date

        Public strSuppCode As String
        Public strSuppName As String

        Public strBillTo As String
        Public strContact As String
        Public strTelNo As String
        Public strFaxNo As String
        Public strPayTerm As String
        Public strSupplierInvoiceNo As String
        Public strSupplierDoNo As String

        Public strCurrency As String

        Public strShipTo As String
        Public strReceiveBy As String
        Public bShipToSame As Boolean
        Public bMultipleSupp As Boolean
        Public strOperationTask As String
        Public IntCostCenter As Integer
        Public strRemark As String

        Public intCompanyID As Integer

        Public strReserveCol1 As String = String.Empty
        Public strReserveCol2 As String = String.Empty
        Public strReserveCol3 As String = String.Empty
        Public strReserveCol4 As String = String.Empty
        Public strReserveCol5 As String = String.Empty
        Public strReserveCol6 As String = String.Empty
        Public strReserveCol7 As String = String.Empty
        Public strReserveCol8 As String = String.Empty
        Public dtReserveCol9 As Date
        Public dtReserveCol10 As Date
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String = String.Empty

    End Class

    ''' <summary>
    ''' A goods-receiving revision detail line; ItemType starts as Common.PO_UD_ITEM_TYPE, and
    ''' strings without an initialiser, such as strItemCode or strSerialNo, start as Nothing.
    ''' </summary>
    Public Class GoodsReceivingRevRelDetailTable

        Public intIDX As Integer

        Public intRevTxnNo As Integer

        Public ItemType As String = Common.PO_UD_ITEM_TYPE
        Public strStatus As String = String.Empty

        Public strPONO As String 'strTxnNo
        Public intPoRevTxnNo As Integer

        Public strItemCode As String
        Public strItemDesc As String
        Public strSuppItemCode As String

        Public dblReceivedQty As Double
        Public dblPurchaseQty As Double

        Public PurchaseUOM As String
        Public ReceivedUOM As String

        Public ReceivedDate As Date

        Public dbTotalStoreQty As Double = 0
        Public dbBalToPay As Double = 0

        Public strReserveCol1 As String = String.Empty
        Public strReserveCol2 As String = String.Empty
        Public strReserveCol3 As String = String.Empty
        Public strReserveCol4 As String = String.Empty
        Public strReserveCol5 As String = String.Empty
        Public strReserveCol6 As String = String.Empty

        Public dtReserveCol7 As Date
        Public dtReserveCol8 As Date

        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean

        Public BatchNo As String = String.Empty
        Public LotNo As String = String.Empty
        Public Packing As String = String.Empty
        Public WoNo As String = String.Empty

        Public ExpiryDate As Date
        Public ProduceDate As Date
        Public ProdStage As String = String.Empty

        Public intCompanyID As Integer

        Public strSerialNo As String

        Public strLctCode As String
        Public strStoreItemCode As String
        Public strStoreItemUOM As String

        Public dblStoreQty As Double
        Public MoreDesc As String = String.Empty

    End Class

    ''' <summary>
    ''' As a Structure it is copied on assignment and when passed ByVal, so changes made to a copy
    ''' do not reach the original.
    ''' </summary>
    Public Structure GetTxnCriteria

        Public strPONo As String
        Public strGRNNo As String
        Public intRevTxnNo As Integer
        Public strType As String 'A010,Purchase order/inventory


    End Structure

    ''' <summary>
    ''' Also a value type, holding a transaction number with its company and revision number, and
    ''' copied the same way on assignment.
    ''' </summary>
    Public Structure GoodsReceivingMasterTable

        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer

    End Structure

#End Region

End Class

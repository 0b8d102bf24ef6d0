' Confirms a stock IN for the selected item and unit. The confirm handler checks locations,
' quantity and the transaction allowance, then validates locations. It pads the location table to
' the required count, sets the default operator and converts the cost in StoreItemDataset, and
' writes the transaction. installedlocDt's ReturnDataSet carries the locations between steps:
' LocationDataTable is merged into it, ValidateLoc and the insert both receive it, and the
' validation check reads results from it. Typed item codes are accepted only after permission,
' edition, limit and length checks, and Enter in the UOM lookup moves focus on.
Imports Chronos.SharedControl
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStorage
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Global Variables"
    ''' <summary>
    ''' Rows of the IN being confirmed, with the first table read by the confirm; an empty operator
    ''' and the cost are changed in place before it is passed to the insert.
    ''' </summary>
    Private StoreItemDataset As DataSet
    ''' <summary>
    ''' The serials and locations this IN needs, as the screen starts them (1) and Add Info and the
    ''' location search set them (g_iSerialNoRequired, g_sLocationRequired); the confirm reads them.
    ''' </summary>
    Private ReadOnly Property prdSerialRequired As Integer
        Get
            Return g_iSerialNoRequired
        End Get
    End Property
    ''' <summary>
    ''' Multiplied with prdSerialRequired for the transaction-limit check, and used as the target
    ''' row count when the location table is padded.
    ''' </summary>
    Private ReadOnly Property prdLocationRequired As Integer
        Get
            Return g_sLocationRequired
        End Get
    End Property
    'The datatable save the selected location
    Private LocationDataTable As DataTable
    ' Bin Hub
    Private installedlocDt As SearchResult
    ''' <summary>
    ''' First table is the item list bound to ItemLookupEdit; AddItemCodeToLookupTable appends to it
    ''' and rebinds.
    ''' </summary>
    Private ItemDataSet As DataSet
    ''' <summary>
    ''' Passed to ValidateLoc only; the insert gets the separate sParam built in the confirm.
    ''' </summary>
    Private m_sParam As SearchParams
#End Region

#Region "Controls"
#End Region

#Region "Button Click Event"

    ''' <summary>
    ''' Show Confirm Message
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdConfirm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        'check location is selected or not
        Me.Cursor = Cursors.WaitCursor

        ' Each early exit below resets the cursor itself, because the wait cursor is set first and
        ' nothing else restores it.
        If LocationDataTable Is Nothing Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_LOCATION_NOT_SELECTED, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        'Check the quantity according to the Value filled
        If CheckDefaultQty() < 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        ' Bin Hub
        If SetInstalledLocDtINTransaction(StoreItemDataset, LayoutControlINCustom) < 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' Bin Hub
        If Not installedlocDt.ReturnDataSet.Tables.Contains(LocationDataTable.TableName) Then
            installedlocDt.ReturnDataSet.Tables.Add(LocationDataTable)
        Else
            If installedlocDt.ReturnDataSet.Tables(ConstTableName.TABLE_Location).Columns.Contains(ConstColumnName.Movement_Flag) Then
                installedlocDt.ReturnDataSet.Tables(ConstTableName.TABLE_Location).Columns.Remove(ConstColumnName.Movement_Flag)
            End If
        End If

        If Not installedlocDt Is Nothing Then installedlocDt.UserID = _globalObjects.CurrentUser.UserID

        If _globalObjects.UserProfile.IsTransactionLimit Then
            _globalObjects.UserProfile.GetInitialTxnCountFromDB(_globalObjects.LocalDBConn)
            ' Each serial in each location counts as one transaction, e.g. balance 10 with 3
            ' serials and 2 locations leaves 4 and continues, while balance 6 leaves 0 and is
            ' blocked, since zero is treated as exhausted.
            Dim intRemaining As Integer = _globalObjects.UserProfile.GetTxnLimitBalance() - prdSerialRequired * prdLocationRequired
            If intRemaining <= 0 Then
                _globalObjects.UserProfile.ShowLimitMessage(LookAndFeel, _globalObjects.UserProfile.GetTxnLimitBalance(), ProductEditionLimitControl.LimitMessageType.transaction)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        ' Must run before the check below, which reads TABLE_ValidationResult from the same
        ' ReturnDataSet.
        Dim objINClass As New clsIN
        'check location is valid or not
        objINClass.ValidateLoc(installedlocDt, _globalObjects.LocalDBConn, m_sParam, True)


        'Check the location has been used or not
        If Not installedlocDt Is Nothing AndAlso installedlocDt.ReturnDataSet.Tables(TABLE_ValidationResult).Rows.Count > 0 Then
            ' Lists each storage-location row as code and serial, joined by comma and new line,
            ' e.g. "A01 (S1)," then "A02 (S2)" on the next line.
            Dim arrRow() As DataRow = installedlocDt.ReturnDataSet.Tables(TABLE_Location).Select(ConstColumnName.MoveFlag & " = '" & OperationMode.StorageLocation & "'")
            If arrRow.Length > 0 Then
                Dim drLocation As DataRow
                Dim displayString As String = String.Empty
                For Each drLocation In arrRow
                    If displayString.Trim() = String.Empty Then
                        displayString = displayString + drLocation(COLUMN_LocationCode).ToString + " (" + drLocation(COLUMN_SerialNo).ToString + ")"
                    Else
                        displayString = displayString + "," + vbCrLf + drLocation(COLUMN_LocationCode).ToString + " (" + drLocation(COLUMN_SerialNo).ToString + ")"
                    End If
                    drLocation = Nothing 'add 20160513
                Next

                ' Bin Hub
                If displayString.Trim() <> String.Empty Then
                    ' Stops before any database write so the user can search for locations again.
                    XtraMessageBox.Show(LookAndFeel, displayString + My.Resources.Resources.Msg_IN_SEARCH_AGAIN, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

            End If
        End If

        'Storage reqired location
        Dim iCount As Integer
        Dim sParam As New SearchParams
        sParam.ItemCode = ItemLookupEdit.EditValue.ToString
        sParam.ItemUOM = itemUOMLookup.EditValue.ToString
        sParam.LocationRequired = prdLocationRequired
        sParam.CompanyID = _globalObjects.CompanyID
        sParam.SerialNoRequired = prdSerialRequired
        ' CDbl converts the quantity text, so TxtQty has to hold a number here.
        sParam.StoreQty = CDbl(TxtQty.Text)


        ' Bin Hub
        Dim allLocationCount As Integer = (prdLocationRequired - installedlocDt.ReturnDataSet.Tables(TABLE_Location).Rows.Count)
        If allLocationCount > 0 Then
            Dim arrRow() As DataRow = installedlocDt.ReturnDataSet.Tables(TABLE_Location).Select(ConstColumnName.MoveFlag & " = '" & OperationMode.StorageLocation & "'")
            If arrRow.Length > 0 Then
                Dim rowTemp As DataRow = arrRow(0)
                Dim dataCount As Integer = prdLocationRequired - installedlocDt.ReturnDataSet.Tables(TABLE_Location).Rows.Count
                For iCount = 0 To dataCount - 1
                    Dim dr As DataRow = installedlocDt.ReturnDataSet.Tables(TABLE_Location).NewRow
                    dr.ItemArray = rowTemp.ItemArray
                    installedlocDt.ReturnDataSet.Tables(TABLE_Location).Rows.Add(dr)
                Next
            End If
        End If

        ' default IN operator
        If My.Settings.Default_IN_OPE.ToString.Trim <> String.Empty Then
            ' Only the first row with an empty operator gets the configured default; other empty
            ' rows stay empty.
            Dim arrRow() As DataRow = StoreItemDataset.Tables(0).Select(ConstColumnName.Trans_Operator & " = ''")
            If arrRow.Length > 0 Then
                arrRow(0).Item(ConstColumnName.Trans_Operator) = My.Settings.Default_IN_OPE
            End If
        End If


        ' Only the first IN row with a currency decides the rate; a currency equal to the local
        ' one, compared trimmed and case-insensitively, gives a rate of 1.
        Dim arrCurrencyRow() As DataRow = StoreItemDataset.Tables(0).Select(ConstColumnName.Trans_Curr & " <> '' and " & ConstColumnName.Movement & " = '" & OperationMode.IN & "'")
        Dim dblExchangeRate As Double = 0.0
        Dim dblExchagneRateToday As Double = 0.0
        If arrCurrencyRow.Length > 0 Then
            dblExchagneRateToday = 0.0
            If arrCurrencyRow(0).Item(ConstColumnName.Trans_Curr).ToString.Trim.ToUpper = _globalObjects.LocalCurrency.ToUpper.Trim Then
                dblExchagneRateToday = 1 'solve bug asign 1 
            Else
                dblExchagneRateToday = getTodayCurrencyRate(_globalObjects.LocalDBConn, arrCurrencyRow(0).Item(ConstColumnName.Trans_Curr).ToString, _globalObjects.LocalCurrency, _globalObjects.CompanyID)
            End If
            ' The first IN row with a cost has it converted to local currency in place, e.g. cost
            ' 100 at rate 4.5 becomes 450.
            Dim arrCost() As DataRow = StoreItemDataset.Tables(0).Select(ConstColumnName.Trans_Cost & " <> '' and " & ConstColumnName.Movement & " = '" & OperationMode.IN & "'")
            If arrCost.Length > 0 Then
                ' dblExchangeRate receives the cost before conversion, not a rate.
                dblExchangeRate = Common.GetDouble(arrCost(0).Item(ConstColumnName.Trans_Cost))
                arrCost(0).Item(ConstColumnName.Trans_Cost) = Common.GetDouble(arrCost(0).Item(ConstColumnName.Trans_Cost)) * dblExchagneRateToday
            End If
        End If

        '----------configuration Location_Level = "0"  if the draft save have location code then update 20130918

        _globalObjects.LocalDBConn.OpenDB()
        Dim sqlLocDraftCmd As New SqlClient.SqlCommand
        sqlLocDraftCmd.CommandType = CommandType.Text
        sqlLocDraftCmd.Connection = _globalObjects.LocalDBConn.DBConnection
        ' Clears the location of draft rows for that source on the same connection the rollback or
        ' commit below is sent on.
        sqlLocDraftCmd.CommandText = " update TB_LocDraft set Loc= '' where Source='TB_IN_WOPAP_TEMP' "
        sqlLocDraftCmd.ExecuteNonQuery()


        'Insert the transaction
        Dim objResult As INConfirmResult
        ' The serial-number insert is chosen only when ReturnDataSet holds a table named
        ' COLUMN_SerialNo.
        If Not installedlocDt.ReturnDataSet.Tables.Contains(COLUMN_SerialNo) Then
            objResult = objINClass.InsertINTransaction(sParam, installedlocDt, StoreItemDataset, _globalObjects.LocalDBConn)
        Else
            objResult = objINClass.InsertINTransactionBySerialNo(sParam, installedlocDt, StoreItemDataset, _globalObjects.LocalDBConn)
        End If
        ' A negative result sends a rollback and any other result a commit on the same command and
        ' connection, and the connection is closed in both branches.
        If objResult.intRet < 0 Then
            sqlLocDraftCmd.CommandText = " Rollback tran " ' add 20160118 quick fix bug when insert tran error but already update draft 
            sqlLocDraftCmd.ExecuteNonQuery()
            _globalObjects.LocalDBConn.CloseDB()

        Else
            sqlLocDraftCmd.CommandText = " Commit tran " ' add 20160118 quick fix bug when insert tran error but already update draft 
            sqlLocDraftCmd.ExecuteNonQuery()
            _globalObjects.LocalDBConn.CloseDB()

        End If

        ' Runs whatever the result, before the message for the result code is chosen.
        ToggleButtonAndMsg(False)
        ' Codes -2 to -10 each name the step that failed; another negative value, such as -1,
        ' shows no message.
        Select Case objResult.intRet
            '=============if insert success, reload grid control ======================='
            '=============If the data insert error, show the message =================='


            Case 0
                UpdateItemLookupEditAfterInsert(ItemLookupEdit, ItemLookupEdit.EditValue.ToString)

            Case -2
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_ITEM, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -3
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_INV_DETAIL, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -4
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_INV, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -5
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_STOCK, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -6
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_STORAGE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -7
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_MOVEMENT, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -8
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_ITEM_LIMIT, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -9
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_LOC_HR, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Case -10
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_FAIL_AT_ITEM_HR, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Select
        ' A negative result only resets the cursor; any other result refreshes the grid and
        ' history, but only 0 also refreshes the item lookup and shows the success message.
        If objResult.intRet < 0 Then
            Me.Cursor = Cursors.Default
        Else
            UpdateGridCtrl(objResult.dtResult)
            UpdateSrMoveHistoryRecord()

            If objResult.intRet = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_INSERT_OK, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            cmdAddItems.Focus()
            Me.Cursor = Cursors.Default
        End If

    End Sub
#End Region

#Region "Private function"
    ''' <summary>
    ''' [7361]
    ''' Update the search history
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateSrMoveHistoryRecord()
        ' Refreshes the search-history records for the confirmed item code in five calls:
        ' category, description, EPC, group and spec.
        Dim srchClass As New clsOUT
        srchClass.UpdateSrMoveHistoryRecordItemCategory(ItemLookupEdit.EditValue.ToString(), _globalObjects.CompanyID, _globalObjects.LocalDBConn)
        srchClass.UpdateSrMoveHistoryRecordItemDesc(ItemLookupEdit.EditValue.ToString, _globalObjects.CompanyID, _globalObjects.LocalDBConn)
        srchClass.UpdateSrMoveHistoryRecordItemEpc(ItemLookupEdit.EditValue.ToString(), _globalObjects.CompanyID, _globalObjects.LocalDBConn)
        srchClass.UpdateSrMoveHistoryRecordItemGroup(ItemLookupEdit.EditValue.ToString(), _globalObjects.CompanyID, _globalObjects.LocalDBConn)
        srchClass.UpdateSrMoveHistoryRecordItemSpec(ItemLookupEdit.EditValue.ToString(), _globalObjects.CompanyID, _globalObjects.LocalDBConn)
        srchClass = Nothing
    End Sub

    ''' <summary>
    ''' Add item to the item tiem lookupedit
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AddItemCodeToLookupTable(ByVal strItemCode As String) As Boolean
        ' Returns True when the code is already listed or was found and added, and False only when
        ' LookupItem finds nothing. When the item is found, ItemDataSet needs an existing first
        ' table to take the new row.
        Dim dr As DataRow
        Dim arrRow() As DataRow = Nothing
        If Not ItemDataSet Is Nothing AndAlso ItemDataSet.Tables.Count > 0 AndAlso ItemDataSet.Tables(0).Rows.Count > 0 Then
            ' Single quotes in the code are escaped so they do not break the Select filter.
            arrRow = ItemDataSet.Tables(0).Select(COLUMN_SKUCode & "='" & _globalObjects.ReplaceSingleQuotation(strItemCode) & "'")
            If arrRow.Length > 0 Then
                Return True
            End If
            arrRow = Nothing
        End If
        dr = Nothing


        ' Unlike ProcessNewValue, this lookup passes True.
        dr = LookupItem(_globalObjects.LocalDBConn, _globalObjects.CompanyID, strItemCode, True)
        If Not dr Is Nothing Then
            Dim drAdd As DataRow
            drAdd = ItemDataSet.Tables(0).NewRow()
            drAdd.Item(COLUMN_SKUCode) = strItemCode.ToString.Trim
            drAdd.Item(COLUMN_ProductName) = dr.Item(COLUMN_ProductName).ToString
            drAdd.Item(COLUMN_ProductUOM) = dr.Item(COLUMN_ProductUOM).ToString
            drAdd.Item(COLUMN_ProductSpec) = dr.Item(COLUMN_ProductSpec).ToString
            drAdd.Item(COLUMN_ProductCategory) = dr.Item(COLUMN_ProductCategory).ToString
            drAdd.Item(COLUMN_ProductGroup) = dr.Item(COLUMN_ProductGroup).ToString

            ItemDataSet.Tables(0).Rows.Add(drAdd)
            ' Marks the new row unchanged so it is not seen as a pending edit in the list.
            ItemDataSet.Tables(0).AcceptChanges()

            ' Clearing the DataSource before setting it again makes the editor rebind to the grown
            ' table.
            ItemLookupEdit.Properties.DataSource = Nothing
            ItemLookupEdit.Properties.DataSource = ItemDataSet.Tables(0)
            ItemLookupEdit.Properties.DisplayMember = ConstColumnName.ItemDisplayMem
            ItemLookupEdit.Properties.ValueMember = COLUMN_SKUCode

            dr = Nothing

        Else
            dr = Nothing
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Setting e.Handled to True accepts the typed value as a new item; each refusal below sets it
    ''' to False and leaves the editor without that value.
    ''' </summary>
    Private Sub ItemLookupEdit_ProcessNewValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ProcessNewValueEventArgs) Handles ItemLookupEdit.ProcessNewValue
        ' If the user click the ESC, will not pop up the interface 20170512
        If e.DisplayValue.ToString = String.Empty Then
            Exit Sub
        End If

        ' Stop inserting the item
        If Not _globalObjects.IsAllowToReceiveFromIN Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_ITEM_FROM_IN + vbCrLf + My.Resources.Resources.Msg_IN_NOT_ALLOW_TO_UPDATE_FROM_IN_PART2, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Stops before any lookup or edition check, so no item can be created from this
            ' screen.
            e.Handled = False
            Exit Sub
        End If

        Dim dr As DataRow
        If _globalObjects.UserProfile.IsEditionLockFeatures(EStockCard.ProductEditionLimitControl.LockFeatures.NoAutoCreateItem) Then
            _globalObjects.UserProfile.ShowEditionLockMsg(LookAndFeel)
            e.Handled = False
            Exit Sub
        End If

        ' A row found here means the code already exists, so it is reported and not created again.
        dr = LookupItem(_globalObjects.LocalDBConn, _globalObjects.CompanyID, e.DisplayValue.ToString, False)
        If Not dr Is Nothing Then
            XtraMessageBox.Show(LookAndFeel, e.DisplayValue.ToString + vbCrLf + My.Resources.Resources.Msg_COM_ADD_LIST_ALD_VOID, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            e.Handled = False

        Else
            ' When the product limit is exceeded, a dialog explains it, and
            ' isExcceedCheckProductLimit is read again once the dialog closes; if it is then
            ' False, UpgradeProductEditionCmd runs. The new value is refused either way.
            If _globalObjects.isExcceedCheckProductLimit AndAlso _globalObjects.UserProfile.isProductExceedLimit() Then
                Dim frm As New XtraFrmQuestion
                frm.WindowState = FormWindowState.Normal
                frm.StartPosition = FormStartPosition.CenterScreen
                frm.lblRemark.Text = vbCrLf + My.Resources.Resources.Msg_COM_EXCEED_LIMIT1 + vbCrLf + vbCrLf _
                                        + My.Resources.Resources.Msg_COM_EXCEED_LIMIT2_1 + vbCrLf + vbCrLf _
                                         + My.Resources.Resources.Msg_COM_EXCEED_LIMIT3
                frm.ShowDialog()
                frm.Dispose()
                frm = Nothing
                If _globalObjects.isExcceedCheckProductLimit = False Then
                    UpgradeProductEditionCmd(_globalObjects.LocalDBConn)
                End If

                e.Handled = False
                Exit Sub
            ElseIf _globalObjects.UserProfile.IsProductLimit AndAlso _globalObjects.UserProfile.isProductExceedLimit() Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_Exceed_WarehouseExpress, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Handled = False
                Exit Sub
            End If

            ' A code longer than the defined length is refused, e.g. with a length of 20, 20
            ' characters pass and 21 are refused.
            If e.DisplayValue.ToString.Length > _globalObjects.geSystemDefine(KeySysDef.K_Sys_Def_ProductCodeLength, "DefineLength") Then  'real sku must +1 for > k_Sys_Def_ProductCodeLength 20171009
                XtraMessageBox.Show(LookAndFeel, e.DisplayValue.ToString + vbCrLf + My.Resources.Resources.Msg_COM_PROD_CODE_LIMIT, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                e.Handled = False
                Exit Sub
            End If

            ' Answering No leaves e.Handled as it was, and no item is created.
            If XtraMessageBox.Show(Me, My.Resources.Resources.Msg_COM_ADD_LIST_START + e.DisplayValue.ToString + My.Resources.Resources.Msg_IN_ADDTOITEMLIST, My.Resources.Resources.Msg_Title_CFM, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                If AddOnFlyItemMaster(_globalObjects.LocalDBConn, e.DisplayValue.ToString, _globalObjects.CompanyID) = True Then
                    ' The cast needs the lookup's DataSource to be an XPServerCollectionSource;
                    ' reloading it lets the new item appear in the list.
                    CType(ItemLookupEdit.Properties.DataSource, DevExpress.Xpo.XPServerCollectionSource).Reload() '20130207 fix bug for repositoryLookup
                    e.Handled = True
                Else
                    e.Handled = False
                    ItemLookupEdit.Focus()
                    ItemLookupEdit.EditValue = Nothing
                End If
            End If


        End If
    End Sub

    ''' <summary>
    ''' Quick key to jump to the next control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub itemUOMLookupedit_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles itemUOMLookup.KeyPress
        ' Only the Enter key with valid display text is handled; other keys pass through
        ' unchanged.
        If CStr(e.KeyChar) = ChrW(Keys.Enter) Then
            If itemUOMLookup.IsDisplayTextValid Then
                itemuomSendkey()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Focus goes to the search button only when the unit is valid and a quantity is entered;
    ''' otherwise a TAB keystroke moves to the next control.
    ''' </summary>
    Private Sub itemuomSendkey()
        If itemUOMLookup.IsDisplayTextValid AndAlso Not TxtQty.Text.Trim = "" Then
            cmdsearch.Focus()
        Else
            SendKeys.Send("{TAB}")
        End If

    End Sub

#End Region

End Class

' Manages the packing detail rows held in m_dsSalesPackingDetail and bound to gc, together with
' the form's buttons and lookups that act on them. A saved transaction loads through
' GetTxnMasterRow, which fills the master fields and then hands the detail rows to
' PopulateTxnDetailData. That method replaces the detail table, rebinds it, caches each item's
' units of measure in m_dsItemUOMLookup and finally calls AddFormatToGridColumn. New items come in
' through AddRecordIntoGridByItem, which imports fetched rows into the same table. Removal marks
' rows deleted by their row number. Both paths rely on the table already being bound and
' formatted.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.localhost

Partial Public Class XtraFrmPackList : Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Refilled by AddNewCustomerOnFly after a customer is added, so the sales-in-charge lookup
    ''' picks up any change made in the dialog.
    ''' </summary>
    Private m_dsSalesInChargeLookup As DataSet
    ''' <summary>
    ''' Used as a cache: its "LookupItemUOM" table gains one row per ItemCode/UOM pair. It must have
    ''' a two-column primary key in that order, or the Rows.Find call in AddUOMIntoHashTbl throws.
    ''' </summary>
    Private m_dsItemUOMLookup As DataSet
    ''' <summary>
    ''' One dataset is shared by both glkCustomer and glkSearchCustomer, so refreshing it updates
    ''' both lookups.
    ''' </summary>
    Private m_dsCustomerLookup As DataSet

#Region "Sub - Add Format to Grid Column"
    ''' <summary>
    ''' Rebinds a fresh view of the detail table and then adjusts captions, widths and edit rights
    ''' for whichever known columns exist. It must therefore run after the table is in place, and
    ''' again whenever the table is replaced.
    ''' </summary>
    Protected Sub AddFormatToGridColumn()
        'Create a new instance of DataViewManager class.
        Dim DvManager As New DataViewManager(m_dsSalesPackingDetail)

        'Specify the DataSource property of the DataGrid object.
        Dim view As DataView
        ' A DataView built with default settings shows only current rows, so rows marked deleted
        ' by RemoveRecordFromListByRowHandle drop out of the display.
        view = DvManager.CreateDataView(m_dsSalesPackingDetail.Tables(0))

        'Display Data
        gc.DataSource = view

        ' Column tweaks are applied only when gv already has columns; with none, only the standard
        ' setup at the end runs.
        If CType(gv.Columns, GridColumnCollection).Count > 0 Then
            If gv.Columns.ColumnByFieldName(Chronos.Localization.cv(Chronos.Localization.LC.batch_no)) IsNot Nothing Then
                ' Each column is looked up first, because indexing gv.Columns with a missing field
                ' name would not give a usable column.
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.batch_no)).OptionsColumn.ShowCaption = False
            End If

            If gv.Columns.ColumnByFieldName(Chronos.Localization.cv(Chronos.Localization.LC.reserve)) IsNot Nothing Then
                ' The vbCrLf splits the header over two lines, which only shows because WordWrap
                ' is switched on for the header in the next line.
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.reserve)).Caption = "Reserve" & vbCrLf & "Qty"
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.reserve)).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If gv.Columns.ColumnByFieldName(Chronos.Localization.cv(Chronos.Localization.LC.needed_no_of_decimal_places_for_qty)) IsNot Nothing Then
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.needed_no_of_decimal_places_for_qty)).OptionsColumn.FixedWidth = True
                ' FixedWidth keeps this column at 75 pixels when other columns are resized.
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.needed_no_of_decimal_places_for_qty)).Width = 75
            End If

            If gv.Columns.ColumnByFieldName(Chronos.Localization.cv(Chronos.Localization.LC.pack_qty)) IsNot Nothing Then
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.pack_qty)).Caption = "Pack" & vbCrLf & "Qty"
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.pack_qty)).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If gv.Columns.ColumnByFieldName(Chronos.Localization.cv(Chronos.Localization.LC.monetary_sym)) IsNot Nothing Then
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.monetary_sym)).Caption = "Monetary" & vbCrLf & "Symbol"
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.monetary_sym)).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If gv.Columns.ColumnByFieldName(Chronos.Localization.cv(Chronos.Localization.LC.net_total)) IsNot Nothing Then
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.net_total)).Caption = "Amount"
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.net_total)).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.net_total)).DisplayFormat.FormatType = FormatType.Numeric
                ' Amounts use m_DetailFormat as a numeric format string, so decimal places follow
                ' that field rather than the data.
                gv.Columns(Chronos.Localization.cv(Chronos.Localization.LC.net_total)).DisplayFormat.FormatString = m_DetailFormat
            End If

            ' Every column is first made editable, then locked unless its field name is in the
            ' list below or is empty. So only the listed columns stay editable. For example, a
            ' pack_qty column is not in the list and ends up read-only.
            For iCnt As Integer = 0 To gv.Columns.Count - 1
                gv.Columns(iCnt).OptionsColumn.AllowEdit = True
                If gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.reserve_doc_no) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.reserve_trans_type) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.reserve_line_no) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.rev_no) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.item_code) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.desc) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.cbm_weight) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.net_total) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.unit_original_currency) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.total_original_currency) And _
                    gv.Columns(iCnt).FieldName <> Chronos.Localization.cv(Chronos.Localization.LC.total_cbm_weight) And _
                    gv.Columns(iCnt).FieldName <> "" Then
                    gv.Columns(iCnt).OptionsColumn.AllowEdit = False
                End If
            Next

        End If

        ' Runs whether or not any columns were found above.
        Call Common.DoGridStandard(gv)

    End Sub
#End Region

#Region "Function - Add Record into grid by SelectedItem"

    ''' <summary>
    ''' If the value already matches an item_code cell, the existing row is focused on its pack_qty
    ''' cell for editing and nothing is added. Otherwise, rows are fetched for the value and
    ''' imported, so an item appears at most once through this path.
    ''' </summary>
    Protected Sub AddRecordIntoGridByItem(ByVal ValueToMap As String)
        Dim iMatchRow As Integer = -1

        ' The search starts at row handle 0. When nothing matches, the handle returned fails
        ' IsValidRowHandle and the else branch runs.
        iMatchRow = gv.LocateByValue(0, gv.Columns.Item(Chronos.Localization.cv(Chronos.Localization.LC.item_code)), ValueToMap)
        If gv.IsValidRowHandle(iMatchRow) Then
            gv.FocusedRowHandle() = iMatchRow
            gv.FocusedColumn() = gv.Columns.Item(Chronos.Localization.cv(Chronos.Localization.LC.pack_qty))
        Else
            Dim objNewPack As New clsNewSalesPack(m_objDBsetting)
            Dim strCus As String = String.Empty

            If Not Me.glkCustomer.EditValue Is Nothing Then
                If Not (Me.glkCustomer.EditValue.ToString.Trim = String.Empty) Then strCus = Me.glkCustomer.EditValue.ToString
            End If

            ' Nothing is added when the call returns no dataset, no table or zero rows.
            Dim dsTemp As DataSet = objNewPack.GetSalesPackDetailsByItemCode(iCompID, ValueToMap)

            If Not dsTemp Is Nothing AndAlso dsTemp.Tables.Count > 0 AndAlso dsTemp.Tables(0).Rows.Count > 0 Then
                ' Numbering happens before the import, so the copied rows carry whatever
                ' GiveNumberToEachMasterRow assigned against iMaxNo.
                GiveNumberToEachMasterRow(dsTemp, iMaxNo)

                ' ImportRow copies each row into the detail table, and the bound view then shows
                ' it without a rebind.
                PopulateRowIntoSalesPackingDetail(dsTemp)
            End If

            objNewPack = Nothing

        End If

    End Sub
#End Region

#Region " Procedure - PopulateRowIntoSalesPackingDetail "

    ''' <summary>
    ''' Rows already marked deleted in the source are skipped. All others are copied with their
    ''' values and row state, and the columns are matched by name.
    ''' </summary>
    Protected Sub PopulateRowIntoSalesPackingDetail(ByVal ds As DataSet)
        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        Me.m_dsSalesPackingDetail.Tables(0).ImportRow(dr)
                    End If
                Next
            End If
        End If
    End Sub

#End Region

#Region "Function - Remove Record From Grid By Selected RowHandle"
    ''' <summary>
    ''' Works only on a focused data row (handle 0 or above). A focused group row or no focus does
    ''' nothing.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim RowHandle As Integer = -1
        RowHandle = gv.FocusedRowHandle

        If RowHandle >= 0 Then
            ' Integer.Parse throws if the focused row has no numeric row_no value.
            Dim strKey As Integer = Integer.Parse(gv.GetRowCellValue(RowHandle, Chronos.Localization.cv(Chronos.Localization.LC.row_no)).ToString)
            Dim FoundRows() As DataRow
            If Not m_dsSalesPackingDetail Is Nothing AndAlso m_dsSalesPackingDetail.Tables.Count > 0 AndAlso m_dsSalesPackingDetail.Tables(0).Rows.Count > 0 Then
                ' Builds a filter such as "<row_no field>=7"; Chr(61) is the equals sign. Every
                ' row sharing that number is deleted, not just the focused one.
                FoundRows = m_dsSalesPackingDetail.Tables(0).Select(Chronos.Localization.cv(Chronos.Localization.LC.row_no) & Chr(61) & strKey & "")
                If Not FoundRows Is Nothing AndAlso FoundRows.Length > 0 Then
                    For Each dr As DataRow In FoundRows
                        If dr.RowState <> DataRowState.Deleted Then
                            ' Delete removes an Added row outright and marks a loaded row Deleted,
                            ' so it can still be reported as a removal.
                            dr.Delete()
                        End If
                    Next
                End If
            Else
                ' Reached when the detail table is missing or empty, and deletes the row behind
                ' the focused handle directly.
                gv.GetDataRow(RowHandle).Delete()
            End If

        End If

    End Sub
#End Region

#Region "Sub - Add UOM into Hashtable for store loop-up location per Item"
    ''' <summary>
    ''' Fetches units of measure for an item only when the cache has no row for that item yet. This
    ''' makes repeated calls for the same code, as in PopulateTxnDetailData's loop, cost one lookup.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)

        ' The item code is passed through RemoveSQuote and trimmed before it goes inside the
        ' quoted filter value.
        Dim drArr() As DataRow = Me.m_dsItemUOMLookup.Tables("LookupItemUOM").Select("ItemCode" & _
                                                      "='" & RemoveSQuote(ItemCode).Trim & "'")

        If drArr.Length = 0 Then
            Dim dsTemp As DataSet = Nothing

            dsTemp = Common.LookupItemUOM(m_objDBsetting, iCompID, ItemCode, False, Nothing)

            If Not dsTemp Is Nothing AndAlso dsTemp.Tables.Count > 0 Then
                For Each dr2 As DataRow In dsTemp.Tables(0).Rows
                    If dr2.RowState <> DataRowState.Deleted Then
                        Dim drFound As DataRow = Nothing
                        ' Find on the composite key skips pairs already cached, so a returned UOM
                        ' is never added twice.
                        drFound = Me.m_dsItemUOMLookup.Tables("LookupItemUOM").Rows.Find(New String() {dr2("ItemCode").ToString, dr2("UOM").ToString})
                        If drFound Is Nothing Then
                            Dim drNew As DataRow = Nothing
                            drNew = Me.m_dsItemUOMLookup.Tables("LookupItemUOM").NewRow

                            drNew("ItemCode") = dr2("ItemCode").ToString
                            drNew("UOM") = dr2("UOM").ToString
                            Me.m_dsItemUOMLookup.Tables("LookupItemUOM").Rows.Add(drNew)
                        End If
                    End If
                Next

            End If

            dsTemp = Nothing

        End If

    End Sub
#End Region

#Region " Event - Remove record from grid Click "
    Private Sub RepcmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        Call RemoveRecordFromListByRowHandle()
    End Sub
#End Region

#Region " Event - Clear btn"

    ''' <summary>
    ''' Clears customer, reserve, grid and transaction state before resetting lookups and defaults.
    ''' The final calls then set control enablement for a blank entry.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()

        ResetGridLookup()

        Call InitDefaultValue()

        Call ClearSearchPanel()

        Call EnableControl(String.Empty)

        EnableOrDisableIfSONOExists(True)

        ClearDynamicText()

    End Sub
#End Region

#Region " Event - Close btn"

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

#Region " Event - Customer Lookup Edit Value Changed "

    Private Sub glkCustomer_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged
        ' Null or blank selections are ignored, so clearing the lookup does not fetch customer
        ' info.
        If Me.glkCustomer.EditValue Is Nothing Then Exit Sub
        If Me.glkCustomer.EditValue.ToString.Trim = String.Empty Then Exit Sub

        ' Choosing the cNEW entry opens the add-customer dialog first. GetSelectedCustomerInfo
        ' still runs afterwards with whatever EditValue holds at that point.
        If Me.glkCustomer.EditValue.ToString.Equals(cNEW) Then

            AddNewCustomerOnFly()

        End If

        GetSelectedCustomerInfo(Me.glkCustomer.EditValue.ToString)

    End Sub

    Protected Sub AddNewCustomerOnFly()

        Dim ds As New DataSet
        ds = Common.LookupCustomerSchema(m_objDBsetting, iCompID)

        ' The new row is created from the schema but not added to the table; the dialog receives
        ' it through FocusedRow in Add_Mode.
        Dim rRow As DataRow = ds.Tables(0).NewRow

        Dim dlg As New XtraFrmCustomer
        dlg.StartPosition = FormStartPosition.CenterScreen
        dlg.OriginalDs = ds

        dlg.FocusedRow = rRow
        dlg.TableMode = CurrentMode.Add_Mode

        ' ShowDialog blocks until the dialog closes, so it is only disposed after the user
        ' finishes.
        dlg.ShowDialog()
        dlg.Dispose()
        dlg = Nothing
        ds.Dispose()
        ds = Nothing

        ' The lookups are reloaded after the dialog so a newly saved customer can be selected.
        ResourceCommon.PopulateCustomerLookup(m_objDBsetting, iCompID, Me.glkCustomer, Me.m_dsCustomerLookup, True)
        ResourceCommon.PopulateCustomerLookup(m_objDBsetting, iCompID, Me.glkSearchCustomer, Me.m_dsCustomerLookup, True)
        ResourceCommon.PopulateSalesInChargeLookup(m_objDBsetting, iCompID, Me.glkSalesInCharge, Me.m_dsSalesInChargeLookup)

    End Sub

#End Region

#Region " Event - Toggle Customization Form on Showing "

    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub
#End Region

#Region " Event - Multiple Item "

    Private Sub cmdMultipleItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click
        Dim ItemCode As String = String.Empty

        If Not Me.glkItem.EditValue Is Nothing Then
            ItemCode = Me.glkItem.EditValue.ToString
        End If

        ' Searches inventory items, seeded with the current item selection, or an empty string
        ' when there is none.
        Dim objResult As SearchItemResult = XtraFrmSearchItem.SearchItemResults(ItemCode, True, ItemType.Inventory)

        If objResult.bStatus Then

            ' The search result's strWhereClause is what gets passed on as the value to match
            ' against item_code.
            AddRecordIntoGridByItem(objResult.strWhereClause)

            ' EditValue is cleared so the lookup shows NullText. NullText shows the first chosen
            ' code, with " ..." added when there are several: ["A1","B2"] shows "A1 ...".
            Me.glkItem.EditValue = Nothing

            If objResult.arrItemCode.Count = 1 Then
                Me.glkItem.Properties.NullText = objResult.arrItemCode.Item(0).ToString
            ElseIf objResult.arrItemCode.Count > 1 Then
                Me.glkItem.Properties.NullText = objResult.arrItemCode.Item(0).ToString & " " & "..."
            End If

        End If

    End Sub
#End Region

#Region " Event - Search "

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        ' EditValue must not be null here or ToString throws. A value other than the three
        ' constants leaves the click with no effect.
        Dim sRadio As String = Me.cmbSearchBy.EditValue.ToString

        If sRadio = cPACK_NO Then

            GetSalesPackDetail(sender)

        ElseIf sRadio = cPICK_NO Then

            GetSalesPickings(sender)

        ElseIf sRadio = cSO_NO Then

            GetSalesDetails(sender)

        End If

    End Sub
#End Region

#Region " Sub - Get Trxn Master Row "

    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)

        Dim strPackNo As String = SelectedRow(Chronos.Localization.cv(Chronos.Localization.LC.pack_no)).ToString
        ' CInt throws if rev_txn_no is DBNull, so the selected row must carry a revision number.
        Dim intRev_Txn_No As Integer = CInt(SelectedRow(Chronos.Localization.cv(Chronos.Localization.LC.rev_txn_no)))
        Dim sono As String = SelectedRow(Chronos.Localization.cv(Chronos.Localization.LC.sono)).ToString

        Dim oGetTxnCriteria As New clsNewSalesPack.GetTxnCriteria

        oGetTxnCriteria.intRevTxnNo = intRev_Txn_No
        oGetTxnCriteria.strPackNo = strPackNo
        oGetTxnCriteria.strSONO = sono
        ' The same criteria object drives the master, detail and attachment queries, so all three
        ' refer to one pack and revision.
        oGetTxnCriteria.strType = cSALES_PACKING

        Dim objNewPack As New clsNewSalesPack(m_objDBsetting)
        Dim dsMaster As DataSet = objNewPack.GetTransactionMaster(oGetTxnCriteria)

        If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then

            PopulateTxnMasterData(dsMaster)
            Me.m_strTxnNo = strPackNo
            Me.m_intCurrentRevisionTxnNo = intRev_Txn_No
            ' Read after PopulateTxnMasterData, so it reflects whatever that call leaves in
            ' txtRevision. The transaction fields change only when a master row was found.
            Me.m_strCurrentRevisionNo = Me.txtRevision.Text.Trim

        End If


        ' Detail rows are loaded even when no master row came back.
        Dim dsDetail As DataSet = objNewPack.GetTransactionDetail(oGetTxnCriteria)

        ' When the record has no detail rows, the grid is rebound to the empty table.
        If Not dsDetail Is Nothing AndAlso dsDetail.Tables.Count > 0 Then

            GiveNumberToEachMasterRow(dsDetail, iMaxNo)
            PopulateTxnDetailData(dsDetail)
        End If

        Dim dsAttach As DataSet = objNewPack.GetTransactionAttachment(oGetTxnCriteria)

        If Not dsAttach Is Nothing AndAlso dsAttach.Tables.Count > 0 AndAlso dsAttach.Tables(0).Rows.Count > 0 Then
            ' A copy is kept so later changes do not touch the returned dataset. With no
            ' attachments, m_dsAttachedFile must already exist for Rows.Clear.
            m_dsAttachedFile = dsAttach.Tables(0).Copy()
        Else
            Me.m_dsAttachedFile.Rows.Clear()
        End If
        ' The attachment control gets its own copy, separate from m_dsAttachedFile.
        PopulateAttachmentCtrl(Me.HyperLinkEditAttachment, Me.m_dsAttachedFile.Copy())

        PopulateConvertToInfo()

        objNewPack = Nothing

        Me.glkCustomer.Focus()

    End Sub
#End Region

#Region " Sub - Populate Trxn Detail Data "

    ''' <summary>
    ''' Replaces rather than merges the detail table, so any unsaved rows are lost. AcceptChanges
    ''' marks every loaded row Unchanged, so later edits, additions and deletions are tracked
    ''' against this load.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)

        Me.m_dsSalesPackingDetail.Tables.Clear()
        Me.m_dsSalesPackingDetail.Tables.Add(dsDetail.Tables(0).Copy)
        ' Renamed so the view below can find the table by name, whatever name the source table
        ' had.
        Me.m_dsSalesPackingDetail.Tables(0).TableName = "SalesPackingDetail"
        Me.m_dsSalesPackingDetail.AcceptChanges()

        Dim dtViewPacking As DataView
        Dim DvManager As New DataViewManager(Me.m_dsSalesPackingDetail)
        dtViewPacking = DvManager.CreateDataView(Me.m_dsSalesPackingDetail.Tables("SalesPackingDetail"))

        ' The data source is cleared before the new view is assigned so the binding picks up the
        ' replaced table.
        gc.DataSource = Nothing
        gc.DataSource = dtViewPacking
        gc.ForceInitialize()

        ' The UOM cache is filled for each item before formatting. Repeated item codes cost one
        ' lookup because AddUOMIntoHashTbl skips items already cached.
        For Each dr As DataRow In Me.m_dsSalesPackingDetail.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted Then
                AddUOMIntoHashTbl(dr(Chronos.Localization.cv(Chronos.Localization.LC.item_code)).ToString)
            End If
        Next

        ' Binds another view of the same table and applies the column rules; it must come after
        ' the table replacement above.
        Call AddFormatToGridColumn()

    End Sub
#End Region

End Class

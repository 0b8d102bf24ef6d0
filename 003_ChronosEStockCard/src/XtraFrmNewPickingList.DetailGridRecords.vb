' Runs the detail grid of the picking-list form. It binds the grid to table 0 of
' m_dsSalesPickingDetail, sets column captions, formats and edit rights, and handles the delete,
' clear, close and customer-lookup events. To add an item, AddRecordIntoGridByItem fetches its
' detail rows for the chosen customer, numbers them from m_CounterRunningNo, and merges them into
' that table through PopulateRowIntoSalesPickingDetail. Deleting a row goes back through the
' counter numbers given at that step. AddFormatToGridColumn reads m_dsSalesPickingDetail directly,
' so that dataset must exist before it is called.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds the PickableItemUOM table that AddUOMIntoHashTbl checks by stock code and fills with
    ''' item/UOM pairs.
    ''' </summary>
    Private m_dsSalesDetailItemUOM As DataSet
    ''' <summary>
    ''' Only tested for Nothing; row removal for rows without an SO number goes ahead only once this
    ''' has been assigned.
    ''' </summary>
    Private m_dsSODetail As DataSet
    ''' <summary>
    ''' Keeps the dataset returned by the label-replacement call, so the next call can be given it
    ''' back.
    ''' </summary>
    Private m_dsNoneInclusiveDetail As DataSet
    ''' <summary>
    ''' Rebuilt on each AddFormatToGridColumn call with the item code of every non-deleted row whose
    ''' item code is not blank.
    ''' </summary>
    Private m_DuplicateNoneInclusiveItemList As New ArrayList
    ''' <summary>
    ''' Rebuilt alongside the list above, but only with item codes from rows that have an SO number
    ''' and whose Inclusive value converts to True.
    ''' </summary>
    Private m_NoneInclusiveNonSONOItemCodeList As New ArrayList
    ''' <summary>
    ''' Running number handed to GiveNumberToEachMasterRow when fetched rows are numbered before
    ''' merging.
    ''' </summary>
    Private m_CounterRunningNo As Int32

    Protected Sub AddFormatToGridColumn()
        ' A new view of table 0 is bound on each call, so rows later added to or deleted from that
        ' table show in the grid through this view.
        gc.DataSource = New DataViewManager(m_dsSalesPickingDetail).CreateDataView(m_dsSalesPickingDetail.Tables(0))
        If gv.Columns.Count > 0 Then
            If gv.Columns.ColumnByFieldName(ReservedCol1) IsNot Nothing Then
                gv.Columns(ReservedCol1).OptionsColumn.ShowCaption = False
            End If
            If gv.Columns.ColumnByFieldName(UOMCode) IsNot Nothing Then
                gv.Columns(UOMCode).Caption = EBTrans.UOM(eStkData.langId)
                gv.Columns(UOMCode).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns(UOMCode).AppearanceHeader.TextOptions.HAlignment = HorzAlignment.Center
                gv.Columns(UOMCode).Width = 60
            End If
            If gv.Columns.ColumnByFieldName("UOMAltQty") IsNot Nothing Then
                gv.Columns("UOMAltQty").Caption = "Sas"
            End If
            If gv.Columns.ColumnByFieldName("UnitPrice") IsNot Nothing Then
                gv.Columns("UnitPrice").OptionsColumn.FixedWidth = True
                gv.Columns("UnitPrice").Width = 75
            End If
            If gv.Columns.ColumnByFieldName("ItemDesc") IsNot Nothing Then
                gv.Columns("ItemDesc").Caption = EBTrans.Desc_Item(eStkData.langId)
            End If
            If gv.Columns.ColumnByFieldName("ItemSpec") IsNot Nothing Then
                gv.Columns("ItemSpec").Caption = "Spesifikasi"
            End If
            If gv.Columns.ColumnByFieldName("BatchNo") IsNot Nothing Then
                gv.Columns("BatchNo").Caption = "Batch"
                gv.Columns("BatchNo").AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If
            If gv.Columns.ColumnByFieldName("ReservedCol5") IsNot Nothing Then
                gv.Columns("ReservedCol5").Caption = "Item Desc 2"
                gv.Columns("ReservedCol5").AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gv.Columns("ReservedCol5").DisplayFormat.FormatType = FormatType.Numeric
                gv.Columns("ReservedCol5").DisplayFormat.FormatString = gFormatNumeric
            End If

            ' On the first call there is no earlier dataset, so Nothing is passed; after that the
            ' kept dataset is passed back in.
            If m_dsNoneInclusiveDetail Is Nothing Then
                m_dsNoneInclusiveDetail = Common.ReplaceGridColumnNameWithLookupSettingLabel(eStkData.DBSetting, gv, eStkData.langId, Nothing, True, Common.LabelSettingSet.OUTONly)
            Else
                m_dsNoneInclusiveDetail = Common.ReplaceGridColumnNameWithLookupSettingLabel(eStkData.DBSetting, gv, eStkData.langId, m_dsNoneInclusiveDetail, True, Common.LabelSettingSet.OUTONly)
            End If
            ' Both lists are rebuilt from scratch each call.
            m_DuplicateNoneInclusiveItemList.Clear()
            m_NoneInclusiveNonSONOItemCodeList.Clear()
            ' Example: a row with ItemCode A, SOTxnNo SO1 and Inclusive "True" goes into both
            ' lists. A row with ItemCode B and a blank SOTxnNo goes only into the first. Deleted
            ' rows and rows with a blank item code are skipped.
            For Each dr As DataRow In m_dsNoneInclusiveDetail.Tables(0).Rows
                If dr.RowState <> DataRowState.Deleted Then
                    If Common.GetString(dr("ItemCode")).Trim <> String.Empty Then
                        m_DuplicateNoneInclusiveItemList.Add(Common.GetString(dr("ItemCode")))
                        If Common.GetString(dr("SOTxnNo")).Trim <> String.Empty Then
                            If CBool(Common.GetString(dr("Inclusive"))) Then
                                m_NoneInclusiveNonSONOItemCodeList.Add(dr("ItemCode"))
                            End If
                        End If
                    End If
                End If
            Next

            ' Every column is first made editable and shown in the customization form. Editing is
            ' then turned off for each column whose field name is neither in the fixed list nor
            ' equal to one of the collected item codes, so UnitPrice, for one, ends up read-only.
            For i As Integer = 0 To gv.Columns.Count - 1
                gv.Columns(i).OptionsColumn.AllowEdit = True
                gv.Columns(i).OptionsColumn.ShowInCustomizationForm = True
                If gv.Columns(i).FieldName <> ItemDesc _
                And gv.Columns(i).FieldName <> UOMCode _
                And gv.Columns(i).FieldName <> UOMQty _
                And gv.Columns(i).FieldName <> "ReservedCol5" _
                And gv.Columns(i).FieldName <> "ItemSpec" _
                And gv.Columns(i).FieldName <> "BatchNo" _
                And gv.Columns(i).FieldName <> "DtlReference" _
                And gv.Columns(i).FieldName <> "SOTxnNo" _
                And gv.Columns(i).FieldName <> "ItemCode" _
                And m_DuplicateNoneInclusiveItemList.Contains(gv.Columns(i).FieldName) = False Then
                    gv.Columns(i).OptionsColumn.AllowEdit = False
                End If
            Next

            Call SetupColWidthFitToView(gv)
            ' The counter column is pinned at 30 pixels, with no caption, moving or resizing,
            ' after the fit-to-view sizing has run.
            If gv.Columns.ColumnByFieldName(CounterCol) IsNot Nothing Then
                gv.Columns(CounterCol).OptionsColumn.ShowCaption = False
                gv.Columns(CounterCol).Width = 30
                gv.Columns(CounterCol).OptionsColumn.FixedWidth = True
                gv.Columns(CounterCol).OptionsColumn.AllowMove = False
                gv.Columns(CounterCol).OptionsColumn.AllowSize = False
            End If
        End If
        ' The standard grid setup runs even when the grid has no columns.
        Call Common.DoGridStandard(gv)
    End Sub

    Protected Sub AddRecordIntoGridByItem(ByVal ValueToMap As String)
        If m_dsSalesPickingDetail IsNot Nothing Then
            If m_dsSalesPickingDetail.Tables.Count > 0 Then
                ' Select skips rows already marked Deleted, so only live rows of this item count
                ' as existing.
                Dim drCheckItemExists() As DataRow = m_dsSalesPickingDetail.Tables(0).Select("ItemCode='" & AddSQuote(ValueToMap) & "'")
                If drCheckItemExists.Length > 0 Then
                    ' The default button is No. Answering Yes removes only the rows of this item,
                    ' and the item is then loaded fresh.
                    Dim iResponse As DialogResult = XtraMessageBox.Show(LookAndFeel, ItemWarnOverwriteExistingRow, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                    If iResponse = Windows.Forms.DialogResult.No Then
                        ' The lookup is left holding an empty string and nothing is loaded.
                        glkItem.EditValue = Nothing
                        glkItem.EditValue = String.Empty
                        Exit Sub
                    ElseIf iResponse = Windows.Forms.DialogResult.Yes Then
                        For Each drExisting As DataRow In drCheckItemExists
                            ' Rows.Remove takes the rows out of the table entirely rather than
                            ' marking them Deleted, so no Deleted-state trace of them is left.
                            m_dsSalesPickingDetail.Tables(0).Rows.Remove(drExisting)
                        Next
                    End If
                End If
            End If
        End If

        Dim c As DevExpress.XtraGrid.Columns.GridColumn

        Dim RecordPosition As Int32 = -1
        c = gv.Columns("ItemCode")
        ' Searches the ItemCode column from row handle 0. A valid handle means the item is still
        ' shown, so that row is focused on its quantity column instead of being fetched again.
        RecordPosition = gv.LocateByValue(0, c, ValueToMap)
        If gv.IsValidRowHandle(RecordPosition) Then
            gv.FocusedRowHandle = RecordPosition
            gv.FocusedColumn = gv.Columns("UOMQty")
        Else
            Dim MNSP As New clsNewSalesPicking(eStkData.DBSetting)
            Dim strCustCode As String = String.Empty
            ' A blank customer lookup sends an empty customer code to the fetch.
            If glkCustomer.EditValue IsNot Nothing AndAlso glkCustomer.EditValue.ToString.Trim <> String.Empty Then
                strCustCode = glkCustomer.EditValue.ToString
            End If
            Dim ds As DataSet = MNSP.GetSalesPickingDetailsByItemCode(eStkData.langId, ValueToMap, strCustCode)
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                ' Rows are numbered before merging, and these counter values are what
                ' RemoveRecordFromListByRowHandle later matches on.
                GiveNumberToEachMasterRow(ds, m_CounterRunningNo)
                PopulateRowIntoSalesPickingDetail(ds)
            End If
            MNSP = Nothing
        End If


    End Sub

    ''' <summary>
    ''' Merges fetched rows keyed by SOTxnNo plus DtlReference. Example: an incoming row SO1/5 that
    ''' matches an existing row overwrites only that row's PQOrderedQty and leaves its other columns
    ''' as they are. An unmatched row, or a row missing either key, is appended.
    ''' </summary>
    Protected Sub PopulateRowIntoSalesPickingDetail(ByVal ds As DataSet)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            For Each DR As DataRow In ds.Tables(0).Rows
                If DR.RowState <> DataRowState.Deleted Then
                    If Not Convert.IsDBNull(DR("SOTxnNo")) AndAlso Not Convert.IsDBNull(DR("DtlReference")) Then
                        ' DtlReference is not wrapped in quotes in this filter, unlike SOTxnNo.
                        Dim drFounded() As DataRow = m_dsSalesPickingDetail.Tables(0).Select("SOTxnNo='" & AddSQuote(DR("SOTxnNo").ToString) & "' AND DtlReference=" & AddSQuote(DR("DtlReference").ToString) & "")
                        If drFounded IsNot Nothing AndAlso drFounded.Length > 0 Then
                            For Each drFound As DataRow In drFounded
                                If drFound.RowState <> DataRowState.Deleted Then
                                    drFound.Item("PQOrderedQty") = DR("PQOrderedQty")
                                End If
                            Next
                        Else 'cannot find the SOTxnNo and DtlReference

                            ' ImportRow copies the row's values and its row state into the detail
                            ' table.
                            m_dsSalesPickingDetail.Tables(0).ImportRow(DR)
                        End If
                    Else
                        ' Rows without both keys are always appended, so loading the same such row
                        ' twice gives two rows.
                        m_dsSalesPickingDetail.Tables(0).ImportRow(DR)
                    End If

                End If
            Next
        End If
    End Sub

    Protected Sub RemoveRecordFromListByRowHandle()
        Dim ihRow As Int32 = -1

        ihRow = gv.FocusedRowHandle
        ' Negative handles, such as no focused row or a non-data row, leave the table untouched.
        If ihRow >= 0 Then
            ' Int32.Parse needs the counter cell to hold integer text.
            Dim iCounter As Int32 = Int32.Parse(gv.GetRowCellValue(ihRow, CounterCol).ToString)
            ' For a row without an SO number, every row sharing its counter value is deleted. For
            ' example, two rows numbered 3 both go.
            If gv.GetRowCellValue(ihRow, SOTxnNo).ToString.Trim = String.Empty Then
                If m_dsSODetail IsNot Nothing AndAlso m_dsSalesPickingDetail.Tables.Count > 0 AndAlso m_dsSalesPickingDetail.Tables(0).Rows.Count > 0 Then
                    Dim drDeleteThisRowBasedOnSNID() As DataRow = m_dsSalesPickingDetail.Tables(0).Select(CounterCol & "=" & iCounter & "")
                    If drDeleteThisRowBasedOnSNID IsNot Nothing AndAlso drDeleteThisRowBasedOnSNID.Length > 0 Then
                        For Each dr As DataRow In drDeleteThisRowBasedOnSNID
                            If dr.RowState <> DataRowState.Deleted Then
                                dr.Delete()
                            End If
                        Next
                    End If
                End If
            Else
                ' A row with an SO number is deleted on its own. Delete marks it Deleted, or
                ' removes it outright if it was added since the last AcceptChanges.
                gv.GetDataRow(ihRow).Delete()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when no PickableItemUOM row has this stock code. It then looks up the item's UOMs
    ''' and adds each item/UOM pair not already present, filling only ItemCode and UOMCode.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        Dim drUOMDefault() As DataRow = m_dsSalesDetailItemUOM.Tables("PickableItemUOM").Select("stkCode='" & AddSQuote(ItemCode).Trim & "'")
        If drUOMDefault.Length = 0 Then
            Dim dsUOM As DataSet = Nothing
            dsUOM = Common.LookupItemUOM(eStkData.DBSetting, eStkData.langId, ItemCode, False, Nothing)
            If dsUOM IsNot Nothing AndAlso dsUOM.Tables.Count > 0 Then
                For Each dr As DataRow In dsUOM.Tables(0).Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        Dim drFound As DataRow = Nothing
                        ' Rows.Find with two values needs the table's primary key to be these two
                        ' columns in this order; a pair that is already present is skipped, so no
                        ' duplicates are added.
                        drFound = m_dsSalesDetailItemUOM.Tables("PickableItemUOM").Rows.Find(New String() {dr(Common.ItemCode).ToString, dr(Common.UOMCode).ToString})
                        If drFound Is Nothing Then
                            Dim newRow As DataRow = Nothing
                            newRow = m_dsSalesDetailItemUOM.Tables("PickableItemUOM").NewRow
                            newRow.Item("ItemCode") = dr(Common.ItemCode).ToString
                            newRow.Item("UOMCode") = dr(Common.UOMCode).ToString
                            m_dsSalesDetailItemUOM.Tables("PickableItemUOM").Rows.Add(newRow)
                        End If
                    End If
                Next
            End If
            dsUOM = Nothing
        End If
    End Sub

    Private Sub RepcmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        RemoveRecordFromListByRowHandle()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' The reset steps run in this order. Control enabling comes last but one, with an empty
        ' string and with True for the SO-dependent controls.
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ResetGridLookup()
        InitDefaultValue()
        ClearSearchPanel()
        EnableControl(String.Empty)
        EnableOrDisableIfSONOExists(True)
        ClearDynamicText()

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub glkCustomer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged
        ' A cleared or blank customer selection loads nothing.
        If glkCustomer.EditValue Is Nothing Then Exit Sub
        If glkCustomer.EditValue.ToString.Trim = String.Empty Then Exit Sub
        ' The sentinel entry starts customer creation. EditValue is then read again, so whatever
        ' value creation leaves in the lookup is the customer whose details are loaded.
        If glkCustomer.EditValue.ToString.Equals(CreateNewCustomer) Then
            AddNewCustomerOnFly()
        End If

        GetSelectedCustomerInfo(glkCustomer.EditValue.ToString)

    End Sub
End Class

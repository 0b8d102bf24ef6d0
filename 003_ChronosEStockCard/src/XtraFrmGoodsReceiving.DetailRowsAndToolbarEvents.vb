' Maintains the goods receiving form's detail grids and toolbar actions. It copies rows into the
' inventory table (index 0) and the non-inventory table of m_dsGoodsReceivingDetail, deletes the
' focused grid row, and caches each item's units of measure. It also loads an existing transaction
' and handles the clear, close, search, multi-item and supplier-change events. Both grids are
' bound to DataViews over that shared DataSet, so deleting or importing rows there changes what
' the grids show. Loading runs in a fixed order: master first, so the revision fields are set,
' then numbered detail rows, the UOM cache, and finally attachments.
#Region "Imports"

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns

#End Region

Partial Public Class XtraFrmGoodsReceiving
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Class Level Variables"

    ''' <summary>
    ''' Refilled by AddNewSupplierOnFly for both glkSupplier and glkSearchSupplier, so the two
    ''' lookups share this one DataSet.
    ''' </summary>
    Private m_dsSupplier As DataSet 'use to store supplier data
    ''' <summary>
    ''' Row-number based deletion in RemoveRecordFromListByRowHandle only runs while this is not
    ''' Nothing.
    ''' </summary>
    Private m_dsGRNPO As DataSet
    ''' <summary>
    ''' Set together with m_FormerGRNNo and m_lastRevisionNo, and only when the master query returns
    ''' a row.
    ''' </summary>
    Private m_PrevRevisionTxnNo As Integer ' hold the previous revision transaction no, of the current GRN transaction
    Private m_FormerGRNNo As String ' hold the current grn no
    Private m_lastRevisionNo As String
    ''' <summary>
    ''' Reset to 1 before each loaded transaction's detail rows are numbered.
    ''' </summary>
    Private giRowNumber As Integer
#End Region

#Region "Controls"

#End Region


#Region "Self-defined function"

    ''' <summary>
    ''' Copies every non-deleted row of the first table into the inventory detail table, matching
    ''' columns by name. A null DataSet or an empty table adds nothing, and deleted rows are skipped
    ''' because their values can no longer be read.
    ''' </summary>
    Protected Sub PopulateRowIntoGoodsReceivingDetail(ByVal ds As DataSet)
        If ds IsNot Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In ds.Tables(0).Rows
                        If row.RowState <> DataRowState.Deleted Then
                            m_dsGoodsReceivingDetail.Tables(0).ImportRow(row)
                        End If
                    Next row
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the inventory version, but the rows go into the table named tblNonInventoryDetail.
    ''' </summary>
    Protected Sub PopulateRowIntoGoodsReceivingDetailNonInventory(ByVal ds As DataSet)
        If ds IsNot Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each row As DataRow In ds.Tables(0).Rows
                        If row.RowState <> DataRowState.Deleted Then
                            m_dsGoodsReceivingDetail.Tables(Me.tblNonInventoryDetail).ImportRow(row)
                        End If
                    Next row
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A negative handle (no focused data row) does nothing. Rows that have an item code are
    ''' deleted directly. A row with a blank item code is matched by its RowNumber instead, and
    ''' every non-deleted row in table 0 with that number is deleted. Delete only marks loaded rows
    ''' as Deleted, while newly added rows leave the table at once.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim iRowHandle As Integer = -1

        iRowHandle = Me.gv.FocusedRowHandle
        If iRowHandle >= 0 Then
            ' RowNumber must hold an integer: a blank or null value makes Integer.Parse throw.
            Dim iRowNumber As Integer = Integer.Parse(Me.gv.GetRowCellValue(iRowHandle, XGoodsReceivingDetail.RowNumber).ToString())
            If Me.gv.GetRowCellValue(iRowHandle, XGoodsReceivingDetail.GridItemCode).ToString().Trim() = String.Empty Then
                ' Means item code is not set , use row number to match instead
                If m_dsGRNPO IsNot Nothing AndAlso m_dsGoodsReceivingDetail.Tables.Count > 0 Then
                    If m_dsGoodsReceivingDetail.Tables(0).Rows.Count > 0 Then
                        Dim arrTemp() As DataRow
                        ' For a focused row numbered 3, the filter becomes the RowNumber column
                        ' name followed by "=3".
                        arrTemp = m_dsGoodsReceivingDetail.Tables(0).Select(XGoodsReceivingDetail.RowNumber & "=" & iRowNumber & "")
                        If arrTemp IsNot Nothing AndAlso arrTemp.Length > 0 Then
                            For Each dr As DataRow In arrTemp
                                If dr.RowState <> DataRowState.Deleted Then
                                    dr.Delete()
                                End If
                            Next dr
                        End If
                    End If
                End If

            Else
                ' GetDataRow resolves the grid handle to the underlying DataRow behind the
                ' DataView.
                Me.gv.GetDataRow(iRowHandle).Delete()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Non-inventory rows are always deleted through the focused handle; no row-number matching is
    ''' done.
    ''' </summary>
    Protected Sub RemoveRecordFromListByRowHandleForNonInventory()
        Dim iRowHandle As Integer = -1

        iRowHandle = Me.gvNonInventory.FocusedRowHandle
        If iRowHandle >= 0 Then
            Me.gvNonInventory.GetDataRow(iRowHandle).Delete()
        End If
    End Sub


    ''' <summary>
    ''' The database is queried only when no row for this item is cached yet. Each returned
    ''' (ItemCode, UOM) pair is then added unless Find already locates it.
    ''' </summary>
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)

        ' use item code to lookup the item code that in the hash table (m_dsUOM)
        Dim arr() As DataRow
        arr = m_dsUOM.Tables(Me.tblItemUOM).Select(XItemUOM.ItemCode & " = " & ConvertToSingleQuotedParameter(ItemCode).Trim() & "")
        If arr.Length = 0 Then
            ' if new row is not existed

            ' go look up the item uom table
            Dim ds As DataSet = Nothing
            ds = Common.LookupItemUOM(goDBsetting, giUserID, ItemCode, False, Nothing)
            If ds IsNot Nothing AndAlso ds.Tables.Count > 0 Then
                For Each uomRow As DataRow In ds.Tables(0).Rows
                    If uomRow.RowState <> DataRowState.Deleted Then
                        Dim existingRow As DataRow = Nothing
                        Dim uomRows As DataRowCollection = m_dsUOM.Tables(Me.tblItemUOM).Rows
                        Dim keys(1) As String
                        keys(0) = uomRow.Item(XItemUOM.ItemCode).ToString()
                        keys(1) = uomRow.Item(XItemUOM.UOM).ToString()
                        ' Rows.Find with two values requires tblItemUOM to have a two-column
                        ' primary key in ItemCode, UOM order; without a primary key it throws.
                        existingRow = uomRows.Find(keys)
                        If existingRow Is Nothing Then
                            Dim newRow As DataRow = Nothing
                            ' Only ItemCode and UOM are copied into the cache row; any other
                            ' columns keep their defaults.
                            newRow = m_dsUOM.Tables(Me.tblItemUOM).NewRow()
                            newRow.Item(XItemUOM.ItemCode) = uomRow.Item(XItemUOM.ItemCode).ToString()
                            newRow.Item(XItemUOM.UOM) = uomRow.Item(XItemUOM.UOM).ToString()
                            m_dsUOM.Tables(Me.tblItemUOM).Rows.Add(newRow)
                        End If
                    End If
                Next uomRow
            End If
            ds = Nothing
        End If
    End Sub

#End Region

#Region "EventLists"

    Private Sub RepcmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        Me.RemoveRecordFromListByRowHandle()
    End Sub

    ''' <summary>
    ''' Resets supplier, grid and transaction state first, then applies defaults and re-enables the
    ''' controls.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Me.ClearSupplierInfo()
        Me.ClearReserveColValue()
        Me.ClearGridDetail()
        Me.ClearTxn()
        Me.ResetGridLookup()
        Me.InitDefaultValue()
        Me.ClearSearchPanel()
        Me.EnableControl(String.Empty)
        Me.EnableOrDisableIfPONOExistsEnabele(True)
        Me.ClearDynamicText()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Seeds the search with the current item lookup value and opens it in inventory mode. On
    ''' success the chosen items are added through the returned where clause. The lookup is then
    ''' emptied and its NullText shows the first code, for example "A1..." when A1 and B2 were
    ''' picked. An empty selection leaves NullText unchanged.
    ''' </summary>
    Private Sub cmdMultipleItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click

        Dim strItemCode As String = String.Empty
        If Me.glkItem.EditValue IsNot Nothing Then
            strItemCode = Me.glkItem.EditValue.ToString()
        End If

        Dim searchItemResult As SearchItemResult

        ' specify this form is opening in Inventory mode
        searchItemResult = XtraFrmSearchItem.SearchItemResults(strItemCode, True, ItemType.Inventory)
        If searchItemResult.bStatus Then
            Me.AddRecordIntoGridByItem(searchItemResult.strWhereClause)
            Me.glkItem.EditValue = Nothing
            If searchItemResult.arrItemCode.Count = 1 Then
                Me.glkItem.Properties.NullText = searchItemResult.arrItemCode.Item(0).ToString()
            Else
                If searchItemResult.arrItemCode.Count > 1 Then
                    Me.glkItem.Properties.NullText = searchItemResult.arrItemCode.Item(0).ToString() & "..."
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Ignores null or blank values. The not-found sentinel first opens the new-supplier dialog.
    ''' Every non-blank value, including that one, then loads supplier details and the supplier's PO
    ''' lookup.
    ''' </summary>
    Private Sub glkSupplier_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkSupplier.EditValueChanged

        If Me.glkSupplier.EditValue Is Nothing Then Exit Sub
        If Me.glkSupplier.EditValue.ToString().Trim() = String.Empty Then Exit Sub

        If Me.glkSupplier.EditValue.ToString().Equals(POPFromList.lookupSupplierNOTFOUNDLIST) Then
            ' if is the last row, means is looking 
            ' looking forward to add one new supplier on the fly
            Me.AddNewSupplierOnFly()

        End If

        Me.GetSelectedSuppllierInfo(Me.glkSupplier.EditValue.ToString())
        Me.FillLookupGRNPO(Me.glkSupplier.EditValue.ToString())

    End Sub

    ''' <summary>
    ''' Builds an empty row from the supplier schema and edits it in a modal supplier form in table
    ''' mode. Afterwards both supplier lookups are repopulated so a newly saved supplier appears in
    ''' them.
    ''' </summary>
    Protected Sub AddNewSupplierOnFly()
        Dim supplierForm As XtraFrmSupplier


        Dim ds As New DataSet
        ds = Common.LookupSupplierSchema(goDBsetting, giUserID)
        Dim row As DataRow
        row = ds.Tables(0).NewRow()

        supplierForm = New XtraFrmSupplier
        supplierForm.StartPosition = FormStartPosition.CenterScreen
        supplierForm.OriginalDs = ds
        supplierForm.FocusedRow = row
        supplierForm.TableMode = True
        supplierForm.ShowDialog()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        supplierForm.Dispose()
        supplierForm = Nothing

        ds.Dispose()
        ds = Nothing

        ResourceCommon.PopulateSupplierLookup(goDBsetting, giUserID, Me.glkSupplier, Me.m_dsSupplier, True)
        ResourceCommon.PopulateSupplierLookup(goDBsetting, giUserID, Me.glkSearchSupplier, Me.m_dsSupplier, True)

    End Sub

    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        Me.lycMain.ShowCustomizationForm()
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        ' cmbSearchBy must have a value, since ToString on Nothing throws; values other than the
        ' two search modes do nothing.
        Dim strSearchBy As String = cmbSearchBy.EditValue.ToString()

        If strSearchBy = SearchPOorGRN.SearchPO Then
            Me.GetPurchaseOrderDetail(sender)
        ElseIf strSearchBy = SearchPOorGRN.SearchGRN Then
            Me.GetGoodsReceiveDetails(sender)  ' search in goods receiving
        End If
    End Sub
    ''' <summary>
    ''' SelectedRow must supply GRNNo, RevTxnNo and PONo, and RevTxnNo must be non-null for CInt.
    ''' One criteria object drives the master, detail and attachment queries.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)

        Dim strGRNNo As String = SelectedRow.Item(XGoodsReceivingMaster.GRNNo).ToString()
        Dim iRevTxnNo As Integer = CInt(SelectedRow.Item(XGoodsReceivingMaster.RevTxnNo))
        Dim strPONo As String = SelectedRow.Item(XPurchaseOrderMaster.PONo).ToString()

        Dim objGRBO As clsNewGoodsReceiving
        Dim criteria As clsNewGoodsReceiving.GetTxnCriteria
        criteria = New clsNewGoodsReceiving.GetTxnCriteria
        Dim dsMaster As DataSet
        Dim dsDetail As DataSet
        Dim dsAttachment As DataSet

        With criteria
            .intRevTxnNo = iRevTxnNo
            .strGRNNo = strGRNNo
            .strPONo = strPONo
            .strType = BisFilterType.All

        End With
        objGRBO = New clsNewGoodsReceiving(goDBsetting)
        dsMaster = objGRBO.GetTransactionMaster(criteria)
        If dsMaster IsNot Nothing AndAlso dsMaster.Tables.Count > 0 Then
            If dsMaster.Tables(0).Rows.Count > 0 Then
                Me.PopulateTxnMasterData(dsMaster)
                m_FormerGRNNo = strGRNNo
                m_PrevRevisionTxnNo = iRevTxnNo
                ' Read after PopulateTxnMasterData so it captures the revision of the transaction
                ' just loaded.
                Me.m_lastRevisionNo = Me.txtRevision.Text.Trim()
            End If
        End If


        dsDetail = objGRBO.GetTransactionDetail(criteria)
        If dsDetail IsNot Nothing AndAlso dsDetail.Tables.Count > 0 Then
            ' Both grids are cleared and nothing is populated only when table 0 is empty and a
            ' second table exists that is also empty. Otherwise the detail rows are numbered and
            ' bound.
            Dim bNoRecord As Boolean = True
            If dsDetail.Tables(0).Rows.Count = 0 Then
                Me.gc.DataSource = Nothing
            Else
                bNoRecord = False
            End If

            If dsDetail.Tables.Count > 1 AndAlso dsDetail.Tables(1).Rows.Count = 0 Then
                Me.gcNonInventory.DataSource = Nothing
            Else
                bNoRecord = False
            End If
            If bNoRecord = False Then
                giRowNumber = 1
                Me.GiveNumberToEachMasterRow(dsDetail, giRowNumber) ' give number to each of the master grid row
                Me.PopulateTxnDetailData(dsDetail)
            End If
        End If


        dsAttachment = objGRBO.GetTransactionAttachment(criteria)
        If dsAttachment IsNot Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
            ' A copy is kept so the form's table is independent of the returned DataSet. When
            ' there are no attachments, existing rows are cleared but the table's schema stays.
            m_DTAttachment = dsAttachment.Tables(0).Copy()
        Else
            Me.m_DTAttachment.Rows.Clear()
        End If
        ' The editor receives a further copy, so changes there do not touch m_DTAttachment.
        PopulateDocumentMasterToHyperLnkEdt(HyperLinkEditAttachment, m_DTAttachment.Copy)

        Me.PopulateConvertToInfo()

        objGRBO = Nothing

        Me.glkSupplier.Focus()

    End Sub


    ''' <summary>
    ''' Rebuilds m_dsGoodsReceivingDetail from scratch: all tables are dropped, then table 0 is
    ''' copied in and renamed tblGoodsReceivingDetail. That table is bound to gc and the UOM cache
    ''' is filled for each item; the non-inventory table is then copied in and bound to
    ''' gcNonInventory.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)

        Me.m_dsGoodsReceivingDetail.Tables.Clear()
        Me.m_dsGoodsReceivingDetail.Tables.Add(dsDetail.Tables(0).Copy())
        Me.m_dsGoodsReceivingDetail.Tables(0).TableName = tblGoodsReceivingDetail
        ' Marks the loaded rows Unchanged, so later deletions are tracked as Deleted instead of
        ' removed outright.
        Me.m_dsGoodsReceivingDetail.AcceptChanges()

        Dim dvManager As New DataViewManager(m_dsGoodsReceivingDetail)
        Dim dv As DataView

        dv = dvManager.CreateDataView(Me.m_dsGoodsReceivingDetail.Tables(Me.tblGoodsReceivingDetail))
        ' Clearing the source first forces the grid to rebind to the new view.
        Me.gc.DataSource = Nothing

        Me.gc.DataSource = dv
        ' Creates the grid columns now so that AddFormatToGridColumn can format them.
        Me.gc.ForceInitialize()

        For Each detailRow As DataRow In Me.m_dsGoodsReceivingDetail.Tables(0).Rows
            If detailRow.RowState <> DataRowState.Deleted Then
                Me.AddUOMIntoHashTbl(detailRow.Item(XGoodsReceivingDetail.GridItemCode).ToString())
            End If
        Next detailRow

        Me.AddFormatToGridColumn()

        ' seperate non inventory item into new table
        If Not Me.m_dsGoodsReceivingDetail.Tables.Contains(Me.tblNonInventoryDetail) Then
            ' dsDetail must contain a table with this name, or the lookup fails.
            Me.m_dsGoodsReceivingDetail.Tables.Add(dsDetail.Tables(Me.tblNonInventoryDetail).Copy)

            Me.m_dsGoodsReceivingDetail.Tables(Me.tblNonInventoryDetail).AcceptChanges()

            Dim dv1 As DataView

            dv1 = dvManager.CreateDataView(Me.m_dsGoodsReceivingDetail.Tables(Me.tblNonInventoryDetail))
            Me.gcNonInventory.DataSource = Nothing

            Me.gcNonInventory.DataSource = dv1
            Me.gcNonInventory.ForceInitialize()

            Me.AddFormatToGridNonInventoryColumn()

        End If


    End Sub

#End Region

End Class

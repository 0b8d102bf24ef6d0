' Shows a saved shipment's detail lines in the grid and handles the form's toolbar events. Loading
' a shipment reads the master, detail and attachment datasets by ship number, revision and sales
' order. It then rebinds the grid to a fresh copy of the detail table in m_dsSalesShipDetail and
' formats the grid columns. New blank lines and loaded lines are both numbered through
' GiveNumberToEachMasterRow with intBusRowNo, and deleting a line matches that number against the
' focused row's internal key. A cache of item and UOM pairs, filled per item on demand, backs the
' UOM lookup, which is filtered to the focused row's item.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmShipList
Inherits DevExpress.XtraEditors.XtraForm

#Region "Member Variable"

''' <summary>
''' Cache of item and UOM pairs in the table "UOM". AddUOMIntoHashTbl calls Rows.Find with two
''' values, so this table's primary key must be the Item_Code and UOM_Code columns.
''' </summary>
Private m_dsALLUOM As DataSet
''' <summary>
''' Customer listing shared by both customer lookups and reloaded into them after a quick-create.
''' </summary>
Private m_dsCustomerListing As DataSet
''' <summary>
''' Attachment rows of the loaded shipment. The empty-result branch of GetTxnMasterRow clears this
''' table in place, so it must already exist before the first load.
''' </summary>
Private tblPortNameAttachment As DataTable
''' <summary>
''' Passed to GiveNumberToEachMasterRow both for new blank rows and for loaded detail rows.
''' </summary>
Private intBusRowNo As Integer

#End Region

#Region "ClassLevel"
''' <summary>
''' With focused item "A1" the popup filter becomes [Item_Code] = 'A1', passed through sDBStr before
''' quoting. If the grid has no rows, the handle is invalid or the item code is blank, the previous
''' filter stays in place.
''' </summary>
Protected Sub SetUOMFilterForSelectedRow(ByRef RepSender As RepositoryItemGridLookUpEdit, ByVal Rowhandle As Integer)
    Try

        If gv.RowCount > 0 Then
            If gv.IsValidRowHandle(Rowhandle) Then

                Dim strItemCode As String = String.Empty

                strItemCode = gv.GetRowCellValue(Rowhandle, gc_Col_ItemCode).ToString.Trim
                If Not strItemCode.Trim.Equals(String.Empty) Then
                    RepSender.View.ActiveFilterString = "[Item_Code] = '" & sDBStr(strItemCode).Trim & "'"
                End If
            End If

        End If
    Catch ex As System.IndexOutOfRangeException

    End Try
End Sub

''' <summary>
''' Builds a new DataView over table 0 and binds the grid to it on every call, then sets captions
''' from Common.recermap. Each column is formatted only if the view has a column for that field, so
''' a result set without a field is skipped rather than failing.
''' </summary>
Protected Sub AddFormatToGridColumn()
    Dim dvSalesShip As DataView
    Dim dvm As New DataViewManager(m_dsSalesShipDetail)
    dvSalesShip = dvm.CreateDataView(m_dsSalesShipDetail.Tables(0))
    gc.DataSource = dvSalesShip
    If gv.Columns.Count > 0 Then

        If gv.Columns.ColumnByFieldName(gc_col_Revision) IsNot Nothing Then
            ' The Revision column keeps its header, but the header shows no caption text.
            gv.Columns(gc_col_Revision).OptionsColumn.ShowCaption = False
        End If

        If gv.Columns.ColumnByFieldName(gc_col_LineNo) IsNot Nothing Then
            gv.Columns(gc_col_LineNo).Caption = Common.recermap(gc_col_LineNo)
            gv.Columns(gc_col_LineNo).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
            gv.Columns(gc_col_LineNo).DisplayFormat.FormatType = FormatType.Numeric
        End If

        If gv.Columns.ColumnByFieldName(gc_col_ETD) IsNot Nothing Then
            ' The ETD column is fixed at 75 pixels so that layout changes do not resize it.
            gv.Columns(gc_col_ETD).OptionsColumn.FixedWidth = True
            gv.Columns(gc_col_ETD).Width = 75
        End If

        If gv.Columns.ColumnByFieldName(gc_col_ItemCode) IsNot Nothing Then
            gv.Columns(gc_col_ItemCode).Caption = Common.recermap(gc_col_ItemCode)
            gv.Columns(gc_col_ItemCode).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
        End If

        If gv.Columns.ColumnByFieldName(gc_col_ItemDescription) IsNot Nothing Then
            gv.Columns(gc_col_ItemDescription).Caption = Common.recermap(gc_col_ItemDescription)
            gv.Columns(gc_col_ItemDescription).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
        End If

        If gv.Columns.ColumnByFieldName(gc_col_Location) IsNot Nothing Then
            gv.Columns(gc_col_Location).Caption = Common.recermap(gc_col_Location)
            gv.Columns(gc_col_Location).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
        End If
        If gv.Columns.ColumnByFieldName(gc_col_UOMCode) IsNot Nothing Then
            gv.Columns(gc_col_UOMCode).Caption = Common.recermap(gc_col_UOMCode)
            gv.Columns(gc_col_UOMCode).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
        End If

        If gv.Columns.ColumnByFieldName(gc_col_ShipQty) IsNot Nothing Then
            gv.Columns(gc_col_ShipQty).Caption = Common.recermap(gc_col_ShipQty)
            gv.Columns(gc_col_ShipQty).AppearanceHeader.TextOptions.WordWrap = WordWrap.NoWrap
        End If

    End If

    ' The standard grid settings are applied even when the view has no columns.
    Common.DoGridStandard(gv)
End Sub

''' <summary>
''' Fetches a one-row template from the data class, numbers it and appends it to the detail table.
''' If the template comes back null or empty, nothing is added.
''' </summary>
Protected Sub AddRecordIntoGrid()
    Dim clsData As New clsNewSalesShip(oDBSetting)
    Dim strCustomerCode As String = String.Empty
    Dim dsEmptyRecord As DataSet

    If Not glkCustomer.EditValue Is Nothing Then
        If Not glkCustomer.EditValue.ToString.Trim = String.Empty Then
            strCustomerCode = glkCustomer.EditValue.ToString
        End If
    End If

    dsEmptyRecord = clsData.GetSalesShipDetailsEmptyRecord(ConnectionId)

    If dsEmptyRecord IsNot Nothing Then
        If dsEmptyRecord.Tables.Count > 0 Then
            If dsEmptyRecord.Tables(0).Rows.Count > 0 Then
                ' Numbering happens before the import, so the new line carries the bus row number
                ' that RemoveRecordFromListByRowHandle later matches on.
                GiveNumberToEachMasterRow(dsEmptyRecord, intBusRowNo)

                PopulateRowIntoSalesShippingDetail(dsEmptyRecord)
            End If
        End If
    End If

    clsData = Nothing
End Sub

''' <summary>
''' ImportRow copies each row's values and row state into the detail table. Rows marked Deleted in
''' the source are left out.
''' </summary>
Protected Sub PopulateRowIntoSalesShippingDetail(ByVal ds As DataSet)
    If ds IsNot Nothing Then
        If ds.Tables.Count > 0 Then
            If ds.Tables(0).Rows.Count > 0 Then
                For Each rowData As DataRow In ds.Tables(0).Rows
                    If Not rowData.RowState = DataRowState.Deleted Then
                        m_dsSalesShipDetail.Tables(0).ImportRow(rowData)
                    End If
                Next
            End If
        End If
    End If
End Sub

''' <summary>
''' Reads the focused row's internal key and deletes every detail row whose bus row number equals
''' it. For key 3 the Select filter is the bus row number column name followed by "=3". A negative
''' handle, such as a group row, does nothing.
''' </summary>
Protected Sub RemoveRecordFromListByRowHandle()
    Dim intSelectedGVRow As Integer = -1
    Dim intBusKey As Integer
    intSelectedGVRow = gv.FocusedRowHandle

    If intSelectedGVRow >= 0 Then
        intBusKey = Integer.Parse(gv.GetRowCellValue(intSelectedGVRow, gc_Col_InternalBUSKey).ToString)

        If m_dsSalesShipDetail IsNot Nothing AndAlso m_dsSalesShipDetail.Tables.Count > 0 AndAlso m_dsSalesShipDetail.Tables(0).Rows.Count > 0 Then
            Dim rowToBeRemove As DataRow() = m_dsSalesShipDetail.Tables(0).Select(gc_col_BusRowNo & "=" & intBusKey & "")
            If rowToBeRemove IsNot Nothing Then
                If rowToBeRemove.Length > 0 Then
                    For Each rowData As DataRow In rowToBeRemove
                        If Not rowData.RowState = DataRowState.Deleted Then
                            ' Delete removes an Added row outright, but only marks a loaded
                            ' (Unchanged) row as Deleted so the change can still be saved.
                            rowData.Delete()
                        End If
                    Next

                End If
            End If
        Else
            ' When the detail dataset is missing or empty, the grid's own data row is deleted
            ' instead.
            gv.GetDataRow(intSelectedGVRow).Delete()
        End If
    End If
End Sub

''' <summary>
''' Goes to the database only when the cache has no row at all for the item. Each returned pair is
''' added unless Find already holds it, so repeated pairs do not break the primary key.
''' </summary>
Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
    Dim rowUOM() As DataRow = m_dsALLUOM.Tables("UOM").Select("Item_Code = '" & sDBStr(ItemCode).Trim & "'")
    Dim dsUOM As DataSet

    If rowUOM.Length = 0 Then
        dsUOM = Nothing
        dsUOM = Common.LookupItemUOM(oDBSetting, ConnectionId, ItemCode, False, Nothing)

        If dsUOM IsNot Nothing Then
            If dsUOM.Tables.Count > 0 Then
                For Each row As DataRow In dsUOM.Tables(0).Rows
                    If Not row.RowState = DataRowState.Deleted Then
                        Dim rowFind As DataRow = Nothing
                        rowFind = m_dsALLUOM.Tables("UOM").Rows.Find(New String() {row("Item_Code").ToString(), row("UOM_Code").ToString()})
                        If rowFind Is Nothing Then
                            Dim rowTemp As DataRow = Nothing
                            rowTemp = m_dsALLUOM.Tables("UOM").NewRow
                            rowTemp("Item_Code") = row("Item_Code").ToString()
                            rowTemp("UOM_Code") = row("UOM_Code").ToString()
                            m_dsALLUOM.Tables("UOM").Rows.Add(rowTemp)
                        End If
                    End If
                Next
            End If
        End If
        dsUOM = Nothing
    End If
End Sub

#End Region

#Region "Event"

Private Sub RepcmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
    RemoveRecordFromListByRowHandle()
End Sub

Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
    ' Resets the customer, the reserve columns, the grid and the transaction before the defaults
    ' and control states are applied again.
    ClearCustomerInfo()
    ClearReserveColValue()
    ClearGridDetail()
    ClearTxn()
    ResetGridLookup()
    InitDefaultValue()
    ClearSearchPanel()
    EnableControl(String.Empty)
    EnableOrDisableIfSONOExistsEnabele(True)
    ClearDynamicText()
End Sub


Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
End Sub

Private Sub glkCustomer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged
    If glkCustomer.EditValue Is Nothing Then Exit Sub
    If glkCustomer.EditValue.ToString.Trim = String.Empty Then Exit Sub
    ' The quick-create sentinel opens the customer entry dialog. GetSelectedCustomerInfo then runs
    ' with whatever EditValue holds once the lookups have been reloaded.
    If glkCustomer.EditValue.ToString.Equals(XtraFrmCustomer.ConstQuickCreateCustomer) Then
        AddNewCustomerOnFly()
    End If
    GetSelectedCustomerInfo(glkCustomer.EditValue.ToString)
End Sub
''' <summary>
''' Opens a modal customer entry in insert mode on a blank row from the customer schema. Afterwards
''' both customer lookups are reloaded into m_dsCustomerListing, whether or not a customer was
''' saved.
''' </summary>
Protected Sub AddNewCustomerOnFly()
    Dim dsCustomerSchema As New DataSet
    Dim rowCustomer As DataRow

    dsCustomerSchema = Common.LookupCustomerSchema(oDBSetting, ConnectionId)
    rowCustomer = dsCustomerSchema.Tables(0).NewRow

    Dim frmEntry As New XtraFrmCustomer
    frmEntry.StartPosition = FormStartPosition.CenterScreen
    frmEntry.OriginalDs = dsCustomerSchema
    frmEntry.FocusedRow = rowCustomer
    frmEntry.TableMode = AppEnum.TableMode.Insert
    frmEntry.ShowDialog()
    frmEntry.Dispose()
    frmEntry = Nothing
    dsCustomerSchema.Dispose()
    dsCustomerSchema = Nothing
    ResourceCommon.PopulateCustomerLookup(oDBSetting, ConnectionId, glkCustomer, m_dsCustomerListing, True)
    ResourceCommon.PopulateCustomerLookup(oDBSetting, ConnectionId, glkSearchCustomer, m_dsCustomerListing, True)
End Sub

Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
    lycMain.ShowCustomizationForm()
End Sub

Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
    Dim strSearchBy As String = cmbSearchBy.EditValue.ToString
    ' A search-by value that matches none of the four constants does nothing.
    Select Case strSearchBy
        Case ConstSearchBySalesPack
            GetSalesPackDetail(sender)
        Case ConstSearchBySalesPicking
            GetSalesPickings(sender)
        Case ConstSearchBySalesDetail
            GetSalesDetails(sender)
        Case ConstSearchBySalesShipDetail
            GetSalesShipDetaill(sender)
    End Select
End Sub

#End Region

#Region "TxnLevel"

''' <summary>
''' SelectedRow must hold the ship number in column 0, the revision in column 1 and the sales order
''' number in column 2. The order of steps is master, then detail, then attachments, then the
''' convert-to info, then focus to the customer lookup.
''' </summary>
Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
    Dim dsTransactionMaster As DataSet
    Dim dsTransactionDetail As DataSet
    Dim dsTransactionAttachment As DataSet

    Dim clsData As clsNewSalesShip
    Dim clsTxnCriteria As clsNewSalesShip.GetTxnCriteria
    Dim strShipNO As String
    Dim intShipRevision As Integer
    Dim strSONO As String

    strShipNO = SelectedRow(0).ToString
    intShipRevision = CType(SelectedRow(1), Integer)
    strSONO = SelectedRow(2).ToString

    clsTxnCriteria = New clsNewSalesShip.GetTxnCriteria
    clsTxnCriteria.intRevTxnNo = intShipRevision
    clsTxnCriteria.strShipNo = strShipNO
    clsTxnCriteria.strSONO = strSONO

    clsTxnCriteria.strType = "SHIPLIST"

    clsData = New clsNewSalesShip(oDBSetting)
    dsTransactionMaster = clsData.GetTransactionMaster(clsTxnCriteria)


    If dsTransactionMaster IsNot Nothing Then
        If dsTransactionMaster.Tables.Count > 0 Then
            If dsTransactionMaster.Tables(0).Rows.Count > 0 Then
                PopulateTxnMasterData(dsTransactionMaster)
                ' The transaction number and revision are recorded only when a master row is
                ' found. m_strRevision is read from txtRevision after PopulateTxnMasterData has
                ' run.
                m_strTxnNo = strShipNO
                m_intRevTxnNo = intShipRevision
                m_strRevision = txtRevision.Text.Trim
            End If
        End If
    End If

    ' Details load even when no master row came back; with no detail rows the grid is
    ' rebound to the empty table.
    dsTransactionDetail = clsData.GetTransactionDetail(clsTxnCriteria)
    If dsTransactionDetail IsNot Nothing Then
        If dsTransactionDetail.Tables.Count > 0 Then
            ' The loaded lines are numbered before they are copied into the grid table, so
            ' delete-by-key works on them.
            GiveNumberToEachMasterRow(dsTransactionDetail, intBusRowNo)

            PopulateTxnDetailData(dsTransactionDetail)
        End If
    End If

    dsTransactionAttachment = clsData.GetTransactionAttachment(clsTxnCriteria)

    If dsTransactionAttachment IsNot Nothing AndAlso dsTransactionAttachment.Tables.Count > 0 AndAlso dsTransactionAttachment.Tables(0).Rows.Count > 0 Then
        tblPortNameAttachment = dsTransactionAttachment.Tables(0).Copy
    Else
        ' Clearing the rows keeps the table's columns for the next load. Only a copy goes to the
        ' preview, so the preview cannot change the stored table.
        tblPortNameAttachment.Rows.Clear()
    End If
    Dev_LoadAttachmentPreviewToLookEdit(HyperLinkEditAttachment, tblPortNameAttachment.Copy)

    PopulateConvertToInfo()
    clsData = Nothing
    glkCustomer.Focus()
End Sub

''' <summary>
''' Replaces the grid table with a renamed copy of the loaded detail. AcceptChanges then marks every
''' loaded row Unchanged, so later edits and deletes are tracked against the saved data.
''' </summary>
Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
    m_dsSalesShipDetail.Tables.Clear()
    m_dsSalesShipDetail.Tables.Add(dsDetail.Tables(0).Copy)
    m_dsSalesShipDetail.Tables(0).TableName = "SalesShipDetail"

    m_dsSalesShipDetail.AcceptChanges()

    Dim dvSalesShip As DataView
    Dim dvm As New DataViewManager(m_dsSalesShipDetail)
    dvSalesShip = dvm.CreateDataView(m_dsSalesShipDetail.Tables("SalesShipDetail"))

    ' Clearing the DataSource first makes the grid drop the old binding. ForceInitialize then
    ' builds the columns that AddFormatToGridColumn looks up by field name.
    gc.DataSource = Nothing
    gc.DataSource = dvSalesShip
    gc.ForceInitialize()

    AddFormatToGridColumn()
End Sub


#End Region

End Class

' Manages the sales return detail grid and loads a saved sales return into the form. Item and
' service searches fetch detail rows through clsNewSalesReturn, number them from m_NextRowNumber
' with GiveNumberToEachMasterRow, and import them into m_dsSalesReturnDetail, the table the grids
' are bound to. Deleting finds rows again by that line number, and item UOM lists are cached in
' m_dsItemUOM so each item is looked up only once. GetTxnMasterRow fills the master fields first,
' then the detail rows, attachments and convert-to info. The loaded return number, revision
' transaction number and revision number are kept only when the master query returns a row.
#Region "Imports"
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

#End Region

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variables Declaration"

    ''' <summary>
    ''' Holds the UOM cache: TABLE_SALESUOM_DETAIL links item codes to UOM codes, and TABLE_SALESUOM
    ''' is searched by its UOM code and description key.
    ''' </summary>
    Dim m_dsItemUOM As DataSet 'UOM tables of the items
    Dim m_dsCustomerLookup As DataSet
    ''' <summary>
    ''' These three fields are set together, only by GetTxnMasterRow, and only when the master query
    ''' returns at least one row.
    ''' </summary>
    Private m_LoadedRevTxnNo As Integer 'Current revision Txn No
    Private m_LoadedSalesReturnNo As String 'Current sales return no
    Private m_LoadedRevisionNo As String 'Current revision no
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow as the starting line number each time rows are added,
    ''' whether from an item search or from loading a transaction.
    ''' </summary>
    Private m_NextRowNumber As Integer

#End Region

#Region "Add Format to Non-Inventory Item Grid"
    'Date: 30 Dec 08
    'Desc: Inittialize the UI design on grid column ....
    Protected Sub AddFormatToGridNonInventoryColumn()
        'Create a new dataview of the detail table
        Dim dv As DataView
        ' The view is built over m_dsSalesReturnDetail itself, so edits made in the non-inventory
        ' grid go straight into the shared detail table.
        Dim oDVM As New DataViewManager(m_dsSalesReturnDetail)
        dv = oDVM.CreateDataView(m_dsSalesReturnDetail.Tables(TABLE_SALESDETAIL))
        'Assign the view as the source of the grid
        gcNonInventory.DataSource = dv

        Dim idx As Integer
        ' Columns exist only after the grid has generated them from the data source, and each
        ' field is checked for null because a field may be absent from the table.
        If gvNonInventory.Columns.Count > 0 Then
            If gvNonInventory.Columns.ColumnByFieldName(FLD_LINENO) IsNot Nothing Then
                gvNonInventory.Columns(FLD_LINENO).Caption = "Line No"
                ' The line number stays hidden and out of the customization form, yet
                ' RemoveRecordFromListByRowHandle still reads it from the row to find the record
                ' to delete.
                gvNonInventory.Columns(FLD_LINENO).Visible = False
                gvNonInventory.Columns(FLD_LINENO).OptionsColumn.ShowInCustomizationForm = False
            End If

            If gvNonInventory.Columns.ColumnByFieldName(FLD_DELETEROW) IsNot Nothing Then
                gvNonInventory.Columns(FLD_DELETEROW).OptionsColumn.ShowCaption = False
            End If

            If gvNonInventory.Columns.ColumnByFieldName(FLD_ITEMCODE) IsNot Nothing Then
                gvNonInventory.Columns(FLD_ITEMCODE).OptionsColumn.FixedWidth = True
                gvNonInventory.Columns(FLD_ITEMCODE).Width = 75
            End If

            If gvNonInventory.Columns.ColumnByFieldName(FLD_ITEMDESC) IsNot Nothing Then
                gvNonInventory.Columns(FLD_ITEMDESC).Caption = "Description"
                gvNonInventory.Columns(FLD_ITEMDESC).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If gvNonInventory.Columns.ColumnByFieldName(FLD_ADDINFO) IsNot Nothing Then
                gvNonInventory.Columns(FLD_ADDINFO).Caption = "Additional Info"
                gvNonInventory.Columns(FLD_ADDINFO).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If gvNonInventory.Columns.ColumnByFieldName(FLD_PACKINGDESC) IsNot Nothing Then
                gvNonInventory.Columns(FLD_PACKINGDESC).Caption = "Packing"
                gvNonInventory.Columns(FLD_PACKINGDESC).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
            End If

            If gvNonInventory.Columns.ColumnByFieldName(FLD_UNITPRICE) IsNot Nothing Then
                gvNonInventory.Columns(FLD_UNITPRICE).Caption = "Unit Price"
                gvNonInventory.Columns(FLD_UNITPRICE).AppearanceHeader.TextOptions.WordWrap = WordWrap.Wrap
                gvNonInventory.Columns(FLD_UNITPRICE).DisplayFormat.FormatType = FormatType.Numeric
                gvNonInventory.Columns(FLD_UNITPRICE).DisplayFormat.FormatString = pcPopUp.DECIMAL_FORMAT
            End If

            ' Every column is made read-only except quantity, FOC, the two discounts, unit price,
            ' displayed line amount and the two source-document link fields.
            For idx = 0 To gvNonInventory.Columns.Count - 1
                If ((gvNonInventory.Columns(idx).FieldName <> FLD_QTY) And _
                    (gvNonInventory.Columns(idx).FieldName <> FLD_FOC) And _
                    (gvNonInventory.Columns(idx).FieldName <> FLD_DISC1) And _
                    (gvNonInventory.Columns(idx).FieldName <> FLD_DISC2) And _
                    (gvNonInventory.Columns(idx).FieldName <> FLD_UNITPRICE) And _
                    (gvNonInventory.Columns(idx).FieldName <> FLD_DISPLAYLINEAMOUNT) And _
                    (gvNonInventory.Columns(idx).FieldName <> FLD_SDOREVTXNNO) And _
                    (gvNonInventory.Columns(idx).FieldName <> FLD_SDOLINENO)) Then
                    gvNonInventory.Columns.Item(idx).OptionsColumn.AllowEdit = False
                End If
            Next
        End If
        ' The grid standard is applied even when the view has no columns.
        DoGridStandard(gvNonInventory)
    End Sub
#End Region

#Region "Add Record into Grid by Item"
    'Purpose: Add a new record into grid by item selected

    Protected Sub AddRecordIntoGridByItem(ByVal ValueToMap As String)
        Dim intRowHandle As Integer = -1
        Dim m_clsSalesReturn As clsNewSalesReturn
        Dim strCustomerCode As String
        Dim dsSalesReturnDetailByCode As DataSet

        'Check if the record already exists
        intRowHandle = gv.LocateByValue(0, gv.Columns(FLD_ITEMCODE), ValueToMap)

        'If yes, then do not add it again and highlight the record instead
        If gv.IsValidRowHandle(intRowHandle) Then
            ' Focus moves to the quantity cell of the existing row instead of adding a duplicate,
            ' so the user can adjust the amount.
            gv.FocusedRowHandle = intRowHandle
            gv.FocusedColumn = gv.Columns(FLD_QTY)
            Exit Sub
        End If

        m_clsSalesReturn = New clsNewSalesReturn(gInfoSetting)
        strCustomerCode = String.Empty

        If glkSearchCustomer.EditValue IsNot Nothing Then
            If glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
                strCustomerCode = glkSearchCustomer.EditValue.ToString()
            End If
        End If
        ' Detail rows come from the company and the passed value; nothing is added when the result
        ' has no table or no rows.
        dsSalesReturnDetailByCode = m_clsSalesReturn.GetSalesReturnDetailsByItemCode(gCompanyID, ValueToMap)

        If (Not dsSalesReturnDetailByCode Is Nothing) Then
            If (dsSalesReturnDetailByCode.Tables.Count > 0) Then
                If (dsSalesReturnDetailByCode.Tables(0).Rows.Count > 0) Then
                    ' Rows are numbered before import so that each imported row carries a line
                    ' number continuing from m_NextRowNumber.
                    GiveNumberToEachMasterRow(dsSalesReturnDetailByCode, m_NextRowNumber)
                    PopulateRowIntoSalesReturnDetail(dsSalesReturnDetailByCode)
                End If
            End If
        End If
        m_clsSalesReturn = Nothing
        'For Item Only...
        Me.XtraTabInventory.SelectedTabPage = XtraTabPgInventory
    End Sub
#End Region

#Region "PopulateRowIntoSalesReturnDetail"
    Protected Sub PopulateRowIntoSalesReturnDetail(ByVal ds As DataSet)
        If (Not ds Is Nothing) Then
            If (ds.Tables.Count > 0) Then
                If (ds.Tables(0).Rows.Count > 0) Then
                    Dim dtrow As DataRow

                    For Each dtrow In ds.Tables(0).Rows
                        ' Rows marked Deleted are skipped; ImportRow copies each remaining row,
                        ' with its values and row state, into table 0 of the detail dataset.
                        If (dtrow.RowState <> DataRowState.Deleted) Then
                            m_dsSalesReturnDetail.Tables(0).ImportRow(dtrow)
                        End If
                    Next
                End If
            End If
        End If
    End Sub
#End Region

#Region "RemoveRecordFromListByRowHandle"
    'Purpose: To remove the focused record from the grid
    Protected Sub RemoveRecordFromListByRowHandle()
        Dim iRowHandle As Integer = -1
        iRowHandle = gv.FocusedRowHandle

        ' Negative handles, such as group rows or the new-item row, are ignored, so nothing is
        ' deleted when no data row is focused.
        If (iRowHandle >= 0) Then
            Dim idRow As Integer
            ' The focused row's line number cell must hold text that parses as an integer.
            idRow = Integer.Parse((gv.GetRowCellValue(iRowHandle, FLD_LINENO)).ToString())

            If (Not m_dsSalesReturnDetail Is Nothing) AndAlso (m_dsSalesReturnDetail.Tables.Count > 0) AndAlso (m_dsSalesReturnDetail.Tables(0).Rows.Count > 0) Then
                ' For a line number of 3 the filter is the line number field name followed by " =
                ' 3", matching every row with that number.
                Dim dr() As DataRow = m_dsSalesReturnDetail.Tables(0).Select(FLD_LINENO + " = " + CStr(idRow) + "")

                If (Not dr Is Nothing) Then
                    If (dr.Length > 0) Then
                        Dim detailrecord As DataRow
                        For Each detailrecord In dr
                            If (detailrecord.RowState <> DataRowState.Deleted) Then
                                ' Delete marks rows that came from the database as Deleted so a
                                ' save can remove them; rows added since the last AcceptChanges
                                ' are removed from the table outright.
                                detailrecord.Delete()
                            End If
                        Next
                    End If
                End If
            Else
                ' When the detail dataset is missing or empty, the row behind the grid is deleted
                ' directly instead.
                gv.GetDataRow(iRowHandle).Delete()
            End If
        End If
    End Sub
#End Region

#Region "Add UOM Selected into HashTable & Store UOM List into Table"
    'Date: 16 April 2008
    'Purpose:  - Return directly when the UOM list of the item has been loaded
    '          - Store the UOM List into Table On Memory upon selected..
    Protected Sub AddUOMIntoHashTbl(ByVal ItemCode As String)
        ' Finds the UOM rows already cached for this item; the item code goes through
        ' pcPopUp.escape_copy and is trimmed before it is placed in the filter string.
        Dim foundRows As DataRow() = m_dsItemUOM.Tables(TABLE_SALESUOM_DETAIL).Select("itemcode='" + pcPopUp.escape_copy(ItemCode).Trim() + "'")

        ' The UOM lookup runs only when nothing is cached for the item, so repeated selections of
        ' the same item do not query again.
        If foundRows.Length = 0 Then
            Dim dsUOMList As DataSet = Nothing
            dsUOMList = LookupItemUOM(gInfoSetting, gCompanyID, ItemCode, False, Nothing)
            If Not dsUOMList Is Nothing Then
                If dsUOMList.Tables.Count > 0 Then
                    Dim dtUOMList As DataRow
                    For Each dtUOMList In dsUOMList.Tables(0).Rows
                        If (dtUOMList.RowState <> DataRowState.Deleted) Then
                            Dim drFound As DataRow = Nothing
                            ' Rows.Find takes the UOM code and description as a two-part key, so
                            ' TABLE_SALESUOM must have a primary key made of those two columns in
                            ' that order.
                            drFound = m_dsItemUOM.Tables(TABLE_SALESUOM).Rows.Find(New String(1) {dtUOMList(FLD_UOMCODE).ToString(), _
                                                                                               dtUOMList(FLD_UOMDESC).ToString()})
                            If drFound Is Nothing Then
                                Dim dr As DataRow = Nothing

                                ' A link row is added only when the code and description pair is
                                ' not found in TABLE_SALESUOM.
                                dr = m_dsItemUOM.Tables(TABLE_SALESUOM_DETAIL).NewRow()
                                dr(FLD_UOMCODE_DETAIL) = dtUOMList(FLD_UOMCODE).ToString()
                                dr(FLD_ITEMCODE) = dtUOMList(FLD_ITEMCODE).ToString()

                                m_dsItemUOM.Tables(TABLE_SALESUOM_DETAIL).Rows.Add(dr)
                            End If

                        End If
                    Next
                End If
            End If
            dsUOMList = Nothing
        End If
    End Sub
#End Region

#Region "CmdDeleteClick"
    '************************************************************************************
    'Purpose: Perform actions after user delete item from the detail grid
    '************************************************************************************
    Private Sub RepcmdDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        ' The delete button acts on whichever row is focused in the inventory grid.
        RemoveRecordFromListByRowHandle()
    End Sub
#End Region


#Region "Clear"
    'Purpose: Reset all fields to default values
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Customer data, reserved columns, grid rows and transaction fields are cleared first;
        ' then defaults, the search panel, control states and the screen mode are reset.
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ResetGridLookup()
        InitDefaultValue()
        ClearSearchPanel()
        EnableControl(String.Empty)
        EnableOrDisableIfSONOExistsEnabele(True)
        m_ScreenMode = ScreenMode.Normal
        ClearDynamicText()

    End Sub
#End Region

#Region "Close"
    'Purpose: Close form
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
#End Region

#Region "Customer Value Changed"
    Private Sub glkCustomer_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles glkCustomer.EditValueChanged
        ' Empty or blank values are ignored. Selecting the add-new tag first opens the customer
        ' dialog, and GetSelectedCustomerInfo then runs with whatever the lookup holds after that.
        If glkCustomer.EditValue Is Nothing Then Exit Sub
        If glkCustomer.EditValue.ToString().Trim() = String.Empty Then Exit Sub
        If glkCustomer.EditValue.ToString().Equals(TAG_ADDNEWCUSTOMER) Then AddNewCustomerOnFly()
        GetSelectedCustomerInfo(glkCustomer.EditValue.ToString())
    End Sub

#End Region

#Region "Add New Customer on Sales Return"
    'Purpose: New Customer will add thru Sales Return directly.
    Protected Sub AddNewCustomerOnFly()

        Dim dsCustomer As DataSet = New DataSet
        ' Only the schema is needed here; the new row is created from it but not added, and the
        ' customer form receives both the row and the dataset.
        dsCustomer = LookupCustomerSchema(gInfoSetting, gCompanyID)

        Dim customerNewRow As DataRow = dsCustomer.Tables(0).NewRow()

        Dim salesCustomerForm As XtraFrmCustomer = New XtraFrmCustomer
        salesCustomerForm.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        salesCustomerForm.OriginalDs = dsCustomer
        salesCustomerForm.FocusedRow = customerNewRow
        salesCustomerForm.TableMode = TABLE_CUSTOMER
        salesCustomerForm.ShowDialog()

        salesCustomerForm.Dispose()
        salesCustomerForm = Nothing
        dsCustomer.Dispose()
        dsCustomer = Nothing
        'Populate new record back into look up
        PopulateCustomerLookup(gInfoSetting, gCompanyID, glkCustomer, m_dsCustomerLookup, True)
        PopulateCustomerLookup(gInfoSetting, gCompanyID, glkSearchCustomer, m_dsCustomerLookup, True)
    End Sub
#End Region

#Region "Show Customization"
    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub
#End Region

#Region "Search Item"
    Private Sub cmdMultipleItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click
        ' The current item value, if any, is passed to the search as its starting text.
        Dim stritemcode As String = String.Empty
        Dim resultFromSearchItem As SearchItemResult = Nothing

        If (Not glkItem.EditValue Is Nothing) Then
            stritemcode = glkItem.EditValue.ToString()
        End If
        resultFromSearchItem = XtraFrmSearchItem.SearchItemResults(stritemcode, True, ItemType.Inventory)

        If (resultFromSearchItem.bStatus) Then
            ' On success the search's strWhereClause is passed on as the value for
            ' AddRecordIntoGridByItem.
            AddRecordIntoGridByItem(resultFromSearchItem.strWhereClause)
            glkItem.EditValue = Nothing

            ' The cleared editor shows what was added: one code shows as itself, and codes A and B
            ' show as "A and others...".
            If (resultFromSearchItem.arrItemCode.Count = 1) Then
                glkItem.Properties.NullText = resultFromSearchItem.arrItemCode(0).ToString()
            ElseIf (resultFromSearchItem.arrItemCode.Count > 1) Then
                glkItem.Properties.NullText = resultFromSearchItem.arrItemCode(0).ToString() + " and others..."
            End If
        End If
    End Sub
#End Region

#Region "Search Services"
    Private Sub cmdMultipleServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleServices.Click
        Dim stritemcode As String = String.Empty
        Dim resultFromSearchItem As SearchItemResult = Nothing

        If (Not glkServices.EditValue Is Nothing) Then
            stritemcode = glkServices.EditValue.ToString()
        End If
        ' Works like the item search but searches services and adds the result through
        ' AddRecordIntoGridByNonInventoryItem.
        resultFromSearchItem = XtraFrmSearchItem.SearchItemResults(stritemcode, True, ItemType.Services)

        If (resultFromSearchItem.bStatus) Then
            AddRecordIntoGridByNonInventoryItem(resultFromSearchItem.strWhereClause)
            glkServices.EditValue = Nothing

            If (resultFromSearchItem.arrItemCode.Count = 1) Then
                glkServices.Properties.NullText = resultFromSearchItem.arrItemCode(0).ToString()

            ElseIf (resultFromSearchItem.arrItemCode.Count > 1) Then
                glkServices.Properties.NullText = resultFromSearchItem.arrItemCode(0).ToString() + " and others..."
            End If
        End If
    End Sub
#End Region

#Region "Search Documents"
    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' The search-by selection picks the source document type; a value matching none of the
        ' tags does nothing, and the sender is passed through to each handler.
        Dim strSQO As String = cmbSearchBy.EditValue.ToString()

        If strSQO = TAG_SALES_DELIVERY_ORDER Then
            GetSalesDeliveryOrderDetail(sender)
        ElseIf strSQO = TAG_SALES_PICKING Then
            GetSalesPickings(sender)
        ElseIf strSQO = TAG_MARKETING_SALES Then
            GetSalesDetails(sender)
        ElseIf strSQO = TAG_SALES_RETURN Then
            GetSalesReturnDetail(sender)
        ElseIf strSQO = TAG_CASH_SALES Then
            GetCashSalesDetails(sender)

        End If
    End Sub
#End Region

#Region "Get Master Row"
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        'Populate Txn Master 
        Dim strDocCode As String = SelectedRow(FLD_SOReturnNO).ToString()
        ' The selected row must hold a numeric revision transaction number, because CInt fails on
        ' a null database value; the same criteria object is reused for the master, detail and
        ' attachment queries.
        Dim intTxnNo As Integer = CInt(SelectedRow(FLD_REVISIONTXNNO))
        Dim strSONO As String = SelectedRow("SONO").ToString()
        Dim sICriteria As New clsNewSalesReturn.GetTxnCriteria
        sICriteria.intRevTxnNo = intTxnNo
        sICriteria.strSOReturnNo = strDocCode
        sICriteria.strSONO = strSONO
        sICriteria.strType = TAG_TXNMASTER
        Dim m_clsSalesReturn As clsNewSalesReturn = New clsNewSalesReturn(gInfoSetting)

        Dim ds As DataSet = m_clsSalesReturn.GetTransactionMaster(sICriteria)

        If Not ds Is Nothing Then
            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    ' txtrevision is read only after PopulateTxnMasterData has filled the master
                    ' fields, so m_LoadedRevisionNo reflects the loaded revision.
                    PopulateTxnMasterData(ds)
                    Me.m_LoadedSalesReturnNo = strDocCode
                    Me.m_LoadedRevTxnNo = intTxnNo
                    Me.m_LoadedRevisionNo = Me.txtrevision.Text.Trim()
                End If
            End If
        End If

        'Populate Detail Info
        Dim ds2 As DataSet = m_clsSalesReturn.GetTransactionDetail(sICriteria)
        If Not ds2 Is Nothing Then
            If ds2.Tables.Count > 0 Then
                GiveNumberToEachMasterRow(ds2, m_NextRowNumber)
                PopulateTxnDetailData(ds2)
            End If
        End If

        ' GetAttachmentDetail
        Dim dsAtt As DataSet = m_clsSalesReturn.GetTransactionAttachment(sICriteria)
        If Not dsAtt Is Nothing Then
            If dsAtt.Tables.Count > 0 Then
                If dsAtt.Tables(0).Rows.Count > 0 Then
                    ' A copy is stored when attachments exist; otherwise the existing table is
                    ' emptied so attachments from a previously loaded transaction do not carry
                    ' over.
                    m_dtAttachment = dsAtt.Tables(0).Copy
                Else
                    m_dtAttachment.Rows.Clear()
                End If
            Else
                m_dtAttachment.Rows.Clear()
            End If
        Else
            m_dtAttachment.Rows.Clear()
        End If
        ' The attachment list gets its own copy, so it does not share rows with m_dtAttachment.
        PopulateAttachList(HyperLinkEditAttachment, m_dtAttachment.Copy)

        ' Convert-to info is filled after master and detail are loaded, and focus then goes to the
        ' customer field.
        PopulateConvertToInfo()
        m_clsSalesReturn = Nothing
        glkCustomer.Focus()

    End Sub

#End Region

End Class

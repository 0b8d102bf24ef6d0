' Handles the purchase order form's item, supplier, search and clear events, and loads a saved
' order back into the form. Picking a service or searching for several items appends rows to the
' detail grid through AddRecordIntoGrid. Editing a line recomputes the focused row's amounts and
' then the net amount. Loading an order reads the master, detail and attachment data from
' clsNewPurchaseOrder in that order with one shared criteria object, then recalculates totals. The
' fields declared here hold supplier lookup data, the loaded revision text, the attachment rows
' and a detail counter used by other parts of the class.
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"
    ''' <summary>
    ''' Filled by PopulateSupplierLookup for both supplier lookups, so they share one supplier list.
    ''' </summary>
    Dim m_dsAllSupplier As DataSet
    ''' <summary>
    ''' Set from txtRevision after a loaded transaction's master data has been shown.
    ''' </summary>
    Dim m_revision As String
    ''' <summary>
    ''' Replaced only when the loaded order has attachments; PopulateLinkData always receives a copy
    ''' of it.
    ''' </summary>
    Dim m_attachmentTable As DataTable
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow just before loaded detail rows replace the grid data.
    ''' </summary>
    Dim m_intDtlId As Integer
#End Region

    ''' <summary>
    ''' The two early exits make sure the later calls get a non-blank code. Resetting the value at
    ''' the end fires this event again, but that call stops at the first check.
    ''' </summary>
    Private Sub glkServices_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkServices.EditValueChanged
        If glkServices.EditValue Is Nothing Then Exit Sub
        If glkServices.EditValue.ToString.Trim = String.Empty Then Exit Sub

        If glkServices.EditValue IsNot Nothing Then
            ' The row is added first and the code's UOM is stored afterwards.
            AddRecordIntoGrid(glkServices.EditValue.ToString)
        End If

        If glkServices.EditValue IsNot Nothing Then
            AddUOMIntoHashTbl(glkServices.EditValue.ToString)
        End If

        glkServices.EditValue = Nothing
    End Sub

    Private Sub RepcmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepcmdDelete.Click
        ' Removes the grid row whose delete button raised the click.
        RemoveRecordFromListByRowHandle()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        'Clear All the field and Grid
        Try
            ' Errors from the reset steps are swallowed, and Finally always restores the cursor.
            Cursor = Cursors.WaitCursor
            ClearSupplierInfo()
            ClearReserveColValue()
            ClearGridDetail()
            ClearTxn()
            ResetGridLookup()
            InitDefaultValue()
            ClearSearchPanel()
            EnableControl(String.Empty)
            'clear global variable
            ClearDynamicText()
        Catch ex As Exception
            '--for continue catch error when cancel loading
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Blank PRICE or QUANTITY counts as 0. With PRICE 12.5 and QUANTITY 4, LINE_AMOUNT is 50. With
    ''' a currency rate of 1.2, GST_TOTAL is 60. Nothing is written unless GST_ID is non-blank.
    ''' </summary>
    Protected Sub Cal_Line_Total()
        Dim dUnitCost As Double = 0
        Dim dQuantity As Double = 0
        Dim dLineTotal_Ex As Double
        Dim dLineAmount As Double
        Dim dVariance As Double

        dVariance = 0
        dLineAmount = 0
        dLineTotal_Ex = 0

        If gv.GetFocusedRowCellValue("PRICE").ToString <> String.Empty Then
            dUnitCost = Common.GetDouble(gv.GetFocusedRowCellValue("PRICE"))
        End If
        If gv.GetFocusedRowCellValue("QUANTITY").ToString <> String.Empty Then
            dQuantity = Common.GetDouble(gv.GetFocusedRowCellValue("QUANTITY"))
        End If

        dLineAmount = dUnitCost * dQuantity

        dLineTotal_Ex = dLineAmount

        If gv.GetFocusedRowCellValue("GST_ID").ToString <> String.Empty And gv.GetFocusedRowCellValue("GST_ID").ToString <> String.Empty Then
            Dim currencyrate As Double = 0
            ' The rate is looked up only when a currency is selected.
            If glkCurrency.EditValue IsNot Nothing AndAlso glkCurrency.EditValue.ToString.Trim <> String.Empty Then
                currencyrate = Common.getTodayCurrencyRate(g_clsCurDBsetting, glkCurrency.EditValue.ToString, g_UserAccount, g_iClientSiteID)
            End If
            ' A rate of 0 (no currency, or none found) falls back to 1, so GST_TOTAL then equals
            ' LINE_AMOUNT.
            If currencyrate = 0 Then
                currencyrate = 1
            End If
            ' Both amounts are stored in the focused row's DataRow as strings.
            gv.GetDataRow(gv.FocusedRowHandle).Item("GST_TOTAL") = (dLineTotal_Ex * currencyrate).ToString
            gv.GetDataRow(gv.FocusedRowHandle).Item("LINE_AMOUNT") = dLineTotal_Ex.ToString

            ' The net amount is recalculated only when the row amounts were written.
            CalculateNetAmount()
        End If
    End Sub

#Region "Supplier"


    Private Sub glkSupplier_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles glkSupplier.EditValueChanged
        If glkSupplier.EditValue Is Nothing Then Exit Sub
        If glkSupplier.EditValue.ToString.Trim = String.Empty Then Exit Sub
        ' The sentinel opens the supplier form first. GetSelectedSuppllierInfo is still called
        ' with the current edit value afterwards.
        If glkSupplier.EditValue.ToString.Equals("<ADD NEW>") Then
            AddNewSupplierOnFly()
        End If


        GetSelectedSuppllierInfo(glkSupplier.EditValue.ToString)
    End Sub

    ''' <summary>
    ''' To open up the supplier form and add new supplier
    ''' </summary>
    Protected Sub AddNewSupplierOnFly()
        Dim dsSupplier As New DataSet
        Dim SupplierForm As XtraFrmSupplier

        ' The schema query supplies the table whose new, unattached row the supplier form fills
        ' in.
        dsSupplier = Chronos.EStockCard.Common.LookupSupplierSchema(g_clsCurDBsetting, g_iClientSiteID)
        Dim drSupp As DataRow = dsSupplier.Tables(0).NewRow

        SupplierForm = New XtraFrmSupplier
        SupplierForm.StartPosition = FormStartPosition.CenterScreen
        SupplierForm.OriginalDs = dsSupplier
        SupplierForm.FocusedRow = drSupp
        SupplierForm.TableMode = Chronos.EStockCard.TableMode.DatabaseMode
        ' Modal, so the lookups below are refreshed only after the supplier form closes.
        SupplierForm.ShowDialog()
        SupplierForm.Dispose()
        SupplierForm = Nothing
        dsSupplier.Dispose()
        dsSupplier = Nothing

        ' Both supplier lookups are reloaded so a supplier added in the dialog can be picked.
        ResourceCommon.PopulateSupplierLookup(g_clsCurDBsetting, g_iClientSiteID, glkSupplier, m_dsAllSupplier, True)
        ResourceCommon.PopulateSupplierLookup(g_clsCurDBsetting, g_iClientSiteID, glkSearchSupplier, m_dsAllSupplier, True)
    End Sub


#End Region

    Private Sub cmdShowCustForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub

    ''' <summary>
    ''' The search opens on the current item code and is limited to inventory items. For returned
    ''' codes A1 and B2, both rows are added, and the cleared lookup shows "A1..." as its null text.
    ''' </summary>
    Private Sub cmdMultipleItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMultipleItem.Click
        Dim resSearch As SearchItemResult
        Dim strSelItemCode As String = String.Empty
        If glkItem.EditValue IsNot Nothing Then
            strSelItemCode = glkItem.EditValue.ToString
        End If

        resSearch = XtraFrmSearchItem.SearchItemResults(strSelItemCode, True, ItemType.Inventory)
        If resSearch.bStatus Then
            For Each code As Object In resSearch.arrItemCode
                AddRecordIntoGrid(code.ToString)
            Next
            glkItem.EditValue = Nothing
            If resSearch.arrItemCode.Count = 1 Then
                glkItem.Properties.NullText = resSearch.arrItemCode(0).ToString
            ElseIf resSearch.arrItemCode.Count > 1 Then
                glkItem.Properties.NullText = resSearch.arrItemCode(0).ToString + "..."
            End If
        End If
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        Dim strType As String = cmbSearchBy.EditValue.ToString
        ' Only the "PONo" search type does anything; other values are ignored.
        If strType = "PONo" Then
            GetPurchaseDetail(sender)
        End If
    End Sub

    ''' <summary>
    ''' The PONO and revision of the chosen row drive all three fetches through one criteria object,
    ''' with Duplicated passed through unchanged.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow, Optional ByVal Duplicated As Boolean = False)
        'populate data into table
        'start with master table
        Dim ds As DataSet
        Dim dsDetail As DataSet
        Dim dsAttachment As DataSet
        Dim strTxnNumber As String = SelectedRow.Item("PONO").ToString
        Dim iRevTxn As Integer = CInt(SelectedRow.Item("revision"))
        Dim options As New clsNewPurchaseOrder.GetTxnCriteria
        options.intRevTxnNo = iRevTxn
        options.strPONoNo = strTxnNumber
        options.strType = "ByPONo"

        options.Duplicated = Duplicated

        Dim clsPurchaseOrder As clsNewPurchaseOrder = New clsNewPurchaseOrder(g_clsCurDBsetting)

        ds = clsPurchaseOrder.GetTransactionMaster(options)
        If ds IsNot Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            Me.PopulateTxnMasterData(ds)

            ' The form-level order number, id and revision change only when master data was found.
            m_strPONo = strTxnNumber
            m_intId = iRevTxn
            m_revision = txtRevision.Text.Trim
        End If


        dsDetail = clsPurchaseOrder.GetTransactionDetail(options)
        If dsDetail IsNot Nothing AndAlso dsDetail.Tables.Count > 0 AndAlso dsDetail.Tables(0).Rows.Count > 0 Then
            ' Runs before PopulateTxnDetailData replaces the detail table, and only when detail
            ' rows exist.
            GiveNumberToEachMasterRow(m_dsPurchaseOrderDetail, m_intDtlId)
            Me.PopulateTxnDetailData(dsDetail)
        End If

        dsAttachment = clsPurchaseOrder.GetTransactionAttachment(options)
        If dsAttachment IsNot Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
            'there is attachment
            m_attachmentTable = dsAttachment.Tables(0).Copy
        Else
            'there is no attachment
            Me.dsAttachment.Rows.Clear()
        End If



        ' The attachment links are rebuilt from whatever m_attachmentTable holds after the step
        ' above.
        PopulateLinkData(HyperLinkEditAttachment, m_attachmentTable.Copy)


        PopulateConvertToInfo()

        clsPurchaseOrder = Nothing


        glkSupplier.Focus()
        ' Totals are recalculated after master, detail and attachment data are all in place.
        Me.CalculateNetAmount()
    End Sub

    ''' <summary>
    ''' Replaces the detail table with a copy of the fetched one under the detail table name.
    ''' AcceptChanges marks every loaded row as unchanged.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        m_dsPurchaseOrderDetail.Tables.Clear()
        m_dsPurchaseOrderDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsPurchaseOrderDetail.Tables(0).TableName = clsNewPurchaseOrder.CONSTTABLEDetail
        m_dsPurchaseOrderDetail.AcceptChanges()

        Dim ds As New DataViewManager(m_dsPurchaseOrderDetail)
        Dim dv As DataView = ds.CreateDataView(m_dsPurchaseOrderDetail.Tables(clsNewPurchaseOrder.CONSTTABLEDetail))

        ' Clearing the data source before assigning the new view forces the grid to rebind to the
        ' replaced table.
        gc.DataSource = Nothing
        gc.DataSource = dv

        gc.ForceInitialize()

        ' Stores the UOM of each loaded row that is not marked deleted.
        For Each row As DataRow In m_dsPurchaseOrderDetail.Tables(0).Rows
            If row.RowState <> DataRowState.Deleted Then
                'Add uom to store use later
                AddUOMIntoHashTbl(row.Item("UOM").ToString)
            End If
        Next
        CalculateNetAmount()

    End Sub

End Class

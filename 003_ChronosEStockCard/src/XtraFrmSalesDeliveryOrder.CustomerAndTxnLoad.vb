' Loads a stored sales delivery order into this form, adds a customer on the fly, and dispatches
' searches and service-item picks. GetTxnMasterRow is the load path: it builds one criteria
' object, asks clsNewSalesDeliveryOrder for master, detail and attachment data in turn, and passes
' each result to a population routine. Those routines copy the data into form-level datasets,
' editors and the grid gc. The status text is filled last and then drives EnableControl. m_SONO
' and m_RevTxnNo record the loaded transaction, and they change only when a master row is found.
Imports Chronos.EStockCard.Common
Imports Chronos.EStockCard.ResourceCommon

Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"
    ''' <summary>
    ''' Created up front so the Tables.Clear in PopulateTxnMasterData also works on the first load;
    ''' it holds a copy of the last loaded master table.
    ''' </summary>
    Private m_dsMaster As New DataSet
    ''' <summary>
    ''' Passed with glkSalesInCharge to PopulateSalesInChargeLookup on each refresh.
    ''' </summary>
    Private m_dsSIC As DataSet
    ''' <summary>
    ''' Shared by the refreshes of both glkCustomer and glkSearchCustomer.
    ''' </summary>
    Private m_dsCustomerLookup As DataSet
    ''' <summary>
    ''' Set from the RevTxnNo column of the loaded row, but only when its master data was found.
    ''' </summary>
    Private m_RevTxnNo As Integer
    ''' <summary>
    ''' Holds the value read from the DONo column of the selected row, not from its SONO column.
    ''' </summary>
    Private m_SONO As String
    ''' <summary>
    ''' Passed with the detail data to GiveNumberToEachMasterRow; it is not assigned in this file.
    ''' </summary>
    Private m_SalesDeliveryOrder As Integer

#End Region

#Region "Form Load"
    ''' <summary>
    ''' Opens the customer form on a new row in insertion mode, then reloads the customer and
    ''' sales-in-charge lookups so a customer saved there can be picked at once.
    ''' </summary>
    Protected Sub AddNewCustomerOnFly()
        Dim dsNEW As New DataSet
        Dim rowNew As DataRow
        dsNEW = LookupCustomerSchema(gloSettings, GLoStaffID)
        ' NewRow only builds a detached row with the schema's columns; it is handed to the
        ' customer form as its focused row rather than added to the table here.
        rowNew = dsNEW.Tables(0).NewRow
        Dim frm As New XtraFrmCustomer
        frm.StartPosition = FormStartPosition.CenterScreen
        frm.OriginalDs = dsNEW
        frm.FocusedRow = rowNew
        frm.TableMode = RecordStatus.INSERTION
        ' ShowDialog blocks until the customer form closes, so the lookup refreshes below run
        ' after any save made there.
        frm.ShowDialog()
        frm.Dispose()

        frm = Nothing
        dsNEW.Dispose()
        dsNEW = Nothing
        ' Both customer editors are reloaded from the same lookup dataset so they stay in step.
        Call ResourceCommon.PopulateCustomerLookup(gloSettings, GLoStaffID, glkCustomer, m_dsCustomerLookup, True)
        Call ResourceCommon.PopulateCustomerLookup(gloSettings, GLoStaffID, glkSearchCustomer, m_dsCustomerLookup, True)
        Call PopulateSalesInChargeLookup(gloSettings, GLoStaffID, glkSalesInCharge, m_dsSIC)
    End Sub
#End Region

#Region "Layout"

    ''' <summary>
    ''' Lets the user rearrange the layout control at run time.
    ''' </summary>
    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub
#End Region

#Region "Get and Present Data to User"


    ''' <summary>
    ''' Starts the services search from whatever code is in glkServices. On success it adds the
    ''' matched items to the grid, clears the editor and leaves a hint in NullText. Picking A1 and
    ''' B2 shows "A1 and other items"; picking only A1 shows "A1"; zero codes leaves the old hint in
    ''' place.
    ''' </summary>
    Private Sub cmdMultipleServices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMultipleServices.Click
        Dim strItemCode As String = String.Empty
        ' EditValue is Nothing when nothing is chosen, so the search then starts with an empty
        ' code.
        If Not glkServices.EditValue Is Nothing Then
            strItemCode = glkServices.EditValue.ToString
        End If
        Dim SearchItemRes As SearchItemResult = XtraFrmSearchItem.SearchItemResults(strItemCode, True, ItemType.Services)
        If SearchItemRes.bStatus = True Then
            AddRecordIntoGridByItem(SearchItemRes.strWhereClause)
            glkServices.EditValue = Nothing
            '-----------------------------------------------------
            If SearchItemRes.arrItemCode.Count = 1 Then
                glkServices.Properties.NullText = SearchItemRes.arrItemCode(0).ToString
            ElseIf SearchItemRes.arrItemCode.Count > 1 Then
                glkServices.Properties.NullText = SearchItemRes.arrItemCode(0).ToString & " and other items"
            End If
            '-----------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' Routes to a detail loader by the exact text in cmbSearchBy and passes the clicked control
    ''' along; any text not listed here does nothing.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        Dim strSearchBy As String = cmbSearchBy.EditValue.ToString
        Select Case strSearchBy
            Case "Sales Pack" 'lookupByPack
                Call GetSalesPackDetail(sender)
            Case "Pickings" 'lookupByPickings
                Call GetSalesPickings(sender)
            Case "Sales" 'lookupBySales
                Call GetSalesDetails(sender)
            Case "Incoming Confirm" 'lookupByIncomingConfirm
                Call GetSalesShipDetaill(sender)
            Case "Delivery Order" 'lookupByDiliveryOrder
                Call GetSalesDeliveryOrderDetail(sender)
            Case "Invoices" 'lookupBySalesInvoice
                Call GetSalesInvoiceDetaill(sender)
        End Select

    End Sub


    ''' <summary>
    ''' Reads the DONo, RevTxnNo and SONO values from the selected row and fetches master, detail
    ''' and attachments with the same criteria. The detail and attachments are loaded even when no
    ''' master row comes back.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        Dim SoNO As String = SelectedRow.Item(CN.DONo).ToString
        Dim RevTxnNo As Integer = SelectedRow.Item(CN.RevTxnNo)
        Dim strSONO As String = SelectedRow.Item(CN.SONO).ToString
        With New clsNewSalesDeliveryOrder(gloSettings)
            Dim sdr As New clsNewSalesDeliveryOrder.GetTxnCriteria
            sdr.intRevTxnNo = RevTxnNo
            sdr.strDoNo = SoNO
            sdr.strSONO = strSONO
            sdr.strType = NodeName.FromGetTransaction

            '#1 Get Master
            Dim dsMaster As DataSet = .GetTransactionMaster(sdr)
            ' m_Revision is read from txtRevision only after PopulateTxnMasterData has filled it,
            ' so this order is required.
            If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
                Call PopulateTxnMasterData(dsMaster)
                m_SONO = SoNO
                m_RevTxnNo = RevTxnNo
                m_Revision = txtRevision.Text.Trim
            End If
            '#2 Get Detail
            Dim dsDetail As DataSet = .GetTransactionDetail(sdr)
            If Not dsDetail Is Nothing AndAlso dsDetail.Tables.Count > 0 Then
                ' Rows are numbered before the detail is bound, so the grid shows them already
                ' numbered.
                Call GiveNumberToEachMasterRow(dsDetail, m_SalesDeliveryOrder)
                Call PopulateTxnDetailData(dsDetail)
            End If

            '#3 Get Attchment (bind to hyperlink)
            Dim ds As DataSet = .GetTransactionAttachment(sdr)
            If ds IsNot Nothing AndAlso _
               ds.Tables.Count > 0 AndAlso _
               ds.Tables(0).Rows.Count > 0 Then
                ' Copied so the form's table does not depend on the dataset returned by the fetch.
                m_AttachmentTable = ds.Tables(0).Copy
            Else
                ' With no attachments, the old rows are cleared so a previous transaction's files
                ' do not stay linked.
                m_AttachmentTable.Rows.Clear()
            End If
            ' The hyperlink editor gets its own copy, separate from m_AttachmentTable.
            Call PopulatedHyperlinkAttachment(HyperLinkEditAttachment, m_AttachmentTable.Copy)
            ''#4 Convert TO... Info
            Call PopulateConvertToInfo()

        End With
        ' Puts the cursor on the customer editor once loading ends.
        Call glkCustomer.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the detail table with a copy named NodeName.Detail and calls AcceptChanges, so the
    ''' loaded rows count as unchanged and only later edits show as changes. It binds the rows to gc
    ''' through a view, registers each row's UOM code, and formats the columns.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        '1) Clear Data Set
        m_dsSalesDeliveryOrderDetail.Tables.Clear()
        m_dsSalesDeliveryOrderDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsSalesDeliveryOrderDetail.Tables(0).TableName = NodeName.Detail
        '6) Accept change
        m_dsSalesDeliveryOrderDetail.AcceptChanges()
        '5) Present to User, set data source to grid
        Dim dvDetail As DataView
        ' The view comes from a DataViewManager built on the detail dataset, and the grid is bound
        ' to that view rather than to the table.
        Dim vm As New DataViewManager(m_dsSalesDeliveryOrderDetail)
        dvDetail = vm.CreateDataView(m_dsSalesDeliveryOrderDetail.Tables(NodeName.Detail))
        '---------------------------
        gc.DataSource = Nothing
        '---------------------------
        gc.DataSource = dvDetail
        ' Forces the grid to build its columns now, so they exist before AddFormatToGridColumn
        ' runs at the end.
        gc.ForceInitialize()
        '7) Add UOM into hash tab;le
        Dim dr As DataRow
        For Each dr In m_dsSalesDeliveryOrderDetail.Tables(0).Rows
            If dr.RowState <> DataRowState.Deleted Then
                AddUOMIntoHashTbl(dr.Item(CN.UCode).ToString)
            End If
        Next
        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' Copies the first table and fills each header editor from its first row. Blank or whitespace
    ''' values reset text editors to empty, and lookup editors are set to Nothing and then
    ''' String.Empty.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        '1) Clear Data set
        m_dsMaster.Tables.Clear()
        '2) Clone From Original Struture
        m_dsMaster.Tables.Add(dsMaster.Tables(0).Copy)
        '3) Populate Data
        If Not m_dsMaster.Tables.Count > 0 Then Exit Sub
        ' An empty master table leaves every editor with its previous value.
        If Not m_dsMaster.Tables(0).Rows.Count > 0 Then Exit Sub
        Dim SelectedRow As DataRow = m_dsMaster.Tables(0).Rows(0)
        ' The SONO column fills txtSoNo, while GetTxnMasterRow keys the transaction by the DONo
        ' column.
        If Not SelectedRow.Item(CN.SONO).ToString = String.Empty Then txtSoNo.Text = SelectedRow.Item(CN.SONO).ToString Else txtSoNo.Text = String.Empty
        ' TxnNo is read only when that column exists; the other columns are read directly.
        If m_dsMaster.Tables(0).Columns.Contains(CN.TxnNo) Then '30-June-2011
            If Not SelectedRow.Item(CN.TxnNo).ToString = String.Empty Then txtTxnNo.Text = SelectedRow.Item(CN.TxnNo).ToString Else txtTxnNo.Text = String.Empty
        End If
        'glkCustomer
        If Not SelectedRow.Item(CN.Cust).ToString = String.Empty Then glkCustomer.EditValue = SelectedRow.Item(CN.Cust).ToString.Trim Else glkCustomer.EditValue = Nothing : glkCustomer.EditValue = String.Empty
        'cboAttentionTo
        If Not SelectedRow.Item(CN.AttentionTo).ToString.Trim = String.Empty Then cboAttentionTo.EditValue = SelectedRow.Item(CN.AttentionTo).ToString.Trim Else cboAttentionTo.EditValue = String.Empty
        'txtFaxNo
        If Not SelectedRow.Item(CN.FaxNo).ToString.Trim = String.Empty Then txtFaxNo.Text = SelectedRow.Item(CN.FaxNo).ToString.Trim Else txtFaxNo.Text = String.Empty
        'txtCustTelNo()
        If Not SelectedRow.Item(CN.CustTelNo).ToString.Trim = String.Empty Then txtCustTelNo.Text = SelectedRow.Item(CN.CustTelNo).ToString.Trim Else txtCustTelNo.Text = String.Empty
        'MemoBillto
        If Not SelectedRow.Item(CN.BillTo).ToString.Trim = String.Empty Then MemoBillto.Text = SelectedRow.Item(CN.BillTo).ToString.Trim Else MemoBillto.Text = String.Empty
        'txtCustPo
        If Not SelectedRow.Item(CN.CustPO).ToString.Trim = String.Empty Then txtCustPo.Text = SelectedRow.Item(CN.CustPO).ToString.Trim Else txtCustPo.Text = String.Empty
        'glkPaymentTerm
        If Not SelectedRow.Item(CN.PayTerm).ToString.Trim = String.Empty Then glkPaymentTerm.EditValue = SelectedRow.Item(CN.PayTerm).ToString.Trim Else glkPaymentTerm.EditValue = Nothing : glkPaymentTerm.EditValue = String.Empty
        'glkSalesInCharge
        If Not SelectedRow.Item(CN.SIC).ToString.Trim = String.Empty Then glkSalesInCharge.EditValue = SelectedRow.Item(CN.SIC).ToString.Trim Else glkSalesInCharge.EditValue = Nothing : glkSalesInCharge.EditValue = String.Empty
        'glkCurrency
        If Not SelectedRow.Item(CN.Currency).ToString.Trim = String.Empty Then glkCurrency.EditValue = SelectedRow.Item(CN.Currency).ToString.Trim Else glkCurrency.EditValue = Nothing : glkCurrency.EditValue = String.Empty
        'date
        If Not SelectedRow.Item(CN.TxnDate).ToString.Trim = String.Empty AndAlso IsDate(SelectedRow.Item(CN.TxnDate)) Then dtTxnDate.EditValue = Date.Parse(SelectedRow.Item(CN.TxnDate).ToString)
        'txtStatus
        If Not SelectedRow.Item(CN.Status).ToString.Trim = String.Empty Then txtStatus.Text = SelectedRow.Item(CN.Status).ToString.Trim Else txtStatus.Text = String.Empty
        'txtRevision
        If Not SelectedRow.Item(CN.Revision).ToString.Trim = String.Empty Then txtRevision.Text = SelectedRow.Item(CN.Revision).ToString.Trim Else txtRevision.Text = String.Empty
        'ChkShipSameBill
        If Not SelectedRow.Item(CN.ShipSameBill).ToString.Trim = String.Empty Then ChkShipSameBill.Checked = SelectedRow.Item(CN.ShipSameBill) Else ChkShipSameBill.Checked = False
        'dtDeliveryDate
        If Not SelectedRow.Item(CN.DeliveryDate).ToString.Trim = String.Empty Then dtDeliveryDate.EditValue = Date.Parse(SelectedRow.Item(CN.DeliveryDate).ToString) Else dtDeliveryDate.EditValue = Today()
        '-----------------------------------------------------
        'ReservedCol
        '-----------------------------------------------------
        txtReserveCol1.Text = SelectedRow.Item(CN.ReserveCol1).ToString : txtReserveCol2.Text = SelectedRow.Item(CN.ReserveCol2).ToString : txtReserveCol3.Text = SelectedRow.Item(CN.ReserveCol3).ToString : txtReserveCol4.Text = SelectedRow.Item(CN.ReserveCol4).ToString
        ' Text reserve columns are copied without trimming; a DBNull value becomes an empty string
        ' through ToString.
        txtReserveCol5.Text = SelectedRow.Item(CN.ReserveCol5).ToString : txtReserveCol6.Text = SelectedRow.Item(CN.ReserveCol6).ToString : txtReserveCol7.Text = SelectedRow.Item(CN.ReserveCol7).ToString : txtReserveCol8.Text = SelectedRow.Item(CN.ReserveCol8).ToString
        '-----------------------------------------------------
        If Not SelectedRow.Item(CN.ReserveCol7Date).ToString.Trim = String.Empty AndAlso IsDate(SelectedRow.Item(CN.ReserveCol7Date)) Then dtpReserveCol9.EditValue = Date.Parse(SelectedRow.Item(CN.ReserveCol7Date).ToString)
        ' Date and numeric reserve editors change only when the value parses, so a bad value
        ' leaves the prior entry. Note the mapping: ReserveCol7Date fills dtpReserveCol9 and
        ' ReserveCol8Date fills dtpReserveCol10.
        If Not SelectedRow.Item(CN.ReserveCol8Date).ToString.Trim = String.Empty AndAlso IsDate(SelectedRow.Item(CN.ReserveCol8Date)) Then dtpReserveCol10.EditValue = Date.Parse(SelectedRow.Item(CN.ReserveCol8Date).ToString)
        ' IsNumeric guards Double.Parse: "12.5" sets the spin editor to 12.5, while "abc" leaves
        ' it unchanged.
        If Not SelectedRow.Item(CN.ReserveCol11).ToString.Trim = String.Empty AndAlso IsNumeric(SelectedRow.Item(CN.ReserveCol11).ToString) Then spnReserveCol11.EditValue = Double.Parse(SelectedRow.Item(CN.ReserveCol11).ToString)
        If Not SelectedRow.Item(CN.ReserveCol12).ToString.Trim = String.Empty AndAlso IsNumeric(SelectedRow.Item(CN.ReserveCol12).ToString) Then spnReserveCol12.EditValue = Double.Parse(SelectedRow.Item(CN.ReserveCol12).ToString)
        If Not SelectedRow.Item(CN.ReserveCol13).ToString.Trim = String.Empty AndAlso IsNumeric(SelectedRow.Item(CN.ReserveCol13).ToString) Then spnReserveCol13.EditValue = Double.Parse(SelectedRow.Item(CN.ReserveCol13).ToString)
        If Not SelectedRow.Item(CN.ReserveCol14).ToString.Trim = String.Empty AndAlso IsNumeric(SelectedRow.Item(CN.ReserveCol14).ToString) Then spnReserveCol14.EditValue = Double.Parse(SelectedRow.Item(CN.ReserveCol14).ToString)
        ' Unlike the other text reserve columns, this memo value is trimmed and reset to empty
        ' when blank.
        If Not SelectedRow.Item(CN.ReserveCol15).ToString.Trim = String.Empty Then memoreserveCol15.EditValue = SelectedRow.Item(CN.ReserveCol15).ToString.Trim Else memoreserveCol15.EditValue = String.Empty
        'MemoRemark
        If Not SelectedRow.Item(CN.Remark).ToString.Trim = String.Empty Then MemoRemark.Text = SelectedRow.Item(CN.Remark).ToString.Trim Else MemoRemark.Text = String.Empty
        '-----------------------------------------------------
        SelectedRow = Nothing
        ' Runs last so EnableControl sees the status of the transaction just loaded.
        Call EnableControl(txtStatus.Text)
    End Sub


#End Region


End Class

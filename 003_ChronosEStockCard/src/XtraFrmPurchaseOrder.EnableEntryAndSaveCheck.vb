' Loads the purchase-order form's lookups, resets its entry fields, enables or disables inputs and
' buttons by document status, binds the UOM and transaction-list grids, and saves the order.
' Saving runs through IsSavedPurchaseOrderOK: it checks VerifyInput, builds one master row, one
' revision row and one detail row per grid row on a clsNewPurchaseOrder, and calls Save. After a
' successful save it copies the transaction number, revision id, attachments and conversion info
' back into form fields, then calls EnableControl. EnableControl sets the buttons for a status and
' hands field locking to EnableEntry, which looks at the status again for the revision box and the
' invoiced-only controls. strTxnNo, intRevTxnNo, strRevisionNo, dsAttachment and
' sFromConvertToInfo carry state from one save to the next.
Imports System.Data.SqlClient
Imports Chronos.EStockCard.clsNewPurchaseOrder
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCardBL
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmPurchaseOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declaration"

#End Region

#Region "Method"

#Region "Initialization"
    ''' <summary>
    ''' Each lookup gets UDDCDBsetting and intCompanyID. Items and services fill separate editors,
    ''' split by the ItemType argument, and both editors share a single Enter handler.
    ''' </summary>
    Protected Sub BindLookupToGrid()

        ResourceCommon.PopulateItemLookup(UDDCDBsetting, 1, intCompanyID, Me.glkItem, ItemType.Inventory)
        ResourceCommon.PopulateItemLookup(UDDCDBsetting, 1, intCompanyID, Me.glkServices, ItemType.NonInventoryAndServices)

        AddHandler glkItem.Enter, AddressOf glkItem_Enter
        AddHandler glkServices.Enter, AddressOf glkItem_Enter

        ResourceCommon.PopulateCurrencyLookup(UDDCDBsetting, Me.glkCurrency)

        ResourceCommon.PopulatePaymentTermLookup(UDDCDBsetting, glkPaymentTerm)

        ResourceCommon.PopulateSupplierLookup(UDDCDBsetting, intCompanyID, Me.glkSupplier, sqlSupplier, True)
        ResourceCommon.PopulateTaxSchemeLookup(UDDCDBsetting, intCompanyID, Me.glkTaxScheme, sqlTaxScheme)
        ResourceCommon.PopulatePurchaseOrderLookup(UDDCDBsetting, intCompanyID, Me.glkPONo)

        ResourceCommon.PopulateSupplierLookup(UDDCDBsetting, intCompanyID, Me.glkSearchSupplier, sqlSearchSupplier, False)

        ResourceCommon.PopulateShippingMethodLookup(UDDCDBsetting, intCompanyID, Me.glkShipMethod, sqlShipmentMethod, True)
        ResourceCommon.PopulateShippingTermLookup(UDDCDBsetting, intCompanyID, Me.glkShipTerm, sqlShipmentTerm, True)

        ResourceCommon.PopulateCostCenterLookup(UDDCDBsetting, intCompanyID, glkCostCenter, sqlCostCentre)

        ' The result of Common.getCompanyInfo, which takes the company id as a string, is stored
        ' in blnAddCompany for use elsewhere on the form.
        blnAddCompany = Common.getCompanyInfo(UDDCDBsetting, intCompanyID.ToString)
    End Sub

    ''' <summary>
    ''' Resets only the header fields listed here. Supplier, currency, revision and the detail grid
    ''' are left as they are.
    ''' </summary>
    Protected Sub ClearTxn()
        dtpReqDelivery.EditValue = Today
        ' The handler is detached while the tax scheme is cleared, so
        ' glkTaxScheme_EditValueChanged does not run for this reset. It is attached again straight
        ' after.
        RemoveHandler glkTaxScheme.EditValueChanged, AddressOf glkTaxScheme_EditValueChanged
        glkTaxScheme.EditValue = Nothing
        glkTaxScheme.EditValue = String.Empty
        AddHandler glkTaxScheme.EditValueChanged, AddressOf glkTaxScheme_EditValueChanged

        ' As with the tax scheme, the editor is set to Nothing and then to String.Empty, so its
        ' final value is an empty string rather than Nothing.
        glkShipTerm.EditValue = Nothing
        glkShipTerm.EditValue = String.Empty

        glkShipMethod.EditValue = Nothing
        glkShipMethod.EditValue = String.Empty


        MemoRemark.Text = String.Empty


        Me.txtNetAmount.Text = String.Empty


    End Sub

#End Region


#Region "Lock/Unlock Control"

    ''' <summary>
    ''' Lock = True enables the controls and False disables them, so the parameter acts as an
    ''' "editable" flag.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)

        glkSupplier.Enabled = Lock
        cmdSupplierFil.Enabled = Lock
        cboAttentionTo.Enabled = Lock
        txtSuppTelNo.Enabled = Lock
        ChkShipSameBill.Enabled = Lock

        txtFaxNo.Enabled = Lock

        MemoAddress.Enabled = Lock

        glkCostCenter.Enabled = Lock
        glkPaymentTerm.Enabled = Lock

        glkCurrency.Enabled = Lock

        glkItem.Enabled = Lock
        glkServices.Enabled = Lock
        cmdMultipleItem.Enabled = Lock
        cmdMultipleServices.Enabled = Lock
        glkShipMethod.Enabled = Lock
        glkShipTerm.Enabled = Lock
        dtpReqDelivery.Enabled = Lock
        MemoRemark.Enabled = Lock

        ' The net amount stays read-only whatever Lock is.
        txtNetAmount.Properties.ReadOnly = True

        ' For STATUS_NEW the next check also runs, so the revision box ends up equal to Lock. For
        ' STATUS_CONFIRM neither assignment runs, and the box keeps whatever enabled state it
        ' already had.
        If Status = STATUS_NEW Then
            txtRevision.Enabled = True
        End If
        If Not Status = STATUS_CONFIRM Then
            txtRevision.Enabled = Lock
        End If

        ' This runs after the general assignments, so for an invoiced order it overrides
        ' ChkShipSameBill. cmdShowCustForm, cmdClear and glkTaxScheme are only ever disabled here,
        ' never enabled.
        If Status = STATUS_INVOICED Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False
            glkTaxScheme.Enabled = False
        End If

        dtTxnDate.Enabled = Lock
        txtReserveCol1.Enabled = Lock
        txtReserveCol2.Enabled = Lock
        txtReserveCol3.Enabled = Lock
        txtReserveCol4.Enabled = Lock
        txtReserveCol5.Enabled = Lock
        txtReserveCol6.Enabled = Lock
        txtReserveCol7.Enabled = Lock
        txtReserveCol8.Enabled = Lock
        dtpReserveCol9.Enabled = Lock
        dtpReserveCol10.Enabled = Lock
        spnReserveCol11.Enabled = Lock
        spnReserveCol12.Enabled = Lock
        spnReserveCol13.Enabled = Lock
        spnReserveCol14.Enabled = Lock
        MemoReserveCol15.Enabled = Lock

        ' The detail grid follows Lock, so a locked order's lines cannot be edited in place.
        gv.OptionsBehavior.Editable = Lock

    End Sub

    ''' <summary>
    ''' STATUS_NEW and STATUS_CONFIRM get the same buttons. STATUS_BACKDATE_CONFIRM is the only
    ''' status that enables cmdConvertTo. Any status not listed falls to Case Else, which allows
    ''' entry and Save only.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)
        Select Case Status
            Case STATUS_NEW
                Me.cmdVoid.Enabled = True
                Me.cmdDup.Enabled = True
                cmdSave.Enabled = True
                Me.cmdPrint.Enabled = True
                cmdConfirm.Enabled = True
                Me.cmdConvertTo.Enabled = False

                EnableEntry(True, Status)
            Case STATUS_CONFIRM
                Me.cmdVoid.Enabled = True
                Me.cmdDup.Enabled = True
                cmdSave.Enabled = True
                Me.cmdPrint.Enabled = True
                cmdConfirm.Enabled = True
                Me.cmdConvertTo.Enabled = False

                EnableEntry(True, Status)
            Case STATUS_BACKDATE_CONFIRM
                Me.cmdVoid.Enabled = False
                Me.cmdDup.Enabled = True
                cmdSave.Enabled = False
                Me.cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = True

                EnableEntry(False, Status)
            ' A cancelled order, backdated or not, can only be duplicated or printed.
            Case STATUS_CANCEL, STATUS_BACKDATE_CANCEL
                Me.cmdVoid.Enabled = False
                Me.cmdDup.Enabled = True
                cmdSave.Enabled = False
                Me.cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                Me.cmdConvertTo.Enabled = False

                EnableEntry(False, Status)
            Case STATUS_INVOICED
                Me.cmdVoid.Enabled = False
                Me.cmdDup.Enabled = False
                cmdSave.Enabled = False
                Me.cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                Me.cmdConvertTo.Enabled = False

                ' An invoiced order is passed on as invoiced, so the invoiced-only controls are
                ' disabled as well.
                EnableEntry(False, STATUS_INVOICED)

            Case Else
                Me.cmdVoid.Enabled = False
                Me.cmdDup.Enabled = False
                Me.cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                Me.cmdConvertTo.Enabled = False
                cmdSave.Enabled = True

                EnableEntry(True, Status)
        End Select
    End Sub

#End Region

    ''' <summary>
    ''' The ItemUOM table is created only once, but its rows are cleared on every call. The table is
    ''' then rebound to RepUOM.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()

        If dsItemUOM Is Nothing Then
            dsItemUOM = New DataSet
        End If

        If dsItemUOM.Tables.Count = 0 Then
            dsItemUOM.Tables.Add("ItemUOM")
            dsItemUOM.Tables("ItemUOM").Columns.Add("ID")
            dsItemUOM.Tables("ItemUOM").Columns.Add("UOM")
        End If

        If dsItemUOM.Tables.Contains("ItemUOM") Then
            dsItemUOM.Tables("ItemUOM").Clear()
        End If


        ' The key is the ID and UOM pair, so one UOM can appear under different IDs but the same
        ' pair cannot be added twice.
        Dim pk(2) As DataColumn
        pk(0) = dsItemUOM.Tables("ItemUOM").Columns("ID")
        pk(1) = dsItemUOM.Tables("ItemUOM").Columns("UOM")
        ' The old key is cleared before the new one is assigned.
        dsItemUOM.Tables("ItemUOM").PrimaryKey = Nothing ''clear the primary key
        dsItemUOM.Tables("ItemUOM").PrimaryKey = pk ''set new primary key 

        Dim dvItemUOM As DataView
        Dim dvmgrItemUOM As DataViewManager

        dvmgrItemUOM = New DataViewManager(dsItemUOM)

        dvItemUOM = dvmgrItemUOM.CreateDataView(dsItemUOM.Tables("ItemUOM"))

        ' The data source is set to Nothing first so the editor binds to the freshly created view.
        Me.RepUOM.DataSource = Nothing
        Me.RepUOM.DataSource = dvItemUOM

        Me.RepUOM.View.Columns("ID").Visible = False

        Me.RepUOM.View.Columns("UOM").OptionsColumn.ShowInCustomizationForm = False

        Me.RepUOM.View.Columns("UOM").OptionsColumn.ReadOnly = True
        Me.RepUOM.DisplayMember = "UOM"
        ' Both display and value are UOM, so a grid cell stores the UOM text, not the hidden ID.
        Me.RepUOM.ValueMember = "UOM"

        'hide the filter panel.
        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never

    End Sub

    ''' <summary>
    ''' Columns are added only when the dataset has no tables. Unlike the UOM table, existing rows
    ''' are kept.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()

        If dsLHSList Is Nothing Then
            dsLHSList = New DataSet
        End If

        If dsLHSList.Tables.Count = 0 Then
            dsLHSList.Tables.Add("ListTable")
            dsLHSList.Tables("ListTable").Columns.Add("TxnNo")
            dsLHSList.Tables("ListTable").Columns.Add("Supplier")
            dsLHSList.Tables("ListTable").Columns.Add("Description")
            dsLHSList.Tables("ListTable").Columns.Add("TxnDate")
            dsLHSList.Tables("ListTable").Columns.Add("Amount")
            ' the columns UpdateBackTOLHSList fills for a saved or confirmed order
            dsLHSList.Tables("ListTable").Columns.Add("DocNo")
            ' DocNo, TransactionNo, Status and Date get no caption below, so the grid shows their
            ' column names.
            dsLHSList.Tables("ListTable").Columns.Add("TransactionNo")
            dsLHSList.Tables("ListTable").Columns.Add("Status")
            dsLHSList.Tables("ListTable").Columns.Add("Date")
        End If


        Dim DVList As DataView
        Dim DVMgrList As DataViewManager
        DVMgrList = New DataViewManager(dsLHSList)
        DVList = DVMgrList.CreateDataView(dsLHSList.Tables(0))


        Me.gcTxnList.DataSource = DVList

        ' ForceInitialize makes the grid create its columns now, so the caption lookups below find
        ' them.
        Me.gcTxnList.ForceInitialize()

        GridViewTxnList.Columns("TxnNo").Caption = "PO No"
        GridViewTxnList.Columns("Supplier").Caption = "Supplier"
        GridViewTxnList.Columns("Description").Caption = "Description"
        GridViewTxnList.Columns("TxnDate").Caption = "Delivery Date"
        GridViewTxnList.Columns("Amount").Caption = "Total Amount"
        GridViewTxnList.BestFitColumns()
    End Sub
    ''' <summary>
    ''' Returns False when VerifyInput is below zero or Save fails, and True otherwise. The
    ''' left-hand list is refreshed on both outcomes once validation has passed.
    ''' </summary>
    Protected Function IsSavedPurchaseOrderOK() As Boolean

        ' This stays True unless the business layer save fails; a failed VerifyInput returns False.
        Dim blnOK As Boolean = True

        If VerifyInput() < 0 Then
            Return False
        End If

        Dim bizPurchaseOrder As New clsNewPurchaseOrder(UDDCDBsetting)
        Dim masterrow As New clsNewPurchaseOrder.PurchaseOrderMasterTable
        Dim detailrow As clsNewPurchaseOrder.PurchaseOrderRevRelDetailTable

        Dim newMasterRevTable As PurchaseOrderRevRelTable
        Dim dblRate As Double

        masterrow.intCompanyID = intCompanyID
        ' Revision rule: an empty box or text matching strRevisionNo (trimmed, case-insensitive)
        ' keeps intRevTxnNo. For example, stored "R1" with typed "r1 " keeps it, while "R2" sends
        ' -1.
        If txtRevision.Text.Trim = String.Empty Then
            masterrow.intRevTxnNo = intRevTxnNo
        Else
            If Not txtRevision.Text.Trim.ToUpper.Equals(strRevisionNo.ToUpper) Then
                masterrow.intRevTxnNo = -1
            Else
                masterrow.intRevTxnNo = intRevTxnNo
            End If
        End If

        masterrow.strTxnNo = strTxnNo

        bizPurchaseOrder.MasterRow = masterrow
        ' No currency, or a rate of 0, falls back to 1. For example, an empty currency gives
        ' dblRate = 1, which is passed to both the master and the detail builders.
        dblRate = 0
        If Not glkCurrency.EditValue Is Nothing Then

            If glkCurrency.EditValue.ToString.Trim <> String.Empty Then
                dblRate = Common.getTodayCurrencyRate(UDDCDBsetting, glkCurrency.EditValue.ToString, intFuncCurrExch, intCompanyID)
            End If
        End If

        If dblRate = 0 Then
            dblRate = 1
        End If

        ' The single revision row is filled by ConstructValueForMasterRev using dblRate and
        ' replaces any revision rows already held by the business object.
        newMasterRevTable = New PurchaseOrderRevRelTable
        ConstructValueForMasterRev(newMasterRevTable, dblRate)

        bizPurchaseOrder.ClearMasterRev()
        bizPurchaseOrder.AddMasterRev(newMasterRevTable)


        detailrow = Nothing
        bizPurchaseOrder.ClearRevDetail()
        ' Builds one detail row per view row, indexes 0 to RowCount - 1, each converted with the
        ' same dblRate.
        For i As Integer = 0 To gv.RowCount - 1

            detailrow = New clsNewPurchaseOrder.PurchaseOrderRevRelDetailTable
            ContructValueForRevDetail(detailrow, i, dblRate)
            bizPurchaseOrder.AddRevDetail(detailrow)

        Next
        ' DataSet.Copy gives the business object its own attachment data. On success the result is
        ' copied back the same way.
        bizPurchaseOrder.AttachmentTable = dsAttachment.Copy
        bizPurchaseOrder.FromConvertToInfo = sFromConvertToInfo


        If bizPurchaseOrder.Save = True Then

            ' strTxnNo is still the value from before the save here, so only a first save of an
            ' AUTO order moves the status to STATUS_CONFIRM.
            If strTxnNo = AUTO Then
                txtStatus.Text = STATUS_CONFIRM
            End If

            sFromConvertToInfo = bizPurchaseOrder.FromConvertToInfo
            dsAttachment = bizPurchaseOrder.AttachmentTable.Copy
            strTxnNo = bizPurchaseOrder.MasterRow.strTxnNo
            intRevTxnNo = bizPurchaseOrder.MasterRow.intRevTxnNo
            strRevisionNo = newMasterRevTable.strRevisionNo

            ' The revision box is filled only when it was empty. Typed text is left as it is.
            If txtRevision.Text.Trim = String.Empty Then
                txtRevision.Text = newMasterRevTable.strRevisionNo
            End If

            Me.txtPoNo.Text = bizPurchaseOrder.MasterRow.strTxnNo
            bizPurchaseOrder = Nothing

            ' Re-applies button and field states for the status, which may have changed above.
            EnableControl(txtStatus.Text)

            ' AcceptChanges makes the saved data the new unchanged baseline for both datasets.
            Me.dsOldData.AcceptChanges()
            Me.m_dsPurchaseOrderDetail.AcceptChanges()
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_OK, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else
            blnOK = False
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_FAILED, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Runs after both a successful and a failed save.
        UpdateBackTOLHSList()
        Return blnOK

    End Function


#End Region


End Class

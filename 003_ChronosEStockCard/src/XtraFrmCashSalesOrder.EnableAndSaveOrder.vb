' Manages the cash sales order form's editing state and its save. Lookups are filled from the
' database. ClearTxn resets header fields while their change handlers are detached. EnableControl
' maps a transaction status onto the toolbar buttons, then calls EnableEntry to lock or unlock
' every entry control and the detail grid. Two in-memory data sets back the unit-of-measure cell
' editor and the left-hand transaction list; each is created lazily and rebound on every call.
' IsSavedCashSalesOrder validates input and fills a clsNewCashSalesOrder with the header, one
' revision row and one detail row per grid row, then saves it and writes the returned number,
' revision and attachments back into form state.
#Region "Imports"

Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.ClassLibrary
Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraLayout
Imports DevExpress.XtraLayout.Utils
Imports DevExpress.XtraCharts


Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns

Imports System.Data.SqlClient
Imports Chronos.EStockCard.ClassLibrary.clsMasterSetup
Imports eStockCardCustomReport
Imports Chronos.EStockCard.ClassLibrary.clsUtil

Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Registrator
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils.Drawing

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Drawing

Imports clsPDAActivation
Imports DevExpress.XtraWizard
Imports System.Drawing.Printing

#End Region

Partial Public Class XtraFrmCashSalesOrder
    Inherits XtraForm

#Region "Form - Method"

    ''' ----------------------------------------------------
    ''' <Description>
    ''' RemoveAttachment - Remove the attachment on the server
    ''' </Description>
    ''' <Inputs>
    ''' attachment: Attachment list of the Cash Sales Order
    ''' </Inputs>
    ''' <Remarks>
    ''' </Remarks>
    ''' -----------------------------------------------------
    Protected Sub RemoveAttachment(ByVal attachment As System.Data.DataTable)
        ' A Nothing table means there is nothing to clear, so the method returns without touching
        ' the server.
        If attachment Is Nothing Then
            Return
        End If

        For Each row As System.Data.DataRow In attachment.Rows
            ' Rows marked Deleted are skipped because reading their fields throws in ADO.NET, and
            ' rows with no attachment id have nothing to remove; each remaining id is passed as a
            ' Long to MasterBase.ClearAttachment.
            If (row.RowState <> System.Data.DataRowState.Deleted) AndAlso (Not Convert.IsDBNull(row(col_attachmentid))) Then
                MasterBase.ClearAttachment(CType(row(col_attachmentid), Long))
            End If
        Next
    End Sub

    ''' ----------------------------------------------------
    ''' <Description>
    ''' ResetGridLookup - Reset selected item in GridLookUpEdit
    ''' </Description>
    ''' <Inputs>
    ''' </Inputs>
    ''' <Remarks>
    ''' </Remarks>
    ''' -----------------------------------------------------
    Protected Sub ResetGridLookup()
        ' Each lookup is set to Nothing and then to an empty string, so both end with no selection
        ' and an empty-string value rather than Nothing.
        glkItem.EditValue = Nothing
        glkItem.EditValue = String.Empty

        glkServices.EditValue = Nothing
        glkServices.EditValue = String.Empty
    End Sub

    ''' ----------------------------------------------------
    ''' <Description>
    ''' BindLookupToGrid - Bind the list of value to Look Up Control
    ''' </Description>
    ''' <Inputs>
    ''' </Inputs>
    ''' <Remarks>
    ''' </Remarks>
    ''' -----------------------------------------------------
    Protected Sub BindLookupToGrid()
        'Populate data into glkItemCode
        PopulateItemInventoryLookup(MasterBase.DatabaseInfo, 1, CompanyID, glkItem, ItemType.Inventory)
        ' Both lookups use the same populate routine and differ only by item type: glkItem gets
        ' inventory items, glkServices gets non-inventory and service items.
        PopulateItemInventoryLookup(MasterBase.DatabaseInfo, 1, CompanyID, glkServices, ItemType.NonInventoryAndServices)

        ' AddHandler does not check for an existing subscription, so each call of this method
        ' attaches grItem_EnabledChanged to the Enter event of both lookups once more.
        AddHandler glkItem.Enter, AddressOf grItem_EnabledChanged
        AddHandler glkServices.Enter, AddressOf grItem_EnabledChanged

        PopulateCurrencyLookup(MasterBase.DatabaseInfo, glkCurrency)
        PopulateSalesInChargeLookup(MasterBase.DatabaseInfo, CompanyID, glkSalesInCharge, glkEntitySalesInCharge)

        PopulatePaymentTermLookup(MasterBase.DatabaseInfo, glkPaymentTerm)

        'Populate the customers without inactive
        PopulateCustomerLookup(MasterBase.DatabaseInfo, CompanyID, glkCustomer, gdrCustomer, True)
        PopulatePriceSchemeLookup(MasterBase.DatabaseInfo, CompanyID, glkPriceScheme)

        PopulateTaxSchemeLookup(MasterBase.DatabaseInfo, CompanyID, glkTaxScheme, glEnty_TaxSC)

        PopulateCashSalesOrderLookup(MasterBase.DatabaseInfo, CompanyID, glkCashNo)

        'Populate the customers with inactive
        PopulateCustomerLookup(MasterBase.DatabaseInfo, CompanyID, glkSearchCustomer, gdrSearchCustomer, False)
        ' The grid's tax-scheme cell editor is filled separately from the header lookup
        ' glkTaxScheme filled above.
        PopulateTaxSchemeRepositoryEdit(MasterBase.DatabaseInfo, CompanyID, RepTaxScheme)


    End Sub

    ''' --------------------------------------------------------
    ''' <Description>
    ''' ClearTxn - Clear values in controls of the transaction
    ''' <Description>
    ''' <history>
    ''' </history>
    ''' --------------------------------------------------------
    Protected Sub ClearTxn()
        ' The requested delivery date returns to the current date on every clear.
        dtpReqDelivery.EditValue = Today

        'Remove trigger for glkPriceScheme
        RemoveHandler glkPriceScheme.EditValueChanged, AddressOf glkPriceScheme_EditValueChanged
        ' With the handler detached, the three assignments below do not run
        ' glkPriceScheme_EditValueChanged.
        glkPriceScheme.EditValue = Nothing
        glkPriceScheme.EditValue = String.Empty
        ' The final value is the form's default PriceSchemeID, so a cleared transaction starts on
        ' the default price scheme rather than on none.
        glkPriceScheme.EditValue = PriceSchemeID

        ' Reattached only after the default is in place, so later user changes to the price scheme
        ' run the handler again.
        AddHandler glkPriceScheme.EditValueChanged, AddressOf glkPriceScheme_EditValueChanged

        'Remove trigger for glkTaxScheme
        RemoveHandler glkTaxScheme.EditValueChanged, AddressOf glkTaxScheme_TextChanged

        'Defaut tax scheme not included automatically
        glkTaxScheme.EditValue = Nothing
        ' Unlike the price scheme, the tax scheme is left empty with no default, and its handler
        ' stays detached until this assignment is done.
        glkTaxScheme.EditValue = String.Empty

        'Add trigger for glkTaxScheme
        AddHandler glkTaxScheme.EditValueChanged, AddressOf glkTaxScheme_TextChanged

        MemoRemark.Text = String.Empty
        txtDeliveryCharges.Text = String.Empty
        txtLessDeposit.Text = String.Empty
        txtNetAmount.Text = String.Empty
        txtTxnTaxAmount.Text = String.Empty

    End Sub

    ''' ----------------------------------------------------
    ''' <Description>
    ''' EnableEntry - Enable/disable data entry
    ''' </Description>
    ''' <Input>
    ''' Lock: 
    '''     True : Enable all controls
    '''     False: Disable all controls
    ''' Status: 
    '''     Void: Only enable the revision
    ''' </Input>
    ''' <Remark>
    ''' </Remark>
    ''' -----------------------------------------------------
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)

        ' Lock True enables each control and False disables it; the same flag sets grid
        ' editability at the end, so one call flips the whole entry area.
        glkCustomer.Enabled = Lock  'Customer
        cmdCustomerFilter.Enabled = Lock
        cboAttentionTo.Enabled = Lock  'Attention to 
        txtCustTelNo.Enabled = Lock  'Telnoe
        txtFaxNo.Enabled = Lock  'Faxno
        MemoBilLTo.Enabled = Lock  'Bill to

        txtCustPo.Enabled = Lock  'Purchase order 
        glkPaymentTerm.Enabled = Lock  'Payment term
        glkSalesInCharge.Enabled = Lock  'Sales in charge
        glkCurrency.Enabled = Lock 'Currency

        glkItem.Enabled = Lock  'Item code
        glkServices.Enabled = Lock
        ChkShipSameBill.Enabled = Lock 'Check button
        cmdMultipleItem.Enabled = Lock 'Multiple Items
        cmdMultipleServices.Enabled = Lock

        txtTxnTaxAmount.Enabled = Lock
        dtpReqDelivery.Enabled = Lock

        glkPriceScheme.Enabled = Lock
        glkTaxScheme.Enabled = Lock

        MemoRemark.Enabled = Lock
        txtDeliveryCharges.Enabled = Lock
        txtLessDeposit.Enabled = Lock
        ' Net amount is made read-only for every value of Lock; this method never makes it
        ' editable.
        txtNetAmount.Properties.ReadOnly = True


        ' The revision checks run in order and later ones override earlier ones. For a void status
        ' with Lock False, this block enables revision and the next block sets it back to False,
        ' unless the void name equals STATUS_NEW.
        If Status = STATUS_NAME_VOID Then
            txtRevision.Enabled = True
        End If

        ' For any status other than STATUS_NEW the revision field follows Lock; a new transaction
        ' leaves it in its current state.
        If Status <> STATUS_NEW Then
            txtRevision.Enabled = Lock
        End If

        ' Converted transactions get extra controls disabled after the Lock assignments,
        ' overriding ChkShipSameBill, which was already set from Lock above.
        If Status = cConst.TXN_STATUS_CONVERTED Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False
        End If

        dtTxnDate.Enabled = Lock
        txtReserveCol1.Enabled = Lock  'Reserve 1
        txtReserveCol2.Enabled = Lock  'Reserve 2
        txtReserveCol3.Enabled = Lock  'Reserve 3
        txtReserveCol4.Enabled = Lock  'Reserve 4
        txtReserveCol5.Enabled = Lock  'Reserve 5
        txtReserveCol6.Enabled = Lock  'Reserve 6
        txtReserveCol7.Enabled = Lock  'Reserve 7
        txtReserveCol8.Enabled = Lock  'Reserve 8
        dtpReserveCol9.Enabled = Lock  'Reserve 9
        dtpReserveCol10.Enabled = Lock  'Reserve 10
        spnReserveCol11.Enabled = Lock  'Reserve 11
        spnReserveCol12.Enabled = Lock  'Reserve 12
        spnReserveCol13.Enabled = Lock
        spnReserveCol14.Enabled = Lock

        MemoReserveCol15.Enabled = Lock
        'disable, enable entry in the grid
        gv.OptionsBehavior.Editable = Lock
    End Sub

    ''' ----------------------------------------------------
    ''' <Description>
    ''' EnableControl - Enable/disable any control of
    '''                 the Cash Sales Order
    ''' </Description>
    ''' <Input>
    ''' Status: Status of the transaction 
    ''' <remark>
    ''' </remark>
    ''' -----------------------------------------------------
    Protected Sub EnableControl(ByVal Status As String)
        'Render control accessibility depends on value of status
        Select Case Status
            ' Confirmed: every listed action except Edit is enabled and entry is unlocked, so the
            ' document can be changed, saved, confirmed or voided.
            Case TXN_STATUS_CONFIRMED
                cmdEditDoc.Enabled = False
                cmdVoid.Enabled = True
                cmdDup.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True
                cmdSaveConfirm.Enabled = True

                'Enable all Object in window
                EnableEntry(True, Status)

            ' Active: entry is locked and Save, Confirm and Void are off; Edit is the way back to
            ' editing, while Duplicate and Print stay available.
            Case TXN_STATUS_ACTIVED

                cmdEditDoc.Enabled = True
                cmdVoid.Enabled = False
                cmdDup.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdSaveConfirm.Enabled = False
                EnableEntry(False, Status)

            ' Unlike the other cases, Revised leaves cmdEditDoc in whatever state it had, and it
            ' reapplies grid column formatting after unlocking entry.
            Case TXN_STATUS_REVISED

                cmdDup.Enabled = False
                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdSaveConfirm.Enabled = False
                EnableEntry(True, Status)
                AddFormatToGridColumn()

            ' Void and deleted documents are locked; only Duplicate and Print remain enabled among
            ' these buttons.
            Case TXN_STATUS_VOID, TXN_STATUS_DELETED
                cmdEditDoc.Enabled = False
                cmdVoid.Enabled = False
                cmdDup.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdSaveConfirm.Enabled = False
                EnableEntry(False, Status)

            ' Converted disables everything but Print, and EnableEntry receives
            ' STATUS_NAME_CONVERT instead of the status argument.
            Case TXN_STATUS_CONVERTED
                cmdEditDoc.Enabled = False
                cmdVoid.Enabled = False
                cmdDup.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdSaveConfirm.Enabled = False
                EnableEntry(False, STATUS_NAME_CONVERT)

            ' Any other status, such as a new unsaved document, unlocks entry and ends with Save
            ' and Save and Confirm enabled; the later assignment to cmdSaveConfirm is the one that
            ' takes effect.
            Case Else
                cmdEditDoc.Enabled = False
                cmdVoid.Enabled = False
                cmdDup.Enabled = False
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                cmdSave.Enabled = True
                cmdSaveConfirm.Enabled = False
                cmdSaveConfirm.Enabled = True
                EnableEntry(True, Status)

        End Select

    End Sub

    ''' ----------------------------------------------------
    ''' <Description>
    ''' Create and initialize dataset for grid view style
    ''' </Description>
    ''' <Inputs>
    ''' </Inputs>
    ''' <Remarks>
    ''' </Remarks>
    ''' -----------------------------------------------------
    Protected Sub CreateItemUOMTableStyle()

        ' The data set is created on first use and kept in m_dsItemUOM, so later calls reuse it.
        If m_dsItemUOM Is Nothing Then
            m_dsItemUOM = New DataSet
        End If

        ' The table and its ID and Description columns are added only when the data set has no
        ' tables at all.
        If m_dsItemUOM.Tables.Count = 0 Then
            m_dsItemUOM.Tables.Add(GetUnitTypeInfoTable)
            m_dsItemUOM.Tables(GetUnitTypeInfoTable).Columns.Add("ID")
            m_dsItemUOM.Tables(GetUnitTypeInfoTable).Columns.Add("Description")
        End If

        ' Rows are cleared on every call, so each call leaves the unit list empty.
        If m_dsItemUOM.Tables.Contains(GetUnitTypeInfoTable) Then
            m_dsItemUOM.Tables(GetUnitTypeInfoTable).Clear()
        End If

        Dim pk(2) As DataColumn

        pk(0) = m_dsItemUOM.Tables(GetUnitTypeInfoTable).Columns("ID")
        pk(1) = m_dsItemUOM.Tables(GetUnitTypeInfoTable).Columns("Description")

        ' The existing key is removed before the new one is assigned.
        m_dsItemUOM.Tables(GetUnitTypeInfoTable).PrimaryKey = Nothing
        m_dsItemUOM.Tables(GetUnitTypeInfoTable).PrimaryKey = pk

        Dim dvTmp As DataView
        Dim pv As New DataViewManager(m_dsItemUOM)
        dvTmp = pv.CreateDataView(m_dsItemUOM.Tables(GetUnitTypeInfoTable))

        ' Setting DataSource to Nothing before assigning the new view makes the editor rebind even
        ' when an earlier call bound a view over the same table.
        RepUOM.DataSource = Nothing
        RepUOM.DataSource = dvTmp

        ' ID is the stored value and is hidden from both the dropdown and its column chooser;
        ' users pick by Description, which they cannot edit.
        RepUOM.View.Columns.Item("ID").Visible = False
        RepUOM.View.Columns.Item("ID").OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns.Item("Description").OptionsColumn.ReadOnly = True
        RepUOM.DisplayMember = "Description"
        RepUOM.ValueMember = "ID"
        RepUOM.View.OptionsView.ShowFilterPanelMode = ShowFilterPanelMode.Never

    End Sub

    ''' ----------------------------------------------------
    ''' <Description>
    ''' CreateLHSGridTableStyle - Create and initialize table 
    '''                           style for the grid
    ''' </Description>
    ''' ----------------------------------------------------
    Protected Sub CreateLHSGridTableStyle()

        Dim dvTmp As DataView

        ' As with the unit set, the list set is created lazily, and its table gets its five
        ' columns only while the data set is still empty.
        If m_dsLHSList Is Nothing Then
            m_dsLHSList = New DataSet
        End If

        If m_dsLHSList.Tables.Count = 0 Then
            m_dsLHSList.Tables.Add(GetTxnListTable)
            m_dsLHSList.Tables(GetTxnListTable).Columns.Add(col_ID)
            m_dsLHSList.Tables(GetTxnListTable).Columns.Add(col_revised_transaction_no)
            m_dsLHSList.Tables(GetTxnListTable).Columns.Add(col_intRevTxnNo)
            m_dsLHSList.Tables(GetTxnListTable).Columns.Add(col_dtmCreateDate)
            m_dsLHSList.Tables(GetTxnListTable).Columns.Add(col_status)
        End If

        'Create new dataview manager
        Dim pv As New DataViewManager(m_dsLHSList)
        'Create new revision data view and apply to the left grid
        dvTmp = pv.CreateDataView(m_dsLHSList.Tables(0))
        ' Binds the first table, which is the list table whenever this method created it;
        ' ForceInitialize then makes the grid build its columns so the caption lookups below find
        ' them.
        gcTxnList.DataSource = dvTmp
        gcTxnList.ForceInitialize()

        ' define column header caption
        GridViewTxnList.Columns(col_ID).Caption = "WOR No."
        ' col_intRevTxnNo keeps its default caption.
        GridViewTxnList.Columns(col_revised_transaction_no).Caption = "Rev"
        GridViewTxnList.Columns(col_dtmCreateDate).Caption = "WOR Date"
        GridViewTxnList.Columns(col_status).Caption = "Status"

        GridViewTxnList.BestFitColumns()
    End Sub

#End Region

#Region "Save" '28/05/2012

    ''' <summary>
    ''' Returns True only when dbMain.Save succeeds; a failed validation returns False before
    ''' anything is sent, and NoMessage suppresses only the success message, never the failure one.
    ''' </summary>
    Protected Function IsSavedCashSalesOrder(Optional ByVal NoMessage As Boolean = False) As Boolean

        ' Starts True and is cleared only when the save itself fails.
        Dim REQRst As Boolean = True

        ' A negative VerifyInput result stops here, before any save, and the left-hand list is not
        ' refreshed in that case.
        If VerifyInput() < 0 Then
            Return False
        End If

        Dim dbMain As New clsNewCashSalesOrder(MasterBase.DatabaseInfo)

        Dim master_row As clsNewCashSalesOrder.CashSalesOrderMasterTable = New clsNewCashSalesOrder.CashSalesOrderMasterTable

        master_row.intCompanyID = CompanyID

        ' Blank revision text, or text matching the loaded revision after trimming and ignoring
        ' case, keeps CurrentRevision; for example, with a stored revision "r1", typing " R1 "
        ' keeps it, while "R2" sends -1.
        If txtRevision.Text.Trim = String.Empty Then
            master_row.intRevTxnNo = CurrentRevision
        Else
            If Not txtRevision.Text.Trim.ToUpper.Equals(m_strRevisionNo.ToUpper) Then
                master_row.intRevTxnNo = -1
            Else
                master_row.intRevTxnNo = CurrentRevision
            End If
        End If

        master_row.strTxnNo = CurrentTxnNo
        dbMain.MasterRow = master_row

        Dim master_rev_row As clsNewCashSalesOrder.CashSalesOrderRevRelTable
        Dim decCurrentCurrencyRate As Double
        decCurrentCurrencyRate = 0

        ' A rate is looked up only when a currency is selected; a missing currency or a zero rate
        ' both fall back to 1, so the revision and detail rows are always built with a non-zero
        ' rate.
        If Not glkCurrency.EditValue Is Nothing AndAlso glkCurrency.EditValue.ToString.Trim <> String.Empty Then
            decCurrentCurrencyRate = GetTodayCurrencyRate(MasterBase.DatabaseInfo, glkCurrency.EditValue.ToString, OwnerCountry, CompanyID)
        End If

        If decCurrentCurrencyRate = 0 Then
            decCurrentCurrencyRate = 1
        End If

        master_rev_row = New clsNewCashSalesOrder.CashSalesOrderRevRelTable

        ConstructValueForMasterRev(master_rev_row, decCurrentCurrencyRate)
        ' The revision and detail collections are cleared before adding, so dbMain holds exactly
        ' one revision row and one detail row for each grid row index from 0 to RowCount - 1.
        dbMain.ClearMasterRev()
        dbMain.AddMasterRev(master_rev_row)

        Dim detail_row As clsNewCashSalesOrder.CashSalesOrderRevRelDetailTable
        detail_row = Nothing

        dbMain.ClearRevDetail()
        For Count As Integer = 0 To gv.RowCount - 1
            detail_row = New clsNewCashSalesOrder.CashSalesOrderRevRelDetailTable()
            ContructValueForRevDetail(detail_row, Count, decCurrentCurrencyRate)
            dbMain.AddRevDetail(detail_row)
        Next

        ' The data layer gets a copy of the attachment table; the form's own table is replaced
        ' only after a successful save.
        dbMain.AttachmentTable = Attachment.Copy

        dbMain.FromConvertToInfo = FromConvertToInfo

        If dbMain.Save Then

            ' CurrentTxnNo still equal to the bare prefix means the document had no number before
            ' this save, so the status becomes saved; CurrentTxnNo is replaced with the saved
            ' number a few lines later.
            If CurrentTxnNo = TXN_PREFIX_CASH_SO Then
                txtStatus.Text = STATUS_NAME_SAVED
            End If

            ' Form state is reloaded from what Save left in dbMain: conversion info, attachments,
            ' transaction number and revision.
            FromConvertToInfo = dbMain.FromConvertToInfo
            'Reset Attachment
            Attachment = dbMain.AttachmentTable.Copy
            'Set saving state to data structures which holds data of controls on screen
            'this help to verify when exit without save available data
            CurrentTxnNo = dbMain.MasterRow.strTxnNo
            CurrentRevision = dbMain.MasterRow.intRevTxnNo
            ' The revision label comes from the revision row built for this save; the text box is
            ' filled only when it was blank, so a typed revision stays as entered.
            m_strRevisionNo = master_rev_row.strRevisionNo
            If txtRevision.Text.Trim = String.Empty Then
                txtRevision.Text = master_rev_row.strRevisionNo
            End If
            txtTxnNo.Text = dbMain.MasterRow.strTxnNo
            dbMain = Nothing

            ' Refreshes the buttons and entry locking for the status now shown.
            EnableControl(txtStatus.Text)

            'Set the accept state for empty header and detail table
            m_dsTableHeader.AcceptChanges()
            m_dsCashSalesOrderDetail.AcceptChanges()
            If Not NoMessage Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_OK, My.Resources.Resources.Msg_Title_INFO, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            End If
        Else
            ' The failure message shows even when NoMessage is True, and the transaction number,
            ' revision and attachments stay as they were before the attempt.
            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_FAILED, My.Resources.Resources.Msg_Title_INFO, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            REQRst = False
        End If
        ' Runs after both a successful and a failed save, but not when validation stops the save.
        UpdateBackTOLHSList()
        Return REQRst

    End Function

#End Region


End Class

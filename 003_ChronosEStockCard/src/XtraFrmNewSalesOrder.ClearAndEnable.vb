' Prepares the sales order form for a new or loaded document: it fills the lookups, resets the
' header, grid and totals to empty, and turns buttons and entry fields on or off for a given
' status. InitData fills the lookups and then applies the empty-status layout. ClearScreen runs
' every reset step in a fixed order, ending with the numeric masks. EnableControl chooses which
' command buttons are available for each status and hands the field locking to EnableEntry. The
' dataset fields mdsSQ, m_dsSalesOrderDetail and mdsItemUOM are rebuilt here and shared with the
' rest of the form.
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports Chronos.EStockCard.SharedClass
Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private Sub"

    Protected Sub AddRestrictKeyStroke()
        ' The grid's repository text editor gets the same numeric mask as the total boxes below,
        ' so grid amounts and footer amounts are formatted alike.
        RepTextEdit.Mask.EditMask = SharedClass.sMaskDefault
        ' With the mask used as display format, values also show masked when the editor is not
        ' focused.
        RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        RepTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

        ' The AllowInteger KeyPress filter screens keystrokes before the numeric mask applies its
        ' own rules.
        AddHandler txtLessDeposit.KeyPress, AddressOf SharedClass.AllowInteger
        txtLessDeposit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtLessDeposit.Properties.Mask.EditMask = SharedClass.sMaskDefault
        txtLessDeposit.Properties.Mask.UseMaskAsDisplayFormat = True
        txtLessDeposit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


        AddHandler txtDeliveryCharges.KeyPress, AddressOf SharedClass.AllowInteger
        txtDeliveryCharges.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtDeliveryCharges.Properties.Mask.EditMask = SharedClass.sMaskDefault
        txtDeliveryCharges.Properties.Mask.UseMaskAsDisplayFormat = True
        txtDeliveryCharges.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric


        AddHandler txtNetAmount.KeyPress, AddressOf SharedClass.AllowInteger
        txtNetAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        txtNetAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtNetAmount.Properties.Mask.EditMask = SharedClass.sMaskDefault
        txtNetAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtNetAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

        AddHandler txtTxnTaxAmount.KeyPress, AddressOf SharedClass.AllowInteger
        ' Read-only is set here, and EnableEntry only changes Enabled, so this box stays
        ' non-editable even when entry is unlocked.
        txtTxnTaxAmount.Properties.ReadOnly = True
        txtTxnTaxAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far

        txtTxnTaxAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtTxnTaxAmount.Properties.Mask.EditMask = SharedClass.sMaskDefault
        txtTxnTaxAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtTxnTaxAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

    End Sub

    Protected Sub InitData()
        'Populate all Lookups with data
        Call BindLookupToGrid()

        ' An empty status falls through to Case Else in EnableControl: Save and all entry fields
        ' are on, and Void, Duplicate, Print, Confirm and Convert are off. The lookups are filled
        ' first, so the enabled fields already have data.
        Call EnableControl(String.Empty)
    End Sub

    Protected Sub ClearScreen()
        'INITIALISE STRUCTURE OF DATASET refer to SalesQuotation Class
        HyperLinkEditAttachment.EditValue = "Attachment"
        HyperLinkAddMoreInfo.EditValue = "Add More Info"
        ' The steps after this run in a fixed order: the UOM and left-hand grid styles are built
        ' before the grid detail is cleared, and the masks and key filters are applied last.
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

        Call CreateItemUOMTableStyle()
        Call CreateLHSGridTableStyle()
        Call ClearCustomerInfo()
        Call ClearReserveColValue()
        Call ClearGridDetail()
        Call ClearTxn()
        Call ClearSearchPanel()
        Call AddRestrictKeyStroke()
    End Sub

    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing
        mdsSQ = Nothing 'dump formation of Table
        ' The master schema is rebuilt from scratch, so no rows or changes from the previous
        ' document are left in mdsSQ.
        Call clsSalesQuotation.FillSalesQuoteMasterScheme(mdsSQ) 'form a blank table 

        Dim SQMRow As DataRow = mdsSQ.Tables(0).NewRow
        ' The DBNull values go in before the row is added to the table. The transaction number
        ' starts as an empty string, not null.
        Call AddDBNullValueIntoDataRow(SQMRow) 'add DBNull value into all int and dec column so that mdsSQ.GetChange works fine
        SQMRow("strTxnNo") = String.Empty
        mdsSQ.Tables(0).Rows.Add(SQMRow)

        m_dsSalesOrderDetail = Nothing
        ' The detail dataset is likewise discarded and refilled with only its schema; grid column
        ' formatting is applied after it exists.
        Call clsNewSalesOrder.FillSalesQuoteDetailScheme(m_dsSalesOrderDetail)
        Call AddFormatToGridColumn()
    End Sub

    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each dr As DataRow In attachment.Rows
                ' Fields of a row marked Deleted cannot be read through the indexer, so such rows
                ' are skipped. Only rows whose Attachment field is not null lead to a delete by
                ' their DAID.
                If dr.RowState <> DataRowState.Deleted Then
                    If Not Convert.IsDBNull(dr("Attachment")) Then
                        Call DeleteFileAttachment(ID:=CLng(dr("DAID")))
                    End If
                End If
            Next
        End If
    End Sub

    'TO ENSURE THAT USER cant edit ITEM CODE IN POPUP GRID VIEW
    Protected Sub ResetGridLookup()
        ' Passing through Nothing means the final empty-string assignment is a real change, even
        ' when the editor already held an empty string.
        glkItem.EditValue = Nothing
        glkItem.EditValue = String.Empty
        glkServices.EditValue = Nothing
        glkServices.EditValue = String.Empty
    End Sub

    Protected Sub BindLookupToGrid()
        ' Inventory items and non-inventory or service items go into two separate lookups. Both
        ' share one Enter handler, attached below.
        PopulateItemLookup(_DBSetting1, 1, gCurUserEntID, glkItem, ItemType.Inventory)
        PopulateServicesLookup(_DBSetting1, 1, gCurUserEntID, glkServices, ItemType.NonInventoryAndServices)

        AddHandler glkItem.Enter, AddressOf GridLookUpEdit_Enter
        AddHandler glkServices.Enter, AddressOf GridLookUpEdit_Enter


        ResourceCommon.PopulateCurrencyLookup(_DBSetting1, glkCurrency)
        ResourceCommon.PopulateSalesInChargeLookup(_DBSetting1, gCurUserEntID, glkSalesInCharge, dsSalesInCharge)
        ResourceCommon.PopulatePaymentTermLookup(_DBSetting1, glkPaymentTerm)
        ' The customer lookup is filled twice: once for entry, with the True flag and
        ' dsBilLToCust, and once for the search panel, with False and dsSearchCustomer.
        ResourceCommon.PopulateCustomerLookup(_DBSetting1, gCurUserEntID, glkCustomer, dsBilLToCust, True)
        ResourceCommon.PopulatePriceSchemeLookup(_DBSetting1, gCurUserEntID, glkPriceScheme)
        ResourceCommon.PopulateTaxSchemeLookup(_DBSetting1, gCurUserEntID, glkTaxScheme, dsTaxScheme)
        ResourceCommon.PopulateSalesOrderLookup(_DBSetting1, gCurUserEntID, glkSONo)
        ResourceCommon.PopulateCustomerLookup(_DBSetting1, gCurUserEntID, glkSearchCustomer, dsSearchCustomer, False)

        PopulateTaxSchemeRepositoryEdit(_DBSetting1, gCurUserEntID, RepTaxScheme)
    End Sub

    Protected Sub ClearTxn()
        dtpReqDelivery.EditValue = Today
        'EditValueChanged change hav to handle and unhandle
        RemoveHandler glkPriceScheme.EditValueChanged, AddressOf glkPriceScheme_EditValueChanged
        glkPriceScheme.EditValue = Nothing
        glkPriceScheme.EditValue = String.Empty
        ' The editor goes from Nothing to an empty string and then to maxValue, so the last
        ' assignment is a real change from the cleared state.
        glkPriceScheme.EditValue = maxValue
        AddHandler glkPriceScheme.EditValueChanged, AddressOf glkPriceScheme_EditValueChanged

        RemoveHandler glkTaxScheme.EditValueChanged, AddressOf glkTaxScheme_EditValueChanged
        glkTaxScheme.EditValue = Nothing
        glkTaxScheme.EditValue = String.Empty
        AddHandler glkTaxScheme.EditValueChanged, AddressOf glkTaxScheme_EditValueChanged

        MemoRemark.Text = String.Empty
        txtDeliveryCharges.Text = String.Empty
        txtLessDeposit.Text = String.Empty
        txtNetAmount.Text = String.Empty
        txtTxnTaxAmount.Text = String.Empty
    End Sub

    ''' <summary>
    ''' A True Lock enables the fields, and False disables them. The net amount is always made
    ''' read-only whatever Lock is.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        'LHS
        glkCustomer.Enabled = Lock
        cmdCustomerFilter.Enabled = Lock
        cboAttentionTo.Enabled = Lock
        txtCustTelNo.Enabled = Lock
        txtFaxNo.Enabled = Lock

        MemoBilLTo.Enabled = Lock
        txtCustPo.Enabled = Lock
        glkPaymentTerm.Enabled = Lock
        glkSalesInCharge.Enabled = Lock
        glkCurrency.Enabled = Lock


        'RHS
        glkItem.Enabled = Lock
        glkServices.Enabled = Lock
        ChkShipSameBill.Enabled = Lock
        cmdMultipleItem.Enabled = Lock
        cmdMultipleServices.Enabled = Lock
        txtTxnTaxAmount.Enabled = Lock
        dtpReqDelivery.Enabled = Lock
        glkPriceScheme.Enabled = Lock
        glkTaxScheme.Enabled = Lock


        MemoRemark.Enabled = Lock
        txtDeliveryCharges.Enabled = Lock
        txtLessDeposit.Enabled = Lock
        txtNetAmount.Properties.ReadOnly = True

        'user can uncheck the Revision checkbox to unpost revision
        If Status = SKF_StockKeepingForm.SalesQuotation.ToString Then
            txtRevision.Enabled = True
        End If

        If Status <> ReviseValue Then
            txtRevision.Enabled = Lock
        End If

        ' For a closed status, the customer form, clear and ship-same-as-bill controls are turned
        ' off even when Lock is True.
        If Status = IsClosed Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False 'user not allow to clear cust info
            ChkShipSameBill.Enabled = False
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
        spnReserveCol11.Enabled = Lock
        spnReserveCol12.Enabled = Lock
        MemoReserveCol15.Enabled = Lock

        ' Grid editing follows the same flag, so a locked document cannot change its detail rows.
        gv.OptionsBehavior.Editable = Lock
    End Sub

    Protected Sub EnableControl(ByVal Status As String)

        ' Statuses are compared as the enum names' strings. Any unmatched value, including the
        ' empty string from InitData, is treated as a new document.
        Select Case Status
            Case SKF_StockKeepingForm.SalesQuotation.ToString
                cmdVoid.Enabled = True
                cmdDup.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True

                cmdConvertTo.Enabled = False

                'Enable all entry field in the screen.
                EnableEntry(Lock:=True, Status:=Status)
            Case SKF_StockKeepingForm.CancelledSalesQuotation.ToString
                cmdVoid.Enabled = True
                cmdDup.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True

                cmdConvertTo.Enabled = False

                EnableEntry(Lock:=True, Status:=Status)
            Case SKF_StockKeepingForm.ClosedSalesQuotation.ToString
                cmdVoid.Enabled = False
                cmdDup.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                ' The closed quotation turns off the confirm layout item's control as well as the
                ' button. Convert To is enabled only here.
                lycConfirm.Control.Enabled = False
                cmdConfirm.Enabled = False

                cmdConvertTo.Enabled = True

                'Disable all entry field in the screen.
                EnableEntry(Lock:=False, Status:=Status)
            ' Invoice and purchase order share one branch: read-only, with only Duplicate and
            ' Print available.
            Case SKF_StockKeepingForm.Invoice.ToString, SKF_StockKeepingForm.PurchaseOrder.ToString

                cmdVoid.Enabled = False
                cmdDup.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False

                'Disable all entry field in the screen.
                EnableEntry(Lock:=False, Status:=Status)
            Case SKF_StockKeepingForm.PartialThruService.ToString
                cmdVoid.Enabled = False
                cmdDup.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                'Disable all entry field in the screen.
                EnableEntry(Lock:=False, Status:=SKF_StockKeepingForm.ClosedSalesQuotation.ToString)
            Case Else 'When data is null
                cmdVoid.Enabled = False
                cmdDup.Enabled = False
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False

                cmdSave.Enabled = True
                'Enable all entry field in the screen.
                EnableEntry(Lock:=True, Status:=Status)
        End Select
    End Sub

    Protected Sub CreateItemUOMTableStyle()
        ' The dataset and its UOM table are created only once. Later calls reuse them and just
        ' clear the rows.
        If mdsItemUOM Is Nothing Then
            mdsItemUOM = New DataSet
        End If
        If mdsItemUOM.Tables.Count = 0 Then
            mdsItemUOM.Tables.Add("UOM")
            mdsItemUOM.Tables("UOM").Columns.Add("UOMValue")
            mdsItemUOM.Tables("UOM").Columns.Add("UOMText")
        End If

        If mdsItemUOM.Tables.Contains("UOM") Then
            mdsItemUOM.Tables("UOM").Clear()      'remove all row
        End If


        Dim objKey(2) As DataColumn
        With mdsItemUOM
            objKey(0) = .Tables("UOM").Columns("UOMValue")
            objKey(1) = .Tables("UOM").Columns("UOMText")
            ' The key is cleared before it is reassigned, so the table never holds the old and new
            ' key definitions at the same time. The key columns are UOMValue and UOMText.
            .Tables("UOM").PrimaryKey = Nothing
            .Tables("UOM").PrimaryKey = objKey
        End With

        Dim _myViewManager As New DataViewManager(mdsItemUOM)
        Dim _myView As DataView

        _myView = _myViewManager.CreateDataView(mdsItemUOM.Tables("UOM"))

        ' The data source is cleared before the view is rebound, so the repository lookup's view
        ' picks up the UOM columns from the new view.
        RepUOM.DataSource = Nothing 'reset grid table style
        With RepUOM
            .DataSource = _myView

            'UOM Grid
            .View.Columns("UOMValue").Visible = False 'value column, make it invisible
            .View.Columns("UOMValue").OptionsColumn.ShowInCustomizationForm = False
            .View.Columns("UOMText").OptionsColumn.ReadOnly = True


            ' Users see the UOM text while the hidden UOMValue column is what gets stored in the
            ' cell.
            .DisplayMember = "UOMText"
            .ValueMember = "UOMValue"
            .View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never 'disable filter showin lower right corner of grid
        End With

    End Sub



#End Region

End Class

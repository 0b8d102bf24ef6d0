' Resets the sales quotation form and sets which of its controls can be used. ClearScreen is the
' main reset: it rebuilds the UOM lookup table, clears the customer, reserve, grid and transaction
' fields, and then reapplies the numeric masks through AddRestrictKeyStroke. InitData fills every
' lookup and then calls EnableControl with an empty status, so a fresh form opens in its new-entry
' state. EnableControl maps a status string to the state of the command buttons and hands the rest
' to EnableEntry, which enables or disables the data-entry controls and the detail grid as one
' group.
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing
Imports eStockCardCustomReport
Imports System.Xml

Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

#Region "General Procedures/Functions"

    ''' <summary>
    ''' Gives the grid's repository text editor and the amount text boxes the shared decimal mask
    ''' (gArrDecimalInput) in numeric mode, and attaches the shared currency or numeric key filters
    ''' to them.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()
        RepTextEdit.Mask.EditMask = gArrDecimalInput                    'copy value from form's repository to RepTxt of grid detail
        RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        RepTextEdit.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        AddHandler txtLessDeposit.KeyPress, AddressOf gSubHandleCurrencyKeyPressEvent

        ' Each amount box is right-aligned and shows its value through the mask, so the stored
        ' number and the displayed text use the same decimal format.
        txtLessDeposit.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtLessDeposit.Properties.Mask.EditMask = gArrDecimalInput
        txtLessDeposit.Properties.Mask.UseMaskAsDisplayFormat = True
        txtLessDeposit.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        AddHandler txtDeliveryCharges.KeyPress, AddressOf gSubHandleCurrencyKeyPressEvent

        txtDeliveryCharges.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtDeliveryCharges.Properties.Mask.EditMask = gArrDecimalInput
        txtDeliveryCharges.Properties.Mask.UseMaskAsDisplayFormat = True
        txtDeliveryCharges.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        AddHandler txtNetAmount.KeyPress, AddressOf gSubHandleCurrencyKeyPressEvent

        txtNetAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtNetAmount.Properties.Mask.EditMask = gArrDecimalInput
        txtNetAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtNetAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric

        '18/11/2008' added
        AddHandler cmbValidFor.KeyPress, AddressOf gSubHandleNumericKeyPressEvent

        ' The tax amount gets the same mask and key handler as the other amounts but is made
        ' read-only, so users cannot type into it directly.
        txtTxnTaxAmount.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        txtTxnTaxAmount.Properties.Mask.EditMask = gArrDecimalInput
        txtTxnTaxAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        '03/09/2008

        txtTxnTaxAmount.Properties.ReadOnly = True

        txtTxnTaxAmount.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        AddHandler txtTxnTaxAmount.KeyPress, AddressOf gSubHandleCurrencyKeyPressEvent
    End Sub

    ''' <summary>
    ''' Lookups must be filled before EnableControl runs, because the lookup controls it enables
    ''' need their data sources already bound.
    ''' </summary>
    Protected Sub InitData()
        BindLookupToGrid()
        ' An empty status matches no named case in EnableControl, so its Case Else leaves only
        ' Save enabled and leaves entry open.
        EnableControl(String.Empty)
    End Sub

    ''' <summary>
    ''' Order matters here: the UOM and left-hand grid table styles are rebuilt before the grid
    ''' detail is cleared and rebound, and the masks are reapplied last, after the fields have been
    ''' emptied.
    ''' </summary>
    Protected Sub ClearScreen()
        '09/05/2009
        HyperLinkEditAttachment.EditValue = ImgPath
        HyperLinkAddMoreInfo.EditValue = NotepadPath
        '09/05/2009
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True   ' when click clear/ cmdnew show formatting prop immediately
        '13/04/2009
        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()

        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()

        ClearTxn()
        ClearSearchPanel()
        AddRestrictKeyStroke()
    End Sub
    ''' <summary>
    ''' Unbinds the grid first, then rebuilds both datasets from their schemas so that no rows from
    ''' a previous quotation remain.
    ''' </summary>
    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing
        dsSO = Nothing
        ' The next line reads dsSO.Tables(0), so this call must leave dsSO holding at least one
        ' table, even though dsSO was set to Nothing just above.
        clsSalesQuotation.FillSalesQuoteMasterScheme(dsSO)
        Dim drDefaultrow As DataRow
        ' The master table gets one placeholder row: every column is DBNull, except the quote
        ' number, which is an empty string, and Listing, which is False.
        drDefaultrow = dsSO.Tables(0).NewRow
        AddDBNullValueIntoDataRow(drDefaultrow)
        drDefaultrow(SQMaster.QuoteNo) = String.Empty
        drDefaultrow(SQMaster.Listing) = False
        dsSO.Tables(0).Rows.Add(drDefaultrow)

        '------------------------------------------------------------------------------
        dsSOItem = Nothing
        clsSalesQuotation.FillSalesQuoteDetailScheme(dsSOItem)
        AddFormatToGridColumn()
    End Sub

    ''' <summary>
    ''' Deletes the stored file for each live attachment row that has a file name, looking it up by
    ''' AttachmentID; a Nothing table does nothing.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        If Not attachment Is Nothing Then
            For Each dr As DataRow In attachment.Rows
                ' Deleted rows are skipped because reading column values from a DataRow in the
                ' Deleted state throws.
                If Not dr.RowState = DataRowState.Deleted Then
                    If Not Convert.IsDBNull(dr(ID.AttachementFileName)) Then
                        gsDeleteFile(CType(dr(ID.AttachmentID), Long))    '14sep2007  Change ULng To CType(DataType)
                    End If
                End If
            Next
        End If
    End Sub


    ''' <summary>
    ''' Each lookup is set to Nothing and then to an empty string, so both always end with an empty
    ''' string as their value.
    ''' </summary>
    Protected Sub ResetGridLookup()
        glkItem.EditValue = Nothing
        glkItem.EditValue = String.Empty
        glkServices.EditValue = Nothing
        glkServices.EditValue = String.Empty
    End Sub
    ''' <summary>
    ''' Fills every lookup on the form for the current user, and attaches the same Enter handler to
    ''' both the item lookup and the services lookup.
    ''' </summary>
    Protected Sub BindLookupToGrid()
        PopulateItemLookup(gsDBSettings, 1, gnUserID, glkItem, ItemType.Inventory)
        PopulateServicesLookup(gsDBSettings, 1, gnUserID, glkServices, ItemType.NonInventoryAndServices)

        AddHandler glkItem.Enter, AddressOf grid_FillActiveSQItemOnEnter
        AddHandler glkServices.Enter, AddressOf grid_FillActiveSQItemOnEnter

        PopulateCurrencyLookup(gsDBSettings, glkCurrency)
        PopulateSalesInChargeLookup(gsDBSettings, gnUserID, glkSalesInCharge, RepLkUpSalesEmployee)
        PopulatePaymentTermLookup(gsDBSettings, glkPaymentTerm)
        ' The customer list is loaded twice: once with True for the entry lookup, and once with
        ' False for the search panel lookup.
        PopulateCustomerLookup(gsDBSettings, gnUserID, GlkCustomer, RepLkUpCustomer, True)
        PopulatePriceSchemeLookup(gsDBSettings, gnUserID, glkPriceScheme)
        PopulateTaxSchemeLookup(gsDBSettings, gnUserID, glkTaxScheme, RepLkUpTaxScheme)
        PopulateQuoteLookup(gsDBSettings, gnUserID, glkQuoteNo)
        PopulateCustomerLookup(gsDBSettings, gnUserID, glkSearchCustomer, RepLkUpCustomerSearch, False)
        PopulateTaxSchemeRepositoryEdit(gsDBSettings, gnUserID, RepTaxScheme)
    End Sub
    ''' <summary>
    ''' Restores the default transaction values: both dates become today, validity becomes 30, the
    ''' price scheme becomes giPriceScheme, the tax scheme is blank, and every amount is empty.
    ''' </summary>
    Protected Sub ClearTxn()
        dtpReqDelivery.EditValue = Today
        dtpExpiryDate.EditValue = Today
        cmbValidFor.EditValue = 30
        ' The handler is detached while the price scheme is reset so the reset does not run
        ' glkPriceScheme_EditValueChanged. It is reattached afterwards, leaving one subscription after
        ' each call.
        RemoveHandler glkPriceScheme.EditValueChanged, AddressOf glkPriceScheme_EditValueChanged
        ' The value goes to Nothing, then to empty, then to the default, so the control ends on
        ' giPriceScheme while the change handler is detached.
        glkPriceScheme.EditValue = Nothing
        glkPriceScheme.EditValue = String.Empty
        glkPriceScheme.EditValue = giPriceScheme
        AddHandler glkPriceScheme.EditValueChanged, AddressOf glkPriceScheme_EditValueChanged
        ' 14Nov07 Tax Scheme
        RemoveHandler glkTaxScheme.EditValueChanged, AddressOf glkTaxScheme_EditValueChanged
        ' The tax scheme is only blanked, not given a default, also while its change handler is
        ' detached.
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
    ''' Only "DefaultSearch" is handled; any other value leaves the status list as it is.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case "DefaultSearch"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(EnumSOStatus.Active.ToString)
                cboStatus.Properties.Items.Add(EnumSOStatus.Void.ToString)
                cboStatus.Properties.Items.Add(EnumSOStatus.Completed.ToString)
                ' Index 0 is the blank entry added first, so the search starts with no status
                ' filter; Confirmed and the converted statuses are not offered.
                cboStatus.SelectedIndex = 0
        End Select
    End Sub
    ''' <summary>
    ''' Lock set to True enables the entry controls and makes the grid editable, and False disables
    ''' them; Status only changes the revision box and the Void extras.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)
        GlkCustomer.Enabled = Lock
        cmdCustomerFilter.Enabled = Lock
        ChkShipSameBill.Enabled = Lock
        cboAttentionTo.Enabled = Lock
        txtCustTelNo.Enabled = Lock
        txtFaxNo.Enabled = Lock
        MemoBilLTo.Enabled = Lock
        glkPaymentTerm.Enabled = Lock
        glkSalesInCharge.Enabled = Lock
        glkCurrency.Enabled = Lock
        cmdMultipleItem.Enabled = Lock
        cmdMultipleServices.Enabled = Lock
        dtpExpiryDate.Enabled = Lock
        MemoRemark.Enabled = Lock
        glkItem.Enabled = Lock
        glkServices.Enabled = Lock
        glkPriceScheme.Enabled = Lock
        glkTaxScheme.Enabled = Lock
        txtDeliveryCharges.Enabled = Lock
        txtLessDeposit.Enabled = Lock
        ' The net amount is read-only for every value of Lock.
        txtNetAmount.Properties.ReadOnly = True
        cmbValidFor.Enabled = Lock

        ' Net effect: for any status other than Void, txtRevision.Enabled ends equal to Lock. For
        ' example, Completed with Lock False sets it to True here and then back to False below.
        If Status = EnumSOStatus.Completed.ToString Then
            txtRevision.Enabled = True
        End If

        If Status <> EnumSOStatus.Void.ToString Then
            txtRevision.Enabled = Lock
        End If

        ' Void also disables the customer form button, Clear and ship-same-as-bill, none of which
        ' this method sets anywhere else.
        If Status = EnumSOStatus.Void.ToString Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False
        End If

        dtTxnDate.Enabled = Lock

        '16/06/2009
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
        memoReserveCol15.Enabled = Lock

        ' Grid editing follows the same flag as the header fields, so detail lines lock together
        ' with the header.
        gv.OptionsBehavior.Editable = Lock

    End Sub
    ''' <summary>
    ''' Active and Confirmed give the same button states. Completed is the only status that enables
    ''' cmdConvertTo.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)
        Select Case Status
            Case EnumSOStatus.Active.ToString     'Open
                cmdVoid.Enabled = True
                cmdDup.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True   '08/06/2009
                cmdConvertTo.Enabled = False
                EnableEntry(True, Status)
            Case EnumSOStatus.Confirmed.ToString
                cmdVoid.Enabled = True
                cmdDup.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True   '09/06/2009
                cmdConvertTo.Enabled = False   '09/06/2009
                EnableEntry(True, Status)
            ' For example, EnableControl("Completed") leaves Dup and Print enabled, enables
            ' Convert, and calls EnableEntry(False, "Completed"), so every entry control and the
            ' grid become read-only.
            Case EnumSOStatus.Completed.ToString    'Closed
                cmdVoid.Enabled = False
                cmdDup.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                LayoutControlItem42.Control.Enabled = False   '12/06/2009
                cmdConfirm.Enabled = False  '08/06/2009
                cmdConvertTo.Enabled = True
                EnableEntry(False, Status)
            ' Both converted statuses leave only Duplicate and Print enabled.
            Case EnumSOStatus.OrderConverted.ToString, EnumSOStatus.CancelledOrderConverted.ToString
                cmdVoid.Enabled = False
                cmdDup.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False  '08/06/2009
                cmdConvertTo.Enabled = False
                EnableEntry(False, Status)
            ' Void leaves only Print enabled.
            Case EnumSOStatus.Void.ToString   'Void
                cmdVoid.Enabled = False
                cmdDup.Enabled = False   '8/3/2007
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False '8/06/2009
                cmdConvertTo.Enabled = False
                EnableEntry(False, EnumSOStatus.Void.ToString)
            ' Unrecognised or empty statuses, used for a new quotation, enable only Save and leave
            ' entry open.
            Case Else
                cmdVoid.Enabled = False
                cmdDup.Enabled = False   '8/3/2007
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False  '8/06/2009
                cmdConvertTo.Enabled = False
                cmdSave.Enabled = True
                EnableEntry(True, Status)
        End Select
    End Sub
    ''' <summary>
    ''' Builds the UOM lookup table in ds on the first call and reuses it afterwards, then binds it
    ''' to the RepUOM grid editor through a DataView.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()
        '13/04/2009
        'ds is a new dataset created, custom-designed, 1 table(Item UOM), 2 columns(Item Fullname, UOM Name)
        If ds Is Nothing Then  'insert
            ds = New DataSet
        End If
        ' The ItemUOM table and its columns are added only when ds has no tables, so repeated
        ' ClearScreen calls do not add duplicate tables.
        If ds.Tables.Count = 0 Then 'insert
            ds.Tables.Add(ItemUOM.TableName)
            ds.Tables(ItemUOM.TableName).Columns.Add(ItemUOM.ItemFullName)
            ds.Tables(InventoryUOM.TableName).Columns.Add(InventoryUOM.UOMName)
        End If
        ' The left-hand grid table is emptied only when ds contains it; clearing it leaves its
        ' column structure in place.
        If ds.Tables.Contains(GridLHS.TableName) Then  '16/01/2008 ~ added if condition to avoid bug
            ds.Tables(GridLHS.TableName).Clear()
        End If

        Dim key(2) As DataColumn
        key(0) = ds.Tables(ItemScheme.TableName).Columns(ItemScheme.ItemID)
        key(1) = ds.Tables(InventoryUOM.TableName).Columns(InventoryUOM.InvtItemID)

        ' The primary key is set to Nothing before the new key array is assigned.
        ds.Tables(ItemUOM.TableName).PrimaryKey = Nothing
        ds.Tables(ItemUOM.TableName).PrimaryKey = key

        Dim dtv As DataView
        Dim dvm As DataViewManager
        dvm = New DataViewManager(ds)


        '14/12/2007
        dtv = dvm.CreateDataView(ds.Tables(ItemUOM.TableName))
        '14/12/2007

        RepUOM.DataSource = Nothing      '14/12/2007
        ' The editor is unbound above before this new view is assigned, so it never keeps a view
        ' from an earlier call.
        RepUOM.DataSource = dtv
        RepUOM.View.Columns(ItemUOM.InvtItemID).Visible = False
        RepUOM.View.Columns(ItemUOM.ItemFullName).OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns(ItemUOM.UOMName).OptionsColumn.ReadOnly = True
        ' The editor shows the UOM name, while its stored value comes from the ItemScheme.ItemUOM
        ' column.
        RepUOM.DisplayMember = ItemUOM.UOMName
        RepUOM.ValueMember = ItemScheme.ItemUOM
        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    End Sub

#End Region

End Class

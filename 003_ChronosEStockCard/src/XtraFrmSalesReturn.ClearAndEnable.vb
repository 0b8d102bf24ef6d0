' Resets the sales return screen to a blank entry state and switches its controls on or off
' according to the transaction status. ClearScreen first rebuilds the UOM lookup and left-hand
' list grid structures, then clears customer, reserve column, grid detail, transaction and search
' panel values in a fixed order. ClearGridDetail replaces the header and detail datasets held in
' form fields with fresh schemas and a single blank header row. EnableControl sets the toolbar
' buttons for each status and hands field-level enabling to EnableEntry; in the AutoIN case it
' uses IsInventoryStoredInAlready, which reads the detail dataset. CallIsSaveSalesReturnOK wraps
' the save with a customer statement posting and a result message.
Imports System.Data.SqlClient
Imports System.Math
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Protected Form Custom Function"
    ''' <summary>
    ''' Builds the lookup and list grid structures before any clearing runs, and calls
    ''' AddRestrictKeyStroke last, after every value has been reset.
    ''' </summary>
    Protected Sub ClearScreen()
        HyperLinkEditAttachment.EditValue = "0"
        HyperLinkAddMoreInfo.EditValue = "0"
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True
        CreateItemUOMTableStyle()
        CreateLHSGridTableStyle()
        ClearCustomerInfo()
        ClearReserveColValue()
        ClearGridDetail()
        ClearTxn()
        ClearSearchPanel()
        AddRestrictKeyStroke()
    End Sub

    Protected Sub ClearGridDetail()
        gc.DataSource = Nothing
        ' The header field is set to Nothing and then passed to the fill call, and the next lines
        ' read Tables(0) of it, so the fill call must assign a dataset through its argument.
        m_dsSalesReturnHd = Nothing
        Call clsNewSalesReturn.FillSalesReturnMasterScheme(m_dsSalesReturnHd)
        Dim workrow As DataRow = m_dsSalesReturnHd.Tables(0).NewRow
        ' Every column starts as DBNull; only TxnID (empty string) and AdjustedPrice (False) are
        ' then given real values.
        Call AddDBNullValueIntoDataRow(workrow)
        workrow("TxnID") = String.Empty
        workrow("AdjustedPrice") = False 'MI249
        ' The header table always ends with exactly one blank row, which the header controls can
        ' bind to.
        m_dsSalesReturnHd.Tables(0).Rows.Add(workrow)


        'Detail
        m_dsSalesReturnDetail = Nothing
        ' Unlike the header, the detail dataset is created here before the schema fill, so the
        ' fill only adds tables to an existing object.
        m_dsSalesReturnDetail = New DataSet
        Call clsNewSalesReturn.FillSalesReturnDetailScheme(m_dsSalesReturnDetail)
        'additional
        Call AddFormatToGridColumn()
        Call AddFormatToGridNonInventoryColumn()
    End Sub

    ''' <summary>
    ''' Deletes the stored attachment for each row whose AttachmentType is not null, keyed by
    ''' SOAttachmentID. A Nothing table is a no-op, and CLng throws if such a row has a null
    ''' SOAttachmentID.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)
        Dim datarow As DataRow
        If Not attachment Is Nothing Then
            For Each datarow In attachment.Rows
                ' Rows marked Deleted are skipped because a deleted DataRow's current values
                ' cannot be read without an exception.
                If datarow.RowState <> DataRowState.Deleted Then
                    If Not Convert.IsDBNull(datarow("AttachmentType")) Then

                        clsDocumentAttachment.DeleteSalesReturnAttachmentBySOAttachmentID(CLng(datarow("SOAttachmentID")))

                    End If
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Each lookup is set to Nothing and then to an empty string, so both end holding an empty
    ''' value rather than Nothing.
    ''' </summary>
    Protected Sub ResetGridLookup()
        glkItem.EditValue = Nothing
        glkItem.EditValue = ""
        glkServices.EditValue = Nothing
        glkServices.EditValue = String.Empty
    End Sub

    Protected Sub BindLookupToGrid()
        ' The services lookup is filtered to non-inventory and service items, and the item lookup
        ' to inventory items only.
        PopulateItemLookup(GetDBSetting, 1, mp_intBizOwnID, glkServices, ItemType.NonInventoryAndServices)
        PopulateItemLookup(GetDBSetting, 1, mp_intBizOwnID, glkItem, ItemType.Inventory)
        PopulateCurrencyLookup(GetDBSetting, glkCurrency)
        PopulateSalesInChargeLookup(GetDBSetting, mp_intBizOwnID, glkSalesInCharge, m_dsSalesInCharge)
        PopulatePaymentTermLookup(GetDBSetting, glkPaymentTerm)
        ' The customer lookup is loaded twice into separate datasets: once for the entry field
        ' with True, and once for the search panel with False.
        PopulateCustomerLookup(GetDBSetting, mp_intBizOwnID, glkCustomer, m_dsCustomer, True)

        PopulateSalesReturnLookup(GetDBSetting, mp_intBizOwnID, glkSoReturnNo)
        PopulateCustomerLookup(GetDBSetting, mp_intBizOwnID, glkSearchCustomer, m_dsSearchCustomer, False)

        PopulateReasonLookup(GetDBSetting, mp_intBizOwnID, RepReason)
        PopulateOperationTaskLookup(GetDBSetting, mp_intBizOwnID, glkOperationTask)

    End Sub

    Protected Sub ClearTxn()
        glkOperationTask.EditValue = String.Empty
        ' The operation task falls back to empty unless the saved default is non-blank. For
        ' example, a setting of "   " trims to empty and leaves the field blank.
        If My.Settings.Default_SalesReturn_OPE.Trim <> String.Empty Then
            glkOperationTask.EditValue = My.Settings.Default_SalesReturn_OPE
        End If
        MemoRemark.Text = String.Empty
        ' The return amount is reset to a numeric zero rather than left empty.
        txtReturnAmount.EditValue = GetDouble(0)
    End Sub

    ''' <summary>
    ''' Lock set to True makes the fields editable. Revision stays editable in Draft whatever Lock
    ''' is, follows Lock for other statuses, and Void forces it off. For example, with Lock True and
    ''' Status Void, revision, customer and ship-same-bill all end disabled.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, Status As String)
        glkServices.Enabled = Lock
        cmdMultipleServices.Enabled = Lock
        ChkShipSameBill.Enabled = Lock
        MemoRemark.Enabled = Lock
        If Status = EnumTxnStatus.Draft Then txtrevision.Enabled = True
        If Not Status = EnumTxnStatus.Draft Then txtrevision.Enabled = Lock
        ' The Void branch only disables controls, and nothing in this method re-enables
        ' cmdShowCustForm, cmdClear or glkCustomer for other statuses.
        If Status = EnumTxnStatus.Void Then
            txtrevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False
            ChkShipSameBill.Enabled = False
            glkCustomer.Enabled = False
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
        dtTxnDate.Enabled = Lock

        dtpReserveCol10.Enabled = Lock
        spnReserveCol11.Enabled = Lock
        spnReserveCol12.Enabled = Lock
        spnReserveCol11.Enabled = Lock
        spnReserveCol12.Enabled = Lock
        MemoReserveCol15.Enabled = Lock

        gv.OptionsBehavior.Editable = Lock
        glkOperationTask.Enabled = Lock
        ' The return amount can be typed only when the search-by type is Value and Lock is True;
        ' every other type keeps it read-only.
        If GetFromTypeUsingSearchByValue() = EnumDeliveryCharegType.Value Then
            txtReturnAmount.Enabled = Lock
        Else
            txtReturnAmount.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Selects the toolbar buttons for each status, then calls EnableEntry for the entry fields.
    ''' Any status not listed, such as an empty status text, falls to Case Else, which allows Save
    ''' and AutoIN but not Print, Void or Confirm.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)
        Select Case Status
            Case EnumTxnStatus.Draft
                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdEditDoc.Enabled = False
                cmdAutoIN.Enabled = True
                cmdConfirm.Enabled = True
                EnableOrDisableIfSONOExistsEnabele(True)
                EnableEntry(True, Status)


            Case EnumTxnStatus.Confirmed
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdEditDoc.Enabled = True
                cmdAutoIN.Enabled = False
                ' This layout item's control is disabled only in the Confirmed branch, and no
                ' branch here re-enables it.
                LayoutControlItem42.Control.Enabled = False
                cmdConfirm.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(False)
                EnableEntry(False, Status)


            Case EnumTxnStatus.AutoIN
                ' An AutoIN return can be voided only while no detail row carries a TxnDtlID.
                ' cmdEditDoc is left as it was in this branch.
                If IsInventoryStoredInAlready() Then
                    cmdVoid.Enabled = False
                Else
                    cmdVoid.Enabled = True
                End If
                cmdSave.Enabled = True
                cmdPrint.Enabled = True

                cmdAutoIN.Enabled = False

                cmdConfirm.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(True)
                EnableEntry(True, Status)

                ' The grid columns are formatted again after the entry fields are enabled for
                ' AutoIN.
                AddFormatToGridColumn()
            Case EnumTxnStatus.ManualIN, EnumTxnStatus.Received
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdEditDoc.Enabled = False
                cmdAutoIN.Enabled = False
                cmdConfirm.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(False)
                EnableEntry(False, Status)

            Case EnumTxnStatus.Invoiced
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdEditDoc.Enabled = False
                cmdAutoIN.Enabled = False
                cmdConfirm.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(False)
                ' Invoiced passes Confirmed instead of its own status, so the revision field
                ' follows Lock (False) and the Draft and Void rules in EnableEntry do not apply.
                EnableEntry(False, EnumTxnStatus.Confirmed)


            Case Else
                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = True
                cmdPrint.Enabled = False
                cmdAutoIN.Enabled = True
                cmdConfirm.Enabled = False
                EnableOrDisableIfSONOExistsEnabele(True)
                EnableEntry(True, Status)


        End Select
    End Sub

    ''' <summary>
    ''' Returns True only when the status text is AutoIN and at least one non-deleted detail row has
    ''' a non-blank TxnDtlID. An empty or missing detail table gives False, and any exception is
    ''' shown in a message box and also gives False.
    ''' </summary>
    Protected Function IsInventoryStoredInAlready() As Boolean
        Dim returnvalue As Boolean = False
        Try
            If Not m_dsSalesReturnDetail Is Nothing AndAlso m_dsSalesReturnDetail.Tables(0).Rows.Count > 0 Then
                If txtStatus.Text.Trim = EnumTxnStatus.AutoIN Then
                    For Each dr As DataRow In m_dsSalesReturnDetail.Tables(0).Rows
                        If dr.RowState <> DataRowState.Deleted Then
                            If GetString(dr("TxnDtlID")).Trim <> String.Empty Then
                                returnvalue = True : Exit For
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return returnvalue
    End Function

    ''' <summary>
    ''' Creates the PricingCode table with its two columns only when the dataset has no tables. The
    ''' rows are cleared on every call, so the UOM dropdown starts empty until it is filled
    ''' elsewhere.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()
        If m_dsUOM Is Nothing Then m_dsUOM = New DataSet
        If m_dsUOM.Tables.Count = 0 Then
            m_dsUOM.Tables.Add(TblName.PricingCode)
            m_dsUOM.Tables(TblName.PricingCode).Columns.Add([NameOf].PricingCodeID)
            m_dsUOM.Tables(TblName.PricingCode).Columns.Add([NameOf].UOM)
        End If
        If m_dsUOM.Tables.Contains(TblName.PricingCode) Then m_dsUOM.Tables(TblName.PricingCode).Clear()

        '------------------------
        Dim oPKCol(2) As DataColumn
        oPKCol(0) = m_dsUOM.Tables(TblName.PricingCode).Columns([NameOf].PricingCodeID)
        oPKCol(1) = m_dsUOM.Tables(TblName.PricingCode).Columns([NameOf].UOM)

        ' The key is cleared before the PricingCodeID plus UOM key is assigned again, so repeated
        ' calls start from no key.
        m_dsUOM.Tables(TblName.PricingCode).PrimaryKey = Nothing
        m_dsUOM.Tables(TblName.PricingCode).PrimaryKey = oPKCol

        Dim dvManager1 As New DataViewManager(m_dsUOM)
        Dim dvProduct As DataView = dvManager1.CreateDataView(m_dsUOM.Tables(TblName.PricingCode))

        RepUOM.DataSource = Nothing
        RepUOM.DataSource = dvProduct
        RepUOM.View.Columns([NameOf].PricingCodeID).Visible = False
        RepUOM.View.Columns([NameOf].PricingCodeID).OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns([NameOf].PricingCodeID).OptionsColumn.ReadOnly = True
        RepUOM.DisplayMember = [NameOf].UOM
        ' Display and value members are both UOM, so a grid cell stores the UOM text;
        ' PricingCodeID stays hidden and read-only.
        RepUOM.ValueMember = [NameOf].UOM
        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
    End Sub

    Protected Sub CreateLHSGridTableStyle()
        If m_dsSalesReturnList Is Nothing Then m_dsSalesReturnList = New DataSet
        ' The list table is built only once, and later calls just rebind a fresh view of the same
        ' table.
        If m_dsSalesReturnList.Tables.Count = 0 Then
            m_dsSalesReturnList.Tables.Add(TblName.SalesReturn)
            m_dsSalesReturnList.Tables(TblName.SalesReturn).Columns.Add([NameOf].SRTxnNo) 'txnno
            m_dsSalesReturnList.Tables(TblName.SalesReturn).Columns.Add([NameOf].TxnDate)
            m_dsSalesReturnList.Tables(TblName.SalesReturn).Columns.Add([NameOf].CNRefNo)
            m_dsSalesReturnList.Tables(TblName.SalesReturn).Columns.Add([NameOf].CustomerCode)
            m_dsSalesReturnList.Tables(TblName.SalesReturn).Columns.Add([NameOf].CustomerName)
        End If
        Dim dvManager As New DataViewManager(m_dsSalesReturnList)
        Dim dvTxnList As DataView = dvManager.CreateDataView(m_dsSalesReturnList.Tables(0))
        gcTxnList.DataSource = dvTxnList
        ' Forces the grid to create its columns from the new data source, so the caption lines
        ' below can look them up by name.
        gcTxnList.ForceInitialize()

        GridViewTxnList.Columns([NameOf].SRTxnNo).Caption = "No. "
        GridViewTxnList.Columns([NameOf].TxnDate).Caption = "Date"
        GridViewTxnList.Columns([NameOf].CNRefNo).Caption = "SO. Return No."
        GridViewTxnList.Columns([NameOf].CustomerCode).Caption = "Customer Code"
        GridViewTxnList.Columns([NameOf].CustomerName).Caption = "Customer Name"
        GridViewTxnList.BestFitColumns()
    End Sub

    ''' <summary>
    ''' The customer statement entry is posted only after IsSavedSalesReturnOK succeeds, and only
    ''' when the status text is Confirmed; it uses the return amount and transaction number as they
    ''' stand on screen, and a later save reposts it under the same reference.
    ''' </summary>
    Protected Sub CallIsSaveSalesReturnOK()
        If IsSavedSalesReturnOK() = True Then
            If txtStatus.Text = EnumTxnStatus.Confirmed Then
                SalesComm.AddCustomerStatement(GetDBSetting.DBConnection, GetString(glkCustomer.EditValue), 0, Common.GetDouble(txtReturnAmount.EditValue), 0, txtTxnNo.Text, EnumTxnType.SO_RETURN, True, True)
            End If

            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_OK, My.Resources.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)

        Else

            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_FAILED, My.Resources.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
        End If

    End Sub
#End Region


End Class

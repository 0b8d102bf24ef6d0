' Sets up, resets and locks the purchase payment form, and saves the payment being edited.
' ClearScreen rebuilds everything in a fixed order: it first creates the left-hand transaction
' list table, then clears supplier, reserve, detail, transaction and search fields, and applies
' numeric masks last. EnableControl sets toolbar buttons from a status string and passes field
' locking on to EnableEntry. IsSavedPurchasePaymentOK validates input, builds master, revision and
' ticked detail rows, calls clsNewPurchasePayment.Save, and on success writes the returned numbers
' into m_ITEM_TXN_NO, m_REV_TXN_NO and m_REV_NO. InitScreenMode sets those same fields when a
' document is opened for viewing.
#Region " Imports "
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraRichEdit
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BusinessLogic
Imports DevExpress.XtraPrinting
#End Region

Partial Public Class XtraFrmPurchasePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Does anything only in View mode with a non-null InitScreenInfo. It loads a stored
    ''' transaction when the transaction number is not the new-item marker and the revision
    ''' transaction number is not -1. It reads m_dsLeft.Tables(0), so CreateLHSGridTableStyle (run
    ''' by ClearScreen) must already have created that table.
    ''' </summary>
    Public Sub InitScreenMode(ByVal ScreenMode As Chronos.EStockCard.ScreenMode, ByVal InitScreenInfo As Chronos.EStockCard.InitScreenInfo)

        If ScreenMode = Chronos.EStockCard.ScreenMode.View AndAlso InitScreenInfo IsNot Nothing Then

            m_ITEM_TXN_NO = InitScreenInfo.TxnNo
            m_REV_TXN_NO = InitScreenInfo.RevTxnNo

            Dim drTmp As DataRow

            If Not m_ITEM_TXN_NO.Trim() = My.Resources.Resources.RES_REV_TXT_NEW_ITEM AndAlso _
                m_REV_TXN_NO <> -1 Then

                ' NewRow only gives a detached row with the left table's columns. It is never
                ' added to the table and serves just to carry the two keys into GetTxnMasterRow.
                drTmp = m_dsLeft.Tables(0).NewRow
                drTmp(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_TXN_NO) = m_ITEM_TXN_NO
                drTmp(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_REV_TXN_NO) = m_REV_TXN_NO

                GetTxnMasterRow(drTmp)
                drTmp = Nothing
                'ปรับสถานะการใช้งาน Control ต่าง ๆ 
                EnableControl(My.Resources.Resources.SALES_STATUS_AUTOSAVE)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Each lookup is set to Nothing and then to an empty string, so both end holding an empty
    ''' string. m_SearchResult is replaced by a fresh object, so earlier search results are dropped
    ''' along with the grid's data source.
    ''' </summary>
    Protected Sub ClearSearchPanel()
        glkPaymentNo.EditValue = Nothing
        glkPaymentNo.EditValue = String.Empty

        glkSearchSupplier.EditValue = Nothing
        glkSearchSupplier.EditValue = String.Empty

        gcTxnList.DataSource = Nothing

        m_SearchResult = New clsResultAdvancedSearchPurchase

    End Sub


    ''' <summary>
    ''' Gives the grid editor and five text boxes the same right-aligned NUMBER_MASK numeric mask.
    ''' UseMaskAsDisplayFormat makes the masked format show even when the editor is not focused.
    ''' Total, balance, pay amount and credit become read-only; txtPayAmt and RepTextEdit stay
    ''' typable.
    ''' </summary>
    Protected Sub AddRestrictKeyStroke()

        'Allow number and ก่ง for RepositoryItemTextEdit
        RepTextEdit.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        RepTextEdit.Mask.UseMaskAsDisplayFormat = True
        RepTextEdit.Mask.EditMask = NUMBER_MASK
        RepTextEdit.Mask.MaskType = MaskType.Numeric

        'Allow number and ก่ง for RepositoryItemTextEdit
        txtTotalBillAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtTotalBillAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtTotalBillAmount.Properties.Mask.EditMask = NUMBER_MASK
        txtTotalBillAmount.Properties.Mask.MaskType = MaskType.Numeric
        txtTotalBillAmount.Properties.ReadOnly = True

        'Allow number and ก่ง for RepositoryItemTextEdit
        txtBalance.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtBalance.Properties.Mask.UseMaskAsDisplayFormat = True
        txtBalance.Properties.Mask.EditMask = NUMBER_MASK
        txtBalance.Properties.Mask.MaskType = MaskType.Numeric
        txtBalance.Properties.ReadOnly = True

        'Allow number and ก่ง for RepositoryItemTextEdit
        txtPayAmount.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtPayAmount.Properties.Mask.UseMaskAsDisplayFormat = True
        txtPayAmount.Properties.Mask.EditMask = NUMBER_MASK
        txtPayAmount.Properties.Mask.MaskType = MaskType.Numeric
        txtPayAmount.Properties.ReadOnly = True

        'Allow number and ก่ง for RepositoryItemTextEdit
        txtPayAmt.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtPayAmt.Properties.Mask.UseMaskAsDisplayFormat = True
        txtPayAmt.Properties.Mask.EditMask = NUMBER_MASK
        txtPayAmt.Properties.Mask.MaskType = MaskType.Numeric

        'Allow number and ก่ง for RepositoryItemTextEdit
        txtCredit.Properties.Appearance.TextOptions.HAlignment = HorzAlignment.Far
        txtCredit.Properties.Mask.UseMaskAsDisplayFormat = True
        txtCredit.Properties.Mask.EditMask = NUMBER_MASK
        txtCredit.Properties.Mask.MaskType = MaskType.Numeric
        txtCredit.Properties.ReadOnly = True

    End Sub


    ''' <summary>
    ''' Must run after the lookup controls exist. It fills every lookup's data source before
    ''' EnableControl sets the buttons and fields.
    ''' </summary>
    Protected Sub InitData()

        ' prevent from input
        txtTxnNo.Enabled = False

        ' Initial Combo Data Source
        BindLookupToGrid()

        ' Enable / Disable Toolbars
        EnableControl("")

    End Sub

    ''' <summary>
    ''' Runs the reset steps in order. The left list table is created first, because InitScreenMode
    ''' and the grid binding read it. Masks are applied last, after the fields have been emptied by
    ''' ClearTxn.
    ''' </summary>
    Protected Sub ClearScreen()

        ' Shows the watermark text in the attachment link instead of leaving it blank.
        HyperLinkEditAttachment.EditValue = My.Resources.Resources.WATER_MARK_TRANSACTION_REF
        lycMain.OptionsCustomizationForm.ShowPropertyGrid = True

        'Create Table and Column
        CreateLHSGridTableStyle()

        'Clear Supplier Info
        ClearSupplierInfo()

        'Clear Reserve Column Value
        ClearReserveColValue()

        'Clear Detail
        ClearGridDetail()

        'Clear Txn
        ClearTxn()

        'Clear Search Panel
        ClearSearchPanel()

        'Set Mask
        AddRestrictKeyStroke()
    End Sub

    ''' <summary>
    ''' Throws away both datasets and rebuilds them from the schemas supplied by
    ''' clsNewPurchasePayment. The master dataset is then given exactly one placeholder row.
    ''' </summary>
    Protected Sub ClearGridDetail()

        gc.DataSource = Nothing

        m_dsPurchasePaymentMaster = Nothing
        Call clsNewPurchasePayment.FillPurchasePaymentMasterScheme(m_dsPurchasePaymentMaster)

        ' Create First Empty Row
        Dim drEachRow As DataRow = m_dsPurchasePaymentMaster.Tables(0).NewRow

        ' Sets the placeholder's columns to DBNull first. Only the detail date (empty string) and
        ' the new-row flag (False) are then given real values.
        Common.AddDBNullValueIntoDataRow(drEachRow)

        drEachRow(My.Resources.Resources.RESOURCE_PURCHASE_TXN_DetailTxnDt) = String.Empty
        drEachRow(My.Resources.Resources.RESOURCE_IS_NEW_ROW) = False    ' use for check new when click save
        m_dsPurchasePaymentMaster.Tables(0).Rows.Add(drEachRow)

        ' The detail dataset is created here before its schema is filled. The master dataset
        ' instead is handed over as Nothing to its fill call.
        m_dsPurchasePaymentDetail = Nothing
        m_dsPurchasePaymentDetail = New DataSet
        clsNewPurchasePayment.FillPurchasePaymentDetailScheme(m_dsPurchasePaymentDetail)

        ' Reapplies the grid column formats, because the detail structure has just been replaced.
        AddFormatToGridColumn()

    End Sub

    ''' <summary>
    ''' Deletes the stored file of each attachment row that is not marked deleted and has an image
    ''' value, using its AttachTxnID converted to Long. A null table does nothing. Deleted rows are
    ''' skipped because reading a field of a deleted DataRow throws.
    ''' </summary>
    Protected Sub RemoveAttachment(ByVal attachment As DataTable)

        Dim drEach As DataRow

        If attachment IsNot Nothing Then
            For Each drEach In attachment.Rows
                If Not drEach.RowState = DataRowState.Deleted Then
                    If Not Convert.IsDBNull(drEach(My.Resources.Resources.RESOURCE_ATTACHMENT_AttachImage)) Then
                        DeleteAttachmentFile(CLng(drEach(My.Resources.Resources.RESOURCE_ATTACHMENT_AttachTxnID)))
                    End If
                End If
            Next
        End If

    End Sub

    Protected Sub ResetGridLookup()

    End Sub

    ''' <summary>
    ''' The supplier lookup is filled twice, into separate datasets: with True for the entry lookup
    ''' glkSupplier and with False for the search lookup. m_CompInfo is reloaded on every call.
    ''' </summary>
    Protected Sub BindLookupToGrid()

        ResourceCommon.PopulateSupplierLookup(eStockCardConnStr, CompanyID, glkSupplier, m_dsAllSupplier, True)
        ResourceCommon.PopulateSupplierLookup(eStockCardConnStr, CompanyID, glkSearchSupplier, m_dsSearchSupplier, False)
        ResourceCommon.PopulatePurchasePaymentLookup(eStockCardConnStr, CompanyID, glkPaymentNo)
        ResourceCommon.PopulatePaymentTypeLookup(eStockCardConnStr, glkPaymentType)
        ResourceCommon.PopulateBankNameLookup(eStockCardConnStr, CompanyID, glkBankName)
        ResourceCommon.PopulateCurrencyLookup(eStockCardConnStr, glkCurrency)

        m_CompInfo = Common.getCompanyInfo(eStockCardConnStr, CompanyID.ToString)

    End Sub

    ''' <summary>
    ''' Empties only the remark and the five amount boxes; the supplier and reserve fields are
    ''' cleared elsewhere in ClearScreen.
    ''' </summary>
    Protected Sub ClearTxn()

        MemoRemark.Text = String.Empty

        txtPayAmt.Text = String.Empty
        txtPayAmount.Text = String.Empty
        txtTotalBillAmount.Text = String.Empty
        txtCredit.Text = String.Empty
        txtBalance.Text = String.Empty

    End Sub


    ''' <summary>
    ''' Lock True enables the entry fields and False disables them. Balance and currency are always
    ''' made read-only, whatever Lock is. txtRevision follows its own rules: it is enabled for void
    ''' even when Lock is False, left unchanged for autosave, follows Lock for other statuses, and
    ''' ends disabled for print because that block runs last for it.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)

        txtPayAmt.Enabled = Lock
        txtBalance.Properties.ReadOnly = True

        If Status = My.Resources.Resources.SALES_STATUS_VOID Then
            txtRevision.Enabled = True
        End If

        If Status <> My.Resources.Resources.SALES_STATUS_AUTOSAVE AndAlso Status <> My.Resources.Resources.SALES_STATUS_VOID Then
            txtRevision.Enabled = Lock
        End If

        ' For print, glkPaymentType and MemoRemark are disabled here, but the Lock assignments
        ' below set them again.
        If Status = My.Resources.Resources.SALES_STATUS_PRINT Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False
            cmdClear.Enabled = False

            glkPaymentType.Enabled = False
            MemoRemark.Enabled = False

        End If
        ' Currency can be chosen from the list but never typed, in every status.
        glkCurrency.Properties.ReadOnly = True

        glkPaymentType.Enabled = Lock
        txtVoucherNo.Enabled = Lock
        glkBankName.Enabled = Lock
        glkSupplier.Enabled = Lock
        cmdSupplierFil.Enabled = Lock
        txtFaxNo.Enabled = Lock
        txtSuppTelNo.Enabled = Lock
        MemoAddress.Enabled = Lock
        MemoRemark.Enabled = Lock
        glkBankName.Enabled = Lock
        dtTxnDate.Enabled = Lock
        cboAttentionTo.Enabled = Lock
        txtPayAmt.Enabled = Lock

        txtPayAmount.Enabled = Lock
        txtBalance.Enabled = Lock
        txtTotalBillAmount.Enabled = Lock
        txtCredit.Enabled = Lock
        txtChequeRefNo.Enabled = Lock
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

    End Sub

    ''' <summary>
    ''' Buttons by status: saved enables everything except edit-document. Void leaves only
    ''' edit-document and print. Confirm, confirm-to-invoice and invoice leave only print. Any other
    ''' status leaves save and auto-fill. Each branch then calls EnableEntry with True or False to
    ''' match.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)

        Select Case Status

            Case My.Resources.Resources.SALES_STATUS_SAVED

                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdEditDoc.Enabled = False
                cmdConfirm.Enabled = True
                cmdAutoFill.Enabled = True

                EnableEntry(True, Status)

            Case My.Resources.Resources.SALES_STATUS_VOID

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdAutoFill.Enabled = False

                EnableEntry(False, Status)

            ' Autosave does not touch cmdEditDoc, so it keeps its previous state. This is the only
            ' branch that also reapplies the grid column formats.
            Case My.Resources.Resources.SALES_STATUS_AUTOSAVE

                cmdAutoFill.Enabled = True
                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False

                EnableEntry(True, Status)
                AddFormatToGridColumn()

            Case My.Resources.Resources.SALES_STATUS_CONFIRM, My.Resources.Resources.SALES_STATUS_CONFIRMTOINVOICE

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdAutoFill.Enabled = False

                EnableEntry(False, Status)

            Case My.Resources.Resources.SALES_STATUS_INVOICE

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdAutoFill.Enabled = False

                EnableEntry(False, My.Resources.Resources.SALES_STATUS_INVOICE)

            Case Else

                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = True
                cmdAutoFill.Enabled = True
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False

                EnableEntry(True, Status)

        End Select

    End Sub


    ''' <summary>
    ''' Builds the left dataset and its table only once. Later calls just rebind the grid to a new
    ''' view of the existing table. Columns added by name alone are string columns.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()

        If m_dsLeft Is Nothing Then
            m_dsLeft = New DataSet  ' if Doesn't create the Table Scheme
        End If

        If m_dsLeft.Tables.Count = 0 Then

            m_dsLeft.Tables.Add(My.Resources.Resources.PURCHASE_PAY_LEFT_TABLE_NAME)

            m_dsLeft.Tables(My.Resources.Resources.LEFT_TABLE_COL_TxnNo).Columns.Add(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_TXN_NO) ' For link to order_No
            m_dsLeft.Tables(My.Resources.Resources.LEFT_TABLE_COL_RevTxnNo).Columns.Add(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_REV_TXN_NO) ' For link to order_Order
            m_dsLeft.Tables(My.Resources.Resources.LEFT_TABLE_COL_TxnDt).Columns.Add(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_TXN_DATE) ' For link to order_Date
            m_dsLeft.Tables(My.Resources.Resources.LEFT_TABLE_COL_RevisionNo).Columns.Add(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_REVISION_NO) ' For link to order_Revision

        End If

        ' The view is made through a DataViewManager over m_dsLeft. ForceInitialize makes the grid
        ' create its columns now, so the caption lookups by column name below find them.
        Dim dvTxnList As DataView
        Dim dbViewManager As DataViewManager = New DataViewManager(m_dsLeft)
        dvTxnList = dbViewManager.CreateDataView(m_dsLeft.Tables(0))
        gcTxnList.DataSource = dvTxnList
        gcTxnList.ForceInitialize()

        ' Edit Caption
        GridViewTxnList.Columns(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_TXN_NO).Caption = My.Resources.Resources.PURCHASE_PAY_LEFT_COL_TXN_NO_CAPTION
        GridViewTxnList.Columns(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_REV_TXN_NO).Caption = My.Resources.Resources.PURCHASE_PAY_LEFT_COL_REV_TXN_NO_CAPTION
        GridViewTxnList.Columns(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_TXN_DATE).Caption = My.Resources.Resources.PURCHASE_PAY_LEFT_COL_TXN_DATE_CAPTION
        GridViewTxnList.Columns(My.Resources.Resources.PURCHASE_PAY_LEFT_COL_REVISION_NO).Caption = My.Resources.Resources.PURCHASE_PAY_LEFT_COL_REVISION_NO_CAPTION

        GridViewTxnList.BestFitColumns()

    End Sub

    ''' <summary>
    ''' Returns False at once when VerifyInput is negative. In that case nothing is saved, no
    ''' message is shown here and the left list is not refreshed. If the save itself fails, the user
    ''' sees a message and False is returned.
    ''' </summary>
    Protected Function IsSavedPurchasePaymentOK() As Boolean

        Dim bVal As Boolean = True
        Dim ctrlLayer As clsNewPurchasePayment
        Dim dblExchangeRate As Double

        If VerifyInput() < 0 Then
            Return False
        End If


        ' add PurchasePayment On Revision 
        ctrlLayer = New clsNewPurchasePayment(eStockCardConnStr)
        Dim masterRow As New clsNewPurchasePayment.PurchasePaymentMasterTable
        masterRow.intCompanyID = CompanyID

        ' Chooses which revision the save targets. A blank box keeps m_REV_TXN_NO. Text that
        ' matches m_REV_NO ignoring case and outer spaces also keeps it; for example, "r1" stored
        ' and "R1 " typed match. Any other text sends -1.
        If txtRevision.Text.Trim() = String.Empty Then
            masterRow.intRevTxnNo = m_REV_TXN_NO
        Else
            If Not txtRevision.Text.Trim.ToUpper.Equals(m_REV_NO.ToUpper) Then
                masterRow.intRevTxnNo = -1
            Else
                masterRow.intRevTxnNo = m_REV_TXN_NO
            End If
        End If

        masterRow.strTxnNo = m_ITEM_TXN_NO
        ctrlLayer.MasterRow = masterRow

        'Get Exchange Rate
        dblExchangeRate = 0
        If glkCurrency.EditValue IsNot Nothing Then
            If Not glkCurrency.EditValue.ToString().Trim = String.Empty Then
                dblExchangeRate = Common.getTodayCurrencyRate(eStockCardConnStr, glkCurrency.EditValue.ToString(), CurrentCultureName, CompanyID)
            End If
        End If

        If dblExchangeRate = 0 Then
            dblExchangeRate = 1
        End If

        Dim masterRevTable As New clsNewPurchasePayment.PurchasePaymentRevRelTable

        ConstructValueForMasterRev(masterRevTable, dblExchangeRate)

        ' The layer's revision lists are cleared before adding, so a repeated save does not carry
        ' rows over from an earlier call on the same object.
        ctrlLayer.ClearMasterRev()
        ctrlLayer.AddMasterRev(masterRevTable)

        Dim detailrevtable As clsNewPurchasePayment.PurchasePaymentRevRelDetailTable = Nothing
        ctrlLayer.ClearRevDetail()

        ' Only grid rows with a non-empty product code and a ticked check column become revision
        ' detail rows; all other rows are left out of the save.
        For i As Integer = 0 To gv.RowCount - 1

            If Not gv.GetRowCellValue(i, My.Resources.Resources.COL_CODE_PRODUCT).ToString = "" Then
                If CBool(gv.GetRowCellValue(i, My.Resources.Resources.PURCHASE_PAY_GRID_COL_CHECK)) = True Then
                    'create detail table
                    detailrevtable = New clsNewPurchasePayment.PurchasePaymentRevRelDetailTable()
                    ContructValueForRevDetail(detailrevtable, i, dblExchangeRate)
                    ctrlLayer.AddRevDetail(detailrevtable)
                End If
            End If
        Next

        ' The layer gets a copy of the attachment table. The form's table is replaced by a copy of
        ' the layer's result only after a successful save.
        ctrlLayer.AttachmentTable = dsAttachmentTable.Copy
        ctrlLayer.FromConvertToInfo = m_dsFromInfo

        Dim bSaveComplete As Boolean = ctrlLayer.Save

        If bSaveComplete Then

            ' A brand-new transaction gets the autosave status after its first save. EnableControl
            ' below then uses whatever status text is shown.
            If m_ITEM_TXN_NO = My.Resources.Resources.RES_REV_TXT_NEW_ITEM Then
                txtStatus.Text = My.Resources.Resources.SALES_STATUS_AUTOSAVE
            End If

            m_dsFromInfo = ctrlLayer.FromConvertToInfo          ' for already convert not convert again

            ' Get it for the Attachment parts
            dsAttachmentTable = ctrlLayer.AttachmentTable.Copy
            ' These values are sent back as strTxnNo and intRevTxnNo on the next save. The
            ' revision box is filled below when blank, so a repeat save keeps the same revision
            ' instead of sending -1.
            m_ITEM_TXN_NO = ctrlLayer.MasterRow.strTxnNo
            m_REV_TXN_NO = ctrlLayer.MasterRow.intRevTxnNo
            m_REV_NO = masterRevTable.strRevisionNo


            If txtRevision.Text.Trim() = String.Empty Then
                txtRevision.Text = masterRevTable.strRevisionNo
            End If

            ' Update Current TxnNo
            txtTxnNo.Text = ctrlLayer.MasterRow.strTxnNo
            ctrlLayer = Nothing

            EnableControl(txtStatus.Text)

            ' reset the detail table
            m_dsPurchasePaymentMaster.AcceptChanges()
            m_dsPurchasePaymentDetail.AcceptChanges()

            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_OK, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

        Else

            XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.Msg_COM_SAVE_FAILED, My.Resources.Resources.Msg_Title_INFO, _
                                     MessageBoxButtons.OK, MessageBoxIcon.Information)
            bVal = False

        End If

        ' Refreshes the left-hand list after both a successful and a failed save.
        UpdateBackTOLHSList()

        Return bVal

    End Function

End Class

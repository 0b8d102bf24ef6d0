' Manages the purchase bill form's entry state and its save. EnableControl maps a document status
' string to the command buttons, then calls EnableEntry to lock or unlock the entry fields. Two
' helpers build in-memory DataSets: one for the unit-of-measure lookup and one for the left-hand
' transaction list. IsSavedPurchaseBillOK checks input, builds a clsPurchaseBill entity from the
' form, saves it and copies the returned transaction number, revision and attachment data back
' into shared form fields. UpdateBackTOLHSList then uses g_PurBillTxnNo, RevisionNo and txtStatus
' to refresh the bill-number lookup and the transaction list.
Imports System.Windows.Forms
Imports DevExpress.XtraBars
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills the supplier, currency, bill-number and payment-term lookups using f.DbConn and
    ''' f.CompanyID, then stores the company's pay-to data in var_PAY_TO for later use as a default.
    ''' </summary>
    Protected Sub BindLookupToGrid()
        ' Load the Supplier 
        PopulateSupplierLookup(f.DbConn, f.CompanyID, glkSupplier, RepositoryItemGridLookUpSupplierList, True)
        ' The search supplier lookup is loaded from the same source as the entry lookup, but with
        ' the last argument False instead of True.
        PopulateSupplierLookup(f.DbConn, f.CompanyID, glkSearchSupplier, RepositoryItemGridLookUpEditSearchSuppl, False)
        ' Load the Currency
        PopulateCurrencyLookup(f.DbConn, glkCurrency)
        ' Load BillNo
        PopulatePurchasePaymentLookup(f.DbConn, f.CompanyID, glkBillNo)
        ' Load Payment Term
        PopulatePaymentTermLookup(f.DbConn, glkPaymentTerm)

        ' Default PAY_TO from company information
        var_PAY_TO = getCompanyInfo(f.DbConn, f.CompanyID.ToString)

    End Sub

    ''' <summary>
    ''' Only the remark and the three amount boxes on the summary tab are reset; other header fields
    ''' and the detail rows keep their values.
    ''' </summary>
    Protected Sub ClearTxn()

        ' Summary Tab
        MemoRemark.Text = String.Empty
        txtPaidAmount.Text = String.Empty
        txtBillAmount.Text = String.Empty
        TxtBalance.Text = String.Empty

    End Sub

    ''' <summary>
    ''' Lock True makes the header, information-tab fields and detail editing available and False
    ''' disables them. The balance, paid amount, bill amount and currency editors are set read-only
    ''' whatever Lock is.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)

        ' Summary Tab
        TxtBalance.Properties.ReadOnly = True
        ChkShipSameBill.Enabled = Lock
        txtPaidAmount.Properties.ReadOnly = True
        txtBillAmount.Properties.ReadOnly = True
        glkPO.Enabled = Lock
        txtSuppTelNo.Enabled = Lock
        txtFaxNo.Enabled = Lock
        cboAttentionTo.Enabled = Lock
        MemoAddress.Enabled = Lock
        glkSupplier.Enabled = Lock
        cmdSupplierFil.Enabled = Lock
        HyperLinkEditAttachment.Enabled = Lock
        If Status = StringTable.Decoder.GetText(1176086) Then
            txtRevision.Enabled = True
        End If

        If Status <> StringTable.Decoder.GetText(1176102) Then
            txtRevision.Enabled = Lock
        End If
        txtRevision.Enabled = Lock
        cmdShowCustForm.Enabled = Lock
        glkPaymentTerm.Enabled = Lock
        glkCurrency.Properties.ReadOnly = True
        MemoRemark.Enabled = Lock

        'Informaion Tab
        txtCreatedBy.Enabled = Lock
        ChkShipSameBill.Enabled = Lock
        dtTxnDate.Enabled = Lock
        HyperLinkAddMoreInfo.Enabled = Lock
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

        gv.OptionsBehavior.Editable = Lock

        MemoRemark.Enabled = Lock

    End Sub

    ''' <summary>
    ''' Sets the Clear, Void, Edit, Save, Print and Confirm buttons from the status text, then calls
    ''' EnableEntry with True for editable states or False for locked ones. Any status not matched
    ''' falls to Case Else, which keeps fields editable and allows Save and Clear but not Print.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)

        Select Case Status
            Case StringTable.Decoder.GetText(1176118)
                cmdClear.Enabled = True
                cmdVoid.Enabled = True
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True
                EnableEntry(True, Status)
            ' This state locks the fields but enables Edit, while Save, Void and Confirm are off.
            Case StringTable.Decoder.GetText(1176134)
                cmdClear.Enabled = True
                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = True
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                EnableEntry(False, Status)
            ' This case never sets Clear or Edit, so both keep whatever state they already had. It
            ' also reapplies the grid column formats through AddFormatToGridColumn.
            Case StringTable.Decoder.GetText(1176156)
                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                EnableEntry(True, Status)
                AddFormatToGridColumn()
            ' Both of these statuses share one locked layout in which only Clear and Print stay
            ' usable.
            Case StringTable.Decoder.GetText(1176168), StringTable.Decoder.GetText(1176180)
                cmdClear.Enabled = True
                cmdVoid.Enabled = False
                cmdEditDoc.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                EnableEntry(False, Status)
            Case StringTable.Decoder.GetText(1176196)
                cmdClear.Enabled = False
                cmdClear.Enabled = True
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdEditDoc.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                EnableEntry(False, StringTable.Decoder.GetText(1176208))
            Case Else
                cmdEditDoc.Enabled = False
                cmdClear.Enabled = True
                cmdVoid.Enabled = False
                cmdSave.Enabled = True
                cmdPrint.Enabled = False
                cmdConfirm.Enabled = False
                EnableEntry(True, Status)
        End Select

    End Sub

    ''' <summary>
    ''' Creates the two-column table in mdsUOM only on the first call, but empties its rows on every
    ''' call, so the caller must refill it afterwards. It then sets a primary key from the two
    ''' columns and binds a fresh view of the table to RepUOM.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()

        Dim dvUOM As DataView

        If mdsUOM Is Nothing Then
            mdsUOM = New DataSet
        End If
        If mdsUOM.Tables.Count = 0 Then
            'associate with Product Measurement Table
            mdsUOM.Tables.Add(StringTable.Decoder.GetText(1176220))

            mdsUOM.Tables(StringTable.Decoder.GetText(1176240)).Columns.Add(StringTable.Decoder.GetText(1176260))
            mdsUOM.Tables(StringTable.Decoder.GetText(1176282)).Columns.Add(StringTable.Decoder.GetText(1176302))
        End If
        If mdsUOM.Tables.Contains(StringTable.Decoder.GetText(1176312)) Then
            mdsUOM.Tables(StringTable.Decoder.GetText(1176332)).Clear()
        End If

        Dim laKUoom(2) As DataColumn
        'Prepare the Primary Key Used By the Row Upc Field
        laKUoom(0) = mdsUOM.Tables(StringTable.Decoder.GetText(1176352)).Columns(StringTable.Decoder.GetText(1176372))
        laKUoom(1) = mdsUOM.Tables(StringTable.Decoder.GetText(1176394)).Columns(StringTable.Decoder.GetText(1176414))
        mdsUOM.Tables(StringTable.Decoder.GetText(1176424)).PrimaryKey = Nothing
        mdsUOM.Tables(StringTable.Decoder.GetText(1176444)).PrimaryKey = laKUoom

        'Place the table to the View
        Dim dvUOMManager As New DataViewManager(mdsUOM)
        dvUOM = dvUOMManager.CreateDataView(mdsUOM.Tables(StringTable.Decoder.GetText(1176464)))

        RepUOM.DataSource = Nothing
        RepUOM.DataSource = dvUOM

        ' One column is hidden and kept out of the column chooser, and another is made read-only.
        ' DisplayMember and ValueMember decide which column the lookup shows and which value it
        ' stores.
        RepUOM.View.Columns(StringTable.Decoder.GetText(1176484)).Visible = False
        RepUOM.View.Columns(StringTable.Decoder.GetText(1176506)).OptionsColumn.ShowInCustomizationForm = False
        RepUOM.View.Columns(StringTable.Decoder.GetText(1176528)).OptionsColumn.ReadOnly = True
        RepUOM.DisplayMember = StringTable.Decoder.GetText(1176550)
        RepUOM.ValueMember = StringTable.Decoder.GetText(1176560)
        RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never

    End Sub

    'Create txntable stylpurchase
    ' this will create the grid table style
    Protected Sub CreateLHSGridTableStyle()

        ' Creates the list DataSet on first use with one four-column table. Unlike the UOM table,
        ' existing rows are kept, so a repeat call only rebinds the view, resets the captions and
        ' best-fits the columns.
        If mdsTxnList Is Nothing Then
            mdsTxnList = New DataSet
        End If

        'only add the table once
        If mdsTxnList.Tables.Count = 0 Then
            mdsTxnList.Tables.Add(StringTable.Decoder.GetText(1176570))
            mdsTxnList.Tables(StringTable.Decoder.GetText(1176614)).Columns.Add(StringTable.Decoder.GetText(1176658))
            mdsTxnList.Tables(StringTable.Decoder.GetText(1176674)).Columns.Add(StringTable.Decoder.GetText(1176718))
            mdsTxnList.Tables(StringTable.Decoder.GetText(1176734)).Columns.Add(StringTable.Decoder.GetText(1176778))
            mdsTxnList.Tables(StringTable.Decoder.GetText(1176806)).Columns.Add(StringTable.Decoder.GetText(1176850))
        End If


        'Place the table to the View
        Dim dv As DataView
        Dim dvManager As New DataViewManager(mdsTxnList)
        dv = dvManager.CreateDataView(mdsTxnList.Tables(0))

        gcTxnList.DataSource = dv
        ' ForceInitialize makes the grid create its columns from the new data source at once, so
        ' the Columns lookups by name below can find them.
        gcTxnList.ForceInitialize()
        GridViewTxnList.Columns(StringTable.Decoder.GetText(1176874)).Caption = StringTable.Decoder.GetText(1176890)
        GridViewTxnList.Columns(StringTable.Decoder.GetText(1176908)).Caption = StringTable.Decoder.GetText(1176924)
        GridViewTxnList.Columns(StringTable.Decoder.GetText(1176940)).Caption = StringTable.Decoder.GetText(1176968)
        GridViewTxnList.Columns(StringTable.Decoder.GetText(1176996)).Caption = StringTable.Decoder.GetText(1177020)
        GridViewTxnList.BestFitColumns()

    End Sub

    ' Update table
    Protected Function IsSavedPurchaseBillOK() As Boolean
        ' Returns False without saving when VerifyInput reports a negative result, and False
        ' when the save itself fails. The outcome of the save is also shown in a message box.
        Dim laPurchaseRevRelDetailTable As clsPurchaseBill.PurchaseBillRevRelDetailTable

        ' verify input
        If VerifyInput() < 0 Then Return False

        Dim IsOK As Boolean = True

        'Creating entity object for Purchase Bill
        Dim EntityClass As New clsPurchaseBill(f.DbConn)

        'populate value for the tblPRPurchaseBillMaster table
        Dim masterPurchaseBillRow As New clsPurchaseBill.PurchaseBillMasterTable

        masterPurchaseBillRow.intCompanyID = f.CompanyID
        ' An empty revision box, or text equal to Revision ignoring case, reuses the current
        ' RevisionNo; any other text sends -1. Example: with Revision "A", box text "a " keeps
        ' RevisionNo, while "B" sends -1.
        If txtRevision.Text.Trim = String.Empty Then
            masterPurchaseBillRow.intRevTxnNo = RevisionNo
        Else
            If txtRevision.Text.Trim.ToUpper.Equals(Revision.ToUpper) = False Then
                masterPurchaseBillRow.intRevTxnNo = -1
            Else
                masterPurchaseBillRow.intRevTxnNo = RevisionNo
            End If
        End If

        masterPurchaseBillRow.strTxnNo = g_PurBillTxnNo
        EntityClass.MasterRow = masterPurchaseBillRow

        'Constuct value for PurchaseBill Rev Table
        Dim intCurrencyRate As Double = 0
        ' The rate is today's rate from the chosen currency to f.BaseCurrency. With no currency
        ' chosen, or when the lookup returns 0, the rate becomes 1, so the later steps always
        ' receive a non-zero rate.
        If glkCurrency.EditValue Is Nothing = False AndAlso glkCurrency.EditValue.ToString.Trim <> String.Empty Then
            intCurrencyRate = getTodayCurrencyRate(f.DbConn, glkCurrency.EditValue.ToString, f.BaseCurrency, f.CompanyID)
        End If

        If intCurrencyRate = 0 Then
            intCurrencyRate = 1
        End If

        Dim laMasterTable As New clsPurchaseBill.PurchaseBillRevRelTable
        ConstructValueForMasterRev(laMasterTable, intCurrencyRate)

        ' The entity gets one master revision entry, then one detail entry per row of gv, all
        ' built with the same currency rate.
        EntityClass.ClearMasterRev()
        EntityClass.AddMasterRev(laMasterTable)

        'Constuct value for PurchaseBill Rev Detail Table
        laPurchaseRevRelDetailTable = Nothing
        EntityClass.ClearRevDetail()

        For i As Integer = 0 To gv.RowCount - 1
            laPurchaseRevRelDetailTable = New clsPurchaseBill.PurchaseBillRevRelDetailTable
            ContructValueForRevDetail(laPurchaseRevRelDetailTable, i, intCurrencyRate)
            EntityClass.AddRevDetail(laPurchaseRevRelDetailTable)
        Next

        ' save the attachment
        EntityClass.AttachmentTable = mdtAttachment.Copy
        ' Master document 
        EntityClass.FromConvertToInfo = gdtFromConvertToInfo

        ' On success, the transaction number, revision number, attachment table and convert-from
        ' info returned by the entity replace the form's copies. A new bill therefore takes its
        ' assigned number, and later saves go to that number.
        If EntityClass.Save Then
            If (g_PurBillTxnNo = StringTable.Decoder.GetText(1177044)) Then
                txtStatus.Text = StringTable.Decoder.GetText(1177052)
            End If

            ' reload backup
            gdtFromConvertToInfo = EntityClass.FromConvertToInfo
            ' save the attachment
            mdtAttachment = EntityClass.AttachmentTable.Copy
            g_PurBillTxnNo = EntityClass.MasterRow.strTxnNo
            RevisionNo = EntityClass.MasterRow.intRevTxnNo
            Revision = laMasterTable.strRevisionNo
            'update the revision

            If (txtRevision.Text.Trim() = [String].Empty) Then
                txtRevision.Text = laMasterTable.strRevisionNo

            End If
            txtTxnNo.Text = EntityClass.MasterRow.strTxnNo
            EntityClass = Nothing
            'update dat note edit document disable
            EnableControl(txtStatus.Text)

            ' Accepting changes marks the item list and the detail dataset as unchanged, so later
            ' change checks compare against this saved state.
            dtListItemNo.AcceptChanges()
            m_dsPurchaseBillDetail.AcceptChanges()

            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            IsOK = False
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        ' Update Back to LHS list
        UpdateBackTOLHSList()
        ' The list refresh runs after both a successful and a failed save, before the result is
        ' returned.
        Return IsOK
    End Function

    ''' <summary>
    ''' Pushes the current bill's revision number and status into its row in the bill-number lookup
    ''' and in the left-hand list. Whether the list row is added, updated or removed depends on the
    ''' cboStatus filter.
    ''' </summary>
    Protected Sub UpdateBackTOLHSList()
        ' for Redo new updated or revision field must not update back
        If g_PurBillTxnNo.Trim = StringTable.Decoder.GetText(1177068) AndAlso RevisionNo = -1 Then Return

        ' The guard above skips every update when the transaction number equals a fixed marker and
        ' RevisionNo is -1, the value sent when the revision text differed from Revision.
        Dim RowFind As Integer = -1

        Dim drTxnList As DataRow = Nothing

        ' update to purchase info list
        ' lastest updated DO 
        RowFind = glkBillNo.Properties.View.LocateByValue(0, glkBillNo.Properties.View.Columns(StringTable.Decoder.GetText(1177076)), g_PurBillTxnNo)
        ' LocateByValue gives an invalid handle when the number is not in the lookup, so a missing
        ' lookup row is skipped, not added.
        If glkBillNo.Properties.View.IsValidRowHandle(RowFind) Then
            glkBillNo.Properties.View.SetRowCellValue(RowFind, StringTable.Decoder.GetText(1177092), RevisionNo)
            glkBillNo.Properties.View.SetRowCellValue(RowFind, StringTable.Decoder.GetText(1177116), txtStatus.Text)
            glkBillNo.Properties.View.RefreshRow(RowFind)
        End If

        'edit on 06 Nov 07 for status selection filter
        If cboStatus.Text.Trim = String.Empty Or txtStatus.Text.Equals(cboStatus.Text) Then
            ' Match with filter status 
            RowFind = GridViewTxnList.LocateByValue(0, gcTxnNo, g_PurBillTxnNo)
            ' A row that is found is updated in place. Otherwise a new row carrying today's date
            ' is appended to mdsTxnList.Tables(0), and the grid shows it through its bound view.
            If GridViewTxnList.IsValidRowHandle(RowFind) Then
                GridViewTxnList.SetRowCellValue(RowFind, StringTable.Decoder.GetText(1177132), RevisionNo)
                GridViewTxnList.SetRowCellValue(RowFind, StringTable.Decoder.GetText(1177156), txtStatus.Text)
                GridViewTxnList.RefreshRow(RowFind)

            Else
                'Add new Item to the list
                drTxnList = mdsTxnList.Tables(0).NewRow()

                drTxnList(StringTable.Decoder.GetText(1177172)) = g_PurBillTxnNo
                drTxnList(StringTable.Decoder.GetText(1177188)) = txtStatus.Text
                drTxnList(StringTable.Decoder.GetText(1177204)) = Today
                drTxnList(StringTable.Decoder.GetText(1177232)) = RevisionNo
                mdsTxnList.Tables(0).Rows.Add(drTxnList)
            End If
        Else
            ' Not Match with filter Status, need to remove the record back
            RowFind = GridViewTxnList.LocateByValue(0, gcTxnNo, g_PurBillTxnNo)
            ' When a filter is set and the bill's status no longer matches it, the bill's row is
            ' removed so the list keeps only rows of the filtered status.
            If GridViewTxnList.IsValidRowHandle(RowFind) Then
                GridViewTxnList.DeleteRow(RowFind)
                GridViewTxnList.PostEditor()
            End If
        End If

        ' If the list grid has never been bound, CreateLHSGridTableStyle binds it now so the rows
        ' just written become visible.
        If gcTxnList.DataSource Is Nothing Then CreateLHSGridTableStyle()


    End Sub

End Class

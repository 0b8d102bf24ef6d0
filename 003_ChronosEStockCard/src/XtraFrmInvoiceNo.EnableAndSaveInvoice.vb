' Fills the invoice form's lookups, switches its buttons and entry fields by invoice status, binds
' the UOM dropdown and the revision list grid to local tables, and saves the invoice. A save runs
' CallIsSaveSalesInvoiceOK, then IsSavedSalesInvoiceOK, which checks input, runs AutoPicking, then
' loads a clsNewSalesInvoice with a master row, one master revision row, one detail row per grid
' row, attachments and convert-to info before calling Save. On success the returned transaction
' number, revision and attachments are copied back into the form fields, so the next save
' continues from them. EnableControl then resets the controls from the status text, and the
' revision list is refreshed.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Accepts its changes after a successful save, together with the detail dataset.
    ''' </summary>
    Private m_dsSalesInvoice As DataSet
    ''' <summary>
    ''' Filled by PopulateSalesInChargeLookup in BindLookupToGrid.
    ''' </summary>
    Private m_dsSalesInCharge As DataSet
    ''' <summary>
    ''' Passed to the customer lookup for glkSearchCustomer, not to the invoice lookup.
    ''' </summary>
    Private m_dsSI4LookUpEdit As DataSet
    ''' <summary>
    ''' Built by CreateItemUOMTableStyle as the data behind the RepUOM dropdown.
    ''' </summary>
    Private m_dsItemUOMInRepItemUOM As DataSet
    ''' <summary>
    ''' Built by CreateLHSGridTableStyle as the revision list shown in gcTxnList.
    ''' </summary>
    Private m_dsLHSGrid As DataSet
    Private m_dsCust4LookUpEdit As DataSet

    ''' <summary>
    ''' Revision number of the loaded transaction. It is sent to Save unless the revision text was
    ''' changed, and it is replaced by the saved master row's value.
    ''' </summary>
    Private intRevNo As Integer
    ''' <summary>
    ''' Transaction number sent to Save and replaced by the number Save returns. Before that
    ''' replacement it is compared with DRAFT to set the status.
    ''' </summary>
    Private strTxnNo As String

    ''' <summary>
    ''' Handed to the save object before Save and taken back from it after a successful save.
    ''' </summary>
    Private objSIConvertInfo As SalesModuleConvertToInfo

    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return objSIConvertInfo
        End Get

        Set(ByVal value As SalesModuleConvertToInfo)
            objSIConvertInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Company-scoped lookups use gintCompanyID. The customer lookup is filled twice, for
    ''' glkCustomer and glkSearchCustomer, with separate datasets and an opposite final flag.
    ''' </summary>
    Protected Sub BindLookupToGrid()

        ResourceCommon.PopulateCurrencyLookup(gconnSQL, glkCurrency)

        ResourceCommon.PopulateSalesInChargeLookup(gconnSQL, gintCompanyID, glkSalesInCharge, m_dsSalesInCharge)
        ResourceCommon.PopulatePaymentTermLookup(gconnSQL, glkPaymentTerm)
        ResourceCommon.PopulateCustomerLookup(gconnSQL, gintCompanyID, glkCustomer, m_dsCust4LookUpEdit, True)
        ResourceCommon.PopulateSalesInvoiceLookup(gconnSQL, gintCompanyID, glkInvoiceNo)
        ResourceCommon.PopulateCustomerLookup(gconnSQL, gintCompanyID, glkSearchCustomer, m_dsSI4LookUpEdit, False)
        ResourceCommon.PopulateTaxSchemeRepositoryEdit(gconnSQL, gintCompanyID, RepTaxScheme)
        ResourceCommon.PopulateTaxSchemeLookupUsingTaxCode(gconnSQL, gintCompanyID, glkTaxScheme, Nothing)
    End Sub
    ''' <summary>
    ''' Resets the amounts, remark and tax scheme and sets the invoice date to today. The grid,
    ''' customer and currency are left as they are.
    ''' </summary>
    Protected Sub ClearTxn()
        MemoRemark.Text = String.Empty
        txtDeliveryCharges.Text = String.Empty
        txtTxnTaxAmount.Text = String.Empty
        txtLessDeposit.Text = String.Empty
        dtpInvoiceDate.EditValue = Today()
        txtNetAmount.Text = String.Empty
        txtReceiveAmount.Text = String.Empty
        glkTaxScheme.EditValue = Nothing
    End Sub

    ''' <summary>
    ''' Lock True makes the entry fields editable. The revision checks run in order, so for
    ''' CONFIRMED the non-VOID check still runs and txtRevision ends equal to Lock. For DELETED it
    ''' is then forced off.
    ''' </summary>
    Protected Sub EnableEntry(ByVal Lock As Boolean, ByVal Status As String)

        txtDeliveryCharges.Enabled = Lock
        txtLessDeposit.Enabled = Lock
        txtTxnTaxAmount.Enabled = Lock
        ' Overridden further down, where the read-only state of txtReceiveAmount is set to Lock.
        txtReceiveAmount.Properties.ReadOnly = True

        ChkShipSameBill.Enabled = Lock
        MemoRemark.Enabled = Lock

        If Status = CONFIRMED Then  '9 Dec 2008
            txtRevision.Enabled = True
        End If

        If Status <> VOID Then '21 July 2009
            txtRevision.Enabled = Lock
        End If

        If Status = DELETED Then
            txtRevision.Enabled = False
            cmdShowCustForm.Enabled = False '30 Sept 2010
            cmdClear.Enabled = False
            dtpInvoiceDate.Enabled = False
        End If


        ''29 July 2012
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

        ' Grid editing follows Lock. The receive and net amount boxes get the opposite: they are
        ' read-only exactly when entry is enabled.
        gv.OptionsBehavior.Editable = Lock
        txtDeliveryCharges.Properties.ReadOnly = Not Lock
        txtLessDeposit.Properties.ReadOnly = Not Lock
        txtReceiveAmount.Properties.ReadOnly = Lock
        txtNetAmount.Properties.ReadOnly = Lock
        MemoRemark.Properties.ReadOnly = Not Lock
        ' The tax scheme is read-only in every status.
        glkTaxScheme.Properties.ReadOnly = True

    End Sub  'EnableEntry

    ''' <summary>
    ''' Each branch sets the command buttons and passes the same editable flag to
    ''' EnableOrDisableIfSONOExists and EnableEntry.
    ''' </summary>
    Protected Sub EnableControl(ByVal Status As String)

        Select Case Status

            ' An empty status is an invoice not yet saved. Editing and convert stay off because
            ' there is no stored document yet.
            Case vbNullString
                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = True
                cmdConvertTo.Enabled = False
                cmdEditDoc.Enabled = False
                EnableOrDisableIfSONOExists(True)
                EnableEntry(True, Status)


            ' A confirmed invoice can be printed, reopened with Edit Doc or converted, but not
            ' saved, voided or re-confirmed.
            Case CONFIRMED
                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdPrint.Enabled = True
                cmdEditDoc.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = True
                EnableOrDisableIfSONOExists(False)
                EnableEntry(False, Status)

            ' Stays editable and savable. It is the only status that calls AddFormatToGridColumn.
            Case FULL_RECEIVE
                cmdVoid.Enabled = True
                cmdSave.Enabled = True
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(True)
                EnableEntry(True, Status)
                AddFormatToGridColumn()

            ' Paid invoices are read-only, and only printing is allowed.
            Case PARTIAL_PAID, FULL_PAID

                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdEditDoc.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(False)
                EnableEntry(False, Status)

            Case DELETED

                cmdVoid.Enabled = False
                cmdSave.Enabled = False
                cmdEditDoc.Enabled = False
                cmdPrint.Enabled = True
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(False)
                EnableEntry(False, Status)
            ' Any status matching none of the listed constants can be saved and edited, but not
            ' printed, voided or confirmed.
            Case Else
                cmdVoid.Enabled = False
                cmdSave.Enabled = True
                cmdPrint.Enabled = False
                cmdEditDoc.Enabled = False
                cmdConfirm.Enabled = False
                cmdConvertTo.Enabled = False
                EnableOrDisableIfSONOExists(True)
                EnableEntry(True, Status)

        End Select
    End Sub

    ''' <summary>
    ''' Creates the UOM table once, with item code and unit of measure columns, then clears its rows
    ''' on every call. The rows are therefore empty after each call until filled elsewhere.
    ''' </summary>
    Protected Sub CreateItemUOMTableStyle()

        If m_dsItemUOMInRepItemUOM Is Nothing Then

            m_dsItemUOMInRepItemUOM = New DataSet

        End If

        If m_dsItemUOMInRepItemUOM.Tables.Count = 0 Then
            m_dsItemUOMInRepItemUOM.Tables.Add(ITEM_BASE_UOM)
            m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM).Columns.Add(INDEX_ITEM_CODE)
            m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM).Columns.Add(UNIT_OF_MEASURE)
        End If

        If m_dsItemUOMInRepItemUOM.Tables.Contains(ITEM_BASE_UOM) Then
            m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM).Clear()
        End If

        ' The composite key is item code plus unit, so the same item may appear once per unit.
        Dim PK(2) As DataColumn
        PK(0) = m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM).Columns(INDEX_ITEM_CODE)

        PK(1) = m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM).Columns(UNIT_OF_MEASURE)

        ' Clears any key left from an earlier call before the key is assigned again.
        m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM).PrimaryKey = Nothing
        m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM).PrimaryKey = PK

        Dim dataViewManager As DataViewManager
        Dim dataView As DataView

        dataViewManager = New DataViewManager(m_dsItemUOMInRepItemUOM)

        ''Create Dataview based on Dataview manager instance
        dataView = dataViewManager.CreateDataView(m_dsItemUOMInRepItemUOM.Tables(ITEM_BASE_UOM))

        ''connect repuom to dataview
        RepUOM.DataSource = Nothing
        ' The editor is rebound to a new view of the same table on every call.
        RepUOM.DataSource = dataView

        '' hide column unnecessary
        Me.RepUOM.View.Columns(INDEX_ITEM_CODE).Visible = False
        Me.RepUOM.View.Columns(INDEX_ITEM_CODE).OptionsColumn.ShowInCustomizationForm = False

        Me.RepUOM.View.Columns(UNIT_OF_MEASURE).OptionsColumn.ReadOnly = True

        RepUOM.DisplayMember = UNIT_OF_MEASURE
        RepUOM.ValueMember = UNIT_OF_MEASURE
        Me.RepUOM.View.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.ShowAlways
    End Sub

    ''' <summary>
    ''' Creates the five-column revision table only once. Unlike the UOM table, its rows are not
    ''' cleared here.
    ''' </summary>
    Protected Sub CreateLHSGridTableStyle()

        If m_dsLHSGrid Is Nothing Then
            m_dsLHSGrid = New DataSet
        End If

        If m_dsLHSGrid.Tables.Count = 0 Then
            m_dsLHSGrid.Tables.Add(SALES_INVOICE_MASTER)
            m_dsLHSGrid.Tables(SALES_INVOICE_MASTER).Columns.Add(TXN_REVISION)
            m_dsLHSGrid.Tables(SALES_INVOICE_MASTER).Columns.Add(CREATED_BY)
            m_dsLHSGrid.Tables(SALES_INVOICE_MASTER).Columns.Add(CREATED_TIMESTAMP)
            m_dsLHSGrid.Tables(SALES_INVOICE_MASTER).Columns.Add(LAST_MODIFIED_BY)
            m_dsLHSGrid.Tables(SALES_INVOICE_MASTER).Columns.Add(LAST_MODIFIED_TIMESTAMP)
        End If


        Dim dataViewManager As DataViewManager

        Dim dataView As DataView

        dataViewManager = New DataViewManager(m_dsLHSGrid)
        dataView = dataViewManager.CreateDataView(m_dsLHSGrid.Tables(0))

        gcTxnList.DataSource = dataView
        ' Creates the grid columns from the data source at once, so the lookups by column name
        ' below find them.
        gcTxnList.ForceInitialize()

        Me.GridViewTxnList.Columns(TXN_REVISION).Caption = GCT_LHS_REVISION
        Me.GridViewTxnList.Columns(CREATED_BY).Caption = GCT_LHS_CREATED_BY
        Me.GridViewTxnList.Columns(CREATED_TIMESTAMP).Caption = GCT_LHS_CREATED_DATE
        Me.GridViewTxnList.Columns(LAST_MODIFIED_BY).Caption = GCT_LHS_MODIFIED_BY
        Me.GridViewTxnList.Columns(LAST_MODIFIED_TIMESTAMP).Caption = GCT_LHS_MODIFIED_DATE
        ' Sized after the captions are set, so widths fit the new captions.
        Me.GridViewTxnList.BestFitColumns()


    End Sub  'CreateLHSGridTableStyle

    ''' <summary>
    ''' Process Current records to save
    ''' </summary>
    ''' <remarks></remarks>

    Protected Sub CallIsSaveSalesInvoiceOK()

        ' Only a confirmed invoice is posted to the customer statement, using the net amount and
        ' transaction number shown on the form. This runs only after a successful save.
        If IsSavedSalesInvoiceOK() Then
            If Me.txtStatus.Text = CONFIRMED Then
                SalesComm.AddCustomerStatement(gconnSQL.DBConnection, Common.GetString(Me.glkCustomer.EditValue), Common.GetDouble(Me.txtNetAmount.EditValue), 0, 0, Me.txtTxnNo.Text, SALE_INVOICE_FORM_NO, True, True)

            End If
            ' A failed save shows its message too, and neither branch returns a value to the
            ' caller.
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_OK, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        Else
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Msg_COM_SAVE_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

    End Sub


    Protected Function IsSavedSalesInvoiceOK() As Boolean

        ' Defaults to True. Validation or picking failure returns False before any save object is
        ' built, so no form state changes.
        IsSavedSalesInvoiceOK = True

        Dim drowRev As clsNewSalesInvoice.SalesInvoiceRevRelDetailTable

        If VerifyInput() < 0 Then
            Return False
        End If
        If AutoPicking() = False Then Return False


        Dim objSalesInvoice As New clsNewSalesInvoice(gconnSQL)

        With objSalesInvoice

            Dim drMaster As clsNewSalesInvoice.SalesInvoiceMasterTable

            drMaster = New clsNewSalesInvoice.SalesInvoiceMasterTable

            drMaster.intCompanyID = gintCompanyID
            ''adding the master table per se, not yet database updating
            If Me.txtRevision.Text.Trim = String.Empty Then
                drMaster.intRevTxnNo = intRevNo
            ElseIf Not Me.txtRevision.Text.Trim.ToUpper.Equals(strRevNo.ToUpper) Then
                drMaster.intRevTxnNo = -1
            Else
                drMaster.intRevTxnNo = intRevNo
            End If
            drMaster.strTxnNo = strTxnNo

            .MasterRow = drMaster

            Dim dblCrRate As Double = 0
            ' The rate stays 0 when no currency is chosen or no rate is found. It then becomes 1,
            ' so amounts pass through unchanged.
            If Not Me.glkCurrency.EditValue Is Nothing AndAlso Not Me.glkCurrency.EditValue.ToString.Trim = String.Empty Then
                dblCrRate = Common.getTodayCurrencyRate(gconnSQL, Me.glkCurrency.EditValue.ToString, gstrDateFormat, gintCompanyID)

            End If
            If dblCrRate = 0 Then dblCrRate = 1
            Dim drowMasterRev As New clsNewSalesInvoice.SalesInvoiceRevRelTable
            ConstructValueForMasterRev(drowMasterRev, dblCrRate)
            ' Clearing first leaves exactly one master revision row. The detail list is likewise
            ' cleared, then gets one row per grid row index from 0 to RowCount - 1, so an empty
            ' grid saves no detail rows.
            .ClearMasterRev()

            .AddMasterRev(drowMasterRev)

            Dim intCounter As Integer

            drowRev = Nothing
            .ClearRevDetail()

            For intCounter = 0 To gv.RowCount - 1

                drowRev = New clsNewSalesInvoice.SalesInvoiceRevRelDetailTable
                ContructValueForRevDetail(drowRev, intCounter, dblCrRate)

                .AddRevDetail(drowRev)

            Next

            ' The save object gets its own copy of the attachments. The form copies the object's
            ' table back only after success.
            .AttachmentTable = dtAttachment.Copy

            .FromConvertToInfo = objSIConvertInfo

            If .Save() Then

                ' strTxnNo still holds the number from before the save at this point. A draft
                ' number therefore sets the status to DRAFT before the new number is copied in.
                If strTxnNo = DRAFT Then
                    Me.txtStatus.Text = DRAFT
                End If
                '''' if successful update  then update  in current form 

                objSIConvertInfo = .FromConvertToInfo

                dtAttachment = .AttachmentTable.Copy

                strTxnNo = .MasterRow.strTxnNo
                intRevNo = .MasterRow.intRevTxnNo

                '''''' add current revision
                strRevNo = drowMasterRev.strRevisionNo


                If Me.txtRevision.Text.Trim = String.Empty Then

                    ' Only an empty revision box is filled. A revision typed by the user is kept.
                    Me.txtRevision.Text = drowMasterRev.strRevisionNo
                End If

                Me.txtTxnNo.Text = .MasterRow.strTxnNo

                objSalesInvoice = Nothing

                ' Resets the buttons and fields for the status now shown, which may be the DRAFT
                ' set above.
                EnableControl(Me.txtStatus.Text)

                ' Marks the bound rows as unchanged, so the saved edits are not seen as pending.
                m_dsSalesInvoice.AcceptChanges()
                m_dsSalesInvoiceDetail.AcceptChanges()

                IsSavedSalesInvoiceOK = True
            Else
                IsSavedSalesInvoiceOK = False
            End If

        End With

        ' Runs after both a successful and a failed Save, but not when validation or picking
        ' stopped the save earlier.
        UpdateBackTOLHSList()

        Return IsSavedSalesInvoiceOK

    End Function

End Class

' Loads sales receive-payment transactions into the form and supports customer handling around
' them. A search runs from btnSearch_Click or FillStatusAccordingToSearch into
' GetSalesReceivePayDetail, which fills m_dsSalesReceivePay and binds it to gvSearch.
' GetTxnMasterRow takes a chosen row, keyed by ReceivePayNo, RevTxnNo and SONO, and fetches the
' master, detail and attachments through clsNewSalesReceivePayment. It then passes them to
' PopulateTxnMasterData and PopulateTxnDetailData, which copy them into form-level datasets and
' editors. The fields m_strReceivePayNo, m_intRevTxnNo and m_strRevision record which transaction
' is loaded, and they change only when a master row is found. Customer helpers add a customer
' through a modal dialog or pick one through the common search form.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.Data
Imports eStockCardCustomReport


Partial Public Class XtraFrmSalesReceivePayment
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Opens the customer form in Normal mode with a blank row made from the customer schema.
    ''' NewRow only creates a detached row, so the schema table itself gains nothing here.
    ''' ShowDialog blocks until the dialog closes, so both customer lookups are reloaded only
    ''' afterwards. The reload happens whether or not a customer was saved, and it passes True as
    ''' the last argument.
    ''' </summary>
    Protected Sub AddNewCustomerOnFly()
        Dim OneCustomerFrom As XtraFrmCustomer
        Dim dsSchema As DataSet
        dsSchema = New DataSet
        dsSchema = LookupCustomerSchema(objDBsetting, intAccountTypePK)
        Dim newRow As DataRow = dsSchema.Tables(0).NewRow()
        OneCustomerFrom = New XtraFrmCustomer
        OneCustomerFrom.StartPosition = FormStartPosition.CenterScreen
        OneCustomerFrom.OriginalDs = dsSchema
        OneCustomerFrom.FocusedRow = newRow
        OneCustomerFrom.TableMode = SysTableMode.Normal
        OneCustomerFrom.ShowDialog()
        OneCustomerFrom.Dispose()
        OneCustomerFrom = Nothing
        dsSchema.Dispose()
        dsSchema = Nothing
        Call PopulateCustomerLookup(objDBsetting, intAccountTypePK, glkCustomer, m_blnIncludeInactive, True)
        Call PopulateCustomerLookup(objDBsetting, intAccountTypePK, glkSearchCustomer, m_blnIncludeInactive, True)
    End Sub

    ''' <summary>
    ''' Opens the layout control's customization form so the user can rearrange the form's layout
    ''' items.
    ''' </summary>
    Private Sub cmdShowCustForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowCustForm.Click
        lycMain.ShowCustomizationForm()
    End Sub

    ''' <summary>
    ''' Passes the real sender on, so GetSalesReceivePayDetail can tell that a button click started
    ''' the search and show the no-records message.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Call GetSalesReceivePayDetail(sender)
    End Sub
    ''' <summary>
    ''' SelectedRow must hold ReceivePayNo, RevTxnNo and SONO. CInt on RevTxnNo throws if that value
    ''' is DBNull or not numeric. The same criteria object, with type gc_NormalTxnCode, is used for
    ''' all three fetches: master, detail and attachments.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        Dim strReceivePayNo As String
        Dim intRevTxnNo As Int32
        Dim strSONO As String
        Dim CriteriaMaster As clsNewSalesReceivePayment.GetTxnCriteria
        Dim dsMaster As DataSet
        Dim dsDetail As DataSet
        Dim dsAttachment As DataSet
        Dim SalesHdrClass As clsNewSalesReceivePayment
        strReceivePayNo = SelectedRow("ReceivePayNo").ToString
        intRevTxnNo = CInt(SelectedRow("RevTxnNo"))
        strSONO = SelectedRow("SONO").ToString

        CriteriaMaster = New clsNewSalesReceivePayment.GetTxnCriteria
        With CriteriaMaster
            .intRevTxnNo = intRevTxnNo
            .strReceivePayNo = strReceivePayNo
            .strSONO = strSONO
            .strType = gc_NormalTxnCode
        End With
        'load up Master and Detail 
        SalesHdrClass = New clsNewSalesReceivePayment(objDBsetting)
        ' The current-transaction fields are updated only when a master row exists. m_strRevision
        ' is read from txtRevision after PopulateTxnMasterData has filled it, so these two steps
        ' must keep this order.
        dsMaster = SalesHdrClass.GetTransactionMaster(CriteriaMaster)
        If Not dsMaster Is Nothing AndAlso dsMaster.Tables.Count > 0 AndAlso dsMaster.Tables(0).Rows.Count > 0 Then
            PopulateTxnMasterData(dsMaster)
            m_strReceivePayNo = strReceivePayNo
            m_intRevTxnNo = intRevTxnNo
            m_strRevision = txtRevision.Text.Trim
        End If
        ' The detail rows are numbered before they are bound, so the grid shows the numbering. If
        ' no detail rows come back, PopulateTxnDetailData is not called and the grid keeps
        ' whatever it showed before.
        dsDetail = SalesHdrClass.GetTransactionDetail(CriteriaMaster)
        If Not dsDetail Is Nothing AndAlso dsDetail.Tables.Count > 0 AndAlso dsDetail.Tables(0).Rows.Count > 0 Then
            Call GiveNumberToEachMasterRow(dsDetail, m_strDtlOrdListOrder)
            PopulateTxnDetailData(dsDetail)
        End If
        ' With attachments, the form table is replaced by a copy. Without them, only the rows of
        ' the existing table are cleared and its columns stay. A further copy is handed to the
        ' binding, so the hyperlink editor never shares a table with m_dsSalesRecPayTxnAttLinks.
        dsAttachment = SalesHdrClass.GetTransactionAttachment(CriteriaMaster)
        If Not dsAttachment Is Nothing AndAlso dsAttachment.Tables.Count > 0 AndAlso dsAttachment.Tables(0).Rows.Count > 0 Then
            m_dsSalesRecPayTxnAttLinks = dsAttachment.Tables(0).Copy
        Else
            m_dsSalesRecPayTxnAttLinks.Rows.Clear()
        End If
        Call BindAttLinksBindingSource(HyperLinkEditAttachment, m_dsSalesRecPayTxnAttLinks.Copy)
        SalesHdrClass = Nothing
        Me.glkCustomer.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the form's detail dataset with a copy of the first fetched table and renames it
    ''' gc_TableSalesReceivePayDetail, the name the view lookup below relies on. AcceptChanges marks
    ''' every row Unchanged, so later change tracking counts only edits made after loading.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        m_dsSalesReceivePayDetail.Tables.Clear()
        m_dsSalesReceivePayDetail.Tables.Add(dsDetail.Tables(0).Copy)
        m_dsSalesReceivePayDetail.Tables(0).TableName = gc_TableSalesReceivePayDetail
        m_dsSalesReceivePayDetail.AcceptChanges()
        Dim dblOverAllTotal As Double

        Dim dvm As New DataViewManager(m_dsSalesReceivePayDetail)
        Dim dv As DataView = dvm.CreateDataView(m_dsSalesReceivePayDetail.Tables(gc_TableSalesReceivePayDetail))
        ' The data source is cleared before the new view is assigned, so the grid rebinds.
        ' ForceInitialize builds the grid columns at once, so AddFormatToGridColumn finds them
        ' when it runs next.
        Me.gc.DataSource = Nothing
        gc.DataSource = dv
        Me.gc.ForceInitialize()

        AddFormatToGridColumn()

        dblOverAllTotal = 0
    End Sub
    ''' <summary>
    ''' Only the first row of the first master table is used. TxnID is the only column checked for
    ''' existence. Every other column is read by name, so a missing column makes the indexer throw.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        m_dsSalesReceivePayMaster.Tables.Clear()
        m_dsSalesReceivePayMaster.Tables.Add(dsMaster.Tables(0).Copy)
        If m_dsSalesReceivePayMaster.Tables.Count > 0 AndAlso m_dsSalesReceivePayMaster.Tables(0).Rows.Count > 0 Then
            Dim MasterRow As DataRow
            MasterRow = m_dsSalesReceivePayMaster.Tables(0).Rows(0)
            If m_dsSalesReceivePayMaster.Tables(0).Columns.Contains("TxnID") Then
                If MasterRow("TxnID").ToString <> String.Empty Then
                    Me.txtTxnNo.Text = MasterRow("TxnID").ToString()
                Else
                    Me.txtTxnNo.Text = String.Empty
                End If
            End If
            ' The emptiness test here does not trim, but the assigned value is trimmed. So a
            ' CustomerFK of "  " passes the test and sets EditValue to an empty string. Lookups
            ' are set to Nothing first and then to String.Empty to clear them.
            If MasterRow("CustomerFK").ToString <> String.Empty Then
                Me.glkCustomer.EditValue = MasterRow("CustomerFK").ToString.Trim
            Else
                Me.glkCustomer.EditValue = Nothing
                Me.glkCustomer.EditValue = String.Empty
            End If

            If MasterRow("AttentionToFK").ToString.Trim <> String.Empty Then
                Me.cboAttentionTo.EditValue = MasterRow("AttentionToFK").ToString.Trim
            Else
                Me.cboAttentionTo.EditValue = String.Empty
            End If

            If MasterRow("FaxNo").ToString.Trim <> String.Empty Then
                txtFaxNo.Text = MasterRow("FaxNo").ToString.Trim
            Else
                txtFaxNo.Text = String.Empty
            End If

            If MasterRow("TelNo").ToString.Trim <> String.Empty Then
                txtCustTelNo.Text = MasterRow("TelNo").ToString.Trim
            Else
                txtCustTelNo.Text = String.Empty
            End If

            If MasterRow("BillTo").ToString.Trim <> String.Empty Then
                Me.MemoBillTo.Text = MasterRow("BillTo").ToString.Trim
            Else
                Me.MemoBillTo.Text = String.Empty
            End If

            If MasterRow("PayTypeFK").ToString.Trim <> String.Empty Then
                Me.glkPayType.EditValue = MasterRow("PayTypeFK").ToString.Trim
            Else
                Me.glkPayType.EditValue = Nothing
                Me.glkPayType.EditValue = String.Empty
            End If

            If MasterRow("BankFK").ToString.Trim <> String.Empty Then
                Me.glkBankName.EditValue = MasterRow("BankFK").ToString.Trim
            Else
                Me.glkBankName.EditValue = Nothing
                Me.glkBankName.EditValue = String.Empty
            End If

            ' The date editor changes only when the value parses as a date. A blank or non-date
            ' value leaves the editor's previous date in place, which may belong to an earlier
            ' transaction.
            If MasterRow("TxnDate").ToString.Trim <> String.Empty Then
                If IsDate(MasterRow("TxnDate")) Then
                    Me.dtTxnDate.EditValue = Date.Parse(MasterRow("TxnDate").ToString)
                End If
            End If

            If MasterRow("ChqRefNo").ToString.Trim <> String.Empty Then
                Me.txtCheqRefNo.Text = MasterRow("ChqRefNo").ToString.Trim
            Else
                Me.txtCheqRefNo.Text = String.Empty
            End If

            If MasterRow("Status").ToString.Trim <> String.Empty Then
                Me.txtStatus.Text = MasterRow("Status").ToString.Trim
            Else
                txtStatus.Text = String.Empty
            End If

            If MasterRow("Revision").ToString.Trim <> String.Empty Then
                Me.txtRevision.Text = MasterRow("Revision").ToString.Trim
            Else
                Me.txtRevision.Text = String.Empty
            End If

            If MasterRow("LessCreditSB").ToString.Trim <> String.Empty Then
                Me.txtLessCredit.Text = MasterRow("LessCreditSB").ToString.Trim
            Else
                Me.txtLessCredit.Text = String.Empty
            End If

            If MasterRow("NetAmount").ToString.Trim <> String.Empty Then
                Me.txtNetAmount.Text = MasterRow("NetAmount").ToString.Trim
            Else
                txtNetAmount.Text = String.Empty
            End If

            If MasterRow("DueAmount").ToString.Trim <> String.Empty Then
                Me.txtDueAmt.Text = MasterRow("DueAmount").ToString.Trim
            Else
                Me.txtDueAmt.Text = String.Empty
            End If


            ' ReserveCol1 to ReserveCol8 are copied raw, without trimming. DBNull.ToString gives
            ' an empty string, so null values clear these boxes.
            Me.txtReserveCol1.Text = MasterRow("ReserveCol1").ToString
            Me.txtReserveCol2.Text = MasterRow("ReserveCol2").ToString
            Me.txtReserveCol3.Text = MasterRow("ReserveCol3").ToString
            Me.txtReserveCol4.Text = MasterRow("ReserveCol4").ToString
            Me.txtReserveCol5.Text = MasterRow("ReserveCol5").ToString
            Me.txtReserveCol6.Text = MasterRow("ReserveCol6").ToString
            Me.txtReserveCol7.Text = MasterRow("ReserveCol7").ToString
            Me.txtReserveCol8.Text = MasterRow("ReserveCol8").ToString


            ' ReserveCol9 and ReserveCol10 follow the TxnDate rule: a date editor is set only when
            ' the value parses, and otherwise keeps its earlier value.
            If MasterRow("ReserveCol9").ToString.Trim <> String.Empty Then
                If IsDate(MasterRow("ReserveCol9")) Then
                    Me.dtpReserveCol9.EditValue = Date.Parse(MasterRow("ReserveCol9").ToString)
                End If
            End If

            If MasterRow("ReserveCol10").ToString.Trim <> String.Empty Then
                If IsDate(MasterRow("ReserveCol10")) Then
                    Me.dtpReserveCol10.EditValue = Date.Parse(MasterRow("ReserveCol10").ToString)
                End If
            End If


            ' ReserveCol11 to ReserveCol14 go to spin editors only when IsNumeric accepts the
            ' text. Common.GetDouble does the conversion. A non-numeric or blank value leaves the
            ' spinner unchanged.
            If MasterRow("ReserveCol11").ToString.Trim <> String.Empty Then
                If IsNumeric(MasterRow("ReserveCol11").ToString) Then
                    Me.spnReserveCol11.EditValue = Common.GetDouble(MasterRow("ReserveCol11").ToString)
                End If
            End If

            If MasterRow("ReserveCol12").ToString.Trim <> String.Empty Then
                If IsNumeric(MasterRow("ReserveCol12").ToString) Then
                    Me.spnReserveCol12.EditValue = Common.GetDouble(MasterRow("ReserveCol12").ToString)
                End If
            End If

            If MasterRow("ReserveCol13").ToString.Trim <> String.Empty Then
                If IsNumeric(MasterRow("ReserveCol13").ToString) Then
                    Me.spnReserveCol13.EditValue = Common.GetDouble(MasterRow("ReserveCol13").ToString)
                End If
            End If

            If MasterRow("ReserveCol14").ToString.Trim <> String.Empty Then
                If IsNumeric(MasterRow("ReserveCol14").ToString) Then
                    Me.spnReserveCol14.EditValue = Common.GetDouble(MasterRow("ReserveCol14").ToString)
                End If
            End If

            If MasterRow("ReserveCol15").ToString.Trim <> String.Empty Then
                Me.MemoReserveCol15.EditValue = MasterRow("ReserveCol15").ToString.Trim
            Else
                Me.MemoReserveCol15.EditValue = String.Empty
            End If

            If MasterRow("Remark").ToString.Trim <> String.Empty Then
                Me.MemoRemark.Text = MasterRow("Remark").ToString.Trim
            Else
                Me.MemoRemark.Text = String.Empty
            End If

            MasterRow = Nothing
            ' EnableControl runs last and receives the status text just loaded, so any enabling
            ' based on status sees this transaction's Status.
            Call EnableControl(txtStatus.Text)
        End If
    End Sub

    ''' <summary>
    ''' Only gc_NormalTxnCode rebuilds the status list: a blank entry followed by the normal,
    ''' fully-paid and cancelled statuses. The blank entry is selected, so the search that follows
    ''' filters on no status. Any other SearchType leaves the list unchanged but still runs the
    ''' search.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)

        Select Case SearchType
            Case gc_NormalTxnCode
                cbStatus.Properties.Items.Clear()
                cbStatus.Properties.Items.Add(String.Empty)
                cbStatus.Properties.Items.Add(gs_STATUS_NORMAL)
                cbStatus.Properties.Items.Add(gs_STATUS_FULLY_PAID)
                cbStatus.Properties.Items.Add(gs_STATUS_CANCELLED)
                cbStatus.SelectedIndex = 0
        End Select
        ' Me is the form, not a SimpleButton, so this search never shows the no-records message
        ' box.
        Call btnSearch_Click(Me, Nothing)
    End Sub
    ''' <summary>
    ''' Builds search criteria from the search editors, where Nothing or blank values become
    ''' String.Empty, and adds the extra filters from m_SearchCriteria when it exists.
    ''' </summary>
    Protected Sub GetSalesReceivePayDetail(ByVal Sender As System.Object)
        Dim criteria As New clsNewSalesReceivePayment.SearchSalesReceivePaymentCriteria
        Dim objBL As clsNewSalesReceivePayment
        Dim ds As DataSet
        Dim dv As DataView

        ' Non-blank editor values are passed untrimmed. A customer value of " C01" keeps its
        ' leading space, while "   " becomes String.Empty.
        If Not Me.glkPayNo.EditValue Is Nothing Then
            If Not Me.glkPayNo.EditValue.ToString.Trim = String.Empty Then
                criteria.strReceivePayNo = Me.glkPayNo.EditValue.ToString
            Else
                criteria.strReceivePayNo = String.Empty
            End If
        Else
            criteria.strReceivePayNo = String.Empty
        End If
        If Not Me.glkCust.EditValue Is Nothing Then
            If Not Me.glkCust.EditValue.ToString.Trim = String.Empty Then
                criteria.strCustomer = Me.glkCust.EditValue.ToString
            Else
                criteria.strCustomer = String.Empty
            End If
        Else
            criteria.strCustomer = String.Empty
        End If


        If Not Me.cbStatus.EditValue Is Nothing Then
            If Not Me.cbStatus.EditValue.ToString.Trim = String.Empty Then
                criteria.strStatus = Me.cbStatus.EditValue.ToString
            Else
                criteria.strStatus = String.Empty
            End If
        Else
            criteria.strStatus = String.Empty
        End If
        ' These extra filters apply only after m_SearchCriteria has been set. Until then the
        ' criteria carry only pay number, customer and status.
        If Not m_SearchCriteria Is Nothing Then
            criteria.CustomerName = Common.GetString(m_SearchCriteria.CustomerName)
            criteria.CreatorUser = Common.GetString(m_SearchCriteria.CreatorUser)
            criteria.ModUser = Common.GetString(m_SearchCriteria.ModifiedUser)
            criteria.SalesPerson = Common.GetString(m_SearchCriteria.SalesPerson)
            criteria.TxnDateFrom = m_SearchCriteria.TxnFromDate
            criteria.TxnDateTo = m_SearchCriteria.TxnToDate
        End If

        objBL = New clsNewSalesReceivePayment(objDBsetting)
        ds = objBL.GetSalesReceivePaymentDetail(intAccountTypePK, criteria)
        If Not ds Is Nothing Then
            ' The result is used only when the returned dataset contains the list table. Otherwise
            ' m_dsSalesReceivePay and gvSearch keep their previous contents.
            If ds.Tables.Contains(gc_TableSalesRecevePayList) Then
                m_dsSalesReceivePay.Tables.Clear()
                m_dsSalesReceivePay.Tables.Add(ds.Tables(gc_TableSalesRecevePayList).Copy)
                Dim dvm As New DataViewManager(m_dsSalesReceivePay)
                dv = dvm.CreateDataView(m_dsSalesReceivePay.Tables(gc_TableSalesRecevePayList))
                Me.gcSearch.DataSource = Nothing
                Me.gcSearch.DataSource = dv
                ' The "_No." width is set before the user's saved layout is applied. The "Doc.
                ' Type" caption for PayTypeFK is set after it.
                Me.gvSearch.Columns("_No.").Width = 50
                DevExpressMisc.ApplyLayout(gvSearch, SysTableMode.Normal, CurrUser.UserID, intAccountTypePK)
                Me.gvSearch.Columns("PayTypeFK").Caption = "Doc. Type"
                ' The empty-result message appears only when a button started the search and the
                ' view has zero rows. A search fired from FillStatusAccordingToSearch passes the
                ' form as sender, so it stays silent.
                If TypeOf Sender Is SimpleButton Then
                    If gvSearch.RowCount = 0 Then
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            End If
        End If
        objBL = Nothing

        ' These column settings run whether or not new results were bound, so they act on the
        ' columns the views already have. GridViewTxnList is sorted ascending on ReceivePayNo.
        Me.gvSearch.Columns.Item("ExcelChkBox").Visible = False
        Me.gvSearch.Columns.Item("Status").OptionsColumn.ShowInCustomizationForm = False
        Me.GridViewTxnList.Columns("ReceivePayNo").SortIndex = 0
        Me.GridViewTxnList.Columns("ReceivePayNo").SortOrder = ColumnSortOrder.Ascending

    End Sub

    ''' <summary>
    ''' Opens the common search on the customer code field. Only a successful search that returns
    ''' exactly one code is applied. Zero or several codes change nothing. The lookup is set first,
    ''' and then GetSelectedCustomerInfo loads that customer's details.
    ''' </summary>
    Private Sub cmdCustomerFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click
        Dim result As SearchRecordResult
        result = XtraFrmCommonSearch.SearchRecordResults(colCustCode.FieldName, gs_CUSTOMERCODE, False)
        If result.bStatus Then
            If result.arrCode.Count = 1 Then
                Me.glkCustomer.EditValue = result.arrCode.Item(0).ToString
                Call GetSelectedCustomerInfo(result.arrCode.Item(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Voiding is done entirely by VoidTxn. This handler only forwards the click.
    ''' </summary>
    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        Call VoidTxn()
    End Sub

End Class

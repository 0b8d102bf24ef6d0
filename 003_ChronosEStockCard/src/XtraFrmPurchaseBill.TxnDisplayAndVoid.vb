' Loads a purchase bill picked from the transaction list into the form, searches the bill list,
' and voids the loaded bill. GetTxnMasterRow takes a list row, fetches master, detail and
' attachment data through clsPurchaseBill, and hands each DataSet to the Populate methods, which
' copy it into form-level DataSets and editors. m_TxnNo, m_RevTxnNo and m_RevisionNo are set only
' when master rows come back, and VoidTxn later reads m_TxnNo and m_RevTxnNo.
' GetPurchaseBillDetail builds search criteria from the search controls and m_FormInformation,
' then binds the result to the list grid.
#Region "Import Namespace"
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports System.Text
#End Region

Partial Public Class XtraFrmPurchaseBill
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Protected Method"

#Region "Display Data"
    ''' <summary>
    ''' Reads TXN_NO and REV_TXN_NO from the chosen list row. REV_TXN_NO is converted implicitly to
    ''' Integer, so a DBNull there throws before any fetch runs. The same criteria object drives all
    ''' three fetches below.
    ''' </summary>
    Protected Sub GetTxnMasterRow(ByVal SelectedRow As DataRow)
        Dim TxnNo As String = SelectedRow(clsPurchaseBill.PurchaseBillMaster.TXN_NO).ToString()
        Dim RevTxnNo As Integer = SelectedRow(clsPurchaseBill.PurchaseBillMaster.REV_TXN_NO)
        Dim Criteria As New clsPurchaseBill.GetTxnCriteria

        Criteria.intRevTxnNo = RevTxnNo
        Criteria.strBillNo = TxnNo
        Criteria.strType = Common.TXN_SCREEN_TYPE.BILL

        Dim objTxn As New clsPurchaseBill(DBServer)
        Dim dsTxn As DataSet = objTxn.GetTransactionMaster(Criteria)

        ' If no master rows return, the editors and the m_TxnNo, m_RevTxnNo and m_RevisionNo
        ' fields keep the values from the previous load. VoidTxn would then still act on that
        ' earlier bill.
        If Not dsTxn Is Nothing Then
            If dsTxn.Tables.Count > 0 Then
                If dsTxn.Tables(0).Rows.Count > 0 Then
                    Call PopulateTxnMasterData(dsTxn)
                    m_TxnNo = TxnNo
                    m_RevTxnNo = RevTxnNo
                    ' Read only after PopulateTxnMasterData has filled txtRevision, so this line
                    ' must stay after that call.
                    m_RevisionNo = txtRevision.Text.Trim()
                End If
            End If
        End If

        ' Fetched whether or not the master fetch found rows. When it returns no rows, the detail
        ' grid keeps whatever it showed before.
        Dim dsDetail As DataSet = objTxn.GetTransactionDetail(Criteria)
        If Not dsDetail Is Nothing Then
            If dsDetail.Tables.Count > 0 Then
                If dsDetail.Tables(0).Rows.Count > 0 Then
                    ' Runs on dsDetail before PopulateTxnDetailData copies its first table, so any
                    ' change it makes to dsDetail carries into the grid.
                    GiveNumberToEachMasterRow(dsDetail, m_dtDetailItemTemplate)
                    Call PopulateTxnDetailData(dsDetail)
                End If
            End If
        End If

        Dim dsAttacment As DataSet = objTxn.GetTransactionAttachment(Criteria)
        ' With no attachment rows, the stored table is emptied instead of replaced. This keeps the
        ' previous bill's attachments from showing; the icon loader gets its own copy rather than
        ' m_dtAttachment itself.
        If Not dsAttacment Is Nothing AndAlso dsAttacment.Tables.Count > 0 AndAlso dsAttacment.Tables(0).Rows.Count > 0 Then
            m_dtAttachment = dsAttacment.Tables(0).Copy()
        Else
            m_dtAttachment.Rows.Clear()
        End If
        Call LoadAttachmentIcons(HyperLinkEditAttachment, m_dtAttachment.Copy())

        Call PopulateConvertToInfo()
        objTxn = Nothing
        glkSupplier.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the detail table with a copy of the fetched one. The rename lets the lookup by
    ''' PurchaseBillDetail.TABLE below find it. AcceptChanges marks every row Unchanged, so later
    ''' grid edits count as changes against the loaded state.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        m_dsPurchaseBillDetail.Tables.Clear()
        m_dsPurchaseBillDetail.Tables.Add(dsDetail.Tables(0).Copy())
        m_dsPurchaseBillDetail.Tables(0).TableName = clsPurchaseBill.PurchaseBillDetail.TABLE
        m_dsPurchaseBillDetail.AcceptChanges()

        Dim dvPurchaseBillDetail As DataView
        Dim dvmView As DataViewManager = New DataViewManager(m_dsPurchaseBillDetail)
        dvPurchaseBillDetail = dvmView.CreateDataView(m_dsPurchaseBillDetail.Tables(clsPurchaseBill.PurchaseBillDetail.TABLE))

        ' Clearing DataSource first makes the grid rebind even when the view is equivalent.
        ' ForceInitialize builds the columns before AddFormatToGridColumn formats them and
        ' CalculateNetAmount totals the rows.
        gc.DataSource = Nothing
        gc.DataSource = dvPurchaseBillDetail
        gc.ForceInitialize()
        Call AddFormatToGridColumn()
        Call CalculateNetAmount()
    End Sub

    ''' <summary>
    ''' Only row 0 of the first table is shown. The copy kept in m_dsPurchaseBillMaster is what
    ''' HyperLinkAddMoreInfo_Click later passes on and may replace.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        m_dsPurchaseBillMaster.Tables.Clear()
        m_dsPurchaseBillMaster.Tables.Add(dsMaster.Tables(0).Copy())

        If m_dsPurchaseBillMaster.Tables.Count > 0 Then
            If m_dsPurchaseBillMaster.Tables(0).Rows.Count > 0 Then
                Dim drRow As DataRow = m_dsPurchaseBillMaster.Tables(0).Rows(0)

                ' Only TXN_NO is checked with Columns.Contains. Every other column is read
                ' directly, so a result missing any of them throws ArgumentException.
                If m_dsPurchaseBillMaster.Tables(0).Columns.Contains(clsPurchaseBill.PurchaseBillMaster.TXN_NO) Then
                    If drRow(clsPurchaseBill.PurchaseBillMaster.TXN_NO).ToString() <> String.Empty Then
                        txtTxnNo.Text = drRow(clsPurchaseBill.PurchaseBillMaster.TXN_NO).ToString()
                    Else
                        txtTxnNo.Text = String.Empty
                    End If
                End If

                ' A DBNull field gives an empty string from ToString, so null values take the Else
                ' branch here and in the checks that follow.
                If drRow(clsPurchaseBill.PurchaseBillMaster.CUSTOMER_CODE).ToString() <> String.Empty Then
                    glkSupplier.EditValue = drRow(clsPurchaseBill.PurchaseBillMaster.CUSTOMER_CODE).ToString().Trim()
                Else
                    glkSupplier.EditValue = Nothing
                    glkSupplier.EditValue = String.Empty
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.ATTN_MOBILE_NO).ToString().Trim() <> String.Empty Then
                    cboAttentionTo.EditValue = drRow(clsPurchaseBill.PurchaseBillMaster.ATTN_MOBILE_NO).ToString().Trim()
                Else
                    cboAttentionTo.EditValue = String.Empty
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.MOBILE_NO).ToString().Trim() <> String.Empty Then
                    txtFaxNo.Text = drRow(clsPurchaseBill.PurchaseBillMaster.MOBILE_NO).ToString().Trim()
                Else
                    txtFaxNo.Text = String.Empty
                End If

                txtCreatedBy.EditValue = Common.GetString(drRow(clsPurchaseBill.PurchaseBillMaster.CREATED_BY))

                If drRow(clsPurchaseBill.PurchaseBillMaster.PHONE_NO).ToString().Trim() <> String.Empty Then
                    txtSuppTelNo.Text = drRow(clsPurchaseBill.PurchaseBillMaster.PHONE_NO).ToString().Trim()
                Else
                    txtSuppTelNo.Text = String.Empty
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.ADDRESS).ToString().Trim() <> String.Empty Then
                    MemoAddress.Text = drRow(clsPurchaseBill.PurchaseBillMaster.ADDRESS).ToString().Trim()
                Else
                    MemoAddress.Text = String.Empty
                End If

                glkCurrency.EditValue = Common.GetString(drRow(clsPurchaseBill.PurchaseBillMaster.CURRENCY_SYMBOL))

                ' The date is set only when the value parses. Otherwise dtTxnDate keeps its
                ' previous value rather than being cleared; the dtpReserveCol9 and dtpReserveCol10
                ' blocks behave the same way.
                If drRow(clsPurchaseBill.PurchaseBillMaster.TXN_DATE).ToString().Trim() <> String.Empty Then
                    If IsDate(drRow(clsPurchaseBill.PurchaseBillMaster.TXN_DATE)) Then
                        dtTxnDate.EditValue = DateTime.Parse(drRow(clsPurchaseBill.PurchaseBillMaster.TXN_DATE).ToString())
                    End If
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.STATUS).ToString().Trim() <> String.Empty Then
                    txtStatus.Text = drRow(clsPurchaseBill.PurchaseBillMaster.STATUS).ToString().Trim()
                Else
                    txtStatus.Text = String.Empty
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.REVISION).ToString().Trim() <> String.Empty Then
                    txtRevision.Text = drRow(clsPurchaseBill.PurchaseBillMaster.REVISION).ToString().Trim()
                Else
                    txtRevision.Text = String.Empty
                End If

                ' The raw field is converted implicitly to Boolean, so a non-empty value that
                ' cannot convert throws here.
                If drRow(clsPurchaseBill.PurchaseBillMaster.SHIPPING).ToString().Trim() <> String.Empty Then
                    ChkShipSameBill.Checked = drRow(clsPurchaseBill.PurchaseBillMaster.SHIPPING)
                Else
                    ChkShipSameBill.Checked = False
                End If

                ' Amounts are shown as the text Common.GetString returns, with no numeric
                ' formatting applied here.
                txtPaidAmount.Text = Common.GetString(drRow(clsPurchaseBill.PurchaseBillMaster.PAY_AMT))
                TxtBalance.Text = Common.GetString(drRow(clsPurchaseBill.PurchaseBillMaster.BALANCE))
                txtBillAmount.Text = Common.GetString(drRow(clsPurchaseBill.PurchaseBillMaster.BILL_AMT))

                txtReserveCol1.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_1).ToString()
                txtReserveCol2.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_2).ToString()
                txtReserveCol3.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_3).ToString()
                txtReserveCol4.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_4).ToString()
                txtReserveCol5.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_5).ToString()
                txtReserveCol6.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_6).ToString()
                txtReserveCol7.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_7).ToString()
                txtReserveCol8.Text = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_8).ToString()

                If drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_9).ToString().Trim() <> String.Empty Then
                    If IsDate(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_9)) Then
                        dtpReserveCol9.EditValue = DateTime.Parse(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_9).ToString())
                    End If
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_10).ToString().Trim() <> String.Empty Then
                    If IsDate(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_10)) Then
                        dtpReserveCol10.EditValue = DateTime.Parse(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_10).ToString())
                    End If
                End If

                ' spnReserveCol11 is set only for numeric text. Otherwise it keeps its previous
                ' value.
                If drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString().Trim() <> String.Empty Then
                    If IsNumeric(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString()) Then
                        spnReserveCol11.EditValue = Common.GetDouble(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString())
                    End If
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString().Trim() <> String.Empty Then
                    If IsNumeric(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString()) Then
                        spnReserveCol11.EditValue = Common.GetDouble(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString())
                    End If
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString().Trim() <> String.Empty Then
                    If IsNumeric(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString()) Then
                        spnReserveCol11.EditValue = Common.GetDouble(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString())
                    End If
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString().Trim() <> String.Empty Then
                    If IsNumeric(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString()) Then
                        spnReserveCol11.EditValue = Common.GetDouble(drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_11).ToString())
                    End If
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_15).ToString().Trim() <> String.Empty Then
                    MemoReserveCol15.EditValue = drRow(clsPurchaseBill.PurchaseBillMaster.RESERVE_COL_15).ToString().Trim()
                Else
                    MemoReserveCol15.EditValue = String.Empty
                End If

                If drRow(clsPurchaseBill.PurchaseBillMaster.TXN_REMARKS).ToString().Trim() <> String.Empty Then
                    MemoRemark.Text = drRow(clsPurchaseBill.PurchaseBillMaster.TXN_REMARKS).ToString().Trim()
                Else
                    MemoRemark.Text = String.Empty
                End If

                drRow = Nothing
                ' Runs last so that control enabling follows the status just loaded into
                ' txtStatus.
                EnableControl(txtStatus.Text)
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Only the PurchaseBillMaster.TABLE case rebuilds the status list. The leading empty item,
    ''' selected by index 0, makes GetPurchaseBillDetail send an empty status. Any other SearchType
    ''' leaves the list as it was but still triggers the search.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case clsPurchaseBill.PurchaseBillMaster.TABLE
                cboStatus.Properties.Items.Clear()

                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(clsPurchaseBill.PurchaseBillStatus.OnHold)
                cboStatus.Properties.Items.Add(clsPurchaseBill.PurchaseBillStatus.Pending)
                cboStatus.Properties.Items.Add(clsPurchaseBill.PurchaseBillStatus.Completed)

                cboStatus.SelectedIndex = 0
        End Select

        ' Calls the search button handler directly with Me as sender and no event arguments.
        Call btnSearchSuppBill_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Each blank or Nothing search control becomes String.Empty in the criteria. Sender only
    ''' decides whether an empty result is reported to the user.
    ''' </summary>
    Protected Sub GetPurchaseBillDetail(ByVal Sender As Object)
        Dim SearchConditions As New clsPurchaseBill.SearchPurchaseBillCriteria()

        If (glkBillNo.EditValue) IsNot Nothing AndAlso glkBillNo.EditValue.ToString().Trim() <> String.Empty Then
            SearchConditions.strBillNo = glkBillNo.EditValue.ToString()
        Else
            SearchConditions.strBillNo = String.Empty
        End If

        If (glkSearchSupplier.EditValue) IsNot Nothing AndAlso glkSearchSupplier.EditValue.ToString().Trim() <> String.Empty Then
            SearchConditions.strSupplier = glkSearchSupplier.EditValue.ToString()
        Else
            SearchConditions.strSupplier = String.Empty
        End If

        If (cboStatus.EditValue) IsNot Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            SearchConditions.strStatus = cboStatus.EditValue.ToString()
        Else
            SearchConditions.strStatus = String.Empty
        End If

        ' Supplier name, user and date-range filters apply only when m_FormInformation is set.
        ' Otherwise those criteria keep their defaults from SearchPurchaseBillCriteria.
        If m_FormInformation IsNot Nothing Then
            SearchConditions.SupplierName = Common.GetString(m_FormInformation.SupplierName)
            SearchConditions.CreatorUser = Common.GetString(m_FormInformation.CreatorUser)
            SearchConditions.ModUser = Common.GetString(m_FormInformation.ModifiedUser)
            SearchConditions.TxnDateFrom = m_FormInformation.TxnFromDate
            SearchConditions.TxnDateTo = m_FormInformation.TxnToDate
        End If

        Dim objPurchaseBill As New clsPurchaseBill(DBServer)

        ' A non-blank m_BillNoInfo overrides whatever status was chosen in cboStatus and limits
        ' the search to Completed bills.
        If m_BillNoInfo IsNot Nothing AndAlso m_BillNoInfo.Trim() <> String.Empty Then
            SearchConditions.strStatus = clsPurchaseBill.PurchaseBillStatus.Completed
        End If

        Dim ds As DataSet = objPurchaseBill.GetPurchaseBillDetail(COMPANY_CODE, SearchConditions)

        ' If the result lacks the master table, the list grid keeps its previous data. The column
        ' hiding at the end of this method still runs, so it depends on the grid already having a
        ' REV_TXN_NO column.
        If (Not ds Is Nothing) AndAlso ds.Tables.Contains(clsPurchaseBill.PurchaseBillMaster.TABLE) Then
            m_dsPurchaseBillList.Tables.Clear()
            m_dsPurchaseBillList.Tables.Add(ds.Tables(clsPurchaseBill.PurchaseBillMaster.TABLE).Copy())

            Dim dvSearch As DataView
            Dim dvmView As DataViewManager = New DataViewManager(m_dsPurchaseBillList)
            dvSearch = dvmView.CreateDataView(m_dsPurchaseBillList.Tables(clsPurchaseBill.PurchaseBillMaster.TABLE))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvSearch
            ' The ascending TXN_DATE sort is set before the user's saved layout for this stock
            ' card and company is restored.
            GridViewTxnList.Columns(clsPurchaseBill.PurchaseBillMaster.TXN_DATE).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            Call RestoreOriginalLayout(GridViewTxnList, clsPurchaseBill.StockCardName.PurchaseBill, CurrentUser.UserID, COMPANY_CODE)

            ' Set after the layout restore, so this caption replaces any caption the restored
            ' layout gave that column.
            GridViewTxnList.Columns(clsPurchaseBill.PurchaseBillMaster.GRID_COLUMN_CAPTION).Caption = clsPurchaseBill.PurchaseBillMaster.TXN_NO

            ' Only a SimpleButton sender gets the information message for zero rows. Calls made
            ' with any other sender stay silent.
            If TypeOf Sender Is SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        objPurchaseBill = Nothing

        ' Hides REV_TXN_NO and keeps it out of the column chooser so users cannot show it.
        ' GetTxnMasterRow still reads it from the selected row.
        GridViewTxnList.Columns(clsPurchaseBill.PurchaseBillMaster.REV_TXN_NO).Visible = False
        GridViewTxnList.Columns(clsPurchaseBill.PurchaseBillMaster.REV_TXN_NO).OptionsColumn.ShowInCustomizationForm = False
    End Sub
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Opens the common search over the supplier table. A result applies only when the search
    ''' succeeds with exactly one code. A cancelled search or a multiple selection leaves the
    ''' supplier unchanged.
    ''' </summary>
    Private Sub cmdSupplierFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSupplierFil.Click
        Dim searchResult As SearchRecordResult

        searchResult = XtraFrmCommonSearch.SearchRecordResults(Common.TABLE.msSupplier, clsPurchaseBill.PurchaseBillMaster.CUSTOMER_CODE, False)

        If searchResult.bStatus AndAlso searchResult.arrCode.Count = 1 Then
            glkSupplier.EditValue = searchResult.arrCode(0).ToString()
            Call GetSelectedSuppllierInfo(searchResult.arrCode(0).ToString())
        End If
    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        ' Passes the current master DataSet and status to the more-info dialog. A non-empty result
        ' replaces m_dsPurchaseBillMaster with a copy of its first table, and only the ship
        ' checkbox is refreshed from it. A DBNull SHIPPING value unchecks the box, and an empty
        ' result keeps the existing master data.
        Dim objResultTable As DataSet = XtraFrmCustAddMoreInfo.AddMoreInfo(m_dsPurchaseBillMaster, txtStatus.Text)
        If Not objResultTable Is Nothing Then
            If objResultTable.Tables.Count > 0 AndAlso objResultTable.Tables(0).Rows.Count > 0 Then
                m_dsPurchaseBillMaster.Tables.Clear()
                m_dsPurchaseBillMaster.Tables.Add(objResultTable.Tables(0).Copy)
                If Not Convert.IsDBNull(m_dsPurchaseBillMaster.Tables(0).Rows(0)(clsPurchaseBill.PurchaseBillMaster.SHIPPING)) Then
                    If Convert.ToBoolean(m_dsPurchaseBillMaster.Tables(0).Rows(0)(clsPurchaseBill.PurchaseBillMaster.SHIPPING)) Then
                        ChkShipSameBill.CheckState = CheckState.Checked
                    Else
                        ChkShipSameBill.CheckState = CheckState.Unchecked
                    End If
                Else
                    ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            End If
        End If
    End Sub

    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        Call VoidTxn()
    End Sub

    ''' <summary>
    ''' The confirmation defaults to Button2, which is No for a YesNo box. An m_RevTxnNo of -1 makes
    ''' the method return without any message after confirmation. The void type is
    ''' PurchaseBillMaster.TABLE, the same value FillStatusAccordingToSearch matches on.
    ''' </summary>
    Protected Sub VoidTxn()
        If XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_VOID_QUES, My.Resources.Resources.Msg_Title_QUES, System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        If m_RevTxnNo <> -1 Then
            Dim VoidInfo As New VoidInfo()
            VoidInfo.strTxnNo = m_TxnNo
            VoidInfo.intRevTxnNo = m_RevTxnNo
            VoidInfo.strType = clsPurchaseBill.PurchaseBillMaster.TABLE

            Dim objPurchaseBill As New clsPurchaseBill(DBServer)
            ' On success, the status shows Void, controls are re-enabled for that status, and the
            ' list is updated. On failure, txtStatus and the controls are left unchanged.
            If objPurchaseBill.VoidTxn(VoidInfo) Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_VOID_OKAY, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtStatus.Text = clsPurchaseBill.PurchaseBillStatus.Void
                EnableControl(txtStatus.Text)
                Call UpdateBackTOLHSList()
            Else
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_VOID_FAILED, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region

End Class

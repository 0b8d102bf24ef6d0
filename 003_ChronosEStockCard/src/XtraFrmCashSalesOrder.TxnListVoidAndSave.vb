' Handles the cash sales transaction list, customer extras, voiding, duplicating, saving and input
' checks for the cash sales order form. GetCashSalesDetails builds search criteria from the cash
' number, customer and status editors, plus the advanced search when one exists. It copies the
' returned master table into m_dsCashSalesOrderMasterDetail and binds a view of that copy to the
' list grid. m_strTxnNo and m_iRevTxnNo identify the loaded transaction, and voiding and
' duplicating do nothing while m_iRevTxnNo is -1. Saving writes the two customer statement entries
' only after IsSavedCashSalesOrder returns True, and VerifyInput returns -1 at the first failed
' check or 0 when all checks pass.
Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository

Partial Public Class XtraFrmCashSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Customer info for the order; HyperLinkAddMoreInfo hands it to the extra info dialog and
    ''' replaces its table with whatever the dialog returns.
    ''' </summary>
    Dim m_dsCustomerInfo As New DataSet
    ''' <summary>
    ''' Holds only the latest copied search table, because each search clears Tables before adding,
    ''' so Tables(0) is that master table; cmdDup_Click uses it as the schema for a new row.
    ''' </summary>
    Dim m_dsCashSalesOrderMasterDetail As New DataSet
    ''' <summary>
    ''' Revision of the loaded transaction; -1 means none is loaded, and then VoidTxn and
    ''' cmdDup_Click skip their work.
    ''' </summary>
    Dim m_iRevTxnNo As Integer = -1
    ''' <summary>
    ''' Transaction number of the loaded order; cmdDup_Click compares its trimmed value with TXN_NEW
    ''' to refuse duplicating an unsaved order.
    ''' </summary>
    Dim m_strTxnNo As String = String.Empty
    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow when duplicating, to number the detail rows.
    ''' </summary>
    Dim m_iLastLinkNo As Integer

    Protected Sub GetCashSalesDetails(ByVal sender As Object)
        Dim Criteria As New clsNewCashSalesOrder.SearchCashSalesOrderCriteria
        Dim searchcashsales As clsNewCashSalesOrder
        Dim ds As DataSet

        ' A null, empty or blank editor value becomes an empty criterion; a non-blank value is
        ' passed as it is, without trimming, and the same rule holds for customer and status
        ' below.
        If Not glkCashNo.EditValue Is Nothing AndAlso glkCashNo.EditValue.ToString.Trim <> String.Empty Then
            Criteria.strCashNo = glkCashNo.EditValue.ToString
        Else
            Criteria.strCashNo = String.Empty
        End If
        If Not glkSearchCustomer.EditValue Is Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            Criteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            Criteria.strCustomer = String.Empty
        End If

        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            Criteria.strStatus = cboStatus.EditValue.ToString
        Else
            Criteria.strStatus = String.Empty
        End If
        ' The advanced fields are set only when an advanced search exists; otherwise they keep the
        ' criteria object's defaults.
        If Not m_searchAdvance Is Nothing Then
            Criteria.CustomerName = Common.GetString(m_searchAdvance.CustomerName)
            Criteria.CreatorUser = Common.GetString(m_searchAdvance.CreatorUser)
            Criteria.ModUser = Common.GetString(m_searchAdvance.ModifiedUser)
            Criteria.SalesPerson = Common.GetString(m_searchAdvance.SalesPerson)
            Criteria.TxnDateFrom = m_searchAdvance.TxnFromDate
            Criteria.TxnDateTo = m_searchAdvance.TxnToDate
        End If
        searchcashsales = New clsNewCashSalesOrder(gSQLServerConn)
        ds = searchcashsales.GetCashSalesOrderDetail(gLanguage, Criteria)

        ' When the query returns nothing or lacks the master table, the current dataset and grid
        ' binding stay as they were, yet the column settings at the end of this method still run
        ' against that grid.
        If Not ds Is Nothing AndAlso ds.Tables.Contains(TABLE_MASTER_SEARCH_NAME) Then
            ' Clearing first is needed because a DataSet refuses a second table with the same
            ' name; Copy gives the form its own table, independent of the returned dataset.
            m_dsCashSalesOrderMasterDetail.Tables.Clear()
            m_dsCashSalesOrderMasterDetail.Tables.Add(ds.Tables(TABLE_MASTER_SEARCH_NAME).Copy)

            Dim dvmaster As DataView
            Dim dvmgr_master As DataViewManager


            dvmgr_master = New DataViewManager(m_dsCashSalesOrderMasterDetail)
            dvmaster = dvmgr_master.CreateDataView(m_dsCashSalesOrderMasterDetail.Tables(TABLE_MASTER_SEARCH_NAME))

            ' Setting the source to Nothing first makes the grid drop the old view before binding
            ' the new one.
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvmaster

            'handle column
            Init_Grid_TxnList(GridViewTxnList, TABLE_MASTER_SEARCH_NAME, gUser.UserID, gLanguage)

            ' This runs after Init_Grid_TxnList, so it overrides whatever caption that call gave
            ' the date column.
            GridViewTxnList.Columns(MASTER_SEARCH_COL_TXNDATE).Caption = Nothing

            'Show not found record msg
            If TypeOf sender Is SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                ' Only a search started from a button reports an empty result; a refresh started
                ' from code, where sender is not a SimpleButton, stays silent.
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        searchcashsales = Nothing

        ' Transaction number is hidden, the revision column is kept out of the customization form,
        ' and the list is sorted by transaction date, newest first.
        Me.GridViewTxnList.Columns(MASTER_SEARCH_COL_TXNNO).Visible = False
        Me.GridViewTxnList.Columns(MASTER_SEARCH_COL_REVTXNNO).OptionsColumn.ShowInCustomizationForm = False
        Me.GridViewTxnList.Columns(MASTER_SEARCH_COL_TXNDATE).SortIndex = 0
        Me.GridViewTxnList.Columns(MASTER_SEARCH_COL_TXNDATE).SortOrder = DevExpress.Data.ColumnSortOrder.Descending
    End Sub

    ''' <summary>
    ''' Only CASHSALES rebuilds the status list; the blank first entry is selected, and
    ''' GetCashSalesDetails turns a blank status into no status filter.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case CASHSALES
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(CASHSALES_STATUS_INPROGRESS)
                cboStatus.Properties.Items.Add(CASHSALES_STATUS_COMPLETED)
                cboStatus.Properties.Items.Add(CASHSALES_STATUS_CANCELLED)
                cboStatus.SelectedIndex = 0
        End Select
        ' Retrieval runs for every search type, including types that leave the status list
        ' untouched.
        cmdRetrieve_Click(Me, Nothing)
    End Sub

    Private Sub cmdCustomerFilter_Click(ByVal c As Object, ByVal e As EventArgs) Handles cmdCustomerFilter.Click
        Dim searchResult As SearchRecordResult

        ' The customer is applied only when the search succeeds with exactly one code; a cancel or
        ' a multiple selection leaves the current customer as it was.
        searchResult = XtraFrmCommonSearch.SearchRecordResults(view_VwCustomerInfoForDropDown, TABLE_BDL_CUSTOMERINFO, False)
        If searchResult.bStatus = True AndAlso searchResult.arrCode.Count = 1 Then
            glkCustomer.EditValue = searchResult.arrCode(0).ToString
            GetSelectedCustomerInfo(searchResult.arrCode(0).ToString)
        End If
    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(sender As Object, e As EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim ds As DataSet
        ' The dialog receives the current customer info and the order status; a null or empty
        ' result keeps the existing info.
        ds = XtraFrmCustAddMoreInfo.AddMoreInfo(m_dsCustomerInfo, txtStatus.Text)

        'Refresh control data
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            ' The result's first table becomes the only table, and the next lines look it up by
            ' TABLE_BDL_CUSTOMERINFO, so that table must carry this name.
            m_dsCustomerInfo.Tables.Clear()
            m_dsCustomerInfo.Tables.Add(ds.Tables(0).Copy)
            ' A DBNull ship-to-same-as-bill value is shown as unchecked, just like False.
            If Not Convert.IsDBNull(m_dsCustomerInfo.Tables(TABLE_BDL_CUSTOMERINFO).Rows(0).Item(TABLE_BDL_CUSTOMERINFO_COL_SHIPTO_SAME_BILLTO)) Then
                If Convert.ToBoolean(m_dsCustomerInfo.Tables(TABLE_BDL_CUSTOMERINFO).Rows(0).Item(TABLE_BDL_CUSTOMERINFO_COL_SHIPTO_SAME_BILLTO)) Then
                    ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub cmdVoid_Click(ByVal c As Object, ByVal e As EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    Protected Sub VoidTxn()
        Dim ans As DialogResult

        Dim lCashSalesOrder As clsNewCashSalesOrder
        Dim voidcashsalesorder As VoidInfo


        ' The second button, No, is the default, so pressing Enter does not void the order.
        ans = XtraMessageBox.Show(LookAndFeel, MsgText(20508), My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If ans = DialogResult.No Then Exit Sub

        ' With no revision loaded the method returns silently, without any message.
        If m_iRevTxnNo <> -1 Then
            voidcashsalesorder = New VoidInfo
            voidcashsalesorder.strTxnNo = m_strTxnNo
            voidcashsalesorder.intRevTxnNo = m_iRevTxnNo
            voidcashsalesorder.strType = CASHSALES

            lCashSalesOrder = New clsNewCashSalesOrder(gSQLServerConn)
            ' On success the status becomes cancelled, the controls are set for that status and
            ' the list is refreshed; on failure only the message is shown and nothing on the form
            ' changes.
            If lCashSalesOrder.VoidTxn(voidcashsalesorder) = True Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtStatus.Text = CASHSALES_STATUS_CANCELLED
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        Exit Sub
    End Sub

    Private Sub cmdDup_Click(ByVal c As Object, ByVal e As EventArgs) Handles cmdDup.Click
        Dim drNewRow As DataRow

        ' A new or unloaded transaction is not duplicated.
        If m_strTxnNo.Trim <> TXN_NEW AndAlso m_iRevTxnNo <> -1 Then
            ' The new row takes the schema of the search table, and only the source transaction
            ' number and revision are filled before GetTxnMasterRow gets the row.
            drNewRow = m_dsCashSalesOrderMasterDetail.Tables(0).NewRow
            drNewRow.Item(TABLE_SALES_CASH_SALES_ORDER_COL_TXNNO) = m_strTxnNo ' Copy from 
            drNewRow.Item(TABLE_SALES_CASH_SALES_ORDER_COL_REVTXNNO) = m_iRevTxnNo ' Copy from
            GetTxnMasterRow(drNewRow, True)

            GiveNumberToEachMasterRow(m_dsCashSalesOrderDetail, m_iLastLinkNo)

            drNewRow = Nothing

            ' After copying, defaults are reset and the controls are enabled for an empty status.
            InitDefaultValue()
            EnableControl(String.Empty)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal c As Object, ByVal e As EventArgs) Handles cmdSave.Click
        ' Both statement entries are written only after IsSavedCashSalesOrder succeeds.
        If Not IsSavedCashSalesOrder(False) Then Exit Sub
        ' Statement entries are added only when the status text equals completed; another status
        ' saves with no statement entry.
        If txtStatus.Text = CASHSALES_STATUS_COMPLETED Then
            'I Need to add Cash sales to customer statement if complted 
            SalesComm.AddCustomerStatement(gSQLServerConn.DBConnection, Common.GetString(glkCustomer.EditValue), Common.GetDouble(txtNetAmount.EditValue), 0, 0, txtTxnNo.Text, CASHSALES, True, False)
            ' The same net amount goes into the first amount position under CASHSALES and into the
            ' second under PAYSLIP; for a net of 150 the calls pass (150, 0, 0) and (0, 150, 0).
            SalesComm.AddCustomerStatement(gSQLServerConn.DBConnection, Common.GetString(glkCustomer.EditValue), 0, Common.GetDouble(txtNetAmount.EditValue), 0, txtTxnNo.Text, PAYSLIP, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: currency, payment term, at least one detail row, each row's
    ''' fields, net amount, duplicate summary and stock; the first failure shows its message, moves
    ''' focus and returns -1.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim intRet As Integer = 0

        If glkCurrency.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CURRENCY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCurrency.Focus()
            Return -1
        End If


        If glkPaymentTerm.EditValue Is Nothing OrElse glkPaymentTerm.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        If gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkItem.Focus()
            Return -1
        End If

        ' Each row is checked fully before the next, so a failure in one row stops the checks
        ' before any later row; each check that passes clears that column's error mark.
        For idx As Integer = 0 To gv.RowCount - 1
            ' A cell counts as missing when its value's ToString is empty.
            If gv.GetRowCellValue(idx, TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMCODE).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = idx
                gv.SelectRow(idx)
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMCODE), My.Resources.msg_ENTER_ITEM_CODE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMCODE), Nothing)
            End If

            If gv.GetRowCellValue(idx, TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTALQTY).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = idx
                gv.SelectRow(idx)
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTALQTY), My.Resources.Msg_ENTER_REQUIRED_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTALQTY), Nothing)
            End If

            If gv.GetRowCellValue(idx, TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUOM).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = idx
                gv.SelectRow(idx)
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUOM), My.Resources.Msg_UOM_NOT_FOUND, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUOM), Nothing)
            End If

            ' A blank price has no clearing branch here; the price column's error is cleared only
            ' after the negative check below passes.
            If gv.GetRowCellValue(idx, TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUNITPRICE).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_UNIT_PRICE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = idx
                gv.SelectRow(idx)
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUNITPRICE), My.Resources.Msg_ENTER_UNIT_PRICE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            End If

            ' Zero passes and only negatives fail: a price of 0 is accepted and -5 is rejected.
            If Common.GetDouble(gv.GetRowCellValue(idx, TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUNITPRICE)) < 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = idx
                gv.SelectRow(idx)
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUNITPRICE), My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUNITPRICE), Nothing)
            End If

            If gv.GetRowCellValue(idx, TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTAL).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = idx
                gv.SelectRow(idx)
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTAL), My.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTAL), Nothing)
            End If
        Next


        If gv.RowCount > 0 AndAlso txtNetAmount.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_CAL_NET_AMOUNT_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNetAmount.Focus()
            Return -1
        End If


        ' The detail table is summarized with item code, location, batch, serial and UOM as keys
        ' and the line quantity as the summed column; any status but Summarize_Ok ends with the
        ' duplicate message.
        If SummarizeDataTable(m_dsCashSalesOrderDetail.Tables(0), New String() {TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMCODE, TABLE_SALES_PAYSLIP_DETAIL_COL_LOCATION, TABLE_SALES_PAYSLIP_DETAIL_COL_BATCHNUMBER, TABLE_SALES_PAYSLIP_DETAIL_COL_SERIALNUMBER, TABLE_SALES_PAYSLIP_DETAIL_COL_ITEMUOM}, New String() {TABLE_SALES_PAYSLIP_DETAIL_COL_LINETOTALQTY, ""}, Nothing) <> Summarize_Status.Summarize_Ok Then
            XtraMessageBox.Show("Error, duplicate")
            Return -1
        End If

        'to refresh grid for current qty
        gv.RefreshData()

        ' The stock check comes last, after the grid refresh, so it sees the current quantities; a
        ' False result returns -1.
        If CheckIsEnoughStockToRetrieve() = False Then
            Return -1
        End If

        Return intRet

    End Function
End Class

' Loads sales-order or sales-picking lines matching the filter controls into the transaction list
' grid, and loads the clicked row in a way that depends on the chosen search mode. It also handles
' the customer lookup, the extra customer info and the ship-to-same-as-bill-to flag, voiding the
' open packing transaction, input checks before saving, and revision lookup. dsTxnItem holds the
' one table behind the list grid and is rebuilt on each search. dsCustomerInfo holds a one-row
' customer table that the info dialog replaces and the check box edits. m_strTxnNo and
' m_intRevision identify the open transaction for the void and revision calls.
Option Explicit On

Imports eStockCard.clsCommonScreen
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports Chronos.Common.clsCommon
Imports Chronos.Common.ClsControl
Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI

Partial Public Class XtraFrmPackList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only row 0 of table 0 is ever read or written here, through its ShipToSameAsBillTo,
    ''' ShipToAddress and BillingAddress columns.
    ''' </summary>
    Private dsCustomerInfo As New DataSet
    ''' <summary>
    ''' Emptied and refilled on every successful search, so the list grid is always bound to exactly
    ''' one table.
    ''' </summary>
    Private dsTxnItem As DataSet
    ''' <summary>
    ''' Number of the open packing transaction; it is sent with both the void request and the
    ''' revision lookup.
    ''' </summary>
    Private m_strTxnNo As String
    ''' <summary>
    ''' Extra advanced-search fields; when this is Nothing, only the filter controls narrow the
    ''' search.
    ''' </summary>
    Private m_searchCriteria As clsResultAdvancedSearchSales

    ''' <summary>
    ''' Sender matters only for the empty-result message: it appears only when a SimpleButton
    ''' started the search, so searches started from code stay silent.
    ''' </summary>
    Protected Sub GetSalesDetails(ByVal Sender As Object)

        Dim sic As New clsNewSalesOrder.SearchSalesOrderCriteria

        ' Blank or whitespace-only values become String.Empty rather than Nothing, so the criteria
        ' always carry a string; for example "  " trims to empty and is sent as String.Empty.
        If glkPackListNo.EditValue IsNot Nothing AndAlso glkPackListNo.EditValue.ToString().Trim() <> String.Empty Then
            sic.strPackListNo = glkPackListNo.EditValue.ToString()
        Else
            sic.strPackListNo = String.Empty
        End If

        ' Unlike the other filters, the SO number is trimmed before use and is left unset when
        ' blank, while GetSalesPickings sets String.Empty in that case.
        If txtSearchSoNo.Text.Trim() <> String.Empty Then
            sic.strSoNo = txtSearchSoNo.Text.Trim()
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
            sic.strCustomer = glkSearchCustomer.EditValue.ToString()
        Else
            sic.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            sic.strStatus = cboStatus.EditValue.ToString()
        Else
            sic.strStatus = String.Empty
        End If

        ' Text fields go through Common.GetString, while the two dates are copied as they are.
        If m_searchCriteria IsNot Nothing Then
            sic.CustomerName = Common.GetString(m_searchCriteria.CustomerName)
            sic.CreatorUser = Common.GetString(m_searchCriteria.CreatorUser)
            sic.ModUser = Common.GetString(m_searchCriteria.ModifiedUser)
            sic.SalesPerson = Common.GetString(m_searchCriteria.SalesPerson)
            sic.TxnDateFrom = m_searchCriteria.TxnFromDate
            sic.TxnDateTo = m_searchCriteria.TxnToDate
        End If

        Dim clsSales As New clsNewSalesOrder(gConnection)
        Dim ds = clsSales.GetSalesOrderDetailByPacking(gCompanyID, sic)

        ' When the result lacks this table, the grid is not rebound and keeps showing the earlier
        ' rows.
        If ds IsNot Nothing AndAlso ds.Tables.Contains(DataConst.TABLE_TXN_ITEM_DETAIL) Then


            ' Clearing first matters because Tables.Add throws when a table of the same name is
            ' already present. Copy is needed because a DataTable can belong to only one DataSet.
            dsTxnItem.Tables.Clear()
            dsTxnItem.Tables.Add(ds.Tables(DataConst.TABLE_TXN_ITEM_DETAIL_BATCH).Copy)

            Dim dvm = New DataViewManager(dsTxnItem)
            Dim dvTxn = dvm.CreateDataView(dsTxnItem.Tables(DataConst.TABLE_TXN_ITEM_DETAIL_BATCH))

            ' DataSource is reset to Nothing before the new view is assigned, so the grid lets go
            ' of the old binding before taking the new one.
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvTxn

            ' Colour and caption are set only after binding, when the bound columns exist.
            SetColumnColor(GridViewTxnList, DataConst.COL_COLOR_COMPANY_LOCATION_ID, gCurrentUser.UserID, gCompanyID)
            GridViewTxnList.Columns(DataConst.COL_COMPANY_LOCATION_NAME).Caption = _
                PROCESS_Location_To


            ' With no rows after a button-started search, the user is told nothing matched.
            If TypeOf Sender Is SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        clsSales = Nothing

        ' These lines run whether or not the query returned data. The parent item code column is
        ' hidden both in the grid and in its column customization form.
        GridViewTxnList.Columns(DataConst.COL_FATHER_ITEM_CODE).Visible = False
        GridViewTxnList.Columns(DataConst.COL_FATHER_ITEM_CODE).OptionsColumn.ShowInCustomizationForm = False


        ' SortIndex 0 makes transaction date the first sort key, with the newest rows first.
        GridViewTxnList.Columns(DataConst.COL_TXN_DATE).SortIndex = 0
        GridViewTxnList.Columns(DataConst.COL_TXN_DATE).SortOrder = DevExpress.Data.ColumnSortOrder.Descending


    End Sub

    ''' <summary>
    ''' Works like GetSalesDetails but with picking criteria and the picking query; it checks for
    ''' the master table before binding, yet still copies the batch detail table.
    ''' </summary>
    Protected Sub GetSalesPickings(ByVal sender As Object)
        Dim sic As New clsNewSalesPicking.SearchSalesPickingCriteria

        If glkPackListNo.EditValue IsNot Nothing AndAlso glkPackListNo.EditValue.ToString().Trim() <> String.Empty Then
            sic.strPackListNo = glkPackListNo.EditValue.ToString()
        Else
            sic.strPackListNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim() <> String.Empty Then
            sic.strSoNo = txtSearchSoNo.Text.Trim()
        Else
            sic.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
            sic.strCustomer = glkSearchCustomer.EditValue.ToString()
        Else
            sic.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            sic.strStatus = cboStatus.EditValue.ToString()
        Else
            sic.strStatus = String.Empty
        End If

        If m_searchCriteria IsNot Nothing Then
            sic.CustomerName = Common.GetString(m_searchCriteria.CustomerName)
            sic.CreatorUser = Common.GetString(m_searchCriteria.CreatorUser)
            sic.ModUser = Common.GetString(m_searchCriteria.ModifiedUser)
            sic.SalesPerson = Common.GetString(m_searchCriteria.SalesPerson)
            sic.TxnDateFrom = m_searchCriteria.TxnFromDate
            sic.TxnDateTo = m_searchCriteria.TxnToDate
        End If

        Dim clsSales As New clsNewSalesPicking(gConnection)
        Dim ds = clsSales.GetSalesPickingDetailByPackList(gCompanyID, sic)

        If ds IsNot Nothing AndAlso ds.Tables.Contains(DataConst.TABLE_TXN_MST) Then


            dsTxnItem.Tables.Clear()
            dsTxnItem.Tables.Add(ds.Tables(DataConst.TABLE_TXN_ITEM_DETAIL_BATCH).Copy)

            Dim dvm = New DataViewManager(dsTxnItem)
            Dim dvTxn = dvm.CreateDataView(dsTxnItem.Tables(DataConst.TABLE_TXN_ITEM_DETAIL_BATCH))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvTxn


            ' The descending date order is set here and again at the end of the method, where
            ' SortIndex is also set.
            GridViewTxnList.Columns(DataConst.COL_TXN_DATE).SortOrder = DevExpress.Data.ColumnSortOrder.Descending
            SetColumnColor(GridViewTxnList, DataConst.COL_COLOR_COMPANY_LOCATION_ID, gCurrentUser.UserID, gCompanyID)
            GridViewTxnList.Columns(DataConst.COL_COMPANY_LOCATION_NAME).Caption = _
                PROCESS_Location_To


            If TypeOf sender Is SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If

        clsSales = Nothing

        GridViewTxnList.Columns(DataConst.COL_FATHER_ITEM_CODE).Visible = False
        GridViewTxnList.Columns(DataConst.COL_FATHER_ITEM_CODE).OptionsColumn.ShowInCustomizationForm = False


        GridViewTxnList.Columns(DataConst.COL_TXN_DATE).SortIndex = 0
        GridViewTxnList.Columns(DataConst.COL_TXN_DATE).SortOrder = DevExpress.Data.ColumnSortOrder.Descending

    End Sub

    ''' <summary>
    ''' A lookup result is applied only when exactly one customer is picked. A cancelled search or a
    ''' multiple selection leaves the customer unchanged.
    ''' </summary>
    Private Sub cmdCustomerFilter_Click(sender As Object, e As EventArgs) Handles cmdCustomerFilter.Click


        Dim result = XtraFrmCommonSearch.SearchRecordResults(Tables.TABLE_CUSTOMER, _
                                                 DataConst.COL_CUSTOMER_NAME, _
                                                 False)
        If result.bStatus AndAlso result.arrCode.Count = 1 Then
            glkCustomer.EditValue = result.arrCode.Item(0).ToString()
            GetSelectedCustomerInfo(result.arrCode.Item(0).ToString())
        End If

    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(sender As Object, e As EventArgs) Handles HyperLinkAddMoreInfo.Click

        ' The dialog gets the current customer info and status. Only a result holding a table with
        ' at least one row replaces the stored info.
        Dim dsAdditionalInfo As DataSet = _
            XtraFrmCustAddMoreInfo.AddMoreInfo(dsCustomerInfo, txtStatus.Text.Trim())

        If (dsAdditionalInfo IsNot Nothing) Then
            If (dsAdditionalInfo.Tables.Count > 0) Then
                If (dsAdditionalInfo.Tables(0).Rows.Count > 0) Then
                    dsCustomerInfo.Tables.Clear()
                    dsCustomerInfo.Tables.Add(dsAdditionalInfo.Tables(0).Copy)

                    ' DBNull counts as not same-as-bill-to. Changing CheckState here can raise
                    ' ChkShipSameBill_CheckStateChanged, which then writes into the row just
                    ' stored.
                    If Not Convert.IsDBNull(dsCustomerInfo.Tables(0).Rows(0)("ShipToSameAsBillTo")) Then
                        If Convert.ToBoolean(dsCustomerInfo.Tables(0).Rows(0)("ShipToSameAsBillTo")) Then
                            ChkShipSameBill.CheckState = CheckState.Checked
                        Else
                            ChkShipSameBill.CheckState = CheckState.Unchecked
                        End If
                    Else
                        ChkShipSameBill.CheckState = CheckState.Unchecked
                    End If

                End If
            End If
        End If

    End Sub

    Private Sub cmdVoid_Click(sender As Object, e As EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No (Button2). When m_intRevision is -1, nothing is voided and
    ''' no message appears.
    ''' </summary>
    Protected Sub VoidTxn()

        Dim result As DialogResult
        result = XtraMessageBox.Show(LookAndFeel, Msg_COM_VOID_CONFIRM, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)


        If result = DialogResult.No Then
            Exit Sub
        End If

        If Not (m_intRevision = -1) Then
            Dim txnVoidInfo As New VoidInfo
            txnVoidInfo.strTxnNo = m_strTxnNo
            txnVoidInfo.intRevTxnNo = m_intRevision
            txnVoidInfo.strType = TXNTYPE_ESTOCK_SALES_PACKING

            Dim clsSO As New clsNewSalesPack(gConnection)
            Dim txnCode As Boolean = clsSO.VoidTxn(txnVoidInfo)
            ' On success, the status becomes void, EnableControl is called with that status, and
            ' the list on the left is refreshed. On failure, only a message is shown and the form
            ' is left as it was.
            If txnCode Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtStatus.Text = TXNSTS_VOID
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()

            Else

                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

            End If

        End If

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If IsSavedSalesPacking() Then
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Returns 0 when every check passes and -1 at the first failure, after showing a message and
    ''' moving focus to the field at fault. Header fields are checked first, then each row of gv in
    ''' order.
    ''' </summary>
    Protected Function VerifyInput() As Integer

        Dim intRet As Integer = 0

        If glkCustomer.Text.Trim() = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Return -1
        End If

        If glkPaymentTerm.EditValue Is Nothing OrElse glkPaymentTerm.EditValue.ToString().Trim() = String.Empty Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkPaymentTerm.Focus()
            Return -1
        End If

        If gv.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkItem.Focus()
            Return -1
        End If

        ' In each row, every column check either marks that column with a critical error and
        ' returns, or clears that column's error. For example, if row 2 lacks a UOM, rows 0 and 1
        ' pass all four checks, row 2 passes the item and quantity checks, and -1 is returned
        ' before its location is checked.
        For i As Integer = 0 To gv.RowCount - 1

            If (gv.GetRowCellValue(i, DataConst.COL_STOCK_ITEM_ID)).ToString() = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(DataConst.COL_STOCK_ITEM_NAME), My.Resources.msg_ENTER_ITEM_CODE, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(DataConst.COL_STOCK_ITEM_NAME), Nothing)
            End If


            If (gv.GetRowCellValue(i, DataConst.COL_QTY)).ToString() = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(DataConst.COL_INPUT_QTY), My.Resources.Msg_ENTER_REQUIRED_QTY, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(DataConst.COL_INPUT_QTY), Nothing)
            End If


            If (gv.GetRowCellValue(i, DataConst.COL_UOM_CODE)).ToString() = String.Empty Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(DataConst.COL_ITEM_INPUT_UOM_NAME), My.Resources.Msg_UOM_NOT_FOUND, DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(DataConst.COL_ITEM_INPUT_UOM_NAME), Nothing)
            End If

            If (gv.GetRowCellValue(i, DataConst.COL_TXN_ITEM_LOC_CODE)).ToString() = String.Empty Then
                ' The location message is literal text, not a resource string like the others.
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, "Please Enter MRN Location.", My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(DataConst.COL_TXN_ITEM_LOC_CODE), "Please Enter MRN Location.", DevExpress.XtraEditors.DXErrorProvider.ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(DataConst.COL_TXN_ITEM_LOC_CODE), Nothing)
            End If

        Next

        Return intRet

    End Function

    Private Sub gcTxnList_MouseDown(sender As Object, e As MouseEventArgs) Handles gcTxnList.MouseDown


        ' CalcHitInfo turns the click point into a row handle. Negative handles, as for group rows
        ' or clicks off the rows, are ignored.
        Dim hi As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)
        If hi.RowHandle >= 0 Then
            Dim myRow As DataRow = Nothing
            myRow = GridViewTxnList.GetDataRow(hi.RowHandle)
            If Not myRow Is Nothing Then

                ' The search mode decides how the clicked row is loaded. A mode not listed here
                ' does nothing.
                Select Case cmbSearchBy.EditValue.ToString()
                    Case TXNTYPE_ESTOCK_PACKING
                        GetTxnMasterRow(myRow)
                    Case TXNTYPE_ESTOCK_CONVERT_SALES_PICKING_TO_PACKLIST

                        GetConvertSalesPickingToPackList(myRow)

                    Case TXNTYPE_ESTOCK_CONVERT_SALES_ORDER_TO_PACKLIST

                        GetConvertSalesOrderToPackList(myRow)

                End Select

            End If
        End If

    End Sub

    ''' <summary>
    ''' Checked copies the bill-to memo text into ShipToAddress and sets the flag. The indeterminate
    ''' state changes nothing.
    ''' </summary>
    Private Sub ChkShipSameBill_CheckStateChanged(sender As Object, e As EventArgs) Handles ChkShipSameBill.CheckStateChanged

        If ChkShipSameBill.CheckState = CheckState.Checked Then


            If dsCustomerInfo IsNot Nothing AndAlso dsCustomerInfo.Tables.Count > 0 AndAlso dsCustomerInfo.Tables(0).Rows.Count > 0 Then
                dsCustomerInfo.Tables(0).Rows(0)("ShipToAddress") = _
                MemoBillto.Text
                dsCustomerInfo.Tables(0).Rows(0)("ShipToSameAsBillTo") = True

            End If

        ElseIf ChkShipSameBill.CheckState = CheckState.Unchecked Then

            ' ShipToAddress is cleared only while BillingAddress still equals the memo text. For
            ' example, with BillingAddress "1 Main St" and memo "1 Main St" it is cleared, but
            ' once the memo reads "2 Main St" ShipToAddress is kept. The flag is set to False
            ' either way.
            If dsCustomerInfo IsNot Nothing AndAlso dsCustomerInfo.Tables.Count > 0 AndAlso dsCustomerInfo.Tables(0).Rows.Count > 0 Then
                'Bill To
                If dsCustomerInfo.Tables(0).Columns.Contains("BillingAddress") AndAlso
                    Common.GetString(dsCustomerInfo.Tables(0).Rows(0)("BillingAddress")).Equals(MemoBillto.Text) Then

                    dsCustomerInfo.Tables(0).Rows(0)("ShipToAddress") = _
                   String.Empty
                End If

                dsCustomerInfo.Tables(0).Rows(0)("ShipToSameAsBillTo") = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Sends the company, transaction number, typed revision and packing type, with intRevTxnNo set
    ''' to -1, to the revision viewer, and hands whatever it returns to GetRevision.
    ''' </summary>
    Private Sub txtRevision_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtRevision.ButtonClick
        Dim CheckRvInfo As New CheckRevisionInfo

        CheckRvInfo.intCompanyID = gCompanyID
        CheckRvInfo.intRevTxnNo = -1
        CheckRvInfo.strTxnNo = m_strTxnNo
        CheckRvInfo.strRevisionNo = txtRevision.Text.Trim()
        CheckRvInfo.strType = TXNTYPE_ESTOCK_SALES_PACKING

        Dim revInfo As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(CheckRvInfo)
        GetRevision(revInfo)

    End Sub


End Class

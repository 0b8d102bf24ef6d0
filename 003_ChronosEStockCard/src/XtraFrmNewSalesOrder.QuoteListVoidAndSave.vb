' Backs the transaction list beside the sales order editor: it searches quotations or orders,
' loads a clicked row, and handles void, duplicate, save and validation for the open document.
' FillStatusAccordingToSearch fills the status filter. GetQuoteDetails reads the search controls
' into criteria, copies the returned ENTITY table into m_dsTxnList and binds a view of it to
' gcTxnList. A click on that list loads the row by the mode in cmbSearchBy. Void and duplicate
' both use m_strTxnNo and m_intRevTxnNo to name the open document, and both do nothing while the
' revision is -1.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports System.Drawing
Imports DevExpress.Data

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declare"

    ''' <summary>
    ''' Extra customer details from the add-more-info dialog; its tables are replaced as a whole
    ''' only when the dialog returns at least one row.
    ''' </summary>
    Private m_dsAddMoreInfo As New DataSet


    ''' <summary>
    ''' Holds a copy of the last search result; cmdDup_Click also uses its first table as the schema
    ''' for a new row.
    ''' </summary>
    Private m_dsTxnList As New DataSet

    ''' <summary>
    ''' Revision of the open transaction; both VoidTxn and cmdDup_Click skip their work while this
    ''' is -1.
    ''' </summary>
    Private m_intRevTxnNo As Integer
    Private m_strTxnNo As String


    ''' <summary>
    ''' Passed to GiveNumberToEachMasterRow after a document is duplicated.
    ''' </summary>
    Private m_intMasterRowNo As Integer

#End Region


    ''' <summary>
    ''' "Quotation" offers one status. "Order" puts an empty entry first, and index 0 selects it, so
    ''' GetQuoteDetails gets an empty status. Any other value leaves the list as it was.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case "Quotation"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(IN_QUOTATION)
                cboStatus.SelectedIndex = 0
            Case "Order"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(Sales_Order_Status.Opened)
                cboStatus.Properties.Items.Add(Sales_Order_Status.ClosedFulfilled)
                cboStatus.Properties.Items.Add(Sales_Order_Status.ClosedCancelled)
                cboStatus.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' The "no records" message shows only when sender is a SimpleButton, so calls from code reload
    ''' the list without a prompt.
    ''' </summary>
    Protected Sub GetQuoteDetails(ByVal sender As Object)
        Dim objSalesOrder As clsSalesQuotation
        Dim dsReturn As DataSet

        Dim structQuoteCriteria As New clsSalesQuotation.SearchQuoteCriteria

        Dim dvQuote As DataView

        ' Each criterion becomes String.Empty when blank or whitespace. Only the quote number is
        ' stored trimmed; SO number, customer and status keep their untrimmed value.
        If glkSONo.EditValue IsNot Nothing AndAlso Not glkSONo.EditValue.ToString.Trim = String.Empty Then
            structQuoteCriteria.strSoNo = glkSONo.EditValue.ToString
        Else
            structQuoteCriteria.strSoNo = String.Empty
        End If

        If txtSearchQuoteNo.Text.Trim <> String.Empty Then
            structQuoteCriteria.strQuoteNo = txtSearchQuoteNo.Text.Trim
        Else
            structQuoteCriteria.strQuoteNo = String.Empty
        End If


        If glkSearchCustomer.EditValue IsNot Nothing AndAlso Not glkSearchCustomer.EditValue.ToString.Trim = String.Empty Then
            structQuoteCriteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            structQuoteCriteria.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso Not cboStatus.EditValue.ToString.Trim = String.Empty Then
            structQuoteCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            structQuoteCriteria.strStatus = String.Empty
        End If

        ' Advanced search fields are added only when an advanced search result exists; otherwise
        ' they keep the struct's defaults.
        If m_objAdvSearchResult IsNot Nothing Then
            structQuoteCriteria.CustomerName = GetString(m_objAdvSearchResult.CustomerName)
            structQuoteCriteria.CreatorUser = GetString(m_objAdvSearchResult.CreatorUser)
            structQuoteCriteria.ModUser = GetString(m_objAdvSearchResult.ModifiedUser)
            structQuoteCriteria.SalesPerson = GetString(m_objAdvSearchResult.SalesPerson)
            structQuoteCriteria.TxnDateFrom = m_objAdvSearchResult.TxnFromDate
            structQuoteCriteria.TxnDateTo = m_objAdvSearchResult.TxnToDate
        End If

        objSalesOrder = New clsSalesQuotation(g_SQLConString)
        dsReturn = objSalesOrder.GetQuoteDetail(g_LoginCounter, structQuoteCriteria)

        ' When no data set or no ENTITY table comes back, the grid keeps its previous rows and no
        ' message is shown.
        If dsReturn IsNot Nothing AndAlso dsReturn.Tables.Contains(ENTITY) Then

            ' The table is copied because a DataTable can belong to only one DataSet, and the
            ' original still belongs to dsReturn.
            m_dsTxnList.Tables.Clear()
            m_dsTxnList.Tables.Add(dsReturn.Tables(ENTITY).Copy)

            Dim txndatavmanager As New DataViewManager(m_dsTxnList)
            dvQuote = txndatavmanager.CreateDataView(m_dsTxnList.Tables(ENTITY))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvQuote


            ' The date sort is set before ApplyGridSetting, which may replace it. The caption is
            ' set afterwards, so it always reads "Date".
            GridViewTxnList.Columns(DISPLAY_TXN_DATE).SortOrder = ColumnSortOrder.Ascending

            ApplyGridSetting(GridViewTxnList, PRO_NEW_TRANSFER_ORDER, g_LoginInfo.UserID, g_LoginCounter)

            GridViewTxnList.Columns(DISPLAY_TXN_DATE).Caption = "Date"

            If TypeOf (sender) Is SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        End If
        objSalesOrder = Nothing
        ' Runs on every call, even when no data was bound. It hides the transaction number and
        ' keeps it out of the customization form, so the user cannot show it again.
        GridViewTxnList.Columns(TXN_NO).Visible = False
        GridViewTxnList.Columns(TXN_NO).OptionsColumn.ShowInCustomizationForm = False

    End Sub

    Private Sub cmdCustomerFilter_Click(ByVal c As Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click
        ' The customer is filled only when the search succeeds with exactly one code; a cancel or
        ' several codes changes nothing.
        Dim result As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults(ENTITY_CUSTOMER, ENTITY_CUSTOMER, False)
        If result.bStatus AndAlso result.arrCode.Count = 1 Then
            glkCustomer.EditValue = result.arrCode(0).ToString()
            GetSelectedCustomerInfo(result.arrCode(0).ToString())
        End If
    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim dsReturn As DataSet

        ' The dialog gets the current details and the document status, and returns a data set that
        ' may be Nothing or empty.
        dsReturn = XtraFrmCustAddMoreInfo.AddMoreInfo(m_dsAddMoreInfo, txtStatus.Text)

        If dsReturn IsNot Nothing Then
            If dsReturn.Tables.Count > 0 Then
                If dsReturn.Tables(0).Rows.Count > 0 Then
                    ' Old details are dropped only when the first returned table has rows. The
                    ' copy is then read by the TABLE_CustomerAddMoreInfo name, so the returned
                    ' table must carry that name.
                    m_dsAddMoreInfo.Tables.Clear()

                    m_dsAddMoreInfo.Tables.Add(dsReturn.Tables(0).Copy)

                    ' A DBNull ShipSameBill clears the check box, the same as False.
                    If Convert.IsDBNull(m_dsAddMoreInfo.Tables(TABLE_CustomerAddMoreInfo).Rows(0).Item("ShipSameBill")) = False Then
                        If Convert.ToBoolean(m_dsAddMoreInfo.Tables(TABLE_CustomerAddMoreInfo).Rows(0).Item("ShipSameBill")) = True Then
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

    Private Sub Void(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    ''' <summary>
    ''' Asks for confirmation first, with No as the default button. Only a successful void sets
    ''' VOID_STATUS, applies it through EnableControl and refreshes the left-hand list. A failure
    ''' only shows a message and leaves the form as it was.
    ''' </summary>
    Protected Sub VoidTxn()
        Dim objVoidInfo As VoidInfo
        Dim clsPDA As clsNewSalesOrder
        Dim bRes As Boolean

        If XtraMessageBox.Show(LookAndFeel, Msg_COM_VOID_TXN, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' After the user confirms, a revision of -1 ends the call silently with no message.
        If m_intRevTxnNo <> -1 Then
            objVoidInfo = New VoidInfo
            objVoidInfo.strTxnNo = m_strTxnNo
            objVoidInfo.intRevTxnNo = m_intRevTxnNo
            objVoidInfo.strType = SOD_NEW_SALES_ORDER

            clsPDA = New clsNewSalesOrder(g_SQLConString)
            bRes = clsPDA.VoidTxn(objVoidInfo)
            If bRes Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)

                txtStatus.Text = VOID_STATUS
                EnableControl(txtStatus.Text)

                UpdateBackTOLHSList()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub cmdDup_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdDup.Click
        ' Builds a detached row from m_dsTxnList's first table, setting only TXN_NO and
        ' REVISION_NO, and hands it to GetTxnMasterRow with True. This needs a search to have
        ' filled m_dsTxnList. The row is never added to the table.
        If m_strTxnNo.Trim <> NEW_DOCUMENT AndAlso m_intRevTxnNo <> -1 Then
            Dim dr As DataRow = m_dsTxnList.Tables(0).NewRow()
            dr.Item(TXN_NO) = m_strTxnNo
            dr.Item(REVISION_NO) = m_intRevTxnNo

            GetTxnMasterRow(dr, True)

            ' After the source document loads, master rows are renumbered, defaults are reset and
            ' controls are enabled as for a document with no status.
            GiveNumberToEachMasterRow(m_dsSalesOrderDetail, m_intMasterRowNo)

            dr = Nothing

            InitDefaultValue()
            EnableControl(String.Empty)
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Both branches restore the default cursor. The result of IsSavedSalesOrder changes only
        ' whether the early exit is taken.
        Me.Cursor = Cursors.WaitCursor

        If IsSavedSalesOrder() = True Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns 0 when every check passes. Otherwise it returns -1 at the first failure, after
    ''' showing a message and moving focus. Header checks come first: customer, currency, payment
    ''' term, then at least one detail row.
    ''' </summary>
    Protected Function VerifyInput() As Integer
        Dim intTag As Integer = 0

        If glkCustomer.Text.Trim = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_CUSTOMER, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            glkCustomer.Focus()
            Return -1
        End If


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

        Dim i As Integer
        ' Rows are checked in grid order for item, quantity, UOM, unit price and line total. A
        ' failing cell gets a critical column error, and a passing check clears the error on that
        ' column.
        For i = 0 To gv.RowCount - 1
            If gv.GetRowCellValue(i, ITEM_NO).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_ENTER_ITEM_CODE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(ITEM_CODE), My.Resources.msg_ENTER_ITEM_CODE, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(ITEM_CODE), Nothing)
            End If

            If gv.GetRowCellValue(i, QTY).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(QTY), My.Resources.Msg_ENTER_REQUIRED_QTY, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(QTY), Nothing)
            End If


            If gv.GetRowCellValue(i, UOM_NO).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_UOM_NOT_FOUND, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(UOM), My.Resources.Msg_UOM_NOT_FOUND, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(UOM), Nothing)
            End If

            ' An empty unit price does not clear an earlier column error; the sign check below
            ' clears it once the price is present.
            If gv.GetRowCellValue(i, UNIT_PRICE).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_ENTER_UNIT_PRICE, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(UNIT_PRICE), My.Resources.Msg_ENTER_UNIT_PRICE, ErrorType.Critical)
                gv.Focus()
                Return -1
            End If

            ' Zero passes and any negative value fails, so 0 is accepted while -0.01 is rejected.
            If GetDouble(gv.GetRowCellValue(i, UNIT_PRICE)) < 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(UNIT_PRICE), My.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(UNIT_PRICE), Nothing)
            End If

            If gv.GetRowCellValue(i, LINE_TOTAL_AMOUNT).ToString = String.Empty Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                gv.FocusedRowHandle = i
                gv.SelectRow(i)
                gv.SetColumnError(gv.Columns(LINE_TOTAL_AMOUNT), My.Resources.Msg_SO_CAL_LINE_TOTAL_FAILED, ErrorType.Critical)
                gv.Focus()
                Return -1
            Else
                gv.SetColumnError(gv.Columns(LINE_TOTAL_AMOUNT), Nothing)
            End If
        Next

        'validate net amount
        If gv.RowCount > 0 AndAlso txtNetAmount.Text.Trim = String.Empty Then
            ' Runs only after all rows have passed, when the net amount box is still empty.
            XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_SO_CAL_NET_AMOUNT_FAILED, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            txtNetAmount.Focus()
            Return -1
        End If

        'summarize line qty
        Dim strArrSearchFields() As String = {ITEM_NO, UOM_NO, DISPLAY_UNIT_PRICE_PER_UOM, LOCATION}
        ' SummarizeQty gets item, UOM, unit price per UOM and location as search fields, and
        ' signed quantity and document amount as sum fields. Any status other than Summarize_Ok
        ' stops validation.
        Dim strArrSumField() As String = {EXT_QTY_PER_UOM_SIGN, DOC_AMT}

        If SummarizeQty(m_dsSalesOrderDetail.Tables(0), strArrSearchFields, strArrSumField, Nothing) <> Summarize_Status.Summarize_Ok Then
            XtraMessageBox.Show("Failed to summarize Sales Order detail.")
            Return -1
        End If

        ' Refreshes the grid so it shows the detail table as SummarizeQty left it.
        gv.RefreshData()

        Return intTag
    End Function

    Private Sub gcTxnList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gcTxnList.MouseDown
        ' Only data rows load, because a negative handle (group row or empty area) is skipped. Any
        ' mouse button triggers this.
        Dim hiInfo As GridHitInfo = GridViewTxnList.CalcHitInfo(e.X, e.Y)

        If hiInfo.RowHandle >= 0 Then
            Dim dRow As DataRow = Nothing
            dRow = GridViewTxnList.GetDataRow(hiInfo.RowHandle)

            If dRow IsNot Nothing Then
                Me.Cursor = Cursors.WaitCursor

                ' PROMOTION_SO loads the order itself, and SQUOT_SO loads the quotation for
                ' conversion to an order. Any other search mode does nothing but flash the wait
                ' cursor.
                Select Case cmbSearchBy.EditValue.ToString
                    Case PROMOTION_SO
                        GetTxnMasterRow(dRow, False)
                    Case SQUOT_SO
                        GetConvertSalesQuotaToSalesOrder(dRow)
                End Select

                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub
End Class

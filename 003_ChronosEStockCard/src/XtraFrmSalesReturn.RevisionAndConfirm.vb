' Validates a sales return, loads or converts a transaction picked from the list, keeps the
' ship-to address in step with the bill-to checkbox, switches revisions, and confirms a submitted
' return. A click on the transaction list branches on the search-by combo: it either loads an
' existing return or converts a delivery order, picking, sales order or cash sale into a return.
' Confirming runs the transaction-limit check first, then checks that the revision is still open
' and calls the business class. On success it adds the refund to the customer statement, refreshes
' status and lists, and resets oConvertToInfo. The search-by value is shared state: it picks the
' conversion source, the FromType sent on confirm, and whether the SO number is treated as a sales
' order or a cash sale.
Imports DevExpress.XtraEditors

Imports Chronos.EStockCard.SalesDbObject
Imports System.Data.SqlClient

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The ship-to address lives in the first row of the first table, in the txnAddress and
    ''' txnChkShipSameBill columns; the checkbox handler writes there only when that row exists.
    ''' </summary>
    Private dsTxnAddress As DataSet
    ''' <summary>
    ''' Used only for its table schema: GetRevision builds a detached parameter row from table 0, so
    ''' that table must have txnNo and txnRevNo columns.
    ''' </summary>
    Private dsTxnMaster As DataSet

    ''' <summary>
    ''' Reset after a successful confirm so that a later conversion starts from this confirmed
    ''' return.
    ''' </summary>
    Private oConvertToInfo As SalesModuleConvertToInfo

    ' Return negative if fail.
    Protected Function VerifyInput() As Integer
        ' Checks run in a fixed order and stop at the first failure, focusing the offending
        ' control; 0 means every check passed.
        VerifyInput = 0

        ' highlight empty control. Use of sequence check. Highlight 1 by 1
        If Me.glkCustomer.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_ENTER_CUSTOMER, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkCustomer.Focus()
            Return -1
        End If

        If Me.glkCurrency.Text.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_ENTER_CURRENCY, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkCurrency.Focus()
            Return -1
        End If

        If Me.glkOperationTask.Text = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, Trim(My.Resources.Resources.Msg_ENTER & " " & My.Resources.Resources.Msg_COM_Label_OPERATION_TASK), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkOperationTask.Focus()
            Return -1
        End If

        ' The payment term is read from EditValue rather than Text, so a lookup with no selected
        ' value fails here.
        If glkPaymentTerm.EditValue Is Nothing OrElse glkPaymentTerm.EditValue.ToString.Trim = String.Empty Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_SO_ENTER_PAYMENT_TERM, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.glkPaymentTerm.Focus()
            Return -1
        End If

        ' Both grids are counted together, so one non-inventory line alone is enough; no control
        ' is focused on this error.
        If Me.gv.RowCount = 0 AndAlso Me.gvNonInventory.RowCount = 0 Then
            XtraMessageBox.Show(Me.LookAndFeel, Trim(My.Resources.Resources.Msg_COM_MIN & " 1 " & My.Resources.Resources.Msg_COM_ITEM), My.Resources.Resources.Msg_Title_Alert, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -1
        End If

        ' The refund check applies only when an SO number is present and a positive return amount
        ' is entered.
        If Me.txtSoNo.Text.Trim() <> String.Empty AndAlso GetDouble(txtReturnAmount.EditValue) > 0 Then
            Dim sSOType As String = String.Empty

            ' Every search-by value other than sales order counts as cash sales; searching by
            ' delivery order, for example, yields "CASH SALES".
            If GetString(cmbSearchBy.EditValue) <> SearchBy_SalesOrder Then
                sSOType = "CASH SALES"
            Else
                sSOType = "SALES ORDER"
            End If

            If clsNewSalesReturn.IsSalesReturnCanRefund(App.DB, txtSoNo.Text.Trim(), sSOType, App.CurrentCompanyID, True) = False Then
                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_MUST_GREATER_AMT_PREVIOUS, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.txtReturnAmount.Focus()
                Return -1
            End If
        End If


        ' Only rows whose ItemID is empty are examined; a row with an ItemID skips the item
        ' number, quantity and UOM checks.
        If Me.gv.RowCount > 0 Then
            For i As Integer = 0 To Me.gv.RowCount - 1
                If gv.GetRowCellValue(i, colGItemID).ToString = String.Empty Then
                    If gv.GetRowCellValue(i, colGItemNo).ToString = String.Empty Then
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_ENTER_SELECT_ITEMCODE, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.gv.FocusedRowHandle = i
                        Me.gv.SelectRow(i)
                        Me.gv.SetColumnError(Me.gv.Columns("ItemNo"), "Input Error", DXErrorProvider.ErrorType.Critical)
                        Me.gv.Focus()
                        Return -1
                    Else
                        ' A non-numeric return quantity skips this test; only a numeric value of 0
                        ' or less fails. For example, 0 or -2 is rejected, while blank text
                        ' passes.
                        If IsNumeric((gv.GetRowCellValue(i, colGReturnQty))) Then
                            If GetDouble(gv.GetRowCellValue(i, colGReturnQty)) <= 0 Then
                                XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                                Me.gv.FocusedRowHandle = i
                                Me.gv.SelectRow(i)
                                ' The error marker is placed by column position 12, so reordering
                                ' the grid's columns changes which column is flagged.
                                Me.gv.SetColumnError(Me.gv.Columns(12), My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, DXErrorProvider.ErrorType.Critical)
                                Me.gv.Focus()
                                Return -1
                            End If
                        End If
                        ' After a row passes, only the error on column 0 is cleared.
                        Me.gv.SetColumnError(Me.gv.Columns(0), Nothing)
                    End If

                    ' Still inside the empty-ItemID branch, so the UOM is required only for rows
                    ' that have no ItemID.
                    If gv.GetRowCellValue(i, colGUOM).ToString = String.Empty Then
                        XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_ENTER_UOM, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Me.gv.FocusedRowHandle = i
                        Me.gv.SelectRow(i)
                        Me.gv.SetColumnError(Me.gv.Columns("UOM"), "Input Error", DXErrorProvider.ErrorType.Critical)
                        Me.gv.Focus()
                        Return -1
                    Else
                        Me.gv.SetColumnError(Me.gv.Columns(3), Nothing)
                    End If
                End If
            Next
        End If

        If Me.gvNonInventory.RowCount > 0 Then
            For i As Integer = 0 To Me.gvNonInventory.RowCount - 1
                ' An empty item number shows the required-quantity message, and the non-inventory
                ' tab is selected so the focused row is visible.
                If gvNonInventory.GetRowCellValue(i, colItemNonItemNo).ToString = String.Empty Then
                    XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_ENTER_REQUIRED_QTY, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.gvNonInventory.FocusedRowHandle = i
                    Me.gvNonInventory.SelectRow(i)
                    Me.gvNonInventory.SetColumnError(Me.gvNonInventory.Columns("Non_Item_ItemNo"), My.Resources.Resources.Msg_ENTER_REQUIRED_QTY, DXErrorProvider.ErrorType.Critical)
                    Me.gvNonInventory.Focus()
                    Me.XtraTabInventory.SelectedTabPage = Me.XtraTabPgNonInventory
                    Return -1
                Else
                    ' As with inventory rows, a non-numeric quantity passes and a numeric quantity
                    ' of 0 or less fails.
                    If IsNumeric((gvNonInventory.GetRowCellValue(i, colNonItemQuantity))) Then
                        If GetDouble(gvNonInventory.GetRowCellValue(i, colNonItemQuantity)) <= 0 Then
                            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                            Me.gvNonInventory.FocusedRowHandle = i
                            Me.gvNonInventory.SelectRow(i)
                            Me.gvNonInventory.SetColumnError(Me.gvNonInventory.Columns("Non_Item_Quantity"), My.Resources.Resources.Msg_COM_MUST_POSITIVE_NUMERIC, DXErrorProvider.ErrorType.Critical)
                            Me.gvNonInventory.Focus()
                            Me.XtraTabInventory.SelectedTabPage = Me.XtraTabPgNonInventory
                            Return -1
                        End If
                    End If
                    ' Clears every column error on the non-inventory view after each valid row,
                    ' not just on the checked columns.
                    Me.gvNonInventory.ClearColumnErrors()
                End If
            Next
        End If

    End Function

    Private Sub gcTxnList_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles gcTxnList.MouseDown
        Dim HI As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo

        ' Hit-tests the mouse position; a negative row handle means the click was not on a data
        ' row, so it is ignored.
        HI = Me.GridViewTxnList.CalcHitInfo(e.X, e.Y)

        If HI.RowHandle >= 0 Then
            Dim drTxnMaster As DataRow = Nothing

            drTxnMaster = Me.GridViewTxnList.GetDataRow(HI.RowHandle)
            If drTxnMaster Is Nothing = False Then
                ' A search-by value that matches none of these cases leaves the form unchanged.
                Select Case cmbSearchBy.EditValue.ToString
                    Case SearchBy_SalesReturn
                        GetTxnMasterRow(drTxnMaster)

                    Case SearchBy_DeliveryOrder
                        GetConvertSalesDeliveryOrderToSalesReturn(drTxnMaster)

                    Case SearchBy_Picking
                        GetConvertSalesPickingToSalesReturn(drTxnMaster)

                    Case SearchBy_SalesOrder
                        GetConvertSalesOrderToSalesReturn(drTxnMaster)

                    Case SearchBy_CashSales
                        GetConvertCashSalesOrderToSalesReturn(drTxnMaster)
                End Select
            End If


        End If

    End Sub

    Private Sub ChkShipSameBill_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ChkShipSameBill.CheckStateChanged
        ' Checked copies the bill-to text into the ship-to address; the indeterminate state
        ' changes nothing.
        If Me.ChkShipSameBill.CheckState = CheckState.Checked Then
            If Me.dsTxnAddress IsNot Nothing AndAlso Me.dsTxnAddress.Tables.Count > 0 AndAlso Me.dsTxnAddress.Tables(0).Rows.Count > 0 Then
                Me.dsTxnAddress.Tables(0).Rows(0)("txnAddress") = Me.MemoBillTo.Text
                Me.dsTxnAddress.Tables(0).Rows(0)("txnChkShipSameBill") = True
            End If
        ElseIf Me.ChkShipSameBill.CheckState = CheckState.Unchecked Then
            If Me.dsTxnAddress IsNot Nothing AndAlso Me.dsTxnAddress.Tables.Count > 0 AndAlso Me.dsTxnAddress.Tables(0).Rows.Count > 0 Then
                ' Clear the copied address only if it still equals the bill-to text, so a separately
                ' entered address is kept.
                If Me.dsTxnAddress.Tables(0).Columns.Contains("txnAddress") AndAlso GetString(Me.dsTxnAddress.Tables(0).Rows(0)("txnAddress")).Equals(Me.MemoBillTo.Text) Then
                    Me.dsTxnAddress.Tables(0).Rows(0)("txnAddress") = String.Empty
                End If

                ' The flag is cleared on uncheck even when a separately typed address is kept.
                Me.dsTxnAddress.Tables(0).Rows(0)("txnChkShipSameBill") = False
            End If
        End If
    End Sub

    Private Sub txtrevision_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles txtrevision.ButtonClick
        ' The request carries -1 as the revision transaction number; the revision dialog returns
        ' the chosen revision, which GetRevision then loads.
        Dim _input As New CheckRevisionInfo
        _input.intCompanyID = App.CurrentCompanyID
        _input.intRevTxnNo = -1
        _input.strTxnNo = Me.m_CurrentTxnNo
        _input.strRevisionNo = Me.txtrevision.Text.Trim
        _input.strType = TXN_CODE.SalesReturnCode
        Dim _result As CheckRevisionInfo = XtraFrmViewRevision.ViewRevision(_input)
        GetRevision(_result)
    End Sub

    Protected Sub GetRevision(ByVal _RevisionInfo As CheckRevisionInfo)

        ' The comparison ignores case and surrounding spaces, so "r2 " and "R2" count as the same
        ' revision and nothing is reloaded.
        If _RevisionInfo.strRevisionNo.ToUpper.Trim.Equals(Me.m_CurrentRevisionText.ToUpper.Trim) Then
            Return
        End If

        Dim cCommand As New SalesComm(App.DB)

        ' An invalid revision returns without touching the form.
        If cCommand.IsValidRevision(_RevisionInfo) = False Then
            _RevisionInfo = Nothing
            cCommand = Nothing

            Return
        End If

        ' NewRow only creates a detached row from the master schema; it is never added to the
        ' table and serves purely to carry txnNo and txnRevNo into GetTxnMasterRow.
        Dim drParam As DataRow = Me.dsTxnMaster.Tables(0).NewRow()
        drParam("txnNo") = Me.m_CurrentTxnNo
        drParam("txnRevNo") = _RevisionInfo.intRevTxnNo
        GetTxnMasterRow(drParam)

        drParam = Nothing

        ' The latest revision takes control state from the status box; any older revision gets the
        ' state of a confirmed transaction, whatever its own status.
        If cCommand.IsLatestRevision(_RevisionInfo) Then
            EnableControl(txtStatus.Text)
        Else
            EnableControl(TXN_STATUS.CONFIRMED)
        End If

        _RevisionInfo = Nothing
        cCommand = Nothing

    End Sub


    Private Sub cmdConfirm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdConfirm.Click
        ' A negative result means confirming would exceed the edition's transaction limit, so
        ' confirmation is skipped.
        If CheckTransactionLimit() < 0 Then Exit Sub
        ConfirmTxn()
    End Sub

#Region "Procedure"

    Protected Sub PopulateConvertToInfo()

        ' Marks the current return as not yet converted and records it as the source, with an
        ' empty target type.
        oConvertToInfo.AlreadyConvert = False
        oConvertToInfo.StrSONO = Me.txtSoNo.Text.Trim
        oConvertToInfo.FromTxnNo = Me.txtTxnNo.Text.Trim
        oConvertToInfo.FromRevNo = Me.m_CurrentRevisionNo
        oConvertToInfo.FromType = TXN_CODE.SalesReturnCode
        oConvertToInfo.ToType = ""

    End Sub

#End Region

    Protected Function GetFromTypeUsingSearchByValue() As String

        ' With no search-by value the result is empty.
        If cmbSearchBy.EditValue Is Nothing Then Return String.Empty

        Dim strFromType As String = TXN_CODE.SalesReturnCode
        Dim strSearchByValue As String = cmbSearchBy.EditValue.ToString

        ' Cash sales maps to the cash sales code; every other value, including sales return,
        ' delivery order and picking, maps to the sales order code. The initial sales return code
        ' is therefore never returned.
        Select Case strSearchByValue

            Case SearchBy_CashSales
                strFromType = TXN_CODE.CashSalesCode

            Case Else
                strFromType = TXN_CODE.SalesOrderCode

        End Select

        Return strFromType

    End Function

    ' check number of tx involve against tx limit
    '
    ' return neg if not enough to add
    Private Function CheckTransactionLimit() As Integer
        CheckTransactionLimit = 0

        Dim iCount As Integer = 0   ' number of transaction involve

        ' Counts only inventory rows that have an item number; non-inventory rows do not count
        ' toward the limit.
        For i As Integer = 0 To Me.gv.RowCount - 1
            If Common.GetString(Me.gv.GetRowCellValue(i, colGItemNo)) <> String.Empty Then
                iCount += 1
            End If
        Next

        ' verify
        If iCount > 0 AndAlso App.ProductEdition.IsTransactionLimit Then
            ' Refreshes the count from the database before reading the balance, so the check uses
            ' current usage.
            App.ProductEdition.GetInitialTxnCountFromDB(App.DB)
            Dim iBal As Integer = App.ProductEdition.GetTxnLimitBalance() - iCount
            ' The remaining balance must be strictly greater than the number of rows. With a
            ' balance of 5 and 5 rows, iBal is 0 and confirmation is blocked; with 6 rows it is
            ' -1.
            If iBal <= 0 Then
                App.ProductEdition.ShowLimitMessage(Me.LookAndFeel, App.ProductEdition.GetTxnLimitBalance(), ProductEditionLimitControl.LimitMessageType.transaction)
                Return -1
            End If
        End If

        Return CheckTransactionLimit

    End Function

    Protected Sub ConfirmTxn()

        ' -1 means the return has not been submitted, so there is nothing to confirm.
        If Me.m_CurrentRevisionNo = -1 Then
            ' not yet submitted
            Return
        End If

        ' A revision that is no longer open is reported as closed, and confirmation stops there.
        If clsNewSalesReturn.IsSalesReturnStillOpen(App.DB, Me.m_CurrentRevisionNo) = False Then
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_SalesTxnndThereafterClosed.Replace("XXX", My.Resources.Resources.Msg_SalesReturnTitle), My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim oInput As New ConfirmInfo
        oInput.strTxnNo = Me.m_CurrentTxnNo
        oInput.intRevTxnNo = Me.m_CurrentRevisionNo
        oInput.strType = TXN_CODE.SalesReturnCode
        oInput.UserID = App.Session.UserID
        oInput.intCompanyID = App.CurrentCompanyID
        oInput.FromType = Me.GetFromTypeUsingSearchByValue()

        oInput.strOperationTask = Me.glkOperationTask.EditValue.ToString

        ' Uses the same split as VerifyInput: anything other than sales order is sent as cash
        ' sales. The SO number is passed the same way in both cases.
        If GetString(cmbSearchBy.EditValue) <> SearchBy_SalesOrder Then
            oInput.SalesOrderOrCashSales = SearchBy_CashSales
            oInput.sono = Me.txtSoNo.Text.Trim
        Else
            oInput.SalesOrderOrCashSales = SearchBy_SalesOrder
            oInput.sono = Me.txtSoNo.Text.Trim
        End If

        Dim oClass As New clsNewSalesReturn(App.DB)
        If oClass.ConfirmTxn(oInput) = True Then
            ' update refund amount in customer statement

            If GetDouble(txtReturnAmount.EditValue) > 0 Then

                ' The statement entry is written only after the confirm succeeded and only for a
                ' positive return amount. Its reference is the refund prefix joined to the invoice
                ' number looked up from the SO number, with True passed only when the source is a
                ' sales order.
                SalesComm.AddCustomerStatement(App.DB.DBConnection, GetString(glkCustomer.EditValue), 0, GetDouble(txtReturnAmount.EditValue), 0, txtTxnNo.Text, SalesBiz.SALES_ORDER_REFERENCE_FOR_REFUND + SalesComm.ReturnInvoiceNoBasedOnSalesOrderOrCashOrder(App.DB.DBConnection, oInput.sono, IIf(oInput.SalesOrderOrCashSales = SearchBy_SalesOrder, True, False), App.CurrentCompanyID, True), True, False)

            End If

            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_OKAY, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Status and control state are updated before the local grid is refreshed from the
            ' dsResult carried back on the input object.
            Me.txtStatus.Text = TXN_STATUS.CONFIRMED
            EnableControl(Me.txtStatus.Text)
            UpdateLocalGridList(oInput.dsResult)

            UpdateBackTOLHSList()

            oClass = Nothing

            ' Runs last so that the conversion info reflects the confirmed return.
            PopulateConvertToInfo()
        Else
            ' On failure only a message is shown; the status and lists stay as they were.
            XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.Msg_COM_CONFIRM_FAILED, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

    End Sub


End Class

' Fills the sales order form from database data and loads the transaction list grid that sits
' beside it. PopulateTxnMasterData copies the first row of a master DataSet into the header
' controls, then passes the loaded status to EnableControl. The list grid is filled in one of two
' ways. GetSalesDetails builds search criteria from the filter controls and queries straight away.
' GetSalesDetailsFromThread starts a clsDataLookupThread instead, and its OnJobDone event reaches
' HandleLookup, which binds the result through PopulateTxnList. Both paths write into the shared
' dsMasterList table TxNList and bind gcTxnList to a view of it.
Imports System.Data.SqlClient
Imports Chronos.EStockCard.clsNewSalesOrder
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports Chronos.EStockCard.ReservedProducts
Imports Chronos.EStockCard.clsComReservedProducts
Imports DevExpress.XtraReports.UI
Imports Chronos.EStockCard.My

Partial Public Class XtraFrmNewSalesOrder
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Populate Data"

    ''' <summary>
    ''' Populate Transaction Master Data
    ''' </summary>
    ''' <param name="dsMaster">DataSet contains master data</param>
    ''' <remarks></remarks>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)

        ' dsMaster must hold at least one table, because Tables(0) is read before any count check.
        ' A copy is added because a DataTable can belong to only one DataSet. Adding dsMaster's
        ' own table would throw, and would also tie the two sets together.
        dsTxnMaster.Tables.Clear()
        dsTxnMaster.Tables.Add(dsMaster.Tables(0).Copy)

        ' With no row, every control keeps whatever it showed before, and EnableControl is not
        ' called.
        If dsTxnMaster.Tables.Count > 0 AndAlso dsTxnMaster.Tables(0).Rows.Count > 0 Then
            With dsTxnMaster.Tables(0).Rows(0)

                'Txn NO
                If .Item(ColName.TxnNo).ToString <> String.Empty Then
                    txtTxnNo.Text = .Item(ColName.TxnNo).ToString
                Else
                    txtTxnNo.Text = String.Empty
                End If
                'Customer Name
                If .Item(ColName.CustomerName).ToString <> String.Empty Then
                    glkCustomer.EditValue = .Item(ColName.CustomerName).ToString.Trim
                Else
                    ' The lookup is set to Nothing and then to an empty string, so it ends holding
                    ' an empty string rather than null. The same pair is used for payment term,
                    ' sales in charge and currency.
                    glkCustomer.EditValue = Nothing
                    glkCustomer.EditValue = String.Empty
                End If

                'Attention To
                If .Item(ColName.AttentionTo).ToString.Trim <> String.Empty Then
                    cboAttentionTo.EditValue = .Item(ColName.AttentionTo).ToString.Trim
                Else
                    cboAttentionTo.EditValue = String.Empty
                End If

                'Fax Number
                If .Item(ColName.FaxNo).ToString.Trim <> String.Empty Then
                    txtFaxNo.Text = .Item(ColName.FaxNo).ToString.Trim
                Else
                    txtFaxNo.Text = String.Empty
                End If

                'Customer Tel No.
                If .Item(ColName.CustomerTelNo).ToString.Trim <> String.Empty Then
                    txtCustTelNo.Text = .Item(ColName.CustomerTelNo).ToString.Trim
                Else
                    txtCustTelNo.Text = String.Empty
                End If
                'Bill To
                If .Item("BillTo").ToString.Trim <> String.Empty Then
                    MemoBilLTo.Text = .Item("BillTo").ToString.Trim
                Else
                    MemoBilLTo.Text = String.Empty
                End If

                'Customer PO
                If .Item(ColName.CustomerPO).ToString.Trim <> String.Empty Then
                    txtCustPo.Text = .Item(ColName.CustomerPO).ToString.Trim
                Else
                    txtCustPo.Text = String.Empty
                End If

                'Payment Term  '2012-01-10
                If .Item("PaymentTerm").ToString.Trim <> String.Empty Then
                    glkPaymentTerm.EditValue = .Item("PaymentTerm").ToString.Trim
                Else
                    glkPaymentTerm.EditValue = Nothing
                    glkPaymentTerm.EditValue = String.Empty
                End If

                'Sales In Charge
                If .Item("SalesInCharge").ToString.Trim <> String.Empty Then
                    glkSalesInCharge.EditValue = .Item("SalesInCharge").ToString.Trim
                Else
                    glkSalesInCharge.EditValue = Nothing
                    glkSalesInCharge.EditValue = String.Empty
                End If


                'Currency    '2012-01-10
                If .Item("CurrencyID").ToString.Trim <> String.Empty Then
                    glkCurrency.EditValue = .Item("CurrencyID").ToString.Trim
                Else
                    glkCurrency.EditValue = Nothing
                    glkCurrency.EditValue = String.Empty
                End If

                'Txn Date
                If .Item("TxnDate").ToString.Trim <> String.Empty Then
                    ' There is no Else, so an empty or unparsable TxnDate leaves dtTxnDate showing
                    ' its previous date.
                    If IsDate(.Item("TxnDate")) Then
                        dtTxnDate.EditValue = Date.Parse(.Item("TxnDate").ToString)
                    End If
                End If

                'Delivery Charges
                If .Item(ColName.DeliveryCharges).ToString.Trim <> String.Empty Then
                    txtDeliveryCharges.Text = .Item(ColName.DeliveryCharges).ToString.Trim
                Else
                    txtDeliveryCharges.Text = String.Empty
                End If

                'Less Deposit
                If .Item("LessDeposit").ToString.Trim <> String.Empty Then
                    txtLessDeposit.Text = .Item("LessDeposit").ToString.Trim
                Else
                    txtLessDeposit.Text = String.Empty
                End If

                'Net Ammount
                If .Item(ColName.NetAmount).ToString.Trim <> String.Empty Then
                    txtNetAmount.Text = .Item(ColName.NetAmount).ToString.Trim
                Else
                    txtNetAmount.Text = String.Empty
                End If

                'Tax Scheme
                If .Item(ColName.TaxSchemeID).ToString.Trim <> String.Empty Then
                    ' The raw cell value is assigned, untrimmed and unconverted. Every other
                    ' lookup in this method receives a trimmed string.
                    glkTaxScheme.EditValue = .Item(ColName.TaxSchemeID)
                Else
                    glkTaxScheme.EditValue = String.Empty
                End If

                'Tax Amount
                If .Item("TxnTaxAmount").ToString.Trim <> String.Empty Then
                    txtTxnTaxAmount.Text = .Item("TxnTaxAmount").ToString.Trim
                Else
                    txtTxnTaxAmount.Text = String.Empty
                End If

                'Price Scheme
                If .Item("PriceSchemeID").ToString.Trim <> String.Empty Then
                    glkPriceScheme.EditValue = .Item("PriceSchemeID").ToString.Trim
                Else
                    ' An empty price scheme selects the integer -1, not an empty string as the
                    ' other lookups get.
                    glkPriceScheme.EditValue = -1
                End If
   
                'Status
                If .Item(ColName.Status).ToString.Trim <> String.Empty Then
                    txtStatus.Text = .Item(ColName.Status).ToString.Trim
                Else
                    txtStatus.Text = String.Empty
                End If

                'Revision
                If .Item("Revision").ToString.Trim <> String.Empty Then
                    txtRevision.Text = .Item("Revision").ToString.Trim
                Else
                    txtRevision.Text = String.Empty
                End If

                'Req Delivery from TxnDate
                If .Item("ReqDelivery").ToString.Trim <> String.Empty Then
                    ' A non-empty value that is not a date leaves the picker unchanged. Only an
                    ' empty value falls back to today's date.
                    If IsDate(.Item("ReqDelivery")) Then
                        dtpReqDelivery.EditValue = Date.Parse(.Item("ReqDelivery").ToString)
                    End If
                Else
                    dtpReqDelivery.EditValue = Today
                End If

                'Same ship & bill
                If .Item("ShipSameBill").ToString.Trim <> String.Empty Then
                    ' The cell value is converted implicitly to Boolean. A bit column yields True
                    ' or False directly.
                    ChkShipSameBill.Checked = .Item("ShipSameBill")
                Else
                    ChkShipSameBill.Checked = False
                End If

                'Reserve 1 - 8
                txtReserveCol1.Text = .Item("ReserveCol1").ToString
                txtReserveCol2.Text = .Item("ReserveCol2").ToString
                txtReserveCol3.Text = .Item("ReserveCol3").ToString
                txtReserveCol4.Text = .Item("ReserveCol4").ToString
                txtReserveCol5.Text = .Item("ReserveCol5").ToString
                txtReserveCol6.Text = .Item("ReserveCol6").ToString
                txtReserveCol7.Text = .Item("ReserveCol7").ToString
                txtReserveCol8.Text = .Item("ReserveCol8").ToString

                'Reserve Col 9 - 14
                If .Item("ReserveCol9").ToString.Trim <> String.Empty Then
                    ' As with TxnDate, columns 9 and 10 change their pickers only when they hold a
                    ' parsable date.
                    If IsDate(.Item("ReserveCol9")) Then
                        dtpReserveCol9.EditValue = Date.Parse(.Item("ReserveCol9").ToString)
                    End If
                End If
                If .Item("ReserveCol10").ToString.Trim <> String.Empty Then
                    If IsDate(.Item("ReserveCol10")) Then
                        dtpReserveCol10.EditValue = Date.Parse(.Item("ReserveCol10").ToString)
                    End If
                End If
                If .Item("ReserveCol11").ToString.Trim <> String.Empty Then
                    ' IsNumeric gates GetDouble, so a non-numeric value in columns 11 to 14 leaves
                    ' the spin edit at its previous value.
                    If IsNumeric(.Item("ReserveCol11").ToString) Then
                        spnReserveCol11.EditValue = GetDouble(.Item("ReserveCol11").ToString)
                    End If
                End If
                If .Item("ReserveCol12").ToString.Trim <> String.Empty Then
                    If IsNumeric(.Item("ReserveCol12").ToString) Then
                        spnReserveCol12.EditValue = GetDouble(.Item("ReserveCol12").ToString)
                    End If
                End If
                If .Item("ReserveCol13").ToString.Trim <> String.Empty Then
                    If IsNumeric(.Item("ReserveCol13").ToString) Then
                        spnReserveCol13.EditValue = GetDouble(.Item("ReserveCol13").ToString)
                    End If
                End If
                If .Item("ReserveCol14").ToString.Trim <> String.Empty Then
                    If IsNumeric(.Item("ReserveCol14").ToString) Then
                        spnReserveCol14.EditValue = GetDouble(.Item("ReserveCol14").ToString)
                    End If
                End If

                'Reserve Col 15
                If .Item("ReserveCol15").ToString.Trim <> String.Empty Then
                    MemoReserveCol15.EditValue = .Item("ReserveCol15").ToString.Trim
                Else
                    MemoReserveCol15.EditValue = String.Empty
                End If

                'Remark
                If .Item(ColName.Remark).ToString.Trim <> String.Empty Then
                    MemoRemark.Text = .Item(ColName.Remark).ToString.Trim
                Else
                    MemoRemark.Text = String.Empty
                End If

                ' This runs last, after every field is loaded, and receives the status text just
                ' shown. For example, a row with Status PO passes "PO".
                EnableControl(txtStatus.Text)
            End With
        End If
    End Sub

    Protected Sub GetSalesDetailsFromThread(ByVal sender As Object)
        ' threadObj is the shared marker for a lookup in progress. While it is set, further calls
        ' do nothing until HandleLookup clears it.
        If threadObj Is Nothing Then
            threadObj = New clsDataLookupThread
            ' The handler is attached before Start, so a job that finishes quickly still raises
            ' OnJobDone into HandleLookup.
            AddHandler threadObj.OnJobDone, AddressOf HandleLookup
            ' The thread receives this form, the shared dsMasterList and the table name TxNList.
            ' PopulateTxnList later binds that same table.
            threadObj.OnReceivedObject(Me, dsMasterList, "TxNList")

            threadObj.Start()
        End If
    End Sub

    ''' <summary>
    ''' Populate all data from database into grid.
    ''' </summary>
    ''' <param name="sender">Object calling this method. </param>
    ''' <remarks></remarks>
    Public Sub HandleLookup(ByVal sender As Object, ByVal e As EventArgs)
        ' OnJobDone can arrive on the worker thread. Me.Invoke runs HandleLookup again on the UI
        ' thread and waits for it to finish. That inner call binds the grid, stops the thread and
        ' sets threadObj to Nothing.
        If Me.InvokeRequired Then
            Dim invoke As New InvokeHandleLookup(AddressOf Me.HandleLookup)
            Me.Invoke(invoke, New Object() {sender, e})
        Else
            PopulateTxnList()

        End If

        ' When the call came from the worker, the inner UI-thread call has already cleared
        ' threadObj, so this block is skipped. The thread is therefore stopped exactly once.
        If Not threadObj Is Nothing Then
            threadObj.Stop()
            threadObj = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Only binds data already present in dsMasterList. It runs no query, so it relies on the
    ''' lookup thread having filled TxNList.
    ''' </summary>
    Private Sub PopulateTxnList()
        'dataview
        Dim dmN As DataViewManager
        Dim dV As DataView
        ' The view is created through a DataViewManager over the whole DataSet and filtered to the
        ' TxNList table.
        dmN = New DataViewManager(dsMasterList)
        dV = dmN.CreateDataView(dsMasterList.Tables("TxNList"))

        ' The grid is cleared before the new view is assigned, so it releases the old view before
        ' binding the new one.
        Me.gcTxnList.DataSource = Nothing
        Me.gcTxnList.DataSource = dV

        ' The caption, visibility and sort settings below are applied after this call, so they are
        ' the final values for those columns.
        PopulateGridColumnChooser(Me.GridViewTxnList, "TxNList", CurrentUser.UserID, ProgramID)
        Me.GridViewTxnList.Columns("TxnID").Caption = My.Resources.GeneralMsg.COLUMN_TXNID
        ' NetAmount stays in the data but is hidden. It is also removed from the customization
        ' form, so users cannot bring it back.
        Me.GridViewTxnList.Columns("NetAmount").Visible = False
        Me.GridViewTxnList.Columns("NetAmount").OptionsColumn.ShowInCustomizationForm = False
        ' SortIndex 0 makes TxnDate the primary sort key, and the descending order puts the newest
        ' transactions at the top.
        Me.GridViewTxnList.Columns("TxnDate").SortIndex = 0
        Me.GridViewTxnList.Columns("TxnDate").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
    End Sub

    ''' <summary>
    ''' Get Sales OrderList into DataSet
    ''' </summary>
    ''' <param name="sender">Object calling for this method</param>
    ''' <remarks></remarks>
    Protected Sub GetSalesDetails(ByVal sender As Object)
        ' Each filter that is blank or unset is sent as an empty string rather than Nothing. For
        ' example, an empty glkSONo gives strSoNo = "".
        Dim dbSalesOrder As clsNewSalesOrder
        Dim masterDS As DataSet
        Dim objCriteria As New clsNewSalesOrder.SearchSalesOrderCriteria

        'SO No
        If Not Me.glkSONo.EditValue Is Nothing AndAlso Me.glkSONo.EditValue.ToString.Trim <> String.Empty Then
            objCriteria.strSoNo = Me.glkSONo.EditValue.ToString
        Else
            objCriteria.strSoNo = String.Empty
        End If
        'Quote No
        If txtSearchQuoteNo.Text.Trim <> String.Empty Then
            objCriteria.strQuoteNo = txtSearchQuoteNo.Text.Trim
        Else
            objCriteria.strQuoteNo = String.Empty
        End If

        'Customer
        If Me.glkSearchCustomer.EditValue IsNot Nothing AndAlso Me.glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            objCriteria.strCustomer = Me.glkSearchCustomer.EditValue.ToString
        Else
            objCriteria.strCustomer = String.Empty
        End If

        'Status
        If Not Me.cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            objCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            objCriteria.strStatus = String.Empty
        End If

        ' The advanced criteria are copied only after the search dialog has supplied them.
        ' Otherwise the criteria object keeps its default values.
        If mSearchDialogCriteria IsNot Nothing Then
            objCriteria.CustomerName = GetString(mSearchDialogCriteria.CustomerName)
            objCriteria.CreatorUser = GetString(mSearchDialogCriteria.CreatorUser)
            objCriteria.ModUser = GetString(mSearchDialogCriteria.ModifiedUser)
            objCriteria.SalesPerson = GetString(mSearchDialogCriteria.SalesPerson)
            objCriteria.TxnDateFrom = mSearchDialogCriteria.TxnFromDate
            objCriteria.TxnDateTo = mSearchDialogCriteria.TxnToDate
        End If
        dbSalesOrder = New clsNewSalesOrder(GetEnvironmentVariables)

        'Get only Status POSTED record to view
        If Not Me.mStatus Is Nothing AndAlso Me.mStatus.Trim <> String.Empty Then
            objCriteria.strStatus = "PO"
        End If

        ' The query goes through clsNewSalesOrder using ProgramID and the assembled criteria. The
        ' result may be Nothing.
        masterDS = dbSalesOrder.GetSalesOrderDetail(ProgramID, objCriteria)

        ' When no TxNList table comes back, dsMasterList and the grid keep their previous
        ' contents.
        If Not masterDS Is Nothing AndAlso masterDS.Tables.Contains("TxNList") Then
            ' The table is cleared and then replaced with a copy, for the same ownership reason as
            ' dsTxnMaster. Rows from an earlier search are discarded.
            dsMasterList.Tables.Clear()
            dsMasterList.Tables.Add(masterDS.Tables("TxNList").Copy)

            'dataview
            Dim dmN As DataViewManager
            Dim dV As DataView
            dmN = New DataViewManager(dsMasterList)
            dV = dmN.CreateDataView(dsMasterList.Tables("TxNList"))

            Me.gcTxnList.DataSource = Nothing
            Me.gcTxnList.DataSource = dV

            PopulateGridColumnChooser(Me.GridViewTxnList, "TxNList", CurrentUser.UserID, ProgramID)
            Me.GridViewTxnList.Columns("TxnID").Caption = My.Resources.GeneralMsg.COLUMN_TXNID

            'Display Msg 0012 if No data found.
            If TypeOf sender Is DevExpress.XtraEditors.SimpleButton AndAlso Me.GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        dbSalesOrder = Nothing

        ' These settings run whether or not new data was bound. This keeps NetAmount hidden and
        ' the TxnDate descending sort in place, matching PopulateTxnList.
        Me.GridViewTxnList.Columns("NetAmount").Visible = False
        Me.GridViewTxnList.Columns("NetAmount").OptionsColumn.ShowInCustomizationForm = False
        Me.GridViewTxnList.Columns("TxnDate").SortIndex = 0
        Me.GridViewTxnList.Columns("TxnDate").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
    End Sub

#End Region


End Class

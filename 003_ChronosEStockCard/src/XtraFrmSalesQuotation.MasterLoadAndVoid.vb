' Loads one sales quotation's header row into the form's editors, fills the transaction list grid
' from a quotation search, and handles the customer lookup, more-info and void buttons.
' PopulateTxnMasterData stores a copy of the header table in dsOpenQuote.
' HyperLinkAddMoreInfo_Click hands that same dataset to the more-info dialog and replaces it with
' the result, so both methods depend on its single-table, first-row layout. GetQuoteDetails builds
' its criteria from the search editors and, when present, the extra search control. It keeps a
' copy of the returned list in PboClosedQuote and binds the grid to a view of that copy.
Imports System.Data.SqlClient
Imports Chronos.EStockCard.clsCommon
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports Chronos.EStockCard.clsStkTx
Imports DevExpress.XtraPrinting.BrickExporters
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraCharts
Imports Chronos.EStockCard.clsUtil
Imports Chronos.EStockCard.clsModuleEnum
Imports Chronos.EStockCard.CrystalReportForm
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing

Partial Public Class XtraFrmSalesQuotation
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Private Sub "
    ''' <summary>
    ''' Only row 0 of dsMaster's first table is read, so dsMaster must hold at least one table.
    ''' Blank or DBNull fields mostly clear their editor, but the date, numeric and date-like
    ''' reserve editors are left unchanged when their value is blank or unparsable. Controls are
    ''' enabled from the loaded status only after every field is set.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)

        dsOpenQuote.Tables.Clear()
        ' The table is copied because a DataTable can belong to only one DataSet, and adding
        ' dsMaster's own table would throw. Clearing first makes the copy Tables(0), which later
        ' code here and in the more-info handler reads.
        dsOpenQuote.Tables.Add(dsMaster.Tables(0).Copy)


        If dsOpenQuote.Tables.Count > 0 AndAlso dsOpenQuote.Tables(0).Rows.Count > 0 Then

            ' Only the first row is used; any further rows in the header table are ignored.
            Dim dRow As DataRow = dsOpenQuote.Tables(0).Rows(0)

            ' SO No
            If dRow(SQ.SO_No).ToString <> String.Empty Then
                txtSoNo.Text = dRow(SQ.SO_No).ToString
            Else
                txtSoNo.Text = String.Empty
            End If

            ' Txn No
            If dRow(SQ.Txn_No).ToString <> String.Empty Then
                txtTxnNo.Text = dRow(SQ.Txn_No).ToString
            Else
                txtTxnNo.Text = String.Empty
            End If

            'Customer
            If dRow(SQ.Customer_ID).ToString <> String.Empty Then
                GlkCustomer.EditValue = dRow(SQ.Customer_ID).ToString.Trim
            Else
                GlkCustomer.EditValue = Nothing
                GlkCustomer.EditValue = String.Empty
            End If


            If dRow(SQ.AttentionTo).ToString.Trim <> String.Empty Then
                cboAttentionTo.EditValue = dRow(SQ.AttentionTo).ToString.Trim
            Else
                cboAttentionTo.EditValue = String.Empty
            End If

            'Fax No
            If dRow(SQ.Fax).ToString.Trim <> String.Empty Then
                txtFaxNo.Text = dRow(SQ.Fax).ToString.Trim
            Else
                txtFaxNo.Text = String.Empty
            End If

            'Tel No
            If dRow(SQ.Tel).ToString.Trim <> String.Empty Then
                txtCustTelNo.Text = dRow(SQ.Tel).ToString.Trim
            Else
                txtCustTelNo.Text = String.Empty
            End If

            'Bill To
            If dRow(SQ.BillTo).ToString.Trim <> String.Empty Then
                MemoBilLTo.Text = dRow(SQ.BillTo).ToString.Trim
            Else
                MemoBilLTo.Text = String.Empty
            End If

            'Payment Term
            If dRow(SQ.Payment_Term_ID).ToString.Trim <> String.Empty Then
                glkPaymentTerm.EditValue = dRow(SQ.Payment_Term_ID).ToString.Trim
            Else
                glkPaymentTerm.EditValue = Nothing
                glkPaymentTerm.EditValue = String.Empty
            End If

            'Sales Person
            If dRow(SQ.Sales_Person).ToString.Trim <> String.Empty Then
                glkSalesInCharge.EditValue = dRow(SQ.Sales_Person).ToString.Trim
            Else
                glkSalesInCharge.EditValue = Nothing
                glkSalesInCharge.EditValue = String.Empty
            End If

            ' Currency
            If dRow(SQ.Currency_ID).ToString.Trim <> String.Empty Then
                glkCurrency.EditValue = dRow(SQ.Currency_ID).ToString.Trim
            Else
                glkCurrency.EditValue = Nothing
                glkCurrency.EditValue = String.Empty
            End If

            'txn date

            If dRow(SQ.Txn_Date).ToString.Trim <> String.Empty Then
                ' When the stored date is blank or not a date, the editor keeps whatever date it
                ' already showed and is not cleared.
                If IsDate(dRow(SQ.Txn_Date)) Then
                    dtTxnDate.EditValue = DateTime.Parse(dRow(SQ.Txn_Date).ToString)
                End If
            End If


            ' Delivery Charges
            If dRow(SQ.delivery_charges).ToString.Trim <> String.Empty Then
                txtDeliveryCharges.Text = dRow(SQ.delivery_charges).ToString.Trim
            Else
                txtDeliveryCharges.Text = String.Empty
            End If

            ' Less Deposit
            If dRow(SQ.less_deposit).ToString.Trim <> String.Empty Then
                txtLessDeposit.Text = dRow(SQ.less_deposit).ToString.Trim
            Else
                txtLessDeposit.Text = String.Empty
            End If

            ' Net Amount
            If dRow(SQ.Net_Total).ToString.Trim <> String.Empty Then
                txtNetAmount.Text = dRow(SQ.Net_Total).ToString.Trim
            Else
                txtNetAmount.Text = String.Empty
            End If

            ' Tax Scheme
            If dRow(SQ.Tax_Code).ToString.Trim <> String.Empty Then
                glkTaxScheme.EditValue = dRow(SQ.Tax_Code)
            Else
                glkTaxScheme.EditValue = String.Empty
            End If

            'Price Scheme
            If dRow(SQ.pricing_scheme_id).ToString.Trim <> String.Empty Then
                glkPriceScheme.EditValue = dRow(SQ.pricing_scheme_id).ToString.Trim
            Else
                glkPriceScheme.EditValue = String.Empty
            End If

            ' Status
            If dRow(SQ.Status).ToString.Trim <> String.Empty Then
                txtStatus.Text = dRow(SQ.Status).ToString.Trim
            Else
                txtStatus.Text = String.Empty
            End If

            ' Revision no
            If dRow(SQ.revision).ToString.Trim <> String.Empty Then
                txtRevision.Text = dRow(SQ.revision).ToString.Trim
            Else
                txtRevision.Text = String.Empty
            End If

            If dRow(SQ.ship_bill_address_same).ToString.Trim <> String.Empty Then
                ' CBool throws if the stored value is non-empty but not convertible to Boolean.
                ChkShipSameBill.Checked = CBool(dRow(SQ.ship_bill_address_same))
            Else
                ChkShipSameBill.Checked = False
            End If

            'Tax Amount
            If dRow(SQ.TxnTaxAmount).ToString.Trim <> String.Empty Then
                txtTxnTaxAmount.Text = dRow(SQ.TxnTaxAmount).ToString
            Else
                txtTxnTaxAmount.Text = dRow(SQ.TxnTaxAmount).ToString
            End If

            If IsDate(dRow(SQ.Valid_Until)) Then
                Dim datediff As Long
                Dim i As Integer
                ' DateDiff returns the second date minus the first, so this is Txn_Date minus
                ' Valid_Until, usually negative. For a Txn_Date 30 days before Valid_Until, the
                ' result is -30, and Abs turns it into "30" for matching the combo items. CDate on
                ' Txn_Date throws if that field is not a date.
                datediff = DateAndTime.DateDiff(DateInterval.Day, CDate(dRow(SQ.Valid_Until)), CDate(dRow(SQ.Txn_Date)))
                If Me.cmbValidFor.Properties.Items.Contains(System.Math.Abs(datediff).ToString) Then
                    Me.cmbValidFor.SelectedIndex = Me.cmbValidFor.Properties.Items.IndexOf(System.Math.Abs(datediff).ToString)
                Else
                    ' Fallback when no item matches: pick the first item whose number is at or
                    ' below the absolute difference. If none qualifies, the current selection is
                    ' kept. Every item must convert with CInt or this loop throws.
                    For i = 0 To Me.cmbValidFor.Properties.Items.Count - 1
                        ' Worked case: with items ordered 7, 14, 30 and a difference of 20, index
                        ' 0 is chosen because 20 >= 7. So item order, not closeness, decides which
                        ' lower value wins.
                        If CInt(System.Math.Abs(datediff)) >= CInt(Me.cmbValidFor.Properties.Items(i)) Then
                            Me.cmbValidFor.SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If
            Else
                ' When Valid_Until is not a date, the first item is selected if the combo has any
                ' items.
                If Me.cmbValidFor.Properties.Items.Count > 0 Then
                    Me.cmbValidFor.SelectedIndex = 0
                End If
            End If

            'Reserve Column 1
            txtReserveCol1.Text = dRow(SQ.reserve_col1).ToString
            ' Reserve columns 1 to 8 are copied as plain text without trimming, and DBNull becomes
            ' an empty string.
            txtReserveCol2.Text = dRow(SQ.reserve_col2).ToString
            txtReserveCol3.Text = dRow(SQ.reserve_col3).ToString
            txtReserveCol4.Text = dRow(SQ.reserve_col4).ToString
            txtReserveCol5.Text = dRow(SQ.reserve_col5).ToString
            txtReserveCol6.Text = dRow(SQ.reserve_col6).ToString
            txtReserveCol7.Text = dRow(SQ.reserve_col7).ToString
            txtReserveCol8.Text = dRow(SQ.reserve_col8).ToString

            ' The date-valued reserve columns follow the same rule as the transaction date: an
            ' unparsable value leaves the editor's previous date in place.
            If dRow(SQ.reserve_col9).ToString.Trim <> String.Empty Then
                If IsDate(dRow(SQ.reserve_col9)) Then
                    dtpReserveCol9.EditValue = DateTime.Parse(dRow(SQ.reserve_col9).ToString)
                End If
            End If

            If dRow(SQ.reserve_col10).ToString.Trim <> String.Empty Then
                If IsDate(dRow(SQ.reserve_col10)) Then
                    dtpReserveCol10.EditValue = DateTime.Parse(dRow(SQ.reserve_col10).ToString)
                End If
            End If

            ' Numeric reserve columns are checked with IsNumeric before conversion, so non-numeric
            ' text leaves the spin editor's previous value unchanged.
            If dRow(SQ.reserve_col11).ToString.Trim <> String.Empty Then
                If IsNumeric(dRow(SQ.reserve_col11).ToString) Then
                    spnReserveCol11.EditValue = Common.GetDouble(dRow(SQ.reserve_col11).ToString)
                End If
            End If
            If dRow(SQ.reserve_col12).ToString.Trim <> String.Empty Then
                If IsNumeric(dRow(SQ.reserve_col12).ToString) Then
                    spnReserveCol12.EditValue = Common.GetDouble(dRow(SQ.reserve_col12).ToString)
                End If
            End If
            If dRow(SQ.reserve_col13).ToString.Trim <> String.Empty Then
                If IsNumeric(dRow(SQ.reserve_col13).ToString) Then
                    spnReserveCol13.EditValue = Common.GetDouble(dRow(SQ.reserve_col13).ToString)
                End If
            End If
            If dRow(SQ.reserve_col14).ToString.Trim <> String.Empty Then
                If IsNumeric(dRow(SQ.reserve_col14).ToString) Then
                    spnReserveCol14.EditValue = Common.GetDouble(dRow(SQ.reserve_col14).ToString)
                End If
            End If

            If dRow(SQ.reserve_col15).ToString.Trim <> String.Empty Then
                memoReserveCol15.EditValue = dRow(SQ.reserve_col15).ToString.Trim
            Else
                memoReserveCol15.EditValue = String.Empty
            End If

            ' Remark
            If dRow(SQ.Remark).ToString.Trim <> String.Empty Then
                MemoRemark.Text = dRow(SQ.Remark).ToString.Trim
            Else
                MemoRemark.Text = String.Empty
            End If
            dRow = Nothing
            ' Runs last so that whatever EnableControl decides from the status sees a fully loaded
            ' form.
            Call EnableControl(txtStatus.Text)
        End If
    End Sub

    ''' <summary>
    ''' sender is used only to decide whether to show the no-results message. That message appears
    ''' only when a SimpleButton triggered the search and the grid ends up empty, so calls from
    ''' other sources refresh silently.
    ''' </summary>
    Protected Sub GetQuoteDetails(ByVal sender As Object)
        Dim SearchCriteria As New clsSalesQuotation.SearchQuoteCriteria
        SearchCriteria = Nothing
        ' Each criterion falls back to an empty string when its editor is Nothing or blank, so the
        ' search always receives a value for every basic field.
        If Not glkQuoteNo.EditValue Is Nothing AndAlso glkQuoteNo.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strQuoteNo = glkQuoteNo.EditValue.ToString
        Else
            SearchCriteria.strQuoteNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            SearchCriteria.strSoNo = txtSearchSoNo.Text.Trim
        Else
            SearchCriteria.strSoNo = String.Empty
        End If

        If Not glkSearchCustomer.EditValue Is Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            SearchCriteria.strCustomer = String.Empty
        End If

        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            SearchCriteria.strStatus = String.Empty
        End If

        'New Search control
        If Not ctlSearchControl Is Nothing Then
            ' The extended criteria are set only when the search control exists; otherwise these
            ' fields keep their defaults. The two dates are passed through without conversion.
            SearchCriteria.CustomerName = Common.GetString(ctlSearchControl.CustomerName)
            SearchCriteria.CreatorUser = Common.GetString(ctlSearchControl.CreatorUser)
            SearchCriteria.ModUser = Common.GetString(ctlSearchControl.ModifiedUser)
            SearchCriteria.SalesPerson = Common.GetString(ctlSearchControl.SalesPerson)
            SearchCriteria.TxnDateFrom = ctlSearchControl.TxnFromDate
            SearchCriteria.TxnDateTo = ctlSearchControl.TxnToDate
        End If

        Dim oQuoteList As New clsSalesQuotation(oAppAuthorize)
        Dim dsClosedQuoteList As DataSet = oQuoteList.GetQuoteDetail(gsCompany, SearchCriteria)

        ' If the search returns Nothing or lacks the list table, the grid keeps its previous data
        ' source and no message is shown.
        If Not dsClosedQuoteList Is Nothing AndAlso dsClosedQuoteList.Tables.Contains(TABLE.ClosedQuoteList) Then
            PboClosedQuote.Tables.Clear()
            ' Copied for the same single-owner reason as the header table, so PboClosedQuote owns
            ' its own table.
            PboClosedQuote.Tables.Add(dsClosedQuoteList.Tables(TABLE.ClosedQuoteList).Copy)
            Dim newdv As DataView

            Dim dvm1 As New DataViewManager(PboClosedQuote)
            newdv = dvm1.CreateDataView(PboClosedQuote.Tables(TABLE.ClosedQuoteList))
            ' The grid is unbound before the new view is assigned, so it drops the previous
            ' binding and picks up the columns of the fresh view.
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = newdv

            ' The saved layout for this form, user and company is applied first. The Is_Selected
            ' sort below is applied after it, so that sort is always set on top of the saved
            ' layout.
            FormatGrid(GridViewTxnList, clsSalesQuotation.FORMCAPTION, goCurrentUser.UserID, gsCompany)
            GridViewTxnList.Columns(Is_Selected).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            If TypeOf sender Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        oQuoteList = Nothing
        ' These settings run even when nothing new was bound. They look columns up by name, so the
        ' grid must already carry these columns from this or an earlier binding.
        GridViewTxnList.Columns(IS_SHIPMENT_SELECTED).Visible = False
        GridViewTxnList.Columns(CUSTOMER_NAME).OptionsColumn.ShowInCustomizationForm = False
        ' SortIndex 0 makes the transaction date the first sort key, ahead of the Is_Selected sort
        ' set above.
        GridViewTxnList.Columns(TXN_DATE).SortIndex = 0
        GridViewTxnList.Columns(TXN_DATE).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub

    Private Sub cmdCustomerFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click
        ' A selection is applied only when the search succeeds and exactly one customer code was
        ' picked. Zero or several picks leave the customer unchanged.
        Dim oSearchResult As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults(clsCommon.DataSource.CustomerControlMaster, "Customer Control", False)
        If oSearchResult.bStatus AndAlso oSearchResult.arrCode.Count = 1 Then
            GlkCustomer.EditValue = oSearchResult.arrCode(0).ToString
            ' Sets the lookup first, then loads the chosen customer's related details through
            ' GetSelectedCustomerInfo.
            Call GetSelectedCustomerInfo(oSearchResult.arrCode(0).ToString)
        End If
    End Sub


    ''' <summary>
    ''' Handler for the More Info link
    ''' </summary>
    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click

        ' The dialog gets the current header dataset and status. Its result replaces dsOpenQuote
        ' only when it has at least one row, so a cancelled or empty result keeps the loaded
        ' header.
        Dim ds As DataSet = XtraFrmCustAddMoreInfo.AddMoreInfo(dsOpenQuote, txtStatus.Text.Trim)
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            dsOpenQuote.Tables.Clear()
            dsOpenQuote.Tables.Add(ds.Tables(0).Copy)

            ' The returned table must be reachable under the CClass.TABLE1 name. Convert.ToBoolean
            ' throws if the flag is DBNull, so the dialog must always return a value for it. The
            ' checkbox is kept in step with the flag the dialog may have changed.
            If Convert.ToBoolean(dsOpenQuote.Tables(CClass.TABLE1).Rows(0)(SQ.ship_bill_address_same)) Then
                ChkShipSameBill.CheckState = CheckState.Checked
            Else
                ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If

    End Sub


    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        ' Voiding is delegated entirely to VoidTxn; the button handler adds no checks of its own.
        VoidTxn()
    End Sub

#End Region

End Class

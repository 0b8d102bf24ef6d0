' Loads an invoice transaction into the form's header editors, sets the status filter choices for
' a search mode, and runs the invoice search that fills the transaction list grid. GetSalesDetails
' builds search criteria from the search editors and the optional advanced-search object, asks
' clsNewSalesOrder for the matching transactions, and binds a copy of the master table to
' gcTxnList. PopulateTxnMasterData copies the first table of a dataset into dstTxnMaster, copies
' the first row's fields into the editors, and ends by passing the status text to EnableControl.
' FillStatusAccordingToSearch rebuilds the cboStatus items, and the selected item becomes the
' status criterion the next time GetSalesDetails runs.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"

#End Region

#Region "Function and Procedure"

#Region "Form Use Function"

    ''' <summary>
    ''' Only the first table and its first row are used. The table is copied because a DataTable can
    ''' belong to only one DataSet, so adding dsMaster's own table would fail. dsMaster must hold at
    ''' least one table, or the Tables(0) lookup throws.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        dstTxnMaster.Tables.Clear()
        dstTxnMaster.Tables.Add(dsMaster.Tables(0).Copy)
        If dstTxnMaster.Tables.Count > 0 Then
            ' With no rows, every editor keeps its earlier value and EnableControl is not called.
            If dstTxnMaster.Tables(0).Rows.Count > 0 Then
                With dstTxnMaster.Tables(0).Rows(0)
                    ' ToString turns a DBNull field into an empty string, so each of these checks
                    ' treats a null column and a blank column alike.
                    If .Item(clsNewSalesOrder.SO_NO).ToString <> String.Empty Then
                        txtSoNo.Text = .Item(clsNewSalesOrder.SO_NO).ToString
                    Else
                        txtSoNo.Text = String.Empty
                    End If
                    ' Inv_NO is the only column checked for presence. Every other column read
                    ' below must exist in the table, or Item throws.
                    If dstTxnMaster.Tables(0).Columns.Contains(clsNewSalesOrder.Inv_NO) Then
                        If .Item(clsNewSalesOrder.Inv_NO).ToString <> String.Empty Then
                            txtTxnNo.Text = .Item(clsNewSalesOrder.Inv_NO).ToString
                        Else
                            txtTxnNo.Text = String.Empty
                        End If
                    End If
                    ' The test is made on CUST_CODE, but the lookup receives the trimmed
                    ' CUST_NAME. A record with a code but a blank name therefore sets the lookup
                    ' to an empty string.
                    If .Item(clsNewSalesOrder.CUST_CODE).ToString <> String.Empty Then
                        glkCustomer.EditValue = .Item(clsNewSalesOrder.CUST_NAME).ToString.Trim
                    Else
                        glkCustomer.EditValue = Nothing
                        glkCustomer.EditValue = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.Attention).ToString.Trim <> String.Empty Then
                        cboAttentionTo.EditValue = .Item(clsNewSalesOrder.Attention).ToString.Trim
                    Else
                        cboAttentionTo.EditValue = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.Fax_No).ToString.Trim <> String.Empty Then
                        txtFaxNo.Text = .Item(clsNewSalesOrder.Fax_No).ToString.Trim
                    Else
                        txtFaxNo.Text = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.TEL_No).ToString.Trim <> String.Empty Then
                        txtCustTelNo.Text = .Item(clsNewSalesOrder.TEL_No).ToString.Trim
                    Else
                        txtCustTelNo.Text = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.BillTo).ToString.Trim <> String.Empty Then
                        MemoBillTo.Text = .Item(clsNewSalesOrder.BillTo).ToString.Trim
                    Else
                        MemoBillTo.Text = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.CUST_PO).ToString.Trim <> String.Empty Then
                        txtCustPo.Text = .Item(clsNewSalesOrder.CUST_PO).ToString.Trim
                    Else
                        txtCustPo.Text = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.PayTerm).ToString.Trim <> String.Empty Then
                        glkPaymentTerm.EditValue = .Item(clsNewSalesOrder.PayTerm).ToString.Trim
                    Else
                        glkPaymentTerm.EditValue = Nothing
                        glkPaymentTerm.EditValue = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.SalesRep).ToString.Trim <> String.Empty Then
                        glkSalesInCharge.EditValue = .Item(clsNewSalesOrder.SalesRep).ToString.Trim
                    Else
                        glkSalesInCharge.EditValue = Nothing
                        glkSalesInCharge.EditValue = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.CUR_CODE).ToString.Trim <> String.Empty Then
                        glkCurrency.EditValue = .Item(clsNewSalesOrder.CUR_CODE).ToString.Trim
                    Else
                        glkCurrency.EditValue = Nothing
                        glkCurrency.EditValue = String.Empty
                    End If
                    ' The date editors have no Else branch. A record with an empty or unparseable
                    ' date keeps the date left by the previously loaded record.
                    If .Item(clsNewSalesOrder.Created_UTC).ToString.Trim <> String.Empty AndAlso IsDate(.Item(clsNewSalesOrder.Created_UTC)) Then
                        dtTxnDate.EditValue = Date.Parse(.Item(clsNewSalesOrder.Created_UTC).ToString)
                    End If
                    If .Item(clsNewSalesOrder.Invoice_Date).ToString.Trim <> String.Empty AndAlso IsDate(.Item(clsNewSalesOrder.Invoice_Date)) Then
                        dtpInvoiceDate.EditValue = CDate(.Item(clsNewSalesOrder.Invoice_Date).ToString)
                    End If

                    ' The Cancelled column goes into txtStatus and the Status column into
                    ' txtRevision. txtStatus is what EnableControl receives at the end.
                    If .Item(clsNewSalesOrder.Cancelled).ToString.Trim <> String.Empty Then
                        txtStatus.Text = .Item(clsNewSalesOrder.Cancelled).ToString.Trim
                    Else
                        txtStatus.Text = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.Status).ToString.Trim <> String.Empty Then
                        txtRevision.Text = .Item(clsNewSalesOrder.Status).ToString.Trim
                    Else
                        txtRevision.Text = String.Empty
                    End If

                    If .Item(clsNewSalesOrder.Delivery_charges).ToString.Trim <> String.Empty Then
                        txtDeliveryCharges.Text = .Item(clsNewSalesOrder.Delivery_charges).ToString.Trim
                    Else
                        txtDeliveryCharges.Text = String.Empty
                    End If

                    If .Item(clsNewSalesOrder.Deposit).ToString.Trim <> String.Empty Then
                        txtLessDeposit.Text = .Item(clsNewSalesOrder.Deposit).ToString.Trim
                    Else
                        txtLessDeposit.Text = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.NetAmount).ToString.Trim <> String.Empty Then
                        txtNetAmount.Text = .Item(clsNewSalesOrder.NetAmount).ToString.Trim
                    Else
                        txtNetAmount.Text = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.ReceiveAmount).ToString.Trim <> String.Empty Then
                        txtReceiveAmount.EditValue = .Item(clsNewSalesOrder.ReceiveAmount).ToString.Trim
                    Else
                        txtReceiveAmount.EditValue = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.ShipSame).ToString.Trim <> String.Empty Then
                        ' CBool accepts a Boolean, a number, or text such as "True" or "1". Any
                        ' other non-empty text throws InvalidCastException.
                        ChkShipSameBill.Checked = CBool(.Item(clsNewSalesOrder.ShipSame))
                    Else
                        ChkShipSameBill.Checked = False
                    End If
                    If .Item(clsNewSalesOrder.TTL_TXN_TAX_AMT).ToString.Trim <> String.Empty Then
                        txtTxnTaxAmount.Text = .Item(clsNewSalesOrder.TTL_TXN_TAX_AMT).ToString.Trim
                    Else
                        txtTxnTaxAmount.Text = String.Empty
                    End If
                    ' The tax code is not trimmed, unlike the other lookups. When it is empty, the
                    ' lookup is cleared to Nothing only.
                    If .Item(clsNewSalesOrder.Tax_Code).ToString.Trim <> String.Empty Then
                        glkTaxScheme.EditValue = .Item(clsNewSalesOrder.Tax_Code).ToString
                    Else
                        glkTaxScheme.EditValue = Nothing
                    End If

                    ' The eight character fields are copied without checks. A DBNull field shows
                    ' as an empty box.
                    txtReserveCol1.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR1).ToString
                    txtReserveCol2.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR2).ToString
                    txtReserveCol3.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR3).ToString
                    txtReserveCol4.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR4).ToString
                    txtReserveCol5.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR5).ToString
                    txtReserveCol6.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR6).ToString
                    txtReserveCol7.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR7).ToString
                    txtReserveCol8.Text = .Item(clsNewSalesOrder.UDF_CSTM_CHAR8).ToString
                    ' As with the transaction dates, the custom date editors change only when the
                    ' field holds a valid date.
                    If .Item(clsNewSalesOrder.UDF_CSTM_DATE1).ToString.Trim <> String.Empty AndAlso IsDate(.Item(clsNewSalesOrder.UDF_CSTM_DATE1)) Then
                        dtpReserveCol9.EditValue = Date.Parse(.Item(clsNewSalesOrder.UDF_CSTM_DATE1).ToString)
                    End If

                    If .Item(clsNewSalesOrder.UDF_CSTM_DATE2).ToString.Trim <> String.Empty AndAlso IsDate(.Item(clsNewSalesOrder.UDF_CSTM_DATE2)) Then
                        dtpReserveCol10.EditValue = Date.Parse(.Item(clsNewSalesOrder.UDF_CSTM_DATE2).ToString)
                    End If

                    ' The IsNumeric guard means GetDouble only sees numeric text. Otherwise the
                    ' spin editor keeps its earlier value, for example the one from the previous
                    ' record.
                    If .Item(clsNewSalesOrder.UDF_CSTM_DEC1).ToString.Trim <> String.Empty AndAlso IsNumeric(.Item(clsNewSalesOrder.UDF_CSTM_DEC1).ToString) Then
                        spnReserveCol11.EditValue = Common.GetDouble(.Item(clsNewSalesOrder.UDF_CSTM_DEC1).ToString)
                    End If

                    If .Item(clsNewSalesOrder.UDF_CSTM_DEC2).ToString.Trim <> String.Empty AndAlso IsNumeric(.Item(clsNewSalesOrder.UDF_CSTM_DEC2).ToString) Then
                        spnReserveCol12.EditValue = Common.GetDouble(.Item(clsNewSalesOrder.UDF_CSTM_DEC2).ToString)
                    End If

                    If .Item(clsNewSalesOrder.UDF_CSTM_DEC3).ToString.Trim <> String.Empty AndAlso IsNumeric(.Item(clsNewSalesOrder.UDF_CSTM_DEC3).ToString) Then
                        spnReserveCol13.EditValue = Common.GetDouble(.Item(clsNewSalesOrder.UDF_CSTM_DEC3).ToString)
                    End If

                    If .Item(clsNewSalesOrder.UDF_CSTM_DEC4).ToString.Trim <> String.Empty AndAlso IsNumeric(.Item(clsNewSalesOrder.UDF_CSTM_DEC4).ToString) Then
                        spnReserveCol14.EditValue = Common.GetDouble(.Item(clsNewSalesOrder.UDF_CSTM_DEC4).ToString)
                    End If

                    If .Item(clsNewSalesOrder.UDF_CSTM_MEMO1).ToString.Trim <> String.Empty Then
                        MemoReserveCol15.EditValue = .Item(clsNewSalesOrder.UDF_CSTM_MEMO1).ToString.Trim
                    Else
                        MemoReserveCol15.EditValue = String.Empty
                    End If
                    If .Item(clsNewSalesOrder.Remark).ToString.Trim <> String.Empty Then
                        MemoRemark.Text = .Item(clsNewSalesOrder.Remark).ToString.Trim
                    Else
                        MemoRemark.Text = String.Empty
                    End If

                    ' This runs only after a row has been loaded, and it receives the cancelled
                    ' value rather than the Status column.
                    EnableControl(txtStatus.Text)
                End With
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each recognised search type clears the items, adds its own, and selects index 0. An
    ''' unrecognised type leaves the combo unchanged.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case CommonAll.Inv_Issued
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(CommonAll.Inv_Issued)
                cboStatus.SelectedIndex = 0
            Case clsNewSalesOrder.CLOSED
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(clsNewSalesOrder.CLOSED)
                cboStatus.SelectedIndex = 0
            ' The "POSTED" mode lists CommonAll.Issued rather than a value named POSTED.
            Case "POSTED"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(CommonAll.Issued)
                cboStatus.SelectedIndex = 0
            Case "ALL"
                cboStatus.Properties.Items.Clear()
                ' The empty item comes first and is selected. GetSalesDetails treats a blank
                ' status as no status filter, so "ALL" searches start unfiltered by status.
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(CommonAll.New_D)
                cboStatus.Properties.Items.Add(CommonAll.Normal)
                cboStatus.Properties.Items.Add(CommonAll.Deleted)
                cboStatus.SelectedIndex = 0
                ' Only the "ALL" mode blanks the gcTxnNo caption. The other modes leave the
                ' caption as it was.
                gcTxnNo.Caption = ""
        End Select

    End Sub

#End Region

#Region "Detail"
    ''' <summary>
    ''' Sender only decides whether an empty result is announced. The no-match message appears only
    ''' when a SimpleButton triggered the search.
    ''' </summary>
    Protected Sub GetSalesDetails(ByVal Sender As Object)
        Dim oSO As clsNewSalesOrder
        Dim dsSODetails As DataSet
        Dim Criteria As New clsNewSalesOrder.SearchSalesOrderCriteria

        If Not glkInvoiceNo.EditValue Is Nothing AndAlso glkInvoiceNo.EditValue.ToString.Trim <> String.Empty Then
            ' The invoice number and customer are tested after trimming but stored untrimmed. The
            ' SO number is stored trimmed.
            Criteria.strInvoiceNo = glkInvoiceNo.EditValue.ToString
        Else
            Criteria.strInvoiceNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim <> String.Empty Then
            Criteria.strSoNo = txtSearchSoNo.Text.Trim
        Else
            Criteria.strSoNo = String.Empty
        End If

        If Not glkSearchCustomer.EditValue Is Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            Criteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            Criteria.strCustomer = String.Empty
        End If

        ' A blank status item, such as the first item added in the "ALL" mode, becomes an empty
        ' status criterion.
        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            Criteria.strStatus = cboStatus.EditValue.ToString
        Else
            Criteria.strStatus = String.Empty
        End If


        ' Without an advanced-search object, the name, user, salesperson and date-range criteria
        ' keep whatever defaults a new SearchSalesOrderCriteria has.
        If Not oAdvancedSearch Is Nothing Then
            Criteria.CustomerName = Common.GetString(oAdvancedSearch.CustomerName)
            Criteria.CreatorUser = Common.GetString(oAdvancedSearch.CreatorUser)
            Criteria.ModUser = Common.GetString(oAdvancedSearch.ModifiedUser)
            Criteria.SalesPerson = Common.GetString(oAdvancedSearch.SalesPerson)
            Criteria.TxnDateFrom = oAdvancedSearch.TxnFromDate
            Criteria.TxnDateTo = oAdvancedSearch.TxnToDate
        End If


        ' The form's progress bar is passed to the sales-order object for this one query, and the
        ' reference is released after the result is handled.
        oSO = New clsNewSalesOrder(pbProgressBar)
        dsSODetails = oSO.GetSalesOrderDetailByInvoice(EXECUTABLE_TYPE, Criteria)


        ' If no dataset comes back, or it lacks the TxnMaster table, the grid keeps its previous
        ' list and no message is shown.
        If dsSODetails IsNot Nothing AndAlso dsSODetails.Tables.Contains(clsNewSalesOrder.TxnMaster) Then
            dstTxnList.Tables.Clear()
            ' The result table is copied for the same reason as in PopulateTxnMasterData: a table
            ' cannot sit in two DataSets.
            dstTxnList.Tables.Add(dsSODetails.Tables(clsNewSalesOrder.TxnMaster).Copy)
            Dim dvManager As New DataViewManager(dstTxnList)
            Dim dvView1 As DataView

            dvView1 = dvManager.CreateDataView(dstTxnList.Tables(clsNewSalesOrder.TxnMaster))
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = dvView1

            ' The stored column selection for this user and executable type is applied first. The
            ' Inv_Date caption is then set afterwards, so it is the last caption assigned here.
            ModGeneral.FillSelectedColumn(GridViewTxnList, CommonInvoice.MasterGridView, User1MstUserProfile.UserID, EXECUTABLE_TYPE)
            GridViewTxnList.Columns(CommonInvoice.Inv_Date).Caption = CommonInvoice.Inv_DateDisplay
            ' RowCount is read after binding, so the message reflects the new result. For example,
            ' a button search with zero matches shows msg_0012.
            If TypeOf (Sender) Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        oSO = Nothing
        ' These column settings run on every call, whether or not new data was bound. The
        ' cancelled column is hidden, and Status is removed from the customization form so the
        ' user cannot bring it back.
        GridViewTxnList.Columns(clsNewSalesOrder.CANCELLED).Visible = False
        GridViewTxnList.Columns(clsNewSalesOrder.Status).OptionsColumn.ShowInCustomizationForm = False

        ' Status becomes the first sort key in ascending order, so rows group by status before any
        ' other sorting the user applies.
        GridViewTxnList.Columns(clsNewSalesOrder.Status).SortIndex = 0
        GridViewTxnList.Columns(clsNewSalesOrder.Status).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub
#End Region

#End Region

#Region "Event"

#End Region

End Class

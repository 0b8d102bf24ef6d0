' Loads one sales or shipping transaction's master row into the form's header controls, rebuilds
' the status filter for a search type, and runs the shipping-list search that fills the
' transaction grid. PopulateTxnMasterData copies the caller's first table into ds, then reads its
' first row field by field into the edit controls. It finishes by passing the loaded status to
' EnableControl. FillStatusAccordingToSearch limits the status combo that GetSalesDetails later
' reads as its status criterion. GetSalesDetails copies the search result into dsDetail and binds
' a view of it to gcTxnList.
Imports eStockCard3.ShareFunction
Imports System.Data.SqlClient
Imports CtlLib

Partial Public Class XtraFrmShipList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds a single table, a copy of the master table passed to PopulateTxnMasterData; its tables
    ''' are cleared on every call, so it never mixes two transactions.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Receives a copy of the SO_LIST_DT search result; it is declared without New, so it must
    ''' already refer to a DataSet before GetSalesDetails clears it.
    ''' </summary>
    Dim dsDetail As DataSet

    ''' <summary>Populate transaction master data</summary>
    ''' <param name="dsMaster">Dataset of transaction master data</param>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)

        'clear existing data in dataset
        ds.Tables.Clear()

        'copy dataset from function argument 
        ds.Tables.Add(dsMaster.Tables(0).Copy())

        ' Only row 0 is read. If the copied table has no rows, every control keeps its previous
        ' value and EnableControl is not called.
        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then

            Dim dr As DataRow = ds.Tables(0).Rows(0)

            ' Each field follows the same pattern. ToString turns DBNull into an empty string, so
            ' null and blank cells both clear the control. Unlike most later fields, SO_NO is
            ' neither trimmed in the test nor in the copied value.
            If dr(_strEventSalesConstantTxnType.SO_NO).ToString() <> String.Empty Then
                txtSoNo.Text = dr(_strEventSalesConstantTxnType.SO_NO).ToString()
            Else
                txtSoNo.Text = String.Empty
            End If

            ' The presence of the SHIPPING_LIST_NO column decides whether TXN_NO is copied; when
            ' that column is absent, txtTxnNo keeps whatever text it already had.
            If ds.Tables(0).Columns.Contains(_strEventSalesConstantTxnType.SHIPPING_LIST_NO) Then
                If dr(_strEventSalesConstantTxnType.TXN_NO).ToString() <> String.Empty Then
                    txtTxnNo.Text = dr(_strEventSalesConstantTxnType.TXN_NO).ToString()
                Else
                    txtTxnNo.Text = String.Empty
                End If
            End If

            If dr(_strEventSalesConstantTxnType.CUSTOMER).ToString() <> String.Empty Then
                glkCustomer.EditValue = dr(_strEventSalesConstantTxnType.CUSTOMER).ToString().Trim()
            Else
                ' The control is set to Nothing and then to String.Empty, so its final EditValue
                ' is the empty string.
                glkCustomer.EditValue = CType(Nothing, String)
                glkCustomer.EditValue = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.ATTENTION_TO).ToString().Trim() <> String.Empty Then
                cboAttentionTo.EditValue = dr(_strEventSalesConstantTxnType.ATTENTION_TO).ToString().Trim()
            Else
                cboAttentionTo.EditValue = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.FAX_NO).ToString().Trim() <> String.Empty Then
                txtFaxNo.Text = dr(_strEventSalesConstantTxnType.FAX_NO).ToString().Trim()
            Else
                txtFaxNo.Text = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.TEL_NO).ToString().Trim() <> String.Empty Then
                txtCustTelNo.Text = dr(_strEventSalesConstantTxnType.TEL_NO).ToString().Trim()
            Else
                txtCustTelNo.Text = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.BILL_TO).ToString().Trim() <> String.Empty Then
                MemoBillto.Text = dr(_strEventSalesConstantTxnType.BILL_TO).ToString().Trim()
            Else
                MemoBillto.Text = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.CUST_PO).ToString().Trim() <> String.Empty Then
                txtCustPo.Text = dr(_strEventSalesConstantTxnType.CUST_PO).ToString().Trim()
            Else
                txtCustPo.Text = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.PAYMENT_TERM).ToString().Trim() <> String.Empty Then
                glkPaymentTerm.EditValue = dr(_strEventSalesConstantTxnType.PAYMENT_TERM).ToString().Trim()
            Else
                glkPaymentTerm.EditValue = CType(Nothing, String)
                glkPaymentTerm.EditValue = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.SALES_IN_CHARGE).ToString().Trim() <> String.Empty Then
                glkSalesInCharge.EditValue = dr(_strEventSalesConstantTxnType.SALES_IN_CHARGE).ToString().Trim()
            Else
                glkSalesInCharge.EditValue = CType(Nothing, String)
                glkSalesInCharge.EditValue = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.PRIORITY).ToString().Trim() <> String.Empty Then
                glkPriority.EditValue = dr(_strEventSalesConstantTxnType.PRIORITY).ToString().Trim()
            Else
                glkPriority.EditValue = CType(Nothing, String)
                glkPriority.EditValue = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.CURRENCY).ToString().Trim() <> String.Empty Then
                glkCurrency.EditValue = dr(_strEventSalesConstantTxnType.CURRENCY).ToString().Trim()
            Else
                glkCurrency.EditValue = CType(Nothing, String)
                glkCurrency.EditValue = String.Empty
            End If

            ' Unlike the text fields, the date is only written when the cell is non-blank and
            ' IsDate accepts it; a blank or unparsable value leaves dtTxnDate showing its previous
            ' date.
            If dr(_strEventSalesConstantTxnType.TXN_DATE).ToString().Trim() <> String.Empty Then
                If IsDate(dr(_strEventSalesConstantTxnType.TXN_DATE)) Then
                    dtTxnDate.EditValue = Date.Parse(dr(_strEventSalesConstantTxnType.TXN_DATE).ToString())
                End If
            End If

            If dr(_strEventSalesConstantTxnType.STATUS).ToString().Trim() <> String.Empty Then
                txtStatus.Text = dr(_strEventSalesConstantTxnType.STATUS).ToString().Trim()
            Else
                txtStatus.Text = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.REVISION).ToString().Trim() <> String.Empty Then
                txtRevision.Text = dr(_strEventSalesConstantTxnType.REVISION).ToString().Trim()
            Else
                txtRevision.Text = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.SHIP_TO_SAME_BILL_TO).ToString().Trim() <> String.Empty Then
                ' The raw cell is assigned to a Boolean property and relies on implicit
                ' conversion: True/False or numeric values convert, while a string that is not a
                ' Boolean would raise InvalidCastException.
                ChkShipSameBill.Checked = dr(_strEventSalesConstantTxnType.SHIP_TO_SAME_BILL_TO)
            Else
                ChkShipSameBill.Checked = False
            End If

            ' SHIP_BY is optional in the source table; without that column glkShipBy keeps its
            ' current value.
            If dr.Table.Columns.Contains(_strEventSalesConstantTxnType.SHIP_BY) Then
                glkShipBy.EditValue = Common.GetString(dr(_strEventSalesConstantTxnType.SHIP_BY))
            End If

            ' Reserve columns 1 to 8 are copied untrimmed, and DBNull becomes an empty string.
            txtReserveCol1.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL1).ToString()
            txtReserveCol2.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL2).ToString()
            txtReserveCol3.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL3).ToString()
            txtReserveCol4.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL4).ToString()
            txtReserveCol5.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL5).ToString()
            txtReserveCol6.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL6).ToString()
            txtReserveCol7.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL7).ToString()
            txtReserveCol8.Text = dr(_strEventSalesConstantTxnType.RESERVE_COL8).ToString()

            ' Reserve columns 9 and 10 behave like TXN_DATE: blank or non-date values leave the
            ' date editor unchanged rather than cleared.
            If dr(_strEventSalesConstantTxnType.RESERVE_COL9).ToString().Trim() <> String.Empty Then
                If IsDate(dr(_strEventSalesConstantTxnType.RESERVE_COL9)) Then
                    dtpReserveCol9.EditValue = Date.Parse(dr(_strEventSalesConstantTxnType.RESERVE_COL9).ToString())
                End If
            End If

            If dr(_strEventSalesConstantTxnType.RESERVE_COL10).ToString().Trim() <> String.Empty Then
                If IsDate(dr(_strEventSalesConstantTxnType.RESERVE_COL10)) Then
                    dtpReserveCol10.EditValue = Date.Parse(dr(_strEventSalesConstantTxnType.RESERVE_COL10).ToString())
                End If
            End If

            ' Reserve columns 11 to 14 are set only when IsNumeric accepts the text. For example,
            ' "12.5" is loaded, while "" or "abc" leaves the spin editor at its previous value.
            If dr(_strEventSalesConstantTxnType.RESERVE_COL11).ToString().Trim() <> String.Empty Then
                If IsNumeric(dr(_strEventSalesConstantTxnType.RESERVE_COL11).ToString()) Then
                    spnReserveCol11.EditValue = Common.GetDouble(dr(_strEventSalesConstantTxnType.RESERVE_COL11).ToString())
                End If
            End If

            If dr(_strEventSalesConstantTxnType.RESERVE_COL12).ToString().Trim() <> String.Empty Then
                If IsNumeric(dr(_strEventSalesConstantTxnType.RESERVE_COL12).ToString()) Then
                    spnReserveCol12.EditValue = Common.GetDouble(dr(_strEventSalesConstantTxnType.RESERVE_COL12).ToString())
                End If
            End If

            If dr(_strEventSalesConstantTxnType.RESERVE_COL13).ToString().Trim() <> String.Empty Then
                If IsNumeric(dr(_strEventSalesConstantTxnType.RESERVE_COL13).ToString()) Then
                    spnReserveCol13.EditValue = Common.GetDouble(dr(_strEventSalesConstantTxnType.RESERVE_COL13).ToString())
                End If
            End If

            If dr(_strEventSalesConstantTxnType.RESERVE_COL14).ToString().Trim() <> String.Empty Then
                If IsNumeric(dr(_strEventSalesConstantTxnType.RESERVE_COL14).ToString()) Then
                    spnReserveCol14.EditValue = Common.GetDouble(dr(_strEventSalesConstantTxnType.RESERVE_COL14).ToString())
                End If
            End If

            ' Reserve column 15 is trimmed and cleared to an empty string when blank, like the
            ' other memo fields.
            If dr(_strEventSalesConstantTxnType.RESERVE_COL15).ToString().Trim() <> String.Empty Then
                memoreserveCol15.EditValue = dr(_strEventSalesConstantTxnType.RESERVE_COL15).ToString().Trim()
            Else
                memoreserveCol15.EditValue = String.Empty
            End If

            If dr(_strEventSalesConstantTxnType.REMARK).ToString().Trim() <> String.Empty Then
                MemoRemark.Text = dr(_strEventSalesConstantTxnType.REMARK).ToString().Trim()
            Else
                MemoRemark.Text = String.Empty
            End If

            dr = Nothing

            ' This runs after every field is loaded, so EnableControl receives the trimmed status
            ' of this transaction.
            EnableControl(txtStatus.Text)

        End If
    End Sub

    ''' <summary>FillStatusAccordingToSearch.</summary>
    ''' <param name="SearchType">String.</param>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        ' Each case clears the combo and adds only the statuses for that search type, then selects
        ' the first item. A SearchType matching no case leaves the items and the selection as they
        ' were.
        Select Case SearchType
            Case _strStockInOutConstant.Active

                cboStatus.Properties.Items.Clear()

                cboStatus.Properties.Items.Add(_strEventSalesStatus.Outstanding)

                cboStatus.SelectedIndex = 0

            Case _strStockInOutConstant.Deleted

                cboStatus.Properties.Items.Clear()

                cboStatus.Properties.Items.Add(_strEventSalesStatus.Deleted)

                cboStatus.SelectedIndex = 0

            Case _strStockInOutConstant.Cancelled

                cboStatus.Properties.Items.Clear()

                cboStatus.Properties.Items.Add(_strEventSalesStatus.Cancelled)

                cboStatus.SelectedIndex = 0


            Case _strStockInOutConstant.All

                cboStatus.Properties.Items.Clear()

                ' The leading empty item is selected by default. GetSalesDetails turns a blank
                ' status into an empty strStatus, so the "All" search starts with no status
                ' filter.
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(_strEventSalesStatus.Deleted)
                cboStatus.Properties.Items.Add(_strEventSalesStatus.Cancelled)
                cboStatus.Properties.Items.Add(_strEventSalesStatus.Outstanding)

                cboStatus.SelectedIndex = 0

                ' The caption of gcTxnNo is cleared only for the All search type; the other cases
                ' leave it untouched.
                gcTxnNo.Caption = ""
        End Select

        ' The handler is called directly with Nothing as the event arguments, so it runs once
        ' after every rebuild, including an unmatched SearchType. It must not read its event
        ' arguments.
        cboStatus_SelectedIndexChanged(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Collects the search fields into a criteria object, queries GetSalesOrderDetailByShipping for
    ''' the client, and binds the SO_LIST_DT result to the transaction grid. sender only decides
    ''' whether a no-result message is shown.
    ''' </summary>
    Protected Sub GetSalesDetails(ByVal sender As Object)

        'search with default criteria

        'reset search criteria for every search transaction

        Dim mySales As clsNewSalesOrder
        Dim rsDs As DataSet
        Dim criteria As New clsNewSalesOrder.SearchSalesOrderCriteria

        ' For each criterion, a missing or whitespace-only value becomes String.Empty. Non-blank
        ' values are passed as typed, untrimmed, except the SO number, which is trimmed.
        If Not glkShipListNo.EditValue Is Nothing AndAlso glkShipListNo.EditValue.ToString().Trim() <> String.Empty Then
            criteria.strShippingListNo = glkShipListNo.EditValue.ToString()
        Else
            criteria.strShippingListNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim() <> String.Empty Then
            criteria.strSoNo = txtSearchSoNo.Text.Trim
        Else
            criteria.strSoNo = String.Empty
        End If

        If Not glkSearchCustomer.EditValue Is Nothing AndAlso glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
            Dim CustomerID As String = glkSearchCustomer.EditValue.ToString()
            criteria.strCustomer = CustomerID
        Else
            criteria.strCustomer = String.Empty
        End If


        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            Dim vStatus As String = cboStatus.EditValue.ToString()
            criteria.strStatus = vStatus
        Else
            criteria.strStatus = String.Empty
        End If

        ' The advanced-search object adds name, user, salesperson and date-range filters. When it
        ' is Nothing, those criteria fields keep the values they received from New.
        If Not theSearchSo Is Nothing Then
            criteria.CustomerName = Common.GetString(theSearchSo.CustomerName)
            criteria.CreatorUser = Common.GetString(theSearchSo.CreatorUser)
            criteria.ModUser = Common.GetString(theSearchSo.ModifiedUser)
            criteria.SalesPerson = Common.GetString(theSearchSo.SalesPerson)
            criteria.TxnDateFrom = theSearchSo.TxnFromDate
            criteria.TxnDateTo = theSearchSo.TxnToDate
        End If

        mySales = New clsNewSalesOrder(gblnIsUseCommandLogFile)
        rsDs = mySales.GetSalesOrderDetailByShipping(gstrClientID, criteria)

        ' If the call returns Nothing or lacks SO_LIST_DT, dsDetail and the grid keep the previous
        ' result.
        If Not rsDs Is Nothing AndAlso rsDs.Tables.Contains("SO_LIST_DT") Then

            ' The table is copied into dsDetail, so the grid is bound to this form's own copy
            ' rather than to the returned DataSet.
            dsDetail.Tables.Clear()
            dsDetail.Tables.Add(rsDs.Tables("SO_LIST_DT").Copy())

            Dim dvm As New DataViewManager(dsDetail)
            Dim dv As DataView = dvm.CreateDataView(dsDetail.Tables("SO_LIST_DT"))

            'Transaction Log List
            gcTxnList.DataSource = Nothing
            ' The grid is bound through a DataView over dsDetail's table, created via a
            ' DataViewManager.
            gcTxnList.DataSource = dv

            'Set gridview property
            SetGridViewProperty(GridViewTxnList, "SO_LIST_MT", gLoginUser.UserID, gstrClientID)

            ' This runs after SetGridViewProperty, so this caption is the one left on MODULE_TYPE.
            GridViewTxnList.Columns("MODULE_TYPE").Caption = "SLIP TYPE"

            ' The "no records" message appears only when a SimpleButton triggered the search.
            ' Other callers, such as code passing Me, get an empty grid silently.
            If TypeOf sender Is DevExpress.XtraEditors.SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

        End If

        mySales = Nothing

        ' These settings run even when no result was bound, so the grid must already contain the
        ' CREATED_DATE and STATUS_NO columns.
        GridViewTxnList.Columns("CREATED_DATE").Visible = False
        GridViewTxnList.Columns("CREATED_DATE").OptionsColumn.ShowInCustomizationForm = False

        ' STATUS_NO becomes the first sort key, ascending, so rows are grouped by status order
        ' regardless of how the query returned them.
        GridViewTxnList.Columns("STATUS_NO").SortIndex = 0
        GridViewTxnList.Columns("STATUS_NO").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub

End Class

' Lets the user search reserved stock lines on the release form, show them in the grid, and print
' the grid as a list. The clear handler resets every criteria box and turns back on the controls
' that pnDisableCheckBox turns off. The find handler and the advanced-filter handler each build a
' SQL condition fragment in the shared builder sb. Both pass it to Get_Reserve_Stock_Info and bind
' the first returned table to gc through a DataView. The advanced filter keeps its last result in
' AdvSearch between calls. Only the clear handler replaces it with a fresh result.
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStockRelease
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Query object shared by both search handlers. Each search gets its grid rows through
    ''' Get_Reserve_Stock_Info.
    ''' </summary>
    Private g_stock_release As New clsStockRelease
    Dim Criteria As String
    ''' <summary>
    ''' Last advanced search result. It is handed back to the search dialog on the next advanced
    ''' filter and reset to a new empty result by cmdClear_Click.
    ''' </summary>
    Dim AdvSearch As AdvancedSearchResult

#Region "Items / Lot No. / Invoice No."
    ''' <summary>
    ''' Returns the form to its starting state for a new search. It undoes the locks set by
    ''' pnDisableCheckBox, unbinds the grid and reloads the item combo.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Criteria = "" '20121013
        AdvSearch = New AdvancedSearchResult

        Me.cboRTxnNo.Text = "" '20121010
        ' The item lookup is cleared through EditValue twice and then through Text, so both the
        ' bound value and the shown text end up empty.
        Me.cboRItemCode.EditValue = Nothing
        Me.cboRItemCode.EditValue = String.Empty
        Me.cboRItemCode.Text = "" '20121010
        txtRLotNo.Text = "" '20121010

        Me.memoRRmk.Text = ""

        txtRVendorInvoiceNo.Text = "" '20130214
        txtRVendorDONo.Text = "" '20130306
        txtRSerialNo.Text = "" '20130214
        txtRRemark.Text = "" '20130214
        txtROurPONo.Text = "" '20130305
        txtROurInvoiceNo.Text = "" '20130214
        txtROurDONo.Text = "" '20130214
        txtROrderNo.Text = "" '20130214
        txtRLotNo.Text = "" '20130409
        txtRItemSpec.Text = ""
        txtRItemGroup.Text = ""
        txtRItemCategory.Text = ""
        txtRItemEPC.Text = ""
        txtRBatchNo.Text = "" '20121010
        txtRCustPONO.Text = ""
        txtTxnNo.Text = ""
        lblTotalQty.Text = ""
        txtRReserveCol1.Text = ""
        txtRReserveCol2.Text = ""
        txtRReserveCol3.Text = ""
        txtRReserveCol4.Text = ""
        txtRReserveCol5.Text = ""
        txtRReserveCol6.Text = ""
        txtRReserveCol7.Text = ""
        txtRReserveCol8.Text = ""
        chkRReserveCol9.Checked = False
        chkRReserveCol10.Checked = False
        dtpRReserveCol11.Text = ""
        dtpRReserveCol12.Text = ""
        spnRReserveCol13.Text = ""
        spnRReserveCol14.Text = ""
        memoRReserveCol15.Text = ""
        ' These lines re-enable the grid editing, the select-all box, the release buttons and
        ' panel, and reserve fields 9 to 15. These are the controls pnDisableCheckBox switches
        ' off. Label printing stays off until something turns it back on.
        gv.OptionsBehavior.Editable = True
        gc.DataSource = Nothing
        gc.DataMember = Nothing
        chkAll.Checked = False
        chkAll.Enabled = True
        cmdPickRls.Enabled = True
        cmdRelease.Enabled = True
        dpnlRelease.Enabled = True
        cmdPrintLbl.Enabled = False
        'ADDED 20130510
        chkRReserveCol9.Enabled = True
        chkRReserveCol10.Enabled = True
        dtpRReserveCol11.Enabled = True
        dtpRReserveCol12.Enabled = True
        spnRReserveCol13.Enabled = True
        spnRReserveCol14.Enabled = True
        memoRReserveCol15.Enabled = True
        cmdRFilter.Enabled = True
        'END OF ADD
        Call FillMaterialCombo(gDBSetting, 1, gUserSiteID, cboRItemCode, ItemType.All)

        ' Focus returns to the transaction-number box, the first search field.
        cboRTxnNo.Focus()
    End Sub

    ''' <summary>
    ''' Builds an equality condition for each non-blank criteria box and joins them with AND. It
    ''' then loads the matching reserved stock into the grid. All boxes blank gives an empty
    ''' fragment, which is still passed to the query.
    ''' </summary>
    Private Sub cmdRFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRFind.Click
        Dim ds As DataSet
        Dim view As DataView
        Dim viewmanager As DataViewManager

        ' A new builder on each click, so conditions from an earlier search are not carried over.
        sb = New System.Text.StringBuilder

        If cboRTxnNo.Text.Trim <> String.Empty Then
            ' "AND " is added only once something is already in the builder, so the fragment never
            ' starts with AND. For example, transaction T1 and lot L2 give "STK_REL.Txn_No = 'T1'
            ' AND STK_REL.Lot_No = 'L2' ". Every later block follows the same pattern.
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Txn_No = '" & gFromSqlToString(cboRTxnNo.Text.Trim) & "' ")
        End If

        If cboRItemCode.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Item_Cde = '" & gFromSqlToString(cboRItemCode.Text.Trim) & "' ")
        End If

        If Me.txtRSerialNo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Serial_No = '" & gFromSqlToString(Me.txtRSerialNo.Text.Trim) & "' ")
        End If

        If Me.txtRLotNo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Lot_No = '" & gFromSqlToString(Me.txtRLotNo.Text.Trim) & "' ")
        End If


        'Batch No.                     
        If txtRBatchNo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Batch_No = '" & gFromSqlToString(txtRBatchNo.Text.Trim) & "' ")
        End If

        'Order No. 
        If Me.txtROrderNo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Order_No = '" & gFromSqlToString(Me.txtROrderNo.Text.Trim) & "' ")
        End If

        '---Our DO.
        If txtROurDONo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Our_Do_No = '" & gFromSqlToString(txtROurDONo.Text.Trim) & "' ")
        End If

        '---Vendor DO.
        If txtRVendorDONo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Vendor_Do_No = '" & gFromSqlToString(txtRVendorDONo.Text.Trim) & "' ")
        End If

        '---Our PO.
        If txtROurPONo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Our_Po_No = '" & gFromSqlToString(txtROurPONo.Text.Trim) & "' ")
        End If

        '---Cust. PO.
        If txtRCustPONO.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Cust_Po_No = '" & gFromSqlToString(txtRCustPONO.Text.Trim) & "' ")
        End If

        '---Our Invoice
        If txtROurInvoiceNo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Our_Invoice_No = '" & gFromSqlToString(txtROurInvoiceNo.Text.Trim) & "' ")
        End If

        '---Vendor Invoice
        If txtRVendorInvoiceNo.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Vendor_Invoice_No = '" & gFromSqlToString(txtRVendorInvoiceNo.Text.Trim) & "' ")
        End If


        '20130214 - Item Group
        If txtRItemGroup.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Item_Group = '" & gFromSqlToString(txtRItemGroup.Text.Trim) & "' ")
        End If

        '20130214 - Item Category
        If txtRItemCategory.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Item_Category = '" & gFromSqlToString(txtRItemCategory.Text.Trim) & "' ")
        End If

        '20130214 - Item Specification
        If txtRItemSpec.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            sb.Append("STK_REL.Item_Spec = '" & gFromSqlToString(txtRItemSpec.Text.Trim) & "' ")
        End If

        '20130214 - EPC Code
        If txtRItemEPC.Text.Trim <> String.Empty Then
            If sb.ToString <> String.Empty Then
                sb.Append("AND ")
            End If
            ' EPC is matched on the stkBal alias, not STK_REL, unlike the other criteria.
            sb.Append("stkBal.EPC_Code = '" & gFromSqlToString(txtRItemEPC.Text.Trim) & "' ")
        End If

        '20121010
        gc.DataSource = Nothing
        ds = New DataSet
        ds = g_stock_release.Get_Reserve_Stock_Info(gDBSetting, gUserSiteID, sb.ToString)
        '20121003
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        viewmanager = New DataViewManager(ds)
        view = viewmanager.CreateDataView(ds.Tables(0))
        gc.DataSource = view
        gv.OptionsView.ColumnAutoWidth = False
        ' The column layout is applied after binding so it acts on the columns of the new data
        ' source. Focus then goes to the Select cell of row 0 so the first row can be ticked at
        ' once.
        AdjustColView(gv, ScrID, gLoginUser.UserID, gUserSiteID)
        gv.SelectCell(0, gv.Columns("Select"))
        gv.Focus()

    End Sub

    ''' <summary>
    ''' Opens the advanced search dialog and turns its chosen item, location, serial and expiry
    ''' filters into a condition fragment. It loads the grid only when the dialog reports success.
    ''' </summary>
    Private Sub cmdRAdvFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRAdvFilter.Click
        Dim ds As DataSet
        Dim view As DataView
        Dim viewmanager As DataViewManager

        sb = New System.Text.StringBuilder
        Call clearAdvFilter() '20120913

        ' The previous result goes into the dialog, and whatever comes back replaces it for the
        ' next call.
        AdvSearch = XtraFrmAdvancedSearch.PerformAdvancedSearch(AdvSearch)

        ' When the search is not confirmed the handler does nothing further, and the grid keeps
        ' its current data.
        If AdvSearch.m_SearchOK = True Then

            'Item
            If AdvSearch.m_strItemCodeFilter.ToString.Trim <> String.Empty Then
                If sb.ToString <> String.Empty Then
                    sb.Append("AND ")
                End If
                ' The filter text is placed between the quotes of an IN list as it stands, without
                ' going through gFromSqlToString.
                sb.Append("STK_REL.Item_Cde IN ( '" & AdvSearch.m_strItemCodeFilter.ToString & "' ) ")
            End If

            'Location
            If AdvSearch.m_strLocationCodeFilter.ToString.Trim <> String.Empty Then
                If sb.ToString <> String.Empty Then
                    sb.Append("AND ")
                End If
                sb.Append("stkBal.Location_Cde IN ( '" & AdvSearch.m_strLocationCodeFilter.ToString & "' ) ")
            End If

            'Serial No
            If AdvSearch.m_strSerialNoFilter.ToString.Trim <> String.Empty Then
                If sb.ToString <> String.Empty Then
                    sb.Append("AND ")
                End If
                sb.Append("STK_REL.Serial_No IN ( '" & AdvSearch.m_strSerialNoFilter.ToString & "' ) ")
            End If

            'Expiry Date
            If AdvSearch.m_strStockTableFilter.ToString.Trim <> String.Empty Then
                If sb.ToString <> String.Empty Then
                    sb.Append("AND ")
                End If
                ' Here the filter text supplies the comparison itself, operator and value, after
                ' the expiry-date column, not a value list.
                sb.Append("stkSum.Expiry_Date " & AdvSearch.m_strStockTableFilter.ToString & " ")
            End If

            gc.DataSource = Nothing
            ds = New DataSet
            ds = g_stock_release.Get_Reserve_Stock_Info(gDBSetting, gUserSiteID, sb.ToString)

            If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            viewmanager = New DataViewManager(ds)
            view = viewmanager.CreateDataView(ds.Tables(0))
            gc.DataSource = view
            gv.OptionsView.ColumnAutoWidth = False
            AdjustColView(gv, ScrID, gLoginUser.UserID, gUserSiteID)
            gv.SelectCell(0, gv.Columns("Select"))
            gv.Focus()
        End If

    End Sub

#End Region

#Region "Print"
    ''' <summary>
    ''' Prints the grid as it is shown. It stops with a message when the grid has no rows or
    ''' printing is unavailable for the control.
    ''' </summary>
    Private Sub cmdPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintList.Click

        If gv.RowCount = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        Else
            If Not gc.IsPrintingAvailable Then
                DevExpress.XtraEditors.XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0024, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub

            End If

            ' The same reserve screen title is passed for both title arguments.
            Call PrintDataGrid(gc, ScrTitle_StkReserve, ScrTitle_StkReserve, False, False)

        End If

    End Sub
#End Region

End Class

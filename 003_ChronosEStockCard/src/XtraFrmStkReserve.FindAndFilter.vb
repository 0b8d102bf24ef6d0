' Builds SQL filter text from the search controls, asks clsStockReserve.Get_Stock_Info for
' matching stock rows and binds the first returned table to the grid gc through a DataView. Three
' buttons build the filter in different ways: one test per filled text box, an item search dialog,
' or an advanced search dialog. The advanced search result is kept in adsResult and passed back in
' on the next run. All three handlers share clsStockReservation, rebuild strWhere from scratch and
' clear the grid before querying, then save the grid layout under "stkreserve" after a successful
' bind. The clear button resets every input, the advanced search state and the grid, and reopens
' the reservation dock panel.
Imports System.Text
Imports DevExpress.XtraEditors

Partial Public Class XtraFrmStkReserve
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' One data-access object serves all three search handlers for the life of the form.
    ''' </summary>
    Dim clsStockReservation As New clsStockReserve
    ''' <summary>
    ''' Each search handler starts a new builder, so no clause from an earlier search carries over.
    ''' </summary>
    Dim strWhere As StringBuilder
    Dim strCriteria As String

    ''' <summary>
    ''' Kept between clicks so the advanced search dialog is handed the previous result. cmdClear
    ''' replaces it with a new, empty one.
    ''' </summary>
    Dim adsResult As AdvancedSearchResult

    Private Sub cmdFind_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        strWhere = New StringBuilder
        ' A separator is written only once some clause exists, so the text never begins with " and
        ' ". Every box below repeats this pattern: with item code and lot number filled, the text
        ' is the item-code test, then " and ", then the lot-number test.
        If cboItemCode.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            ' The value goes through Common.Parse before it is placed between single quotes. Each
            ' test is an equality on the whole trimmed value, not a partial match.
            strWhere.Append(" a.Item_Code = '" & Common.Parse(cboItemCode.Text.Trim) & "' ")
        End If

        If txtSerialNo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Serial_No= '" & Common.Parse(txtSerialNo.Text.Trim) & "' ")
        End If

        If txtLotNo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Lot_No = '" & Common.Parse(txtLotNo.Text.Trim) & "' ")
        End If

        If txtBatchNo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Batch_No = '" & Common.Parse(txtBatchNo.Text.Trim) & "' ")
        End If

        If txtOrderNo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.SO_No = '" & Common.Parse(txtOrderNo.Text.Trim) & "' ")
        End If

        If txtOurDONo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.IV_DO_No = '" & Common.Parse(txtOurDONo.Text.Trim) & "' ")
        End If

        If txtVendorDONo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.IV_Tax_DO_No = '" & Common.Parse(txtVendorDONo.Text.Trim) & "' ")
        End If

        If txtOurPONo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.PO_No = '" & Common.Parse(txtOurPONo.Text.Trim) & "' ")
        End If

        If txtCustPONO.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Doc_No2 = '" & Common.Parse(txtCustPONO.Text.Trim) & "' ")
        End If

        If txtOurInvoiceNo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Ref_DocNo = '" & Common.Parse(txtOurInvoiceNo.Text.Trim) & "' ")
        End If

        If txtVendorInvoiceNo.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Ref_Tax_No = '" & Common.Parse(txtVendorInvoiceNo.Text.Trim) & "' ")
        End If

        If txtItemGroup.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Item_Group = '" & Common.Parse(txtItemGroup.Text.Trim) & "' ")
        End If

        If txtItemCategory.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Item_Category = '" & Common.Parse(txtItemCategory.Text.Trim) & "' ")
        End If

        If txtItemSpec.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Item_Spec = '" & Common.Parse(txtItemSpec.Text.Trim) & "' ")
        End If

        If txtItemEPC.Text.Trim <> String.Empty Then
            If strWhere.ToString <> String.Empty Then
                strWhere.Append(" and ")
            End If
            strWhere.Append(" a.Item_Epc = '" & Common.Parse(txtItemEPC.Text.Trim) & "' ")
        End If

        ' With every box blank the search is refused with msg_0013, and the grid keeps its current
        ' rows because it has not been cleared yet.
        If strWhere.ToString = String.Empty Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0013, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        'Populate Grid Control
        gc.DataSource = Nothing
        Dim ds As DataSet = New DataSet

        ds = clsStockReservation.Get_Stock_Info(gp_strLoginCode, gp_strUserLocation, strWhere.ToString)
        ' The grid was already cleared above, so a missing dataset, a dataset without tables or an
        ' empty first table leaves it blank after msg_0012.
        If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
            XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim dataView As DataView
        Dim dataViewManager As DataViewManager
        ' Only the first table of the dataset is shown, bound through a DataView created by the
        ' DataViewManager.
        dataViewManager = New DataViewManager(ds)
        dataView = dataViewManager.CreateDataView(ds.Tables(0))
        gc.DataSource = dataView

        ' The layout is saved per user and location under the key "stkreserve", the same key the
        ' other two search handlers use.
        Call SaveLayoutModified(gv, "stkreserve", gp_objLoginUser.UserID, gp_strUserLocation)

        ' The row check above guarantees that row 0 exists, so the cursor lands on the first row's
        ' TXN_NO cell.
        gv.SelectCell(0, gv.Columns("TXN_NO"))
        gv.Focus()
    End Sub

    Private Sub cmdFilter_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdFilter.Click
        strWhere = New StringBuilder
        ' The item search dialog starts from the text in the item box and is limited to inventory
        ' items.
        Dim srcItem As SearchItemResult = XtraFrmSearchItem.SearchItemResults(cboItemCode.Text.Trim, True, ItemType.Inventory)
        ' If the dialog does not report success, nothing changes: the grid and the item box keep
        ' their contents.
        If srcItem.bStatus Then
            ' Unlike the find button, this handler passes text that starts with " and " ahead of
            ' the dialog's clause.
            strWhere.Append(" and " & srcItem.strWhereClause & " ")

            'Populate Grid Control
            gc.DataSource = Nothing
            Dim ds As DataSet = New DataSet

            ds = clsStockReservation.Get_Stock_Info(gp_strLoginCode, gp_strUserLocation, strWhere.ToString)
            If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim dataView As DataView
            Dim dataViewManager As DataViewManager
            dataViewManager = New DataViewManager(ds)
            dataView = dataViewManager.CreateDataView(ds.Tables(0))
            gc.DataSource = dataView
            ' Auto width is switched off so columns keep their own widths instead of being fitted
            ' to the grid's width.
            gv.OptionsView.ColumnAutoWidth = False

            Call SaveLayoutModified(gv, "stkreserve", gp_objLoginUser.UserID, gp_strUserLocation)

            ' The chosen codes are shown as placeholder text with no edit value. One code A shows
            ' "A", and codes A and B show "A ...". This step runs only when rows came back,
            ' because the empty-result exit above skips it.
            cboItemCode.EditValue = Nothing
            If srcItem.arrItemCode.Count = 1 Then
                cboItemCode.Properties.NullText = srcItem.arrItemCode(0).ToString
            ElseIf srcItem.arrItemCode.Count > 1 Then
                cboItemCode.Properties.NullText = srcItem.arrItemCode(0).ToString & " ..."
            End If
        End If
    End Sub

    Private Sub cmdAdvFilter_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdAdvFilter.Click
        Try
            strWhere = New StringBuilder

            'Clear Search
            ClearSearch()

            ' The previous result goes into the dialog, and the dialog's return value replaces
            ' adsResult whether or not m_SearchOK is set.
            adsResult = XtraFrmAdvancedSearch.PerformAdvancedSearch(adsResult)

            If adsResult.m_SearchOK Then
                'Search By List of Items
                If adsResult.m_strItemCodeFilter.ToString.Trim <> String.Empty Then
                    If strWhere.ToString <> String.Empty Then
                        strWhere.Append(" and ")
                    End If
                    ' The item list is placed between the parentheses exactly as the dialog built
                    ' it, so it must already be valid SQL list text.
                    strWhere.Append("a.Item_Code in (" & adsResult.m_strItemCodeFilter.ToString & ")")
                End If

                'Search By List of Locations
                If adsResult.m_strLocationCodeFilter.ToString.Trim <> String.Empty Then
                    If strWhere.ToString <> String.Empty Then
                        strWhere.Append(" and ")
                    End If
                    strWhere.Append("a.Location_Code in (" & adsResult.m_strLocationCodeFilter.ToString & ")")
                End If

                'Search By List of Serial No
                If adsResult.m_strSerialNoFilter.ToString.Trim <> String.Empty Then
                    If strWhere.ToString <> String.Empty Then
                        strWhere.Append(" and ")
                    End If
                    strWhere.Append(" a.Serial_No in (" & adsResult.m_strSerialNoFilter.ToString & ")")
                End If

                ''Search By Other Stock Table Search
                If adsResult.m_strStockTableFilter.ToString.Trim <> String.Empty Then
                    If strWhere.ToString <> String.Empty Then
                        strWhere.Append(" and ")
                    End If
                    ' The stock-table filter is a ready-made condition and is appended without
                    ' change.
                    strWhere.Append(" " & adsResult.m_strStockTableFilter.ToString & " ")
                End If

                'Populate Grid Control
                gc.DataSource = Nothing
                Dim ds As DataSet = New DataSet
                ' This handler has no blank-criteria check. If all four filters are empty,
                ' Get_Stock_Info receives an empty string.
                ds = clsStockReservation.Get_Stock_Info(gp_strLoginCode, gp_strUserLocation, strWhere.ToString)
                If ds Is Nothing OrElse ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                    XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                Dim dataView As DataView
                Dim dataViewManager As DataViewManager
                dataViewManager = New DataViewManager(ds)
                dataView = dataViewManager.CreateDataView(ds.Tables(0))
                gc.DataSource = dataView
                gv.OptionsView.ColumnAutoWidth = False

                Call SaveLayoutModified(gv, "stkreserve", gp_objLoginUser.UserID, gp_strUserLocation)

                gv.SelectCell(0, gv.Columns("TXN_NO"))
                gv.Focus()
            End If
        Catch ex As Exception
            ' Any exception from the dialog, the query or the bind ends up here, and only its
            ' message is shown.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub cmdClear_Click(ByVal c As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        txtTxnNo.Text = ""
        cboItemCode.EditValue = Nothing
        cboItemCode.EditValue = String.Empty
        cboCustomerID.Text = ""
        cboCustomerID.Properties.NullText = ""
        txtVendorInvoiceNo.Text = ""
        txtVendorDONo.Text = ""
        txtSerialNo.Text = ""
        txtRemark.Text = ""
        txtOurPONo.Text = ""
        txtOurInvoiceNo.Text = ""
        txtOurDONo.Text = ""
        txtOrderNo.Text = ""
        txtLotNo.Text = ""
        txtItemSpec.Text = ""
        txtItemGroup.Text = ""
        txtItemCategory.Text = ""
        txtItemEPC.Text = ""
        txtBatchNo.Text = ""
        txtCustPONO.Text = ""
        memRmk.Text = ""

        strCriteria = ""
        lblTotalQty.Text = ""
        ' A fresh result means the next advanced search starts without the criteria that adsResult
        ' held.
        adsResult = New AdvancedSearchResult

        txtReserveCol1.Text = ""
        txtReserveCol2.Text = ""
        txtReserveCol3.Text = ""
        txtReserveCol4.Text = ""
        txtReserveCol5.Text = ""
        txtReserveCol6.Text = ""
        txtReserveCol7.Text = ""
        txtReserveCol8.Text = ""
        chkReserveCol9.Checked = False
        chkReserveCol10.Checked = False
        dtpReserveCol11.Text = ""
        dtpReserveCol12.Text = ""
        spnReserveCol13.Text = ""
        spnReserveCol14.Text = ""
        memoReserveCol15.Text = ""

        ' The grid is made editable again and emptied so that a new set of rows can be searched
        ' and ticked.
        gv.OptionsBehavior.Editable = True
        gc.DataSource = Nothing
        gc.DataMember = Nothing
        chkAll.Checked = False
        ' Reserve is re-enabled and label printing is disabled, because cmdPrintLbl sends txtTxnNo
        ' as the reservation number and txtTxnNo was cleared above.
        cmdReserve.Enabled = True
        cmdPrintLbl.Enabled = False

        ' The reservation panel is enabled and shown again, and focus moves to its layout.
        dpnlReserve.Enabled = True
        dpnlReserve.Show()
        lycDockPanel1.Focus()

        Call GoToFirstRecord()
    End Sub

End Class

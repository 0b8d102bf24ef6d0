' Loads a sales return's master row and detail tables into the form's editors and grids, and runs
' the search that fills the transaction list grid. PopulateTxnMasterData copies the first table of
' the given DataSet into mdsSalesReturn, pushes its first row into the header controls, and ends
' by passing the status text to EnableControl. PopulateTxnDetailData replaces the tables of
' m_dsSalesReturnDetail with copies, binds them through DataViews to gc and gcNonInventory, and
' registers each UOM code before the grid columns are formatted. FillStatusAccordingToSearch
' limits cboStatus to the statuses that fit a search type. GetSalesDetails reads that combo and
' the other search controls into criteria and binds the result to gcTxnList.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid

Partial Public Class XtraFrmSalesReturn
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Functions & Methods"

    ''' <summary>
    ''' Requires dsDetail to hold at least one table, plus a table named
    ''' DBT_SALES_RETURN_NON_INVENTORY_DETAIL whenever that branch runs. A missing table name makes
    ''' Tables(name) return Nothing, so Copy throws.
    ''' </summary>
    Protected Sub PopulateTxnDetailData(ByVal dsDetail As DataSet)
        With m_dsSalesReturnDetail
            .Tables.Clear()
            ' The first table is taken by position, whatever its name, and renamed on the next
            ' line so that later lookups by name find it. Copying keeps grid edits out of the
            ' caller's DataSet.
            .Tables.Add(dsDetail.Tables(0).Copy())
            .Tables(0).TableName = clsConstant.DBT_SALES_RETURN_DETAIL
            ' AcceptChanges marks every loaded row Unchanged, so later grid edits show as Added,
            ' Modified or Deleted against the loaded state.
            .AcceptChanges()
        End With

        Dim dvwSalesReturnDetail As DataView
        ' The same DataViewManager also creates the non-inventory view further down.
        Dim objDataViewManager As DataViewManager = New DataViewManager(m_dsSalesReturnDetail)
        dvwSalesReturnDetail = objDataViewManager.CreateDataView(m_dsSalesReturnDetail.Tables(clsConstant.DBT_SALES_RETURN_DETAIL))
        With gc
            ' Clearing DataSource first makes the grid drop its old binding. ForceInitialize then
            ' builds the columns from the new view before AddFormatToGridColumn formats them.
            .DataSource = Nothing
            .DataSource = dvwSalesReturnDetail
            .ForceInitialize()
        End With

        'we need to add  the displayformat to the uom codes column
        For Each drDtl As DataRow In m_dsSalesReturnDetail.Tables(0).Rows
            ' Reading a field of a Deleted row throws DeletedRowInaccessibleException, so such
            ' rows are skipped.
            If drDtl.RowState = DataRowState.Deleted Then
                Continue For
            End If
            ' Each row's UOM code goes to AddUOMIntoHashTbl before the columns are formatted. A
            ' null code arrives as an empty string.
            AddUOMIntoHashTbl(drDtl(clsConstant.BCT_UOM_CD).ToString())
        Next

        AddFormatToGridColumn()

        ' The non-inventory table and its grid are loaded only when the dataset does not already
        ' contain a table of that name.
        If Not m_dsSalesReturnDetail.Tables.Contains(clsConstant.DBT_SALES_RETURN_NON_INVENTORY_DETAIL) Then
            With m_dsSalesReturnDetail
                .Tables.Add(dsDetail.Tables(clsConstant.DBT_SALES_RETURN_NON_INVENTORY_DETAIL).Copy())
                .Tables(clsConstant.DBT_SALES_RETURN_NON_INVENTORY_DETAIL).AcceptChanges()
            End With

            Dim dvwSalesReturnNonInvtDetail As DataView
            dvwSalesReturnNonInvtDetail = objDataViewManager.CreateDataView(m_dsSalesReturnDetail.Tables(clsConstant.DBT_SALES_RETURN_NON_INVENTORY_DETAIL))
            With gcNonInventory
                .DataSource = Nothing
                .DataSource = dvwSalesReturnNonInvtDetail
                .ForceInitialize()
            End With

            AddFormatToGridNonInventoryColumn()
        End If
    End Sub

    ''' <summary>
    ''' Only row 0 of the first table is read, and any further rows are ignored. If that table has
    ''' no rows, the method exits early, every control keeps its previous value and EnableControl is
    ''' not called.
    ''' </summary>
    Protected Sub PopulateTxnMasterData(ByVal dsMaster As DataSet)
        With mdsSalesReturn
            .Tables.Clear()
            .Tables.Add(dsMaster.Tables(0).Copy())
        End With

        If Not mdsSalesReturn.Tables.Count > 0 Then
            Exit Sub
        End If

        If Not mdsSalesReturn.Tables(0).Rows.Count > 0 Then
            Exit Sub
        End If

        Dim dr As DataRow = mdsSalesReturn.Tables(0).Rows(0)
        ' DBNull.ToString gives an empty string, so null columns take the else branch throughout
        ' this method.
        If dr(clsConstant.BCT_SO_NO).ToString() <> String.Empty Then
            txtSoNo.Text = dr(clsConstant.BCT_SO_NO).ToString
        Else
            txtSoNo.Text = String.Empty
        End If

        ' The sales return number column is optional. Without it, txtTxnNo keeps whatever it
        ' already showed.
        If mdsSalesReturn.Tables(0).Columns.Contains(clsConstant.BCT_SALES_RETURN_NO) Then
            If dr(clsConstant.BCT_SALES_RETURN_NO).ToString() <> String.Empty Then
                txtTxnNo.Text = dr(clsConstant.BCT_SALES_RETURN_NO).ToString
            Else
                txtTxnNo.Text = String.Empty
            End If
        End If


        ' Lookup values are trimmed. In the empty case, Nothing is assigned and then String.Empty,
        ' so the editor ends with an empty string rather than Nothing.
        If dr(clsConstant.BCT_CUST_CD).ToString() <> String.Empty Then
            glkCustomer.EditValue = dr(clsConstant.BCT_CUST_CD).ToString().Trim()
        Else
            glkCustomer.EditValue = Nothing
            glkCustomer.EditValue = String.Empty
        End If

        If dr(clsConstant.BCT_ATTENTION_TO).ToString().Trim() <> String.Empty Then
            cboAttentionTo.EditValue = dr(clsConstant.BCT_ATTENTION_TO).ToString().Trim()
        Else
            cboAttentionTo.EditValue = String.Empty
        End If

        If dr(clsConstant.BCT_FAX_NO).ToString().Trim() <> String.Empty Then
            txtFaxNo.Text = dr(clsConstant.BCT_FAX_NO).ToString().Trim()
        Else
            txtFaxNo.Text = String.Empty
        End If

        If dr(clsConstant.BCT_TEL_NO).ToString().Trim() <> String.Empty Then
            txtCustTelNo.Text = dr(clsConstant.BCT_TEL_NO).ToString().Trim()
        Else
            txtCustTelNo.Text = String.Empty
        End If

        If dr(clsConstant.BCT_BILL_TO).ToString().Trim() <> String.Empty Then
            MemoBillTo.Text = dr(clsConstant.BCT_BILL_TO).ToString().Trim()
        Else
            MemoBillTo.Text = String.Empty
        End If

        ' The customer ship-to column is shown in txtCustPo.
        If dr(clsConstant.BCT_CUST_SHIP_TO).ToString().Trim() <> String.Empty Then
            txtCustPo.Text = dr(clsConstant.BCT_CUST_SHIP_TO).ToString().Trim()
        Else
            txtCustPo.Text = String.Empty
        End If

        If dr(clsConstant.BCT_PT_CD).ToString().Trim() <> String.Empty Then
            glkPaymentTerm.EditValue = dr(clsConstant.BCT_PT_CD).ToString().Trim()
        Else
            glkPaymentTerm.EditValue = Nothing
            glkPaymentTerm.EditValue = String.Empty
        End If

        If dr(clsConstant.BCT_SI_CD).ToString().Trim() <> String.Empty Then
            glkSalesInCharge.EditValue = dr(clsConstant.BCT_SI_CD).ToString().Trim()
        Else
            glkSalesInCharge.EditValue = Nothing
            glkSalesInCharge.EditValue = String.Empty
        End If

        If dr(clsConstant.BCT_CURR_CD).ToString().Trim() <> String.Empty Then
            glkCurrency.EditValue = dr(clsConstant.BCT_CURR_CD).ToString().Trim()
        Else
            glkCurrency.EditValue = Nothing
            glkCurrency.EditValue = String.Empty
        End If

        ' There is no else branch, so an empty or unparseable date leaves dtTxnDate unchanged. The
        ' same holds for reserve columns 9 and 10.
        If dr(clsConstant.BCT_DATE).ToString().Trim() <> String.Empty Then
            If IsDate(dr(clsConstant.BCT_DATE)) = True Then
                dtTxnDate.EditValue = Date.Parse(dr(clsConstant.BCT_DATE).ToString())
            End If
        End If

        If dr(clsConstant.BCT_STATUS).ToString().Trim() <> String.Empty Then
            txtStatus.Text = dr(clsConstant.BCT_STATUS).ToString().Trim()
        Else
            txtStatus.Text = String.Empty
        End If

        If dr(clsConstant.BCT_REV).ToString().Trim() <> String.Empty Then
            txtrevision.Text = dr(clsConstant.BCT_REV).ToString().Trim()
        Else
            txtrevision.Text = String.Empty
        End If

        If dr(clsConstant.BCT_SHIP_SAME_AS_BILL).ToString().Trim() <> String.Empty Then
            ' CBool converts the stored value, so 1 gives True and 0 gives False. A non-empty
            ' value that cannot convert raises InvalidCastException.
            ChkShipSameBill.Checked = CBool(dr(clsConstant.BCT_SHIP_SAME_AS_BILL))
        Else
            ChkShipSameBill.Checked = False
        End If

        ' When the row has an operation task column but it is blank, the setting
        ' Default_SalesReturn_OPE is used if it is not blank. Unlike the other fields, both values
        ' are assigned untrimmed.
        If dr.Table.Columns.Contains(clsConstant.BCT_OPER_TASK_CD) Then
            If dr(clsConstant.BCT_OPER_TASK_CD).ToString().Trim() <> String.Empty Then
                glkOperationTask.EditValue = dr(clsConstant.BCT_OPER_TASK_CD).ToString()
            Else
                If My.Settings.Default_SalesReturn_OPE.Trim() <> String.Empty Then
                    Me.glkOperationTask.EditValue = My.Settings.Default_SalesReturn_OPE
                Else
                    glkOperationTask.EditValue = String.Empty
                End If
            End If
        End If

        'Transfer the Value form RESERVE_COL_1 TO RESERVE_COL_t
        txtReserveCol1.Text = dr(clsConstant.BCT_RESERVE_COL_1).ToString()
        ' Reserve columns 1 to 8 are copied as text without trimming. Nulls become empty strings.
        txtReserveCol2.Text = dr(clsConstant.BCT_RESERVE_COL_2).ToString()
        txtReserveCol3.Text = dr(clsConstant.BCT_RESERVE_COL_3).ToString()
        txtReserveCol4.Text = dr(clsConstant.BCT_RESERVE_COL_4).ToString()
        txtReserveCol5.Text = dr(clsConstant.BCT_RESERVE_COL_5).ToString()
        txtReserveCol6.Text = dr(clsConstant.BCT_RESERVE_COL_6).ToString()
        txtReserveCol7.Text = dr(clsConstant.BCT_RESERVE_COL_7).ToString()
        txtReserveCol8.Text = dr(clsConstant.BCT_RESERVE_COL_8).ToString()

        If dr(clsConstant.BCT_RESERVE_COL_9).ToString().Trim() <> String.Empty Then
            If IsDate(dr(clsConstant.BCT_RESERVE_COL_9)) = True Then
                dtpReserveCol9.EditValue = Date.Parse(dr(clsConstant.BCT_RESERVE_COL_9).ToString())
            End If
        End If


        'Change the type from Date to Date and Price to decimal
        If dr(clsConstant.BCT_RESERVE_COL_10).ToString().Trim() <> String.Empty Then
            If IsDate(dr(clsConstant.BCT_RESERVE_COL_10)) = True Then
                dtpReserveCol10.EditValue = Date.Parse(dr(clsConstant.BCT_RESERVE_COL_10).ToString())
            End If
        End If

        If dr(clsConstant.BCT_RESERVE_COL_11).ToString().Trim() <> String.Empty Then
            If IsNumeric(dr(clsConstant.BCT_RESERVE_COL_11).ToString()) Then
                ' The IsNumeric check keeps non-numeric text away from GetDouble. Such text, like
                ' an empty value, leaves the spin editor unchanged, and the same applies to
                ' columns 12 to 14.
                spnReserveCol11.EditValue = GetDouble(dr(clsConstant.BCT_RESERVE_COL_11).ToString())
            End If
        End If

        If dr(clsConstant.BCT_RESERVE_COL_12).ToString().Trim() <> String.Empty Then
            If IsNumeric(dr(clsConstant.BCT_RESERVE_COL_12).ToString()) Then
                spnReserveCol12.EditValue = GetDouble(dr(clsConstant.BCT_RESERVE_COL_12).ToString())
            End If
        End If

        If dr(clsConstant.BCT_RESERVE_COL_13).ToString().Trim() <> String.Empty Then
            If IsNumeric(dr(clsConstant.BCT_RESERVE_COL_13).ToString()) Then
                spnReserveCol13.EditValue = GetDouble(dr(clsConstant.BCT_RESERVE_COL_13).ToString())
            End If
        End If

        If dr(clsConstant.BCT_RESERVE_COL_14).ToString().Trim() <> String.Empty Then
            If IsNumeric(dr(clsConstant.BCT_RESERVE_COL_14).ToString()) Then
                spnReserveCol14.EditValue = GetDouble(dr(clsConstant.BCT_RESERVE_COL_14).ToString())
            End If
        End If

        If dr(clsConstant.BCT_RESERVE_COL_15).ToString().Trim() <> String.Empty Then
            MemoReserveCol15.EditValue = dr(clsConstant.BCT_RESERVE_COL_15).ToString().Trim()
        Else
            MemoReserveCol15.EditValue = String.Empty
        End If

        If dr(clsConstant.BCT_REMARK).ToString().Trim() <> String.Empty Then
            MemoRemark.Text = dr(clsConstant.BCT_REMARK).ToString().Trim()
        Else
            MemoRemark.Text = String.Empty
        End If

        ' The return amount is read from reserve column 16 through GetDouble, with no empty or
        ' numeric check first.
        txtReturnAmount.EditValue = GetDouble(dr(clsConstant.BCT_RESERVE_COL_16))
        dr = Nothing
        ' This must come after txtStatus is filled, because EnableControl receives the loaded
        ' status text.
        EnableControl(txtStatus.Text)
    End Sub

    ''' <summary>
    ''' Each search type except the all-returns type gets exactly one status, and SelectedIndex 0
    ''' selects it. The all-returns type gets a blank entry first and then the three statuses, so
    ''' the blank is selected. GetSalesDetails turns that blank into an empty strStatus. An
    ''' unmatched type leaves the combo as it was but still runs the popup handler.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)
        Select Case SearchType
            Case clsConstant.SALES_ORDER_SEARCH_OPEN_SALES_RETURN_SOB
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(clsConstant.CODE_STATUS_OPEN)
                cboStatus.SelectedIndex = 0
                gcSTxnNo.Caption = "Sales Order No"
            Case clsConstant.SALES_ORDER_SEARCH_DO_SALES_RETURN_SOB
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(clsConstant.CODE_STATUS_BILLING)
                cboStatus.SelectedIndex = 0
                gcSTxnNo.Caption = "Sales Order No"
            Case clsConstant.SALES_ORDER_SEARCH_CLOSE_SALES_RETURN_SOB
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(clsConstant.CODE_STATUS_CLOSED)
                cboStatus.SelectedIndex = 0
                gcSTxnNo.Caption = "Sales Order No"
            Case clsConstant.SALES_ORDER_SEARCH_ALL_SALES_RETURN
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(clsConstant.CODE_STATUS_OPEN)
                cboStatus.Properties.Items.Add(clsConstant.CODE_STATUS_BILLING)
                cboStatus.Properties.Items.Add(clsConstant.CODE_STATUS_CLOSED)
                cboStatus.SelectedIndex = 0
                ' For the all-returns search the column caption is cleared rather than set to
                ' Sales Order No.
                gcSTxnNo.Caption = ""
            Case clsConstant.SALES_ORDER_SEARCH_RETURN
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(clsConstant.CODE_STATUS_RETURN)
                cboStatus.SelectedIndex = 0
                gcSTxnNo.Caption = "Sales Order No"
        End Select
        ' The popup handler is called directly, with Me as sender and no event args, after the
        ' combo has been refilled.
        glkSoReturnNo_Popup(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Sender matters only for the empty-result message. That message appears only when the call
    ''' comes from a SimpleButton and the list ends with zero rows.
    ''' </summary>
    Protected Sub GetSalesDetails(ByVal Sender As Object)
        Dim SearchCriteria As clsNewSalesOrder.SearchSalesOrderCriteria = New clsNewSalesOrder.SearchSalesOrderCriteria
        ' Lookup and combo values are tested trimmed but copied untrimmed, while the sales order
        ' number text is trimmed. Blank or Nothing inputs become String.Empty.
        If (Not glkSoReturnNo.EditValue Is Nothing) AndAlso glkSoReturnNo.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strSoReturnNo = glkSoReturnNo.EditValue.ToString
        Else
            SearchCriteria.strSoReturnNo = String.Empty
        End If
        If txtSearchSoNo.Text.Trim <> String.Empty Then
            SearchCriteria.strSoNo = txtSearchSoNo.Text.Trim
        Else
            SearchCriteria.strSoNo = String.Empty
        End If
        If (Not glkSearchCustomer.EditValue Is Nothing) AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            SearchCriteria.strCustomer = String.Empty
        End If
        If (Not cboStatus.EditValue Is Nothing) AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            SearchCriteria.strStatus = cboStatus.EditValue.ToString
        Else
            SearchCriteria.strStatus = String.Empty
        End If
        ' Criteria from the advanced search form are added only when mformSearch exists. The dates
        ' are passed through as they are.
        If Not mformSearch Is Nothing Then
            SearchCriteria.CustomerName = GetString(mformSearch.CustomerName)
            SearchCriteria.CreatorUser = GetString(mformSearch.CreatorUser)
            SearchCriteria.ModUser = GetString(mformSearch.ModifiedUser)
            SearchCriteria.SalesPerson = GetString(mformSearch.SalesPerson)
            SearchCriteria.TxnDateFrom = mformSearch.TxnFromDate
            SearchCriteria.TxnDateTo = mformSearch.TxnToDate
        End If

        Dim clsSalesOrder As clsNewSalesOrder = New clsNewSalesOrder(m_SalesReturnDB)
        Dim dsSalesOrder As DataSet = clsSalesOrder.GetSalesOrderDetailBySoReturn(m_User, SearchCriteria)
        ' If the result is Nothing or lacks the detail table, the list grid keeps its previous
        ' data and no message is shown.
        If (Not dsSalesOrder Is Nothing) AndAlso dsSalesOrder.Tables.Contains(clsConstant.DBT_SALES_RETURN_DETAIL) Then
            With m_ternSalesReturnData
                .Tables.Clear()
                ' The table is copied into m_ternSalesReturnData, so the grid is bound to the
                ' form's own DataSet rather than the one returned by the query.
                .Tables.Add(dsSalesOrder.Tables(clsConstant.DBT_SALES_RETURN_DETAIL).Copy())
            End With
            Dim dvwTernSalesReturn As DataView
            Dim objDataViewManager As DataViewManager = New DataViewManager(m_ternSalesReturnData)
            dvwTernSalesReturn = objDataViewManager.CreateDataView(m_ternSalesReturnData.Tables(clsConstant.DBT_SALES_RETURN_DETAIL))
            With gcTxnList
                .DataSource = Nothing
                .DataSource = dvwTernSalesReturn
            End With
            ' FormatGridColumnEx applies the layout for this grid key and user. The caption is set
            ' afterwards so that it is not overwritten.
            FormatGridColumnEx(GridViewTxnList, clsConstant.WG_SALES_RETURN_NO_SEARCH_GRID, m_objPersonalization.UserID, m_User)
            GridViewTxnList.Columns(clsConstant.BCT_SO_NO).Caption = "Sales Order No"
            If TypeOf Sender Is SimpleButton AndAlso Me.GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.Resources.msg_0012, My.Resources.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        clsSalesOrder = Nothing

        ' These lines run even when nothing new was bound. They need both columns to exist in
        ' GridViewTxnList from this bind or an earlier one, because Columns(name) returns Nothing
        ' otherwise.
        Me.GridViewTxnList.Columns(clsConstant.BCT_SALES_RETURN_NO).Visible = False
        Me.GridViewTxnList.Columns(clsConstant.BCT_SO_NO).OptionsColumn.ShowInCustomizationForm = False
        ' Sort index 0 makes the sales order number the primary sort key, in ascending order.
        Me.GridViewTxnList.Columns(clsConstant.BCT_SO_NO).SortIndex = 0
        Me.GridViewTxnList.Columns(clsConstant.BCT_SO_NO).SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

#End Region

End Class

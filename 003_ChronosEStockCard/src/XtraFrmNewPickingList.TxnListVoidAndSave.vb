' Loads sales orders and pickings into the transaction list grid, voids the current picking, and
' runs the checks before saving it. Both search methods build criteria from the same search
' controls plus any advanced-search result. Each replaces the contents of the shared dsTxnList
' with a copy of the returned SALES_ORDER table and binds a fresh view of it to gcTxnList.
' GetSalesPickings can also run in the background through _thdGetPick, whose completion handler
' rebinds dsTxnList on the UI thread. Voiding and save-lock both first check
' clsNewSalesPicking.IsPickingStillOpen for llnPickNo and stop with a message if it is no longer
' open.
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.Common

Partial Public Class XtraFrmNewPickingList
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Customer detail tables edited through the add-more-info dialog; it starts as an empty
    ''' DataSet and is replaced wholesale when that dialog returns rows.
    ''' </summary>
    Dim dsCustomerDetail As New DataSet
    ''' <summary>
    ''' Shared result set behind the transaction grid: both search methods refill it, and it is
    ''' handed to the background lookup, so it must hold a SALES_ORDER table before BindTxnList
    ''' runs.
    ''' </summary>
    Dim dsTxnList As DataSet
    ''' <summary>
    ''' When set, its customer, user, salesperson and date range are added to every search's
    ''' criteria; when Nothing, those criteria stay at their defaults.
    ''' </summary>
    Private objSearchResultAdvanced As clsResultAdvancedSearchSales

    ''' <summary>
    ''' Non-Nothing while a background picking lookup is running; GetSalesPickingDetailFromThread
    ''' uses this to refuse to start a second one.
    ''' </summary>
    Private _thdGetPick As clsDataLookupThread
    ''' <summary>
    ''' Any non-blank value makes GetSalesPickings search only PENDING pickings, overriding the
    ''' status combo.
    ''' </summary>
    Private _toggleGetPickBy As String

    ''' <summary>
    ''' Searches sales orders by picking and shows them in the grid; sender decides whether an empty
    ''' result is reported to the user.
    ''' </summary>
    Protected Sub GetSalesDetails(ByVal sender As Object)
        Dim sumSO As New clsNewSalesOrder.SearchSalesOrderCriteria

        ' Blank or whitespace-only entries are sent as String.Empty rather than as the raw value,
        ' so each criterion is either a real value or empty.
        If Not glkPickingList.EditValue Is Nothing AndAlso glkPickingList.EditValue.ToString.Trim <> String.Empty Then
            sumSO.strPickingNo = glkPickingList.EditValue.ToString
        Else
            sumSO.strPickingNo = String.Empty
        End If
        If txtSearchSoNo.Text.Trim <> String.Empty Then
            sumSO.strSoNo = txtSearchSoNo.Text.Trim
        Else
            sumSO.strSoNo = String.Empty
        End If
        If Not glkSearchCustomer.EditValue Is Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            sumSO.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            sumSO.strCustomer = String.Empty
        End If
        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            sumSO.strStatus = cboStatus.EditValue.ToString
        Else
            sumSO.strStatus = String.Empty
        End If

        If objSearchResultAdvanced IsNot Nothing Then
            sumSO.CustomerName = GetString(objSearchResultAdvanced.CustomerName)
            sumSO.CreatorUser = GetString(objSearchResultAdvanced.CreatorUser)
            sumSO.ModUser = GetString(objSearchResultAdvanced.ModifiedUser)
            sumSO.SalesPerson = GetString(objSearchResultAdvanced.SalesPerson)
            sumSO.TxnDateFrom = objSearchResultAdvanced.TxnFromDate
            sumSO.TxnDateTo = objSearchResultAdvanced.TxnToDate
        End If

        Dim objSO As New clsNewSalesOrder(gClsDBConfig)
        Dim dsSO As DataSet = objSO.GetSalesOrderDetailByPicking(gLanguageID, sumSO)

        If Not dsSO Is Nothing AndAlso dsSO.Tables.Contains("SALES_ORDER") Then
            ' Copy is required because a DataTable can belong to only one DataSet; adding the
            ' returned table itself would throw.
            dsTxnList.Tables.Clear()
            dsTxnList.Tables.Add(dsSO.Tables("SALES_ORDER").Copy())
            Dim dmSO As New DataViewManager(dsTxnList)
            Dim dvSO As DataView = dmSO.CreateDataView(dsTxnList.Tables("SALES_ORDER"))
            ' Clearing the data source first makes the grid drop its old binding before the new
            ' view is attached.
            Me.gcTxnList.DataSource = Nothing
            Me.gcTxnList.DataSource = dvSO

            ApplyGridSetting(GridViewTxnList, "NewSaleOrderVO", gCurrentUser.UserID, gLanguageID)

            GridViewTxnList.Columns("CONFIRM").Caption = GetTranslation("confirmed")

            ' The "no records" message appears only for button-driven searches, so refreshes
            ' called with any other sender stay silent on an empty result.
            If TypeOf sender Is SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then

                    XtraMessageBox.Show(Me.LookAndFeel, _
                      My.Resources.msg_0012, _
                      My.Resources.Msg_Title_INFO, _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Information)
                End If
            End If
        End If

        objSO = Nothing
        ' These column settings run even when no new SALES_ORDER table came back, so the grid
        ' keeps iTxnNo hidden and sorting by iNewSONo ascending.
        GridViewTxnList.Columns("iTxnNo").Visible = False
        GridViewTxnList.Columns("Index").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("iNewSONo").SortIndex = 0
        GridViewTxnList.Columns("iNewSONo").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Fills the status combo for the search mode: "PENDING" offers only that status, and "LIST"
    ''' offers a blank entry (no status filter) followed by PENDING, APPROVED and VOID. Any other
    ''' value leaves the items unchanged.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)

        Select Case SearchType
            Case "PENDING"
                Me.cboStatus.Properties.Items.Clear()
                Me.cboStatus.Properties.Items.Add("PENDING")
                Me.cboStatus.SelectedIndex = 0


            Case "LIST"
                Me.cboStatus.Properties.Items.Clear()
                Me.cboStatus.Properties.Items.Add(String.Empty)
                Me.cboStatus.Properties.Items.Add("PENDING")
                Me.cboStatus.Properties.Items.Add("APPROVED")
                Me.cboStatus.Properties.Items.Add("VOID")
                Me.cboStatus.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Starts the picking lookup in the background unless one is already running, in which case the
    ''' call is ignored.
    ''' </summary>
    Protected Sub GetSalesPickingDetailFromThread(ByVal sender As Object)
        If _thdGetPick Is Nothing Then
            _thdGetPick = New clsDataLookupThread
            AddHandler _thdGetPick.OnJobDone, AddressOf OnGetPickJobDone
            ' Passes the form, the shared dsTxnList and the name of the GetSalesPickings method to
            ' the lookup job.
            _thdGetPick.OnReceivedObject(Me, dsTxnList, "GetSalesPickings")
            _thdGetPick.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the background lookup finishes and rebinds the grid on the UI thread.
    ''' </summary>
    Private Sub OnGetPickJobDone(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.InvokeRequired Then
            ' Invoke is synchronous, so the marshalled call rebinds and also clears _thdGetPick
            ' before this call continues; the check below then finds Nothing and does nothing
            ' more.
            Me.Invoke(New OnJobDoneCallback(AddressOf OnGetPickJobDone), New Object() {sender, e})
        Else
            BindTxnList()
        End If

        ' Stopping and clearing the field lets the next GetSalesPickingDetailFromThread call start
        ' a new lookup.
        If _thdGetPick IsNot Nothing Then
            _thdGetPick.Stop()
            _thdGetPick = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Binds a new view of dsTxnList's SALES_ORDER table to the grid and reapplies the same column
    ''' settings as the search methods, without a second query.
    ''' </summary>
    Private Sub BindTxnList()
        Dim dmSO As New DataViewManager(dsTxnList)
        Dim dvSO As DataView = dmSO.CreateDataView(dsTxnList.Tables("SALES_ORDER"))
        Me.gcTxnList.DataSource = Nothing
        Me.gcTxnList.DataSource = dvSO
        GridViewTxnList.Columns("iNewSONo").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

        ApplyGridSetting(GridViewTxnList, "NewSaleOrderVO", gCurrentUser.UserID, gLanguageID)

        GridViewTxnList.Columns("CONFIRM").Caption = GetTranslation("confirmed")
        GridViewTxnList.Columns("iTxnNo").Visible = False
        GridViewTxnList.Columns("Index").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("iNewSONo").SortIndex = 0
        GridViewTxnList.Columns("iNewSONo").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Same criteria building and binding as GetSalesDetails, but it queries pickings through
    ''' clsNewSalesPicking and honours _toggleGetPickBy.
    ''' </summary>
    Protected Sub GetSalesPickings(ByVal sender As Object)
        Dim sumSO As New clsNewSalesPicking.SearchSalesPickingCriteria


        If Not glkPickingList.EditValue Is Nothing AndAlso glkPickingList.EditValue.ToString.Trim <> String.Empty Then

            sumSO.strPickingNo = glkPickingList.EditValue.ToString
        Else
            sumSO.strPickingNo = String.Empty
        End If
        If txtSearchSoNo.Text.Trim <> String.Empty Then
            sumSO.strSoNo = txtSearchSoNo.Text.Trim
        Else
            sumSO.strSoNo = String.Empty
        End If
        If Not glkSearchCustomer.EditValue Is Nothing AndAlso glkSearchCustomer.EditValue.ToString.Trim <> String.Empty Then
            sumSO.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            sumSO.strCustomer = String.Empty
        End If
        If Not cboStatus.EditValue Is Nothing AndAlso cboStatus.EditValue.ToString.Trim <> String.Empty Then
            sumSO.strStatus = cboStatus.EditValue.ToString
        Else
            sumSO.strStatus = String.Empty
        End If

        If objSearchResultAdvanced IsNot Nothing Then


            sumSO.CustomerName = GetString(objSearchResultAdvanced.CustomerName)
            sumSO.CreatorUser = GetString(objSearchResultAdvanced.CreatorUser)
            sumSO.ModUser = GetString(objSearchResultAdvanced.ModifiedUser)
            sumSO.SalesPerson = GetString(objSearchResultAdvanced.SalesPerson)
            sumSO.TxnDateFrom = objSearchResultAdvanced.TxnFromDate
            sumSO.TxnDateTo = objSearchResultAdvanced.TxnToDate
        End If

        Dim objSO As New clsNewSalesPicking(gClsDBConfig)

        ' Applied after the status combo was read, so it wins over whatever the user picked there.
        If _toggleGetPickBy IsNot Nothing AndAlso _toggleGetPickBy.Trim <> String.Empty Then
            sumSO.strStatus = "PENDING"
        End If

        Dim dsSO As DataSet = objSO.GetSalesPickingDetail(gLanguageID, sumSO)

        If Not dsSO Is Nothing AndAlso dsSO.Tables.Contains("SALES_ORDER") Then
            dsTxnList.Tables.Clear()
            dsTxnList.Tables.Add(dsSO.Tables("SALES_ORDER").Copy())
            Dim dmSO As New DataViewManager(dsTxnList)
            Dim dvSO As DataView = dmSO.CreateDataView(dsTxnList.Tables("SALES_ORDER"))
            Me.gcTxnList.DataSource = Nothing
            Me.gcTxnList.DataSource = dvSO
            GridViewTxnList.Columns("iNewSONo").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            ApplyGridSetting(GridViewTxnList, "NewSaleOrderVO", gCurrentUser.UserID, gLanguageID)

            GridViewTxnList.Columns("CONFIRM").Caption = GetTranslation("confirmed")

            If TypeOf sender Is SimpleButton Then
                If GridViewTxnList.RowCount = 0 Then

                    XtraMessageBox.Show(Me.LookAndFeel, _
                      My.Resources.msg_0012, _
                      My.Resources.Msg_Title_INFO, _
                      MessageBoxButtons.OK, _
                      MessageBoxIcon.Information)
                End If
            End If
        End If

        objSO = Nothing
        GridViewTxnList.Columns("iTxnNo").Visible = False
        GridViewTxnList.Columns("Index").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("iNewSONo").SortIndex = 0
        GridViewTxnList.Columns("iNewSONo").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Opens the common search for a customer and fills the customer editor only when exactly one
    ''' code is returned; zero or several selections change nothing.
    ''' </summary>
    Private Sub cmdCustomerFilter_Click(ByVal sender As Object, e As System.EventArgs) Handles cmdCustomerFilter.Click
        Dim objResult As SearchRecordResult
        objResult = XtraFrmCommonSearch.SearchRecordResults(My.Resources.CUS_Catgy_Title, My.Resources.CUS_Catgy_Find, False)
        If objResult.bStatus = True Then
            If objResult.arrCode.Count = 1 Then
                glkCustomer.EditValue = objResult.arrCode(0).ToString
                Call GetSelectedCustomerInfo(objResult.arrCode(0).ToString)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces dsCustomerDetail only when the dialog returns at least one table with at least one
    ''' row, so a cancelled or empty result keeps the existing details.
    ''' </summary>
    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As Object, e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim NewAdd As DataSet
        NewAdd = XtraFrmCustAddMoreInfo.AddMoreInfo(dsCustomerDetail, Me.txtStatus.Text)
        If Not NewAdd Is Nothing AndAlso NewAdd.Tables.Count > 0 AndAlso NewAdd.Tables(0).Rows.Count > 0 Then
            dsCustomerDetail.Tables.Clear()
            dsCustomerDetail.Tables.Add(NewAdd.Tables(0).Copy)
            ' A DBNull ShipSameBill is treated as false, so the box is checked only for an
            ' explicit true value.
            If Not Convert.IsDBNull(dsCustomerDetail.Tables("CUST_ADDR").Rows(0)("ShipSameBill")) Then
                If Convert.ToBoolean(dsCustomerDetail.Tables("CUST_ADDR").Rows(0)("ShipSameBill")) = True Then
                    Me.ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    Me.ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                Me.ChkShipSameBill.CheckState = CheckState.Unchecked
            End If

        End If
    End Sub

    ''' <summary>
    ''' Checks that the picking is still open before the void confirmation appears, so the user is
    ''' not asked to confirm a void that cannot go ahead.
    ''' </summary>
    Private Sub cmdVoid_Click(ByVal sender As Object, e As System.EventArgs) Handles cmdVoid.Click

        If Not clsNewSalesPicking.IsPickingStillOpen(gClsDBConfig, llnPickNo) Then
            XtraMessageBox.Show(Me.LookAndFeel, _
                                My.Resources.PickingAlreadyInvoice, _
                                My.Resources.Msg_Title_INFO, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            Return
        End If

        VoidTxn()

    End Sub

    ''' <summary>
    ''' Asks for confirmation and then voids the loaded picking as a PICKING-type transaction.
    ''' </summary>
    Protected Sub VoidTxn()

        ' Button2 makes No the default, so pressing Enter does not void.
        If XtraMessageBox.Show(Me.LookAndFeel, _
                               My.Resources.msg_0002, _
                               My.Resources.Msg_Title_QUES, _
                               MessageBoxButtons.YesNo, _
                               MessageBoxIcon.Question, _
                               MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return
        End If


        ' llnPickNo of -1 means no picking is loaded; the confirmation has still been shown, but
        ' nothing is voided.
        If Not llnPickNo = -1 Then
            Dim objDataDetail As VoidInfo = New VoidInfo()
            objDataDetail.strTxnNo = lstrTxnNo
            objDataDetail.intRevTxnNo = llnPickNo
            objDataDetail.strType = "PICKING"

            Dim objPicking As New clsNewSalesPicking(gClsDBConfig)

            If objPicking.VoidTxn(objDataDetail) Then

                XtraMessageBox.Show(Me.LookAndFeel, _
                                    My.Resources.Msg_COM_VOID_OKAY, _
                                    My.Resources.Msg_Title_INFO, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)

                ' On success the form is switched to VOID and its controls are re-enabled for that
                ' status before the list is updated.
                Me.txtStatus.Text = "VOID"

                Me.EnableControl(Me.txtStatus.Text)

                Call UpdateBackTOLHSList()
            Else
                ' On failure only a message is shown; the status text and controls stay as they
                ' were.
                XtraMessageBox.Show(Me.LookAndFeel, _
                                    My.Resources.Msg_COM_VOID_FAILED, _
                                    My.Resources.Msg_Title_INFO, _
                                    MessageBoxButtons.OK, _
                                    MessageBoxIcon.Information)
            End If


        End If
    End Sub

    ''' <summary>
    ''' Runs the pre-save checks in order: the balance warning for the sales order, then the
    ''' still-open check on the picking, then the save itself through IsSavedSalesPicking.
    ''' </summary>
    Private Sub cmdSaveLock_Click(ByVal sender As Object, e As System.EventArgs) Handles cmdSaveLock.Click
        If Not txtSoNo.Text.Trim() = String.Empty Then
            ' The balance warning is asked only when a sales order number is entered, and
            ' answering No cancels the save before any picking check.
            If SalesComm.IsNoBalanceToConvert(gClsDBConfig, txtSoNo.Text.Trim(), gLanguageID) Then
                Dim dlgProceed As DialogResult = XtraMessageBox.Show(LookAndFeel, Common.GetTranslation("msg_stillwanttocreate"), _
                                                                    My.Resources.Msg_Title_QUES, _
                                                                    MessageBoxButtons.YesNo, _
                                                                    MessageBoxIcon.Question, _
                                                                    MessageBoxDefaultButton.Button2)
                If dlgProceed = DialogResult.No Then
                    Return
                End If
            End If
        End If

        ' Even after the user agreed to continue, a picking that is no longer open stops the save
        ' with a message.
        If Not clsNewSalesPicking.IsPickingStillOpen(gClsDBConfig, llnPickNo) Then
            XtraMessageBox.Show(Me.LookAndFeel, _
                                My.Resources.PickingAlreadyInvoice, _
                                My.Resources.Msg_Title_INFO, _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Information)
            Return
        End If

        If IsSavedSalesPicking() Then
            Return
        End If

    End Sub

End Class

' Loads sales picking, delivery-order and invoice detail lines into the gcTxnList grid of the
' invoice form, and handles the customer search, additional customer info, void and save buttons.
' Each of the three lookups reads the same filters: invoice number, SO number, customer and
' status, plus the advanced-search values in oSearchResult when it is set. Each then calls its
' business class, empties the shared oSalesInvoiceInfo DataSet, puts a copied result table into
' it, and binds a view of it to the grid before restoring a saved layout. A background variant
' runs a clsDataLookupThread over the same DataSet and marshals its completion back to the UI
' thread, which then binds Table11. Void asks for confirmation and marks the form void only when
' the business call reports success.
Imports eStockCardCustomReport
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports System.Text.RegularExpressions
Imports System.Text

Partial Public Class XtraFrmInvoiceNo
    Inherits DevExpress.XtraEditors.XtraForm

#Region " Declaration "
    ''' <summary>
    ''' Holds the additional customer info. It is created once, and HyperLinkAddMoreInfo_Click
    ''' replaces its tables only when the dialog returns at least one row.
    ''' </summary>
    Dim dsSetBindSourceCustAddInfo As New DataSet
    ''' <summary>
    ''' Shared by the three lookups and the lookup thread. Each lookup clears its tables and adds a
    ''' fresh copy, so the grid only ever shows the last result bound.
    ''' </summary>
    Dim oSalesInvoiceInfo As DataSet
    ''' <summary>
    ''' When set, it adds customer name, creator, modifier, sales person and date range to every
    ''' lookup's criteria. When Nothing, only the on-form filters are sent.
    ''' </summary>
    Private oSearchResult As clsResultAdvancedSearchSales
    ''' <summary>
    ''' Non-Nothing while a background lookup is running. GetSalesInvoiceDetailFromThread uses it to
    ''' refuse a second thread, and the completion handler resets it.
    ''' </summary>
    Private oThread As clsDataLookupThread
    ''' <summary>
    ''' When non-blank, GetSalesInvoiceDetail replaces whatever status cboStatus holds with "1,0".
    ''' </summary>
    Private strSelectedStatus As String
#End Region

    ''' <summary>
    ''' Builds picking search criteria from the form filters, fetches picking detail by invoice and
    ''' binds it to the grid. Sender only decides whether an empty result is reported to the user.
    ''' </summary>
    Protected Sub GetSalesPickings(ByVal Sender As Object)
        Dim oSalesPicking As clsNewSalesPicking
        Dim oSalesInfo As clsNewSalesPicking.SearchSalesPickingCriteria = New clsNewSalesPicking.SearchSalesPickingCriteria
        Dim dsLookup As DataSet
        ' A Nothing or all-blank invoice becomes an empty string. A non-blank value is sent
        ' untrimmed, so " INV1 " goes out with its spaces, while the SO number below is trimmed.
        If glkInvoiceNo.EditValue IsNot Nothing AndAlso glkInvoiceNo.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strInvoiceNo = glkInvoiceNo.EditValue.ToString()
        Else
            oSalesInfo.strInvoiceNo = String.Empty
        End If
        If txtSearchSoNo.Text.Trim() <> String.Empty Then
            oSalesInfo.strSoNo = txtSearchSoNo.Text.Trim()
        Else
            oSalesInfo.strSoNo = String.Empty
        End If
        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strCustomer = glkSearchCustomer.EditValue.ToString()
        Else
            oSalesInfo.strCustomer = String.Empty
        End If
        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strStatus = cboStatus.EditValue.ToString()
        Else
            oSalesInfo.strStatus = String.Empty
        End If
        ' Without an advanced search, these criteria fields keep whatever the criteria class
        ' initialises them to.
        If Not oSearchResult Is Nothing Then
            oSalesInfo.CustomerName = Common.GetString(oSearchResult.CustomerName)
            oSalesInfo.CreatorUser = Common.GetString(oSearchResult.CreatorUser)
            oSalesInfo.ModUser = Common.GetString(oSearchResult.ModifiedUser)
            oSalesInfo.SalesPerson = Common.GetString(oSearchResult.SalesPerson)
            oSalesInfo.TxnDateFrom = oSearchResult.TxnFromDate
            oSalesInfo.TxnDateTo = oSearchResult.TxnToDate
        End If
        oSalesPicking = New clsNewSalesPicking(oAppVar)

        dsLookup = oSalesPicking.GetSalesPickingDetailByInvoice(oLogon, oSalesInfo)

        ' The table checked here differs from the one copied and the one viewed. When the check
        ' fails, the grid keeps its previous binding, but the column settings after End If still
        ' run.
        If Not dsLookup Is Nothing AndAlso dsLookup.Tables.Contains(Constants.Table5) Then
            ' Clearing first keeps a table of the same name from being added twice, which
            ' DataSet.Tables.Add rejects with an exception.
            oSalesInvoiceInfo.Tables.Clear()
            ' Copy is required because a DataTable can belong to only one DataSet, and the
            ' original still belongs to dsLookup.
            oSalesInvoiceInfo.Tables.Add(dsLookup.Tables(Constants.Table6).Copy()) ' Get group by invoice info
            Dim oView As DataView
            Dim oViewManager As DataViewManager

            'Attach the DataSet to the DataViewManager
            oViewManager = New DataViewManager(oSalesInvoiceInfo)

            oView = oViewManager.CreateDataView(oSalesInvoiceInfo.Tables(Constants.Table7))
            ' Detaches the previous view before binding the new one.
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = oView
            GridViewTxnList.Columns(Constants.SalesInvoiceList.PickingSeqNo).SortOrder = ColumnSortOrder.Ascending

            LoadGridLayout(GridViewTxnList, "SalesInvoiceList", oUserInfo.UserID, oLogon)
            GridViewTxnList.Columns(Constants.SeqNo).Caption = "Picking Seq No"
            ' The "no records" message appears only when a button triggered the search, so calls
            ' made with any other sender stay silent on an empty result.
            If TypeOf (Sender) Is SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        oSalesPicking = Nothing
        ' These column settings come after LoadGridLayout, so they are the last ones applied to
        ' this column regardless of the restored layout.
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).Visible = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortIndex = 0
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortOrder = ColumnSortOrder.Ascending

    End Sub

    ''' <summary>
    ''' Follows the same path as GetSalesPickings but uses the delivery-order criteria and business
    ''' call. It saves its layout under "DeliveryOrderByInvoice", captions SeqNo as "SO No" and sets
    ''' no explicit sort on PickingSeqNo.
    ''' </summary>
    Protected Sub GetSalesDeliveryOrderDetail(ByVal Sender As Object)
        Dim oSalesDeliveryOrder As clsNewSalesDeliveryOrder
        Dim oSalesInfo As clsNewSalesDeliveryOrder.SearchSalesDeliveryOrderCriteria = New clsNewSalesDeliveryOrder.SearchSalesDeliveryOrderCriteria
        Dim dsLookup As DataSet
        If glkInvoiceNo.EditValue IsNot Nothing AndAlso glkInvoiceNo.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strInvoiceNo = glkInvoiceNo.EditValue.ToString()
        Else
            oSalesInfo.strInvoiceNo = String.Empty
        End If
        If txtSearchSoNo.Text.Trim() <> String.Empty Then
            oSalesInfo.strSoNo = txtSearchSoNo.Text.Trim()
        Else
            oSalesInfo.strSoNo = String.Empty
        End If
        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strCustomer = glkSearchCustomer.EditValue.ToString()
        Else
            oSalesInfo.strCustomer = String.Empty
        End If
        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strStatus = cboStatus.EditValue.ToString()
        Else
            oSalesInfo.strStatus = String.Empty
        End If
        If Not oSearchResult Is Nothing Then
            oSalesInfo.CustomerName = Common.GetString(oSearchResult.CustomerName)
            oSalesInfo.CreatorUser = Common.GetString(oSearchResult.CreatorUser)
            oSalesInfo.ModUser = Common.GetString(oSearchResult.ModifiedUser)
            oSalesInfo.SalesPerson = Common.GetString(oSearchResult.SalesPerson)
            oSalesInfo.TxnDateFrom = oSearchResult.TxnFromDate
            oSalesInfo.TxnDateTo = oSearchResult.TxnToDate
        End If

        oSalesDeliveryOrder = New clsNewSalesDeliveryOrder(oAppVar)

        dsLookup = oSalesDeliveryOrder.GetSalesDeliveryOrderDetailByInvoice(oLogon, oSalesInfo)

        If Not dsLookup Is Nothing AndAlso dsLookup.Tables.Contains(Constants.Table5) Then
            oSalesInvoiceInfo.Tables.Clear()
            oSalesInvoiceInfo.Tables.Add(dsLookup.Tables(Constants.Table6).Copy()) ' Get group by invoice info
            Dim oView As DataView
            Dim oViewManager As DataViewManager

            'Attach the DataSet to the DataViewManager
            oViewManager = New DataViewManager(oSalesInvoiceInfo)

            oView = oViewManager.CreateDataView(oSalesInvoiceInfo.Tables(Constants.Table7))
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = oView
            LoadGridLayout(GridViewTxnList, "DeliveryOrderByInvoice", oUserInfo.UserID, oLogon)

            GridViewTxnList.Columns(Constants.SeqNo).Caption = "SO No"
            If TypeOf (Sender) Is SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        oSalesDeliveryOrder = Nothing
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).Visible = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortIndex = 0
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortOrder = ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Starts a background lookup only when none is running. A call made while oThread is set does
    ''' nothing.
    ''' </summary>
    Protected Sub GetSalesInvoiceDetailFromThread(ByVal sender As Object)
        If oThread Is Nothing Then
            oThread = New clsDataLookupThread
            ' The handler is attached before Start so that the job-done event can reach it.
            AddHandler oThread.OnJobDone, AddressOf GetSalesInvoiceByInvoice
            ' Hands the thread this form, the shared DataSet and the table name before it starts.
            oThread.OnReceivedObject(Me, oSalesInvoiceInfo, Constants.Table5)
            oThread.Start()
        End If
    End Sub
    Private Sub GetSalesInvoiceByInvoice(ByVal o As System.Object, ByVal e As System.EventArgs)
        ' The event can arrive on the worker thread. Invoke re-enters this method on the UI
        ' thread, so the grid is only touched there. That UI-thread pass stops the thread and
        ' clears oThread, so when control returns to the worker thread the block below finds
        ' Nothing and is skipped.
        If Me.InvokeRequired Then    'avoid cross threading
            Me.Invoke(New EventHandler(AddressOf GetSalesInvoiceByInvoice), o, e)
        Else
            ShowSalesInvoiceDetail()
        End If

        If Not oThread Is Nothing Then
            oThread.Stop()
            oThread = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Binds Table11 of the shared DataSet. Unlike the other lookups, it shows no empty-result
    ''' message and does not hide the ReceiveOrderQtyBal column.
    ''' </summary>
    Private Sub ShowSalesInvoiceDetail()
        Dim oView As DataView
        Dim oViewManager = New DataViewManager(oSalesInvoiceInfo)
        oView = oViewManager.CreateDataView(oSalesInvoiceInfo.Tables(Constants.Table11))
        gcTxnList.DataSource = Nothing
        gcTxnList.DataSource = oView
        ' This width is set before LoadGridLayout, unlike the column settings that follow it.
        GridViewTxnList.Columns(Constants.IsStocked).Width = 50
        LoadGridLayout(GridViewTxnList, "SalesInvoiceList", oUserInfo.UserID, oLogon)
        GridViewTxnList.Columns(Constants.SeqNo).Caption = "Picking Seq No"
        GridViewTxnList.Columns(Constants.SalesInvoiceList.SOTxnNo).Visible = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortIndex = 0
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortOrder = ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Fetches invoice detail using the same filters. Here the presence check is on Table9, Table10
    ''' is copied in and Table7 is viewed.
    ''' </summary>
    Protected Sub GetSalesInvoiceDetail(ByVal Sender As Object)
        Dim oSalesInvoice As clsNewSalesInvoice
        Dim oSalesInfo As clsNewSalesInvoice.SearchSalesInvoiceCriteria = New clsNewSalesInvoice.SearchSalesInvoiceCriteria
        Dim dsLookup As DataSet

        If glkInvoiceNo.EditValue IsNot Nothing AndAlso glkInvoiceNo.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strInvoiceNo = glkInvoiceNo.EditValue.ToString()
        Else
            oSalesInfo.strInvoiceNo = String.Empty
        End If

        If txtSearchSoNo.Text.Trim() <> String.Empty Then
            oSalesInfo.strSoNo = txtSearchSoNo.Text.Trim()
        Else
            oSalesInfo.strSoNo = String.Empty
        End If
        If glkSearchCustomer.EditValue IsNot Nothing AndAlso glkSearchCustomer.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strCustomer = glkSearchCustomer.EditValue.ToString()
        Else
            oSalesInfo.strCustomer = String.Empty
        End If
        If cboStatus.EditValue IsNot Nothing AndAlso cboStatus.EditValue.ToString().Trim() <> String.Empty Then
            oSalesInfo.strStatus = cboStatus.EditValue.ToString()
        Else
            oSalesInfo.strStatus = String.Empty
        End If
        If Not oSearchResult Is Nothing Then
            oSalesInfo.CustomerName = Common.GetString(oSearchResult.CustomerName)
            oSalesInfo.CreatorUser = Common.GetString(oSearchResult.CreatorUser)
            oSalesInfo.ModUser = Common.GetString(oSearchResult.ModifiedUser)
            oSalesInfo.SalesPerson = Common.GetString(oSearchResult.SalesPerson)
            oSalesInfo.TxnDateFrom = oSearchResult.TxnFromDate
            oSalesInfo.TxnDateTo = oSearchResult.TxnToDate
        End If

        oSalesInvoice = New clsNewSalesInvoice(oAppVar)

        ' A non-blank strSelectedStatus overrides the status chosen in cboStatus, which was copied
        ' into the criteria above.
        If Not strSelectedStatus Is Nothing AndAlso strSelectedStatus.Trim <> String.Empty Then
            oSalesInfo.strStatus = "1,0"
        End If

        dsLookup = oSalesInvoice.GetSalesInvoiceDetail(oLogon, oSalesInfo)

        If Not dsLookup Is Nothing AndAlso dsLookup.Tables.Contains(Constants.Table9) Then
            oSalesInvoiceInfo.Tables.Clear()
            oSalesInvoiceInfo.Tables.Add(dsLookup.Tables(Constants.Table10).Copy()) ' Get group by invoice info
            Dim oView As DataView
            Dim oViewManager As DataViewManager

            'Attach the DataSet to the DataViewManager
            oViewManager = New DataViewManager(oSalesInvoiceInfo)

            oView = oViewManager.CreateDataView(oSalesInvoiceInfo.Tables(Constants.Table7))
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = oView ' Display all invoice row data
            GridViewTxnList.Columns(Constants.IsStocked).Width = 50
            LoadGridLayout(GridViewTxnList, "SalesInvoiceList", oUserInfo.UserID, oLogon)
            GridViewTxnList.Columns(Constants.SeqNo).Caption = "Picking Seq No"
            If TypeOf (Sender) Is SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        oSalesInvoice = Nothing
        GridViewTxnList.Columns(Constants.SalesInvoiceList.SOTxnNo).Visible = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortIndex = 0
        GridViewTxnList.Columns(Constants.SalesInvoiceList.ReceiveOrderQtyBal).SortOrder = ColumnSortOrder.Ascending
    End Sub

    Private Sub cmdCustomerFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCustomerFilter.Click
        ' Opens the common search in customer mode for this menu, with False as the third
        ' argument.
        Dim result As SearchRecordResult = XtraFrmCommonSearch.SearchRecordResults(XtraFrmCommonSearch.strCustomerSearchType, "MENU_TXN_SALES_INVOICENO", False)
        ' Only a confirmed search with exactly one selected code is used. Zero or several
        ' selections leave the customer unchanged.
        If (result.bStatus = True AndAlso result.arrCode.Count = 1) Then
            glkCustomer.EditValue = result.arrCode(0).ToString()
            GetSelectedCustomerInfo(result.arrCode(0).ToString())
        End If
    End Sub

    Private Sub HyperLinkAddMoreInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HyperLinkAddMoreInfo.Click
        Dim ds As DataSet
        ' The dialog gets the current info and the status text. A Nothing or empty result keeps
        ' the existing info and the checkbox untouched.
        ds = XtraFrmCustAddMoreInfo.AddMoreInfo(dsSetBindSourceCustAddInfo, txtStatus.Text)
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
            dsSetBindSourceCustAddInfo.Tables.Clear()
            dsSetBindSourceCustAddInfo.Tables.Add(ds.Tables(0).Copy())

            ' A DBNull flag is treated the same as false, leaving ChkShipSameBill unchecked.
            If Not Convert.IsDBNull(dsSetBindSourceCustAddInfo.Tables(Constants.Table1).Rows(0)("IsSameAsBill")) Then
                If Convert.ToBoolean(dsSetBindSourceCustAddInfo.Tables(Constants.Table1).Rows(0)(Constants.ShipSameAsBill)) Then
                    ChkShipSameBill.CheckState = CheckState.Checked
                Else
                    ChkShipSameBill.CheckState = CheckState.Unchecked
                End If
            Else
                ChkShipSameBill.CheckState = CheckState.Unchecked
            End If
        End If
    End Sub

    Private Sub cmdVoid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVoid.Click
        VoidTxn()
    End Sub

    Protected Sub VoidTxn()
        ' Button2 (No) is the default, so pressing Enter cancels the void.
        If XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_SO_VOID, My.Resources.Msg_Title_QUES, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
            Exit Sub
        End If
        ' With intRevNo at -1 nothing is voided and no message is shown, even after the user
        ' confirmed.
        If Not intRevNo = -1 Then
            ' Builds the void request from the form's current transaction number and revision,
            ' tagged with type "Invoicing".
            Dim oSalesInvoice As clsNewSalesInvoice
            Dim oVoid As VoidInfo = New VoidInfo()
            oVoid.strTxnNo = strTxnNo
            oVoid.intRevTxnNo = intRevNo
            oVoid.strType = "Invoicing"
            oSalesInvoice = New clsNewSalesInvoice(oAppVar)

            ' On success the form shows the void status, updates control states for it and
            ' refreshes the list. On failure only a message appears and txtStatus keeps its value.
            If oSalesInvoice.VoidTxn(oVoid) = True Then
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_OKAY, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
                txtStatus.Text = Constants.STATUS_VOID
                EnableControl(txtStatus.Text)
                UpdateBackTOLHSList()
            Else
                XtraMessageBox.Show(LookAndFeel, My.Resources.Msg_COM_VOID_FAILED, My.Resources.Msg_Title_INFO, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Saving is left entirely to CallIsSaveSalesInvoiceOK.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        CallIsSaveSalesInvoiceOK()
    End Sub
End Class

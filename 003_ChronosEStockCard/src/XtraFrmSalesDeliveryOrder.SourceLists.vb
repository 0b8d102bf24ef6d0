' Builds the transaction list shown in the delivery order search grid from one of five queries:
' sales orders, pickings, packs, shipments or invoices. Each Get method reads the same filter
' controls (DO lookup, SO text box, customer lookup, status combo) and, when set, the advanced
' search fields into its own criteria object, then runs a query keyed by delivery order. It copies
' the result table into the shared m_dsSearchList and rebinds gcTxnList through a DataView.
' FillStatusAccordingToSearch resets the status combo for a search type before calling
' btnSearch_Click, so the new status is in place when that handler runs.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base


Partial Public Class XtraFrmSalesDeliveryOrder
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Holds at most one table at a time, because every Get method clears it before adding its
    ''' copy. The grid's DataView reads from this table, so it stays bound here until the next
    ''' successful search replaces it.
    ''' </summary>
    Private m_dsSearchList As New DataSet

    ''' <summary>
    ''' Replaces the status choices to match the search type and selects the first one. Every listed
    ''' case except PickNo adds one status, so the status filter is fixed to that value. A
    ''' SearchType matching no case leaves the combo untouched, but the search still runs.
    ''' </summary>
    Protected Sub FillStatusAccordingToSearch(ByVal SearchType As String)

        Select Case SearchType
            ' SoNo, DONo and InvoiceNo all offer CONVERTED, while CustomeredPO offers
            ' FULLY_CONVERTED.
            Case "SoNo"
                cboStatus.Properties.Items.Clear()

                cboStatus.Properties.Items.Add(enumStatus.Type.CONVERTED.ToString)

                cboStatus.SelectedIndex = 0

            Case "CustomeredPO"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(enumStatus.Type.FULLY_CONVERTED.ToString)
                cboStatus.SelectedIndex = 0
            Case "DONo"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(enumStatus.Type.CONVERTED.ToString)
                cboStatus.SelectedIndex = 0
            Case "PackNo"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(enumStatus.Type.PACKED.ToString)
                cboStatus.SelectedIndex = 0
            Case "ShipNo"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(enumStatus.Type.SHIPPED.ToString)
                cboStatus.SelectedIndex = 0
            Case "InvoiceNo"
                cboStatus.Properties.Items.Clear()
                cboStatus.Properties.Items.Add(enumStatus.Type.CONVERTED.ToString)

                cboStatus.SelectedIndex = 0
            Case "PickNo"
                cboStatus.Properties.Items.Clear()
                ' An empty first entry lets a picking search run with no status filter. For
                ' example, after PickNo the items are "", PICKED, PACKED, SHIPPED with index 0
                ' selected, so EditValue is "" and the Get methods pass String.Empty as the
                ' status.
                cboStatus.Properties.Items.Add(String.Empty)
                cboStatus.Properties.Items.Add(enumStatus.Type.PICKED.ToString)
                cboStatus.Properties.Items.Add(enumStatus.Type.PACKED.ToString)
                cboStatus.Properties.Items.Add(enumStatus.Type.SHIPPED.ToString)
                cboStatus.SelectedIndex = 0
                ' Only the PickNo case clears this caption. The other cases leave whatever caption
                ' it already had.
                gcTxnNo.Caption = ""
        End Select

        ' The form itself is passed as sender with no event arguments, so nothing here identifies
        ' a button as the source.
        btnSearch_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Loads sales orders tied to delivery orders into the grid. Each blank or whitespace filter
    ''' becomes String.Empty. Only the SO text is trimmed before it is passed. The DO, customer and
    ''' status values are trimmed only for the emptiness test, so " DO1 " is passed as " DO1 ",
    ''' while an SO entry of " SO5 " becomes "SO5".
    ''' </summary>
    Protected Sub GetSalesDetails(Sender As Object)
        Dim soSearch As New clsNewSalesOrder.SearchSalesOrderCriteria

        ' The IsNot Nothing test must come first. AndAlso then skips ToString on a Nothing
        ' EditValue, which would otherwise throw.
        If glkDoNoList.EditValue IsNot Nothing AndAlso Not glkDoNoList.EditValue.ToString.Trim = String.Empty Then

            soSearch.strDoNO = glkDoNoList.EditValue.ToString

        Else
            soSearch.strDoNO = String.Empty

        End If

        If Not txtSearchSONo.Text.Trim = String.Empty Then
            soSearch.strSoNo = txtSearchSONo.Text.Trim

        Else
            soSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso Not glkSearchCustomer.EditValue.ToString.Trim = String.Empty Then
            soSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            soSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso Not cboStatus.EditValue.ToString.Trim = String.Empty Then
            soSearch.strStatus = cboStatus.EditValue.ToString
        Else
            soSearch.strStatus = String.Empty
        End If

        ''Advanced Search
        If Not objAdvancedSearch Is Nothing Then
            ' Advanced criteria are copied only once objAdvancedSearch is set. Until then these fields keep the
            ' criteria object's own defaults.
            soSearch.CustomerName = GetString(objAdvancedSearch.CustomerName)
            ' The four text fields pass through GetString, while the two dates are copied as they
            ' are.
            soSearch.CreatorUser = GetString(objAdvancedSearch.CreatorUser)
            soSearch.ModUser = GetString(objAdvancedSearch.ModifiedUser)
            soSearch.SalesPerson = GetString(objAdvancedSearch.SalesPerson)
            soSearch.TxnDateFrom = objAdvancedSearch.TxnFromDate
            soSearch.TxnDateTo = objAdvancedSearch.TxnToDate
        End If


        ' The object is built with ComboUtils.SqlConnection, but the query call below is given
        ' clsAppSetting.DBConn.
        Dim oSales As New clsNewSalesOrder(ComboUtils.SqlConnection)
        Dim ds As DataSet

        ds = oSales.GetSalesOrderDetailByDeliveryOrder(clsAppSetting.DBConn, soSearch)

        ' If the query returns Nothing or lacks the expected table, m_dsSearchList and the grid
        ' keep the previous results and no message appears.
        If Not ds Is Nothing AndAlso ds.Tables.Contains(MODULE_NAME_SO) Then
            ' Clearing first keeps m_dsSearchList to this one table, since adding a second table with
            ' the same name would throw. Copy is needed because a DataTable can belong to only one
            ' DataSet.
            m_dsSearchList.Tables.Clear()
            m_dsSearchList.Tables.Add(ds.Tables(MODULE_NAME_SO).Copy)

            ' The view is created over the copied table in m_dsSearchList, not over the table in
            ' ds.
            Dim dvManager As New DataViewManager(m_dsSearchList)
            Dim SOdv = dvManager.CreateDataView(m_dsSearchList.Tables(MODULE_NAME_SO))


            ' Setting the source to Nothing first clears the old binding before the new view is
            ' assigned.
            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = SOdv
            ' Sets the caption of the shared txt_no column to name the list type. Each Get method
            ' writes its own caption here.
            GridViewTxnList.Columns("txt_no").Caption = "SO No"
            ' The no-results message appears only when a SimpleButton raised the search. Calls
            ' with any other sender stay silent even when the grid is empty.
            If TypeOf Sender Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            End If
        End If
        oSales = Nothing

        ' These column settings run whether or not new data was bound, so they act on whatever the
        ' grid currently shows. They assume the grid has columns named ref_txn_no, cpo_no and
        ' created_by.
        GridViewTxnList.Columns("ref_txn_no").Visible = False
        GridViewTxnList.Columns("cpo_no").OptionsColumn.ShowInCustomizationForm = False
        ' SortIndex 0 makes created_by the first sort column, and the next line sorts it
        ' ascending.
        GridViewTxnList.Columns("created_by").SortIndex = 0
        GridViewTxnList.Columns("created_by").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Works like GetSalesDetails but uses picking criteria and the picking query, and reads the
    ''' MODULE_NAME_SP table. The grid caption becomes Picking No.
    ''' </summary>
    Protected Sub GetSalesPickings(Sender As Object)
        Dim pickSearch As New clsNewSalesPicking.SearchSalesPickingCriteria

        ' Same filter rules as the sales order search: blank becomes String.Empty, and only the SO
        ' number is trimmed.
        If glkDoNoList.EditValue IsNot Nothing AndAlso Not glkDoNoList.EditValue.ToString.Trim = String.Empty Then

            pickSearch.strDONO = glkDoNoList.EditValue.ToString

        Else
            pickSearch.strDONO = String.Empty

        End If


        If Not txtSearchSONo.Text.Trim = String.Empty Then
            pickSearch.strSoNo = txtSearchSONo.Text.Trim

        Else
            pickSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso Not glkSearchCustomer.EditValue.ToString.Trim = String.Empty Then
            pickSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            pickSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso Not cboStatus.EditValue.ToString.Trim = String.Empty Then
            pickSearch.strStatus = cboStatus.EditValue.ToString
        Else
            pickSearch.strStatus = String.Empty
        End If

        ''Advanced Search
        If Not objAdvancedSearch Is Nothing Then
            ' These apply only when advanced search criteria have been set in objAdvancedSearch.
            pickSearch.CustomerName = GetString(objAdvancedSearch.CustomerName)
            pickSearch.CreatorUser = GetString(objAdvancedSearch.CreatorUser)
            pickSearch.ModUser = GetString(objAdvancedSearch.ModifiedUser)
            pickSearch.SalesPerson = GetString(objAdvancedSearch.SalesPerson)
            pickSearch.TxnDateFrom = objAdvancedSearch.TxnFromDate
            pickSearch.TxnDateTo = objAdvancedSearch.TxnToDate
        End If

        Dim oPicking As New clsNewSalesPicking(ComboUtils.SqlConnection)

        Dim ds As DataSet

        ds = oPicking.GetSalesPickingDetailByDeliveryOrder(clsAppSetting.DBConn, pickSearch)

        ' A missing result or table leaves the earlier list bound and shows no message.
        If Not ds Is Nothing AndAlso ds.Tables.Contains(MODULE_NAME_SP) Then
            m_dsSearchList.Tables.Clear()
            m_dsSearchList.Tables.Add(ds.Tables(MODULE_NAME_SP).Copy)

            Dim dvManager As New DataViewManager(m_dsSearchList)
            Dim SOdv As Data.DataView = dvManager.CreateDataView(m_dsSearchList.Tables(MODULE_NAME_SP))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = SOdv

            ' This ascending sort is set only when new data is bound. The block after the If sets
            ' it again in every case, together with SortIndex.
            GridViewTxnList.Columns("created_by").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

            GridViewTxnList.Columns("txt_no").Caption = "Picking No"

            ' The message shows only for a button-triggered search that returns zero rows.
            If TypeOf Sender Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            End If
        End If
        oPicking = Nothing

        ' Runs even when no new table was bound, relying on the same three columns being present.
        GridViewTxnList.Columns("ref_txn_no").Visible = False
        GridViewTxnList.Columns("cpo_no").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("created_by").SortIndex = 0
        GridViewTxnList.Columns("created_by").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub

    ''' <summary>
    ''' Loads pack records for the delivery order filters, following the same steps as the other Get
    ''' methods. It reads the MODULE_NAME_SPK table and captions the number column Pack No.
    ''' </summary>
    Protected Sub GetSalesPackDetail(Sender As Object)
        Dim packSearch As New clsNewSalesPack.SearchSalesPackCriteria

        ' A Nothing or whitespace DO value becomes String.Empty. Otherwise the value is passed
        ' untrimmed.
        If glkDoNoList.EditValue IsNot Nothing AndAlso Not glkDoNoList.EditValue.ToString.Trim = String.Empty Then

            packSearch.strDONO = glkDoNoList.EditValue.ToString

        Else
            packSearch.strDONO = String.Empty

        End If


        If Not txtSearchSONo.Text.Trim = String.Empty Then
            packSearch.strSoNo = txtSearchSONo.Text.Trim

        Else
            packSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso Not glkSearchCustomer.EditValue.ToString.Trim = String.Empty Then
            packSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            packSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso Not cboStatus.EditValue.ToString.Trim = String.Empty Then
            packSearch.strStatus = cboStatus.EditValue.ToString
        Else
            packSearch.strStatus = String.Empty
        End If

        ''Advanced Search
        If Not objAdvancedSearch Is Nothing Then
            ' These apply only when advanced search criteria have been set in objAdvancedSearch.
            packSearch.CustomerName = GetString(objAdvancedSearch.CustomerName)
            packSearch.CreatorUser = GetString(objAdvancedSearch.CreatorUser)
            packSearch.ModUser = GetString(objAdvancedSearch.ModifiedUser)
            packSearch.SalesPerson = GetString(objAdvancedSearch.SalesPerson)
            packSearch.TxnDateFrom = objAdvancedSearch.TxnFromDate
            packSearch.TxnDateTo = objAdvancedSearch.TxnToDate
        End If


        Dim oPack As New clsNewSalesPack(ComboUtils.SqlConnection)
        Dim ds As DataSet

        ds = oPack.GetSalesPackDetailByDeliveryOrder(clsAppSetting.DBConn, packSearch)

        ' Only a result that contains the pack table replaces m_dsSearchList and the grid binding.
        If Not ds Is Nothing AndAlso ds.Tables.Contains(MODULE_NAME_SPK) Then
            m_dsSearchList.Tables.Clear()
            m_dsSearchList.Tables.Add(ds.Tables(MODULE_NAME_SPK).Copy)

            ' The view is built over the copy held in m_dsSearchList, which stays alive for the
            ' grid.
            Dim dvManager As New DataViewManager(m_dsSearchList)
            Dim SOdv As Data.DataView = dvManager.CreateDataView(m_dsSearchList.Tables(MODULE_NAME_SPK))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = SOdv

            GridViewTxnList.Columns("txt_no").Caption = "Pack No"
            If TypeOf Sender Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            End If
        End If
        oPack = Nothing

        ' Column visibility and sort settings apply after every call, including when the query
        ' found nothing to bind.
        GridViewTxnList.Columns("ref_txn_no").Visible = False
        GridViewTxnList.Columns("cpo_no").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("created_by").SortIndex = 0
        GridViewTxnList.Columns("created_by").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending

    End Sub

    ''' <summary>
    ''' Loads shipment records for the delivery order filters. It reads the MODULE_NAME_SSH table
    ''' and captions the number column Ship No.
    ''' </summary>
    Protected Sub GetSalesShipDetaill(Sender As Object)
        Dim shipSearch As New clsNewSalesShip.SearchSalesShipCriteria

        ' Uses the same filter handling as the other searches: empty or whitespace becomes
        ' String.Empty, and only the SO number is trimmed.
        If glkDoNoList.EditValue IsNot Nothing AndAlso Not glkDoNoList.EditValue.ToString.Trim = String.Empty Then

            shipSearch.strDONo = glkDoNoList.EditValue.ToString

        Else
            shipSearch.strDONo = String.Empty

        End If


        If Not txtSearchSONo.Text.Trim = String.Empty Then
            shipSearch.strSoNo = txtSearchSONo.Text.Trim

        Else
            shipSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso Not glkSearchCustomer.EditValue.ToString.Trim = String.Empty Then
            shipSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            shipSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso Not cboStatus.EditValue.ToString.Trim = String.Empty Then
            shipSearch.strStatus = cboStatus.EditValue.ToString
        Else
            shipSearch.strStatus = String.Empty
        End If

        ''Advanced Search
        If Not objAdvancedSearch Is Nothing Then
            ' These apply only when advanced search criteria have been set in objAdvancedSearch.
            shipSearch.CustomerName = GetString(objAdvancedSearch.CustomerName)
            shipSearch.CreatorUser = GetString(objAdvancedSearch.CreatorUser)
            shipSearch.ModUser = GetString(objAdvancedSearch.ModifiedUser)
            shipSearch.SalesPerson = GetString(objAdvancedSearch.SalesPerson)
            shipSearch.TxnDateFrom = objAdvancedSearch.TxnFromDate
            shipSearch.TxnDateTo = objAdvancedSearch.TxnToDate
        End If

        Dim oShip As New clsNewSalesShip(ComboUtils.SqlConnection)
        Dim ds As DataSet
        ds = oShip.GetSalesShipDetailByDeliveryOrder(clsAppSetting.DBConn, shipSearch)

        ' If ds is Nothing or lacks the shipment table, the grid keeps its previous list.
        If Not ds Is Nothing AndAlso ds.Tables.Contains(MODULE_NAME_SSH) Then
            m_dsSearchList.Tables.Clear()
            m_dsSearchList.Tables.Add(ds.Tables(MODULE_NAME_SSH).Copy)

            Dim dvManager As New DataViewManager(m_dsSearchList)
            Dim SOdv As Data.DataView = dvManager.CreateDataView(m_dsSearchList.Tables(MODULE_NAME_SSH))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = SOdv
            GridViewTxnList.Columns("txt_no").Caption = "Ship No"
            ' The empty-result message depends on both the sender type and the row count the view
            ' shows after binding.
            If TypeOf Sender Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            End If
        End If
        oShip = Nothing

        ' These settings run after every shipment search whether or not a new view was bound.
        GridViewTxnList.Columns("ref_txn_no").Visible = False
        GridViewTxnList.Columns("cpo_no").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("created_by").SortIndex = 0
        GridViewTxnList.Columns("created_by").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

    ''' <summary>
    ''' Loads invoice records for the delivery order filters. It reads the MODULE_NAME_SI table and
    ''' captions the number column Inv No.
    ''' </summary>
    Protected Sub GetSalesInvoiceDetaill(Sender As Object)
        Dim invSearch As New clsNewSalesInvoice.SearchSalesInvoiceCriteria

        ' The DO value is checked trimmed but stored untrimmed, as in the other searches.
        If glkDoNoList.EditValue IsNot Nothing AndAlso Not glkDoNoList.EditValue.ToString.Trim = String.Empty Then

            invSearch.strDoNO = glkDoNoList.EditValue.ToString

        Else
            invSearch.strDoNO = String.Empty

        End If


        If Not txtSearchSONo.Text.Trim = String.Empty Then
            invSearch.strSoNo = txtSearchSONo.Text.Trim

        Else
            invSearch.strSoNo = String.Empty
        End If

        If glkSearchCustomer.EditValue IsNot Nothing AndAlso Not glkSearchCustomer.EditValue.ToString.Trim = String.Empty Then
            invSearch.strCustomer = glkSearchCustomer.EditValue.ToString
        Else
            invSearch.strCustomer = String.Empty
        End If

        If cboStatus.EditValue IsNot Nothing AndAlso Not cboStatus.EditValue.ToString.Trim = String.Empty Then
            invSearch.strStatus = cboStatus.EditValue.ToString
        Else
            invSearch.strStatus = String.Empty
        End If

        ''Advanced Search
        If Not objAdvancedSearch Is Nothing Then
            ' These apply only when advanced search criteria have been set in objAdvancedSearch.
            invSearch.CustomerName = GetString(objAdvancedSearch.CustomerName)
            invSearch.CreatorUser = GetString(objAdvancedSearch.CreatorUser)
            invSearch.ModUser = GetString(objAdvancedSearch.ModifiedUser)
            invSearch.SalesPerson = GetString(objAdvancedSearch.SalesPerson)
            invSearch.TxnDateFrom = objAdvancedSearch.TxnFromDate
            invSearch.TxnDateTo = objAdvancedSearch.TxnToDate
        End If

        Dim oInv As New clsNewSalesInvoice(ComboUtils.SqlConnection)
        Dim ds As DataSet
        ds = oInv.GetSalesInvoiceDetailByDeliveryOrder(clsAppSetting.DBConn, invSearch)

        ' The shared list is replaced only when the invoice table is present in the result.
        If Not ds Is Nothing AndAlso ds.Tables.Contains(MODULE_NAME_SI) Then
            m_dsSearchList.Tables.Clear()
            m_dsSearchList.Tables.Add(ds.Tables(MODULE_NAME_SI).Copy)

            Dim dvManager As New DataViewManager(m_dsSearchList)
            Dim SOdv As Data.DataView = dvManager.CreateDataView(m_dsSearchList.Tables(MODULE_NAME_SI))

            gcTxnList.DataSource = Nothing
            gcTxnList.DataSource = SOdv
            GridViewTxnList.Columns("txt_no").Caption = "Inv No"
            ' The message is shown only for a button-triggered search that returns no rows.
            If TypeOf Sender Is DevExpress.XtraEditors.SimpleButton AndAlso GridViewTxnList.RowCount = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me.LookAndFeel, My.Resources.msg_0012, My.Resources.Msg_Title_INFO, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
            End If
        End If
        oInv = Nothing
        ' These run unconditionally, so the three named columns must exist in whatever the grid is
        ' bound to.
        GridViewTxnList.Columns("ref_txn_no").Visible = False
        GridViewTxnList.Columns("cpo_no").OptionsColumn.ShowInCustomizationForm = False
        GridViewTxnList.Columns("created_by").SortIndex = 0
        GridViewTxnList.Columns("created_by").SortOrder = DevExpress.Data.ColumnSortOrder.Ascending
    End Sub

End Class

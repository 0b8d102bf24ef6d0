' Fills the filter lookup editors with rows from lookup queries against the gsDBServer /
' gsDBCatalog database. Every loader follows the same steps: fetch a DataSet, insert a blank row
' at index 0, set EditValue to "", clear the view's columns, bind table 0, and set the display and
' value members. cboSuppCust, cboCommon and ItemLookupEdit are each rebound by several loaders, so
' whichever loader ran last decides what that editor lists. In most loaders the ValueMember is a
' name or description column, not the displayed code.
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Lists the items returned by LookupItemBySupplier for the given code and binds them to
    ''' ItemLookupEdit. Reading ItemLookupEdit.EditValue afterwards yields item_desc, because
    ''' ValueMember is item_desc while item_code is displayed.
    ''' </summary>
    Private Sub LoadItemLEBySupplier(Optional ByVal sCustSuppCode As String = "")
        Dim drNewRow As DataRow
        Dim dsItemList As New DataSet

        dsItemList = LookupItemBySupplier(gsDBServer, gsDBCatalog, sCustSuppCode)

        ' The blank row at index 0 gives the editor an empty choice that matches the "" EditValue
        ' set below. Each column named here must exist in the returned table, or the DataRow
        ' indexer throws.
        drNewRow = dsItemList.Tables(0).NewRow
        drNewRow("item_code") = ""
        drNewRow("item_desc") = ""
        dsItemList.Tables(0).Rows.InsertAt(drNewRow, 0)

        ItemLookupEdit.EditValue = ""
        ItemLookupEdit.Properties.View.Columns.Clear()
        ItemLookupEdit.Properties.DataSource = dsItemList.Tables(0)
        ItemLookupEdit.Properties.DisplayMember = "item_code"
        ItemLookupEdit.Properties.ValueMember = "item_desc"

    End Sub

    ''' <summary>
    ''' Passes its argument unchanged to LookupSupplierByItem and binds the result to cboSuppCust.
    ''' This replaces whatever list another loader last put in that editor.
    ''' </summary>
    Private Sub LoadSupplierLEByItem(Optional ByVal sCustSuppCode As String = "")
        Dim drNewRow As DataRow
        Dim dsCustSuppList As New DataSet

        dsCustSuppList = LookupSupplierByItem(gsDBServer, gsDBCatalog, sCustSuppCode)

        drNewRow = dsCustSuppList.Tables(0).NewRow
        drNewRow("custsupp_name") = ""
        drNewRow("custsupp_code") = ""
        dsCustSuppList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboSuppCust.EditValue = ""
        cboSuppCust.Properties.View.Columns.Clear()
        cboSuppCust.Properties.DataSource = dsCustSuppList.Tables(0)
        cboSuppCust.Properties.DisplayMember = "custsupp_code"
        cboSuppCust.Properties.ValueMember = "custsupp_name"

    End Sub

    ''' <summary>
    ''' Same steps as LoadItemLEBySupplier, but the rows come from LookupItemByCustomer, and
    ''' DataSource is set to Nothing before the new table is bound.
    ''' </summary>
    Private Sub LoadItemLEByCustSupp(Optional ByVal sCustSuppCode As String = "")
        Dim drNewRow As DataRow
        Dim dsItemList As New DataSet

        dsItemList = LookupItemByCustomer(gsDBServer, gsDBCatalog, sCustSuppCode)

        drNewRow = dsItemList.Tables(0).NewRow
        drNewRow("item_code") = ""
        drNewRow("item_desc") = ""
        dsItemList.Tables(0).Rows.InsertAt(drNewRow, 0)

        ItemLookupEdit.EditValue = ""
        ItemLookupEdit.Properties.View.Columns.Clear()
        ' Clearing the binding first makes the editor release the previous table before the new
        ' one is bound.
        ItemLookupEdit.Properties.DataSource = Nothing
        ItemLookupEdit.Properties.DataSource = dsItemList.Tables(0)
        ItemLookupEdit.Properties.DisplayMember = "item_code"
        ItemLookupEdit.Properties.ValueMember = "item_desc"

    End Sub

    Private Sub LoadTransactionTypeLE()
        Dim drNewRow As DataRow
        Dim dsTxnTypeList As New DataSet

        ' False and "" are passed through as given; this loader takes no filter argument of its
        ' own.
        dsTxnTypeList = LookupSRTxnType(gsDBServer, gsDBCatalog, False, "")

        drNewRow = dsTxnTypeList.Tables(0).NewRow
        ' The blank row's id is 0 while its code and name are "", so an empty selection still
        ' carries a numeric id.
        drNewRow("srtxntype_id") = 0
        drNewRow("srtxntype_code") = ""
        drNewRow("srtxntype_name") = ""
        dsTxnTypeList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = dsTxnTypeList.Tables(0)
        cboCommon.Properties.DisplayMember = "srtxntype_code"
        cboCommon.Properties.ValueMember = "srtxntype_name"
        ' The id column is hidden by name. This line needs a column called srtxntype_id to exist
        ' in the view after the table is bound, or the lookup by name fails.
        cboCommon.Properties.View.Columns("srtxntype_id").Visible = False

    End Sub

    Private Sub LoadEventCodeLE()
        Dim drNewRow As DataRow
        Dim dsEventCodeList As New DataSet

        dsEventCodeList = LookupAlertEvent(gsDBServer, gsDBCatalog)

        drNewRow = dsEventCodeList.Tables(0).NewRow
        drNewRow("aleventcode_id") = 0
        drNewRow("aleventcode_name") = ""
        drNewRow("aleventcode_desc") = ""
        dsEventCodeList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboEventCode.EditValue = ""
        cboEventCode.Properties.View.Columns.Clear()
        cboEventCode.Properties.DataSource = dsEventCodeList.Tables(0)
        cboEventCode.Properties.DisplayMember = "aleventcode_name"
        cboEventCode.Properties.ValueMember = "aleventcode_desc"
        cboEventCode.Properties.View.Columns("aleventcode_id").Visible = False

    End Sub

    Private Sub LoadSupplierLE()
        Dim drNewRow As DataRow
        Dim dsCustSuppList As New DataSet

        ' Called with -1, unlike the code-filtered supplier loader above.
        dsCustSuppList = LookupSupplierBasic(gsDBServer, gsDBCatalog, -1)

        drNewRow = dsCustSuppList.Tables(0).NewRow
        drNewRow("custsupp_id") = 0
        drNewRow("custsupp_code") = ""
        drNewRow("custsupp_name") = ""
        dsCustSuppList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboSuppCust.EditValue = ""
        cboSuppCust.Properties.View.Columns.Clear()
        cboSuppCust.Properties.DataSource = dsCustSuppList.Tables(0)
        ' PopulateColumns rebuilds the view's columns from the table right after Columns.Clear, so
        ' custsupp_id can be found and hidden below.
        cboSuppCust.Properties.View.PopulateColumns(dsCustSuppList.Tables(0))
        cboSuppCust.Properties.DisplayMember = "custsupp_code"
        cboSuppCust.Properties.ValueMember = "custsupp_name"
        cboSuppCust.Properties.View.Columns("custsupp_id").Visible = False

        ' Refresh redraws cboSuppCust after its data source and columns are replaced.
        cboSuppCust.Refresh()

    End Sub

    Private Sub LoadSupplierGroupLE()
        Dim drNewRow As DataRow
        Dim dsCustSuppGroupList As New DataSet

        ' Both DisplayMember and ValueMember below are custsuppgroup_name, so EditValue holds the
        ' group name itself. The blank row sets only that one column.
        dsCustSuppGroupList = LookupSupplierGroup(gsDBServer, gsDBCatalog, False)

        drNewRow = dsCustSuppGroupList.Tables(0).NewRow
        drNewRow("custsuppgroup_name") = ""
        dsCustSuppGroupList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = dsCustSuppGroupList.Tables(0)
        cboCommon.Properties.DisplayMember = "custsuppgroup_name"
        cboCommon.Properties.ValueMember = "custsuppgroup_name"

    End Sub

    Private Sub LoadCustomerLE()
        Dim drNewRow As DataRow
        Dim dsCustomerList As New DataSet

        ' Binds customers into cboSuppCust, the same editor the supplier loaders use. The view's
        ' columns are regenerated from this table so that cust_id can be hidden.
        dsCustomerList = LookupCustomerBasic(gsDBServer, gsDBCatalog, -1)

        drNewRow = dsCustomerList.Tables(0).NewRow
        drNewRow("cust_id") = 0
        drNewRow("cust_code") = ""
        drNewRow("cust_name") = ""
        dsCustomerList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboSuppCust.EditValue = ""
        cboSuppCust.Properties.View.Columns.Clear()
        cboSuppCust.Properties.DataSource = dsCustomerList.Tables(0)
        cboSuppCust.Properties.View.PopulateColumns(dsCustomerList.Tables(0))
        cboSuppCust.Properties.DisplayMember = "cust_code"
        cboSuppCust.Properties.ValueMember = "cust_name"
        cboSuppCust.Properties.View.Columns("cust_id").Visible = False

    End Sub

    Private Sub LoadCustomerSoldToLE()
        Dim drNewRow As DataRow
        Dim dsCustomerList As New DataSet

        ' Also targets cboSuppCust, with rows keyed by profitability_Code and returning
        ' profitability_grp as EditValue.
        dsCustomerList = LookupProfitabilityCustomer(gsDBServer, gsDBCatalog, -1)

        drNewRow = dsCustomerList.Tables(0).NewRow
        drNewRow("profitability_Code") = ""
        drNewRow("profitability_grp") = ""
        dsCustomerList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboSuppCust.EditValue = ""
        cboSuppCust.Properties.View.Columns.Clear()
        cboSuppCust.Properties.DataSource = dsCustomerList.Tables(0)
        cboSuppCust.Properties.DisplayMember = "profitability_Code"
        cboSuppCust.Properties.ValueMember = "profitability_grp"

    End Sub

    Private Sub LoadCCTxnNoLE()
        Dim drNewRow As DataRow
        Dim dsCCTxnNoList As New DataSet

        dsCCTxnNoList = LookupCycleCountTxnNo(gsDBServer, gsDBCatalog, -1)

        drNewRow = dsCCTxnNoList.Tables(0).NewRow
        ' Here the blank row's cciId is "" rather than 0, and cciId is the displayed column while
        ' cciTxnNo is the value.
        drNewRow("cciId") = ""
        drNewRow("cciTxnNo") = ""

        dsCCTxnNoList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboTxnNo.EditValue = ""
        cboTxnNo.Properties.View.Columns.Clear()
        cboTxnNo.Properties.DataSource = dsCCTxnNoList.Tables(0)
        cboTxnNo.Properties.DisplayMember = "cciId"
        cboTxnNo.Properties.ValueMember = "cciTxnNo"

    End Sub

    Private Sub LoadAreaLE()
        Dim drNewRow As DataRow
        Dim dsAreaList As New DataSet

        ' Unlike most loaders here, ValueMember is areaId, so EditValue yields the id, not a text
        ' column. The blank row's id is 0, although EditValue is reset to "".
        dsAreaList = LookupAreaInfo(gsDBServer, gsDBCatalog, -1)

        drNewRow = dsAreaList.Tables(0).NewRow
        drNewRow("areaId") = 0
        drNewRow("areaCode") = ""

        dsAreaList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboArea.EditValue = ""
        cboArea.Properties.View.Columns.Clear()
        cboArea.Properties.DataSource = dsAreaList.Tables(0)
        cboArea.Properties.View.PopulateColumns(dsAreaList.Tables(0))
        cboArea.Properties.DisplayMember = "areaCode"
        cboArea.Properties.ValueMember = "areaId"
        ' The id stays bound as the value but is hidden from the dropdown, so only areaCode is
        ' shown.
        cboArea.Properties.View.Columns("areaId").Visible = False

    End Sub

    Private Sub LoadCustomerGroupLE()
        Dim drNewRow As DataRow
        Dim dsCustGroupList As New DataSet

        ' Like the supplier-group loader, one name column serves as both display and value. The
        ' blank row is the cleared choice for cboCommon.
        dsCustGroupList = LookupCustomerGroup(gsDBServer, gsDBCatalog, False)

        drNewRow = dsCustGroupList.Tables(0).NewRow
        drNewRow("custgroup_name") = ""

        dsCustGroupList.Tables(0).Rows.InsertAt(drNewRow, 0)

        cboCommon.EditValue = ""
        cboCommon.Properties.View.Columns.Clear()
        cboCommon.Properties.DataSource = dsCustGroupList.Tables(0)
        cboCommon.Properties.DisplayMember = "custgroup_name"
        cboCommon.Properties.ValueMember = "custgroup_name"

    End Sub

End Class

' Fills the general viewer's grids with the master records of one maintenance type, chosen by a
' type string. For each type the routine fetches an active dataset and a void dataset through the
' shared connection and stores them in the class fields dsGItemLookup and dsVItemLookup. Items
' also fill dsKIVItemLookup. Each table gets a primary key on its record ID or code column and is
' bound to GridCtrlData or GridCtrlVoidItem through a DataView that refuses edits and deletes. The
' first column of each grid is hidden, captions come from resources or literals, and per-screen,
' per-user format and summary settings are applied. Each branch calls
' EnableCopyNewReuseButton(False, False) and leaves focus on the active grid, and the currency
' conversion type fills only the active grid.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Wizard
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands

Partial Public Class XtraUserCtrlGeneralViewer

    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' The branch is chosen by comparing strMaintItemType with the MAINT_ constants. A value that
    ''' matches none of them passes through the Select Case without doing anything, so the grids,
    ''' dataset fields and buttons keep whatever the previous call left. There is no error handling
    ''' here. An exception from a lookup, a key assignment or a column index therefore reaches the
    ''' caller after the earlier steps of the branch have already taken effect, such as the group
    ''' panel texts and any grid already rebound.
    ''' </summary>
    Private Sub ShowDataSet(ByVal strMaintItemType As String)
        Select Case strMaintItemType
            ' Items are the only type with three lists: active, void, and a third list fetched by
            ' status for GridCtrlKIVItem. They are also the only type that reports progress to
            ' m_frmProgress.
            Case MAINT_ITEM
                ' The group panel texts are assigned before any data is fetched, so they change
                ' even when a lookup below throws.
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ITEM_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ITEM_MAINT_VOID
                GridViewKIVItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ITEM_MAINT_KIV

                ' The two LookupItem calls differ only in the Boolean, which separates the active
                ' list (False) from the void list (True). Each call replaces the class field, so
                ' other members of the class see the fresh dataset from here on.
                dsGItemLookup = LookupItem(dbConn, CurrentConnectionString, False, -1)
                dsVItemLookup = LookupItem(dbConn, CurrentConnectionString, True, -1)
                ' The third list does not come from the Boolean flag. It comes from a separate
                ' status-based query, with the status passed as a literal.
                dsKIVItemLookup = LookupItemByStatus(dbConn, CurrentConnectionString, 23, -1)
                ' Only the item, supplier and customer branches make this kind of counter call,
                ' each right after its lookups and on the same dbConn.
                Call g_RecordCounter.GetInitialProductCountFromDB(dbConn)

                ' Progress moves through 50, 75 and 85 in this branch only. The other types leave
                ' m_frmProgress wherever it was.
                m_frmProgress.SetProgressValue(50)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupProduct).Columns(LookupProduct.productId)
                ' A primary key is what lets DataTable.Rows.Find and Rows.Contains locate a row by
                ' its ID; without one those calls throw. Setting the key also makes the column
                ' unique and non-null, so this assignment throws if the fetched rows repeat a
                ' productId or hold a null in it.
                dsGItemLookup.Tables(Tables.LookupProduct).PrimaryKey = Column
                ' The DataViewManager serves only to create the DataView. The view reads the
                ' table's own rows rather than a copy, so rows later added to or changed in
                ' dsGItemLookup appear in the grid without rebinding.
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupProduct))
                ' With AllowDelete and AllowEdit off, the grid cannot delete or edit rows through
                ' this view. Any change to the table has to come from code acting on the dataset
                ' directly.
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False
                m_frmProgress.SetProgressValue(75)

                ' Setting DataSource to Nothing first detaches the grid from the view bound by an
                ' earlier call before the new view is attached.
                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup

                ' From here on, columns are addressed by position. This relies on the grid's
                ' columns following the order of the fetched table, with at least eleven present,
                ' since a missing index throws. Hiding a column does not shift the Columns
                ' indexes, so later positional lookups still hit the same fields.
                GridViewData.Columns(0).Visible = False
                ' Leaving the column out of the customization form stops a user from bringing it
                ' back into view.
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewData.Focus()

                ' Here the captions are set before ApplyGridColumnFormat, whereas the
                ' supplier-style branches set them afterwards. In this branch, if that call
                ' changes captions, its values win.
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID1_ITEM_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID1_ITEM_NAME)
                GridViewData.Columns(3).Caption = (My.Resources.Resources.Cmp_GRID1_UOM)
                GridViewData.Columns(4).Caption = (My.Resources.Resources.Cmp_GRID1_CATEGORY_CODE)
                GridViewData.Columns(5).Caption = (My.Resources.Resources.Cmp_GRID1_CATEGORY)
                GridViewData.Columns(6).Caption = (My.Resources.Resources.Cmp_GRID1_GROUP_CODE)
                GridViewData.Columns(7).Caption = (My.Resources.Resources.Cmp_GRID1_GROUP)
                GridViewData.Columns(8).Caption = (My.Resources.Resources.Cmp_GRID1_AVG_PRICE)
                GridViewData.Columns(9).Caption = (My.Resources.Resources.Cmp_GRID1_MAX_PRICE)
                GridViewData.Columns(10).Caption = (My.Resources.Resources.Cmp_GRID1_MIN_PRICE)

                ' Both setup calls receive the screen name, the current user's ID and
                ' CurrentConnectionString. Each is made once per grid, after the grid's columns
                ' exist.
                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' These two lines run after ApplyGridColumnFormat, so they override any visibility
                ' that call gave columns 7 and 8, whose captions were just set. Only the active
                ' grid hides them; the void and KIV grids keep them visible.
                GridViewData.Columns(7).Visible = False
                GridViewData.Columns(8).Visible = False

                'Void Item
                m_frmProgress.SetProgressValue(85)
                ' The void list repeats the active list's pattern on its own dataset, key and
                ' view. Because each table carries its own key, the uniqueness rule applies within
                ' each list and not across them.
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupProduct).Columns(LookupProduct.productId)
                ' Throws if the void rows repeat a productId or hold a null in it, just as the
                ' active key assignment does.
                dsVItemLookup.Tables(Tables.LookupProduct).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupProduct))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                ' Clearing the source first detaches the void grid from any view an earlier call
                ' bound to it.
                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup

                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                ' Focus moves to each grid as it is filled. Only the last call, on GridViewData,
                ' decides where focus ends up.
                GridViewVoidItemList.Focus()

                ' The void grid gets the same positional captions as the active grid, but unlike
                ' the active grid it hides nothing after the first column.
                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID1_ITEM_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID1_ITEM_NAME)
                GridViewVoidItemList.Columns(3).Caption = (My.Resources.Resources.Cmp_GRID1_UOM)
                GridViewVoidItemList.Columns(4).Caption = (My.Resources.Resources.Cmp_GRID1_CATEGORY_CODE)
                GridViewVoidItemList.Columns(5).Caption = (My.Resources.Resources.Cmp_GRID1_CATEGORY)
                GridViewVoidItemList.Columns(6).Caption = (My.Resources.Resources.Cmp_GRID1_GROUP_CODE)
                GridViewVoidItemList.Columns(7).Caption = (My.Resources.Resources.Cmp_GRID1_GROUP)
                GridViewVoidItemList.Columns(8).Caption = (My.Resources.Resources.Cmp_GRID1_AVG_PRICE)
                GridViewVoidItemList.Columns(9).Caption = (My.Resources.Resources.Cmp_GRID1_MAX_PRICE)
                GridViewVoidItemList.Columns(10).Caption = (My.Resources.Resources.Cmp_GRID1_MIN_PRICE)

                ' Format and summary are applied to the void grid with the same screen name and
                ' user as the active grid.
                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'KIV Item
                Dim ColumnKIV(1) As DataColumn
                'Primary Key
                ColumnKIV(0) = dsKIVItemLookup.Tables(Tables.LookupProduct).Columns(LookupProduct.productId)
                ' The third list follows the same key-and-view pattern on dsKIVItemLookup, keyed
                ' on productId.
                dsKIVItemLookup.Tables(Tables.LookupProduct).PrimaryKey = ColumnKIV
                Dim dmKIVItemLookup As New DataViewManager(dsKIVItemLookup)
                Dim dvKIVItemLookup As DataView = dmKIVItemLookup.CreateDataView(dsKIVItemLookup.Tables(Tables.LookupProduct))
                dvKIVItemLookup.AllowDelete = False
                dvKIVItemLookup.AllowEdit = False

                ' The KIV grid is rebound from scratch in the same way as the other two grids.
                GridCtrlKIVItem.DataSource = Nothing
                GridCtrlKIVItem.DataSource = dvKIVItemLookup

                ' Only this grid calls PopulateColumns explicitly. That rebuilds its column set
                ' from the new view before the positional lookups below, whereas the other grids
                ' index their columns straight after binding.
                GridViewKIVItemList.PopulateColumns()
                GridViewKIVItemList.Columns(0).Visible = False
                GridViewKIVItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewKIVItemList.Focus()

                ' The KIV grid takes the same eleven positional captions as the other two item
                ' grids and keeps every column after the first visible.
                GridViewKIVItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID1_ITEM_CODE)
                GridViewKIVItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID1_ITEM_NAME)
                GridViewKIVItemList.Columns(3).Caption = (My.Resources.Resources.Cmp_GRID1_UOM)
                GridViewKIVItemList.Columns(4).Caption = (My.Resources.Resources.Cmp_GRID1_CATEGORY_CODE)
                GridViewKIVItemList.Columns(5).Caption = (My.Resources.Resources.Cmp_GRID1_CATEGORY)
                GridViewKIVItemList.Columns(6).Caption = (My.Resources.Resources.Cmp_GRID1_GROUP_CODE)
                GridViewKIVItemList.Columns(7).Caption = (My.Resources.Resources.Cmp_GRID1_GROUP)
                GridViewKIVItemList.Columns(8).Caption = (My.Resources.Resources.Cmp_GRID1_AVG_PRICE)
                GridViewKIVItemList.Columns(9).Caption = (My.Resources.Resources.Cmp_GRID1_MAX_PRICE)
                GridViewKIVItemList.Columns(10).Caption = (My.Resources.Resources.Cmp_GRID1_MIN_PRICE)

                ' Format and summary are applied to the KIV grid last, after its captions are set.
                ApplyGridColumnFormat(GridViewKIVItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewKIVItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                ' Focus returns to the active grid at the end, after the void and KIV grids have
                ' each taken it in turn.
                GridViewData.Focus()


            ' The company branch has no third list and is the only branch that also disables the
            ' command buttons directly.
            Case MAINT_COMPANY
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ORGAN_SETTING_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ORGAN_SETTING_VOID

                ' Unlike most lookups here, LookupCompany receives no connection string, only
                ' dbConn and the void flag: False for active, True for void.
                dsGItemLookup = LookupCompany(dbConn, False)
                dsVItemLookup = LookupCompany(dbConn, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupCompany).Columns(LookupCompanyCols.CompanyId)
                ' The key is on CompanyId, so a repeated or null CompanyId in the active rows
                ' makes this assignment throw.
                dsGItemLookup.Tables(Tables.LookupCompany).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupCompany))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                ' Only columns 1 and 2 get captions and nothing beyond the first column is hidden.
                ' Any further columns in the company table stay visible under captions not set
                ' here.
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewData.Focus()
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID8_COMPANY_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID8_COMPANY_NAME)
                ' Format and summary come after the captions in this branch, so if those calls set
                ' captions, theirs apply.
                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupCompany).Columns(LookupCompanyCols.CompanyId)
                ' The void company list is keyed on CompanyId in the same way as the active list.
                dsVItemLookup.Tables(Tables.LookupCompany).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupCompany))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup

                ' Column 0 is hidden and kept out of the customization form in the void grid as
                ' well.
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewVoidItemList.Focus()

                ' The void grid uses the same two company caption resources as the active grid.
                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID8_COMPANY_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID8_COMPANY_NAME)
                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

                ' These four buttons are switched off after EnableCopyNewReuseButton. Whatever
                ' that call enabled, New, Copy, Reuse and Void stay disabled for companies.
                cmdNew.Enabled = False
                cmdCopy.Enabled = False
                cmdReuse.Enabled = False
                cmdVoid.Enabled = False


            ' Package lists are built by two different functions. LookupPacking, with Nothing as
            ' its last argument, supplies the active list, and LookupPackingByStatus, with True,
            ' supplies the void list.
            Case MAINT_PACKAGE

                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_PACK_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_PACK_MAINT_VOID

                dsGItemLookup = LookupPacking(dbConn, CurrentConnectionString, Nothing)
                dsVItemLookup = LookupPackingByStatus(dbConn, CurrentConnectionString, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupPacking).Columns(LookupPackingCols.packingTypeId)
                ' The key is on packingTypeId for the active table.
                dsGItemLookup.Tables(Tables.LookupPacking).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupPacking))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                ' In the package and payment term branches the first column is hidden but stays in
                ' the customization form, so a user can show it again.
                GridViewData.Columns(0).Visible = False
                GridViewData.Focus()
                ' Only columns 1 and 2 receive captions, from the GRID12 resource entries.
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID12_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID12_NAME)

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupPacking).Columns(LookupPackingCols.packingTypeId)
                ' The void table is keyed on packingTypeId, independently of the active one.
                dsVItemLookup.Tables(Tables.LookupPacking).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupPacking))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup

                ' As on the active grid, column 0 is hidden here but remains listed in the
                ' customization form.
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Focus()
                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID12_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID12_NAME)

                ' Format and summary are applied to the void package grid after its two captions
                ' are set.
                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' Payment terms take both lists from LookupPaymentTermByStatus, passing only dbConn
            ' and the flag: False for active, True for void.
            Case MAINT_PAYTER
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_PAYTERM_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_PAYTERM_MAINT_VOID

                dsGItemLookup = LookupPaymentTermByStatus(dbConn, False)
                dsVItemLookup = LookupPaymentTermByStatus(dbConn, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupPayTerm).Columns(LookupPayTerm.payTermId)
                ' The key is on payTermId, so a repeated or null ID in the active rows throws
                ' here.
                dsGItemLookup.Tables(Tables.LookupPayTerm).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupPayTerm))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                ' Column 0 is hidden without removing it from the customization form, as in the
                ' package branch.
                GridViewData.Columns(0).Visible = False
                GridViewData.Focus()
                ' Captions come from the GRID11 resource entries, for columns 1 and 2 only.
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID11_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID11_NAME)

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupPayTerm).Columns(LookupPayTerm.payTermId)
                ' The void table is keyed on payTermId in the same way.
                dsVItemLookup.Tables(Tables.LookupPayTerm).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupPayTerm))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup

                ' Column 0 remains available in the customization form on this void grid too.
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Focus()
                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID11_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID11_NAME)

                ' Format and summary are applied to the void payment term grid.
                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' Item categories invert the flag. True fetches the active list and False the void
            ' one, the reverse of the item, UOM and supplier lookups, so the flag's meaning has to
            ' be checked per lookup function before these calls are changed.
            Case MAINT_ITEM_CATEGORY
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ITEMCATE_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ITEMCATE_MAINT_VOID

                ' Same function, opposite flag; see the void call on the next line.
                dsGItemLookup = LookupItemCategory(dbConn, CurrentConnectionString, True)
                dsVItemLookup = LookupItemCategory(dbConn, CurrentConnectionString, False)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupCategory).Columns(LookupCategory.CategoryCode)
                ' The key is CategoryCode rather than an ID column, so two categories that share a
                ' code within one list make this assignment throw.
                dsGItemLookup.Tables(Tables.LookupCategory).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupCategory))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                ' Rebinding the active grid drops the view from any earlier call.
                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewData.Focus()
                ' Captions come from the GRID10 resource entries and are set before
                ' ApplyGridColumnFormat.
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID10_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID10_NAME)

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupCategory).Columns(LookupCategory.CategoryCode)
                ' The void category table is keyed on CategoryCode on its own.
                dsVItemLookup.Tables(Tables.LookupCategory).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupCategory))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup

                ' In this void grid, focus and captions come before column 0 is hidden. The order
                ' has no effect on the result, because hiding leaves the positional indexes
                ' unchanged.
                GridViewVoidItemList.Focus()

                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID10_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID10_NAME)
                ' Column 0 is hidden and removed from the customization form, matching the active
                ' category grid.
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' Format and summary are applied after the column is hidden.
                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' Item groups mirror item categories: True fetches the active list, False the void
            ' one, and the key is groupCode.
            Case MAINT_ITEM_GROUP
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ITEMGROUP_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_ITEMGROUP_MAINT_VOID

                dsGItemLookup = LookupItemGroup(dbConn, CurrentConnectionString, True)
                dsVItemLookup = LookupItemGroup(dbConn, CurrentConnectionString, False)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupGroup).Columns(LookupGroup.groupCode)
                ' A repeated or null groupCode among the active rows makes this key assignment
                ' throw.
                dsGItemLookup.Tables(Tables.LookupGroup).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupGroup))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                ' The active group grid is rebound from scratch.
                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewData.Focus()
                ' Captions come from the GRID9 resource entries, for columns 1 and 2 only.
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID9_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID9_NAME)

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupGroup).Columns(LookupGroup.groupCode)
                ' The void group table gets its own key on groupCode.
                dsVItemLookup.Tables(Tables.LookupGroup).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupGroup))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup

                ' Column 0 is hidden and kept out of the customization form in the void grid.
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewVoidItemList.Focus()
                ' The void grid uses the same GRID9 captions as the active grid.
                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID9_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID9_NAME)

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' The active list comes from LookupSRTxnType and the void list from
            ' LookupSRTxnTypeByStatus. Nothing here checks that the two tables share a column
            ' layout, yet both grids receive the same captions at positions 1 and 2.
            Case MAINT_OPERATION_TASK
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_OPERATIONTASK_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_OPERATIONTASK_MAINT_VOID

                dsGItemLookup = LookupSRTxnType(dbConn, CurrentConnectionString, False, "")
                dsVItemLookup = LookupSRTxnTypeByStatus(dbConn, CurrentConnectionString, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupSrTxnType).Columns(LookupSrTxnTypeCols.srTxnTypeId)
                ' The key is on srTxnTypeId for the active table.
                dsGItemLookup.Tables(Tables.LookupSrTxnType).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupSrTxnType))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                ' The active grid is rebound to the new view.
                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewData.Focus()
                ' Captions come from the GRID13 resource entries.
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID13_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID13_NAME)

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupSrTxnType).Columns(LookupSrTxnTypeCols.srTxnTypeId)
                ' The void table is keyed on srTxnTypeId in the same way.
                dsVItemLookup.Tables(Tables.LookupSrTxnType).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupSrTxnType))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                ' In this void grid, rebinding and hiding column 0 happen before focus, with no
                ' effect on the outcome.
                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                GridViewVoidItemList.Focus()
                ' The same GRID13 captions are used on the void grid.
                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID13_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID13_NAME)

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' UOM follows the plain pattern: one function, False for active and True for void, a
            ' key on uomId, and captions on columns 1 and 2 only.
            Case MAINT_UOM
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_UOM_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_UOM_MAINT_VOID

                dsGItemLookup = LookupUOM(dbConn, CurrentConnectionString, False)
                dsVItemLookup = LookupUOM(dbConn, CurrentConnectionString, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupUom).Columns(LookupUomCols.uomId)
                ' A repeated or null uomId among the active rows makes this assignment throw.
                dsGItemLookup.Tables(Tables.LookupUom).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupUom))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewData.Focus()
                ' Captions come from the GRID6 UOM resource entries.
                GridViewData.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID6_UOM_CODE)
                GridViewData.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID6_UOM_NAME)

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupUom).Columns(LookupUomCols.uomId)
                ' The void UOM table is keyed on uomId on its own.
                dsVItemLookup.Tables(Tables.LookupUom).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupUom))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                ' The void grid is rebound and its first column hidden, as on the active grid.
                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False
                GridViewVoidItemList.Focus()
                ' The void grid reuses the GRID6 captions.
                GridViewVoidItemList.Columns(1).Caption = (My.Resources.Resources.Cmp_GRID6_UOM_CODE)
                GridViewVoidItemList.Columns(2).Caption = (My.Resources.Resources.Cmp_GRID6_UOM_NAME)

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()


            ' The supplier branch starts the layout shared with customers, shipping methods,
            ' shipping terms and cost centers: hide every column after the first three, then set
            ' captions by named index after the format calls.
            Case MAINT_SUPPLIER
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_SUPP_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_SUPP_MAINT_VOID

                ' Supplier lookups take False for the active list and True for the void list.
                dsGItemLookup = LookupSupplier(dbConn, CurrentConnectionString, False)
                dsVItemLookup = LookupSupplier(dbConn, CurrentConnectionString, True)

                ' Called after both supplier lookups and before the key is set, on the shared
                ' dbConn.
                Call g_RecordCounter.GetInitialSupplierCountFromDB(dbConn)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupSupplier).Columns(LookupSupplierCols.supplierId)
                ' The key is on supplierId, so a repeated or null supplierId in the active rows
                ' throws here.
                dsGItemLookup.Tables(Tables.LookupSupplier).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupSupplier))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                ' The active supplier grid is rebound to the new view.
                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' Every column from index 3 up is hidden, leaving only columns 1 and 2 visible
                ' after column 0. With six columns, i runs 3, 4 and 5. With three or fewer
                ' columns, 3 To Count - 1 is an empty range and the loop does nothing.
                For i As Integer = 3 To GridViewData.Columns.Count - 1
                    GridViewData.Columns(i).Visible = False
                Next

                ' Format and summary run after the hiding loop. If they set visibility they can
                ' bring columns back, and any caption they set is overwritten by the caption lines
                ' that follow.
                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' Captions are addressed through MasterCode and MasterName rather than literal
                ' positions. Those two names are shared with the customer, shipping and cost
                ' center branches.
                GridViewData.Columns(MasterCode).Caption = (My.Resources.Resources.Cmp_GRID2_SUPPLIER_CODE)
                GridViewData.Columns(MasterName).Caption = (My.Resources.Resources.Cmp_GRID2_SUPPLIER_NAME)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupSupplier).Columns(LookupSupplierCols.supplierId)
                ' The void supplier table gets its own key on supplierId.
                dsVItemLookup.Tables(Tables.LookupSupplier).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupSupplier))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' The void grid hides columns from index 3 up, exactly as the active grid does.
                For i As Integer = 3 To GridViewVoidItemList.Columns.Count - 1
                    GridViewVoidItemList.Columns(i).Visible = False
                Next

                ' These run after the void grid's hiding loop, as in the active grid.
                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' Void captions are set last, so they win over anything the format call assigned.
                GridViewVoidItemList.Columns(MasterCode).Caption = (My.Resources.Resources.Cmp_GRID2_SUPPLIER_CODE)
                GridViewVoidItemList.Columns(MasterName).Caption = (My.Resources.Resources.Cmp_GRID2_SUPPLIER_NAME)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' Customers repeat the supplier layout. They differ only in the lookup function, key
            ' column, counter call and caption resources.
            Case MAINT_CUSTOMER
                GridViewData.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_CUST_MAINT_ACTIVE
                GridViewVoidItemList.GroupPanelText = My.Resources.Resources.Msg_GENERAL_VIEWER_CUST_MAINT_VOID

                ' False fetches active customers and True void customers.
                dsGItemLookup = LookupCustomer(dbConn, CurrentConnectionString, False)
                dsVItemLookup = LookupCustomer(dbConn, CurrentConnectionString, True)

                ' Called after both customer lookups, on the same dbConn.
                Call g_RecordCounter.GetInitialCustomerCountFromDB(dbConn)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupCustomer).Columns(LookupCustomerCols.customerId)
                ' The key is on customerId, so a repeated or null customerId among the active rows
                ' throws here.
                dsGItemLookup.Tables(Tables.LookupCustomer).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupCustomer))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' Columns from index 3 up are hidden, leaving the code and name columns visible.
                For i As Integer = 3 To GridViewData.Columns.Count - 1
                    GridViewData.Columns(i).Visible = False
                Next

                ' Format and summary are applied before the captions, as for suppliers.
                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ' Captions come from the GRID3 customer resource entries, found through MasterCode
                ' and MasterName.
                GridViewData.Columns(MasterCode).Caption = (My.Resources.Resources.Cmp_GRID3_CUSTOMER_CODE)
                GridViewData.Columns(MasterName).Caption = (My.Resources.Resources.Cmp_GRID3_CUSTOMER_NAME)

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupCustomer).Columns(LookupCustomerCols.customerId)
                ' The void customer table is keyed on customerId independently of the active one.
                dsVItemLookup.Tables(Tables.LookupCustomer).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupCustomer))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' The void grid hides from index 3 up, like the active grid.
                For i As Integer = 3 To GridViewVoidItemList.Columns.Count - 1
                    GridViewVoidItemList.Columns(i).Visible = False
                Next

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' The void captions are set after the format calls.
                GridViewVoidItemList.Columns(MasterCode).Caption = (My.Resources.Resources.Cmp_GRID3_CUSTOMER_CODE)
                GridViewVoidItemList.Columns(MasterName).Caption = (My.Resources.Resources.Cmp_GRID3_CUSTOMER_NAME)

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' The shipping method and shipping term texts and captions are literal English
            ' strings, not resource entries, so they stay the same whatever resource culture is
            ' loaded.
            Case MAINT_SHIPPINGMETHOD
                GridViewData.GroupPanelText = "Shipping Methods"
                GridViewVoidItemList.GroupPanelText = "Void Shipping Methods"

                ' False fetches active shipping methods and True void ones.
                dsGItemLookup = LookupShippingMethod(dbConn, CurrentConnectionString, False)
                dsVItemLookup = LookupShippingMethod(dbConn, CurrentConnectionString, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupShippingMethod).Columns(LookupShippingMethodCols.shippingMethodId)
                ' The key is on shippingMethodId for the active table.
                dsGItemLookup.Tables(Tables.LookupShippingMethod).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupShippingMethod))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' Everything from index 3 up is hidden, as in the supplier branch.
                For i As Integer = 3 To GridViewData.Columns.Count - 1
                    GridViewData.Columns(i).Visible = False
                Next

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' The literal captions are applied after the format calls, so they override any
                ' caption those calls set.
                GridViewData.Columns(MasterCode).Caption = "Shipping Method Code"
                GridViewData.Columns(MasterName).Caption = "Shipping Method Name"

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupShippingMethod).Columns(LookupShippingMethodCols.shippingMethodId)
                ' The void shipping method table is keyed on shippingMethodId.
                dsVItemLookup.Tables(Tables.LookupShippingMethod).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupShippingMethod))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' The void grid hides the same columns from index 3 up.
                For i As Integer = 3 To GridViewVoidItemList.Columns.Count - 1
                    GridViewVoidItemList.Columns(i).Visible = False
                Next

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' The void grid receives the same literal captions as the active grid.
                GridViewVoidItemList.Columns(MasterCode).Caption = "Shipping Method Code"
                GridViewVoidItemList.Columns(MasterName).Caption = "Shipping Method Name"

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' Shipping terms follow the shipping method branch line for line, with their own
            ' lookup, key and literal texts.
            Case MAINT_SHIPPINGTERM
                GridViewData.GroupPanelText = "Shipping Terms"
                GridViewVoidItemList.GroupPanelText = "Void Shipping Terms"

                ' False fetches active shipping terms and True void ones.
                dsGItemLookup = LookupShippingTerm(dbConn, CurrentConnectionString, False)
                dsVItemLookup = LookupShippingTerm(dbConn, CurrentConnectionString, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupShippingTerm).Columns(LookupShippingTermCols.shippingTermId)
                ' A repeated or null shippingTermId among the active rows makes this assignment
                ' throw.
                dsGItemLookup.Tables(Tables.LookupShippingTerm).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupShippingTerm))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' Columns from index 3 up are hidden.
                For i As Integer = 3 To GridViewData.Columns.Count - 1
                    GridViewData.Columns(i).Visible = False
                Next

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' The literal captions are set after the format calls.
                GridViewData.Columns(MasterCode).Caption = "Shipping Term Code"
                GridViewData.Columns(MasterName).Caption = "Shipping Term Name"

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupShippingTerm).Columns(LookupShippingTermCols.shippingTermId)
                ' The void table gets its own key on shippingTermId.
                dsVItemLookup.Tables(Tables.LookupShippingTerm).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupShippingTerm))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' The void grid hides columns from index 3 up as well.
                For i As Integer = 3 To GridViewVoidItemList.Columns.Count - 1
                    GridViewVoidItemList.Columns(i).Visible = False
                Next

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' The void captions are literal and set last.
                GridViewVoidItemList.Columns(MasterCode).Caption = "Shipping Term Code"
                GridViewVoidItemList.Columns(MasterName).Caption = "Shipping Term Name"

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' Both panel texts embed g_strTaxName. With a tax name of VAT, the active grid reads
            ' "Tax Scheme (For Customer VAT)".
            Case MAINT_TAXSCHEME
                GridViewData.GroupPanelText = "Tax Scheme (For Customer " + g_strTaxName + ")"
                GridViewVoidItemList.GroupPanelText = "Void Tax Scheme (For Customer " + g_strTaxName + ")"

                ' False fetches active tax schemes and True void ones.
                dsGItemLookup = LookupTaxScheme(dbConn, CurrentConnectionString, False)
                dsVItemLookup = LookupTaxScheme(dbConn, CurrentConnectionString, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupTaxScheme).Columns(LookupTaxSchemeCols.taxSchemeId)
                ' The key is on taxSchemeId for the active table.
                dsGItemLookup.Tables(Tables.LookupTaxScheme).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupTaxScheme))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                ' This branch runs no hiding loop, so every column after the first stays visible.
                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' Captions are addressed through LookupTaxSchemeCols members, and each is prefixed
                ' with g_strTaxName as it stands at this call. A later change to that global does
                ' not update them until ShowDataSet runs again.
                GridViewData.Columns(LookupTaxSchemeCols.taxSchemeCode).Caption = g_strTaxName + "Tax Scheme Code"
                GridViewData.Columns(LookupTaxSchemeCols.taxSchemeName).Caption = g_strTaxName + "Tax Scheme Name"
                GridViewData.Columns(LookupTaxSchemeCols.taxRate).Caption = g_strTaxName + "Tax Rate"

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupTaxScheme).Columns(LookupTaxSchemeCols.taxSchemeId)
                ' The void tax scheme table is keyed on taxSchemeId on its own.
                dsVItemLookup.Tables(Tables.LookupTaxScheme).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupTaxScheme))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                ' Only column 0 is hidden in the void tax grid as well.
                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' The void captions get the same tax-name prefix, set after the format calls.
                GridViewVoidItemList.Columns(LookupTaxSchemeCols.taxSchemeCode).Caption = g_strTaxName + "Tax Scheme Code"
                GridViewVoidItemList.Columns(LookupTaxSchemeCols.taxSchemeName).Caption = g_strTaxName + "Tax Scheme Name"
                GridViewVoidItemList.Columns(LookupTaxSchemeCols.taxRate).Caption = g_strTaxName + "Tax Rate"

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' The cost center panel texts and captions are literal strings, like those of the
            ' shipping branches.
            Case MAINT_COSTCENTER
                GridViewData.GroupPanelText = "Cost Centers"
                GridViewVoidItemList.GroupPanelText = "Void Cost Centers"

                ' False fetches active cost centers and True void ones.
                dsGItemLookup = LookupCostCenter(dbConn, CurrentConnectionString, False)
                dsVItemLookup = LookupCostCenter(dbConn, CurrentConnectionString, True)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupCostCenter).Columns(LookupCostCenterCols.costCenterId)
                ' A repeated or null costCenterId among the active rows makes this assignment
                ' throw.
                dsGItemLookup.Tables(Tables.LookupCostCenter).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupCostCenter))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' Columns from index 3 up are hidden before formatting.
                For i As Integer = 3 To GridViewData.Columns.Count - 1
                    GridViewData.Columns(i).Visible = False
                Next

                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' Five captions are set, including MasterDesc, MasterAddress and MasterTel.
                ' Captions also apply to hidden columns, so any of these that the loop hid still
                ' carries this caption if a user brings it back.
                GridViewData.Columns(MasterCode).Caption = "Cost Center Code"
                GridViewData.Columns(MasterName).Caption = "Cost Center Name"
                GridViewData.Columns(MasterDesc).Caption = "Description"
                GridViewData.Columns(MasterAddress).Caption = "Address"
                GridViewData.Columns(MasterTel).Caption = "Telephone"

                'Void Item
                Dim ColumnVoid(1) As DataColumn
                'Primary Key
                ColumnVoid(0) = dsVItemLookup.Tables(Tables.LookupCostCenter).Columns(LookupCostCenterCols.costCenterId)
                ' The void cost center table is keyed on costCenterId independently.
                dsVItemLookup.Tables(Tables.LookupCostCenter).PrimaryKey = ColumnVoid
                Dim dmVItemLookup As New DataViewManager(dsVItemLookup)
                Dim dvVItemLookup As DataView = dmVItemLookup.CreateDataView(dsVItemLookup.Tables(Tables.LookupCostCenter))
                dvVItemLookup.AllowDelete = False
                dvVItemLookup.AllowEdit = False

                GridCtrlVoidItem.DataSource = Nothing
                GridCtrlVoidItem.DataSource = dvVItemLookup
                GridViewVoidItemList.Columns(0).Visible = False
                GridViewVoidItemList.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' The void grid hides the same range from index 3 up.
                For i As Integer = 3 To GridViewVoidItemList.Columns.Count - 1
                    GridViewVoidItemList.Columns(i).Visible = False
                Next

                ApplyGridColumnFormat(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewVoidItemList, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' The same five literal captions are set on the void grid, after its format calls.
                GridViewVoidItemList.Columns(MasterCode).Caption = "Cost Center Code"
                GridViewVoidItemList.Columns(MasterName).Caption = "Cost Center Name"
                GridViewVoidItemList.Columns(MasterDesc).Caption = "Description"
                GridViewVoidItemList.Columns(MasterAddress).Caption = "Address"
                GridViewVoidItemList.Columns(MasterTel).Caption = "Telephone"

                'Copy and New button will only be enabled when user create new item and void item is selected
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

            ' Currency conversions have a single list. No void lookup runs, so dsVItemLookup and
            ' GridCtrlVoidItem keep what an earlier call left, and the void panel text is not
            ' changed.
            Case MAINT_CURRENCY_CONVERSION
                GridViewData.GroupPanelText = "Currency Conversions"

                ' LookupCurrencyConvert takes only dbConn.
                dsGItemLookup = LookupCurrencyConvert(dbConn)

                'Add primary key to dataset for IsExistingRow() query
                Dim Column(1) As DataColumn
                'Primary Key
                Column(0) = dsGItemLookup.Tables(Tables.LookupExchangeRate).Columns(LookupExchangeRate.currencyConvertId)
                ' The key is on currencyConvertId, so a repeated or null ID in the fetched rows
                ' throws here.
                dsGItemLookup.Tables(Tables.LookupExchangeRate).PrimaryKey = Column
                Dim dmGItemLookup As New DataViewManager(dsGItemLookup)
                Dim dvGItemLookup As DataView = dmGItemLookup.CreateDataView(dsGItemLookup.Tables(Tables.LookupExchangeRate))
                dvGItemLookup.AllowDelete = False
                dvGItemLookup.AllowEdit = False

                GridCtrlData.DataSource = Nothing
                GridCtrlData.DataSource = dvGItemLookup
                GridViewData.Columns(0).Visible = False
                GridViewData.Columns(0).OptionsColumn.ShowInCustomizationForm = False

                ' Hiding starts at index 4 here, so columns 1, 2 and 3 stay visible. With seven
                ' columns, i runs 4, 5 and 6.
                For i As Integer = 4 To GridViewData.Columns.Count - 1
                    GridViewData.Columns(i).Visible = False
                Next

                ' ColumnByFieldName returns Nothing when no column is bound to isEnable, so the
                ' editor is added only when that field exists. If the column sits at index 4 or
                ' beyond, the loop above has already hidden it.
                If GridViewData.Columns.ColumnByFieldName("isEnable") IsNot Nothing Then
                    ' A RepositoryItemCheckEdit draws the value as a check box. A new one is
                    ' created for this column on every call.
                    Dim ce As New RepositoryItemCheckEdit
                    GridViewData.Columns("isEnable").ColumnEdit = ce
                    ' ReadOnly on the column stops the check box from being toggled in the grid.
                    GridViewData.Columns("isEnable").OptionsColumn.ReadOnly = True
                End If


                ' Format and summary run after the check editor is attached and before the
                ' captions below.
                ApplyGridColumnFormat(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)
                ApplyGridColumnSummary(GridViewData, m_strScreenName, g_CurrentUser.UserID, CurrentConnectionString)

                ' Captions are addressed through the LookupExchangeRate members and set last, so
                ' they override any caption the format call assigned.
                GridViewData.Columns(LookupExchangeRate.fromCurrencyCode).Caption = (My.Resources.Resources.Cmp_GRID1C_FORIGN_CURRENCY_CODE)
                GridViewData.Columns(LookupExchangeRate.toCurrencyCode).Caption = (My.Resources.Resources.Cmp_GRID1C_LOCAL_CURRENCY_CODE)
                GridViewData.Columns(LookupExchangeRate.convertRate).Caption = (My.Resources.Resources.Cmp_GRID1C_CONVERT_RATE)

                ' Called even though this type has no void list.
                EnableCopyNewReuseButton(False, False)

                GridViewData.Focus()

        End Select
    End Sub
End Class

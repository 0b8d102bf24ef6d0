Imports System.Data
Imports System.Reflection
Imports TestSupport
Imports Chronos.EStockCard
Imports Chronos.EStockCard.clsMigrationTools
Imports DevExpress.XtraTab
Imports DevExpress.XtraReports.UI

' The report jobs as the main window opens them: a report group of the report tree
' opens the report tab (XtraUserctrlGC) in the main window's tab control; a report of the tab's own
' tree runs the RunReport routine of its name; the month-end, stock-take and alert-detail reports
' open their own tabs.
Public Class ReportJobsTests

    ''' <summary>The main window signed in on a new database, with the message boxes its steps show closed and kept.</summary>
    Private NotInheritable Class Session
        Implements IDisposable
        Public ReadOnly Program As ProgramSession = ProgramSession.Start()
        Public ReadOnly Main As XtraFrmMain
        Public ReadOnly Messages As New List(Of String)
        Private ReadOnly closer As New Timer With {.Interval = 100}
        Private ReadOnly culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture

        Public Sub New()
            ' The culture modStartup.Main sets: the language's, dates in the program's date format.
            Dim language As New Globalization.CultureInfo("en")
            language.DateTimeFormat.ShortDatePattern = Globals.g_DateFormat
            Threading.Thread.CurrentThread.CurrentCulture = language
            Main = New XtraFrmMain
            Globals.g_MainForm = Main
            AddHandler closer.Tick, AddressOf CloseDialogs
            closer.Start()
        End Sub

        ''' <summary>Acts on a dialog the user answers (True: handled); others are closed and kept.</summary>
        Public OnDialog As Func(Of Form, Boolean)

        Private Sub CloseDialogs(sender As Object, e As EventArgs)
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                If f.Modal Then
                    If OnDialog IsNot Nothing AndAlso OnDialog(f) Then Continue For
                    Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                    Dim shown = If(text Is Nothing, String.Join(vbLf, All(f).OfType(Of TextBox).Select(Function(t) t.Text)), CStr(text.GetValue(f)))
                    Messages.Add(f.Text & ": " & shown)
                    f.Close()
                End If
            Next
        End Sub

        Public Sub Exec(sql As String)
            Program.Execute(sql, Globals.g_CompanyID)
        End Sub

        Public Function Tabs() As XtraTabControl
            Return CType(Main.Controls.Find("XtraTabControlMain", True).Single(), XtraTabControl)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            closer.Stop()
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Main.Dispose()
            Program.Dispose()
        End Sub
    End Class

    Private Shared Function Grid(owner As Control, name As String) As DataTable
        ' A grid the code creates without a name is the window's only one.
        Dim gc = If(name = "", All(owner).OfType(Of DevExpress.XtraGrid.GridControl)().First(), CType(owner.Controls.Find(name, True).First(), DevExpress.XtraGrid.GridControl))
        Dim source = gc.DataSource
        If TypeOf source Is DataView Then Return CType(source, DataView).Table
        Return TryCast(source, DataTable)
    End Function

    ''' <summary>Clicks a button (by name, else by caption) of a screen that is not shown (PerformClick needs a visible button).</summary>
    Private Shared Sub Press(owner As Control, name As String)
        Dim button = owner.Controls.Find(name, True).FirstOrDefault()
        If button Is Nothing Then button = All(owner).First(Function(c) TypeOf c Is Button AndAlso c.Text = name)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(button, {EventArgs.Empty})
    End Sub

    ''' <summary>The screen's Load, as the shown main window raises it for the tab it opens.</summary>
    Private Shared Sub Shown(screen As UserControl)
        GetType(UserControl).GetMethod("OnLoad", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(screen, {EventArgs.Empty})
    End Sub

    Private Shared Function All(owner As Control) As IEnumerable(Of Control)
        Return owner.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    Private Shared Function View(owner As Control, name As String) As DevExpress.XtraGrid.Views.Grid.GridView
        Return CType(CType(owner.Controls.Find(name, True).First(), DevExpress.XtraGrid.GridControl).MainView, DevExpress.XtraGrid.Views.Grid.GridView)
    End Function

    ''' <summary>A member of the main window that the program calls at exit or start (not public).</summary>
    Private Shared Function Invoke(owner As Object, name As String, ParamArray args As Object()) As Object
        Return owner.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(owner, args)
    End Function

    ''' <summary>A lookup box's rows as the box lists them once the user enters it (its Enter handler).</summary>
    Private Shared Function Entered(owner As Control, name As String) As DataTable
        Invoke(owner, name & "_Enter", owner, EventArgs.Empty)
        Dim box = CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner), DevExpress.XtraEditors.GridLookUpEdit)
        Return CType(box.Properties.DataSource, DataTable)
    End Function

    ''' <summary>Types a value into an editor of a screen (its EditValue).</summary>
    Private Shared Sub Fill(owner As Control, name As String, value As Object)
        Dim editor = owner.Controls.Find(name, True).First()
        editor.GetType().GetProperty("EditValue").SetValue(editor, value)
    End Sub

    ' The warehouse group of the report tree opens the report tab; its purchases-by-supplier
    ' report lists each supplier's delivered value of the company.
    <Fact>
    Public Sub ReportTreeRunsTheReportOfItsNode()
        Using s As New Session()
            s.Exec("INSERT INTO tblsupplier (sup_name) VALUES ('Acme'), ('Bolt Co')")
            s.Exec("INSERT INTO tblsupplierteximn (company_id, sup_id, sup_txn_date) VALUES (@p0, 1, '2024-01-02'), (@p0, 2, '2024-01-03'), (@p0 + 1, 2, '2024-01-04')")
            s.Exec("INSERT INTO tblsupplierteximnDetail (sup_txn_id, currency_price, convertion_rate, qty_delivered) VALUES (1, 2, 1, 5), (2, 1, 1, 3), (3, 9, 1, 9)")

            ' As tvreport_MouseClick opens a group node.
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.PurchaseBySupplierSummary.ToString)

            Dim rows = Grid(tab, "gc").Rows.Cast(Of DataRow).ToList()
            Assert.Equal({"Bolt Co", "Acme"}, rows.Select(Function(r) CStr(r("Supplier"))).ToArray())
            Assert.Equal(10.0, CDbl(rows(1)("amount")))
            Assert.Empty(s.Messages)

            ' Preview prints the tab's grid; Max View opens the rows in a window of their own.
            Press(s.Main, "Preview")
            Assert.Contains("Bolt Co", s.Messages.Single())
            Press(s.Main, "Max View")
            Dim maxView = Application.OpenForms.OfType(Of XtraFrmMaxView)().Single()
            Assert.Equal(2, Grid(maxView, "").Rows.Count)
            maxView.Close()
            ' Refresh runs the tab's report again: a delivery recorded since is listed.
            s.Exec("INSERT INTO tblsupplier (sup_name) VALUES ('Cog Ltd')")
            s.Exec("INSERT INTO tblsupplierteximn (company_id, sup_id, sup_txn_date) VALUES (@p0, 3, '2024-01-05')")
            s.Exec("INSERT INTO tblsupplierteximnDetail (sup_txn_id, currency_price, convertion_rate, qty_delivered) VALUES (4, 1, 1, 1)")
            Press(s.Main, "Refresh")
            Assert.Contains("Cog Ltd", Grid(tab, "gc").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Supplier"))))

            ' The sales invoice summary's grid shows its amounts, and formatting it again (a second run)
            ' keeps one set of group totals.
            Dim invoices As New DataTable : invoices.Columns.Add("PV_ObligatedAmt", GetType(Decimal))
            Dim invoiceView As New DevExpress.XtraGrid.Views.Grid.GridView : invoiceView.PopulateColumns(invoices)
            tab.FormatReportgridViewRS023(invoiceView) : tab.FormatReportgridViewRS023(invoiceView)
            Assert.Contains("1,234.50", invoiceView.Columns("PV_ObligatedAmt").DisplayFormat.GetDisplayText(1234.5D))
            Assert.Equal(4, invoiceView.GroupSummary.Count)
            ' The inventory balance summary's footer shows its summed amount in the report's decimals.
            Dim balances As New DataTable : balances.Columns.Add("Amount", GetType(Decimal))
            Dim balanceView As New DevExpress.XtraGrid.Views.Grid.GridView : balanceView.PopulateColumns(balances)
            tab.FormatReportGridViewIV001(balanceView, New DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("Total: " & 1234.5D.ToString("n" & Globals.g_DecimalPlace), String.Format(balanceView.Columns("Amount").SummaryItem.DisplayFormat, 1234.5D))
            ' So do the item sales details' and the quotation summary's footers, in the currency's decimals.
            Dim sales As New DataTable : sales.Columns.Add("QTY_ONHAND", GetType(Decimal)) : sales.Columns.Add("AMOUNT", GetType(Decimal))
            Dim salesView As New DevExpress.XtraGrid.Views.Grid.GridView : salesView.PopulateColumns(sales)
            tab.FormatReportgridViewRS016Details(salesView) : tab.FormatReportgridViewRS017(salesView)
            For Each c In {"QTY_ONHAND", "AMOUNT"}
                Assert.Equal("TOTAL=" & 1234.5D.ToString("n" & Globals.g_CurrencyPlace), String.Format(salesView.Columns(c).SummaryItem.DisplayFormat, 1234.5D))
            Next
            ' The customised daily report keeps the group totals it builds for its group footers (its
            ' hidden column names are their numbers here).
            Dim daily As New DataTable
            For Each n In {"2049264", "2049294", "2049348"} : daily.Columns.Add(n, GetType(Decimal)) : Next
            Dim dailyView As New DevExpress.XtraGrid.Views.Grid.GridView : dailyView.PopulateColumns(daily)
            tab.FormatReportgridViewIV008(dailyView) : tab.FormatReportgridViewIV008(dailyView)
            Assert.Equal(4, dailyView.GroupSummary.Count)

            ' The stock transfer summary, as GEN_SQL runs it for its report code, stops at its movement
            ' table, which nothing writes.
            tab.RunReportSTRANS001(String.Empty)
            Assert.Contains(s.Messages, Function(m) m.Contains("'Stock_Movement_30000'"))
            ' The supplier statement asks for the current company's lines (its view no schema has).
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.SupplierStatement.ToString)
            Assert.Contains("c . company_ID = " & Globals.g_CompanyID & " ORDER", IO.File.ReadAllText(IO.Path.Combine(s.Program.Server.DataFolder, "unsupported.log")))

            ' A company's transfer lines and a counted line; the user may use the stock transfer details
            ' and cycle count by transaction reports.
            s.Exec("SET IDENTITY_INSERT company ON; INSERT INTO company (company_id, company_name) VALUES (@p0, 'A'); SET IDENTITY_INSERT company OFF")
            s.Exec("INSERT INTO document_label (company_id, label) VALUES (@p0, 'L')")
            s.Exec("INSERT INTO document_codes (document_label_id, code) VALUES (1, 'TR')")
            s.Exec("INSERT INTO application_settings (trans_type_stock_transfer) VALUES ('1')")
            s.Exec("INSERT INTO document_data (document_codes_id, company_id, document_no, document_date) VALUES (1, @p0, 'TR-1', '2024-01-03')")
            s.Exec("INSERT INTO document_data_child (document_data_id, item_code, quantity) VALUES (1, 'I2', 3)")
            s.Exec("INSERT INTO item_info (company_id, item_unit_qty) VALUES (@p0, 12)")
            s.Exec("INSERT INTO general_info (general_id, term_id, company_id) VALUES (1, 1, @p0)")
            s.Exec("INSERT INTO title_info (title_id, company_id, general_id, title_name) VALUES (58, @p0, 1, 'Cycle Count'), (2, @p0, 2, 'Verified')")
            s.Exec("INSERT INTO [transaction] (company_id, term_id, type_id, txn_no) VALUES (@p0, 1, 58, 'CC-0001')")
            s.Exec("INSERT INTO transaction_balance (company_id, term_id, entry_id, item_id, qty, record_status, created_by, updated_by) VALUES (@p0, 1, 1, 1, 27, 2, 'counter', 'admin')")
            s.Exec("INSERT INTO Privileges (Code, Name) VALUES ('StockTransferDetail', 'x'), ('CycleCountStatisticsByTxn', 'x')")
            s.Exec("INSERT INTO VerifyGroupForUser (UserID, CompanyID, GroupName, Code) SELECT 'admin', @p0, 'Administrator', Code FROM Privileges WHERE Name = 'x'")
            Globals.g_CurrentUser.ReadPrivileges(Globals.g_CompanyID)

            ' Enter on a group of the report tree (as the window's Load builds and names it) opens its
            ' tab headed by the node's text, which is how IsTabAlreadyThere finds it.
            Invoke(s.Main, "_SetupComponents")
            Call New clsChronosLocalization(s.Main, False).Localize()
            Dim tree = CType(GetType(XtraFrmMain).GetProperty("tvreport", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(s.Main), TreeView)
            tree.SelectedNode = tree.Nodes(0)
            Invoke(s.Main, "tvreport_KeyDown", tree, New KeyEventArgs(Keys.Enter))
            Assert.True(s.Main.IsTabAlreadyThere(tree.Nodes(0).Text))

            ' The group tab's Load, as the shown window raises it, runs the report of a caption nothing
            ' sets (m_strCaption): it names no report, so the tab's search runs and finds no rows.
            s.Messages.Clear()
            Dim groupTab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            Invoke(groupTab, "XtraUserctrlGC_Load", groupTab, EventArgs.Empty)
            Assert.Single(s.Messages)
            ' Its range box's This Month sets the tab's dates to the month's first and last day.
            Dim range = CType(groupTab.Controls.Find("cbRange", True).Single(), DevExpress.XtraEditors.ImageComboBoxEdit)
            range.EditValue = range.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem).Single(Function(i) i.Description = "ThisMonth").Value
            Dim first As New Date(Now.Year, Now.Month, 1)
            Assert.Equal({first, first.AddMonths(1).AddDays(-1)}, {"updStartDate", "updEndDate"}.Select(Function(n) CDate(CType(groupTab.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue).Date).ToArray())
            ' Last Quarter sets them to the first and last day of the quarter before this one.
            range.EditValue = range.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem).Single(Function(i) i.Description = "LastQuarter").Value
            Dim quarter As New Date(Now.Year, ((Now.Month - 1) \ 3) * 3 + 1, 1)
            Assert.Equal({quarter.AddMonths(-3), quarter.AddDays(-1)}, {"updStartDate", "updEndDate"}.Select(Function(n) CDate(CType(groupTab.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue).Date).ToArray())

            ' The Load also filled the tab's own tree with the warehouse reports the user may use. Enter
            ' on the stock transfer details node runs it in the tab: the company's transfer lines.
            Dim reports = CType(groupTab.Controls.Find("tvreport", True).Single(), TreeView)
            Assert.Equal({"StockTransferDetail", "CycleCountStatisticsByTxn"}, reports.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray())
            s.Messages.Clear()
            reports.SelectedNode = reports.Nodes(0)
            Invoke(groupTab, "tvreport_KeyDown", reports, New KeyEventArgs(Keys.Enter))
            Dim dataSet = GetType(XtraUserctrlGC).GetField("m_dataSet", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim transfers = CType(dataSet.GetValue(groupTab), DataSet).Tables("StockTransferDetail")
            Assert.Equal("TR-1", CStr(transfers.Rows.Cast(Of DataRow).Single()("document_no")))
            Assert.Same(transfers, Grid(groupTab, "gc"))
            Assert.Empty(s.Messages)
            ' The cycle count by transaction node opens in a tab of its own and lists the counted line;
            ' its lines' filter and their relation read a TxnCode column neither query has
            ' (XtraUserctrlGC.ReportsST001ST003.vb:37/60): no lines, and the relation fails.
            reports.SelectedNode = reports.Nodes(1)
            Invoke(groupTab, "tvreport_KeyDown", reports, New KeyEventArgs(Keys.Enter))
            Dim counted = CType(dataSet.GetValue(s.Tabs().SelectedTabPage.Tag), DataSet).Tables("InventoryDetails")
            Assert.Equal({"CC-0001", "Verified"}, {CStr(counted.Rows(0)("Inventory Cycle NO.")), CStr(counted.Rows(0)("Record Status"))})
            Assert.Empty(CType(dataSet.GetValue(s.Tabs().SelectedTabPage.Tag), DataSet).Tables("InventoryTransaction").Rows)
            Assert.Contains("'column'", s.Messages.Single())
        End Using
    End Sub

    ' The item shelf-life summary lists the stock on hand per location, item and serial (the
    ' available stock rows), with the item's description and expiry; the stock card lists it too.
    <Fact>
    Public Sub ShelfLifeReportListsTheStockOnHand()
        Using s As New Session()
            s.Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, intCompanyID) VALUES ('I1', 'Bolt', @p0)")
            s.Exec("INSERT INTO StockTable (CompanyID, ItemCode, LocationCode, SerialNo, Quantity, ExpDate, Status) VALUES (@p0, 'I1', 'A-01', 'S1', 4, '2025-03-01', 0), (@p0, 'I1', 'A-01', 'S2', 2, '2025-03-01', 1), (@p0 + 1, 'I1', 'B-01', 'S3', 9, NULL, 0)")
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.ItemShelflifeSummary.ToString)

            Dim row = Grid(tab, "gc").Rows.Cast(Of DataRow).Single()
            Assert.Equal({"A-01", "I1", "Bolt", "S1"}, {CStr(row("LO_NAME")), CStr(row("IT_CODE")), CStr(row("IT_NAME")), CStr(row("IB_SERIAL_NO"))})
            Assert.Equal(4.0, CDbl(row("IB_QUANTITY")))

            ' The stock card node lists the same stock on hand per location and item.
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC).MenuReportClick(XtraFrmReportList.ReportNameList.StockCard.ToString)
            Dim card = Grid(CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC), "gc").Rows.Cast(Of DataRow).Single()
            Assert.Equal({"A-01", "I1", "Bolt"}, {CStr(card("LO_CODE")), CStr(card("IT_CODE")), CStr(card("IT_NAME"))})
            Assert.Equal(4.0, CDbl(card("IB_QUANTITY")))
            Assert.Empty(s.Messages)
            ' Run again on its tab, the stock card keeps one item and one serial count per group.
            CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC).MenuReportClick(XtraFrmReportList.ReportNameList.StockCard.ToString)
            Assert.Equal(2, View(CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC), "gc").GroupSummary.Count)
        End Using
    End Sub

    ' The empty-location report lists the active locations that hold no available stock
    ' (locations over nDownLoad_Location, storage bins over StockTable), the location box all
    ' locations with their descriptions (view Location); the purchases-by-item
    ' report sums the company's delivered quantity per item of the item master.
    <Fact>
    Public Sub ReportsListTheLocationsAndItemsOfTheMasterData()
        Using s As New Session()
            s.Exec("INSERT INTO nDownLoad_Location (strLocationCode, strLocationDesc, intStatus) VALUES ('A-01', 'Aisle 1', 1), ('B-01', 'Bay 1', 1), ('C-01', 'Cage', 0), ('D-01', 'Dock', 1)")
            s.Exec("INSERT INTO StockTable (CompanyID, ItemCode, LocationCode, SerialNo, Quantity, Status) VALUES (@p0, 'I1', 'A-01', 'S1', 4, 0), (@p0, 'I1', 'D-01', 'S2', 2, 1)")
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.InventoryEmptyLocation.ToString)

            Dim rows = Grid(tab, "gc").Rows.Cast(Of DataRow).ToList()
            Assert.Equal({"B-01", "D-01"}, rows.Select(Function(r) CStr(r("LO_CODE"))).OrderBy(Function(c) c).ToArray())
            Assert.Equal("Bay 1", CStr(rows.First(Function(r) CStr(r("LO_CODE")) = "B-01")("LO_NAME")))
            ' The tab's location box lists the locations with their descriptions after a blank choice.
            Dim locations = Entered(tab, "cboLctCode").Rows.Cast(Of DataRow).ToList()
            Assert.Equal({"", "A-01", "B-01", "C-01", "D-01"}, locations.Select(Function(r) CStr(r("Location_Code"))).ToArray())
            Assert.Equal("Aisle 1", CStr(locations(1)("Description")))
            ' The serial box lists the serials in stock (TSRSerialNo, column SN), last first, after a blank choice.
            Assert.Equal({"", "S2", "S1"}, Entered(tab, "cboSerialNo").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("SN"))).ToArray())

            ' The location quantity report lists the locations that hold available stock.
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC).MenuReportClick(XtraFrmReportList.ReportNameList.InventoryLocationQuantity.ToString)
            Dim held = Grid(CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC), "gc").Rows.Cast(Of DataRow).Single()
            Assert.Equal({"A-01", "Aisle 1"}, {CStr(held("LO_CODE")), CStr(held("LO_NAME"))})
            Assert.Empty(s.Messages)

            s.Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, strItemUOM, intCompanyID) VALUES ('I1', 'Bolt', 'PCS', @p0)")
            s.Exec("INSERT INTO tblsupplier (sup_name) VALUES ('Acme')")
            s.Exec("INSERT INTO tblsupplierteximn (company_id, sup_id) VALUES (@p0, 1), (@p0 + 1, 1)")
            s.Exec("INSERT INTO tblsupplierteximnDetail (sup_txn_id, item_id, qty_delivered) VALUES (1, 1, 5), (1, 1, 3), (2, 1, 9)")
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC).MenuReportClick(XtraFrmReportList.ReportNameList.PurchaseByItemSummary.ToString)
            Dim item = Grid(CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC), "gc").Rows.Cast(Of DataRow).Single()
            Assert.Equal({"I1", "Bolt", "PCS"}, {CStr(item("ItemNumber")), CStr(item("ItemName")), CStr(item("Unit"))})
            Assert.Equal(8.0, CDbl(item("qty_delivered")))
            Assert.Empty(s.Messages)
        End Using
    End Sub

    ' The audit trail node lists the lines the document saves and confirmations write
    ' (Audit.SaveAuditTrail), in the order written; the main window's Preview previews the tab's grid.
    <Fact>
    Public Sub AuditTrailNodeListsTheSavedRevisions()
        Using s As New Session()
            Audit.SaveAuditTrail(Globals.g_DbConnection, Audit.auditmodule.purchasebill, "PB-1", 3, "admin", "Purchase Bill Save")
            Threading.Thread.Sleep(20)
            Audit.SaveAuditTrail(Globals.g_DbConnection, Audit.auditmodule.goodsreturn, "GR-2", 4, "admin", "Confirm Goods Return")
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.AuditTrail.ToString)

            Dim rows = Grid(tab, "gc").Rows.Cast(Of DataRow).ToList()
            Assert.Equal({"purchasebill PB-1 Purchase Bill Save", "goodsreturn GR-2 Confirm Goods Return"}, rows.Select(Function(r) r("ModuleName") & " " & r("TxnNo") & " " & r("Description")).ToArray())
            Assert.Empty(s.Messages)
            Press(s.Main, "Preview")
            Assert.Contains(String.Join(vbTab, "goodsreturn", "GR-2", 4, "admin"), s.Messages.Single())
        End Using
    End Sub

    ' The month-end node opens the month-end tab in the main window (CallMonthEndReportToTabPage),
    ' its month box offering the last twelve months (dates, read back as dates); Find runs
    ' RunReportIV007, whose month-end query (clsReports.GetMonthEndReport) sums per item, store and lot the goods received in the month (goods-receiving lines) and before it (its
    ' opening balance, OPQty). The tab then relates the lines to their stock card lines, which
    ' stops: the month-end lines have no key (PKey) and the stock on hand (v_stock_balance) no
    ' sequence, transaction date or key (AutoSeq, TransDate, Ref1Key: XtraUserCtrlMonthEnd.DateFiltersAndReportIV007.vb:102-122).
    <Fact>
    Public Sub MonthEndNodeOpensTheMonthEndTab()
        Using s As New Session()
            s.Exec("INSERT INTO GoodsReceivingRevRelDetail (IDXID, ItemCode, StoreCode, LotNo, Qty, ReceivedDate, CompanyID) VALUES (1, 'I1', 'S1', 'L1', 4, '2024-01-05', @p0), (2, 'I1', 'S1', 'L1', 6, '2024-01-20', @p0), (3, 'I1', 'S1', 'L1', 9, '2024-02-01', @p0), (4, 'I1', 'S1', 'L2', 1, '2024-01-09', @p0), (5, 'I1', 'S1', 'L1', 2, '2023-11-10', @p0)")
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString)
            Dim ctrl = CType(s.Tabs().SelectedTabPage.Controls(0), XtraUserCtrlMonthEnd)
            Shown(ctrl)
            ' The tab opens on its month box (the report type's filter), the current month chosen.
            Dim month = CType(ctrl.Controls.Find("monthEdit", True).Single(), DevExpress.XtraScheduler.UI.MonthEdit)
            Assert.Equal(Now.Date, CDate(month.EditValue))
            Assert.Equal(Now.Date.AddMonths(-11), CDate(month.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem).Last().Value))
            Assert.DoesNotContain(s.Messages, Function(m) m.Contains("DateTime"))
            Fill(ctrl, "monthEdit", #1/15/2024#)
            s.Messages.Clear()
            Press(ctrl, "cmdFind")

            Dim monthEnd = CType(GetType(XtraUserCtrlMonthEnd).GetField("m_dsReport", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ctrl), DataSet).Tables("p_GetMonthEndReport")
            Dim row = monthEnd.Rows.Cast(Of DataRow).First(Function(r) CStr(r("BatchNo")) = "L1")
            Assert.Equal({"I1", "S1", "L1"}, {CStr(row("ProductId")), CStr(row("StorageLocationId")), CStr(row("BatchNo"))})
            Assert.Equal(10.0, CDbl(row("GRQty")))
            Assert.Equal(2.0, CDbl(row("OPQty")))
            Assert.Equal(2, monthEnd.Rows.Count)
            Assert.StartsWith("Msg_Title_ERR: 'column' argument cannot be null", s.Messages.First())
            ' The item button's search hands the items it returns to the report's item filter.
            s.Exec("INSERT INTO ITEM_MASTER_INFO (strItemCode, strItemDesc, StrItemType, intCompanyID, bVoid) VALUES ('I1', 'Bolt', 'MERCHANDISE', @p0, 0)")
            s.OnDialog = Function(f)
                             If Not TypeOf f Is XtraFrmSearchItem OrElse f.Tag IsNot Nothing Then Return TypeOf f Is XtraFrmSearchItem
                             f.Tag = "searched"
                             f.BeginInvoke(New Action(Sub()
                                                          Fill(f, "txtKeyword", "I1")
                                                          Invoke(f, "Search")
                                                          Press(f, "cmdAccept")
                                                      End Sub))
                             Return True
                         End Function
            Press(ctrl, "cmdItemFilter")
            Press(ctrl, "cmdFind")
            Assert.Equal(" And INV.I_CODE IN ('I1')", GetType(XtraUserCtrlMonthEnd).GetField("strSQL", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(ctrl))
        End Using
    End Sub

    ' The cycle count summary node opens the stock-take statistics tab; Find runs the count
    ' summary query (clsReports.GetCycleCountSummary) with no filter and lists the company's counted
    ' lines of its count transactions (type 58), in units and loose pieces; its document button
    ' searches the count numbers; Max View shows them.
    <Fact>
    Public Sub StockTakeNodeOpensTheStockTakeTab()
        Using s As New Session()
            s.Exec("INSERT INTO item_info (company_id, item_unit_qty) VALUES (@p0, 12)")
            s.Exec("INSERT INTO general_info (general_id, term_id, company_id) VALUES (1, 1, @p0)")
            s.Exec("INSERT INTO title_info (title_id, company_id, general_id, title_name) VALUES (58, @p0, 1, 'Cycle Count'), (2, @p0, 2, 'Verified')")
            s.Exec("INSERT INTO [transaction] (company_id, term_id, type_id, txn_no) VALUES (@p0, 1, 58, 'CC-0001'), (@p0 + 1, 1, 58, 'CC-0002')")
            s.Exec("INSERT INTO transaction_balance (company_id, term_id, entry_id, item_id, qty, record_status, created_by, updated_by) VALUES (@p0, 1, 1, 1, 27, 2, 'counter', 'admin'), (@p0 + 1, 1, 2, 1, 5, 2, 'x', 'x')")

            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.CycleCountSummary.ToString)
            Dim ctrl = CType(s.Tabs().SelectedTabPage.Controls(0), XtraUserctrlStkTake)
            Shown(ctrl)
            ' The location box's blank choice (its first row) filters nothing.
            Fill(ctrl, "cboLctCode", Entered(ctrl, "cboLctCode").Rows(0)("Location_Code"))
            s.Messages.Clear()
            Press(ctrl, "cmdFind")

            Assert.Empty(s.Messages)
            Dim row = Grid(ctrl, "gc").Rows.Cast(Of DataRow).Single()
            Assert.Equal("CC-0001", CStr(row("Inventory Cycle NO.")))
            Assert.Equal("Verified", CStr(row("Record Status")))
            Assert.Equal(2, CInt(row("Counted Unit Qty")))
            Assert.Equal(3, CInt(row("Counted Loose Qty")))
            ' The document button opens the common search on the cycle-count numbers; its search reads
            ' vw_CycleCountTxnComplete, which no schema has: nothing in 003 writes the counts.
            Dim searched As String = Nothing
            s.OnDialog = Function(f)
                             If Not TypeOf f Is XtraFrmCommonSearch OrElse f.Tag IsNot Nothing Then Return TypeOf f Is XtraFrmCommonSearch
                             f.Tag = "searched" ' once; the search's own messages are closed meanwhile
                             f.BeginInvoke(New Action(Sub()
                                                          Fill(f, "txtKeyword", "CC")
                                                          Try
                                                              Invoke(f, "doSearch")
                                                          Catch ex As TargetInvocationException
                                                              searched = ex.InnerException.Message
                                                          End Try
                                                          f.Close()
                                                      End Sub))
                             Return True
                         End Function
            Press(ctrl, "cmdTxnNoFilter")
            Assert.Contains("vw_CycleCountTxnComplete", searched)

            ' Max View opens the tab's rows in a window of their own, titled as the tab.
            Press(s.Main, "Max View")
            Dim maxView = Application.OpenForms.OfType(Of XtraFrmMaxView)().Single()
            Assert.Equal(s.Tabs().SelectedTabPage.Text, maxView.Text)
            Assert.Equal("CC-0001", CStr(Grid(maxView, "").Rows(0)("Inventory Cycle NO.")))
            maxView.Close()
            ' Refresh runs the count summary again: a line counted since is listed.
            s.Exec("INSERT INTO transaction_balance (company_id, term_id, entry_id, item_id, qty, record_status, created_by, updated_by) VALUES (@p0, 1, 1, 1, 12, 2, 'counter', 'admin')")
            Press(s.Main, "Refresh")
            Assert.Equal(2, Grid(ctrl, "gc").Rows.Count)
            ' The reserve summary by transaction reads the same tables: each reserve transaction (type 53)
            ' with its reserved balance; the columns it reads beyond the count's are added here.
            s.Exec("ALTER TABLE transaction_balance ADD transaction_id int, qty_in float, qty_out float")
            s.Exec("ALTER TABLE [transaction] ADD txn_date datetime, txn_speedcode nvarchar(50), losing_party nvarchar(50), gaining_party nvarchar(50), txn_remark nvarchar(50)")
            s.Exec("INSERT INTO [transaction] (company_id, type_id, txn_no) VALUES (@p0, 53, 'SR-0001')")
            s.Exec("INSERT INTO transaction_balance (company_id, item_id, transaction_id, qty_in, qty_out) VALUES (@p0, 1, 3, 5, 2), (@p0, 1, 3, 4, 0)")
            s.Messages.Clear()
            Dim reserve = New clsReports().GetItemReserveSummarybyTxn(Globals.g_DbConnection, Globals.g_CompanyID, New DataSet)
            Assert.Empty(s.Messages)
            Dim reserved = reserve.Tables("ItemReserveBalByTxn_CTE").Rows.Cast(Of DataRow).Single()
            Assert.Equal("SR-0001 7", reserved("txn_no") & " " & CDbl(reserved("Item_Reserved_Balance")))
        End Using
    End Sub

    ' The alert details node opens the alert tab, its range box setting its dates, its event box listing the alerts defined;
    ' Find (cmdFind.Click) runs the alert query,
    ' which the resources hold hidden (Rpt_AlertInventory_SQL1.., clsReports.AlertDetails.vb:31).
    <Fact>
    Public Sub AlertDetailsFindRunsTheReport()
        Using s As New Session()
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            tab.MenuReportClick(XtraFrmReportList.ReportNameList.AlertDetails.ToString)
            Dim ctrl = CType(s.Tabs().SelectedTabPage.Controls(0), XtraUserctrlAlertDetails)
            Shown(ctrl)
            ' The range box's This Month sets the dates to the month's first and last day.
            Dim range = CType(ctrl.Controls.Find("cbRange", True).Single(), DevExpress.XtraEditors.ImageComboBoxEdit)
            range.EditValue = range.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem).Single(Function(i) i.Description = "ThisMonth").Value
            Dim first As New Date(Now.Year, Now.Month, 1)
            Assert.Equal({first, first.AddMonths(1).AddDays(-1)}, {"updStartDate", "updEndDate"}.Select(Function(n) CDate(CType(ctrl.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue).Date).ToArray())
            ' Last 7 Days sets them to seven days: the six before today, and today.
            range.EditValue = range.Properties.Items.Cast(Of DevExpress.XtraEditors.Controls.ImageComboBoxItem).Single(Function(i) i.Description = "Last7Days").Value
            Assert.Equal({Now.Date.AddDays(-6), Now.Date}, {"updStartDate", "updEndDate"}.Select(Function(n) CDate(CType(ctrl.Controls.Find(n, True).Single(), DevExpress.XtraEditors.BaseEdit).EditValue).Date).ToArray())
            ' The event box lists the alerts defined (tbl_Alert, view Tsralertmaster) after a blank choice.
            s.Exec("INSERT INTO tbl_Alert (EventName, Company_ID) VALUES ('Low stock', @p0)")
            Dim events = Entered(ctrl, "cboEventCode").Rows.Cast(Of DataRow).Select(Function(r) r("AlertDesc").ToString()).ToList()
            Assert.Equal("", events.First())
            Assert.Contains("Low stock", events)
            s.Messages.Clear()
            Press(ctrl, "cmdFind")
            Assert.Contains(s.Messages, Function(m) m.Contains("Rpt_AlertInventory_SQL1"))
        End Using
    End Sub

    ' The column chooser button opens the chooser of the current report tab's grid, for a
    ' report of the tree and for the month-end tab (kept in the main window's month-end fields).
    <Fact>
    Public Sub ColumnChooserOpensForTheCurrentReportTab()
        Using s As New Session()
            s.Main.CallMenuReportToTab("รายงานคลัง", "", "รายงานคลัง", True, False, String.Empty, False)
            Dim tab = CType(s.Tabs().SelectedTabPage.Tag, XtraUserctrlGC)
            Press(s.Main, "Columns")
            Assert.NotNull(View(tab, "gc").CustomizationForm)

            tab.MenuReportClick(XtraFrmReportList.ReportNameList.InventoryMonthEndSummary.ToString)
            Dim monthEnd = CType(s.Tabs().SelectedTabPage.Controls(0), XtraUserCtrlMonthEnd)
            Assert.Null(View(monthEnd, "gc").CustomizationForm)
            Press(s.Main, "Columns")
            Assert.NotNull(View(monthEnd, "gc").CustomizationForm)
        End Using
    End Sub

    ' The navigation layout written at exit (WriteNaviCfg) is the one the next main window
    ' restores (ReadNavCfg): pane width, visible groups and the open group.
    <Fact>
    Public Sub NavigationLayoutIsRestoredAsWritten()
        ' Where the main window keeps the signed-in user's layout: <application data>\eStockCard\<user>.xml.
        Dim file = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "eStockCard", ProgramSession.UserID & ".xml")
        Using s As New Session()
            Dim nav = CType(s.Main.Controls.Find("NavBarControl", True).Single(), DevExpress.XtraNavBar.NavBarControl)
            nav.Width = 321
            nav.NavigationPaneMaxVisibleGroups = 4
            Invoke(s.Main, "WriteNaviCfg")

            Dim again As New XtraFrmMain
            Dim restored = CType(again.Controls.Find("NavBarControl", True).Single(), DevExpress.XtraNavBar.NavBarControl)
            Assert.True(CBool(Invoke(again, "ReadNavCfg", file)))
            Assert.Equal(321, restored.Width)
            Assert.Equal(4, restored.NavigationPaneMaxVisibleGroups)
            again.Dispose()
        End Using
    End Sub

    ' A supplier payment's print button asks for the template in the document selector, which
    ' offers the layouts saved for the document type (table report) after "None"; the chosen layout
    ' is read from the layout store. The preview shows the company heading (the company profile,
    ' Common.LookupCompanyProfile), the chosen layout's title, the payment and its bill lines (joined
    ' to the bill's revision over view tblpurchasebilltxn_revision_master).
    <Fact>
    Public Sub PrintOffersTheTemplatesOfTheDocumentType()
        Using s As New Session()
            s.Program.Execute("INSERT INTO tblPurchasePayTxn_Revision_Master (PurchasePaytRevisionNo, PurchasePayNo, RevisionNo, SuppCode, SuppName, PaidAmount, CompanyID) VALUES (7, 'PP-0007', '0', 'S1', 'Acme Supplies', 250, @p0)", Globals.g_CompanyID)
            s.Program.Execute("INSERT INTO PurchaseBillRev (TxnID, RevTxnNo, TxnNo, TxnDate) VALUES (1, 3, 'PB-0003', '2026-12-01')")
            s.Program.Execute("INSERT INTO tblPurchasePayTxn_Revision_Detail (PurchasePayTxnNo, BillNo, BillNoRevNo, BillAmount, PayAmount, Balance) VALUES (7, 'PB-0003', 3, 400, 250, 150)")
            Dim designed As New XtraRptPurchasePayment
            designed.Bands.OfType(Of PageHeaderBand)().Single().Controls("XrLabelTitle").Text = "Payment voucher"
            Dim layout As New IO.MemoryStream
            designed.SaveLayout(layout)
            s.Program.Execute("INSERT INTO report (document, type, layout) VALUES ('Plain', 'PurchasePayment', NULL), ('Voucher', 'PurchasePayment', @p0), ('Quote', 'SalesQuotation', NULL)", layout.ToArray())

            Dim offered As New List(Of String)
            s.OnDialog = Function(f)
                             If Not TypeOf f Is XtraFrmDocSelector Then Return False
                             Dim choices = All(f).OfType(Of RadioButton).ToList()
                             offered.AddRange(choices.Select(Function(r) r.Text))
                             choices.Single(Function(r) r.Text = "Voucher").Checked = True
                             Press(f, "Ok")
                             Return True
                         End Function
            s.Program.Execute("UPDATE tblCompany SET StrPhoneNo = '111', StrStreet1 = '1 Road, Bangkok' WHERE intCompanyID = @p0", Globals.g_CompanyID)
            ' As XtraFrmPurchasePayment's print button calls it for the payment shown.
            Call New clsPreviewSetting().PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.PurchasePayment, "7", s.Main.LookAndFeel)

            Assert.Equal({"None", "Plain", "Voucher"}, offered.ToArray())
            Dim preview = s.Messages.Single()
            For Each heading In {ProgramSession.CompanyName, "111", "1 Road, Bangkok", "Payment voucher", "Acme Supplies", "PB-0003"}
                Assert.Contains(heading, preview)
            Next

            ' A sales order's print reads its lines through the order class's DB (GetTransactionDetail),
            ' the connection it was given, and previews the chosen layout under the company heading.
            ' Its header and lines stay empty: the preview's type "SO" is none of the reads' cases
            ' (SO_INQ/DB_INQ, clsNewSalesOrder.TransactionMaster.vb:330; New/Detail, clsNewSalesOrder.TransactionDetailAndSaveMaster.vb:31).
            Dim orderLayout As New IO.MemoryStream
            Call New XtraRptSalesOrder().SaveLayout(orderLayout)
            s.Program.Execute("INSERT INTO report (document, type, layout) VALUES ('Voucher', 'SalesOrder', @p0)", orderLayout.ToArray())
            s.Messages.Clear()
            Call New clsPreviewSetting().PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesOrder, "7", s.Main.LookAndFeel)
            Assert.Contains(ProgramSession.CompanyName, s.Messages.Single())
            Assert.Contains("Sales Order", s.Messages.Single())

            ' A cash sale's print shows the lines its save writes (IN_TXN_DETAILREV_CASHSALES, read by revision).
            s.Program.Execute("INSERT INTO IN_TXN_DETAILREV_CASHSALES (intRevTxnNo, strItemCode, strDesc, dbQty, strUOM, dblItemPrice, dblDiscount, dblLineTotal) VALUES (9, 'BOLT', 'Bolt', 3, 'PCS', 2, 0, 6)")
            Dim cashLayout As New IO.MemoryStream
            CType(Activator.CreateInstance(GetType(XtraFrmMain).Assembly.GetType("Chronos.EStockCard.XtraRptCashSalesOrder")), XtraReport).SaveLayout(cashLayout)
            s.Program.Execute("INSERT INTO report (document, type, layout) VALUES ('Voucher', 'CashSales', @p0)", cashLayout.ToArray())
            s.Messages.Clear()
            Call New clsPreviewSetting().PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.CashSales, "9", s.Main.LookAndFeel)
            Assert.Contains(String.Join(vbTab, "BOLT", "Bolt", 3, "PCS", 2, 0, 6), s.Messages.Single())

            ' A bill's print shows the invoice lines its save writes (PurchaseBillRevRel, read by revision).
            s.Program.Execute("INSERT INTO PurchaseBillRevRel (RevTxnNo, PONO, SuppInvoice, SuppInvoiceAmt, LineTotal) VALUES (9, 'PO-1', 'INV-9', 40, 40)")
            Dim billLayout As New IO.MemoryStream
            Call New XtraRptPurchaseBill().SaveLayout(billLayout)
            s.Program.Execute("INSERT INTO report (document, type, layout) VALUES ('Voucher', 'PurchaseBill', @p0)", billLayout.ToArray())
            s.Messages.Clear()
            Call New clsPreviewSetting().PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.PurchaseBill, "9", s.Main.LookAndFeel)
            Assert.Contains(String.Join(vbTab, "PO-1", "INV-9"), s.Messages.Single())
        End Using
    End Sub

    ' A document type with a default layout (report_setting) offers its own default first as
    ' "(Default)" (not another type's), then its other layouts (not the default again); choosing the
    ' default hands the previews 1, the id they read as the default document.
    <Fact>
    Public Sub DefaultLayoutIsOfferedFirstAsTheDefaultDocument()
        Using s As New Session()
            s.Program.Execute("INSERT INTO report (document, type, layout) VALUES ('Quote', 'SalesQuotation', NULL), ('Plain', 'PurchasePayment', NULL), ('Voucher', 'PurchasePayment', NULL)")
            s.Program.Execute("INSERT INTO report_setting (report_type, default_document_id) VALUES ('SalesQuotation', 2), ('PurchasePayment', 4)")
            Dim selector As New XtraFrmDocSelector
            selector.initDocumentSelector("PurchasePayment", False)
            Dim choices = All(selector).OfType(Of RadioButton).ToList()
            Assert.Equal({"Voucher (Default)", "Plain"}, choices.Select(Function(r) r.Text).ToArray())
            Assert.True(choices(0).Checked)
            Invoke(selector, "InitializeDocSelector", selector, EventArgs.Empty)
            Press(selector, "Ok")
            Assert.Equal(1, selector.GetDocID())

            ' The preview given that choice asks for the type's default layout, which stops at the
            ' look-up of the document type's id: Common.GetIDValue has no case for it (frmStockCardNew),
            ' before LookupDefaultDoc's blank SQL (Common.ReportSupplierAndCustomerLookups.vb:117).
            s.OnDialog = Function(f)
                             If Not TypeOf f Is XtraFrmDocSelector Then Return False
                             Press(f, "Ok")
                             Return True
                         End Function
            Dim halt = Assert.Throws(Of InvalidOperationException)(Function() New clsPreviewSetting().PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.PurchasePayment, "7", s.Main.LookAndFeel))
            Assert.Contains("Common.GetIDValue", halt.StackTrace)
        End Using
    End Sub

    ' A sales return's print (XtraFrmSalesReturn) previews the return with its lines: the lines the
    ' save writes (SalesReturn_SLRRRD) are the ones the preview reads (view SaleRetDetail). The first
    ' layout of a new database is the one chosen (its id is not the selector's 1, "the default
    ' document"); Cancel in the selector previews nothing. The preview's Export writes the return to
    ' the file the user names.
    <Fact>
    Public Sub SalesReturnPreviewShowsItsLines()
        Using s As New Session()
            s.Program.Execute("INSERT INTO SaleRetMaster (CompanyID, RevTxnNo, TxnNo) VALUES (@p0, 5, 'SR 5')", Globals.g_CompanyID)
            s.Program.Execute("INSERT INTO SalesReturn_SLRRRD (intRevTxnNo, strTxnNo, Sono, strItemCode, strItemDesc, DeliveredQty, ReturnedQty, UOM, Reason, [Action]) VALUES (5, 'SR 5', 'SO 1', 'BOLT', 'Bolt', 4, 2, 'PCS', 'Broken', 'Restock')")
            Dim layout As New IO.MemoryStream
            Call New XtraRptSalesReturn().SaveLayout(layout)
            s.Program.Execute("INSERT INTO report (document, type, layout) VALUES ('Return slip', 'SalesReturn', @p0)", layout.ToArray())
            Dim choice = "Cancel"
            s.OnDialog = Function(f)
                             If Not TypeOf f Is XtraFrmDocSelector Then Return False
                             If choice <> "Cancel" Then All(f).OfType(Of RadioButton).Single(Function(r) r.Text = choice).Checked = True
                             Press(f, If(choice = "Cancel", "Cancel", "Ok"))
                             Return True
                         End Function
            Assert.True(New clsPreviewSetting().PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesReturn, "5", s.Main.LookAndFeel))
            Assert.Empty(s.Messages)
            choice = "Return slip"
            ' In the preview the user presses Export and saves the return as a CSV file under a name.
            Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".csv")
            Dim pick = s.OnDialog
            s.OnDialog = Function(f)
                             If pick(f) Then Return True
                             Dim bar = All(f).OfType(Of ToolStrip)().FirstOrDefault()
                             If bar IsNot Nothing AndAlso f.Tag Is Nothing Then
                                 f.Tag = bar.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "Export...")
                                 f.BeginInvoke(New Action(AddressOf CType(f.Tag, ToolStripItem).PerformClick))
                                 Return True
                             End If
                             If f.Tag IsNot Nothing Then Return Not IO.File.Exists(file)
                             Dim boxes = All(f).OfType(Of ComboBox)().ToList()
                             If boxes.Any(Function(b) b.Items.Contains("CSV file")) Then
                                 boxes.Single(Function(b) b.Items.Contains("CSV file")).SelectedItem = "CSV file"
                                 boxes.First(Function(b) b.GetType() Is GetType(ComboBox) AndAlso Not b.Items.Contains("CSV file")).Text = file
                                 Press(f, "Save")
                                 Return True
                             End If
                             Return False
                         End Function
            Call New clsPreviewSetting().PrintPrevieweStockCardReport(clsPreviewSetting.ReportTypeEnum.SalesReturn, "5", s.Main.LookAndFeel)

            Dim preview = s.Messages.Last()
            For Each expected In {"Sales Return", "SR 5", String.Join(vbTab, "SO 1", "BOLT", "Bolt", 4, 2, "PCS", "Broken", "Restock")}
                Assert.Contains(expected, preview)
            Next
            Dim exported = IO.File.ReadAllText(file)
            IO.File.Delete(file)
            For Each expected In {"SR 5", "BOLT", "Broken"}
                Assert.Contains(expected, exported)
            Next
        End Using
    End Sub

    ' A report row opens its document read-only: GetPurchaseViewScreen (what XtraUserctrlGC's
    ' row double-click calls; the double-click's report types are hidden: XtraUserctrlGC.DrillDownDoubleClick.vb:33)
    ' shows the payment form as a dialog in view mode. Its load stops at the supplier lookup, whose SQL
    ' the first commit leaves empty (Common.ReportSupplierAndCustomerLookups.vb:181), before InitScreenMode loads the payment and
    ' turns Save, Confirm and Void off; the program's start hands that to its handler (modStartup.vb:87).
    ' A sales return's row opens the return form the same way (GetSalesViewScreen); its load stops
    ' sooner, formatting its line grid at a return code column of another design that its grid lacks
    ' (XtraFrmSalesReturn.GridColumnFormat.vb:216).
    <Fact>
    Public Sub ReportRowOpensItsDocumentReadOnly()
        Using s As New Session()
            s.Program.Execute("INSERT INTO tblPurchasePayTxn_Master (PurchasePayNo, CompanyID) VALUES ('PP-0007', @p0)", Globals.g_CompanyID)
            s.Program.Execute("INSERT INTO tblPurchasePayTxn_Revision_Master (PurchasePaytRevisionNo, PurchasePayNo, RevisionNo, SuppCode, SuppName, PaidAmount, CompanyID) VALUES (7, 'PP-0007', '0', 'S1', 'Acme Supplies', 250, @p0)", Globals.g_CompanyID)
            s.Program.Execute("INSERT INTO SaleRetMaster (CompanyID, RevTxnNo, TxnNo) VALUES (@p0, 5, 'SR 5')", Globals.g_CompanyID)
            Dim buttons As New Dictionary(Of String, Boolean)
            Dim shown As New List(Of String)
            s.OnDialog = Function(f)
                             If Not TypeOf f Is XtraFrmPurchasePayment AndAlso Not TypeOf f Is XtraFrmSalesReturn Then Return False
                             If Not f.Enabled Then Return True ' a message over it is closed first
                             shown.Add(f.GetType().Name)
                             For Each b In All(f).OfType(Of Button)().Where(Function(c) c.Text <> "")
                                 buttons(b.Text) = b.Enabled
                             Next
                             f.DialogResult = DialogResult.Cancel
                             Return True
                         End Function
            Dim info As New InitScreenInfo With {.TxnNo = "PP-0007", .RevTxnNo = 7}
            Dim faults As New List(Of Exception)
            Dim keep As Threading.ThreadExceptionEventHandler = Sub(o, ev) faults.Add(ev.Exception)
            AddHandler Application.ThreadException, keep
            Call New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewPurchasePayment, info).ShowViewEditScreen()
            Assert.Contains("LookupSupplierBasic", faults.Single().StackTrace)
            Assert.True(buttons("Save")) ' the dialog was shown, its view mode not reached

            faults.Clear()
            buttons.Clear()
            Call New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesReturn, New InitScreenInfo With {.TxnNo = "SR 5", .RevTxnNo = 5}).ShowViewEditScreen()
            RemoveHandler Application.ThreadException, keep
            Assert.Equal({"XtraFrmPurchasePayment", "XtraFrmSalesReturn"}, shown.ToArray())
            Assert.Contains("XtraFrmSalesReturn.AddFormatToGridColumn", faults.Single().StackTrace)
            Assert.True(buttons("Save"))
        End Using
    End Sub

    ' The utilities tree's document designer node opens the designer centre (CallGeneralFormToTab,
    ' CallRptDesign, XtraFrmRptDesign.InitScreen), which stops at its document list: the SQL and table
    ' name of Common.LookupReport are hidden (Common.ReportSupplierAndCustomerLookups.vb:62-63). The designer's save SQL is hidden too
    ' (BtnSaveHandler.vb:74-78).
    <Fact>
    Public Sub DesignerCentreStopsAtItsHiddenDocumentList()
        Using s As New Session()
            s.Main.RebuildNavigation() ' the trees as the window's Load builds them
            Dim node = CType(s.Main.GetType().GetProperty("tvUtil", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(s.Main), TreeView).Nodes(3).Nodes(0)
            Dim halt = Assert.Throws(Of TargetInvocationException)(Function() Invoke(s.Main, "tvUtil_ClickNode", node))
            Assert.IsType(Of ArgumentException)(halt.InnerException)
            Assert.Contains("LookupReport", halt.InnerException.StackTrace)
            ' Behind it, the document types its save hands on (clsDocumentLibrary.Save) are stored.
            Dim docs As New clsDocumentLibrary(s.Program.Db)
            docs.AddDocumentRelationTable(New clsDocumentLibrary.DocumentRelTable With {.strDocName = "Invoice", .strDocType = "7", .intCompanyID = Globals.g_CompanyID, .strType = DataSetOperation.Added})
            Assert.Equal("Save Complete!", docs.Save())
            Assert.Equal("Invoice", s.Program.Scalar("SELECT DocumentName FROM ComDocRelationshipTable WHERE DocType = '7'"))
        End Using
    End Sub

End Class

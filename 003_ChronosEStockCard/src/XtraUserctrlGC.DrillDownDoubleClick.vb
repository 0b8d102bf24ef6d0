' Turns a double-click on a report row into a drill-down that depends on the current
' m_strReportType. Every branch first checks a privilege code through MainModule.f.UserAccess and
' stops with an exclamation box when that check fails. Some branches open a maintenance form or a
' sales or purchase transaction viewer, fed from cells of the focused row. Others reuse this
' control: they copy the summary report's stored where clause into a detail field and append a
' condition on the row's code. They then switch the report type and name, rename the tab, rerun
' the report and refill the filter panel. Because m_strReportType is overwritten, later
' double-clicks are dispatched on the detail report's type.
Imports System.Drawing.Image
Imports System.Drawing.Drawing2D
Imports System.Web
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports System.Text

Imports DevExpress.XtraPivotGrid
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts

Imports Chronos.EStockCard.Common

Partial Public Class XtraUserctrlGC
    Inherits XtraUserControl


    ''' <summary>
    ''' The sender and event arguments are never read. All input comes from gv's focused row,
    ''' m_strReportType, the stored where clauses and cboUnitCost. There is no Case Else, so a
    ''' report type that matches none of the cases passes through the Select and nothing happens.
    ''' </summary>
    Private Sub gc_DoubleClick(ByVal c As Object, ByVal e As System.EventArgs) Handles gc.DoubleClick

        ' Every branch below reads cells of the focused row, so an empty result stops the handler
        ' before any privilege check or message box.
        If gv.RowCount = 0 Then Exit Sub
        ' In DevExpress grid views a negative row handle stands for a group row or for no row at
        ' all. Only a non-negative handle refers to a data row whose cells the branches can read,
        ' so a double-click on a group header does nothing.
        If gv.FocusedRowHandle < 0 Then Exit Sub

        ' Each Case value is fetched from StringStore.Decoder when the Select runs and is compared
        ' in order, and the first match wins. The value being tested is whatever m_strReportType
        ' holds now, which may already be a detail type set by an earlier drill-down in this
        ' handler.
        Select Case m_strReportType

            ' Drill-down that replaces the shown report with a detail report in this same control.
            ' The steps run in a fixed order: privilege check, new type and name, detail clause,
            ' filter display, tab rename, report run, then filter values.
            Case StringStore.Decoder.GetText(2128068)
                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2128090)) Then
                    ' Passing LookAndFeel makes XtraMessageBox use this control's look-and-feel
                    ' settings. Exit Sub then leaves the report type, name and all where clauses
                    ' exactly as they were.
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2128102), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' From here on m_strReportType holds the detail report's type, so
                ' CustomizeFilterDisplay, the tab rename and the next double-click all see the new
                ' type, not the summary's.
                m_strReportType = StringStore.Decoder.GetText(2128250)
                m_strReportName = StringStore.Decoder.GetText(2128272)

                ' The detail clause is rebuilt from m_strWhereSTRANS002 on every drill-down, so a
                ' code appended on one visit never piles up on the next. The base clause itself is
                ' never modified here.
                m_strWhereSTRANS002Detail = m_strWhereSTRANS002

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                ' Splitting on single quotes treats the first two quoted literals as the date
                ' range. A clause shaped like A >= 'd1' AND B <= 'd2' splits into five parts:
                ' index 1 is d1 and index 3 is d2. The base clause must therefore contain at least
                ' two quoted literals, with the dates first, for index 3 to exist.
                Dim arrValues() As String = m_strWhereSTRANS002Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                ' When the row carries no code, varCode stays empty and no condition is appended,
                ' so the detail report runs over the full base clause.
                Dim varCode As String = String.Empty
                ' One column is tested for non-blank text and a second column supplies the value
                ' that is kept. Both go through Common.GetString and then Trim, so a stored code "
                ' X1 " is used as "X1".
                If Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2128348))).Trim <> String.Empty Then
                    varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2128364))).Trim
                End If

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' Single quotes in the code are doubled so the value stays inside its SQL
                    ' string literal. For example, code AB'C is appended as AB''C between the two
                    ' stored fragments.
                    m_strWhereSTRANS002Detail = m_strWhereSTRANS002Detail + StringStore.Decoder.GetText(2128380) + varCode.Replace("'", "''") + StringStore.Decoder.GetText(2128462)
                End If

                ' Every drill-down branch in this handler passes the same False and True flags. It
                ' is called only after the new type has been assigned, so the display is set up
                ' for the detail report.
                CustomizeFilterDisplay(m_strReportType, False, True)
                ' Both the name and the type have already been switched, so the tab text reflects
                ' the detail report that is about to run.
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                ' The report runs on the detail clause. m_strWhereSTRANS002 is left as it was, so
                ' the original summary clause is still available.
                Call RunReportSTRANS002(m_strWhereSTRANS002Detail)

                'to show filter value in Grid Filter
                Call getSTRANS002FilterValue(sDateFrom, sDateTo)

            ' Three report types share this branch. It opens the product form for the focused row
            ' and leaves the current report, its type and its clauses untouched.
            Case StringStore.Decoder.GetText(2128470), _
                 StringStore.Decoder.GetText(2128484), _
                 StringStore.Decoder.GetText(2128498)

                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2128512)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2128524), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The two-column DataTable only supplies the schema for one row. NewRow builds a
                ' detached row that is never added to the table, and only that row is handed to
                ' the form.
                Dim dtPass As New DataTable
                dtPass.Columns.Add(StringStore.Decoder.GetText(2128672))
                dtPass.Columns.Add(StringStore.Decoder.GetText(2128680))

                Dim dr As DataRow
                dr = dtPass.NewRow()
                dr.Item(StringStore.Decoder.GetText(2128702)) = ""
                ' The first column gets an empty string and the second gets the focused row's cell
                ' text. ToString is called on the cell value directly, so this cell is expected to
                ' hold a value.
                dr.Item(StringStore.Decoder.GetText(2128710)) = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2128732)).ToString

                ' A new form is created on every double-click. Show opens it modeless, so the
                ' handler returns at once and several product forms can be open side by side.
                Dim frmproduct As XtraFrmProduct = New XtraFrmProduct
                frmproduct.StartPosition = FormStartPosition.CenterScreen
                frmproduct.FocusedRow = dr
                ' FocusedRow and TableMode are both set before Show, so the form already has its
                ' row and mode when it loads.
                frmproduct.TableMode = StringStore.Decoder.GetText(2128744)
                frmproduct.Show()

            ' Two report types open the location maintenance form. No value from the focused row
            ' is passed to it; the row only has to exist, because of the checks at the top.
            Case StringStore.Decoder.GetText(2128756), StringStore.Decoder.GetText(2128770)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2128784)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2128796), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim frmLocation As XtraFrmLocationMaintenance = New XtraFrmLocationMaintenance
                frmLocation.StartPosition = FormStartPosition.CenterScreen
                frmLocation.Show()

            ' Supplier counterpart of the product branch. A detached row carries an empty first
            ' value and the focused row's cell text in the second column, and TableMode is set
            ' before the form is shown.
            Case StringStore.Decoder.GetText(2128946)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2128960)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2128972), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim dtPass As New DataTable
                dtPass.Columns.Add(StringStore.Decoder.GetText(2129122))
                dtPass.Columns.Add(StringStore.Decoder.GetText(2129130))

                Dim dr As DataRow
                dr = dtPass.NewRow()
                dr.Item(StringStore.Decoder.GetText(2129160)) = ""
                ' The cell value is converted with ToString directly, as in the product branch.
                dr.Item(StringStore.Decoder.GetText(2129168)) = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2129198)).ToString

                ' Created per double-click and shown modeless, so the report stays as it was and
                ' the user can keep working in it.
                Dim frmSupplier As XtraFrmSupplier = New XtraFrmSupplier
                frmSupplier.StartPosition = FormStartPosition.CenterScreen
                frmSupplier.FocusedRow = dr
                frmSupplier.TableMode = StringStore.Decoder.GetText(2129228)
                frmSupplier.Show()

            ' Customer counterpart of the same pattern: a privilege check, a detached one-row
            ' carrier, then a modeless customer form.
            Case StringStore.Decoder.GetText(2129240)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2129254)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2129266), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim dtPass As New DataTable
                dtPass.Columns.Add(StringStore.Decoder.GetText(2129416))
                dtPass.Columns.Add(StringStore.Decoder.GetText(2129424))

                Dim dr As DataRow
                dr = dtPass.NewRow()
                dr.Item(StringStore.Decoder.GetText(2129454)) = ""
                dr.Item(StringStore.Decoder.GetText(2129462)) = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2129492)).ToString

                ' As with the supplier and product forms, the row and mode are assigned before
                ' Show.
                Dim frmCustomer As XtraFrmCustomer = New XtraFrmCustomer
                frmCustomer.StartPosition = FormStartPosition.CenterScreen
                frmCustomer.FocusedRow = dr
                frmCustomer.TableMode = StringStore.Decoder.GetText(2129522)
                frmCustomer.Show()

            ' A cell of the focused row chooses the sales viewer. If its trimmed text equals the
            ' stored value, the sales invoice viewer opens; any other text, including empty text,
            ' opens the cash sales viewer.
            Case StringStore.Decoder.GetText(2129534)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2129562)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2129574), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Only this comparison decides the module. Both paths read the transaction number
                ' and revision from the focused row.
                If gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2129682)).ToString.Trim = StringStore.Decoder.GetText(2129706) Then
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2129724)).ToString
                    ' RevTxnNo is an integer, so the cell text goes through CInt. For example, "2"
                    ' gives 2 and "2.5" rounds to 2 under banker's rounding. Text that is not
                    ' numeric, or is empty, raises InvalidCastException before any viewer is
                    ' created.
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2129790)).ToString)

                    ' GetSalesViewScreen receives the module to show and the transaction numbers;
                    ' ShowViewEditScreen opens the screen.
                    Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                    fromviewsalesInvoice.ShowViewEditScreen()
                    ' Clearing the locals only drops this method's references; nothing in this
                    ' handler disposes either object.
                    fromviewsalesInvoice = Nothing
                    fmrInitScreenInfo = Nothing
                Else
                    ' Cash sales path. It reads its own columns for the number and revision and
                    ' converts the revision with CInt, just as the invoice path does.
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2129820)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2129886)).ToString)

                    Dim fromviewcashsales As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewCashSales, fmrInitScreenInfo)
                    fromviewcashsales.ShowViewEditScreen()
                    fromviewcashsales = Nothing
                    fmrInitScreenInfo = Nothing
                End If

            ' Another report type with the same invoice-or-cash-sales choice, guarded by its own
            ' privilege code and reading its own columns.
            Case StringStore.Decoder.GetText(2129916)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2129944)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2129956), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Rows whose trimmed cell text matches open the sales invoice viewer; all other
                ' rows open the cash sales viewer.
                If gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130064)).ToString.Trim = StringStore.Decoder.GetText(2130088) Then
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130106)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130172)).ToString)

                    Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                    fromviewsalesInvoice.ShowViewEditScreen()
                    fromviewsalesInvoice = Nothing
                    fmrInitScreenInfo = Nothing
                Else
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130202)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130268)).ToString)

                    Dim fromviewcashsales As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewCashSales, fmrInitScreenInfo)
                    fromviewcashsales.ShowViewEditScreen()
                    fromviewcashsales = Nothing
                    fmrInitScreenInfo = Nothing
                End If

            ' A third report type with the same two-way choice between the invoice viewer and the
            ' cash sales viewer.
            Case StringStore.Decoder.GetText(2130298)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2130326)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2130338), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The comparison is trimmed, so surrounding spaces in the cell do not change the
                ' viewer chosen.
                If gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130446)).ToString.Trim = StringStore.Decoder.GetText(2130470) Then
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130488)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130554)).ToString)

                    Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                    fromviewsalesInvoice.ShowViewEditScreen()
                    fromviewsalesInvoice = Nothing
                    fmrInitScreenInfo = Nothing
                Else
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130584)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130650)).ToString)

                    Dim fromviewcashsales As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewCashSales, fmrInitScreenInfo)
                    fromviewcashsales.ShowViewEditScreen()
                    fromviewcashsales = Nothing
                    fmrInitScreenInfo = Nothing
                End If

            ' No invoice or cash split here: every row opens the sales picking viewer with its
            ' transaction number and revision.
            Case StringStore.Decoder.GetText(2130680)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2130694)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2130706), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Number and revision come from two cells of the focused row; the revision must be
                ' integer text for CInt.
                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130814)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2130838)).ToString)

                Dim fromviewsalesPicking As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesPicking, fmrInitScreenInfo)
                fromviewsalesPicking.ShowViewEditScreen()
                fromviewsalesPicking = Nothing
                fmrInitScreenInfo = Nothing

            ' Purchase side: the row's numbers are passed to GetPurchaseViewScreen with the
            ' purchase bill module instead of a sales module.
            Case StringStore.Decoder.GetText(2130862)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2130890)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2130902), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131010)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131030)).ToString)

                ' The purchase viewer is used the same way as the sales viewer: it is constructed
                ' with the module and numbers, ShowViewEditScreen is called, and the references
                ' are dropped.
                Dim fromviewpurchasebill As GetPurchaseViewScreen = New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewPurchaseBill, fmrInitScreenInfo)
                fromviewpurchasebill.ShowViewEditScreen()
                fromviewpurchasebill = Nothing
                fmrInitScreenInfo = Nothing

            ' Yet another report type that branches between the invoice viewer and the cash sales
            ' viewer on one trimmed cell.
            Case StringStore.Decoder.GetText(2131064)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2131078)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2131090), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' A match opens the sales invoice viewer; any other value falls to the cash sales
                ' viewer.
                If gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131198)).ToString.Trim = StringStore.Decoder.GetText(2131222) Then
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131240)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131306)).ToString)

                    Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                    fromviewsalesInvoice.ShowViewEditScreen()
                    fromviewsalesInvoice = Nothing
                    fmrInitScreenInfo = Nothing
                Else
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131336)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131402)).ToString)

                    Dim fromviewcashsales As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewCashSales, fmrInitScreenInfo)
                    fromviewcashsales.ShowViewEditScreen()
                    fromviewcashsales = Nothing
                    fmrInitScreenInfo = Nothing
                End If

            ' Drill-down to a detail report built on m_strWhereRS019. It also parses the unit-cost
            ' selection and shows a remark label before running.
            Case StringStore.Decoder.GetText(2131432)
                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2131446)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2131458), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Type and name are switched first, so the filter display, the tab rename and the
                ' next double-click all use the detail report.
                m_strReportType = StringStore.Decoder.GetText(2131566)
                m_strReportName = StringStore.Decoder.GetText(2131580)

                ' Both detail fields are cleared first. The having clause stays empty in this
                ' branch, and RunReportRS019 below is given an empty string in its place.
                m_strWhereRS019Detail = ""
                m_strHavingRS019Detail = ""
                ' Copying from the base clause on each visit keeps earlier row conditions out of
                ' the new detail clause.
                m_strWhereRS019Detail = m_strWhereRS019

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                ' Same quote split as above: index 1 and index 3 become the date range, so the
                ' base clause needs at least two quoted literals.
                Dim arrValues() As String = m_strWhereRS019Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                Dim varCode As String = String.Empty
                ' The code is read from a second column only after the first column is found
                ' non-blank, and the result is trimmed.
                If Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131672))).Trim <> String.Empty Then
                    varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2131702))).Trim
                End If

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' The condition is added only when a code exists, with single quotes doubled,
                    ' for example AB'C becoming AB''C.
                    m_strWhereRS019Detail = m_strWhereRS019Detail + StringStore.Decoder.GetText(2131732) + varCode.Replace("'", "''") + StringStore.Decoder.GetText(2131778)
                End If

                ' The cost fields stay empty when cboUnitCost has no value, and the report then
                ' runs with empty cost arguments.
                Dim sCostType As String = ""
                Dim sCostText As String = ""
                Dim sCostCode As String = ""
                Dim sUnitCost As String = String.Empty
                If cboUnitCost.EditValue IsNot Nothing Then
                    ' sUnitCost keeps the whole untrimmed editor value, which goes to the filter
                    ' panel rather than the parsed parts.
                    sUnitCost = cboUnitCost.EditValue.ToString
                    ' The editor value is read as "type | text", and the text as a comma list
                    ' whose first item is the cost code. For example, "T | C1, Name" gives type T,
                    ' text "C1, Name" and code C1. A value without "|" has no index 1. arrValues
                    ' is reused here, but the dates were already copied into sDateFrom and
                    ' sDateTo.
                    arrValues = cboUnitCost.EditValue.ToString.Trim.Split("|"c)
                    sCostType = arrValues(0).Trim
                    sCostText = arrValues(1).Trim
                    Dim arrCost() As String = sCostText.Trim.Split(","c)
                    ' Only the part before the first comma becomes the code; if there is no comma,
                    ' the whole trimmed text is used.
                    sCostCode = arrCost(0).Trim
                End If

                ' Runs after the clause and cost values are prepared but before the report itself,
                ' as in every drill-down branch.
                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                ' The remark label is made visible and given its text here; nothing in this
                ' handler hides it again.
                lblRemark.Text = StringStore.Decoder.GetText(2131786)

                ' The arguments are the detail clause, an empty having clause, then cost text,
                ' cost type and cost code, in that order: the text comes before the type.
                Call RunReportRS019(m_strWhereRS019Detail, "", sCostText, sCostType, sCostCode)

                'to show filter value in Grid Filter
                Call getRS019FilterValue(sDateFrom, sDateTo, varCode, sUnitCost)

            ' Drill-down to the RS038 detail report, built on m_strWhereRS038 with the same date
            ' parsing and row-code condition.
            Case StringStore.Decoder.GetText(2131900)
                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2131914)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2131926), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                m_strReportType = StringStore.Decoder.GetText(2132034)
                m_strReportName = StringStore.Decoder.GetText(2132062)

                m_strWhereRS038Detail = String.Empty
                ' The base clause is copied on each visit, so conditions never accumulate across
                ' drill-downs.
                m_strWhereRS038Detail = m_strWhereRS038

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                ' Dates are taken from index 1 and index 3 of the quote split; this needs at least
                ' two quoted literals in the base clause.
                Dim arrValues() As String = m_strWhereRS038Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                Dim varCode As String = String.Empty
                ' As in the other two-column lookups, the value column is read only when the test
                ' column is non-blank, and the value is trimmed.
                If Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132136))).Trim <> String.Empty Then
                    varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132166))).Trim
                End If

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' The code is escaped by doubling its quotes before it is placed between the
                    ' two stored fragments.
                    m_strWhereRS038Detail = m_strWhereRS038Detail + StringStore.Decoder.GetText(2132196) + varCode.Replace("'", "''") + StringStore.Decoder.GetText(2132282)
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                ' The remark text is set before the report runs, so it is already showing while
                ' the detail loads.
                lblRemark.Text = StringStore.Decoder.GetText(2132290)

                ' Only the detail clause is passed; this report takes no having clause or cost
                ' arguments.
                Call RunReportRS038Details(m_strWhereRS038Detail)

                'to show filter value in Grid Filter
                Call getRS038DetailsFilterValue(sDateFrom, sDateTo, varCode)

            ' Another invoice-or-cash-sales branch, guarded by its own privilege code.
            Case StringStore.Decoder.GetText(2132416)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2132430)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2132442), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' A trimmed match on this cell selects the sales invoice module; anything else
                ' selects cash sales.
                If gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132550)).ToString.Trim = StringStore.Decoder.GetText(2132574) Then
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132592)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132658)).ToString)

                    Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                    fromviewsalesInvoice.ShowViewEditScreen()
                    fromviewsalesInvoice = Nothing
                    fmrInitScreenInfo = Nothing
                Else
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132688)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132754)).ToString)

                    Dim fromviewcashsales As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewCashSales, fmrInitScreenInfo)
                    fromviewcashsales.ShowViewEditScreen()
                    fromviewcashsales = Nothing
                    fmrInitScreenInfo = Nothing
                End If

            ' The same two-way sales viewer choice for yet another report type.
            Case StringStore.Decoder.GetText(2132784)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2132798)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2132810), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The matching path opens the invoice viewer, and the revision is converted with
                ' CInt as in every viewer branch.
                If gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132918)).ToString.Trim = StringStore.Decoder.GetText(2132942) Then
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132960)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2132994)).ToString)

                    Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                    fromviewsalesInvoice.ShowViewEditScreen()
                    fromviewsalesInvoice = Nothing
                    fmrInitScreenInfo = Nothing
                Else
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133024)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133058)).ToString)

                    Dim fromviewcashsales As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewCashSales, fmrInitScreenInfo)
                    fromviewcashsales.ShowViewEditScreen()
                    fromviewcashsales = Nothing
                    fmrInitScreenInfo = Nothing
                End If

            ' Every row opens the sales quote viewer; there is no cell-based choice in this
            ' branch.
            Case StringStore.Decoder.GetText(2133088)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2133102)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2133114), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133222)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133244)).ToString)

                ' The viewer gets the quote module plus the row's transaction number and revision.
                Dim fromviewsalesQuote As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesQuote, fmrInitScreenInfo)
                fromviewsalesQuote.ShowViewEditScreen()
                fromviewsalesQuote = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the sales order viewer with its transaction number and revision.
            Case StringStore.Decoder.GetText(2133274)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2133288)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2133300), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133408)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133424)).ToString)

                ' Same construct, show and drop sequence as the other viewer branches.
                Dim fromviewsalesorder As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesOrder, fmrInitScreenInfo)
                fromviewsalesorder.ShowViewEditScreen()
                fromviewsalesorder = Nothing
                fmrInitScreenInfo = Nothing

            ' A second report type that opens the sales picking viewer, with its own privilege
            ' code and columns.
            Case StringStore.Decoder.GetText(2133454)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2133468)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2133480), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133588)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133612)).ToString)

                Dim fromviewsalesPicking As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesPicking, fmrInitScreenInfo)
                fromviewsalesPicking.ShowViewEditScreen()
                fromviewsalesPicking = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the sales pack list viewer.
            Case StringStore.Decoder.GetText(2133642)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2133656)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2133668), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133776)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133802)).ToString)

                ' The pack list module and the row's numbers are passed in; the handler returns
                ' once ShowViewEditScreen comes back.
                Dim fromviewsalesPackList As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesPackList, fmrInitScreenInfo)
                fromviewsalesPackList.ShowViewEditScreen()
                fromviewsalesPackList = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the sales shipping viewer.
            Case StringStore.Decoder.GetText(2133832)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2133846)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2133858), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133966)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2133994)).ToString)

                Dim fromviewsalesShipping As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesShipping, fmrInitScreenInfo)
                fromviewsalesShipping.ShowViewEditScreen()
                fromviewsalesShipping = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the sales delivery order viewer.
            Case StringStore.Decoder.GetText(2134024)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2134038)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2134050), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134158)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134182)).ToString)

                Dim fromviewsalesDeliveryOrder As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesDeliveryOrder, fmrInitScreenInfo)
                fromviewsalesDeliveryOrder.ShowViewEditScreen()
                fromviewsalesDeliveryOrder = Nothing
                fmrInitScreenInfo = Nothing

            ' Unlike the split branches, this report type always opens the sales invoice viewer,
            ' whatever the row holds.
            Case StringStore.Decoder.GetText(2134212)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2134226)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2134238), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134346)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134378)).ToString)

                ' The invoice module is fixed here rather than chosen from a cell.
                Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                fromviewsalesInvoice.ShowViewEditScreen()
                fromviewsalesInvoice = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the sales return viewer.
            Case StringStore.Decoder.GetText(2134408)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2134422)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2134434), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134542)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134570)).ToString)

                Dim fromviewsalesReturn As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesReturn, fmrInitScreenInfo)
                fromviewsalesReturn.ShowViewEditScreen()
                fromviewsalesReturn = Nothing
                fmrInitScreenInfo = Nothing

            ' The last of the invoice-or-cash-sales branches, again deciding on one trimmed cell
            ' of the focused row.
            Case StringStore.Decoder.GetText(2134600)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2134614)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2134626), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' A match opens the invoice viewer; every other value, empty included, opens the
                ' cash sales viewer.
                If gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134734)).ToString.Trim = StringStore.Decoder.GetText(2134758) Then
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134776)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134842)).ToString)

                    Dim fromviewsalesInvoice As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewSalesInvoice, fmrInitScreenInfo)
                    fromviewsalesInvoice.ShowViewEditScreen()
                    fromviewsalesInvoice = Nothing
                    fmrInitScreenInfo = Nothing
                Else
                    Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                    fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134872)).ToString
                    fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2134938)).ToString)

                    Dim fromviewcashsales As GetSalesViewScreen = New GetSalesViewScreen(XtraFrmMain.SalesModule.ViewCashSales, fmrInitScreenInfo)
                    fromviewcashsales.ShowViewEditScreen()
                    fromviewcashsales = Nothing
                    fmrInitScreenInfo = Nothing
                End If

            ' The first of three report types that each open the purchase order viewer, each with
            ' its own privilege code and columns.
            Case StringStore.Decoder.GetText(2134968)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2134982)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2134994), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135102)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135126)).ToString)

                ' Purchase order module with the row's transaction number and its revision
                ' converted by CInt.
                Dim fromviewpurchaseorder As GetPurchaseViewScreen = New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewPurchaseOrder, fmrInitScreenInfo)
                fromviewpurchaseorder.ShowViewEditScreen()
                fromviewpurchaseorder = Nothing
                fmrInitScreenInfo = Nothing

            ' A second report type that leads to the purchase order viewer.
            Case StringStore.Decoder.GetText(2135156)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2135184)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2135196), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135304)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135328)).ToString)

                Dim fromviewpurchaseorder As GetPurchaseViewScreen = New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewPurchaseOrder, fmrInitScreenInfo)
                fromviewpurchaseorder.ShowViewEditScreen()
                fromviewpurchaseorder = Nothing
                fmrInitScreenInfo = Nothing

            ' A third report type that leads to the purchase order viewer.
            Case StringStore.Decoder.GetText(2135358)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2135372)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2135384), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135492)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135516)).ToString)

                Dim fromviewpurchaseorder As GetPurchaseViewScreen = New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewPurchaseOrder, fmrInitScreenInfo)
                fromviewpurchaseorder.ShowViewEditScreen()
                fromviewpurchaseorder = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the goods receiving viewer on the purchase side.
            Case StringStore.Decoder.GetText(2135546)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2135560)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2135572), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135680)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135698)).ToString)

                ' Goods receiving module passed to GetPurchaseViewScreen together with the row's
                ' numbers.
                Dim fromviewgoodReceiving As GetPurchaseViewScreen = New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewGoodsReceiving, fmrInitScreenInfo)
                fromviewgoodReceiving.ShowViewEditScreen()
                fromviewgoodReceiving = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the purchase payment viewer.
            Case StringStore.Decoder.GetText(2135728)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2135756)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2135768), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135876)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2135902)).ToString)

                Dim fromviewpurchasePayment As GetPurchaseViewScreen = New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewPurchasePayment, fmrInitScreenInfo)
                fromviewpurchasePayment.ShowViewEditScreen()
                fromviewpurchasePayment = Nothing
                fmrInitScreenInfo = Nothing

            ' Every row opens the goods return viewer.
            Case StringStore.Decoder.GetText(2135932)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2135946)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2135958), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                Dim fmrInitScreenInfo As InitScreenInfo = New InitScreenInfo
                fmrInitScreenInfo.TxnNo = gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2136066)).ToString
                fmrInitScreenInfo.RevTxnNo = CInt(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2136094)).ToString)

                Dim fromviewgoodReturn As GetPurchaseViewScreen = New GetPurchaseViewScreen(XtraFrmMain.PurchaseModule.ViewGoodsReturn, fmrInitScreenInfo)
                fromviewgoodReturn.ShowViewEditScreen()
                fromviewgoodReturn = Nothing
                fmrInitScreenInfo = Nothing

            ' Drill-down to the RS007 detail report. Here the base clause is copied and the dates
            ' are parsed before the type and name are switched.
            Case StringStore.Decoder.GetText(2136124)

                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2136144)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2136156), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' A fresh copy of m_strWhereRS007 is taken on every visit, so no row condition is
                ' carried over from an earlier drill-down.
                m_strWhereRS007Detail = m_strWhereRS007

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                ' The date range again comes from index 1 and index 3 of the quote split.
                Dim arrValues() As String = m_strWhereRS007Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                ' The new type and name must be set before ReturnProperReportTypeandHeaderCText,
                ' the filter display and the tab rename run.
                m_strReportType = StringStore.Decoder.GetText(2136264)
                m_strReportName = StringStore.Decoder.GetText(2136292)

                ' Called with the new type and with the new name passed twice. It runs before
                ' CustomizeFilterDisplay and the tab rename.
                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                'check which is selected
                Dim varCode As String = ""
                ' No second column is tested and no Trim is applied on read, so surrounding spaces
                ' in the code reach MigrationDbtoCtext. Trim is used only in the emptiness test
                ' below.
                varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2136368)))

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' The code goes through MainModule.f.MigrationDbtoCtext first and has its
                    ' quotes doubled last, so any quote in the converted text is escaped as well.
                    m_strWhereRS007Detail = m_strWhereRS007Detail + StringStore.Decoder.GetText(2136398) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2136442)
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                ' The same detail clause is supplied for both parameters of RunReportRS007Details.
                Call RunReportRS007Details(m_strWhereRS007Detail, m_strWhereRS007Detail)

                'to show filter value in Grid Filter
                Call getRS007DetailsFilterValue(varCode, sDateFrom, sDateTo)

            ' Drill-down to the RS015 detail report, following the same order as the RS007 branch:
            ' copy, parse dates, switch type and name, header call.
            Case StringStore.Decoder.GetText(2136452)

                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2136466)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2136478), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The detail clause restarts from the base clause each time.
                m_strWhereRS015Detail = m_strWhereRS015

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                Dim arrValues() As String = m_strWhereRS015Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                m_strReportType = StringStore.Decoder.GetText(2136586)
                m_strReportName = StringStore.Decoder.GetText(2136614)

                ' Runs after the new type and name are assigned and before they are used for the
                ' filter display and tab.
                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                'check which is selected
                Dim varCode As String = ""
                ' The cell is read untrimmed; only the emptiness test below trims it.
                varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2136694)))

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' The converted code has its quotes doubled and is placed between the two
                    ' stored fragments.
                    m_strWhereRS015Detail = m_strWhereRS015Detail + StringStore.Decoder.GetText(2136720) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2136766)
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                ' The remark label is shown with this report's text before the report runs.
                lblRemark.Text = StringStore.Decoder.GetText(2136776)

                ' The second argument is an empty string; only the where clause carries the row
                ' condition.
                Call RunReportRS015Details(m_strWhereRS015Detail, "")

                'to show filter value in Grid Filter
                Call getRS015DetailsFilterValue(sDateFrom, sDateTo, varCode)

            ' Drill-down to the RS016 detail report, with the same sequence as the RS015 branch.
            Case StringStore.Decoder.GetText(2136916)
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2136930)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2136942), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The copy from m_strWhereRS016 resets any condition appended on an earlier visit.
                m_strWhereRS016Detail = m_strWhereRS016

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                Dim arrValues() As String = m_strWhereRS016Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                m_strReportType = StringStore.Decoder.GetText(2137050)
                m_strReportName = StringStore.Decoder.GetText(2137078)

                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                'check which is selected
                Dim varCode As String = ""
                varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2137144)))

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' As in the RS015 branch, the code goes through MigrationDbtoCtext and quote
                    ' doubling before it is appended.
                    m_strWhereRS016Detail = m_strWhereRS016Detail + StringStore.Decoder.GetText(2137166) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2137236)
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                lblRemark.Text = StringStore.Decoder.GetText(2137246)

                ' The detail clause is passed with an empty second argument.
                Call RunReportRS016Details(m_strWhereRS016Detail, "")

                'to show filter value in Grid Filter
                Call getRS016DetailsFilterValue(sDateFrom, sDateTo, varCode)

            ' Drill-down to the RS013 detail report. Unlike the other branches, the row's code
            ' goes into a having clause rather than the where clause.
            Case StringStore.Decoder.GetText(2137360)

                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2137374)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2137386), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Type and name are switched and the header call made before the clauses are
                ' copied; the clauses do not feed into either call.
                m_strReportType = StringStore.Decoder.GetText(2137494)
                m_strReportName = StringStore.Decoder.GetText(2137508)

                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                ' Both detail fields are cleared. The where clause then receives the base copy,
                ' and the having clause stays empty until the row code is appended.
                m_strWhereRS013Detail = ""
                m_strHavingRS013Detail = ""
                m_strWhereRS013Detail = m_strWhereRS013

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                ' The dates come from index 1 and index 3 of the quote split of the base where
                ' clause.
                Dim arrValues() As String = m_strWhereRS013Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                'check which is selected
                Dim varCode As String = String.Empty
                ' The code is read untrimmed from a single column, with no separate blank test on
                ' another column.
                varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2137592)))

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' Since m_strHavingRS013Detail was just cleared, after this line it holds only
                    ' the two stored fragments around the converted, escaped code. The where
                    ' clause carries only the base filter.
                    m_strHavingRS013Detail = m_strHavingRS013Detail + StringStore.Decoder.GetText(2137614) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2137684)
                End If

                Dim sCostType As String = ""
                Dim sCostText As String = ""
                Dim sCostCode As String = ""
                Dim sUnitCost As String = String.Empty
                ' Same unit-cost parse as the RS019 branch: "type | text", with the cost code
                ' taken from the text before the first comma.
                If cboUnitCost.EditValue IsNot Nothing Then
                    sUnitCost = cboUnitCost.EditValue.ToString
                    arrValues = cboUnitCost.EditValue.ToString.Trim.Split("|"c)
                    sCostType = arrValues(0).Trim
                    sCostText = arrValues(1).Trim
                    Dim arrCost() As String = sCostText.Trim.Split(","c)
                    sCostCode = arrCost(0).Trim
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                lblRemark.Text = StringStore.Decoder.GetText(2137694)

                ' The arguments are where clause, having clause, cost text, cost type and cost
                ' code; the row filter reaches the report through the having argument.
                Call RunReportRS013(m_strWhereRS013Detail, m_strHavingRS013Detail, sCostText, sCostType, sCostCode)

                'to show filter value in Grid Filter
                Call getRS013FilterValue(sDateFrom, sDateTo, varCode, sUnitCost)

            ' Drill-down to the RS025 report. This branch parses no dates, and its base clause may
            ' be empty.
            Case StringStore.Decoder.GetText(2137808)

                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2137822)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2137834), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The detail clause starts from the base clause, which can be an empty string
                ' here.
                m_strWhereRS025Detail = m_strWhereRS025

                m_strReportType = StringStore.Decoder.GetText(2137942)
                m_strReportName = StringStore.Decoder.GetText(2137956)

                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                'check which is selected
                Dim varCode As String = ""
                ' The code is read from a single column without Trim.
                varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2138028)))

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' The fragment pair around the code depends on whether the base clause already
                    ' holds text. With an empty base, the result is just the second pair around
                    ' the code.
                    If m_strWhereRS025Detail.Trim <> String.Empty Then
                        m_strWhereRS025Detail = m_strWhereRS025Detail + StringStore.Decoder.GetText(2138058) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2138108)
                    Else
                        ' Used when the base clause is blank; the row condition is then the whole
                        ' detail clause.
                        m_strWhereRS025Detail = m_strWhereRS025Detail + StringStore.Decoder.GetText(2138118) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2138158)
                    End If
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                lblRemark.Text = StringStore.Decoder.GetText(2138168)

                ' The detail clause is passed with an empty second argument.
                Call RunReportRS025(m_strWhereRS025Detail, "")

                'to show filter value in Grid Filter
                Call getRS025FilterValue(varCode, String.Empty)

            ' Drill-down to the RS028 report, with dates parsed from its base clause.
            Case StringStore.Decoder.GetText(2138282)

                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2138296)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2138308), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Copying from m_strWhereRS028 on each visit keeps conditions from piling up.
                m_strWhereRS028Detail = m_strWhereRS028

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                Dim arrValues() As String = m_strWhereRS028Detail.Split("'"c)
                sDateFrom = arrValues(1)
                ' Index 3 of the quote split must exist, so the base clause needs at least two
                ' quoted literals.
                sDateTo = arrValues(3)

                m_strReportType = StringStore.Decoder.GetText(2138416)
                m_strReportName = StringStore.Decoder.GetText(2138430)

                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                'check which is selected
                Dim varCode As String = ""
                varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2138510)))

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' The converted code, with its quotes doubled, is appended between the stored
                    ' fragments only when the row has a code.
                    m_strWhereRS028Detail = m_strWhereRS028Detail + StringStore.Decoder.GetText(2138540) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2138632)
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                lblRemark.Text = StringStore.Decoder.GetText(2138642)

                ' The report takes only the detail clause.
                Call RunReportRS028(m_strWhereRS028Detail)

                'to show filter value in Grid Filter
                Call getRS028FilterValue(sDateFrom, sDateTo, varCode)

            ' Drill-down to the RS029 detail report, following the same pattern as the RS028
            ' branch.
            Case StringStore.Decoder.GetText(2138770)
                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2138784)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2138796), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' A fresh copy of the base clause is taken each time.
                m_strWhereRS029Detail = m_strWhereRS029

                Dim sDateFrom As String = ""
                Dim sDateTo As String = ""
                Dim arrValues() As String = m_strWhereRS029Detail.Split("'"c)
                sDateFrom = arrValues(1)
                sDateTo = arrValues(3)

                m_strReportType = StringStore.Decoder.GetText(2138904)
                m_strReportName = StringStore.Decoder.GetText(2138932)

                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                'check which is selected
                Dim varCode As String = ""
                varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2139004)))

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' The condition on the converted, escaped code is appended to the where
                    ' clause.
                    m_strWhereRS029Detail = m_strWhereRS029Detail + StringStore.Decoder.GetText(2139026) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2139096)
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                lblRemark.Text = StringStore.Decoder.GetText(2139106)

                ' The detail report runs on the extended clause; the base clause is unchanged for
                ' the next drill-down.
                Call RunReportRS029Details(m_strWhereRS029Detail)

                'to show filter value in Grid Filter
                Call getRS029FilterValue(sDateFrom, sDateTo, varCode)

            ' Drill-down to the RS032 detail report. Like the RS025 branch, it parses no dates and
            ' passes an empty second value to the filter panel.
            Case StringStore.Decoder.GetText(2139234)
                'check privilege
                If Not MainModule.f.UserAccess.IsPrivilegesCodeAllowed(StringStore.Decoder.GetText(2139248)) Then
                    XtraMessageBox.Show(LookAndFeel, StringStore.Decoder.GetText(2139260), My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' The detail clause starts from m_strWhereRS032, which may be blank.
                m_strWhereRS032Detail = m_strWhereRS032

                ' sTemp is never reassigned, so the filter panel always receives an empty string
                ' as its second value.
                Dim sTemp As String = String.Empty

                m_strReportType = StringStore.Decoder.GetText(2139368)
                m_strReportName = StringStore.Decoder.GetText(2139396)

                'For CN Text Display
                Call Me.ReturnProperReportTypeandHeaderCText(m_strReportType, m_strReportName, m_strReportName)

                Dim varCode As String = ""
                ' The value column is read only when the test column is non-blank, and unlike the
                ' two-column branches above, it is not trimmed.
                If Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2139468))).Trim <> String.Empty Then
                    varCode = Common.GetString(gv.GetRowCellValue(gv.FocusedRowHandle, StringStore.Decoder.GetText(2139498)))
                End If

                'for filter display
                If varCode.Trim <> String.Empty Then
                    ' As in the RS025 branch, one fragment pair is used for a non-blank base
                    ' clause and another for a blank one.
                    If m_strWhereRS032Detail.Trim <> String.Empty Then
                        m_strWhereRS032Detail = m_strWhereRS032Detail + StringStore.Decoder.GetText(2139528) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2139592)
                    Else
                        m_strWhereRS032Detail = m_strWhereRS032Detail + StringStore.Decoder.GetText(2139602) + MainModule.f.MigrationDbtoCtext(varCode).Replace("'", "''") + StringStore.Decoder.GetText(2139656)
                    End If
                End If

                CustomizeFilterDisplay(m_strReportType, False, True)
                MainModule.f.ReportTabs.RenameTabPageTextBasedOnReportClicked(m_strReportName, m_strReportType)

                'remark label
                lblRemark.Visible = True
                lblRemark.Text = StringStore.Decoder.GetText(2139666)

                ' The detail report runs on the extended clause, and the filter panel then gets
                ' the raw code and the empty sTemp.
                Call RunReportRS032Details(m_strWhereRS032Detail)

                'to show filter value in Grid Filter
                Call getRS032FilterValue(varCode, sTemp)

        End Select
    End Sub

End Class

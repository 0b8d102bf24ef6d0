' Runs the cycle count summary report on the stock take control. Any edit, click or key press on
' the start date editor rebuilds the date range text from both editors. The location and
' transaction combos are filled from lookups, each with a blank first row. RunReportST002 loads
' the summary into dsCycleCountSummary, binds its first table to the grid and then formats the
' columns. Load creates objReports, which RunReportST002 uses.
Partial Public Class XtraUserctrlStkTake
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Variable Declaration"

    ''' <summary>
    ''' Holds the latest summary result, replaced with a new DataSet on every RunReportST002 call,
    ''' so the grid's view always sits over the most recent fetch.
    ''' </summary>
    Dim dsCycleCountSummary As DataSet

#End Region

#Region "Routine for Report"

    ''' <summary>
    ''' Reads both editors each time, so the range text always reflects the current pair of dates.
    ''' CDate throws if either EditValue holds a value that cannot convert to a date.
    ''' </summary>
    Private Sub updStartDate_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles updStartDate.EditValueChanged

        Dim strRange As String

        Dim dtStartDate As Date = CDate(updStartDate.EditValue)
        Dim dtEndDate As Date = CDate(updEndDate.EditValue)

        strRange = DateUtil.GetDateRange(dtStartDate, dtEndDate)

        refreshDateInformation(strRange)

    End Sub

    ''' <summary>
    ''' Repeats the change handler's computation on mouse down, so the range text refreshes even
    ''' when the value itself does not change.
    ''' </summary>
    Private Sub updStartDate_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles updStartDate.MouseDown

        Dim strRange As String
        Dim dtStartDate As Date = CDate(updStartDate.EditValue)
        Dim dtEndDate As Date = CDate(updEndDate.EditValue)

        strRange = DateUtil.GetDateRange(dtStartDate, dtEndDate)
        refreshDateInformation(strRange)

    End Sub

    ''' <summary>
    ''' Same computation again, run on every key press, including keys that leave the date
    ''' unchanged.
    ''' </summary>
    Private Sub updStartDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles updStartDate.KeyDown

        Dim strRange As String
        Dim dtStartDate As Date = CDate(updStartDate.EditValue)
        Dim dtEndDate As Date = CDate(updEndDate.EditValue)

        strRange = DateUtil.GetDateRange(dtStartDate, dtEndDate)
        refreshDateInformation(strRange)

    End Sub

    ''' <summary>
    ''' Each formatting pass resets the display format, edit format and mask to FormatDate, so both
    ''' editors keep one date pattern.
    ''' </summary>
    Private Sub updEndDate_FormatEditValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updEndDate.FormatEditValue
        updEndDate.Properties.DisplayFormat.FormatString = FormatDate
        updEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updEndDate.Properties.EditFormat.FormatString = FormatDate
        updEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updEndDate.Properties.EditMask = FormatDate
    End Sub

    Private Sub updStartDate_FormatEditValue(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updStartDate.FormatEditValue
        updStartDate.Properties.DisplayFormat.FormatString = FormatDate
        updStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updStartDate.Properties.EditFormat.FormatString = FormatDate
        updStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updStartDate.Properties.EditMask = FormatDate
    End Sub

    Private Sub getLookupLocationCode()

        Dim dsListLink As DataSet = New DataSet
        Dim drow As DataRow

        dsListLink = LookupLocationBasic(UserID, -1)

        'create a new blank record
        drow = dsListLink.Tables(0).NewRow
        ' The placeholder row with ID 0 and empty text is inserted at index 0 as the "no location"
        ' choice. The lookup table must have these three columns, or the assignments throw.
        drow("LocationID") = 0
        drow("LocationCode") = ""
        drow("LocationName") = ""
        dsListLink.Tables(0).Rows.InsertAt(drow, 0)


        'assign values to the combo box
        cboLctCode.EditValue = ""
        cboLctCode.Properties.View.Columns.Clear()
        cboLctCode.Properties.DataSource = dsListLink.Tables(0)
        cboLctCode.Properties.DisplayMember = "LocationCode"
        cboLctCode.Properties.ValueMember = "LocationID"
        cboLctCode.Properties.PopulateViewColumns()
        ' This must come after PopulateViewColumns, because Clear removed all columns and the
        ' LocationID column exists only once they are regenerated.
        cboLctCode.Properties.View.Columns("LocationID").Visible = False
    End Sub

    Private Sub getLookupTxnNo()

        Dim dsListLink As DataSet = New DataSet
        Dim drow As DataRow

        ' Depends on the LocationID field, so the transaction list follows the currently selected
        ' location.
        dsListLink = LookupCycleCountTxnNo(UserID, LocationID, -1)

        'create a new blank record
        drow = dsListLink.Tables(0).NewRow
        ' The blank entry uses an empty string as its ProcessID, unlike the numeric 0 used for
        ' locations.
        drow("ProcessID") = ""
        drow("ProcessCode") = ""
        dsListLink.Tables(0).Rows.InsertAt(drow, 0)


        'assign values to the combo box
        cboTxnNo.EditValue = ""
        cboTxnNo.Properties.View.Columns.Clear()
        cboTxnNo.Properties.DataSource = dsListLink.Tables(0)
        cboTxnNo.Properties.DisplayMember = "ProcessCode"
        cboTxnNo.Properties.ValueMember = "ProcessID"


    End Sub

    ''' <summary>
    ''' Both branches make the same call, so an empty where clause behaves exactly like a filled
    ''' one.
    ''' </summary>
    Protected Sub RunReportST002(ByRef m_strMasterwhereclause As String)

        dsCycleCountSummary = Nothing
        dsCycleCountSummary = New DataSet
        If m_strMasterwhereclause.Trim = String.Empty Then
            objReports.GetCycleCountSummary(UserID, LocationID, dsCycleCountSummary, m_strMasterwhereclause, -1)
        Else
            objReports.GetCycleCountSummary(UserID, LocationID, dsCycleCountSummary, m_strMasterwhereclause, -1)

        End If

        ' On a missing or empty result, the method leaves early and the grid keeps its previous
        ' data source.
        If dsCycleCountSummary Is Nothing Then Exit Sub
        If dsCycleCountSummary.Tables.Count = 0 Then Exit Sub

        Dim view As DataView
        Dim manage As New DataViewManager(dsCycleCountSummary)
        ' Only the first table is shown, through a DataView created by the manager.
        view = manage.CreateDataView(dsCycleCountSummary.Tables(0))

        gc.DataSource = view

        ' Formatting runs after binding, so it applies to the columns the grid now holds.
        FormatReportgridViewST002(gv)

        DoGridStandard(gv)

    End Sub

    ''' <summary>
    ''' Turns on header word wrap for every column in the view.
    ''' </summary>
    Public Sub DoGridStandard(ByRef gv As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)

        Dim col As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        For Each col In gv.Columns
            col.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Next

    End Sub


    Public Sub FormatReportgridViewST002(ByRef maingridview As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)

        FormatCurrencyColumns(maingridview, C_MONEY_DATA_FIELD, CurrentUser.UserID, LocationID)

        ' The check skips the format when the result has no CountQty column.
        If Not maingridview.Columns("CountQty") Is Nothing Then
            maingridview.Columns("CountQty").DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
            maingridview.Columns("CountQty").DisplayFormat.FormatString = FORMAT_QTY
        End If

        ' The columns are passed as one comma-separated list.
        FormatAmountColumns(maingridview, "CumulativeCost,Total", CurrentUser.UserID, LocationID)


    End Sub

    Private Sub XtraUserctrlStkTake_Load(sender As System.Object, e As System.EventArgs)

        ApplyDefaultSkin(Me)

        'default value for image combo box

        cbRange.Properties.Items.AddEnum(GetType(Range))
        DateUtil.GetImageComboBoxEditText(cbRange)
        cbRange.EditValue = Range.Last7Days

        objReports = New clsReports
        CloseReportColumnChooser()
        CustomizeFilterDisplay(msReportType)

        ' When access is denied, the SQL build and grid skinning are skipped, although the range
        ' combo and objReports are already set.
        If Not CheckUserAccessRight() Then Exit Sub

        SuppressErrorMessage = False

        GEN_SQL()

        ApplyDefaultSkinGridView(gv, gc, False, False)
        ApplyDefaultSkinGridView(gvDetails, Nothing, False, False)

        NavBarControl.ActiveGroup.Caption = "Available Reports"

        'Reselect group after reloading it to prevent report searching does not work
        GeneratenavBarOption("FUNC11")
        MainForm.SetClickNodeOnName(tvreport, My.Resources.String_FrmMain_tvReport_Node2_nd33_Text)

    End Sub

#End Region

End Class

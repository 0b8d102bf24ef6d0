' Runs the month-end (IV_007) report and manages the filters that feed it. The item picker stores
' the chosen codes in CommonFields, which GEN_SQL turns into item clauses before calling
' RunReportIV007. That method fills m_dsReport with month-end rows and stock-card rows, relates
' them and binds them to gc as a master-detail grid. It then restores the saved layouts and
' formats the columns. The date boxes keep cbRange in step through SetRangeFromText.
Imports Chronos.EStockCard.clsMain
Imports Chronos.EStockCard.basGeneral
Imports eStockCardCustomReport
Imports DevExpress.XtraReports.UI

Partial Public Class XtraUserCtrlMonthEnd
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Load sets this to the same clsReports instance as _udc, so RunReportIV007 can only run after
    ''' Load.
    ''' </summary>
    Dim m_objReports As clsReports
    ''' <summary>
    ''' Compared against report keys to choose the item type, and combined with "_Detail" to form
    ''' the detail grid's layout key.
    ''' </summary>
    Dim m_strReportType As String
    ''' <summary>
    ''' Replaced on every run and holds both result tables plus the MasterDetail relation.
    ''' </summary>
    Dim m_dsReport As DataSet
    Dim m_strItemWhereClause As String

    ''' <summary>
    ''' The lookup is refilled each time the combo gains focus, and only for one report type,
    ''' limited to inventory items.
    ''' </summary>
    Private Sub cboItemCode_Enter(sender As Object, e As EventArgs) Handles cboItemCode.Enter
        If m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162002) Then
            Call ResourceCommon.PopulateItemLookup(f.DBConnection, 1, f.CompanyID, cboItemCode, ItemType.Inventory)
        End If
    End Sub

    Private Sub cmdItemFilter_Click(sender As Object, e As EventArgs) Handles cmdItemFilter.Click
        Dim objRet As SearchItemResult
        ' The search covers all item types unless the report type is one of the keys listed below,
        ' which narrow it to inventory.
        Dim intItemType As ItemType = ItemType.All
        If m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162016) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162030) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162044) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162058) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162072) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162086) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162100) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162114) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162128) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162142) Or _
        m_strReportType = Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162164) Then
            intItemType = ItemType.Inventory
        End If

        objRet = XtraFrmSearchItem.SearchItemResults("", True, intItemType)
        ' A cancelled search changes nothing, so the previous item filter stays.
        If objRet.bStatus = True Then
            If objRet.arrItemCode.Count = 1 Then
                ' The combo keeps no value and shows the chosen code as its NullText. Clearing
                ' EditValue fires cboItemCode_EditValueChanged, which empties CommonFields.
                cboItemCode.EditValue = Nothing
                cboItemCode.Properties.NullText = objRet.arrItemCode(0).ToString
            ElseIf objRet.arrItemCode.Count > 1 Then
                cboItemCode.EditValue = Nothing
                ' With several codes, the first code is shown followed by an added marker string.
                cboItemCode.Properties.NullText = objRet.arrItemCode(0).ToString & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2162178)
            End If
            m_strItemWhereClause = objRet.strWhereClause
            ' This must come after the EditValue resets above, or the change handler would empty
            ' it again. For example, codes A1 and B2 give A1','B2, which GEN_SQL wraps as IN
            ' ('A1','B2').
            CommonFields = String.Join("','", objRet.arrItemCode.Cast(Of Object).Select(Function(c) SafeSqlLiteral(c)))
        End If
    End Sub

    ''' <summary>
    ''' All six date handlers recompute the range key from both boxes and select the matching
    ''' cbRange entry. A key that matches no entry leaves the combo as it is.
    ''' </summary>
    Private Sub updEndDate_EditValueChanged(sender As Object, e As EventArgs) Handles updEndDate.EditValueChanged
        SetRangeFromText(DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(updEndDate.EditValue)))
    End Sub

    Private Sub updEndDate_MouseDown(sender As Object, e As MouseEventArgs) Handles updEndDate.MouseDown
        SetRangeFromText(DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(updEndDate.EditValue)))
    End Sub

    Private Sub updEndDate_KeyDown(sender As Object, e As KeyEventArgs) Handles updEndDate.KeyDown
        SetRangeFromText(DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(updEndDate.EditValue)))
    End Sub

    Private Sub updStartDate_EditValueChanged(sender As Object, e As EventArgs) Handles updStartDate.EditValueChanged
        SetRangeFromText(DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(updEndDate.EditValue)))
    End Sub

    Private Sub updStartDate_MouseDown(sender As Object, e As MouseEventArgs) Handles updStartDate.MouseDown
        SetRangeFromText(DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(updEndDate.EditValue)))
    End Sub

    Private Sub updStartDate_KeyDown(sender As Object, e As KeyEventArgs) Handles updStartDate.KeyDown
        SetRangeFromText(DateUtil.GetDateRange(CDate(updStartDate.EditValue), CDate(updEndDate.EditValue)))
    End Sub

    ''' <summary>
    ''' Display format, edit format and mask are set again each time the value is formatted, so they
    ''' always follow the current g_DateFormat.
    ''' </summary>
    Private Sub updEndDate_FormatEditValue(sender As Object, e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updEndDate.FormatEditValue
        updEndDate.Properties.DisplayFormat.FormatString = g_DateFormat
        updEndDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updEndDate.Properties.EditFormat.FormatString = g_DateFormat
        updEndDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updEndDate.Properties.EditMask = g_DateFormat
    End Sub

    Private Sub updStartDate_FormatEditValue(sender As Object, e As DevExpress.XtraEditors.Controls.ConvertEditValueEventArgs) Handles updStartDate.FormatEditValue
        updStartDate.Properties.DisplayFormat.FormatString = g_DateFormat
        updStartDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updStartDate.Properties.EditFormat.FormatString = g_DateFormat
        updStartDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        updStartDate.Properties.EditMask = g_DateFormat
    End Sub

    ''' <summary>
    ''' The clauses are passed ByRef, so the caller's detail clause comes back with the month
    ''' condition appended.
    ''' </summary>
    Protected Sub RunReportIV007(ByRef m_strMasterwhereclause As String, ByRef m_strDetailwhereclause As String, ByRef m_strReferenceDate As String)
        'now lets run the reports
        m_dsReport = Nothing
        m_dsReport = New DataSet
        Dim vmastercolumninvdetails As DataColumn
        Dim gridview As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
        Dim vChildcolumninvdetails As DataColumn

        ' With no item filter, the detail query is narrowed to the AutoSeq values taken from the
        ' PKey column of the master rows. With a filter, the detail clause already names the
        ' items.
        If m_strMasterwhereclause.Trim = String.Empty Then
            m_objReports.GetMonthEndReport(f.DBConnection, f.CompanyID, m_dsReport, m_strReferenceDate, m_strMasterwhereclause, -1)

            If m_dsReport.Tables("p_GetMonthEndReport").Rows.Count > 0 Then
                m_strDetailwhereclause = "AutoSeq in (" & m_objReports.GetFilterStringByMasterTable(m_dsReport.Tables("p_GetMonthEndReport"), "PKey") & ")"
            End If
            ' " AND " is added only when a condition already exists, so the date condition never
            ' starts with a stray AND.
            If m_strDetailwhereclause.ToString.Trim <> String.Empty Then
                m_strDetailwhereclause = m_strDetailwhereclause & " AND "
            End If

            ' The range runs from the first to the last day of the reference month. For example, a
            ' July reference date gives 1 July to 31 July.
            m_strDetailwhereclause = m_strDetailwhereclause & " (CONVERT(datetime,TransDate,101) BETWEEN '" & m_objReports.GetStartOfMonth(m_strReferenceDate, g_DateFormat).ToString & "' AND '" & m_objReports.GetEndOfMonth(m_strReferenceDate, g_DateFormat).ToString & "')"
            m_objReports.GetStockCard(f.DBConnection, f.CompanyID, m_dsReport, m_strDetailwhereclause, False, True, -1)
        Else
            m_objReports.GetMonthEndReport(f.DBConnection, f.CompanyID, m_dsReport, m_strReferenceDate, m_strMasterwhereclause, -1)
            If m_strDetailwhereclause.ToString.Trim <> String.Empty Then
                m_strDetailwhereclause = m_strDetailwhereclause & " AND "
            End If
            m_strDetailwhereclause = m_strDetailwhereclause & " (CONVERT(datetime,TransDate,101) BETWEEN '" & m_objReports.GetStartOfMonth(m_strReferenceDate, g_DateFormat).ToString & "' AND '" & m_objReports.GetEndOfMonth(m_strReferenceDate, g_DateFormat).ToString & "')"
            m_objReports.GetStockCard(f.DBConnection, f.CompanyID, m_dsReport, m_strDetailwhereclause, False, True, -1)
        End If
        ' If either table is missing, the method stops before building the relation, and the grid
        ' keeps its previous data.
        If m_dsReport Is Nothing Then Exit Sub
        If m_dsReport.Tables("p_GetStockCard") Is Nothing Then Exit Sub
        If m_dsReport.Tables("p_GetMonthEndReport") Is Nothing Then Exit Sub
        vmastercolumninvdetails = m_dsReport.Tables("p_GetMonthEndReport").Columns("PKey")
        vChildcolumninvdetails = m_dsReport.Tables("p_GetStockCard").Columns("Ref1Key")
        ' Relations.Add also creates constraints. It throws if PKey repeats or a Ref1Key has no
        ' matching PKey, and GEN_SQL's catch then shows the message. The name must match the level
        ' node added below.
        m_dsReport.Relations.Add("MasterDetail", vmastercolumninvdetails, vChildcolumninvdetails)
        gc.DataSource = m_dsReport.Tables("p_GetMonthEndReport")
        ' The main view has to be initialized from the new source before the level tree is
        ' changed.
        gc.ForceInitialize()
        gridview = Nothing
        ' The previous run's detail node is removed and its view disposed, so only one
        ' MasterDetail level exists.
        Dim oldNode As DevExpress.XtraGrid.GridLevelNode = gc.LevelTree.Nodes("MasterDetail")
        If oldNode IsNot Nothing Then
            gc.LevelTree.Nodes.Remove(oldNode)
            If oldNode.LevelTemplate IsNot Nothing Then oldNode.LevelTemplate.Dispose()
        End If
        gridview = New DevExpress.XtraGrid.Views.Grid.GridView(gc)
        gridview.HorzScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        gridview.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        gridview.OptionsView.ColumnAutoWidth = False
        gridview.OptionsBehavior.Editable = False 'not editable
        gridview.BestFitColumns()
        gc.LevelTree.Nodes.Add("MasterDetail", gridview)
        ' Detail columns are built from the stock-card table's schema.
        gridview.PopulateColumns(m_dsReport.Tables("p_GetStockCard"))
        ' Only the month number is compared. For example, July of any year gets "BEG BAL" when the
        ' current month is July.
        If (gv.Columns("OPQty") IsNot Nothing) And (Format(CDate(m_strReferenceDate), "MM") = Format(Now, "MM")) Then
            gv.Columns("OPQty").Caption = "BEG BAL"
        Else
            gv.Columns("OPQty").Caption = "OP BAL"
        End If
        DoGridStandard(gv)
        UserLayoutFile.Restore(gv, "IV_007", f.CurrentUser.UserID, f.CompanyID)
        UserLayoutFile.Restore(gv, "IV_007", f.CurrentUser.UserID, f.CompanyID)
        If gridview IsNot Nothing Then
            Common.ApplyDefaultSkinGridView(gridview, Nothing, False, False)
        End If
        FormatReportgridViewIV007(gv, gridview)
    End Sub

    ''' <summary>
    ''' Turns on header word wrap for every column of the banded main view.
    ''' </summary>
    Public Sub DoGridStandard(ByRef gv As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView)
        Dim c As DevExpress.XtraGrid.Views.BandedGrid.BandedGridColumn
        For Each c In gv.Columns
            c.AppearanceHeader.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Next
    End Sub

    ''' <summary>
    ''' The main view's layout is keyed by IV_007, user and company. The detail layout is keyed by
    ''' the report type plus "_Detail".
    ''' </summary>
    Public Sub FormatReportgridViewIV007(ByRef maingridview As DevExpress.XtraGrid.Views.BandedGrid.BandedGridView, ByRef detailgridview As DevExpress.XtraGrid.Views.Grid.GridView)

        'maingridview
        UserLayoutFile.Restore(maingridview, "IV_007", f.CurrentUser.UserID, f.CompanyID)
        If detailgridview IsNot Nothing Then
            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)

            ' Each run creates a new detail view, so these handlers are attached once per view.
            AddHandler detailgridview.DragObjectDrop, AddressOf HandleReportChildDoDragDrop
            AddHandler detailgridview.ColumnWidthChanged, AddressOf HandleReportChildDoColumnWidthChanged

            UserLayoutFile.Restore(detailgridview, m_strReportType & "_Detail", f.CurrentUser.UserID, f.CompanyID)
        End If


        UserLayoutFile.Restore(maingridview, "IV_007", f.CurrentUser.UserID, f.CompanyID)
        If detailgridview IsNot Nothing Then
            Common.ApplyDefaultSkinGridView(detailgridview, Nothing, False, False)
        End If

        ' Every column except the listed text and date fields is formatted as numeric. The format
        ' starts with n and f.AllowDecimal, so a value of 2 gives n2 followed by an added suffix.
        For intctr As Integer = 0 To maingridview.Columns.Count - 1
            If maingridview.Columns(intctr).FieldName <> "FromDate" And maingridview.Columns(intctr).FieldName <> "ToDate" And maingridview.Columns(intctr).FieldName <> "Type" And maingridview.Columns(intctr).FieldName <> "ModifyBy" And maingridview.Columns(intctr).FieldName <> "ModifyDate" And maingridview.Columns(intctr).FieldName <> Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2163342) Then
                maingridview.Columns(intctr).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                maingridview.Columns(intctr).DisplayFormat.FormatString = "n" & f.AllowDecimal & Kkux0F3tDXbOjD6TKT.V1VjBBHE9jponQ1mOW.cV8pjxMN6(2163378)
            End If
        Next

    End Sub

End Class

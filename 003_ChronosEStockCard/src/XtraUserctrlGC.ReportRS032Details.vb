' Loads the supplier payment detail report (RS032 detail) into the control's grid and formats the
' grid for both the summary and detail layouts. RunReportRS032Details clears the shared view gv,
' has a new clsReports fill the m_dsReportData field through GetSuppPaymentDet, and binds the
' first returned table to gc through a DataView. It then builds one grid column per data column
' and passes the view to FormatReportgridViewRS032Details. Both format methods apply the stored
' layout through MainModule.FormattingGridView, then adjust single columns found by field names
' read from the language file: visibility, date, custom and currency display formats, and footer
' or group sums. Each ends with MainModule.FormatLastRowFooterSummary. Columns can only be
' formatted after PopulateColumns has created them.
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports eStockCardCustomReport
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Partial Public Class XtraUserctrlGC
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Report Parameters declarations"
    ''' <summary>
    ''' Holds the rows of the latest run. RunReportRS032Details replaces it on every call, and gc
    ''' reads it through the DataView built from it, so it must stay alive while the grid shows that
    ''' data.
    ''' </summary>
    Dim m_dsReportData As DataSet

#End Region

#Region "Report Format"
    ''' <summary>
    ''' Formats a grid for the RS032 summary layout. The view is changed in place, so the caller's
    ''' grid shows every setting below. Columns are found by field names from the language file. The
    ''' column indexer returns Nothing for a name that is not present, which is why the blocks test
    ''' for Nothing before changing anything.
    ''' </summary>
    Public Sub FormatReportgridViewRS032(ByRef maingridview As GridView)
        Dim strColNames As String
        ' Read once and reused as the leading text of every currency format string below, so all
        ' currency columns and footer totals in this layout share one prefix.
        strColNames = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_001, "")
        ' Applies the stored layout for report type RS032, the current user and TP_Level before
        ' the per-column settings below, so those settings are written last and take effect on top
        ' of it.
        MainModule.FormattingGridView(maingridview, MainModule.M_Enum_RptTyp.RS032, MainModule.M_USR_UserProfile.UserID, MainModule.TP_Level)

        ' Hides a column when the tested field is present in the grid.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_024, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_025, "")), GridColumn).Visible = False
        End If

        ' Date column: FormatType.DateTime is set together with the shared
        ' MainModule.FNumericFormat pattern, and this method uses the same pairing for both date
        ' blocks.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn).DisplayFormat.FormatType = FormatType.DateTime
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn).DisplayFormat.FormatString = MainModule.FNumericFormat
        End If
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_026, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_027, "")), GridColumn).DisplayFormat.FormatType = FormatType.DateTime
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_026, "")), GridColumn).DisplayFormat.FormatString = MainModule.FNumericFormat
        End If
        ' Currency column: the format string is the prefix, then the user's currency symbol, then
        ' ") {0}". When the grid draws a cell, the cell value replaces {0}, so the text is the
        ' prefix, the symbol, a closing parenthesis, a space and then the value.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_008, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_009, "")), GridColumn).DisplayFormat.FormatType = FormatType.Numeric
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_008, "")), GridColumn).DisplayFormat.FormatString = strColNames + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' Same currency format as the block above, applied to another amount column when it
        ' exists.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_010, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_011, "")), GridColumn).DisplayFormat.FormatType = FormatType.Numeric
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_010, "")), GridColumn).DisplayFormat.FormatString = strColNames + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' Same currency format again, for a third amount column.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_012, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_013, "")), GridColumn).DisplayFormat.FormatType = FormatType.Numeric
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_012, "")), GridColumn).DisplayFormat.FormatString = strColNames + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' Same currency format again, for a fourth amount column.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_014, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_018, "")), GridColumn).DisplayFormat.FormatType = FormatType.Numeric
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_014, "")), GridColumn).DisplayFormat.FormatString = strColNames + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If

        ' The footer has to be visible, or the column SummaryItem totals set below are calculated
        ' but never shown.
        maingridview.OptionsView.ShowFooter = True

        ' Footer total: FieldName chooses which data field is summed, SummaryType.Sum adds it over
        ' all rows, and DisplayFormat wraps the result. For example, rows of 100, 250 and 50 give
        ' 400, which is then shown through the prefix, currency symbol and ") {0}" pattern.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_020, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_021, "")), GridColumn).SummaryItem.FieldName = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_022, "")
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_023, "")), GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_024, "")), GridColumn).SummaryItem.DisplayFormat = strColNames + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' A second footer sum built the same way, with the summed field taken from a different
        ' language key than the column it is attached to.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn).SummaryItem.FieldName = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_003, "")
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_004, "")), GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_005, "")), GridColumn).SummaryItem.DisplayFormat = strColNames + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' A third footer sum of the same form, so the footer can carry several currency totals
        ' side by side.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_015, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_016, "")), GridColumn).SummaryItem.FieldName = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_017, "")
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_018, "")), GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_019, "")), GridColumn).SummaryItem.DisplayFormat = strColNames + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        If CType(maingridview.Columns(""), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(""), GridColumn).SummaryItem.FieldName = ""
            CType(maingridview.Columns(""), GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            CType(maingridview.Columns(""), GridColumn).SummaryItem.DisplayFormat = "" + MainModule.M_USR_UserProfile.CurrencySymbol + ""
        End If
        ' Runs last, after every summary item exists, and passes the field name from key 006 with
        ' the user ID and TP_Level so the shared helper can adjust the footer of the finished
        ' layout.
        MainModule.FormatLastRowFooterSummary(maingridview, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_006, ""), MainModule.M_USR_UserProfile.UserID, MainModule.TP_Level)
    End Sub
    'Column Print Out 
    Public Sub RunReportRS032Details(ByRef m_strMasterwhereclause As String)
        ' Drops the columns and group summaries of any earlier run.
        ' FormatReportgridViewRS032Details appends three group sums on each call, so without this
        ' Clear they would pile up on every rerun.
        gv.Columns.Clear()
        gv.GroupSummary.Clear()
        ' A new empty DataSet is used on every run, so tables from the previous query cannot mix
        ' with the new result.
        m_dsReportData = Nothing
        m_dsReportData = New DataSet
        ' A new reports object is created for each run and kept in m_objReports. GetSuppPaymentDet
        ' fills m_dsReportData using the shared connection, TP_Level, the where clause and -1.
        m_objReports = New clsReports
        If m_strMasterwhereclause.Trim() = String.Empty Then
            m_objReports.GetSuppPaymentDet(MainModule.M_DB_Connection, MainModule.TP_Level, _
                                           m_dsReportData, m_strMasterwhereclause, -1)
        Else
            m_objReports.GetSuppPaymentDet(MainModule.M_DB_Connection, MainModule.TP_Level, _
                                           m_dsReportData, m_strMasterwhereclause, -1)
        End If

        ' If nothing came back, the method stops here and the grid stays cleared with no columns.
        ' lblRemark keeps its previous state because the lines that set it are not reached.
        If m_dsReportData Is Nothing Then : Exit Sub : End If
        If m_dsReportData.Tables.Count = 0 Then : Exit Sub : End If
        ' A DataView over the table is what gc binds to, so the view's sorting and filtering sit
        ' between the grid and the raw DataTable.
        Dim dvCommand As DataView
        Dim dvManager As DataViewManager
        ' The manager wraps the whole data set, but only Tables(0) gets a view. Any further tables
        ' returned by the query are loaded but never displayed.
        dvManager = New DataViewManager(m_dsReportData)
        dvCommand = dvManager.CreateDataView(m_dsReportData.Tables(0))
        ' The data source is bound first, and then PopulateColumns creates one grid column for
        ' each column of the table. The format call must come after this, because its column
        ' lookups only find columns that already exist.
        gc.DataSource = dvCommand
        gv.PopulateColumns(m_dsReportData.Tables(0))
        ' Applies the detail layout to the columns that were just generated.
        FormatReportgridViewRS032Details(gv)
        ' The remark label is shown and filled only after data was bound, since the early exits
        ' above skip these lines.
        lblRemark.Visible = True
        lblRemark.Text = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_028, "")
    End Sub
    ''' <summary>
    ''' Formats a grid for the RS032 detail layout. It uses report type RS032DT and follows the same
    ''' pattern as the summary method. It also adds group-row sums, a custom-format column and a
    ''' separate formatting pass for the financial entity field.
    ''' </summary>
    Public Sub FormatReportgridViewRS032Details(ByRef maingridview As GridView)
        ' Applies the stored RS032DT layout for this user and level before the column changes
        ' below, so those changes are written last.
        MainModule.FormattingGridView(maingridview, MainModule.M_Enum_RptTyp.RS032DT, MainModule.M_USR_UserProfile.UserID, MainModule.TP_Level)
        ' Hides a column when the tested field is present.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_029, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_030, "")), GridColumn).Visible = False
        End If
        ' Hides the column for key 031 when it exists. Here the same key is used both for the test
        ' and for the change.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_031, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_031, "")), GridColumn).Visible = False
        End If
        'separate financial entity
        FormatFinancialEntityColumns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_006, ""))
        ' Adds three group-row sums, for the fields from keys 006, 034 and 036. Each display
        ' format is a localized lead text, then FNumericFormatComma, then the text from key 033
        ' and a closing parenthesis. No column is passed, so the sums belong to the group row
        ' rather than to a column footer. Add appends new items, which is why the run method
        ' clears GroupSummary first.
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_006, ""), Nothing, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_032, "") & MainModule.FNumericFormatComma & MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_033, "") + ")")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_034, ""), Nothing, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_035, "") & MainModule.FNumericFormatComma & MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_033, "") + ")")
        maingridview.GroupSummary.Add(DevExpress.Data.SummaryItemType.Sum, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_036, ""), Nothing, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_037, "") & MainModule.FNumericFormatComma & MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_033, "") + ")")
        ' Date column: DateTime type with the shared FNumericFormat pattern, matching the summary
        ' layout.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn).DisplayFormat.FormatType = FormatType.DateTime
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_002, "")), GridColumn).DisplayFormat.FormatString = MainModule.FNumericFormat
        End If
        ' Same date formatting for the second date column, tested and changed under the same key.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_026, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_026, "")), GridColumn).DisplayFormat.FormatType = FormatType.DateTime
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_026, "")), GridColumn).DisplayFormat.FormatString = MainModule.FNumericFormat
        End If
        ' This column uses FormatType.Custom with MainModule.FCustomFormat, so its text comes from
        ' that shared custom format instead of a standard numeric or date pattern.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_038, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_038, "")), GridColumn).DisplayFormat.FormatType = FormatType.Custom
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_038, "")), GridColumn).DisplayFormat.FormatString = MainModule.FCustomFormat
        End If
        If CType(maingridview.Columns(""), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(""), GridColumn).DisplayFormat.FormatType = FormatType.Custom
            CType(maingridview.Columns(""), GridColumn).DisplayFormat.FormatString = MainModule.FCustomFormat
        End If
        ' Currency column in the detail layout. The prefix comes from key 039 instead of the
        ' strColNames text used in the summary layout, then the currency symbol and ") {0}"
        ' follow, with the value placed at {0}.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_008, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_008, "")), GridColumn).DisplayFormat.FormatType = FormatType.Numeric
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_008, "")), GridColumn).DisplayFormat.FormatString = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_039, "") + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' Same currency format for the column from key 040, tested and set under that one key.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_040, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_040, "")), GridColumn).DisplayFormat.FormatType = FormatType.Numeric
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_040, "")), GridColumn).DisplayFormat.FormatString = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_039, "") + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        If CType(maingridview.Columns(""), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(""), GridColumn).DisplayFormat.FormatType = FormatType.Numeric
            CType(maingridview.Columns(""), GridColumn).DisplayFormat.FormatString = "" + MainModule.M_USR_UserProfile.CurrencySymbol + ""
        End If
        ' Turns the footer on, so the column totals configured below are visible.
        maingridview.OptionsView.ShowFooter = True
        ' Footer sum: the summed field comes from key 041 in this layout, and it is displayed with
        ' the key 039 prefix and the currency symbol.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_020, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_021, "")), GridColumn).SummaryItem.FieldName = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_041, "")
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_023, "")), GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_024, "")), GridColumn).SummaryItem.DisplayFormat = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_039, "") + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' Another footer sum for the fields from keys 048 to 052. It follows the same
        ' Sum-and-format pattern, so its total appears in the footer next to the others.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_048, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_049, "")), GridColumn).SummaryItem.FieldName = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_050, "")
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_051, "")), GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_052, "")), GridColumn).SummaryItem.DisplayFormat = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_039, "") + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If


        ' A last footer sum, using the field from key 053 and the same currency display pattern as
        ' the other detail totals.
        If CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_025, "")), GridColumn) IsNot Nothing Then
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_003, "")), GridColumn).SummaryItem.FieldName = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_053, "")
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_004, "")), GridColumn).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
            CType(maingridview.Columns(MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_005, "")), GridColumn).SummaryItem.DisplayFormat = MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_039, "") + MainModule.M_USR_UserProfile.CurrencySymbol + ") {0}"
        End If
        ' Footer post-processing runs after all group and footer sums exist. It gets the key 006
        ' field name, the same field that heads the group sums above, together with the user ID
        ' and TP_Level.
        MainModule.FormatLastRowFooterSummary(maingridview, MultiLanguageString.GetString(MultiLanguageFilePath, MainModule.M_Lang_StrID.GettingMsgBoxStringValue.FRMPSSUPPLIERPAYMENTDETAIL_MESSAGE_006, ""), MainModule.M_USR_UserProfile.UserID, MainModule.TP_Level)
    End Sub
#End Region

End Class

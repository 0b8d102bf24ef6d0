' Names the report screen reads: the program's connection, company, user and number formats under
' the names this screen's pieces give them (one field each in Globals), its grid-layout helpers
' (kept per user and company in UserLayoutFile) and the keys and texts its pieces name.
Partial Public Class XtraUserctrlAlertDetails

    Private ReadOnly Property g_Language As Integer
        Get
            Return Globals.g_CompanyID
        End Get
    End Property

    Private ReadOnly Property g_ClientConn As DBsetting
        Get
            Return Globals.g_DbConnection
        End Get
    End Property

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub SetBandProperty(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

    ''' <summary>Applies the user's saved layout of this report grid (UserLayoutFile), if any.</summary>
    Private Sub SetColumnsPropertyPerUser(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal key As Object, ByVal userID As Object, ByVal company As Object)
        UserLayoutFile.Restore(view, CStr(key), userID, company)
    End Sub

#Region "Names of other pieces"
    ''' <summary>Privilege codes and report groups; each holds its own name.</summary>
    Private NotInheritable Class Code
        Public Const AuditTrail As String = "AuditTrail"
        Public Const AlertSummary As String = "AlertSummary"
        Public Const AlertDetails As String = "AlertDetails"
        Public Const FrequencyOfItemSummary As String = "FrequencyOfItemSummary"
        Public Const FrequencyOfLocationSummary As String = "FrequencyOfLocationSummary"
        Public Const FrequencyOfItemToLocationSummary As String = "FrequencyOfItemToLocationSummary"
        Public Const FrequencyOfLocationToItemSummary As String = "FrequencyOfLocationToItemSummary"
        Public Const FrequencyOfOperationTask As String = "FrequencyOfOperationTask"
    End Class

    ''' <summary>Privilege codes and report groups; each holds its own name.</summary>
    Private NotInheritable Class MainReportID
        Public Const Alert As String = "Alert"
    End Class
#End Region

#Region "Alert detail report"
    ''' <summary>The report type the main window passes for the alert detail tab.</summary>
    Private Const rptAL001 As String = "AlertDetail"
    ''' <summary>Report types the main window hands to the print preview for the shelf-life and reserve grids.</summary>
    Public Const Type_ShelfLife As String = "Type_ShelfLife"
    Public Const Type_ItemRServe As String = "Type_ItemRServe"
    ''' <summary>Dates written into the report's SQL text, quoted.</summary>
    Private Const SQL_DATE_FORMAT As String = "\'yyyy-MM-dd\'"
    ''' <summary>Number format of the cost columns.</summary>
    Private Const gc_OnlyNumeric As String = "n2"
    ''' <summary>The alert event look-up's column (LookupAlertEvent gives the events' descriptions).</summary>
    Private Const gn_AllID As String = "AlertDesc"
    Private Const gc_AllCode As String = "AlertDesc"
    Private Const gc_AllName As String = "AlertDesc"

    Private m_strDetailwhereclause As String = String.Empty
    ''' <summary>Set while the report loads.</summary>
    Private g_bIsLoad As Boolean = True

    ''' <summary>The period names DateUtil.GetDateRange gives.</summary>
    Private ReadOnly PeriodRange_Today As String = My.Resources.String_COM_cbRange_thistoday_Text
    Private ReadOnly PeriodRange_Yesterday As String = My.Resources.String_COM_cbRange_yesterday_Text
    Private ReadOnly PeriodRange_ThisWeek As String = My.Resources.String_COM_cbRange_thisweek_Text
    Private ReadOnly PeriodRange_ThisWeekToDate As String = My.Resources.String_COM_cbRange_ThisWeekToDate_Text
    Private ReadOnly PeriodRange_LastWeek As String = My.Resources.String_COM_cbRange_LastWeek_Text
    Private ReadOnly PeriodRange_Last7Days As String = My.Resources.String_COM_cbRange_Last7Days_Text
    Private ReadOnly PeriodRange_ThisMonth As String = My.Resources.String_COM_cbRange_ThisMonth_Text
    Private ReadOnly PeriodRange_ThisMonthToDate As String = My.Resources.String_COM_cbRange_ThisMonthToDate_Text
    Private ReadOnly PeriodRange_LastMonth As String = My.Resources.String_COM_cbRange_LastMonth_Text
    Private ReadOnly PeriodRange_ThisQuarter As String = My.Resources.String_COM_cbRange_ThisQuarter_Text
    Private ReadOnly PeriodRange_ThisQuarterToDate As String = My.Resources.String_COM_cbRange_ThisQuarterToDate_Text
    Private ReadOnly PeriodRange_LastQuarter As String = My.Resources.String_COM_cbRange_LastQuarter_Text
    Private ReadOnly PeriodRange_ThisYear As String = My.Resources.String_COM_cbRange_ThisYear_Text
    Private ReadOnly PeriodRange_ThisYearToDate As String = My.Resources.String_COM_cbRange_ThisYearToDate_Text
    Private ReadOnly PeriodRange_LastYear As String = My.Resources.String_COM_cbRange_LastYear_Text
    Private ReadOnly PeriodRange_Custom As String = My.Resources.String_COM_cbRange_custom_Text

    ''' <summary>Caption of the report tree's group.</summary>
    Private NotInheritable Class NavbarStatus
        Public Shared ReadOnly Property Status As String
            Get
                Return My.Resources.String_SummaryView
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A date editor changed: the period box follows the dates and the report runs again (not while
    ''' the tab loads; the load runs it once).
    ''' </summary>
    Private Sub ShowReport(ByVal strDateRange As String)
        SetComboRangeType(strDateRange)
        If Not g_bIsLoad Then GEN_SQL()
    End Sub

    ''' <summary>The report may run while the product is registered or its trial has days left.</summary>
    Private Function RequiredLicense() As Boolean
        If Globals.g_LicenseManager Is Nothing Then Return False
        Return Globals.gfieldRegistered OrElse Not Globals.g_LicenseManager.VerifyTrialExpired()
    End Function

    ''' <summary>Shows the filter fields of the alert detail report (period, dates, alert event).</summary>
    Private Sub CustomizeFilterDisplay(ByVal strReportType As String)
        Dim show As DevExpress.XtraLayout.Utils.LayoutVisibility = If(strReportType = rptAL001, DevExpress.XtraLayout.Utils.LayoutVisibility.Always, DevExpress.XtraLayout.Utils.LayoutVisibility.Never)
        lycRange.Visibility = show
        lycStartDate.Visibility = show
        lycEndDate.Visibility = show
        lycAlertEvent.Visibility = show
        lycFind.Visibility = show
    End Sub

    ''' <summary>Hides the grids' column choosers.</summary>
    Private Sub CloseReportColumnChooser()
        If gvInv.CustomizationForm IsNot Nothing Then gvInv.CustomizationForm.Hide()
        If gvShelfLife.CustomizationForm IsNot Nothing Then gvShelfLife.CustomizationForm.Hide()
        If gvItemReserve.CustomizationForm IsNot Nothing Then gvItemReserve.CustomizationForm.Hide()
    End Sub

    ''' <summary>
    ''' A column was moved or resized: each grid's layout is kept for this user under the key its
    ''' format routine reads it back from.
    ''' </summary>
    Private Sub UpdateFilterDisplay(ByVal strReportType As String)
        UserLayoutFile.Save(gvInv, "GridLayouts_AlertInvDetails", g_User.UserID, g_Language)
        UserLayoutFile.Save(gvItemReserve, "GridLayouts_AlertItemReserve", g_User.UserID, g_Language)
        UserLayoutFile.Save(gvShelfLife, "GridLayouts_AlertShelfLife", g_User.UserID, g_Language)
    End Sub
#End Region

End Class

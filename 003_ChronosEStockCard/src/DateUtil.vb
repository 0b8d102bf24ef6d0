' Works out calendar period boundaries (Sunday-to-Saturday weeks, calendar quarters and years) and
' turns a start/end pair back into a localized period label, or a literal range when no period
' matches. The week functions shift a reference date by the offset from GetDatesOfWeek. The
' quarter functions get their months from GetQuarterMonth and pass them through FormatMonthString.
' GetDateRange compares its inputs with each boundary worked out from the current date and takes
' the first match. Several functions read the system clock instead of their RefDate argument, and
' GetImageComboBoxEditText rewrites DevExpress combo item descriptions to resource strings through
' RenameItemText.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class DateUtil

#Region "Date Range"

    ''' <summary>
    ''' Adds the zero-or-negative offset from GetDatesOfWeek, landing on the Sunday on or before
    ''' RefDate; a Wednesday gives -3, three days back. DateAdd keeps RefDate's time of day.
    ''' </summary>
    Public Shared Function GetStartOfThisWeek(ByVal RefDate As DateTime) As Date
        Dim week As Double

        week = GetDatesOfWeek(RefDate)

        Return DateAdd(DateInterval.Day, week, RefDate)

    End Function

    ''' <summary>
    ''' Six days past that Sunday is the Saturday closing the week: a Wednesday gives 6 + -3 = +3.
    ''' </summary>
    Public Shared Function GetEndOfThisWeek(ByVal RefDate As DateTime) As Date
        Dim weekEnd As Double

        weekEnd = GetDatesOfWeek(RefDate)

        Return DateAdd(DateInterval.Day, (6 + weekEnd), RefDate)

    End Function

    ''' <summary>
    ''' -(7 - offset) steps a full week behind this week's Sunday: a Wednesday gives -(7 - -3) =
    ''' -10, the Sunday of the previous week.
    ''' </summary>
    Public Shared Function GetStartOfLastWeek(ByVal RefDate As DateTime) As Date
        Dim week As Double

        week = GetDatesOfWeek(RefDate)

        Return DateAdd(DateInterval.Day, -(7 - week), RefDate)

    End Function

    ''' <summary>
    ''' The expression reduces to offset - 1, the day before this week's Sunday: a Wednesday gives
    ''' -4, the previous Saturday.
    ''' </summary>
    Public Shared Function GetEndOfLastWeek(ByVal RefDate As DateTime) As Date
        Dim weekEnd As Double

        weekEnd = GetDatesOfWeek(RefDate)

        Return DateAdd(DateInterval.Day, -(7 - (6 + weekEnd)), RefDate)

    End Function

    ''' <summary>
    ''' The start month is turned into a padded string and back to an integer, so the Date
    ''' constructor gets the same month; the year comes from RefDate. A May date gives month 4, day
    ''' 1.
    ''' </summary>
    Public Shared Function GetStartOfThisQuarter(ByVal RefDate As DateTime) As Date
        Dim i_int_month As Integer
        Dim i_date_ret As Date
        Dim i_str_month As String

        i_int_month = GetQuarterMonth(RefDate, "Starting")
        i_str_month = FormatMonthString(i_int_month)

        i_date_ret = New Date(RefDate.Year(), CInt(i_str_month), 1)

        Return i_date_ret

    End Function

    ''' <summary>
    ''' Adding 2 to the start month gives the quarter's last month, which is 3, 6, 9 or 12, and
    ''' DaysInMonth supplies its last day: May gives 4 + 2 = 6, so June 30.
    ''' </summary>
    Public Shared Function GetEndOfThisQuarter(ByVal RefDate As DateTime) As Date
        Dim i_int_month, i_int_m As Integer
        Dim i_date_ref As Date
        Dim i_str_month As String

        i_int_m = GetQuarterMonth(RefDate, "Starting")
        i_int_month = i_int_m + 2


        i_str_month = FormatMonthString(i_int_month)

        i_date_ref = New Date(RefDate.Year(), CInt(i_str_month), Date.DaysInMonth(RefDate.Year(), i_int_month))

        Return i_date_ref

    End Function

    Public Shared Function GetStartOfLastQuarter(ByVal RefDate As DateTime) As Date
        Dim i_int_month As Integer
        Dim i_date_ret As Date
        Dim i_str_month As String

        ' The quarter month is the first of the quarter before today's. RefDate supplies only the
        ' year, minus one when that month is 10.
        i_int_month = GetQuarterMonth(Now.Date, "Ending")
        i_str_month = FormatMonthString(i_int_month)

        ' Month 10 comes back only when today falls in January to March, so the previous quarter
        ' lies in the prior year and starts on October 1 of RefDate's year minus one.
        If i_int_month = 10 Then
            i_date_ret = New Date(RefDate.Year() - 1, CInt(i_str_month), 1)
            Return i_date_ret
        Else
            i_date_ret = New Date(RefDate.Year(), CInt(i_str_month), 1)
            Return i_date_ret
        End If

    End Function

    Public Shared Function GetEndOfLastQuarter(ByVal RefDate As DateTime) As Date
        Dim i_int_month, i_int_m As Integer
        Dim i_date_ref As Date
        Dim i_str_month As String

        ' The quarter month is the first of the quarter before today's, not RefDate's. The year
        ' rule matches GetStartOfLastQuarter.
        i_int_m = GetQuarterMonth(Now.Date, "Ending")
        ' The last month is 3, 6, 9 or 12, and these have the same length every year, so using
        ' Now's year for DaysInMonth gives the same day as RefDate's year would. Today in August
        ' gives 4 + 2 = 6, June 30.
        i_int_month = i_int_m + 2
        i_str_month = FormatMonthString(i_int_month)

        If i_int_m = 10 Then
            i_date_ref = New Date(RefDate.Year() - 1, CInt(i_str_month), Date.DaysInMonth(Now.Year() - 1, i_int_month))
            Return i_date_ref
        Else
            i_date_ref = New Date(RefDate.Year(), CInt(i_str_month), Date.DaysInMonth(Now.Year(), i_int_month))
            Return i_date_ref
        End If

    End Function

    ''' <summary>
    ''' Assigning to the ByVal RefDate changes only the local copy. This function and the next three
    ''' build their result from the clock year alone, so the argument does not affect what they
    ''' return.
    ''' </summary>
    Public Shared Function GetStartOfThisYear(ByVal RefDate As DateTime) As Date

        RefDate = New Date(Now.Date.Year(), 1, 1)

        Return RefDate

    End Function

    Public Shared Function GetEndOfThisYear(ByVal RefDate As DateTime) As Date

        RefDate = New Date(Now.Date.Year(), 12, 31)

        Return RefDate

    End Function

    Public Shared Function GetStartOfLastYear(ByVal RefDate As DateTime) As Date

        RefDate = New Date(Now.Date.Year() - 1, 1, 1)

        Return RefDate

    End Function

    Public Shared Function GetEndOfLastYear(ByVal RefDate As DateTime) As Date

        RefDate = New Date(Now.Date.Year() - 1, 12, 31)

        Return RefDate

    End Function

    ''' <summary>
    ''' "Starting" gives the first month of the quarter holding RefDate. "Ending" gives the first
    ''' month of the quarter before it, so January to March wraps round to 10. The keyword is
    ''' trimmed and lower-cased before the comparison, and neither ByRef parameter is assigned.
    ''' </summary>
    Public Shared Function GetQuarterMonth(ByRef RefDate As DateTime, ByRef StrQuarter As String) As Integer
        Dim i_int_month As Integer

        Dim m As Integer = RefDate.Month

        If Trim(StrQuarter).ToLower = "starting" Then

            If m >= 1 And m <= 3 Then
                Return 1
            ElseIf m >= 4 And m <= 6 Then
                Return 4
            ElseIf m >= 7 And m <= 9 Then
                Return 7
            ElseIf m >= 10 And m <= 12 Then
                Return 10
            End If

        ElseIf Trim(StrQuarter).ToLower = "ending" Then

            If m >= 1 And m <= 3 Then
                Return 10
            ElseIf m >= 4 And m <= 6 Then
                Return 1
            ElseIf m >= 7 And m <= 9 Then
                Return 4
            ElseIf m >= 10 And m <= 12 Then
                Return 7
            End If

        End If

        ' Reached only when StrQuarter matches neither keyword, since every month from 1 to 12
        ' returns inside a branch; the result is then 0, the default of i_int_month.
        Return i_int_month

    End Function

    ''' <summary>
    ''' Values 1 to 9 get a leading zero, so 4 becomes "04"; any other value, including 0, 10 to 12
    ''' or a negative, is returned as plain digits.
    ''' </summary>
    Public Shared Function FormatMonthString(ByRef month As Integer) As String
        Dim res As String = String.Empty

        If month >= 1 And month <= 9 Then
            res = "0" & month.ToString
        Else
            res = month.ToString
        End If

        Return res
    End Function

    ''' <summary>
    ''' Gives the number of days, 0 to -6, from RefDate back to the Sunday that starts its week, as
    ''' a Double so it can go straight into DateAdd.
    ''' </summary>
    Public Shared Function GetDatesOfWeek(ByVal RefDate As DateTime) As Double
        Dim week As Double = 0

        Select Case RefDate.DayOfWeek
            Case DayOfWeek.Sunday
                week = 0
            Case DayOfWeek.Monday
                week = -1
            Case DayOfWeek.Tuesday
                week = -2
            Case DayOfWeek.Wednesday
                week = -3
            Case DayOfWeek.Thursday
                week = -4
            Case DayOfWeek.Friday
                week = -5
            Case DayOfWeek.Saturday
                week = -6
        End Select

        Return week

    End Function

    ''' <summary>
    ''' Checks run in a fixed order and the first match wins, which matters where periods overlap:
    ''' on a Sunday a today-to-today range is reported as today rather than this week to date, and
    ''' on a Saturday a full week is reported as this week rather than to date. Equality is exact to
    ''' the tick, so an argument with a time of day matches no period and ends in the literal
    ''' fallback.
    ''' </summary>
    Public Shared Function GetDateRange(ByRef m_StartDate As Date, ByRef m_EndDate As Date) As String
        Dim m_daysofweekRef As Double
        Dim clsRep As New clsReports

        ' Nothing for a Date is the type's default value. Only when both dates hold it is the
        ' result empty; a single unset date goes on through the checks.
        If m_StartDate = Nothing AndAlso m_EndDate = Nothing Then
            Return ""
        End If

        Dim m_daysofweek As Double = GetDatesOfWeek(m_StartDate)
        m_daysofweekRef = GetDatesOfWeek(m_EndDate)

        'check if date range is: today
        If m_StartDate = Now.Date Then
            If m_EndDate = Now.Date Then
                Return My.Resources.String_COM_cbRange_thistoday_Text
            End If
        End If

        'check if date range is : yesterday
        If m_StartDate = Now.Date.AddDays(-1) Then
            If m_EndDate = Now.Date.AddDays(-1) Then
                Return My.Resources.String_COM_cbRange_Yesterday_Text
            End If
        End If

        'check if date range is: This week
        If m_StartDate = GetStartOfThisWeek(Now.Date) Then
            If m_EndDate = GetEndOfThisWeek(Now.Date) Then
                Return My.Resources.String_COM_cbRange_thisweek_Text
            End If
        End If

        'check if date range is: This Week To Date
        If m_StartDate = GetStartOfThisWeek(Now.Date) Then
            If m_EndDate = Now.Date Then
                Return My.Resources.String_COM_cbRange_ThisWeekToDate_Text
            End If
        End If

        'check if date range is: last Week
        If m_StartDate = GetStartOfLastWeek(Now.Date) Then
            If m_EndDate = GetEndOfLastWeek(Now.Date) Then
                Return My.Resources.String_COM_cbRange_LastWeek_Text
            End If
        End If

        'check if date range is: Last 7 Days
        If m_StartDate = Now.Date.AddDays(-6) Then
            If m_EndDate = Now.Date Then
                Return My.Resources.String_COM_cbRange_Last7Days_Text
            End If
        End If

        'check if date range is: This Month
        If m_StartDate = clsRep.GetStartOfMonth(Now.Date.ToString, g_DateFormat) Then
            ' Month boundaries come from clsReports, which is given the current date as text plus
            ' g_DateFormat; the same calls are repeated for the month-to-date and last-month
            ' checks.
            If m_EndDate = clsRep.GetEndOfMonth(Now.Date.ToString, g_DateFormat) Then
                Return My.Resources.String_COM_cbRange_ThisMonth_Text
            End If
        End If

        'check if date range is: This Month To Date
        If m_StartDate = clsRep.GetStartOfMonth(Now.Date.ToString, g_DateFormat) Then
            If m_EndDate = Now.Date Then
                Return My.Resources.String_COM_cbRange_ThisMonthToDate_Text
            End If
        End If

        'check if date range is: Last Month
        If m_StartDate = clsRep.GetStartOfMonth(Now.Date.AddMonths(-1).ToString, g_DateFormat) Then
            If m_EndDate = clsRep.GetEndOfMonth(Now.Date.AddMonths(-1).ToString, g_DateFormat) Then
                Return My.Resources.String_COM_cbRange_LastMonth_Text
            End If
        End If

        'check if date range is: this quarter
        If m_StartDate = GetStartOfThisQuarter(Now.Date) Then
            If m_EndDate = GetEndOfThisQuarter(Now.Date) Then
                Return My.Resources.String_COM_cbRange_ThisQuarter_Text
            End If
        End If

        'check if date range is: this quarter to date
        If m_StartDate = GetStartOfThisQuarter(Now.Date) Then
            If m_EndDate = Now.Date Then
                Return My.Resources.String_COM_cbRange_ThisQuarterToDate_Text
            End If
        End If

        'check if date range is: last quarter
        If m_StartDate = GetStartOfLastQuarter(Now.Date) Then
            If m_EndDate = GetEndOfLastQuarter(Now.Date) Then
                Return My.Resources.String_COM_cbRange_LastQuarter_Text
            End If
        End If

        'check if date range is: this year
        If m_StartDate = GetStartOfThisYear(Now.Date) Then
            If m_EndDate = GetEndOfThisYear(Now.Date) Then
                Return My.Resources.String_COM_cbRange_ThisYear_Text
            End If
        End If

        'check if date range is: this year to date
        If m_StartDate = CDate(Now.Year & "-01-01") Then
            ' Unlike the this-year check above, this year start comes from CDate parsing text made
            ' of the clock year followed by -01-01.
            If m_EndDate = Now.Date Then
                Return My.Resources.String_COM_cbRange_ThisYearToDate_Text
            End If
        End If

        'check if date range is: Last year
        If m_StartDate = GetStartOfLastYear(Now.Date) Then
            If m_EndDate = GetEndOfLastYear(Now.Date) Then
                Return My.Resources.String_COM_cbRange_LastYear_Text
            End If
        End If

        ' No named period matched, so both dates are joined in their default string form, with one
        ' leading and one trailing space.
        Return " " & m_StartDate & " To " & m_EndDate & " "

    End Function

    ''' <summary>
    ''' Each item's Description is replaced in place with its localized text; items that
    ''' RenameItemText does not recognize keep their text.
    ''' </summary>
    Public Shared Sub GetImageComboBoxEditText(ByRef ImageComboBoxEdit As ImageComboBoxEdit)
        Dim item As ImageComboBoxItem

        For Each item In ImageComboBoxEdit.Properties.Items

            item.Description = RenameItemText(item.Description)

        Next
    End Sub

    ''' <summary>
    ''' Maps the English labels used as combo descriptions to resource strings. There is no case for
    ''' today or yesterday, although GetDateRange can return those resources.
    ''' </summary>
    Public Shared Function RenameItemText(ByRef value As String) As String

        'Change the value of each text for purposes of multi language Support
        Select Case value
            Case "This Week"
                Return My.Resources.String_COM_cbRange_thisweek_Text

            Case "This Week To Date"
                Return My.Resources.String_COM_cbRange_ThisWeekToDate_Text

            Case "Last Week"
                Return My.Resources.String_COM_cbRange_LastWeek_Text

            Case "Last 7 Days"
                Return My.Resources.String_COM_cbRange_Last7Days_Text

            Case "This Month"
                Return My.Resources.String_COM_cbRange_ThisMonth_Text

            Case "This Month To Date"
                Return My.Resources.String_COM_cbRange_ThisMonthToDate_Text

            Case "Last Month"
                Return My.Resources.String_COM_cbRange_LastMonth_Text

            Case "This Quarter"
                Return My.Resources.String_COM_cbRange_ThisQuarter_Text

            Case "This Quarter To Date"
                Return My.Resources.String_COM_cbRange_ThisQuarterToDate_Text

            Case "Last Quarter"
                Return My.Resources.String_COM_cbRange_LastQuarter_Text

            Case "This Year"
                Return My.Resources.String_COM_cbRange_ThisYear_Text

            Case "This Year To date"
                Return My.Resources.String_COM_cbRange_ThisYearToDate_Text

            Case "Last Year"
                Return My.Resources.String_COM_cbRange_LastYear_Text

            Case "Custom Range"
                Return My.Resources.String_COM_cbRange_CustomRange_Text

            Case "All Dates"
                Return My.Resources.String_COM_cbDateFilter_AllDates_Text

        End Select

        ' Unmatched text is returned unchanged rather than blanked, so descriptions outside this
        ' list survive the rename loop.
        Return value

    End Function

#End Region

End Class

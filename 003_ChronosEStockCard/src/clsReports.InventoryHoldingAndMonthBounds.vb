' Builds and runs a stock holding query for one company, and gives month start and end dates for a
' date string. GetInventoryHolding groups tblstock rows by stock code and description and adds six
' subquery columns summing taxableValue from tblcurrency at the month-end dates of the six months
' before the reference date. It reuses the class-level adapter and string builder on each call,
' creating both fresh first. It opens the connection before filling and closes it afterwards.
' GetStartOfMonth and GetEndOfMonth turn a date string into the first or last day of its month,
' and return today when the string is blank.
Imports System.Text
Imports DevExpress
Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI

Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common


Partial Public Class clsReports

#Region "Global Variables Declaration"
    ''' <summary>
    ''' Shared by calls in this class; GetInventoryHolding replaces it with a new adapter each time
    ''' and disposes it on both success and failure.
    ''' </summary>
    Dim DBAdapter As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Holds the SQL text while it is built, and is set to Nothing once the query has run or
    ''' failed.
    ''' </summary>
    Dim strSelectClause As StringBuilder
#End Region

#Region "declaration reports"



    ''' <summary>
    ''' Adds the query rows to the "Table1" table of the DataSet passed in, and returns that same
    ''' DataSet; intRowLimit of -1 means no row limit.
    ''' </summary>
    Public Function GetInventoryHolding(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                        ByVal ds As DataSet, _
                                        ByVal ReferenceDate As String, _
                                        ByVal strUnitCurrencyField As String, _
                                        ByVal strUnitCostField As String, _
                                        Optional ByVal strWhrereClause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim StrTop As String = ""

        ' For example, intRowLimit 50 gives "SELECT TOP 50 tblstock.stockcode, ...".
        If intRowLimit <> -1 Then StrTop = "TOP " & intRowLimit

        Try
            ' A reference date that does not parse returns the DataSet untouched, without opening
            ' a connection.
            If Not IsDate(ReferenceDate) Then Return ds

            Dim strDateRange As String = ""

            DBAdapter = New SqlClient.SqlDataAdapter

            strSelectClause = New StringBuilder

            strSelectClause.Append("SELECT " & StrTop & " tblstock.stockcode, Description, sum(holdingqty) as holdingqty,")
            ' Zero quantity with zero value gives 0, and zero quantity with a nonzero value gives
            ' the summed value as decimal(20,2); every other row takes the SalesPriceList
            ' expression.
            strSelectClause.Append(" CASE WHEN Sum(holdingqty)=0 and sum(holdingvalue)=0 then 0")
            strSelectClause.Append(" WHEN Sum(holdingqty)=0 and sum(holdingvalue)<>0 then convert(decimal(20,2),sum(holdingvalue)) Else ")
            strSelectClause.Append(SalesPriceList & " END as " & strUnitCostField & ",")

            ' Takes the last day of the month six months back, e.g. a reference date of 2024-03-15
            ' gives 2023-09-15 and a range of "2023-9-30".
            strDateRange = CDate(ReferenceDate).AddMonths(-6).Year & "-" & CDate(ReferenceDate).AddMonths(-6).Month & "-" & DateTime.DaysInMonth(CDate(ReferenceDate).AddMonths(-6).Year, CDate(ReferenceDate).AddMonths(-6).Month)

            strSelectClause.Append("(select sum(taxableValue)")
            strSelectClause.Append(" from tblcurrency c where tblstock.unitcurrency = c.currencyid")
            ' Matches tblcurrency rows on currency, stock code and company at that exact validity
            ' date, and names the column with a yyyyMM suffix, e.g. strUnitCostField_202309.
            strSelectClause.Append(" and tblstock.stockcode = c.stockcode and tblstock.companyid = c.companyid and c.validity = '" & Format(CDate(strDateRange), CONST_DATE_SUBMISSIONSHOUTFORMAT_MYSQL) & "') as " & strUnitCostField & "_" & Format(CDate(ReferenceDate).AddMonths(-6), "yyyyMM") & ",")

            strDateRange = CDate(ReferenceDate).AddMonths(-5).Year & "-" & CDate(ReferenceDate).AddMonths(-5).Month & "-" & DateTime.DaysInMonth(CDate(ReferenceDate).AddMonths(-5).Year, CDate(ReferenceDate).AddMonths(-5).Month)

            strSelectClause.Append("(select sum(taxableValue)")
            strSelectClause.Append(" from tblcurrency c where tblstock.unitcurrency = c.currencyid")
            strSelectClause.Append(" and tblstock.stockcode = c.stockcode and tblstock.companyid = c.companyid and c.validity = '" & Format(CDate(strDateRange), CONST_DATE_SUBMISSIONSHOUTFORMAT_MYSQL) & "') as " & strUnitCostField & "_" & Format(CDate(ReferenceDate).AddMonths(-5), "yyyyMM") & ",")

            strDateRange = CDate(ReferenceDate).AddMonths(-4).Year & "-" & CDate(ReferenceDate).AddMonths(-4).Month & "-" & DateTime.DaysInMonth(CDate(ReferenceDate).AddMonths(-4).Year, CDate(ReferenceDate).AddMonths(-4).Month)

            strSelectClause.Append("(select sum(taxableValue)")
            strSelectClause.Append(" from tblcurrency c where tblstock.unitcurrency = c.currencyid")
            strSelectClause.Append(" and tblstock.stockcode = c.stockcode and tblstock.companyid = c.companyid and c.validity = '" & Format(CDate(strDateRange), CONST_DATE_SUBMISSIONSHOUTFORMAT_MYSQL) & "') as " & strUnitCostField & "_" & Format(CDate(ReferenceDate).AddMonths(-4), "yyyyMM") & ",")

            strDateRange = CDate(ReferenceDate).AddMonths(-3).Year & "-" & CDate(ReferenceDate).AddMonths(-3).Month & "-" & DateTime.DaysInMonth(CDate(ReferenceDate).AddMonths(-3).Year, CDate(ReferenceDate).AddMonths(-3).Month)

            strSelectClause.Append("(select sum(taxableValue)")
            strSelectClause.Append(" from tblcurrency c where tblstock.unitcurrency = c.currencyid")
            strSelectClause.Append(" and tblstock.stockcode = c.stockcode and tblstock.companyid = c.companyid and c.validity = '" & Format(CDate(strDateRange), CONST_DATE_SUBMISSIONSHOUTFORMAT_MYSQL) & "') as " & strUnitCostField & "_" & Format(CDate(ReferenceDate).AddMonths(-3), "yyyyMM") & ",")

            strDateRange = CDate(ReferenceDate).AddMonths(-2).Year & "-" & CDate(ReferenceDate).AddMonths(-2).Month & "-" & DateTime.DaysInMonth(CDate(ReferenceDate).AddMonths(-2).Year, CDate(ReferenceDate).AddMonths(-2).Month)

            strSelectClause.Append("(select sum(taxableValue)")
            strSelectClause.Append(" from tblcurrency c where tblstock.unitcurrency = c.currencyid")
            strSelectClause.Append(" and tblstock.stockcode = c.stockcode and tblstock.companyid = c.companyid and c.validity = '" & Format(CDate(strDateRange), CONST_DATE_SUBMISSIONSHOUTFORMAT_MYSQL) & "') as " & strUnitCostField & "_" & Format(CDate(ReferenceDate).AddMonths(-2), "yyyyMM") & ",")

            ' Each of the six blocks repeats this pattern with a smaller offset, so the columns
            ' run oldest to newest; from 2024-03-31 this one gives 2024-02-29 and the suffix
            ' 202402.
            strDateRange = CDate(ReferenceDate).AddMonths(-1).Year & "-" & CDate(ReferenceDate).AddMonths(-1).Month & "-" & DateTime.DaysInMonth(CDate(ReferenceDate).AddMonths(-1).Year, CDate(ReferenceDate).AddMonths(-1).Month)

            strSelectClause.Append("(select sum(taxableValue)")
            strSelectClause.Append(" from tblcurrency c where tblstock.unitcurrency = c.currencyid")
            strSelectClause.Append(" and tblstock.stockcode = c.stockcode and tblstock.companyid = c.companyid and c.validity = '" & Format(CDate(strDateRange), CONST_DATE_SUBMISSIONSHOUTFORMAT_MYSQL) & "') as " & strUnitCostField & "_" & Format(CDate(ReferenceDate).AddMonths(-1), "yyyyMM") & ",")
            ' The summed holding value appears twice, once as holdingvalue and once as "total"
            ' followed by the unit cost field name.
            strSelectClause.Append("sum(holdingvalue) as holdingvalue, sum(holdingvalue) as total" & strUnitCostField & ", ")
            strSelectClause.Append("avg(standardcost) as averagestandardcost, avg(unitcost) as averageunitcost ")
            ' The company id is joined into the text as a number, so the caller's filter is the
            ' only other condition.
            strSelectClause.Append(" from tblstock where tblstock.companyid = " & company_id)
            ' The extra filter is prefixed with " and ", so it must be a bare condition with no
            ' leading AND or WHERE.
            If strWhrereClause.ToString <> String.Empty Then strSelectClause.Append(" and " & strWhrereClause)
            strSelectClause.Append(" group by tblstock.stockcode, description order by tblstock.stockcode")

            ' The connection must be open before Fill, and it is closed right after the adapter is
            ' disposed.
            dbconn.OpenDB()
            DBAdapter.SelectCommand = New SqlClient.SqlCommand
            DBAdapter.SelectCommand.Connection = dbconn.DBConnection
            DBAdapter.SelectCommand.CommandText = strSelectClause.ToString
            DBAdapter.SelectCommand.CommandTimeout = CommandTimeout
            ' If "Table1" already exists in the DataSet, Fill adds these rows to it rather than
            ' replacing it.
            DBAdapter.Fill(ds, "Table1")
            DBAdapter.Dispose()
            dbconn.CloseDB()
            strSelectClause = Nothing

        Catch ex As System.Exception
            ' Sets the ev flag and shows the message, then falls through to return the DataSet
            ' with whatever rows were filled before the failure.
            ev = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Hand)
            DBAdapter.Dispose()
            dbconn.CloseDB()
            strSelectClause = Nothing
        End Try
        Return ds
    End Function


#End Region

    ''' <summary>
    ''' For example, "2024-02-17" gives 2024-02-01 at midnight; only the year and month of the
    ''' parsed date are used.
    ''' </summary>
    Public Function GetStartOfMonth(ByVal RefDate As String, ByVal dateformat As String) As DateTime
        If RefDate.ToString.Trim <> String.Empty Then
            Dim dt As Date
            Dim strMonth As String
            dt = CDate(RefDate)
            strMonth = DateUtil.FormatMonthString(dt.Month)
            dt = CDate(RefDate)
            Dim refdate1 As New DateTime(dt.Year, CDate(RefDate).Month, 1)
            Return refdate1
        Else
            ' A blank string gives today formatted with dateformat and parsed back, not the first
            ' of the month.
            Return CDate(Format(Today, dateformat))
        End If
    End Function

    ''' <summary>
    ''' For example, "2024-02-17" gives 2024-02-29 and "2023-02-10" gives 2023-02-28, since
    ''' DaysInMonth handles leap years.
    ''' </summary>
    Public Function GetEndOfMonth(ByVal RefDate As String, ByVal dateformat As String) As DateTime
        If RefDate.ToString.Trim <> String.Empty Then
            Dim dt As Date
            Dim strMonth As String
            dt = CDate(RefDate)
            strMonth = DateUtil.FormatMonthString(dt.Month)
            Dim refdate1 As New DateTime(CDate(RefDate).Year, CDate(RefDate).Month, DateTime.DaysInMonth(CDate(RefDate).Year, CDate(RefDate).Month))
            Return refdate1
        Else
            ' A blank string gives today formatted with dateformat and parsed back, not the last
            ' day of the month.
            Return CDate(Format(Today, dateformat))
        End If
    End Function


End Class

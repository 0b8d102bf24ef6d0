' Manages currency conversion rates in tbCurrencyConvert. It lists the rates for display, checks
' whether a new rate period overlaps an existing one or is already in use, looks up a rate's ID,
' and writes queued changes. Callers queue rows with AddRow, AddUpdateRow and AddRemoveRow, then
' call Save. Save sends the deletes, then the updates, then the inserts as three batches on one
' connection, and clears each list only after its own batch succeeds. The query methods open the
' database through the shared DBsetting and close it again before they return.
Option Explicit On

Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Text
Imports Chronos.EStockCard.Common

Public Class clsCurrency

#Region "Variables and Properties"

    ''' <summary>
    ''' Shared connection settings supplied by the caller; every query and Save run on its
    ''' DBConnection.
    ''' </summary>
    Private oDBSetting As DBsetting

    ''' <summary>
    ''' One rate row of tbCurrencyConvert, from one currency to another for a company over a date
    ''' range. It is the unit that is queued for insert, update or delete.
    ''' </summary>
    Public Structure CurencyConvertTable

        Public strFromCurrency As String
        Public strToCurrency As String
        Public intCurrencyConvertID As Integer
        Public dblConvertRatio As Double
        Public dtFromDate As Date
        Public dtToDate As Date
        Public intCompanyID As Integer

    End Structure

    ''' <summary>
    ''' Rows to insert on the next Save. Each one may also produce a reciprocal row.
    ''' </summary>
    Private NewList As ArrayList
    ''' <summary>
    ''' Rows whose ratio and dates Save rewrites. The row is matched by ID and currency pair.
    ''' </summary>
    Private UpdateList As ArrayList
    ''' <summary>
    ''' Rows that Save deletes. Only intCurrencyConvertID is read from them.
    ''' </summary>
    Private RemoveList As ArrayList

#End Region

#Region "Constructor"

    ''' <summary>
    ''' Keeps the caller's DBsetting and starts with three empty queues. Nothing reaches the
    ''' database until Save runs.
    ''' </summary>
    Public Sub New(ByRef dbSetting As DBsetting)
        Me.oDBSetting = dbSetting
        NewList = New ArrayList
        UpdateList = New ArrayList
        RemoveList = New ArrayList
    End Sub
    Public Sub AddRow(ByVal AddRow As CurencyConvertTable)
        Me.NewList.Add(AddRow)
    End Sub
    Public Sub AddUpdateRow(ByVal AddUpdateRow As CurencyConvertTable)
        Me.UpdateList.Add(AddUpdateRow)
    End Sub

    Public Sub AddRemoveRow(ByVal RemoveRow As CurencyConvertTable)
        Me.RemoveList.Add(RemoveRow)
    End Sub

#End Region

#Region "Public Functions"

    ''' <summary>
    ''' Shared, so the rate grid can be filled without an instance. The rows are sorted by source
    ''' currency, and the ratio is rounded to four decimals for display only. The result sits in the
    ''' DataSet table "CurrencyConvert", with the display column names the grid binds to.
    ''' </summary>
    Public Shared Function LookupCurrencyConvertScheme(ByRef dbSet As DBsetting) As DataSet

        dbSet.OpenDB()

        Dim ds As New DataSet
        Dim sqlDa As New SqlDataAdapter

        sqlDa.SelectCommand = New SqlCommand
        sqlDa.SelectCommand.Connection = dbSet.DBConnection
        sqlDa.SelectCommand.CommandType = CommandType.Text
        sqlDa.SelectCommand.CommandText = "select intCurrencyConvertID as [ID],strFromCurrency as [From Currency],strToCurrency as [To Currency], " & _
                    "CONVERT(Char(12), dtFromDate, " & CmsDateFormat & ") as [From Date] , " & _
                    "CONVERT(Char(12), dtToDate, " & CmsDateFormat & ") as [To Date], " & _
                    "round(dblConvertRatio,4) as [Ratio] " & _
                    "from tbCurrencyConvert order by strFromCurrency"

        sqlDa.Fill(ds, "CurrencyConvert")
        sqlDa.Dispose()
        dbSet.CloseDB()

        Return ds

    End Function

    ''' <summary>
    ''' Returns True when a rate for the same currency pair and company already covers part of the
    ''' given period. On a SqlException it shows the message and returns False. Ranges that only
    ''' touch do not count: a stored 1 to 10 Jan against a new 10 to 20 Jan fails all three tests
    ''' (10 &gt; 10 is false, 10 &gt;= 20 is false, 1 &gt;= 10 is false), so the new range is
    ''' allowed.
    ''' </summary>
    Public Function IsCurrencyDefined(ByVal FromCurrency As String, ByVal ToCurr As String, _
                                      ByVal CompanyID As Integer, _
                                      ByVal FromDate As DateTime, _
                                      ByVal ToDate As DateTime) As Boolean
        Dim boolIsCurrencyDefined As Boolean = False
        Dim sqlComm As SqlCommand
        Try


            oDBSetting.OpenDB()

            sqlComm = New SqlCommand

            sqlComm.Connection = oDBSetting.DBConnection

            sqlComm.Parameters.Add("@strFromCurrency", SqlDbType.NVarChar).Value = FromCurrency
            sqlComm.Parameters.Add("@strToCurrency", SqlDbType.NVarChar).Value = ToCurr
            sqlComm.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = CompanyID
            sqlComm.Parameters.Add("@dtFromDate", SqlDbType.DateTime).Value = FromDate
            sqlComm.Parameters.Add("@dtToDate", SqlDbType.DateTime).Value = ToDate

            ' A stored range matches when it holds the new start (from <= start < to), the new
            ' end (from < end <= to), or lies wholly inside the new range, e.g. a stored 1 to 10
            ' Jan matches a new 5 to 20 Jan because 5 Jan falls inside.
            sqlComm.CommandText = "select count(*) from tbCurrencyConvert where strFromCurrency=@strFromCurrency " & _
            " and strToCurrency=@strToCurrency and intCompanyID=@intCompanyID and ((dtToDate > @dtFromDate  and dtFromDate <= @dtFromDate) or   (dtToDate >= @dtToDate  and dtFromDate < @dtToDate) or (dtFromDate >= @dtFromDate and dtToDate <= @dtToDate))"

            ' Returning inside the Try still runs the Finally block, so the connection is closed
            ' on this early exit as well.
            If CInt(sqlComm.ExecuteScalar) > 0 Then
                boolIsCurrencyDefined = True
                Return boolIsCurrencyDefined
            End If

        Catch ex As SqlException

            MsgBox(ex.Message)

        Finally
            oDBSetting.CloseDB()
        End Try
        Return boolIsCurrencyDefined
    End Function

    ''' <summary>
    ''' Reports whether a rate period is already relied on elsewhere. It checks document numbering,
    ''' payments, customers and receipts in that order, and stops at the first table with an
    ''' overlapping row.
    ''' </summary>
    Public Function IsCurrencyInUsed(ByVal Currency As String, ByVal ToCurr As String, _
                                     ByVal CompanyID As Integer, _
                                     ByVal FromDate As DateTime, _
                                     ByVal ToDate As DateTime) As Boolean
        Dim boolIsCurrencyInUsed As Boolean = False
        Dim sqlComm As SqlCommand
        Try
            ' Only rates into the report currency are guarded. Both sides are trimmed and
            ' upper-cased, so " usd" and "USD" count as equal. Any other target returns False
            ' without a query, although Finally still calls CloseDB.
            If REPORT_CURRENCY.ToUpper.Trim <> ToCurr.ToUpper.Trim Then
                Return False
            End If
            oDBSetting.OpenDB()

            sqlComm = New SqlCommand

            sqlComm.Connection = oDBSetting.DBConnection

            sqlComm.Parameters.Add("@strCurrency", SqlDbType.NVarChar).Value = Currency
            sqlComm.Parameters.Add("@intCompanyID", SqlDbType.Int).Value = CompanyID
            sqlComm.Parameters.Add("@dtFromDate", SqlDbType.DateTime).Value = FromDate
            sqlComm.Parameters.Add("@dtToDate", SqlDbType.DateTime).Value = ToDate

            ' This first check filters only by company and period. The currency parameter is bound
            ' but not used in this statement.
            sqlComm.CommandText = "Select count(*) from tbDocNumbering where intCompanyID=@intCompanyID And ((dtToDate > @dtFromDate  And dtFromDate <= @dtFromDate) Or   (dtToDate >= @dtToDate  And dtFromDate < @dtToDate))"

            If CInt(sqlComm.ExecuteScalar) > 0 Then
                boolIsCurrencyInUsed = True
                Return boolIsCurrencyInUsed
            End If


            ' The same command object is reused for each check. Its parameters stay bound, and
            ' only the SQL text changes between queries.
            sqlComm.CommandText = "Select count(*) from tbPayment Where (strCurrency =@strCurrency) AND intCompanyID=@intCompanyID And ((dtToDate > @dtFromDate  And dtFromDate <= @dtFromDate) Or (dtToDate >= @dtToDate  And dtFromDate < @dtToDate))"
            If CInt(sqlComm.ExecuteScalar) > 0 Then
                boolIsCurrencyInUsed = True
                Return boolIsCurrencyInUsed
            End If

            sqlComm.CommandText = "Select count(*) from tbCustomer Where (strCurrency =@strCurrency) AND intCompanyID=@intCompanyID And ((dtToDate > @dtFromDate  And dtFromDate <= @dtFromDate) Or (dtToDate >= @dtToDate  And dtFromDate < @dtToDate))"

            If CInt(sqlComm.ExecuteScalar) > 0 Then
                boolIsCurrencyInUsed = True
                Return boolIsCurrencyInUsed
            End If

            sqlComm.CommandText = "Select count(*) from tbReceipt Where (strCurrency =@strCurrency ) AND intCompanyID=@intCompanyID And ((dtToDate > @dtFromDate  And dtFromDate <= @dtFromDate) Or (dtToDate >= @dtToDate  And dtFromDate < @dtToDate))"
            If CInt(sqlComm.ExecuteScalar) > 0 Then
                boolIsCurrencyInUsed = True
                Return boolIsCurrencyInUsed
            End If


        Catch ex As SqlException

            MsgBox(ex.Message)
            ' A failed lookup counts as "in use", so a caller that checks this before changing a
            ' rate leaves the rate alone when the database cannot answer.
            boolIsCurrencyInUsed = True

        Finally

            oDBSetting.CloseDB()
        End Try
        Return boolIsCurrencyInUsed
    End Function

    ''' <summary>
    ''' Writes the queued changes and returns a stage code. "0" means the delete batch reported -1,
    ''' "1" the update batch and "2" the insert batch; "3" means all stages finished. A stage that
    ''' stops leaves its own list and all later lists queued. Any exception closes the connection
    ''' and is rethrown.
    ''' </summary>
    Public Function Save() As String

        oDBSetting.OpenDB()

        Dim sb As New StringBuilder
        Dim result As Integer

        Dim sqlDa As New SqlDataAdapter
        Try

        sqlDa.InsertCommand = New SqlCommand
        sqlDa.InsertCommand.Connection = oDBSetting.DBConnection
        sqlDa.InsertCommand.CommandType = CommandType.Text
        ' Sets the session date format to dmy for the batches that follow. Every normal exit sets
        ' it back to mdy before closing.
        sqlDa.InsertCommand.CommandText = ("SET DATEFORMAT dmy;")
        sqlDa.InsertCommand.ExecuteNonQuery()

#Region "Remove Currency"

        If RemoveList.Count > 0 Then

            ' All deletes are joined into one batch of semicolon-separated statements and sent in
            ' a single round trip.
            For Each row As CurencyConvertTable In RemoveList
                sb.Append("DELETE FROM tbCurrencyConvert WHERE intCurrencyConvertID = ")
                sb.Append(row.intCurrencyConvertID)
                sb.Append(";")
            Next

            sqlDa.InsertCommand.CommandText = sb.ToString
            result = sqlDa.InsertCommand.ExecuteNonQuery()

            If result = -1 Then
                sqlDa.InsertCommand.CommandText = ("SET DATEFORMAT mdy;")
                sqlDa.InsertCommand.ExecuteNonQuery()
                sqlDa.Dispose()
                oDBSetting.CloseDB()
                Return "0"
            End If

            ' Cleared only after the batch runs, so a stop at this stage keeps the rows for
            ' another Save.
            RemoveList.Clear()

        End If

#End Region

        ' A fresh builder makes sure the delete text is not sent again with the updates.
        sb = Nothing
        sb = New StringBuilder

#Region " Update currency"

        If UpdateList.Count > 0 Then

            For Each row As CurencyConvertTable In UpdateList
                sb.Append("UPDATE tbCurrencyConvert SET dblConvertRatio =")
                ' The invariant culture always writes a '.' decimal separator. A ratio of 1.5 then
                ' stays "1.5" in the SQL even where the local culture would write "1,5".
                sb.Append(row.dblConvertRatio.ToString(CultureInfo.InvariantCulture))
                sb.Append(",dtFromDate = '")
                sb.Append(Format(row.dtFromDate, CmsDateFormat))
                sb.Append("',dtToDate = '")
                sb.Append(Format(row.dtToDate, CmsDateFormat))
                sb.Append("' WHERE intCurrencyConvertID = ")
                sb.Append(row.intCurrencyConvertID)
                ' The currency pair is part of the match, so a row whose ID matches but whose
                ' stored pair differs is left unchanged.
                sb.Append(" AND strFromCurrency = '" & SafeSQL(row.strFromCurrency) & "' AND strToCurrency = '" & SafeSQL(row.strToCurrency) & "'; ")
            Next

            sqlDa.InsertCommand.CommandText = sb.ToString
            result = sqlDa.InsertCommand.ExecuteNonQuery()

            If result = -1 Then
                sqlDa.InsertCommand.CommandText = ("SET DATEFORMAT mdy;")
                sqlDa.InsertCommand.ExecuteNonQuery()
                sqlDa.Dispose()
                oDBSetting.CloseDB()
                Return "1"
            End If

            UpdateList.Clear()

        End If

#End Region

        sb = Nothing
        sb = New StringBuilder

#Region "Add New Currency"

        If NewList.Count > 0 Then

            ' Each new rate is written as given. A reverse rate is added as well when the company
            ' has no row for the opposite pair.
            For Each row As CurencyConvertTable In NewList

                sb.Append("INSERT INTO tbCurrencyConvert (dblConvertRatio, dtFromDate, dtToDate, intCompanyID, strFromCurrency, strToCurrency) VALUES ")
                sb.Append("(")
                sb.Append(row.dblConvertRatio.ToString(CultureInfo.InvariantCulture))
                sb.Append(",'")
                sb.Append(Format(row.dtFromDate, CmsDateFormat))
                sb.Append("','")
                sb.Append(Format(row.dtToDate, CmsDateFormat))
                sb.Append("',")
                sb.Append(row.intCompanyID)
                sb.Append(",'")
                sb.Append(SafeSQL(row.strFromCurrency))
                sb.Append("','")
                sb.Append(SafeSQL(row.strToCurrency))
                sb.Append("');")

                Using sqlCmdCheck As New SqlCommand
                    sqlCmdCheck.Connection = oDBSetting.DBConnection
                    sqlCmdCheck.CommandTimeout = 3600
                    ' This checks only rows already saved, with any dates, not rows queued earlier
                    ' in this same loop.
                    sqlCmdCheck.CommandText = "select count(*) from tbCurrencyConvert where strFromCurrency='" & SafeSQL(row.strToCurrency) & "' and strToCurrency='" & SafeSQL(row.strFromCurrency) & "' and intCompanyID='" & row.intCompanyID & "'"
                    If GetInteger(sqlCmdCheck.ExecuteScalar) = 0 Then
                        sb.Append("INSERT INTO tbCurrencyConvert (dblConvertRatio, dtFromDate, dtToDate, intCompanyID, strFromCurrency, strToCurrency) VALUES ")
                        sb.Append("(")
                        ' The reverse ratio is the reciprocal. For example, USD to EUR at 0.8 adds
                        ' EUR to USD at 1 / 0.8 = 1.25, with the same dates and company.
                        sb.Append(Convert.ToString(GetDouble(1 / row.dblConvertRatio), CultureInfo.InvariantCulture))
                        sb.Append(",'")
                        sb.Append(Format(row.dtFromDate, CmsDateFormat))
                        sb.Append("','")
                        sb.Append(Format(row.dtToDate, CmsDateFormat))
                        sb.Append("',")
                        sb.Append(row.intCompanyID)
                        sb.Append(",'")
                        sb.Append(SafeSQL(row.strToCurrency))
                        sb.Append("','")
                        sb.Append(SafeSQL(row.strFromCurrency))
                        sb.Append("');")
                    End If
                End Using
            Next

            sqlDa.InsertCommand.CommandText = sb.ToString
            result = sqlDa.InsertCommand.ExecuteNonQuery()

            If result = -1 Then
                sqlDa.InsertCommand.CommandText = ("SET DATEFORMAT mdy;")
                sqlDa.InsertCommand.ExecuteNonQuery()
                sqlDa.Dispose()
                oDBSetting.CloseDB()
                Return "2"
            End If

            NewList.Clear()

        End If


#End Region

        sb = Nothing

        ' Restores the mdy date format for the session before the connection is closed.
        sqlDa.InsertCommand.CommandText = ("SET DATEFORMAT mdy;")
        sqlDa.InsertCommand.ExecuteNonQuery()
        sqlDa.Dispose()
        oDBSetting.CloseDB()
        Return "3"
        Catch
            sqlDa.Dispose()
            oDBSetting.CloseDB()
            Throw
        End Try


    End Function

    ''' <summary>
    ''' Finds the ID of the rate with exactly this currency pair and date range, or returns -1 when
    ''' none exists. The dates are bound as SQL Date, so any time of day on the inputs is dropped
    ''' before matching. ExecuteScalar reads the first row only, and the company is not part of the
    ''' match.
    ''' </summary>
    Public Function GetIDForRecord(ByVal FromCurrency As String, ByVal ToCurrency As String, ByVal FromDate As Date, ByVal ToDate As Date) As Integer

        Dim iReturn As Integer = -1
        Dim sqlComm As New SqlCommand
        oDBSetting.OpenDB()
        sqlComm.CommandType = CommandType.Text
        sqlComm.Connection = oDBSetting.DBConnection
        sqlComm.CommandText = "Select intCurrencyConvertID From tbCurrencyConvert Where strFromCurrency=@strFromCurrency and strToCurrency=@strToCurrency and dtFromDate=@dtFromDate and dtToDate=@dtToDate"
        sqlComm.Parameters.Add("@strFromCurrency", SqlDbType.NVarChar).Value = FromCurrency
        sqlComm.Parameters.Add("@strToCurrency", SqlDbType.NVarChar).Value = ToCurrency
        sqlComm.Parameters.Add("@dtFromDate", SqlDbType.Date).Value = FromDate
        sqlComm.Parameters.Add("@dtToDate", SqlDbType.Date).Value = ToDate

        Dim objResult As Object = sqlComm.ExecuteScalar()
        ' An empty result gives Nothing and a NULL column gives DBNull. Both cases keep the -1
        ' default.
        If (objResult IsNot Nothing) AndAlso (Not Convert.IsDBNull(objResult)) Then
            iReturn = CInt(objResult)
        End If

        sqlComm.Dispose()
        oDBSetting.CloseDB()
        Return iReturn

    End Function

#End Region


    ''' <summary>The currency the reports are kept in: the company's base currency.</summary>
    Private Shared ReadOnly Property REPORT_CURRENCY As String
        Get
            ' Read on each call, so a change to g_BaseCurrency affects the next IsCurrencyInUsed
            ' check.
            Return g_BaseCurrency
        End Get
    End Property

    ''' <summary>How a date is written into the SQL text: yyyyMMdd, which SQL Server reads the same under every language.</summary>
    Private Const CmsDateFormat As String = "yyyyMMdd"
End Class

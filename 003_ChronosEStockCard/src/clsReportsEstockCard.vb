' Builds and runs SQL SELECT statements for six inventory reports (cycle count by item, its
' details, adjustment summary, reorder advice, storage and inventory overview), then loads the
' rows into the caller's DataSet. Every method follows the same path: it puts together text
' fragments from the resource files in a fixed order, adds the company id and the caller's extra
' condition, opens the connection held by the DBsetting, and fills the table named
' LIST_DISPLAY_TABLE. The two private fields are replaced at the start of each call, so no query
' text or adapter carries over from one call to the next. No exception reaches the caller: on
' failure each method sets CommonConst.gError, shows an XtraMessageBox, closes the connection and
' still returns the DataSet it was given, so callers must check gError to tell an empty result
' from a failed one.
Option Strict Off
Option Explicit On

Imports DevExpress.Utils
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports Chronos.EStockCard.My.Resources

Partial Public Class clsReports

    ''' <summary>
    ''' Adapter for the current report query; each method assigns a new one before building its SQL
    ''' and disposes it after Fill, so it only holds a live object during a call.
    ''' </summary>
    Private sqlDAItemlist As System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Collects the SQL text of the current report; each method replaces it with a fresh builder,
    ''' so fragments from an earlier call are never reused.
    ''' </summary>
    Private sqlSelectBuilder As System.Text.StringBuilder

#Region "Reports"

    ' *****************************************************************
    ' GetCycleCountStatisticByItem
    ' Desc: Get the cycle count statistic by item from the database; only return 
    '  the user specified rows at most.
    ' Param: company_id of the Company, containing string where clause 
    '  for SQL Select, optionally the int_row_limit which specifies 
    '  the rows to be selected.
    ' Return: dataset containing the result.
    ' Date Last Modified: 03/16/2006 
    ' *****************************************************************
    Public Function GetCycleCountStatisticByItem(ByRef dbconn As DBsetting, _
                                    ByVal company_id As Integer, _
                                    ByVal ds As DataSet, _
                                    Optional ByVal strwhereclause As String = "", _
                                    Optional ByVal intRowLimit As Integer = -1) As DataSet

        ' An empty limit means no row cap; the limit text is only built when the caller passes
        ' something other than the default -1.
        Dim strSqlLimit As String = ""

        If intRowLimit <> -1 Then
            ' The limit is placed between the SELECT fragment and the FROM fragment; for example,
            ' intRowLimit 50 inserts SQL_LIMIT_START followed by "50". Any value other than -1,
            ' including 0 or another negative number, is passed through as it stands.
            strSqlLimit = My.Resources.ResourceSQLGenReports.SQL_LIMIT_START & CStr(intRowLimit)
        End If

        Try

            ' A new adapter per call, because the previous call disposed the old one.
            Me.sqlDAItemlist = New Data.SqlClient.SqlDataAdapter
            sqlSelectBuilder = New System.Text.StringBuilder

            ' 01 APR 09; upgrade cr item build 2.4.6 EIMS 2309- upgrade to 2.3.4 from 2.2.6 issues
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_SELECT & strSqlLimit & My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_FROM)
            ' StringBuilder.Append adds no separators, so any spacing between fragments must
            ' already be inside the resource strings; the fragments must stay in this order to
            ' form one valid statement.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_1)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_2)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_3)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_4)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_5)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_6)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_7)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_INNER_JOIN_8)
            ' The company id is turned into text and joined straight onto the WHERE fragment, so
            ' every result is limited to one company and the caller's clause can only narrow it
            ' further.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_WHERE_1 & company_id)

            ' Calling ToString on a Nothing clause throws inside the Try, so a Nothing argument
            ' leads to the error box and an unfilled DataSet rather than an unfiltered query.
            If strwhereclause.ToString <> String.Empty Then
                ' The caller supplies a bare condition with no leading AND; for example, a clause
                ' of x = 1 is appended as SQL_AND followed by x = 1.
                sqlSelectBuilder.Append(My.Resources.ResourceSQLGen.SQL_AND & strwhereclause)
            End If

            ' GROUP BY and ORDER BY are appended last so that the caller's condition stays inside
            ' the WHERE part and ahead of grouping.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_GROUP_BY)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_ORDER_BY)

            ' The connection is opened only after the full text is built, which keeps it open for
            ' as short a time as possible.
            dbconn.OpenDB()

            ' Set the SELECT command and its connection information
            sqlDAItemlist.SelectCommand() = New SqlClient.SqlCommand
            ' The command runs on the connection owned by the DBsetting that was passed in, which
            ' this method opens and closes around the Fill.
            sqlDAItemlist.SelectCommand.Connection() = dbconn.DBConnection

            sqlDAItemlist.SelectCommand().CommandText = sqlSelectBuilder.ToString
            ' Every report in this class uses the same shared timeout constant, so a long report
            ' query is limited by that value.
            sqlDAItemlist.SelectCommand().CommandTimeout = CommonConst.TIMEOUT

            ' Fill adds rows to the named table in the caller's DataSet and creates the table if
            ' it is missing; a table that already holds rows gets the new rows added to it, so
            ' callers that reuse a DataSet should clear it first.
            sqlDAItemlist.Fill(ds, My.Resources.ResourceSQLGen.LIST_DISPLAY_TABLE)
            ' The adapter is disposed and the connection closed on the success path only; the
            ' Catch block below closes the connection on its own.
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()

        Catch ex As Exception
            ' # 26 Mar 12. Converting MsgBox into Message Box Manager box.

            CommonConst.gError = True
            ' The exception is shown to the user and not rethrown, so code after the call goes on
            ' running with whatever ds now holds.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Closing the connection here releases it when the query or Fill has failed.
            dbconn.CloseDB()
        End Try

        ' Returns the same DataSet instance that was passed in: filled on success, unchanged or
        ' partly filled on failure.
        Return ds

    End Function

    ' *****************************************************************
    ' GetCycleCountStatisticByItemDetails
    ' Desc: Get the cycle count statistic details by item from the database.
    ' Param: company_id of the Company, containing string where clause 
    '  for SQL Select.
    ' Return: dataset containing the result.
    ' Date Last Modified: 05/16/2006 
    ' *****************************************************************
    Public Function GetCycleCountStatisticByItemDetails(ByRef dbconn As DBsetting, _
                                                        ByVal company_id As Integer, _
                                                        ByVal ds As DataSet, _
                        Optional ByVal strwhereclause As String = "") As DataSet

        ' Unlike the summary query, this one takes no row limit, so every matching detail row is
        ' returned.
        Try

            ' A new adapter per call; the Catch block below also disposes it, so it is always
            ' assigned before any step that can fail.
            Me.sqlDAItemlist = New Data.SqlClient.SqlDataAdapter
            sqlSelectBuilder = New System.Text.StringBuilder

            ' The SELECT and FROM fragments are joined directly because no limit text goes between
            ' them.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_SELECT & My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_FROM)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_1)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_2)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_3)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_4)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_5)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_6)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_7)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_INNER_JOIN_8)
            ' The company id is joined onto the WHERE fragment, so results always belong to a
            ' single company.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_WHERE_1 & company_id)

            ' Same rule as the summary query: a non-empty clause is added after SQL_AND, and a
            ' Nothing clause throws at ToString and ends up in the Catch block.
            If strwhereclause.ToString <> String.Empty Then sqlSelectBuilder.Append(My.Resources.ResourceSQLGen.SQL_AND & strwhereclause)

            ' Grouping and ordering follow the caller's condition so that the condition filters
            ' rows before they are grouped.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_GROUP_BY)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_CYCLECOUNT_STATISTIC_BY_ITEM_DETAILS_ORDER_BY)

            ' Opened only after the statement text is complete.
            dbconn.OpenDB()

            ' Set the SELECT command and its connection information
            sqlDAItemlist.SelectCommand() = New SqlClient.SqlCommand
            sqlDAItemlist.SelectCommand.Connection() = dbconn.DBConnection

            sqlDAItemlist.SelectCommand().CommandText = sqlSelectBuilder.ToString
            sqlDAItemlist.SelectCommand().CommandTimeout = CommonConst.TIMEOUT

            ' Rows go into the same LIST_DISPLAY_TABLE name as the other reports, so a DataSet
            ' shared between reports receives both sets of rows in one table.
            sqlDAItemlist.Fill(ds, My.Resources.ResourceSQLGen.LIST_DISPLAY_TABLE)
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()
            ' The builder is released once its text has been handed to the command.
            sqlSelectBuilder = Nothing

        Catch ex As Exception
            ' # 26 Mar 12. Converting MsgBox into Message Box Manager box.
            CommonConst.gError = True
            ' Cycle count reconciliation report form error with device wizard
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' This method also disposes the adapter and drops the builder on failure, so none of
            ' the objects from the failed call stay referenced.
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()
            sqlSelectBuilder = Nothing
        End Try

        Return ds

    End Function

    ' *****************************************************************
    ' GetInventoryAdjSumm
    '
    ' Desc: Get Inventory Adjustment Summary info needed for creating  
    '  the report.
    ' Param: strwhereclause is the string representing the where clause 
    '        of the SQL statement.
    ' Return: dataset containing the resultset.
    ' Date Last Modified: 04/27/2006 
    ' *****************************************************************
    Public Function GetInventoryAdjSumm(ByRef dbconn As DBsetting, _
                                        ByVal company_id As Integer, _
                                        ByVal ds As DataSet, _
                                        Optional ByVal strwhereclause As String = "", _
                                        Optional ByVal intRowLimit As Integer = -1) As DataSet

        ' Stays empty, meaning no row cap, unless a limit other than -1 is given.
        Dim strSqlLimit As String = ""

        ' build row Limit into sql statement
        If intRowLimit <> -1 Then
            ' For example, intRowLimit 100 places SQL_LIMIT_START followed by "100" between the
            ' SELECT and FROM fragments.
            strSqlLimit = My.Resources.ResourceSQLGenReports.SQL_LIMIT_START & CStr(intRowLimit)
        End If

        Try
            ' A new adapter and builder per call, since the previous call disposed its adapter.
            Me.sqlDAItemlist = New Data.SqlClient.SqlDataAdapter
            sqlSelectBuilder = New System.Text.StringBuilder

            ' 02apr09; brought over from Compact; for cr item build 2.4.6 
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_SELECT & strSqlLimit & My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_FROM)
            ' The seven join fragments are concatenated in order with no added spacing.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_1)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_2)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_3)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_4)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_5)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_6)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_INNER_JOIN_7)
            ' Here the company id sits between two WHERE fragments, so WHERE_2 continues the
            ' condition that starts in WHERE_1; both must keep matching around the inserted
            ' number.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_WHERE_1 & company_id & My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_WHERE_2)
            ' A further fixed condition is added before the caller's clause, so the caller's
            ' clause is always joined with AND to the built-in filters.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_WHERE_3)

            ' A Nothing clause throws at ToString and is handled by the Catch block; an empty
            ' string adds nothing.
            If strwhereclause.ToString <> String.Empty Then
                sqlSelectBuilder.Append(My.Resources.ResourceSQLGen.SQL_AND & strwhereclause)
            End If

            ' The grouping is split over four fragments that must stay consecutive and in this
            ' order, and must come after every WHERE condition.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_GROUP_BY_1)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_GROUP_BY_2)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_GROUP_BY_3)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_GROUP_BY_4)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_ADJ_SUMM_ORDER_BY)

            ' The connection is opened only after the SQL text is complete.
            dbconn.OpenDB()

            ' Set the SELECT command and its connection information
            sqlDAItemlist.SelectCommand() = New SqlClient.SqlCommand
            sqlDAItemlist.SelectCommand.Connection() = dbconn.DBConnection

            sqlDAItemlist.SelectCommand().CommandText = sqlSelectBuilder.ToString
            sqlDAItemlist.SelectCommand().CommandTimeout = CommonConst.TIMEOUT

            ' Rows are added to LIST_DISPLAY_TABLE in the caller's DataSet.
            sqlDAItemlist.Fill(ds, My.Resources.ResourceSQLGen.LIST_DISPLAY_TABLE)
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()

        Catch ex As Exception
            ' Marks the failure for callers, because the DataSet is returned whether or not the
            ' query ran.
            CommonConst.gError = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Closes the connection on failure; the adapter is not disposed on this path.
            dbconn.CloseDB()
        End Try

        ' The caller's own DataSet is returned in every case.
        Return ds

    End Function

    ' *****************************************************************
    ' GetInventoryReorderAdvice
    '
    ' Desc: Get Inventory ReOrder Advice info needed for creating  
    '  the report.
    ' Param: strwhereclause is the string representing the where clause 
    '        of the SQL statement.
    ' Return: dataset containing the resultset.
    ' Date Last Modified: 04/27/2006 
    ' *****************************************************************
    Public Function GetInventoryReorderAdvice(ByRef dbconn As DBsetting, _
                                              ByVal company_id As Integer, _
                                              ByVal ds As DataSet, _
                                Optional ByVal strwhereclause As String = "", _
                                Optional ByVal intRowLimit As Integer = -1) As DataSet

        ' An empty limit means every matching row is returned.
        Dim strSqlLimit As String = ""

        If intRowLimit <> -1 Then
            ' The limit text sits between the SELECT fragment and the FROM fragment that follows
            ' on the next line.
            strSqlLimit = My.Resources.ResourceSQLGenReports.SQL_LIMIT_START & CStr(intRowLimit)
        End If

        Try
            ' A new adapter and builder for this call.
            Me.sqlDAItemlist = New Data.SqlClient.SqlDataAdapter
            sqlSelectBuilder = New System.Text.StringBuilder

            ' The statement is built from the SELECT and FROM fragments first, then the join
            ' fragments in the order below.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_SELECT & strSqlLimit & _
                My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_FROM)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_1)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_2)
            ' 26 Apr 07; 156; BA requirement item build 2.1.1
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_3)
            ' no longer using views lvwStorageBinStockAccum, replace by tb_stock_movement_objects
            ' 04 mar 07; upgrade cr-item; build 2.1.1 - bugfix pending entries and none remaining qty
            ' 09 APR 07; 159; total qty incorrect + complete receive entries which are not complted to be included 
            ' inside pending entries
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_4)
            ' Fragments are not appended in numeric order: 1 to 8 come first, then 11 to 17, and
            ' finally 9 and 10 around the company id, so the numbering does not show their
            ' position in the statement.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_5)
            ' 05 APR 07; take in account workflow: pull bin
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_6)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_7)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_8)
            ' Fragments 11 to 17 come right after 8 and before 9, as the text requires.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_11)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_12)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_13)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_14)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_15)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_16)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_17)
            ' The company id is placed between join fragments 9 and 10, so the company filter is
            ' part of the joined text; this pair must stay last, because the caller's clause is
            ' appended straight after it.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_9 & CStr(company_id) & My.Resources.ResourceSQLGenReports.SQL_INVENTORY_REORDER_ADVICE_INNER_JOIN_10)

            ' No GROUP BY or ORDER BY is appended after this, so the caller's condition ends the
            ' statement; a Nothing clause throws at ToString and is caught below.
            If strwhereclause.ToString <> String.Empty Then
                sqlSelectBuilder.Append(My.Resources.ResourceSQLGen.SQL_AND & strwhereclause)
            End If

            ' The connection is opened only after the statement text is complete.
            dbconn.OpenDB()

            ' Set the SELECT command and its connection information
            sqlDAItemlist.SelectCommand() = New SqlClient.SqlCommand
            sqlDAItemlist.SelectCommand.Connection() = dbconn.DBConnection
            ' The finished statement becomes the command text and uses the shared timeout.
            sqlDAItemlist.SelectCommand().CommandText = sqlSelectBuilder.ToString
            sqlDAItemlist.SelectCommand().CommandTimeout = CommonConst.TIMEOUT

            ' The query result is loaded into LIST_DISPLAY_TABLE before the column clean-up below.
            sqlDAItemlist.Fill(ds, My.Resources.ResourceSQLGen.LIST_DISPLAY_TABLE)

            ' The check looks at the first table of the DataSet, which is the table just filled
            ' only when the DataSet held no other table before; Contains stops Remove from
            ' throwing when the column is missing.
            If ds.Tables.Count > 0 AndAlso ds.Tables.Item(0).Columns.Contains(ResourceSQLGen.SQLCONST_ITEMDESC) Then
                ' Removes the item description column from the returned rows, so report code that
                ' reads this DataSet must not expect that column.
                ds.Tables.Item(0).Columns.Remove(ResourceSQLGen.SQLCONST_ITEMDESC)
            End If

            ' The adapter is disposed only after the column clean-up, on the success path.
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()

        Catch ex As Exception
            ' Sets the shared error flag that callers check, since nothing is rethrown.
            CommonConst.gError = True
            ' Shows the database or SQL error text to the user.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Closes the connection on failure; the adapter is not disposed on this path.
            dbconn.CloseDB()
        End Try

        ' Returns the caller's DataSet, with or without rows.
        Return ds

    End Function

    ' *****************************************************************
    ' GetStorageReport
    ' Desc: Get storage info needed for creating the report.
    ' Param: strwhereclause is the string representing the where clause 
    '        of the SQL statement.
    ' Return: dataset containing the resultset.
    ' Date Last Modified: 06/14/2006 
    '    02Jul2013; 1174; no need to include items if they do not fulfill the aisle/bin range condition(s)
    ' ****************************************************************/
    Public Function GetStorageReport(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        ' Stays empty, meaning no row cap, when the default -1 limit is used.
        Dim strSqlLimit As String = ""

        ' build row Limit into bin_type select-clause
        If intRowLimit <> -1 Then strSqlLimit = My.Resources.ResourceSQLGenReports.SQL_LIMIT_START & CStr(intRowLimit)

        ' Both the success and failure paths dispose the adapter and drop the builder.
        Try
            ' A new adapter and builder for this call.
            Me.sqlDAItemlist = New Data.SqlClient.SqlDataAdapter
            sqlSelectBuilder = New System.Text.StringBuilder

            ' 02apr09; upgrade cr-item; build 2.4.6; EIMS 2255 - items are not displaying on storage reort - 
            ' it's because region left join of tb_company is incorrectly put inside bracket
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_SELECT & strSqlLimit & My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_FROM)
            ' The twelve join fragments are appended in order and end without any WHERE, so the
            ' statement has no filter unless the caller supplies one.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_1)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_2)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_3)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_4)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_5)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_6)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_7)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_8)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_9)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_10)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_11)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_INNER_JOIN_12)

            ' No ToString is called here, and VB's <> treats Nothing as equal to String.Empty, so
            ' a Nothing clause simply skips the filter instead of throwing.
            If strwhereclause <> String.Empty Then
                ' The caller's clause starts a new WHERE rather than being joined with AND, so it
                ' must be a complete condition.
                sqlSelectBuilder.Append(My.Resources.ResourceSQLGen.SQL_WHERE)
                ' The SQL_PARENTHESES_OPEN fragment is written right before the caller's clause,
                ' so the text passed in must read correctly after that fragment.
                sqlSelectBuilder.Append(My.Resources.ResourceSQLGen.SQL_PARENTHESES_OPEN & strwhereclause)
            End If

            ' Grouping and ordering are appended whether or not a WHERE was written.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_GROUP_BY)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_STORAGE_REPORT_ORDER_BY)

            ' The connection is opened only after the statement text is complete.
            dbconn.OpenDB()

            ' Set the SELECT command and its connection information
            sqlDAItemlist.SelectCommand() = New SqlClient.SqlCommand
            ' The command is bound to the DBsetting's connection and runs with the shared timeout.
            sqlDAItemlist.SelectCommand.Connection() = dbconn.DBConnection
            sqlDAItemlist.SelectCommand().CommandText = sqlSelectBuilder.ToString
            sqlDAItemlist.SelectCommand().CommandTimeout = CommonConst.TIMEOUT
            ' Rows go into LIST_DISPLAY_TABLE in the caller's DataSet.
            sqlDAItemlist.Fill(ds, My.Resources.ResourceSQLGen.LIST_DISPLAY_TABLE)

            ' Disposes the adapter and closes the connection right after the Fill succeeds.
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()
            sqlSelectBuilder = Nothing

        Catch ex As Exception
            ' # 26 Mar 12. Converting MsgBox into Message Box Manager box.
            CommonConst.gError = True
            ' The error is shown to the user and not rethrown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)

            ' Failure clean-up matches the success path: dispose, close, release the builder.
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()
            sqlSelectBuilder = Nothing

        End Try

        ' Returns the caller's DataSet in every case.
        Return ds


    End Function

    ''' <summary>
    ''' Returns company inventory overview rows, optionally capped by a row limit and narrowed by
    ''' the caller's extra condition, filled into LIST_DISPLAY_TABLE of the given DataSet.
    ''' </summary>
    Public Function GetInventoryOverview(ByRef dbconn As DBsetting, _
                                         ByVal company_id As Integer, _
                                         ByVal ds As DataSet, _
                                         Optional ByVal strwhereclause As String = "", _
                                         Optional ByVal intRowLimit As Integer = -1) As DataSet

        ' Stays empty, meaning no row cap, when intRowLimit is -1.
        Dim strSqlLimit As String = ""

        ' build row Limit into sql statement
        If intRowLimit <> -1 Then
            ' For example, intRowLimit 10 inserts SQL_LIMIT_START followed by "10" after the
            ' SELECT fragment.
            strSqlLimit = My.Resources.ResourceSQLGenReports.SQL_LIMIT_START & CStr(intRowLimit)
        End If


        Try
            ' A new adapter and builder for this call.
            Me.sqlDAItemlist = New Data.SqlClient.SqlDataAdapter
            sqlSelectBuilder = New System.Text.StringBuilder

            ' 25APR08 - 7157 - Fix domain
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_SELECT & strSqlLimit & My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_FROM)
            ' The apply fragments run in ascending order from 1 to 15 but skip 7, and they are
            ' concatenated with no added spacing.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY1)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY2)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY3)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY4)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY5)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY6)
            ' EIMS-2551
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY8)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY9)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY10)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY11)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY12)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY13)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY14)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_INNER_JOIN_OUTER_APPLY15)
            ' The company id is placed between two WHERE fragments, so WHERE_2 continues the
            ' condition that starts in WHERE_1.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_WHERE_1 & company_id & My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_WHERE_2)

            ' Trim means a clause made only of spaces adds nothing, while a Nothing clause throws
            ' at Trim and is handled by the Catch block.
            If strwhereclause.Trim <> String.Empty Then
                ' The caller's condition is joined with AND to the company filter.
                sqlSelectBuilder.Append(My.Resources.ResourceSQLGen.SQL_AND & strwhereclause)
            End If

            ' Grouping and ordering come after every condition.
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_GROUP_BY)
            sqlSelectBuilder.Append(My.Resources.ResourceSQLGenReports.SQL_INVENTORY_OVERVIEW_ORDER_BY)

            ' The connection is opened only after the statement text is complete.
            dbconn.OpenDB()
            ' Set the SELECT command and its connection information
            sqlDAItemlist.SelectCommand() = New SqlClient.SqlCommand
            ' The command runs on the DBsetting's connection with the shared timeout.
            sqlDAItemlist.SelectCommand.Connection() = dbconn.DBConnection
            sqlDAItemlist.SelectCommand().CommandText = sqlSelectBuilder.ToString
            sqlDAItemlist.SelectCommand().CommandTimeout = CommonConst.TIMEOUT
            ' Rows go into LIST_DISPLAY_TABLE; existing rows in a reused DataSet stay alongside
            ' them.
            sqlDAItemlist.Fill(ds, My.Resources.ResourceSQLGen.LIST_DISPLAY_TABLE)
            ' On success the adapter is disposed, the connection closed and the builder released.
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()
            sqlSelectBuilder = Nothing

        Catch ex As Exception
            ' # 26 Mar 12. Converting MsgBox into Message Box Manager box.
            CommonConst.gError = True
            ' The error is shown to the user and not rethrown; CommonConst.gError tells the caller
            ' it happened.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Failure clean-up matches the success path.
            sqlDAItemlist.Dispose()
            dbconn.CloseDB()
            sqlSelectBuilder = Nothing
        End Try

        ' Returns the caller's DataSet, filled or not.
        Return ds

    End Function

#End Region




End Class

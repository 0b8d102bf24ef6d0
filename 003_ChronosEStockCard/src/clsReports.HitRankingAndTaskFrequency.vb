' Builds and runs SQL SELECT statements that rank items, locations and tasks by how often they
' occur in transaction data. Each rendered table is added to a DataSet the caller supplies. Every
' method follows the same sequence: build the SQL text in the shared StringBuilder field, open the
' connection through DBsetting, fill a named table, then dispose the adapter and close the
' connection. Optional caller-supplied SQL fragments are spliced in as filters, and an optional
' row limit becomes a TOP clause. On any exception the method sets ExceptionHandler, shows an
' error box and still returns the same DataSet, so callers check that flag rather than the return
' value.
#Region " Imports "

Imports System.Text
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors

#End Region

Partial Public Class clsReports

    ''' <summary>
    ''' Shared by every method here: each one replaces it with a new builder before composing its
    ''' query and sets it to Nothing afterwards, on both the success and error paths.
    ''' </summary>
    Private strSQLQuery As StringBuilder

#Region " Report Detail Functions "

#Region " Transaction Reports "

    ''' <summary>
    ''' Counts the rows for each item in txn_transaction_item_lct, together with classification and
    ''' unit of measure, ordered from most to fewest hits. The result is filled into the table
    ''' "HitRankingItemSummary".
    ''' </summary>
    Public Function GetHitRankingItemSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                                 ByVal ds As DataSet, _
                                                 Optional ByVal strDatewhereclause As String = "", _
                                                 Optional ByVal strItemwhereclause As String = "", _
                                                 Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim topClause As String = ""

        ' -1 means no limit. For example, intRowLimit = 10 yields "Select   Top 10 t.item_id,
        ' ...", so only the ten most-hit items come back because of the ORDER BY below.
        If intRowLimit <> -1 Then topClause = " Top " & intRowLimit

        Try
            da = New SqlDataAdapter
            strSQLQuery = New StringBuilder

            strSQLQuery.Append("Select  " & topClause & " t.item_id, ")
            strSQLQuery.Append("count(t.item_id) as [CountItemHits], ")
            strSQLQuery.Append("t.item_description, ")
            strSQLQuery.Append("t.item_code, ")
            strSQLQuery.Append("t.handling_depot, ")
            strSQLQuery.Append("i.classification_id, ")
            strSQLQuery.Append("ic.classification_code, ")
            strSQLQuery.Append("ic.classification_description, ")
            strSQLQuery.Append("u.uom_code ")
            strSQLQuery.Append("FROM txn_transaction_item_lct t ")
            ' Each master-table join repeats the company filter so that rows from other companies
            ' cannot match on a shared id.
            strSQLQuery.Append("inner join item_master i on i.item_id = t.item_id and i.company_id = " & company_id & " ")
            strSQLQuery.Append("inner join item_classifications ic on ic.classification_id = i.classification_id and ic.company_id = " & company_id & " ")
            ' Left join so items without a unit of measure still appear, with uom_code null.
            strSQLQuery.Append("left outer join uom u on t.uom_id = u.uom_id and u.company_id = " & company_id & " ")
            strSQLQuery.Append("inner join txn_transaction tr on tr.transaction_id = t.transaction_id and tr.company_id = " & company_id & " ")

            ' The date fragment is appended to the ON clause of the txn_transaction join rather
            ' than the WHERE, so it can reference tr columns. Because "where" follows with no
            ' leading space, the fragment must end in whitespace.
            If strDatewhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strDatewhereclause)
            End If

            strSQLQuery.Append("where t.company_id = " & company_id & " ")

            ' The item fragment is added after the mandatory company filter and must be a complete
            ' boolean expression without a leading AND.
            If strItemwhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strItemwhereclause)
            End If

            ' Every non-aggregated selected column must be listed here. An item with three
            ' transaction-item rows therefore produces one output row with CountItemHits = 3.
            strSQLQuery.Append("group by t.item_description, t.item_code, t.handling_depot, t.item_id, i.classification_id, ic.classification_code, ic.classification_description, u.uom_code ")
            strSQLQuery.Append("order by count(t.item_id) desc ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQuery.ToString
            da.SelectCommand.CommandTimeout = DBTimeOut

            ' Fill adds the rows to the caller's DataSet under this table name. If a table with
            ' that name already exists, the new rows go into that existing table.
            da.Fill(ds, "HitRankingItemSummary")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing

        Catch ex As Exception
            ' Setting ExceptionHandler is the only failure signal returned to callers, because the
            ' DataSet is returned either way and may lack this table.
            ExceptionHandler = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Ranks locations by the number of transaction-item rows that reference them, with the
    ''' most-hit first. The result is the table "HitRankingLctSummary".
    ''' </summary>
    Public Function GetHitRankingLctSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                                 ByVal ds As DataSet, _
                                                 Optional ByVal strlctwhereclause As String = "", _
                                                 Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim topClause As String = ""

        If intRowLimit <> -1 Then topClause = " Top " & intRowLimit

        Try
            da = New SqlDataAdapter
            strSQLQuery = New StringBuilder

            strSQLQuery.Append("Select  " & topClause & " t.lct_id, ")
            strSQLQuery.Append("count(t.lct_id) as [CountLctHits], ")
            strSQLQuery.Append("t.lct_description, ")
            strSQLQuery.Append("t.lct_code ")
            strSQLQuery.Append("FROM txn_transaction_item_lct t ")
            ' This method has no separate date parameter, so any date or location filter has to
            ' come through strlctwhereclause.
            strSQLQuery.Append("inner join txn_transaction tr on tr.transaction_id = t.transaction_id ")

            strSQLQuery.Append("left outer join lct_master l on l.lct_id = t.lct_id and l.company_id = " & company_id & " ")
            strSQLQuery.Append("where t.company_id = " & company_id & " ")

            ' The fragment is appended straight after the company filter, which already ends with
            ' a space.
            If strlctwhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strlctwhereclause)
            End If

            ' Grouping on id, code and description gives one row per location as recorded on the
            ' transaction rows. If the same lct_id appears with differing descriptions, it yields
            ' separate rows.
            strSQLQuery.Append("group by t.lct_description, t.lct_code, t.lct_id ")
            strSQLQuery.Append("order by count(t.lct_id) desc ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQuery.ToString
            da.SelectCommand.CommandTimeout = DBTimeOut

            ' The error path below mirrors this cleanup order except that it closes the connection
            ' before disposing the adapter.
            da.Fill(ds, "HitRankingLctSummary")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing

        Catch ex As Exception
            ExceptionHandler = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            strSQLQuery = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Breaks location hits down by item. It counts the rows for each location-item pair, has no
    ''' row limit, and fills the table "HitRankingLctItemDetails".
    ''' </summary>
    Public Function GetHitRankingLctItemDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                                 ByVal ds As DataSet, _
                                                 Optional ByVal strwhereclause As String = "") As DataSet
        Try
            da = New SqlDataAdapter
            strSQLQuery = New StringBuilder

            strSQLQuery.Append("Select t.lct_id, ")
            strSQLQuery.Append("count(t.lct_id) as [CountLctHits], ")
            strSQLQuery.Append("t.lct_description, ")
            strSQLQuery.Append("t.lct_code, ")
            strSQLQuery.Append("t.item_id, ")
            strSQLQuery.Append("t.item_description, ")
            strSQLQuery.Append("t.item_code ")
            strSQLQuery.Append("FROM txn_transaction_item_lct t ")
            ' The inner joins to item_master and item_classifications drop transaction rows whose
            ' item or classification has no matching master record.
            strSQLQuery.Append("inner join txn_transaction tr on tr.transaction_id = t.transaction_id and tr.company_id = " & company_id & " ")
            strSQLQuery.Append("inner join item_master i on i.item_id = t.item_id ")
            strSQLQuery.Append("inner join item_classifications ic on ic.classification_id = i.classification_id ")
            strSQLQuery.Append("left outer join lct_master l on l.lct_id = t.lct_id ")
            strSQLQuery.Append("where t.company_id = " & company_id & " ")

            ' A single caller-supplied fragment carries all filtering here, including any date
            ' range on tr.
            If strwhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strwhereclause)
            End If

            strSQLQuery.Append("group by t.lct_description, t.lct_code, t.lct_id, t.item_id, t.item_description, t.item_code ")
            ' The rows are sorted by location description ascending and then item description
            ' descending, not by hit count, so they come out grouped by location for display.
            strSQLQuery.Append("order by t.lct_description, t.item_description desc ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQuery.ToString
            da.SelectCommand.CommandTimeout = DBTimeOut

            da.Fill(ds, "HitRankingLctItemDetails")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing

        Catch ex As Exception
            ExceptionHandler = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Lists, for each item, every location at which that item appears in txn_transaction_item_lct,
    ''' with a per-item total count. The result is the table "HitRankingItemtoLct", ordered by item
    ''' and then location.
    ''' </summary>
    Public Function GetHitRankingItemtoLct(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                                 ByVal ds As DataSet, _
                                                 Optional ByVal strItemwhereclause As String = "", _
                                                 Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim topClause As String = ""

        If intRowLimit <> -1 Then topClause = " Top " & intRowLimit

        Try
            da = New SqlDataAdapter
            strSQLQuery = New StringBuilder

            strSQLQuery.Append("Select  " & topClause & " t.item_id, ")
            strSQLQuery.Append("ILC.lct_id, ")
            strSQLQuery.Append("i.item_description, ")
            strSQLQuery.Append("i.item_code, ")
            ' The ISNULL calls turn a missing location from the left join into empty strings, but
            ' lct_id is left null in this method.
            strSQLQuery.Append("isnull(ILC.lct_description, '') as lct_description, ")
            strSQLQuery.Append("isnull(ILC.lct_code , '') as lct_code, ")
            strSQLQuery.Append("i.classification_id, ")
            strSQLQuery.Append("ic.classification_code, ")
            strSQLQuery.Append("ic.classification_description, ")
            ' This correlated subquery has its own WHERE and does not see the outer item filter.
            ' It counts the company's rows for the item, so every location row of one item carries
            ' the same CountLctHits.
            strSQLQuery.Append("(select count(ilc.transaction_item_lct_id) from txn_transaction_item_lct ilc ")
            strSQLQuery.Append("inner join item_master im ")
            strSQLQuery.Append("on im.item_id = ilc.item_id ")
            strSQLQuery.Append("where  ILC.company_id = " & company_id & " and ilc.item_id = t.item_id ")
            strSQLQuery.Append(") as CountLctHits ")

            strSQLQuery.Append("FROM txn_transaction_item_lct t ")
            strSQLQuery.Append("inner join item_master i on i.item_id = t.item_id ")
            strSQLQuery.Append("inner join item_classifications ic on ic.classification_id = i.classification_id ")
            strSQLQuery.Append("inner join txn_transaction tr on tr.transaction_id = t.transaction_id ")
            ' This self-join on item_id fans each transaction row out to every row of the same
            ' item. The GROUP BY below collapses that back to one row per item-location pair.
            strSQLQuery.Append("left outer join txn_transaction_item_lct ILC on ILC.item_id = i.item_id ")


            strSQLQuery.Append("where t.company_id = " & company_id & " ")


            If strItemwhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strItemwhereclause)
            End If

            ' Grouping on ILC.lct_id together with its code and description makes the
            ' item-location pair the unit of output.
            strSQLQuery.Append("group by  t.item_id, ILC.lct_id, i.item_description, i.item_code, ILC.lct_description, ILC.lct_code, ic.classification_code, ic.classification_description, i.classification_id ")
            strSQLQuery.Append("order by i.item_description, ILC.lct_description ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQuery.ToString
            da.SelectCommand.CommandTimeout = DBTimeOut

            da.Fill(ds, "HitRankingItemtoLct")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing

        Catch ex As Exception
            ExceptionHandler = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            strSQLQuery = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Uses the same item-to-location query as GetHitRankingItemtoLct, but it fills
    ''' "HitRankingLcttoItem", sorts by the per-item count descending, and maps a missing location
    ''' id to 0.
    ''' </summary>
    Public Function GetHitRankingLcttoItem(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                                 ByVal ds As DataSet, _
                                                 Optional ByVal strItemwhereclause As String = "", _
                                                 Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim topClause As String = ""

        If intRowLimit <> -1 Then topClause = " Top " & intRowLimit

        Try
            da = New SqlDataAdapter
            strSQLQuery = New StringBuilder

            strSQLQuery.Append("Select  " & topClause & " t.item_id, ")
            ' With ISNULL, an item that has no location row still gets lct_id 0, so numeric
            ' consumers of this column never receive a null.
            strSQLQuery.Append("isnull(ILC.lct_id, 0) as lct_id, ")
            strSQLQuery.Append("i.item_description, ")
            strSQLQuery.Append("i.item_code, ")
            strSQLQuery.Append("isnull(ILC.lct_description, '') as lct_description, ")
            strSQLQuery.Append("isnull(ILC.lct_code, '') as lct_code, ")
            strSQLQuery.Append("i.classification_id, ")
            strSQLQuery.Append("ic.classification_code, ")
            strSQLQuery.Append("ic.classification_description, ")
            strSQLQuery.Append("(select count(ilc.transaction_item_lct_id) from txn_transaction_item_lct ilc ")
            strSQLQuery.Append("inner join item_master im ")
            strSQLQuery.Append("on im.item_id = ilc.item_id ")
            strSQLQuery.Append("where  ILC.company_id = " & company_id & " and ilc.item_id = t.item_id ")
            strSQLQuery.Append(") as CountLctHits ")

            strSQLQuery.Append("FROM txn_transaction_item_lct t ")
            strSQLQuery.Append("inner join item_master i on i.item_id = t.item_id ")
            strSQLQuery.Append("inner join item_classifications ic on ic.classification_id = i.classification_id ")

            strSQLQuery.Append("inner join txn_transaction tr on tr.transaction_id = t.transaction_id ")
            strSQLQuery.Append("left outer join txn_transaction_item_lct ILC on ILC.item_id = i.item_id ")


            strSQLQuery.Append("where t.company_id = " & company_id & " ")

            If strItemwhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strItemwhereclause)
            End If

            strSQLQuery.Append("group by  t.item_id, ILC.lct_id, i.item_description, i.item_code, ILC.lct_description, ILC.lct_code, ic.classification_code, ic.classification_description, i.classification_id ")
            ' SQL Server allows ordering by the select alias. Because CountLctHits is per item,
            ' all locations of the busiest item come first, and ties keep no defined order.
            strSQLQuery.Append("order by  CountLctHits desc ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQuery.ToString
            da.SelectCommand.CommandTimeout = DBTimeOut

            da.Fill(ds, "HitRankingLcttoItem")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing

        Catch ex As Exception
            ExceptionHandler = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            strSQLQuery = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Counts the transactions for each task, joined to the task definitions, and ranks them by
    ''' frequency. The result is the table "TxnTaskFrequency".
    ''' </summary>
    Public Function GetTxnTaskFrequency(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                                 ByVal ds As DataSet, _
                                                 Optional ByVal strDatewhereclause As String = "", _
                                                 Optional ByVal strTxnTaskwhereclause As String = "", _
                                                 Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim topClause As String = ""

        If intRowLimit <> -1 Then topClause = " Top " & intRowLimit

        Try
            da = New SqlDataAdapter
            strSQLQuery = New StringBuilder

            strSQLQuery.Append("Select " & topClause & "t.task_code, ")
            strSQLQuery.Append("t.task_description, ")
            strSQLQuery.Append("count(t.task_id) as CountTask ")
            strSQLQuery.Append("from txn_transaction tr ")
            ' As in the item summary, the date fragment extends this join's ON clause. Here it is
            ' the txn_tasks join, so it may reference either tr or t.
            strSQLQuery.Append("inner join txn_tasks t on t.task_id = tr.task_id and t.company_id = " & company_id & " ")

            If strDatewhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strDatewhereclause)
            End If

            ' The leading space here separates the WHERE keyword from a date fragment that has no
            ' trailing space.
            strSQLQuery.Append(" where tr.company_id = " & company_id & " ")

            ' Appended after the company filter on tr, so this fragment narrows which transactions
            ' are counted.
            If strTxnTaskwhereclause.ToString <> String.Empty Then
                strSQLQuery.Append("and " & strTxnTaskwhereclause)
            End If

            ' Rows are grouped by task code and description, not by task_id, so two tasks sharing
            ' both values would be merged into one count.
            strSQLQuery.Append(" group by t.task_code, t.task_description ")
            strSQLQuery.Append(" order by CountTask desc ")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = strSQLQuery.ToString
            da.SelectCommand.CommandTimeout = DBTimeOut

            da.Fill(ds, "TxnTaskFrequency")
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing

        Catch ex As Exception
            ' As in the other methods, the DataSet is still returned after this message, with no
            ' TxnTaskFrequency table added by this call.
            ExceptionHandler = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            strSQLQuery = Nothing
        End Try

        Return ds
    End Function

#End Region

#End Region

End Class

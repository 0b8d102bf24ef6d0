' Builds SQL report queries over stock balance, stock flow and location data and fills each result
' into a named table of a DataSet. Most methods follow one sequence: create a fresh adapter and
' builder in the shared fields, append fixed SELECT text, the company condition and any caller
' filter, open dbconn, bind the command to its connection with GlobalVariable.TransCommandTimeOut,
' Fill, then dispose and close. Caller filters are raw SQL fragments joined with AND, so they must
' be complete boolean expressions over the queried view or table. On any exception each method
' sets GlobalVariable.ev, shows the message in an error box and still returns a DataSet, so
' callers learn of failure through that flag.
Imports System.Data.SqlClient
Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class clsReports
    ''' <summary>
    ''' Adapter shared by the query methods of this class; each method replaces it with a new
    ''' instance at the start and disposes it at the end, so calls on one instance of the class must
    ''' not overlap.
    ''' </summary>
    Dim _da As SqlDataAdapter
    ''' <summary>
    ''' SQL text builder shared the same way as _da by the methods that use it; it is set to Nothing
    ''' after each query, so it only holds text while a method runs.
    ''' </summary>
    Dim _strSQL As StringBuilder

#Region "PDA Reports"
    ''' <summary>
    ''' Returns stock balance rows from v_stock_balance for one company, ordered by location name,
    ''' in the p_GetStockCard table of the passed DataSet, which is also the return value.
    ''' </summary>
    Public Function GetStockCard(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                  ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", _
                                  Optional ByVal bFilterbyStorageTable As Boolean = False, _
                                  Optional ByVal bSorting As Boolean = True, Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strRowLimit As String = ""
        ' -1 means no limit; any other value becomes TOP n, so 50 gives SELECT TOP 50, and 0 gives
        ' TOP 0, which fills the table's columns but no rows.
        If intRowLimit <> -1 Then
            strRowLimit = "TOP " & intRowLimit
        End If

        'retrieve stock level data
        Try
            _da = New SqlDataAdapter
            _strSQL = New StringBuilder
            _strSQL.Append("SELECT " + strRowLimit + " ")
            _strSQL.Append("LO_NAME,LO_CODE,LO_BARCODE,IT_CODE,IT_NAME,IT_BARCODE,IT_ALT_BARCODE,	")
            _strSQL.Append("IT_REMARK,IT_STK_UOM,UM_DESC,	")
            _strSQL.Append("LT_DESC,UT_DESC,MF_DESC,SB_NAME,PN_NAME,IB_QUANTITY,SL_QUANTITY,SB_RESERVED_QTY		")
            _strSQL.Append("FROM		")
            _strSQL.Append("			")
            _strSQL.Append("v_stock_balance T1	")
            _strSQL.Append("WHERE	LO_COMP_ID = " & company_id)

            ' strwhereclause is concatenated as SQL text after the company condition; an empty
            ' string adds nothing.
            If Not strwhereclause.ToString() = String.Empty Then
                _strSQL.Append(" AND " & strwhereclause)
            End If

            _strSQL.Append(" ORDER BY LO_NAME")

            dbconn.OpenDB()

            _da.SelectCommand = New SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            _da.SelectCommand.CommandText = _strSQL.ToString
            _da.SelectCommand.CommandTimeout = GlobalVariable.TransCommandTimeOut
            ' Fill creates p_GetStockCard if ds lacks it; if the table already exists, the new
            ' rows are added to the ones already there.
            _da.Fill(ds, "p_GetStockCard")
            _da.Dispose()
            dbconn.CloseDB()
            _strSQL = Nothing

        Catch ex As Exception
            ' The DataSet is returned as it was at the failure point, so a caller checks
            ' GlobalVariable.ev rather than the result; these methods only ever set the flag to
            ' True.
            GlobalVariable.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            _da.Dispose()
            dbconn.CloseDB()
            _strSQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Builds a daily movement query over StockFlow joined to Location for the reference date and
    ''' fills it into MovementHdrDaily. The per-type quantity columns TTD_ITM_QTY_MO, SR, DO, ST,
    ''' PO, GR and SC are all returned as constant zero DECIMAL(25,4) values.
    ''' </summary>
    Public Function GetDailyStock(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                     ByVal ds As DataSet, ByVal ReferenceDate As String, Optional ByVal strMasterFilterString As String = "", _
                                     Optional ByVal strSrMovementFilterString As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLocationFilter As String = ""

        ' With a row limit, a subquery text listing the first n enabled locations of the company
        ' is built and appended in parentheses after AND at both filter points below; -1 leaves it
        ' empty so nothing is appended.
        If intRowLimit <> -1 Then
            strLocationFilter = "SELECT TOP " + intRowLimit.ToString + " * FROM Location WHERE LO_COMP_ID = " & company_id & " AND LO_DISABLED = '0'"
        End If

        Try
            ' A ReferenceDate that IsDate rejects ends the call at once: ds comes back unchanged,
            ' no query runs and GlobalVariable.ev is not set.
            If IsDate(ReferenceDate) = False Then
                Return ds
            End If
            Dim MinDateString As DateTime
            Dim RefDate As DateTime = CDate(ReferenceDate)
            ' MinDateString is two calendar months before the reference date; DateAdd moves a day
            ' that the target month lacks to that month's last day, so the 31st can land on the
            ' 30th or earlier.
            MinDateString = DateAdd(DateInterval.Month, -2, RefDate)

            ' Only the date parts are compared, so any time of day on today's date counts; such a
            ' reference is moved back one day and keeps its time part.
            If RefDate.Date.Equals(Today.Date) Then
                RefDate = DateAdd(DateInterval.Day, -1, RefDate)
            End If

            _da = New SqlDataAdapter
            _strSQL = New StringBuilder

            _strSQL.Append("SELECT ")
            ' Dates enter the SQL as text produced by Format with GlobalVariable.DBDateFormat, so
            ' their form depends on that setting.
            _strSQL.Append("" & Format(RefDate, GlobalVariable.DBDateFormat) & "")
            _strSQL.Append("T2.LO_NAME AS LctName, ")
            _strSQL.Append("ITStockOut.STT_LO_CODE, ")
            _strSQL.Append("" & Format(RefDate, GlobalVariable.DBDateFormat) & "")
            ' ToTrID is the location on the other side of a movement: when the row's location is
            ' the source it takes Dest_Code, when it is the destination it takes Source_Code,
            ' otherwise it falls back to Dest_Code.
            _strSQL.Append("case when ITStockOut.STT_LO_CODE = ITStockOut.Source_Code then ITStockOut.Dest_Code 	")
            _strSQL.Append("	when ITStockOut.STT_LO_CODE = ITStockOut.Dest_Code then ITStockOut.Source_Code		")
            _strSQL.Append("" & Format(RefDate, GlobalVariable.DBDateFormat) & "")
            _strSQL.Append("" & Format(MinDateString, GlobalVariable.DBDateFormat) & "")
            _strSQL.Append("	else ITStockOut.Dest_Code end AS ToTrID,	")
            _strSQL.Append("ITStockOut.ITSerialCodeName,	")
            _strSQL.Append("ITStockOut.IT_CODE,ITStockOut.Src_Code, ")
            _strSQL.Append("ITStockOut.STT_CODE, ITStockOut.STT_NAME, ")
            _strSQL.Append("" & Format(RefDate, GlobalVariable.DBDateFormat) & "")
            ' Casting to DECIMAL(25,4) gives the filled DataTable decimal columns with four
            ' decimal places whatever the source column types are.
            _strSQL.Append("CAST(ITStockOut.TTD_ITM_QTY AS DECIMAL(25,4)) TTD_ITM_QTY, ")
            _strSQL.Append("CAST(ITStockOut.IB_QUANTITY AS DECIMAL(25,4)) IB_QUANTITY, ")
            _strSQL.Append("" & Format(RefDate, GlobalVariable.DBDateFormat) & "")
            _strSQL.Append("CAST(ITStockOut.Day_LeftItem AS DECIMAL(25,4)) Day_LeftItem, ")
            _strSQL.Append("	CAST('0' AS DECIMAL(25,4)) TTD_ITM_QTY_MO,	")
            _strSQL.Append(" Where T2.LO_COMP_ID = " & company_id)

            If strLocationFilter.Trim <> String.Empty Then
                _strSQL.Append(" AND (" & strLocationFilter & ") ")
            End If

            ' strMasterFilterString is joined with AND next to the company condition on T2, the
            ' Location alias.
            If Not strMasterFilterString.ToString() = String.Empty Then
                _strSQL.Append(" AND " & strMasterFilterString)
            End If

            _strSQL.Append("	CAST('0' AS DECIMAL(25,4)) TTD_ITM_QTY_SR, 	")
            _strSQL.Append("	CAST('0' AS DECIMAL(25,4)) TTD_ITM_QTY_DO, 	")
            _strSQL.Append("	CAST('0' AS DECIMAL(25,4)) TTD_ITM_QTY_ST, 	")
            _strSQL.Append("	CAST('0' AS DECIMAL(25,4)) TTD_ITM_QTY_PO,	")
            _strSQL.Append("	CAST('0' AS DECIMAL(25,4)) TTD_ITM_QTY_GR, 	")
            _strSQL.Append("	CAST('0' AS DECIMAL(25,4)) TTD_ITM_QTY_SC 	")
            _strSQL.Append("	FROM StockFlow ITStockOut	 ")
            ' The inner join drops StockFlow rows whose STT_LO_CODE matches no Location row.
            _strSQL.Append("	INNER JOIN Location T2 ON (T2.LO_CODE = ITStockOut.STT_LO_CODE)	")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("" & company_id & "")

            If strLocationFilter.Trim <> String.Empty Then
                _strSQL.Append(" AND (" & strLocationFilter & ") ")
            End If

            ' strSrMovementFilterString is appended after the optional location subquery; an empty
            ' string adds nothing.
            If Not strSrMovementFilterString.ToString() = String.Empty Then
                _strSQL.Append(" AND " & strSrMovementFilterString)
            End If

            _strSQL.Append("")

            dbconn.OpenDB()

            _da.SelectCommand = New SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            _da.SelectCommand.CommandText = _strSQL.ToString
            _da.SelectCommand.CommandTimeout = GlobalVariable.TransCommandTimeOut
            ' Rows land in MovementHdrDaily of ds, added to any rows already there.
            _da.Fill(ds, "MovementHdrDaily")
            _da.Dispose()
            dbconn.CloseDB()
            _strSQL = Nothing

        Catch ex As Exception
            GlobalVariable.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            _da.Dispose()
            dbconn.CloseDB()
            _strSQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Returns every column of v_CustomizedDaily for the company's logCompID, optionally limited by
    ''' TOP n and by strwhereclause, into the v_CustomizedDaily table of ds. No ORDER BY is added,
    ''' so row order is left to the server.
    ''' </summary>
    Public Function GetCustomizeDailyReport(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                       ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", _
                                      Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "TOP " & intRowLimit
        End If

        Try
            _da = New SqlDataAdapter
            _strSQL = New StringBuilder
            _strSQL.Append("SELECT " + strRowLimit + " ")
            _strSQL.Append(" *		 From v_CustomizedDaily T1	")
            _strSQL.Append(" Where logCompID = " & company_id)

            If Not strwhereclause.ToString() = String.Empty Then
                _strSQL.Append(" AND " & strwhereclause)
            End If

            _strSQL.Append("")

            dbconn.OpenDB()

            _da.SelectCommand = New SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            _da.SelectCommand.CommandText = _strSQL.ToString
            _da.SelectCommand.CommandTimeout = GlobalVariable.TransCommandTimeOut
            _da.Fill(ds, "v_CustomizedDaily")
            _da.Dispose()
            dbconn.CloseDB()
            _strSQL = Nothing

        Catch ex As Exception
            GlobalVariable.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            _da.Dispose()
            _strSQL = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Lists enabled locations that have no StorageBin row, in the EmptyLocation table of a new
    ''' DataSet; no company condition is added, and strwhere is ANDed in before the NOT IN test.
    ''' </summary>
    Public Function GetEmptyLocation(ByRef dbconn As DBsetting, ByVal strwhere As String) As DataSet
        Dim ds As New DataSet

        Dim StrSQL As New StringBuilder

        Try
            _da = New SqlDataAdapter
            dbconn.OpenDB()
            _da.SelectCommand = New SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            StrSQL.Append("SELECT  LO_CODE,	")
            StrSQL.Append(" LO_NAME, LO_ADDRESS_1, LO_ADDRESS_2, LO_ADDRESS_3 	")
            StrSQL.Append(" FROM Location ")
            StrSQL.Append(" WHERE LO_DISABLED = 0")

            If Not strwhere = String.Empty Then
                StrSQL.Append(" AND " & strwhere)
            End If

            ' The inner join with Location keeps only StorageBin rows whose SB_LO_CODE matches a
            ' location, which also drops NULL codes; a NULL in a NOT IN list would make the test
            ' return no rows at all.
            StrSQL.Append(" AND LO_CODE NOT IN	")
            StrSQL.Append("(SELECT DISTINCT SB_LO_CODE FROM StorageBin	")
            StrSQL.Append("	INNER JOIN Location ON LO_CODE = SB_LO_CODE)	")

            _da.SelectCommand.CommandText = StrSQL.ToString
            _da.SelectCommand.CommandTimeout = GlobalVariable.TransCommandTimeOut
            _da.Fill(ds, "EmptyLocation")

        Catch ex As Exception
            GlobalVariable.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Cleanup sits in Finally, so the adapter is disposed and the connection closed on
            ' both paths; StrSQL is local, so this only drops this method's reference.
            StrSQL = Nothing
            _da.Dispose()
            dbconn.CloseDB()
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Returns locations whose code appears as SB_LO_CODE in v_Stock_Balance, in the StockLocation
    ''' table of a new DataSet; strwherelct filters the v_Stock_Balance rows inside the subquery,
    ''' not the Location rows.
    ''' </summary>
    Public Function GetLocationItem(ByRef dbconn As DBsetting, ByVal strwherelct As String) As DataSet

        Dim ds As New DataSet
        Dim StrWhereString As String = ""

        If strwherelct <> String.Empty Then
            StrWhereString = " AND " & strwherelct
        End If

        Try
            _da = New SqlDataAdapter
            dbconn.OpenDB()
            _da.SelectCommand = New SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            ' WHERE 1=1 lets the optional AND fragment be appended as is; with an empty
            ' strwherelct the subquery takes every distinct SB_LO_CODE.
            _da.SelectCommand.CommandText = "SELECT LO_CODE," & _
                                            "LO_NAME, LO_ADDRESS_1, LO_ADDRESS_2, LO_ADDRESS_3" & _
                                            " FROM Location " & GlobalVariable.ep & _
                                            " WHERE LO_CODE IN" & _
                                            " (" & GlobalVariable.ep & _
                                            " SELECT DISTINCT SB_LO_CODE" & GlobalVariable.ep & _
                                            " FROM v_Stock_Balance" & _
                                            " WHERE 1=1" & StrWhereString & _
                                            ")"
            _da.SelectCommand.CommandTimeout = GlobalVariable.TransCommandTimeOut
            _da.Fill(ds, "StockLocation")

        Catch ex As Exception
            GlobalVariable.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs whether Fill succeeded or threw, so the connection never stays open after this
            ' method.
            _da.Dispose()
            dbconn.CloseDB()
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Sums stock quantity per location, item, shelf-life value and serial number from
    ''' v_stock_balance into the ShelfLife table of ds. Grouping uses the raw IB_SHELF_LIFE, so all
    ''' NULL shelf-life rows with the same location, item and serial form one group.
    ''' </summary>
    Public Function GetShelfLife(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                  ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", _
                                  Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = "TOP " & intRowLimit
        End If

        Try
            _da = New SqlDataAdapter
            _strSQL = New StringBuilder
            _strSQL.Append("SELECT " + strRowLimit + " ")
            _strSQL.Append("LO_NAME, LO_ADDRESS_1, LO_ADDRESS_2, LO_ADDRESS_3, ")
            ' A NULL shelf life is shown as GETDATE(), the server time of the query, so such rows
            ' look as if they expire at that moment.
            _strSQL.Append("IT_CODE,IT_NAME,CASE WHEN IB_SHELF_LIFE IS NULL THEN GETDATE() ELSE IB_SHELF_LIFE END AS IB_SHELF_LIFE,	")
            ' ISNULL turns a group whose quantities are all NULL into 0; DayDue is 0 in every row
            ' and is not computed by this query.
            _strSQL.Append("IB_SERIAL_NO, ISNULL(SUM(IB_QUANTITY),0) as IB_QUANTITY ,0 as DayDue ")
            _strSQL.Append("FROM v_stock_balance 	")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("")
            _strSQL.Append("Where LO_COMP_ID = " & company_id)

            ' strwhereclause may use any v_stock_balance column; it is ANDed to the company
            ' condition as raw text.
            If Not strwhereclause.ToString() = String.Empty Then
                _strSQL.Append(" AND " & strwhereclause)
            End If

            _strSQL.Append("Group By LO_NAME, LO_ADDRESS_1, LO_ADDRESS_2, LO_ADDRESS_3, 	IT_CODE,IT_NAME,IB_SHELF_LIFE,IB_SERIAL_NO	")

            dbconn.OpenDB()

            _da.SelectCommand = New SqlCommand
            _da.SelectCommand.Connection = dbconn.DBConnection
            _da.SelectCommand.CommandText = _strSQL.ToString
            _da.SelectCommand.CommandTimeout = GlobalVariable.TransCommandTimeOut
            _da.Fill(ds, "ShelfLife")
            _da.Dispose()
            dbconn.CloseDB()
            _strSQL = Nothing

        Catch ex As Exception
            GlobalVariable.ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            _da.Dispose()
            dbconn.CloseDB()
            _strSQL = Nothing
        End Try

        Return ds
    End Function
#End Region

End Class

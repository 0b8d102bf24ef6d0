' Builds three SQL Server report queries as text in a StringBuilder, runs each through a
' SqlDataAdapter on the DBsetting connection and fills a named table in the caller's DataSet.
' Every method follows the same sequence: replace the shared da, sql and ds fields, assemble the
' statement with the optional caller filter spliced in, open the connection, Fill, dispose and
' close. Errors inside the Try do not propagate. Instead they set the ev flag, show an error box
' and hand back the DataSet as it stood, so callers check ev rather than catching exceptions.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Text
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Partial Public Class clsReports

#Region "Printing, Customer information"

    ''' <summary>
    ''' Fills a "SalesPick" table for open sales order lines joined to their picking and invoice
    ''' records. Because the statement starts with SELECT TOP 0, the adapter creates the table's
    ''' columns but adds no rows to it.
    ''' </summary>
    Public Function GetSalesPickingDetail(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
             ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strSqlCmd As String = ""
        If intRowLimit <> -1 Then
            strSqlCmd = "TOP " & intRowLimit
        End If

        Try
            Dim o_custinfooop As New clsCustomInfoOp
            o_custinfooop.RestoreCustomLName("Cust")
            o_custinfooop.ReserveColStr("^Invoice")

            da = New SqlDataAdapter
            ' Inside this method ds means the parameter, so the Fill below writes into the
            ' caller's DataSet; only the class field is replaced here.
            Me.ds = New DataSet
            sql = New StringBuilder

            ' Several aliases start with a space ([ Code], [ Name], ' No.', ' Date'), and the
            ' DataTable columns take these names exactly, so report bindings must include the
            ' leading space.
            sql.Append("SELECT TOP 0 1 AS [No], NULL AS [ID],")
            sql.Append("[T0].[CardCode] AS [ Code], [T0].[CardName] AS [ Name], ")
            ' Quantities are scaled by NumPerMsr: OpenCreQty 4, Quantity 6 and NumPerMsr 12 give
            ' Quantity (4+6)*12 = 120 and Sales Balance 4*12 = 48.
            sql.Append("[T0].[NumAtCard] AS [Customer Reference No.], MIN ((T1.OpenCreQty + T1.Quantity) * T1.NumPerMsr) AS [Quantity], ")
            ' The simple CASE blanks the picking columns only when U_Stmt_Qty is 0. When the left
            ' join finds no @SVP_PCK1 row the value is NULL, which matches no WHEN, so the ELSE
            ' branch runs and returns the line's own values.
            sql.Append(" case t2.U_Stmt_Qty when 0 then '' else [T1].[ItemCode] end AS [Item Code], case t2.U_Stmt_Qty when 0 then '' else  [T1].[Dscription] end AS [Item Description], MIN ([T1].[OpenCreQty] * [T1].[NumPerMsr]) AS [Sales Balance] , ")
            sql.Append("case t2.U_Stmt_Qty when 0 then '' else  [T1].[BaseCard] end AS 'Picking List No.', case t2.U_Stmt_Qty when 0 then '' else  CAST (T2.[U_Stmt_Qty] AS decimal (16, 5)) end AS [Picked Qty], ")
            sql.Append("case t2.U_Stmt_Qty when 0 then '' else  T2.[U_Date_Stamped] end AS [Date Stamped_PickList], case t2.U_Stmt_Qty when 0 then '' else  T2.[U_Stmt_No] end AS 'Sales Picking List Lock No.', ")
            sql.Append("[T4].[No] AS ' No.', [T4].[Date] AS ' Date' ")
            sql.Append("FROM ORDR T0 WITH (NOLOCK)  INNER JOIN RDR1 T1 WITH (NOLOCK)  ON T0.DocEntry = T1.DocEntry and t1.LineStatus = 'O' ")
            sql.Append("LEFT OUTER JOIN [dbo].[@SVP_PCK1] T2 WITH (NOLOCK)  ON T1.BaseCard = T2.U_Pick_D_No AND T1.ItemCode = T2.U_Part_No ")
            sql.Append("LEFT OUTER JOIN [dbo].[@SVP_PCK2] T5  WITH (NOLOCK)  ON T5.U_Doc_Type = N'IV' AND T5.U_Stmt_No = t2.U_Stmt_No AND T5.U_Pick_D_No = T2.U_Pick_D_No AND T5.U_Part_No = T2.U_Part_No ")
            sql.Append("LEFT OUTER JOIN OINV T4  WITH (NOLOCK)  ON T4.DocEntry = T5.U_Doc_Entry ")
            ' The filtered column name is assembled as [T4].[ plus the helper text plus Date], so
            ' whatever the helper returns must be a bare fragment without brackets.
            sql.Append("WHERE [T1].[OpenCreQty] > 0  AND  T0.CANCELED = 'N'   AND T0.DocStatus = 'O'  and [T4].[")
            sql.Append(o_custinfooop.RemoveLastChar(o_custinfooop.GetColStrBuilderAs()))
            sql.Append("Date] ")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("BETWEEN '" & company_id & "' AND CONVERT(VARCHAR(30), getdate(),112) and [T4].[CANCELED] <> 'C' ")

            ' The caller's filter is appended verbatim after " and ", so it must be a complete
            ' boolean expression with no leading AND.
            If strwhereclause.ToString <> String.Empty Then
                sql.Append(" and " & strwhereclause)
            End If

            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append(o_custinfooop.RemoveLastChar(o_custinfooop.GetColStrBuilderAs()))
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("" & company_id & "")

            If strwhereclause.ToString <> String.Empty Then
                sql.Append(" and " & strwhereclause)
            End If

            sql.Append("")

            ' Fill leaves a connection that was opened explicitly in the open state, so the
            ' CloseDB after it is what releases the connection.
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sql.ToString()
            da.SelectCommand.CommandTimeout = DI_Timeout
            da.Fill(ds, "SalesPick")
            da.Dispose()
            dbconn.CloseDB()
            sql = Nothing

        Catch ex As Exception
            ' ev is the failure signal callers read; the DataSet returned below holds whatever was
            ' filled before the error.
            ev = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            sql = Nothing
        End Try

        Return ds
    End Function

    Public Function GetSalesPickingLock(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
             ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strSqlCmd As String = ""
        If intRowLimit <> -1 Then
            strSqlCmd = "TOP " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter
            Me.ds = New DataSet
            sql = New StringBuilder

            sql.Append("SELECT TOP 0 NULL AS [ID], 1 AS [NO.], [U_Pick_No] AS [Entry No.], [U_Cust_Code] AS [Customer Code], [U_Cust_Name] AS [Customer Name], ")
            sql.Append("MAX([U_Stmt_Line]) AS [Number of line], SUM(CAST ([U_Stmt_Qty] AS DECIMAL (16, 5))) AS [Quantity], ")
            sql.Append("0 AS [Delivery Balance], 0 AS [Sales Balance], 0 AS [Invoice Total] ")
            sql.Append("FROM [@SVP_PCK2] WITH (NOLOCK)  ")
            sql.Append("WHERE (U_Pick_No <> '') AND ([U_Stmt_No] <> '' AND [U_Stmt_No] IS NOT NULL) ")
            ' CONVERT style 112 cut to 6 characters turns the stamp date into yyyymm. That value
            ' is compared numerically against U_SVP_YYYY followed by U_SVP_MM, and the
            ' concatenation only lines up when the month text has two digits.
            sql.Append("AND CAST(CONVERT(varchar(6),[U_Date_Stamped],112) AS DECIMAL (16, 5)) ")
            sql.Append("BETWEEN '200101' AND CAST([U_SVP_YYYY] + [U_SVP_MM] AS DECIMAL (16, 5)) ")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            ' The filter lands before GROUP BY, so it may only test row columns, not aggregates.
            If strwhereclause.ToString <> String.Empty Then
                sql.Append(" and " & strwhereclause)
            End If
            sql.Append(" Group By [U_Pick_No], [U_Cust_Code], [U_Cust_Name]")

            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sql.ToString()
            da.SelectCommand.CommandTimeout = DI_Timeout
            da.Fill(ds, "SalesPickLock")
            da.Dispose()
            dbconn.CloseDB()
            sql = Nothing

        Catch ex As Exception
            ev = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            sql = Nothing
        End Try

        Return ds
    End Function

    Public Function GetCustPaymentSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
             ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", _
             Optional ByVal strRefDate As String = "", Optional ByVal intRowLimit As Integer = -1, _
             Optional ByVal PaymentStatusFilter As String = "") As DataSet

        Dim strSqlCmd As String = ""
        ' Here the limit is used: intRowLimit 50 makes the statement start SELECT TOP 50, and the
        ' default -1 leaves it unlimited.
        If intRowLimit <> -1 Then
            strSqlCmd = "TOP " & intRowLimit
        End If

        Try
            da = New SqlDataAdapter
            Me.sql = New StringBuilder
            Me.ds = New DataSet

            sql.Append("SELECT " & strSqlCmd & " NULL AS [Entry No.], NULL AS [ID], ")
            sql.Append("[Customer Reference No.] AS [Customer Reference No.], [Customer Code] AS [Customer Code], ")
            ' U_SVP_Mon is month text; appending '/1' turns it into the first day of that month,
            ' and MIN keeps the earliest per group.
            sql.Append("[Customer Name] AS [Customer Name], min([Starting period_sqlstmt2]+ '/1') as [Starting period], ")
            sql.Append("[Item Code] AS [Item Code], [Item Description] AS [Item Description], ")
            sql.Append("sum(CAST ([Delivery Quantity] AS DECIMAL (16, 5))) AS [Quantity (Delivery)], ")
            sql.Append("NULL as [Starting outstanding qty], ")
            sql.Append("NULL AS [Monthly payment], NULL AS [Current balance (Qty)] ")
            sql.Append("FROM (" & vbCrLf)
            ' A SQL line comment runs to the end of its line, so the trailing vbCrLf here is what
            ' keeps the inner SELECT from being commented out.
            sql.Append("             --- above is original: adapts PDA2Server " & vbCrLf)
            sql.Append("                       SELECT [T0].U_svp_custrefno as [Customer Reference No.], [T0].[u_svp_cstcode] as [Customer Code], [T0].[u_svp_cstname] as [Customer Name], MIN([T2].[U_SVP_Mon]) as [Starting period_sqlstmt2], ")
            sql.Append("                       [T2].[U_SVP_ItemCode] AS [Item Code], [T2].[U_SVP_Dscription] AS [Item Description], ")
            sql.Append("                       sum(CAST ([T5].U_SVP_Qty AS DECIMAL (16, 5))) as [Delivery Quantity], ")
            sql.Append("                       ISNULL(sum(cast([T5].u_svp_issuedqty as decimal (16, 5))), 0) as [IV Quantity], ")
            sql.Append("               	 [T2].U_SVP_Mon + '/1' as [Starting date_sqlstmt2], ")
            sql.Append("                       ISNULL(SUM(cast(T2.u_svp_open_qty as decimal(16, 5))), 0) as [Opening Balance_sqlstmt2] ")
            sql.Append("" & company_id & "")
            sql.Append("                       FROM [@SVP_PAY2] T2 with (nolock) inner join [@SVP_PAY1] T0 with (nolock) ")
            sql.Append("                       on T0.docentry = T2.docentry ")
            ' Matching on both the payment document and u_svp_mon attaches each month's @SVP_PAY5
            ' quantities only to the @SVP_PAY2 row of the same month. ISNULL turns a month with
            ' none into an IV Quantity of 0.
            sql.Append(" Left join [@SVP_PAY5] T5 with (nolock) on t5.u_svp_pypno = t0.docentry   ")
            sql.Append("" & company_id & "")
            sql.Append(" and t2.u_svp_mon = t5.u_svp_mon ")
            sql.Append("")
            ' The CAST to DateTime makes the query fail if a U_SVP_Mon value plus '/1' is not a
            ' parseable date.
            sql.Append("WHERE CAST(T2.U_SVP_Mon + '/1' AS DateTime) < '" & company_id & "' ")
            ' Unlike the other methods, no " and " is added here, so strwhereclause must bring its
            ' own leading AND; the same text is appended again further down.
            If strwhereclause.ToString <> String.Empty Then
                sql.Append(strwhereclause)
            End If
            sql.Append(" Group By [T0].U_svp_custrefno, [T0].u_svp_cstcode, [T0].u_svp_cstname, [T2].[U_SVP_ItemCode], [T2].[U_SVP_Dscription], [T2].U_SVP_Mon + '/1' ")
            sql.Append(" from ( SELECT NULL as [Customer Reference No.], NULL as [Customer Code], NULL as [Customer Name], NULL as [Starting period_sqlstmt2], NULL AS [Item Code], NULL AS [Item Description], NULL as [Delivery Quantity], ")
            sql.Append("NULL as [IV Quantity], NULL as [Starting date_sqlstmt2], NULL as [Opening Balance_sqlstmt2] )[z] ")
            sql.Append("INNER JOIN [@SVP_PAY4] AS [T8] WITH (NOLOCK) ")
            sql.Append("ON [z].[Item Code] = [T8].u_svp_itemcode " & vbCrLf)
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("" & company_id & "")
            sql.Append("")
            sql.Append("" & company_id & "")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("")
            sql.Append("" & company_id & "")

            If strwhereclause.ToString <> String.Empty Then
                sql.Append(strwhereclause)
            End If
            sql.Append("")
            sql.Append("")
            ' A filter made only of spaces counts as empty after Trim. Otherwise it is appended
            ' verbatim and needs its own leading keyword.
            If PaymentStatusFilter.Trim <> String.Empty Then
                sql.Append(PaymentStatusFilter)
            End If

            sql.Append(" Group By [Customer Reference No.], [Customer Code], [Customer Name], [Item Code], [Item Description] ORDER BY [Customer Reference No.], [Customer Code], [Customer Name], [Item Code], [Item Description]")
            dbconn.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = sql.ToString()
            da.SelectCommand.CommandTimeout = DI_Timeout
            da.Fill(ds, "Payment_Summary")
            da.Dispose()
            dbconn.CloseDB()
            ' Clearing the ds field does not touch the returned DataSet, which is the caller's
            ' parameter.
            Me.sql = Nothing
            Me.ds = Nothing

        Catch ex As Exception
            ev = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            Me.sql = Nothing
            Me.ds = Nothing
        End Try

        Return ds
    End Function

#End Region

End Class

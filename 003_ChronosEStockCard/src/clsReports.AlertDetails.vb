' Builds three alert reports the same way, each from SQL pieces kept as resource strings. Each
' method first fills the class's dsTemp with a "system" table whose first column is a row ID and
' whose second is a text value. It then fills the caller's DataSet with the report view and folds
' those texts into each view row's composite column as a comma-separated list. The adapter, the
' builder and dsTemp live on the class and are replaced on every call, so two report calls must
' not run at the same time on one instance. Errors are reported to the user rather than thrown.
Imports System.Data
Imports System.Text
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports Microsoft.Win32
Partial Public Class clsReports

    ''' <summary>
    ''' Created anew at the start of each report call, reused for both fills, and disposed on both
    ''' the success and the error path.
    ''' </summary>
    Private sqlDa As SqlDataAdapter
    ''' <summary>
    ''' Holds the system query first and is then replaced by a fresh builder for the view query.
    ''' </summary>
    Private strBuilder As StringBuilder


#Region "Alert Reports"

    ''' <summary>
    ''' Alert inventory report. dbconn is opened and closed here, and ds is filled under
    ''' dbtmpCompositeView and returned as the same instance. strwhereclause is optional SQL
    ''' condition text, and intRowLimit limits the rows, with -1 meaning no limit.
    ''' </summary>
    Public Function GetAlertInventoryDetailsReports(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                           ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strLimitRows As String = ""

        ' Only -1 means "no limit". Any other value, 0 included, becomes Sql_TopSelect followed by
        ' the number, e.g. 50 gives Sql_TopSelect & "50", placed straight after SQL3A in the first
        ' copy of the view query.
        If intRowLimit <> -1 Then
            strLimitRows = My.Resources.Resources.Sql_TopSelect & intRowLimit
        End If

        Dim intRow As Integer
        Dim intRev As Integer

        Try
            sqlDa = New SqlDataAdapter
            strBuilder = New StringBuilder
            dsTemp = New DataSet

            ' The company ID is written into the SQL text as a number, not passed as a parameter.
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL1 & company_id)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL2)

            ' One open covers both fills; the connection is closed only after the merge below.
            dbconn.OpenDB()
            sqlDa.SelectCommand = New SqlClient.SqlCommand
            sqlDa.SelectCommand.Connection = dbconn.DBConnection
            sqlDa.SelectCommand.CommandText = strBuilder.ToString
            sqlDa.SelectCommand.CommandTimeout = gintCommandTimeOut
            ' This table supplies the texts the merge step adds to the view rows; only its first
            ' two columns are read, by position.
            sqlDa.Fill(dsTemp, dbtmpCompositeSystem)
            strBuilder = New StringBuilder
            ' The view query's column list starts with the row limit and i.NameID, i.StockQty,
            ' i.AlertQty before the resource pieces add the rest.
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3A & strLimitRows & "  i.NameID, i.StockQty, i.AlertQty, ")
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3B)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3C)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3D)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3E)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3G & company_id)
            ' The caller's condition is appended as raw SQL after Spc_AND. Because it is added to
            ' both copies of the query, it must be valid for both.
            If strwhereclause.ToString <> String.Empty Then
                strBuilder.Append(My.Resources.Resources.Spc_AND & strwhereclause)
            End If
            ' The select, table and filter pieces are appended a second time after an ORDER BY on
            ' u.code. This copy has no row limit, and the final ORDER BY name below ends the whole
            ' command text.
            strBuilder.Append(My.Resources.Resources.Spc_Order_By & " u.code " & My.Resources.Resources.Rpt_AlertInventory_SQL3A & " i.NameID, i.StockQty, i.AlertQty, ")
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3B)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3C)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3D)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3E)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertInventory_SQL3G & company_id)
            If strwhereclause.ToString <> String.Empty Then
                strBuilder.Append(My.Resources.Resources.Spc_AND & strwhereclause)
            End If

            strBuilder.Append(My.Resources.Resources.Spc_Order_By & " name ")

            sqlDa.SelectCommand = New SqlClient.SqlCommand
            sqlDa.SelectCommand.Connection = dbconn.DBConnection
            sqlDa.SelectCommand.CommandText = strBuilder.ToString
            sqlDa.SelectCommand.CommandTimeout = gintCommandTimeOut
            ' Fill adds to a table named dbtmpCompositeView if ds already holds one, rather than
            ' starting a new one.
            sqlDa.Fill(ds, dbtmpCompositeView)

            ' The loop compares every system row with every view row. Where the system row's first
            ' column equals the view row's ID column as text, its second column is appended to the
            ' view row's composite column. For example, system rows (5,"Red") and (5,"Blue") turn
            ' an empty column on view row 5 into "Red", then "Red" & conMarkComma & "Blue".
            With ds.Tables(dbtmpCompositeView)
                ' Merge All Row into the 1st Column
                For intRow = 0 To dsTemp.Tables(dbtmpCompositeSystem).Rows.Count - 1
                    For intRev = 0 To .Rows.Count - 1
                        If dsTemp.Tables(dbtmpCompositeSystem).Rows(intRow).Item(0).ToString = .Rows(intRev).Item(conDBtmpCompositeView_Id).ToString Then
                            ' A separator is added only when the column already holds text, so a
                            ' list never starts with conMarkComma. Text the view query itself
                            ' returned is kept in front.
                            If .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString <> String.Empty Then
                                .Rows(intRev).Item(conDBtmpCompositeView_Column) = .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString & conMarkComma
                            End If
                            .Rows(intRev).Item(conDBtmpCompositeView_Column) = .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString & dsTemp.Tables(dbtmpCompositeSystem).Rows(intRow).Item(1).ToString
                        End If
                    Next
                Next
            End With

            ' This cleanup runs only when every step succeeded; the Catch repeats it for the
            ' failing case.
            sqlDa.Dispose()
            dbconn.CloseDB()

            strBuilder = Nothing
            dsTemp = Nothing

        Catch ex As Exception
            ' On any failure the shared error flag is set and the message is shown. The method
            ' then still returns ds, which may be partly filled, e.g. when the view fill failed
            ' after the system fill. The flag is only set here, never cleared, so callers must
            ' check gbolIsError.
            gbolIsError = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            sqlDa.Dispose()
            strBuilder = Nothing
            dsTemp = Nothing
        End Try

        ' The same DataSet the caller passed in, now holding the merged view table.
        Return ds
    End Function

    ''' <summary>
    ''' Alert shelf-life report, built in the same way as the inventory report. Its view rows begin
    ''' with dbo.BatchView.BatchNo, and the merge uses the same ID and composite columns.
    ''' </summary>
    Public Function GetAlertShelfLifeDetailsReports(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                           ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strLimitRows As String = ""

        If intRowLimit <> -1 Then
            strLimitRows = My.Resources.Resources.Sql_TopSelect & intRowLimit
        End If

        Dim intRow As Integer
        Dim intRev As Integer

        Try
            sqlDa = New SqlDataAdapter
            strBuilder = New StringBuilder
            dsTemp = New DataSet

            ' The system query uses the shelf-life resources and the company ID, written in as a
            ' number.
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL1 & company_id)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL2)

            dbconn.OpenDB()
            sqlDa.SelectCommand = New SqlClient.SqlCommand
            sqlDa.SelectCommand.Connection = dbconn.DBConnection
            sqlDa.SelectCommand.CommandText = strBuilder.ToString
            sqlDa.SelectCommand.CommandTimeout = gintCommandTimeOut
            sqlDa.Fill(dsTemp, dbtmpCompositeSystem)

            strBuilder = New StringBuilder
            ' The row limit goes only into this first copy, followed by the batch number column.
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3A & strLimitRows & " dbo.BatchView.BatchNo, ")
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3B)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3C)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3D)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3E)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3F)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3G)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3H & company_id)
            If strwhereclause.ToString <> String.Empty Then
                strBuilder.Append(My.Resources.Resources.Spc_AND & strwhereclause)
            End If
            ' After the filter, SQL3G and SQL3I come before ORDER BY BatchNo. The select pieces
            ' then repeat, starting with dbo.Name.Name, and the final order is by name.
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3G & My.Resources.Resources.Rpt_AlertShelfLife_SQL3I & My.Resources.Resources.Spc_Order_By & " BatchNo " & My.Resources.Resources.Rpt_AlertShelfLife_SQL3A & " dbo.Name.Name, ")
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3B)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3C)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3D)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3E)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3F)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3G)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3H & company_id)
            If strwhereclause.ToString <> String.Empty Then
                strBuilder.Append(My.Resources.Resources.Spc_AND & strwhereclause)
            End If
            strBuilder.Append(My.Resources.Resources.Rpt_AlertShelfLife_SQL3G & My.Resources.Resources.Rpt_AlertShelfLife_SQL3I & My.Resources.Resources.Spc_Order_By & " name ")

            sqlDa.SelectCommand = New SqlClient.SqlCommand
            sqlDa.SelectCommand.Connection = dbconn.DBConnection
            sqlDa.SelectCommand.CommandText = strBuilder.ToString
            sqlDa.SelectCommand.CommandTimeout = gintCommandTimeOut
            ' Filled into the caller's DataSet under the same table name the merge loop reads.
            sqlDa.Fill(ds, dbtmpCompositeView)

            ' Uses the same merge as the inventory report: system rows whose first column matches
            ' the view ID have their second column comma-appended.
            With ds.Tables(dbtmpCompositeView)
                ' Merge All Row into the 1st Column
                For intRow = 0 To dsTemp.Tables(dbtmpCompositeSystem).Rows.Count - 1
                    For intRev = 0 To .Rows.Count - 1
                        If dsTemp.Tables(dbtmpCompositeSystem).Rows(intRow).Item(0).ToString = .Rows(intRev).Item(conDBtmpCompositeView_Id).ToString Then
                            If .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString <> String.Empty Then
                                .Rows(intRev).Item(conDBtmpCompositeView_Column) = .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString & conMarkComma
                            End If
                            .Rows(intRev).Item(conDBtmpCompositeView_Column) = .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString & dsTemp.Tables(dbtmpCompositeSystem).Rows(intRow).Item(1).ToString
                        End If
                    Next
                Next
            End With

            sqlDa.Dispose()
            dbconn.CloseDB()

            strBuilder = Nothing
            dsTemp = Nothing

        Catch ex As Exception
            ' Same error handling as the inventory report: the flag is set, a message is shown,
            ' and ds is returned as far as it was filled.
            gbolIsError = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sqlDa.Dispose()
            dbconn.CloseDB()
            strBuilder = Nothing
            dsTemp = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Alert item-reserve report, built in the same way as the two above. Its view rows start with
    ''' the item's NameID, StockQty and Reserve from dbo.ItemView.
    ''' </summary>
    Public Function GetAlertItemReserveDetailsReports(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                           ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet

        Dim strLimitRows As String = ""

        If intRowLimit <> -1 Then
            strLimitRows = My.Resources.Resources.Sql_TopSelect & intRowLimit
        End If

        Dim intRow As Integer
        Dim intRev As Integer

        Try
            sqlDa = New SqlDataAdapter
            strBuilder = New StringBuilder
            dsTemp = New DataSet

            ' The system query uses the item-reserve resources and the company ID, concatenated as
            ' text.
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL1 & company_id)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL2)

            dbconn.OpenDB()
            sqlDa.SelectCommand = New SqlClient.SqlCommand
            sqlDa.SelectCommand.Connection = dbconn.DBConnection
            sqlDa.SelectCommand.CommandText = strBuilder.ToString
            sqlDa.SelectCommand.CommandTimeout = gintCommandTimeOut
            sqlDa.Fill(dsTemp, dbtmpCompositeSystem)

            strBuilder = New StringBuilder
            ' Only this first copy carries the row limit when intRowLimit is not -1.
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3A & strLimitRows & " dbo.ItemView.NameID, dbo.ItemView.StockQty, dbo.ItemView.Reserve, ")
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3B)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3C)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3D)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3E)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3F)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3G)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3H & company_id)
            If strwhereclause.ToString <> String.Empty Then
                strBuilder.Append(My.Resources.Resources.Spc_AND & strwhereclause)
            End If
            ' The second copy follows an ORDER BY on dbo.Unit.Code and repeats the column list,
            ' tables and company filter without a row limit.
            strBuilder.Append(My.Resources.Resources.Spc_Order_By & " dbo.Unit.Code " & My.Resources.Resources.Rpt_AlertItemReserve_SQL3A & " dbo.ItemView.NameID, dbo.ItemView.StockQty, dbo.ItemView.Reserve, ")
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3B)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3C)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3D)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3E)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3F)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3G)
            strBuilder.Append(My.Resources.Resources.Rpt_AlertItemReserve_SQL3H & company_id)
            ' The same caller condition is appended again, so it must also hold in this second
            ' copy.
            If strwhereclause.ToString <> String.Empty Then
                strBuilder.Append(My.Resources.Resources.Spc_AND & strwhereclause)
            End If

            strBuilder.Append(My.Resources.Resources.Spc_Order_By & " name ")

            sqlDa.SelectCommand = New SqlClient.SqlCommand
            sqlDa.SelectCommand.Connection = dbconn.DBConnection
            sqlDa.SelectCommand.CommandText = strBuilder.ToString
            sqlDa.SelectCommand.CommandTimeout = gintCommandTimeOut
            ' The view rows land in ds under dbtmpCompositeView, ready for the merge below.
            sqlDa.Fill(ds, dbtmpCompositeView)

            ' System texts are joined with conMarkComma into the view row whose ID matches the
            ' system row's first column.
            With ds.Tables(dbtmpCompositeView)
                ' Merge All Row into the 1st Column
                For intRow = 0 To dsTemp.Tables(dbtmpCompositeSystem).Rows.Count - 1
                    For intRev = 0 To .Rows.Count - 1
                        If dsTemp.Tables(dbtmpCompositeSystem).Rows(intRow).Item(0).ToString = .Rows(intRev).Item(conDBtmpCompositeView_Id).ToString Then
                            If .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString <> String.Empty Then
                                .Rows(intRev).Item(conDBtmpCompositeView_Column) = .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString & conMarkComma
                            End If
                            .Rows(intRev).Item(conDBtmpCompositeView_Column) = .Rows(intRev).Item(conDBtmpCompositeView_Column).ToString & dsTemp.Tables(dbtmpCompositeSystem).Rows(intRow).Item(1).ToString
                        End If
                    Next
                Next
            End With

            sqlDa.Dispose()
            dbconn.CloseDB()

            strBuilder = Nothing
            dsTemp = Nothing

        Catch ex As Exception
            ' On failure the error flag is set and a message is shown, and ds is returned without
            ' the merge.
            gbolIsError = True
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, My.Resources.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            sqlDa.Dispose()
            dbconn.CloseDB()
            strBuilder = Nothing
            dsTemp = Nothing
        End Try

        Return ds
    End Function

#End Region


End Class

' Builds and runs four price and purchase-bill report queries, each adding rows to table
' cTblReports in the caller's DataSet. The SQL is assembled from named constants for keywords,
' tables and fields, around the company id, an optional raw WHERE fragment and an optional row
' limit. The two bill reports take their column list from a clsCustomInfoOp loaded with a stored
' custom layout. Every method runs the same sequence: new adapter and builder, open dbconn, fill
' with gi_ConnectionTimeout, dispose, close, clear the builder. On error each method shows a
' dialog, sets ev and still returns ds.
Imports System.ServiceProcess
Imports System.Data.SqlClient
Imports System.Text
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports Microsoft.SqlServer.Management.Smo.Wmi
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Partial Public Class clsReports

#Region "Reports Interface"

    Dim ds2 As DataSet
    ''' <summary>
    ''' A shared builder. Each method replaces it at the start and sets it to Nothing at the end, on
    ''' both the success and the error path.
    ''' </summary>
    Dim Sqlstr As StringBuilder
#End Region
    ''' <summary>
    ''' Purchase price history. Item rows are joined to prices, stock and company, then limited to
    ''' company_id and to the status and approval/closing-date conditions in the constants.
    ''' intRowLimit -1 means no limit. Any other value puts cstrTopSQL and the count after the
    ''' select keyword.
    ''' </summary>
    Public Function GetPurchasePriceHist(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = cstrTopSQL & intRowLimit
        End If
        Try
            da = New SqlClient.SqlDataAdapter

            Sqlstr = New StringBuilder

            Sqlstr.Append(cstrSelectSQL & strRowLimit & cstrSpace)
            Sqlstr.Append("Item_id, price_id, Item_code, Item_descp1,")
            Sqlstr.Append("Stock_code, Min_Issue_Qty, Purchase_price, ")
            Sqlstr.Append("Curr_Code, Curr_Rate, company_uenno ")
            Sqlstr.Append(cstrFromSQL & crlf &
                          cstrLeftOuterJoin & cCrlfClrTblPrice & cstrSpace & crlf)
            ' The prices table is left outer joined on item id. Stock is then right outer joined
            ' on its item id, and company on the store key.
            Sqlstr.Append(cstrOn & cTblPrices & cstrDotSpace & cFldPricesItemId & cstrSpace & cstrEqualsSpace & cTblItem & cstrDotSpace & cFldItemId & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblStock & cstrSpace & crlf &
                          cstrOn & cTblStock & cstrDotSpace & cFldStockItemId & cstrSpace & cstrEqualsSpace & cTblItem & cstrDotSpace & cFldItemId & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblCompany & cstrSpace & crlf &
                          cstrOn & cTblCompany & cstrDotSpace & cFldCompanyStoreIDKey & cstrSpace & cstrEqualsSpace & cTblStock & cstrDotSpace & cFldStockStoreIDKey & crlf)

            ' Store keys are cast to INT before being compared with company_id. This method checks
            ' three of them, including both the stock side and the company side.
            Sqlstr.Append(cstrWhere & cstrFunOne & " AS INT) = " & company_id & cstrFunTwo)
            Sqlstr.Append(cstrAnd & "CAST(" & cTblStock & "." & cFldStockStoreIDKey & " AS INT) = " & company_id & cstrSpace)
            Sqlstr.Append(cstrAnd & "CAST(" & cTblCompany & "." & cFldCompanyStoreIDKey & " AS INT) = " & company_id & cstrSpace)

            ' strwhereclause is appended verbatim after cstrAnd. It must be a complete condition
            ' using the joined tables' column names.
            If strwhereclause.ToString <> String.Empty Then
                Sqlstr.Append(cstrAnd & strwhereclause)
            End If

            Sqlstr.Append(cstrAndSpace & cFldItemStatus & cstrSpace & cstrEqualsSpace & cstrSingleQuote & cstrUnapprStatus & cstrSingleQuote)
            Sqlstr.Append(cstrAnd & cFldApprDate & cstrSpace & cstrIsNull & cstrSpace & cstrAndSpace & cFldClosingDate & cstrSpace & cstrIsNotNull)
            Sqlstr.Append(cstrAnd & cFldApprDate & cstrSpace & cstrLargerSign & cFldClosingDate)
            ' The sort columns come from cstrOrderbyclsReports followed by cstrOrderbyclsReports2.
            Sqlstr.Append(cstrOrderby)
            Sqlstr.Append(cstrOrderbyclsReports & cstrOrderbyclsReports2)

            dbconn.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = Sqlstr.ToString
            da.SelectCommand.CommandTimeout = gi_ConnectionTimeout
            ' All four reports fill the same table name. Reusing one DataSet across them puts
            ' their rows into one table.
            da.Fill(ds, cTblReports)
            da.Dispose()
            dbconn.CloseDB()
            Sqlstr = Nothing
        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            Sqlstr = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Sales price history with six price levels per item. Only the item's highest price id is
    ''' kept. strwhereclause filters the outer query, and strwhereclause2 filters only the inner
    ''' price lookup.
    ''' </summary>
    Public Function GetSalesPriceHist(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal strwhereclause2 As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = cstrTopSQL & intRowLimit
        End If
        Try
            da = New SqlClient.SqlDataAdapter

            Sqlstr = New StringBuilder

            Sqlstr.Append(cstrSelectSQL & strRowLimit & cstrSpace)
            Sqlstr.Append("Item_id, price_id, Item_code, Item_descp1,")
            Sqlstr.Append("Min_issue_qty, Item_price1, ")
            Sqlstr.Append("Item_price2, Item_price3, Item_price4, ")
            Sqlstr.Append("Item_price5, Item_price6, company_uenno ")
            Sqlstr.Append(cstrFromSQL & cstrSpace & crlf &
                          cstrLeftOuterJoin & cTblStkGrp & cstrSpace & crlf)
            ' The stock group joins on the item's first group key and prices join on the item id,
            ' both as left outer joins. Stock and company are then right outer joined.
            Sqlstr.Append(cstrOn & cTblStkGrp & cstrDotSpace & cFldStkGrpKey & cstrSpace & cstrEqualsSpace & cTblItem & cstrDotSpace & cFldItemGrpKey1 & crlf &
                          cstrLeftOuterJoin & cTblPrices & cstrSpace & crlf &
                          cstrOn & cTblPrices & cstrDotSpace & cFldPricesItemId & cstrSpace & cstrEqualsSpace & cTblItem & cstrDotSpace & cFldItemId & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblStock & cstrSpace & crlf &
                          cstrOn & cTblStock & cstrDotSpace & cFldStockItemId & cstrSpace & cstrEqualsSpace & cTblItem & cstrDotSpace & cFldItemId & crlf &
                          cstrRIGHTOuterJoin & cTblCompany & cstrSpace & crlf &
                          cstrOn & cTblCompany & cstrDotSpace & cFldCompanyStoreIDKey & cstrSpace & cstrEqualsSpace & cTblStock & cstrDotSpace & cFldStockStoreIDKey & crlf)

            Sqlstr.Append(cstrWhere & cstrFunOne & " AS INT) = " & company_id & cstrFunTwo)
            Sqlstr.Append(cstrAnd & "CAST(" & cTblStock & "." & cFldStockStoreIDKey & " AS INT) = " & company_id & cstrSpace)

            If strwhereclause.ToString <> String.Empty Then
                Sqlstr.Append(cstrAnd & strwhereclause)
            End If

            Sqlstr.Append(cstrAndSpace & cFldItemStatus & cstrSpace & cstrEqualsSpace & cstrSingleQuote & cstrUnapprStatus & cstrSingleQuote)
            Sqlstr.Append(cstrAnd & cFldApprDate & cstrSpace & cstrIsNull & cstrSpace & cstrAndSpace & cFldClosingDate & cstrSpace & cstrIsNotNull)
            Sqlstr.Append(cstrAnd & cFldApprDate & cstrSpace & cstrLargerSign & cFldClosingDate)
            Sqlstr.Append(cstrAndSpace)

            ' A row is kept only if its price id equals the first price id of its item when sorted
            ' descending, which is the highest. For an item with price ids 3, 7 and 9, only the
            ' row with 9 remains.
            Sqlstr.Append(cFldPricesId & cstrSpace & cstrEqualsSpace & "(" & cstrSelectSQL & cstrTopSQL & "1" & cstrSpace)
            Sqlstr.Append(cFldPricesId & cstrSpace & cstrFromSQL & cstrSpace & cTblPrices & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblStock & cstrSpace & crlf)
            Sqlstr.Append(cstrOn & cTblStock & cstrDotSpace & cFldStockItemId & cstrSpace & cstrEqualsSpace & cTblPrices & cstrDotSpace & cFldPricesItemId & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblCompany & cstrSpace & crlf)
            Sqlstr.Append(cstrOn & cTblCompany & cstrDotSpace & cFldCompanyStoreIDKey & cstrSpace & cstrEqualsSpace & cTblStock & cstrDotSpace & cFldStockStoreIDKey & crlf)
            ' The subquery is correlated to the outer item by item id. It repeats the company
            ' conditions, so the chosen price belongs to the same company's stock.
            Sqlstr.Append(cstrWhere & cTblPrices & cstrDotSpace & cFldPricesItemId & cstrSpace)
            Sqlstr.Append(cstrEqualsSpace & cTblItem & cstrDotSpace & cFldItemId & crlf)
            Sqlstr.Append(cstrAnd & cstrFunOne & " AS INT) = " & company_id & cstrFunTwo)
            Sqlstr.Append(cstrAnd & "CAST(" & cTblStock & "." & cFldStockStoreIDKey & " AS INT) = " & company_id & cstrSpace)

            If strwhereclause2.ToString <> String.Empty Then
                ' strwhereclause2 is prefixed with the prices table and cstrDotSpace. The caller
                ' therefore passes a condition that starts with an unqualified prices column.
                Sqlstr.Append(cstrAnd & cTblPrices & cstrDotSpace & strwhereclause2)
            End If

            ' The descending sort plus ")" closes the subquery, and the outer sort follows.
            Sqlstr.Append(cstrOrderby & cFldPricesId & cstrSpace & cstrDescend & ")" & crlf)
            Sqlstr.Append(cstrOrderby)
            Sqlstr.Append(cstrOrderbyclsReports)
            Sqlstr.Append(cstrOrderbyclsReports2)

            dbconn.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = Sqlstr.ToString
            da.SelectCommand.CommandTimeout = gi_ConnectionTimeout
            da.Fill(ds, cTblReports)
            da.Dispose()
            dbconn.CloseDB()
            Sqlstr = Nothing
        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            da.Dispose()
            dbconn.CloseDB()
            Sqlstr = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Purchase bill detail with a caller-defined column layout. The layout is restored from
    ''' cCustomReportName and cRepColStr before any column string is read. Bill rows join stock by
    ''' store id, stock joins item, and company joins by store key.
    ''' </summary>
    Public Function GetPurchaseBillDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = cstrTopSQL & intRowLimit
        End If

        Try
            Dim clsCusIro As New clsCustomInfoOp

            clsCusIro.RestoreCustomLName(cCustomReportName)
            clsCusIro.ReserveColStr(cRepColStr)

            da = New SqlClient.SqlDataAdapter
            ds2 = New DataSet
            Sqlstr = New StringBuilder

            Sqlstr.Append(cstrSelectSQL & strRowLimit & cstrSpace)

            ' The select list is GetColStrBuilderAs with its last character removed. The ORDER BY
            ' uses GetColStrBuilder with trailing commas and spaces trimmed, so "a, b, " becomes
            ' "a, b".
            Sqlstr.Append(clsCusIro.RemoveLastChar(clsCusIro.GetColStrBuilderAs))

            Sqlstr.Append(cstrFromSQL & crlf)

            Sqlstr.Append(cstrLeftOuterJoin & cTblStock & cstrSpace & crlf &
                          cstrOn & cTblStock & cstrDotSpace & cFldStockId & cstrSpace & cstrEqualsSpace & cTblPurBillDetail & cstrDotSpace & cFldPurBillDetailITEMSTOREID & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblItem & cstrSpace & crlf &
                          cstrOn & cTblItem & cstrDotSpace & cFldItemId & cstrSpace & cstrEqualsSpace & cTblStock & cstrDotSpace & cFldStockItemId & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblCompany & cstrSpace & crlf)
            Sqlstr.Append(cstrOn & cTblCompany & cstrDotSpace & cFldCompanyStoreIDKey & cstrSpace & cstrEqualsSpace & cTblStock & cstrDotSpace & cFldStockStoreIDKey & crlf)
            ' Only the company store key is cast and compared here. The price reports also check
            ' the stock store key.
            Sqlstr.Append(cstrWhere & "CAST(" & cTblCompany & "." & cFldCompanyStoreIDKey & " AS INT) " & " = " & company_id & "")

            If strwhereclause.ToString <> String.Empty Then
                Sqlstr.Append(cstrAnd & strwhereclause)
            End If

            ' Rows are sorted by the whole layout column list, in layout order.
            Sqlstr.Append(cstrOrderby & cstrSpace & clsCusIro.GetColStrBuilder.TrimEnd(","c, " "c))

            dbconn.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = Sqlstr.ToString
            da.SelectCommand.CommandTimeout = gi_ConnectionTimeout
            da.Fill(ds, cTblReports)
            da.Dispose()
            dbconn.CloseDB()
            Sqlstr = Nothing
        Catch ex As Exception
            ev = True
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            Sqlstr = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' The same query as GetPurchaseBillDetails, plus a GROUP BY over the layout column list. Every
    ''' entry in the GetColStrBuilderAs select list must therefore be a grouped column or an
    ''' aggregate, as SQL Server requires.
    ''' </summary>
    Public Function GetPurchaseBillSummary(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strRowLimit As String = ""
        If intRowLimit <> -1 Then
            strRowLimit = cstrTopSQL & intRowLimit
        End If

        Try
            Dim clsCusIro As New clsCustomInfoOp

            clsCusIro.RestoreCustomLName(cCustomReportName)
            clsCusIro.ReserveColStr(cRepColStr)
            da = New SqlClient.SqlDataAdapter
            ds2 = New DataSet
            Sqlstr = New StringBuilder

            Sqlstr.Append(cstrSelectSQL & strRowLimit & cstrSpace)

            Sqlstr.Append(clsCusIro.RemoveLastChar(clsCusIro.GetColStrBuilderAs))

            Sqlstr.Append(cstrFromSQL & crlf)

            Sqlstr.Append(cstrLeftOuterJoin & cTblStock & cstrSpace & crlf &
                          cstrOn & cTblStock & cstrDotSpace & cFldStockId & cstrSpace & cstrEqualsSpace & cTblPurBillDetail & cstrDotSpace & cFldPurBillDetailITEMSTOREID & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblItem & cstrSpace & crlf &
                          cstrOn & cTblItem & cstrDotSpace & cFldItemId & cstrSpace & cstrEqualsSpace & cTblStock & cstrDotSpace & cFldStockItemId & crlf)
            Sqlstr.Append(cstrRIGHTOuterJoin & cTblCompany & cstrSpace & crlf)
            Sqlstr.Append(cstrOn & cTblCompany & cstrDotSpace & cFldCompanyStoreIDKey & cstrSpace & cstrEqualsSpace & cTblStock & cstrDotSpace & cFldStockStoreIDKey & crlf)
            Sqlstr.Append(cstrWhere & "CAST(" & cTblCompany & "." & cFldCompanyStoreIDKey & " AS INT) " & " = " & company_id & "")

            If strwhereclause.ToString <> String.Empty Then
                Sqlstr.Append(cstrAnd & strwhereclause)
            End If

            Sqlstr.Append(cstrGroupBy)

            ' The column list is read twice, once for GROUP BY and once for ORDER BY, so both
            ' clauses hold identical columns.
            Sqlstr.Append(cstrSpace & clsCusIro.GetColStrBuilder.TrimEnd(","c, " "c))
            Sqlstr.Append(cstrOrderby & cstrSpace & clsCusIro.GetColStrBuilder.TrimEnd(","c, " "c))

            dbconn.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = dbconn.DBConnection
            da.SelectCommand.CommandText = Sqlstr.ToString
            da.SelectCommand.CommandTimeout = gi_ConnectionTimeout
            da.Fill(ds, cTblReports)
            da.Dispose()
            dbconn.CloseDB()
            Sqlstr = Nothing
        Catch ex As Exception
            ev = True
            ' The error is shown in a dialog rather than rethrown, and ds is returned either way.
            XtraMessageBox.Show(ex.Message, My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            da.Dispose()
            Sqlstr = Nothing
        End Try
        Return ds
    End Function

End Class

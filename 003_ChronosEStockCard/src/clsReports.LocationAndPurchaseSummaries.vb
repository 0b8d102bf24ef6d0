' Loads report data for locations, item mappings, supplier transactions and purchase summaries
' into a DataSet the caller passes in, one named table per method. Each method builds its SQL as
' text and adds the caller's filter. It then opens the DBsetting connection, fills a table through
' a SqlDataAdapter with the settings' timeout, disposes the adapter and closes the connection. The
' adapter and the StringBuilder sit in fields that all the methods share, so when one method calls
' another, as the location query calls GetLocationFixedItem, the call replaces both fields. On an
' exception a method raises the shared failed-query flag, shows the message and still returns the
' DataSet, which may be partly filled.
#Region "Imports"

Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
#End Region

Partial Public Class clsReports
    ''' <summary>
    ''' Every query method shares this field. Each method puts a new adapter here at the start and
    ''' disposes it at the end, in the Catch as well.
    ''' </summary>
    Private objMySqlDataAdapter As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Holds the SQL text while it is built. Each method sets it to Nothing when done, so it holds
    ''' text only between those two points.
    ''' </summary>
    Private mySqlString As StringBuilder
    Private dsGetData As DataSet

#Region "Method"

#Region " Item And Location Maintenance"
    ''' <summary>
    ''' Fills tblLocation, then tblItemMapping through GetLocationFixedItem, then writes location
    ''' codes into the mapping rows' storage_area column. The same strwhereclause goes into both
    ''' queries, so it may name only columns both queries can see. An intRowLimit of -1 means no
    ''' limit. A limit of 20 gives "SELECT Top 20 loc_id, ..." and limits the locations only, not
    ''' the mapping rows.
    ''' </summary>
    Public Function GetLocationMasterMainteneance(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then strLimit = "Top " & CStr(intRowLimit)

        Try
            objMySqlDataAdapter = New SqlClient.SqlDataAdapter
            mySqlString = New StringBuilder
            dsGetData = New DataSet

            mySqlString.Append("SELECT " + strLimit + " ")
            mySqlString.Append("loc_id, loc_code, ")
            mySqlString.Append("loc_desc, loc_address ")
            mySqlString.Append("FROM tblLocation ")

            ' An empty filter adds nothing. Any other text follows WHERE as written and is not
            ' quoted or checked.
            If strwhereclause.ToString <> String.Empty Then
                mySqlString.Append(" where " + strwhereclause)
            End If

            mySqlString.Append(" ORDER BY loc_code")
            dbconn.OpenDB()


            objMySqlDataAdapter.SelectCommand = New SqlClient.SqlCommand
            objMySqlDataAdapter.SelectCommand.Connection = dbconn.DBConnection
            objMySqlDataAdapter.SelectCommand.CommandText = mySqlString.ToString
            objMySqlDataAdapter.SelectCommand.CommandTimeout = gcGlobalDataSet.Connection_TimeOut
            ' Fill adds rows to the caller's tblLocation table and creates that table if it is
            ' absent. Rows already there stay, so a reused DataSet gains more rows.
            objMySqlDataAdapter.Fill(ds, "tblLocation")

            ' Opens and closes the connection itself and replaces objMySqlDataAdapter and
            ' mySqlString. After it returns, mySqlString is Nothing, and the adapter disposed
            ' below is the one this call made.
            GetLocationFixedItem(dbconn, company_id, ds, strwhereclause)

            Dim i, j As Integer
            ' For each location, finds the first mapping row with the same loc_code and stops
            ' there. An empty storage_area becomes the code: "" with L01 gives "L01". A single
            ' value gains the code: "A" with L01 gives "A, L01". A value that already holds ", "
            ' is left alone, so at most two codes are joined.
            For i = 0 To ds.Tables("tblLocation").Rows.Count - 1
                With ds.Tables("tblItemMapping")
                    For j = 0 To .Rows.Count - 1
                        If .Rows(j).Item("loc_code").ToString = ds.Tables("tblLocation").Rows(i).Item("loc_code").ToString Then
                            If .Rows(j).Item("storage_area").ToString = String.Empty Then
                                .Rows(j).Item("storage_area") = ds.Tables("tblLocation").Rows(i).Item("loc_code").ToString
                                Exit For
                            Else
                                If InStr(.Rows(j).Item("storage_area").ToString, ", ") = 0 Then
                                    .Rows(j).Item("storage_area") = .Rows(j).Item("storage_area").ToString + ", " + ds.Tables("tblLocation").Rows(i).Item("loc_code").ToString
                                End If
                                Exit For
                            End If
                        End If
                    Next
                End With
            Next

            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        Catch Ex As Exception
            ' gblnError is one of the names of the shared failed-query flag. No exception leaves
            ' the method: it shows the message and goes on to return.
            gblnError = True
            XtraMessageBox.Show((Ex.Message), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        End Try
        ' Returns the same DataSet object it was given, with whatever tables were filled before
        ' any failure.
        Return ds
    End Function

    ''' <summary>
    ''' Fills tblItemMapping with one row per item mapping, joined to its item and to the company's
    ''' work orders, each row tagged lokasi_item 'Okay'. The work-order join matches on the item
    ''' only, so an item with three work orders for the company gives three matching mapping rows.
    ''' </summary>
    Public Function GetLocationFixedItem(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "") As DataSet

        Try
            objMySqlDataAdapter = New SqlClient.SqlDataAdapter
            mySqlString = New StringBuilder


            mySqlString.Append("SELECT itmap_id, tblItem.item_id, itm_code, itm_name, loc_code, 'Okay' as lokasi_item ")
            mySqlString.Append("FROM tblItemMapping INNER JOIN tblItem ON tblItem.item_id=tblItemMapping.item_id ")
            mySqlString.Append("INNER JOIN tblWorkOrder ON tblWorkOrder.item_id=tblItemMapping.item_id ")
            ' company_id is written into the SQL as digits through CType. Because it is an
            ' Integer, this part can only be a number.
            mySqlString.Append("WHERE tblWorkOrder.company_id = " + CType(company_id, String))

            ' The filter is joined with AND and no parentheses. A filter that contains OR must
            ' bring its own parentheses, or it widens the result past the company condition.
            If strwhereclause.ToString <> String.Empty Then
                mySqlString.Append(" AND " + strwhereclause)
            End If

            mySqlString.Append(" ORDER BY itm_code, loc_code")

            dbconn.OpenDB()


            objMySqlDataAdapter.SelectCommand = New SqlClient.SqlCommand
            objMySqlDataAdapter.SelectCommand.Connection = dbconn.DBConnection
            objMySqlDataAdapter.SelectCommand.CommandText = mySqlString.ToString
            objMySqlDataAdapter.SelectCommand.CommandTimeout = gcGlobalDataSet.Connection_TimeOut
            objMySqlDataAdapter.Fill(ds, "tblItemMapping")
            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        Catch Ex As Exception
            gblnError = True
            XtraMessageBox.Show((Ex.Message), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            objMySqlDataAdapter.Dispose()
            mySqlString = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Fills Report_ItemSupplierTxn with one row per supplier-transaction line. Each row holds the
    ''' date, supplier, item, the ordered quantity from the outstanding row of the same item and
    ''' transaction, and the delivered and received quantities. The inner joins drop any line that
    ''' has no supplier, item or outstanding row.
    ''' </summary>
    Public Function GetItemSupplierTxn(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then strLimit = "Top " & CStr(intRowLimit)

        Try
            objMySqlDataAdapter = New SqlClient.SqlDataAdapter
            mySqlString = New StringBuilder


            mySqlString.Append("SELECT " + strLimit + " ")
            mySqlString.Append("tblSupplierTxn.sup_txn_id, sup_txn_date, tblSupplier.sup_name, ")
            mySqlString.Append("tblItem.item_id, tblItem.itm_code, tblItem.itm_name, ")
            mySqlString.Append("tblSupplierOutstanding.qty_ordered, tblSupplierTxnDetail.qty_delivered, tblSupplierTxnDetail.qty_received ")
            mySqlString.Append("FROM tblSupplierTxn INNER JOIN tblSupplier ON tblSupplier.sup_id=tblSupplierTxn.sup_id ")
            mySqlString.Append("INNER JOIN tblSupplierTxnDetail ON tblSupplierTxnDetail.sup_txn_id=tblSupplierTxn.sup_txn_id INNER JOIN tblItem ON tblItem.item_id = tblSupplierTxnDetail.item_id ")
            mySqlString.Append("INNER JOIN tblSupplierOutstanding ON tblSupplierOutstanding.item_id = tblItem.item_id AND tblSupplierOutstanding.sup_txn_id = tblSupplierTxn.sup_txn_id ")

            mySqlString.Append("WHERE tblSupplierTxn.company_id = " + CType(company_id, String))

            If strwhereclause.ToString <> String.Empty Then
                mySqlString.Append(" AND " + strwhereclause)
            End If

            ' Sorted by transaction id first, so date and supplier only break ties within one id.
            ' With TOP, the lowest ids are kept.
            mySqlString.Append(" ORDER BY sup_txn_id, ")
            mySqlString.Append("sup_txn_date, ")
            mySqlString.Append("sup_name")


            dbconn.OpenDB()


            objMySqlDataAdapter.SelectCommand = New SqlClient.SqlCommand
            objMySqlDataAdapter.SelectCommand.Connection = dbconn.DBConnection
            objMySqlDataAdapter.SelectCommand.CommandText = mySqlString.ToString
            objMySqlDataAdapter.SelectCommand.CommandTimeout = gcGlobalDataSet.Connection_TimeOut
            objMySqlDataAdapter.Fill(ds, "Report_ItemSupplierTxn")

            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        Catch Ex As Exception
            gblnError = True
            XtraMessageBox.Show((Ex.Message), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        End Try
        Return ds
    End Function

#End Region

#Region "Purchase Report"

    ''' <summary>
    ''' Fills Report_PurchaseBySupplierSumm with one row per transaction date and supplier name. The
    ''' amount sums currency_price × convertion_rate × qty_delivered over the detail lines: lines of
    ''' 2.50 × 4 × 10 and 1.00 × 4 × 5 give 100 + 20 = 120.
    ''' </summary>
    Public Function GetPurchaseBySupplierSumm(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then strLimit = "Top " & CStr(intRowLimit)

        Try
            objMySqlDataAdapter = New SqlClient.SqlDataAdapter
            mySqlString = New StringBuilder


            ' TOP applies to the outer query after the ascending sort by amount, so a limit of 5
            ' keeps the five smallest amounts.
            mySqlString.Append("SELECT " + strLimit + " ")
            mySqlString.Append("sup_txn_date, sup_name As Supplier, amount from ")
            mySqlString.Append("(SELECT tblsupplierteximn.sup_txn_date, tblsupplier.sup_name, sum(tblsupplierteximnDetail.currency_price*tblsupplierteximnDetail.convertion_rate*qty_delivered) as amount FROM tblsupplierteximn, tblsupplierteximnDetail, tblsupplier ")
            mySqlString.Append("WHERE tblsupplierteximn.company_id = " + CType(company_id, String) + " ")
            mySqlString.Append("AND tblsupplierteximn.sup_txn_id ")
            mySqlString.Append("=tblsupplierteximnDetail.sup_txn_id ")
            mySqlString.Append("AND tblsupplier.sup_id")
            mySqlString.Append("= tblsupplierteximn.sup_id")

            ' The filter lands inside the subquery, before GROUP BY. It therefore restricts detail
            ' rows and may use the inner tables' columns, but not the computed amount.
            If strwhereclause.ToString <> String.Empty Then
                mySqlString.Append(" AND " + strwhereclause)
            End If

            ' Grouping is by supplier name, not sup_id, so two suppliers with the same name on one
            ' date fall into one row.
            mySqlString.Append(" GROUP BY tblsupplierteximn.sup_txn_date,tblsupplier.sup_name) as tblsutable order by amount asc, sup_txn_date")


            dbconn.OpenDB()


            objMySqlDataAdapter.SelectCommand = New SqlClient.SqlCommand
            objMySqlDataAdapter.SelectCommand.Connection = dbconn.DBConnection
            objMySqlDataAdapter.SelectCommand.CommandText = mySqlString.ToString
            objMySqlDataAdapter.SelectCommand.CommandTimeout = gcGlobalDataSet.Connection_TimeOut
            objMySqlDataAdapter.Fill(ds, "Report_PurchaseBySupplierSumm")

            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        Catch Ex As Exception
            gblnError = True
            XtraMessageBox.Show((Ex.Message), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            objMySqlDataAdapter.Dispose()
            mySqlString = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Fills Report_PurchaseBySupplierDetail with one row per delivered detail line. Each line is
    ''' priced at the unit_price of the outstanding row for the same item and transaction: 12.00 × 5
    ''' delivered gives an amount of 60.00.
    ''' </summary>
    Public Function GetPurchaseBySupplierDetails(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then strLimit = "Top " & CStr(intRowLimit)

        Try
            objMySqlDataAdapter = New SqlClient.SqlDataAdapter
            mySqlString = New StringBuilder


            mySqlString.Append("SELECT " + strLimit + " ")
            mySqlString.Append("sup_txn_date As TransactionDate, ")
            mySqlString.Append("sup_name As Supplier, ")
            mySqlString.Append("itm_code As ItemNumber, ")
            mySqlString.Append("itm_name As ItemName, ")
            mySqlString.Append("unit_price As UnitPrice, ")
            mySqlString.Append("item_unit As Unit, ")
            mySqlString.Append("qty_delivered, ")
            mySqlString.Append("amount from ")

            mySqlString.Append("(SELECT ")
            mySqlString.Append("tblsupplierteximn.sup_txn_date, ")
            mySqlString.Append("tblsupplier.sup_name, ")
            mySqlString.Append("tblitem.itm_code, ")
            mySqlString.Append("tblitem.itm_name, ")
            mySqlString.Append("tblsupplieroutstanding.unit_price, ")
            mySqlString.Append("tblitem.item_unit, ")
            mySqlString.Append("tblsupplierteximnDetail.qty_delivered, ")
            mySqlString.Append("(tblsupplieroutstanding.unit_price*tblsupplierteximnDetail.qty_delivered) as amount ")

            mySqlString.Append("FROM tblsupplierteximn ")
            mySqlString.Append("inner join tblsupplierteximnDetail ON tblsupplierteximn.sup_txn_id =tblsupplierteximnDetail.sup_txn_id ")
            mySqlString.Append("inner join tblsupplier ON tblsupplier.sup_id= tblsupplierteximn.sup_id ")
            mySqlString.Append("inner join tblitem ON tblitem.item_id=tblsupplierteximnDetail.item_id ")
            ' This join matches on the item only. The WHERE condition below ties it to the same
            ' transaction, which gives one price per line as long as a transaction holds one
            ' outstanding row per item.
            mySqlString.Append("inner join tblsupplieroutstanding ON tblsupplieroutstanding.item_id = tblitem.item_id ")


            mySqlString.Append("WHERE tblsupplierteximn.company_id = " + CType(company_id, String) + " ")
            mySqlString.Append("AND tblsupplieroutstanding.sup_txn_id = tblsupplierteximn.sup_txn_id")

            ' The filter is ANDed inside the subquery. It can use inner column names such as
            ' sup_txn_date and sup_name, but not outer aliases such as TransactionDate.
            If strwhereclause.ToString <> String.Empty Then
                mySqlString.Append(" AND " + strwhereclause)
            End If

            mySqlString.Append(") ")
            mySqlString.Append("as tbTable ")
            ' Sorted by date, then supplier, then item number. With TOP, the earliest lines are
            ' kept.
            mySqlString.Append("order by ")
            mySqlString.Append("transactiondate asc, ")
            mySqlString.Append("supplier, ")
            mySqlString.Append("itemnumber")


            dbconn.OpenDB()


            objMySqlDataAdapter.SelectCommand = New SqlClient.SqlCommand
            objMySqlDataAdapter.SelectCommand.Connection = dbconn.DBConnection
            objMySqlDataAdapter.SelectCommand.CommandText = mySqlString.ToString
            objMySqlDataAdapter.SelectCommand.CommandTimeout = gcGlobalDataSet.Connection_TimeOut
            objMySqlDataAdapter.Fill(ds, "Report_PurchaseBySupplierDetail")

            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        Catch Ex As Exception
            gblnError = True
            XtraMessageBox.Show((Ex.Message), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            objMySqlDataAdapter.Dispose()
            mySqlString = Nothing
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Fills Report_PurchaseByItem with the total delivered quantity per item code, name and unit
    ''' across all of the company's supplier transactions: deliveries of 10 and 4 of one item give
    ''' 14.
    ''' </summary>
    Public Function GetPurchaseByItemSumm(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal ds As DataSet, Optional ByVal strwhereclause As String = "", Optional ByVal intRowLimit As Integer = -1) As DataSet
        Dim strLimit As String = ""
        If intRowLimit <> -1 Then strLimit = "Top " & CStr(intRowLimit)

        Try
            objMySqlDataAdapter = New SqlClient.SqlDataAdapter
            mySqlString = New StringBuilder


            mySqlString.Append("SELECT " + strLimit + " ")
            mySqlString.Append("itm_code As ItemNumber, itm_name As ItemName, item_unit As Unit, qty_delivered from ")
            mySqlString.Append("(SELECT tblitem.itm_code, tblitem.itm_name, tblitem.item_unit, sum(tblsupplierteximnDetail.qty_delivered) as qty_delivered ")
            mySqlString.Append("FROM tblsupplierteximn inner join tblsupplierteximnDetail ON tblsupplierteximn.sup_txn_id =tblsupplierteximnDetail.sup_txn_id ")
            ' The supplier join adds no column. It drops transactions that have no supplier row
            ' and lets the filter test supplier fields.
            mySqlString.Append("inner join tblsupplier ON tblsupplier.sup_id= tblsupplierteximn.sup_id ")
            ' tblitem is joined by a comma, and its link to the detail line is set in the WHERE
            ' clause below. Without that condition every item would pair with every line.
            mySqlString.Append(", tblitem ")

            mySqlString.Append("WHERE tblsupplierteximn.company_id = " + CType(company_id, String) + " ")
            mySqlString.Append("AND tblitem.item_id=tblsupplierteximnDetail.item_id")

            If strwhereclause.ToString <> String.Empty Then
                mySqlString.Append(" AND " + strwhereclause)
            End If

            mySqlString.Append(" GROUP BY tblitem.itm_code,tblitem.itm_name,tblitem.item_unit")

            mySqlString.Append(") as tbTable ")

            ' The outer sort uses the alias ItemNumber, and TOP keeps the first item codes in that
            ' order.
            mySqlString.Append("order by itemnumber asc")


            dbconn.OpenDB()


            objMySqlDataAdapter.SelectCommand = New SqlClient.SqlCommand
            objMySqlDataAdapter.SelectCommand.Connection = dbconn.DBConnection
            objMySqlDataAdapter.SelectCommand.CommandText = mySqlString.ToString
            objMySqlDataAdapter.SelectCommand.CommandTimeout = gcGlobalDataSet.Connection_TimeOut
            objMySqlDataAdapter.Fill(ds, "Report_PurchaseByItem")

            objMySqlDataAdapter.Dispose()
            dbconn.CloseDB()
            mySqlString = Nothing
        Catch Ex As Exception
            gblnError = True
            XtraMessageBox.Show((Ex.Message), My.Resources.Msg_Title_ERR, MessageBoxButtons.OK, MessageBoxIcon.Error)
            dbconn.CloseDB()
            objMySqlDataAdapter.Dispose()
            mySqlString = Nothing
        End Try
        Return ds
    End Function


#End Region
#End Region

End Class

' Confirms a sales picking against SQL Server and reads how much of a picking is still open.
' ConfirmTxn opens its own connection and runs an upload procedure. It then calls
' UpdatePickingTxnTable, UpdatePickingToSales and UpdatePickStockToSrMovement in that order on
' that one connection, and sends COMMIT TRANSACTION only when all of them succeed. GetRowCount and
' IsPickingStillOpen are shared helpers that open and close a DBsetting and check the summed
' balance dReserveQty-dActualQty of the picking lines. Every query here filters
' SalesPickingRevRelDetail by iCompanyID using the revision transaction number it is given, and
' the nested classes and structures hold search criteria, detail lines and auto-picking results.
Option Strict Off
Option Explicit On

Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.OleDb


''' <summary>
''' Purpose use equip with SQL SERVER 2005 DB
''' 1. Function to Document record from DB procedure
''' 2. Query by using Document ID
''' </summary>
''' <remarks></remarks>
''' 
Partial Public Class clsNewSalesPicking
    ''' <summary>
    ''' ConfirmTxn takes its connection string from this setting and calls CloseDB on it once each
    ''' confirm has finished.
    ''' </summary>
    Private dbConnSetting As DBsetting
    ''' <summary>
    ''' Loads every picking line whose iCompanyID equals the confirm's intRevTxnNo, then runs
    ''' Update_PickingToSales once for each line, reusing one command and one parameter collection.
    ''' Returns False when no lines are found, when an execute reports -1, or on a SqlException;
    ''' other exception types are not caught here and reach the caller.
    ''' </summary>
    Function UpdatePickingToSales(ByRef _confirmInfo As ConfirmInfo, ByRef sqlconn As SqlConnection) As Boolean
        '//add to sales
        Dim bTemp As Boolean = True
        Try
            Dim sqlcommand As New SqlCommand

            Dim sqldataadapter As SqlDataAdapter
            Dim sqldataset As New DataSet
            sqldataadapter = New SqlDataAdapter

            sqlcommand.Connection = sqlconn
            ' The parameters are declared once and reset to DBNull so the same collection can
            ' serve the select, the procedure call and the follow-up queries; the size of
            ' @cLctCode comes from clspick_list.PropCode.
            sqlcommand.Parameters.Add("@XCompanyID", SqlDbType.Int)
            sqlcommand.Parameters.Add("@fQty", SqlDbType.Float)
            sqlcommand.Parameters.Add("@cLctCode", SqlDbType.NVarChar, clspick_list.PropCode)
            sqlcommand.Parameters.Add("@XRevisionNo", SqlDbType.Int)
            sqlcommand.Parameters.Item("@XCompanyID").Value = DBNull.Value
            sqlcommand.Parameters.Item("@fQty").Value = DBNull.Value
            sqlcommand.Parameters.Item("@cLctCode").Value = DBNull.Value
            sqlcommand.Parameters.Item("@XRevisionNo").Value = DBNull.Value

            ' The iCompanyID column is matched against intRevTxnNo, and every query in this file
            ' pairs them the same way.
            sqlcommand.Parameters.Item("@XCompanyID").Value = _confirmInfo.intRevTxnNo
            sqlcommand.CommandText = "SELECT  iRevTxnNo,dBalPickQty as Balance,XRevisionNo FROM SalesPickingRevRelDetail WHERE iCompanyID = @XCompanyID"

            sqldataadapter.SelectCommand = sqlcommand
            sqldataadapter.Fill(sqldataset, "Picking")
            Dim _iInsert As Integer
            If sqldataset.Tables.Contains("Picking") Then
                '//To Update Picking to FROM Sales
                If sqldataset.Tables("Picking").Rows.Count > 0 Then
                    For Each dRow As DataRow In sqldataset.Tables("Picking").Rows
                        ' Rows just filled from the database are not in the Deleted state; the
                        ' check skips any row that is.
                        If dRow.RowState = DataRowState.Deleted Then
                            '//ignore
                        Else
                            ' Parsing goes through ToString, so a NULL balance becomes an empty
                            ' string and Double.Parse throws a FormatException, which the
                            ' SqlException handler does not catch.
                            sqlcommand.Parameters.Item("@fQty").Value = Double.Parse(dRow("Balance").ToString)
                            sqlcommand.Parameters.Item("@XRevisionNo").Value = CInt(dRow("XRevisionNo").ToString)
                            sqlcommand.CommandText = "Update_PickingToSales"
                            ' ExecuteNonQuery gives -1 when the batch reports no affected-row
                            ' count, while a count of 0 still passes. Exit Function returns the
                            ' function's default False, not bTemp.
                            _iInsert = sqlcommand.ExecuteNonQuery()
                            If _iInsert = -1 Then
                                bTemp = False
                                Exit Function
                            End If
                            '///// TO VALIDATE THE LINES = SQL REWRITE AT SALES TABLE
                            Dim rowValue As Object = ExecuteScalar(sqlconn, sqlcommand,
                                "SELECT dDeliveryPickqty FROM SalesRevRelDetail WHERE cSerialNo = @cLctCode AND iRevTxnNo = @XRevisionNo AND iCompanyID = @XCompanyID")
                            ' A DBNull or blank delivery quantity skips the write-back. Otherwise
                            ' the value read is put in @dDeliveryPickqty and written back using
                            ' the same three-key filter.
                            If Not Convert.IsDBNull(rowValue) AndAlso Not CStr(rowValue).Trim() = String.Empty Then

                                sqlcommand.Parameters.Item("@dDeliveryPickqty").Value = CStr(rowValue)
                                sqlcommand.CommandText = "UPDATE SalesRevRelDetail SET dDeliveryPickqty = @dDeliveryPickqty WHERE cSerialNo = @cLctCode  AND iRevTxnNo = @XRevisionNo AND iCompanyID = @XCompanyID"
                                _iInsert = sqlcommand.ExecuteNonQuery()
                                If _iInsert = -1 Then
                                    bTemp = False
                                    Exit Function
                                End If
                            End If
                        End If
                    Next
                Else
                    bTemp = False
                    Exit Function
                End If
            Else
                bTemp = False
                Exit Function
            End If
        Catch ex As SqlException
            ' A SQL error shows a message box and returns False, which sends ConfirmTxn down its
            ' failure path.
            MsgBox(ex.Message)
            bTemp = False
        End Try
        Return bTemp
    End Function
    ''' <summary>
    ''' Marks every picking line of the revision as fully picked by copying dReserveQty into
    ''' dActualQty in one UPDATE. Example: a line reserved 8 with actual 5 becomes actual 8, so its
    ''' balance is 0, which GetRowCount and IsPickingStillOpen treat as nothing left to pick.
    ''' </summary>
    Function UpdatePickingTxnTable(ByRef _ConfirmInfo As ConfirmInfo, ByRef sqlconn As SqlConnection) As Boolean
        '//Function to update ActualQty = ReserveQty
        Dim bTemp As Boolean = True
        Try
            Dim sqlcommand As New SqlCommand
            sqlcommand.Connection = sqlconn
            Dim _iInsert As Integer
            Dim sqlstringbuilder As New StringBuilder
            sqlcommand.Parameters.Add("@iCompanyID", SqlDbType.Int)
            sqlcommand.Parameters.Item("@iCompanyID").Value = _ConfirmInfo.intRevTxnNo
            sqlstringbuilder.Append("UPDATE SalesPickingRevRelDetail SET dActualQty = dReserveQty") '//Confirm Pass, ActualQty will be picked Quantity.
            sqlstringbuilder.Append(" WHERE ")
            sqlstringbuilder.Append("iCompanyID = @iCompanyID")
            sqlcommand.CommandText = sqlstringbuilder.ToString
            _iInsert = sqlcommand.ExecuteNonQuery
            ' Zero rows updated still counts as success; only -1 marks failure.
            If _iInsert = -1 Then bTemp = False
        Catch ex As SqlException
            MsgBox(ex.Message)
            bTemp = False
        End Try
        Return bTemp
    End Function
    ''' <summary>
    ''' Counts all lines of the revision, open or not, but only while their summed balance is above
    ''' zero. Example: lines (reserve 5, actual 5) and (3, 1) sum to 2, so the result is 2. A total
    ''' of 0 or less makes the HAVING clause return no row, ExecuteScalar gives Nothing and Count
    ''' stays 0.
    ''' </summary>
    Shared Function GetRowCount(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Integer
        Dim Count As Integer = 0
        Try
            Using cmd As New SqlClient.SqlCommand
                dbset.OpenDB()
                cmd.Connection = dbset.DBConnection
                cmd.CommandText = "select count(iIDX) from SalesPickingRevRelDetail where iCompanyID=@RevTxnNo having sum(dReserveQty-dActualQty)>0"
                cmd.Parameters.AddWithValue("@RevTxnNo", RevTxnNo)
                Count = cmd.ExecuteScalar()
            End Using
        Catch ex As SqlException
        Finally
            ' Runs whether or not OpenDB or the query failed; a SqlException is swallowed and 0 is
            ' returned.
            dbset.CloseDB()
        End Try
        Return Count
    End Function
    ''' <summary>
    ''' Open means either nothing is reserved yet or some reserved quantity is still unpicked.
    ''' Example: reserve 10 with actual 6 leaves 4, giving True; reserve 10 with actual 10 leaves 0,
    ''' so no row comes back and the result is False.
    ''' </summary>
    Shared Function IsPickingStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim bTemp As Boolean = False
        Try
            dbset.OpenDB()
            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.Parameters.AddWithValue("@RevTxnNo", RevTxnNo)
            ' A row comes back only when something is reserved; nothing reserved, or no lines (a
            ' new picking), gives no row and the picking counts as open.
            cmd.CommandText = "Select sum(dReserveQty) from SalesPickingRevRelDetail where iCompanyID=@RevTxnNo having sum(dReserveQty)<>0"
            If Common.GetInteger(cmd.ExecuteScalar()) = 0 Then
                bTemp = True
                ' Returning inside Try still runs Finally, so the DBsetting connection is closed.
                Return bTemp
            End If
            cmd.CommandText = "Select Sum(dReserveQty-dActualQty) AS Balance from SalesPickingRevRelDetail where iCompanyID=@RevTxnNo having Sum(dReserveQty-dActualQty)>0"
            If Common.GetInteger(cmd.ExecuteScalar()) = 0 Then
                bTemp = False
            Else
                bTemp = True
            End If
        Catch ex As Exception
        Finally
            ' Any exception is swallowed, and if it happens before bTemp is set the picking reads
            ' as closed (False).
            dbset.CloseDB()
        End Try
        Return bTemp
    End Function
    ''' <summary>
    ''' Runs the whole confirm on one new connection and ends with COMMIT TRANSACTION; no BEGIN
    ''' TRANSACTION is sent in this method. Returns True only on the commit path, and returns False
    ''' for a failed step, an exception or an unhandled type.
    ''' </summary>
    Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim sqlcommand As SqlClient.SqlCommand = Nothing
        Dim output As Boolean = False
        ' Only the picking type (DocType.Picking, as the picking tab sends it) is handled; any other type
        ' falls through and returns False without running a step.
        Using sqlconn As New SqlClient.SqlConnection(dbConnSetting.DBConnectionString)
            Try
                sqlconn.Open()
                sqlcommand = New SqlClient.SqlCommand
                Select Case _ConfirmInfo.strType
                    Case DocType.Picking
                        sqlcommand.Connection = sqlconn

                        '/// UPLOAD RECORD
                        sqlcommand.CommandText = "EXEC Proc_SalesPickingUpload "
                        ' Proc_SalesPickingUpload is run with no arguments, so the confirm's
                        ' revision number is not passed to it.
                        sqlcommand.ExecuteNonQuery()

                        ' Each step runs only if the previous one returned True, and all three
                        ' share sqlconn.
                        If UpdatePickingTxnTable(_ConfirmInfo, sqlconn) = False Then
                            ' On failure the message text itself is executed as the command; any
                            ' error it raises goes to the Catch below, which sends ROLLBACK
                            ' TRANSACTION.
                            sqlcommand.CommandText = "Fail to Update TxnTable"
                            sqlcommand.ExecuteNonQuery()
                            Return False
                        End If
                        If UpdatePickingToSales(_ConfirmInfo, sqlconn) = False Then
                            sqlcommand.CommandText = "Fail to Update to Selas..."
                            sqlcommand.ExecuteNonQuery()
                            Return False
                        End If
                        If UpdatePickStockToSrMovement(_ConfirmInfo, sqlconn) = False Then
                            sqlcommand.CommandText = "Fail to Update to StockMovement..."
                            sqlcommand.ExecuteNonQuery()
                            Return False
                        End If
                        ' Reached only when all three steps have returned True.
                        sqlcommand.CommandText = "COMMIT TRANSACTION"
                        sqlcommand.ExecuteNonQuery()
                        Return True

                End Select
            Catch ex As Exception
                ' sqlcommand is still Nothing if Open failed, so no rollback is sent in that case;
                ' an exception from the ROLLBACK itself leaves the method once Finally has run.
                If sqlcommand IsNot Nothing Then
                    sqlcommand.CommandText = "ROLLBACK TRANSACTION"
                    sqlcommand.ExecuteNonQuery()
                    sqlcommand.Dispose()
                End If
            Finally
                ' Closes the connection held by dbConnSetting; sqlconn is disposed by the Using
                ' block, including on the early Return paths.
                dbConnSetting.CloseDB()
            End Try
        End Using
        Return output
    End Function
    ''' <summary>
    ''' Search filter holder. Every string starts empty except strSOReturnNo, which stays Nothing,
    ''' and both dates keep Date's default until set.
    ''' </summary>
    Public Class SearchSalesPickingCriteria
        Public strSoNo As String = String.Empty
        Public strPickingNo As String = String.Empty
        Public strPackListNo As String = String.Empty
        Public strShippingNoList As String = String.Empty
        Public strDONO As String = String.Empty
        Public strInvoiceNo As String = String.Empty
        Public strSOReturnNo As String
        Public strCustomer As String = String.Empty
        Public strStatus As String = String.Empty
        Public CustomerName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As Date
        Public TxnDateTo As Date
        Public ModUser As String = String.Empty
        Public SalesPerson As String = String.Empty
    End Class
    ''' <summary>
    ''' SALES Transaction
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SalesPickingRevRelDetailTable
        Public intIDX As Integer
        Public intRevTxnNo As Integer
        Public strStatus As String = String.Empty
        Public strSONO As String
        Public intSoRevTxnNo As Integer
        Public strItemCode As String
        Public strItemDesc As String
        Public dlbQty As Double
        Public strUOM As String
        Public ItemType As String
        Public dbTotalPickQty As Double = 0.0
        Public dbBalToDel As Double = 0.0
        Public dbBalToInvoice As Double = 0.0
        Public strReserveCol1 As String
        Public strReserveCol2 As String '//UnitPrice
        Public strReserveCol3 As String '//discount 1
        Public strReserveCol4 As String '//discount 2
        Public strReserveCol5 As String
        Public strReserveCol6 As String '//initial move out cost
        Public dtReserveCol7 As Date
        Public dtReserveCol8 As Date '//Expiry Date
        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean
        Public intCompanyID As Integer
        Public strSerialNo As String
        Public strLctCode As String
        Public strStockUOM As String
        Public strStockItemCode As String
        Public strStockPack As String
        ''' <summary>
        ''' dbReserveQty and dbActualQty match the dReserveQty/dActualQty pair whose difference the
        ''' queries above treat as a line's open balance.
        ''' </summary>
        Public dbReserveQty As Double = 0.0
        Public dbActualQty As Double
        Public strReleaseBy As String '//dc table
        Public strLotNo As String   '//dc table
        Public strWoNo As String    '//dc table
        Public strBatchNo As String '//dc table
        Public dtExpiryDate As Date '//dc table
        Public dtProduceDate As Date '//dc table
        Public Ratio As Double
        Public MoreDesc As String = String.Empty
    End Class
    '///USE by DO 
    Public Class AutoPickingResult
        Public GetAutoPickInfo As CheckAutoPickInfo
        Public dsAlloc As DataSet
        ''' <summary>
        ''' Keeps "No Error" until a failure message is stored.
        ''' </summary>
        Public strError As String = "No Error"
        Public dsTotalDetails As DataSet
        ''' <summary>
        ''' MasterInfo is a structure, so assigning it elsewhere copies its three fields instead of
        ''' sharing them.
        ''' </summary>
        Public MasterInfo As SalesPickingMasterTable
    End Class
    Public Structure SalesPickingMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure
    ''' <summary>
    ''' As a structure, each assignment copies every field, including all the reserve columns.
    ''' </summary>
    Public Structure SalesPickingRevRelTable
        Public strRevisionNo As String
        Public strStatus As String
        Public dtTxnDate As Date
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As Date
        Public bMultipleCust As Boolean
        Public strOperationTask As String
        '//Delivery Table
        Public strCustCode As String
        Public strCustName As String
        Public strBillTo As String
        Public strContact As String
        Public strTelNo As String
        Public strFaxNo As String
        Public strCustPoNo As String
        Public strPayTerm As String
        Public strSalesRep As String
        Public strCurrency As String
        Public strShipTo As String
        Public bShipToSame As Boolean
        Public strRemark As String
        Public Priority As String
        Public PickBy As String
        Public intCompanyID As Integer
        Public strReserveCol1 As String
        Public strReserveCol2 As String
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public strReserveCol6 As String
        Public strReserveCol7 As String
        Public strReserveCol8 As String
        Public dtReserveCol9 As Date
        Public dtReserveCol10 As Date
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String
    End Structure
    Public Structure GetTxnCriteria
        Public strPickingNo As String
        Public strSONO As String
        Public intRevTxnNo As Integer
        Public strType As String
    End Structure
End Class

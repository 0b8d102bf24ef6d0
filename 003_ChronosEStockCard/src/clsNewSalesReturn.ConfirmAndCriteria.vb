' Confirms a sales return revision, and defines the data holders used to search and store sales
' returns. ConfirmTxn opens the shared mDBSetting connection and runs a leading statement. It then
' calls the update and check steps in a fixed order; the steps shown here use that connection
' without opening it. If a step fails, ConfirmTxn runs a failure statement and returns False
' before any later step runs. UpdateSalesReturnToCashSalesOrderOrSalesOrder spreads each returned
' quantity across the matching source rows and converts units where they differ, while
' IsSerialCanBeReturned is a shared check that can manage its own connection.
Imports System.Data.SqlClient
Imports RangeCriteria
Imports eStockCardCustomReport
Imports System.Text

Imports System.Data.Common


Partial Public Class clsNewSalesReturn


#Region " Private members "
#End Region

#Region " Confirm "

    ''' <summary>
    ''' Expects mDBSetting.DBConnection to be open already, as ConfirmTxn leaves it. One command and
    ''' adapter are reused for the header query, the per-row lookups and every update. An update
    ''' that changes other than exactly one row stops the method at once with False, and updates
    ''' already made stay for the caller to handle.
    ''' </summary>
    Public Function UpdateSalesReturnToCashSalesOrderOrSalesOrder(ByRef _confirmInfo As ConfirmInfo) As Boolean
        Dim bResult As Boolean = True
        Try
            Dim cmd As New SqlCommand
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter
            Dim intResult As Integer
            cmd.Connection = mDBSetting.DBConnection
            ' FromType chooses both the revision query and, below, which source rows the return is
            ' spread across.
            If _confirmInfo.FromType = "" Then
                ' The revision number is an integer, so it is concatenated straight into the query
                ' text.
                cmd.CommandText = "" & _confirmInfo.intRevTxnNo & ""
                da.SelectCommand = cmd
            ElseIf _confirmInfo.FromType = "" Then
                cmd.CommandText = "" & _confirmInfo.intRevTxnNo & ""
                da.SelectCommand = cmd
            End If
            da.Fill(ds, "")
            ' A fill that returns no rows, or no table under that name, falls through and leaves
            ' bResult True.
            If ds.Tables.Contains("") AndAlso ds.Tables("").Rows.Count > 0 Then
                For Each dr As DataRow In ds.Tables("").Rows
                    If dr.RowState <> DataRowState.Deleted Then
                        If _confirmInfo.FromType = "" Then
                            Dim dsCashSales As New DataSet
                            ' Text values are passed through FixSingleQuote before they are
                            ' concatenated, so embedded quotes do not break the query.
                            cmd.CommandText = "" & FixSingleQuote(dr("").ToString()) & "" & FixSingleQuote(dr("").ToString()) & ""
                            da.SelectCommand = cmd
                            da.Fill(dsCashSales)
                            Dim dblReturnQty As Double = Common.GetDouble(dr(""))
                            ' A return quantity of zero or less skips this detail line, so no
                            ' update is sent for it.
                            If dblReturnQty <= 0 Then
                                Continue For
                            End If
                            For Each drCashSales As DataRow In dsCashSales.Tables(0).Rows
                                ' Once the whole quantity has been allocated, the remaining source
                                ' rows are left untouched.
                                If dblReturnQty <= 0 Then Exit For
                                Dim dblRatio As Double = 1
                                ' The ratio stays 1 when the units match. Otherwise
                                ' GetItemPickingUOMRatio supplies it, and the return quantity is
                                ' divided by it to get the source row's unit; for example, 24
                                ' returned at a ratio of 12 is compared as 2.
                                If drCashSales("").ToString().ToUpper() <> Common.GetString(dr("")) Then
                                    dblRatio = Common.GetItemPickingUOMRatio(gDBSetting, dr("").ToString(), dr("").ToString(), drCashSales("").ToString(), gCompanyID, False)
                                End If
                                cmd.CommandText = ""
                                ' The command is reused on every pass, so earlier parameters must
                                ' be cleared before adding new ones, or the names would be
                                ' duplicated.
                                cmd.Parameters.Clear()
                                ' Both sides are rounded to gDecimalPlace before comparing, so
                                ' tiny floating-point differences count as an exact match. If the
                                ' converted quantity fits within this row (for example, 3 against
                                ' a row quantity of 5), the whole of it is sent and nothing is
                                ' carried forward.
                                If Math.Round(dblReturnQty / dblRatio, gDecimalPlace) - Math.Round(Common.GetDouble(drCashSales("")), gDecimalPlace) = 0 Then
                                    cmd.Parameters.Add("", SqlDbType.Float).Value = dblReturnQty / dblRatio
                                    dblReturnQty = 0
                                ElseIf Math.Round(dblReturnQty / dblRatio, gDecimalPlace) - Math.Round(Common.GetDouble(drCashSales("")), gDecimalPlace) < 0 Then
                                    cmd.Parameters.Add("", SqlDbType.Float).Value = dblReturnQty / dblRatio
                                    dblReturnQty = 0
                                Else
                                    ' Example with ratio 1: returning 10 against a row quantity of
                                    ' 4 sends 4 and carries 6 forward to the next row.
                                    cmd.Parameters.Add("", SqlDbType.Float).Value = Common.GetDouble(drCashSales(""))
                                    dblReturnQty = dblReturnQty / dblRatio - Common.GetDouble(drCashSales(""))
                                End If
                                cmd.Parameters.Add("", SqlDbType.Int).Value = Common.GetInteger(dr(""))
                                cmd.Parameters.Add("", SqlDbType.Int).Value = Common.GetInteger(dr(""))
                                cmd.Parameters.Add("", SqlDbType.NVarChar).Value = Common.GetString(drCashSales(""))
                                intResult = cmd.ExecuteNonQuery()
                                ' Each update must affect exactly one row; any other count is
                                ' treated as failure.
                                If intResult <> 1 Then
                                    bResult = False
                                    Return bResult
                                End If
                            Next
                        ElseIf _confirmInfo.FromType = "" Then
                            ' Same allocation as the cash-sales branch, applied against the
                            ' sales-order rows.
                            Dim dsSalesOrder As New DataSet
                            cmd.CommandText = "" & FixSingleQuote(dr("").ToString()) & "" & FixSingleQuote(dr("").ToString()) & ""
                            da.SelectCommand = cmd
                            da.Fill(dsSalesOrder)
                            Dim dblReturnQty As Double = Common.GetDouble(dr(""))
                            If dblReturnQty <= 0 Then
                                Continue For
                            End If
                            For Each drSalesOrder As DataRow In dsSalesOrder.Tables(0).Rows
                                If dblReturnQty <= 0 Then Exit For
                                Dim dblRatio As Double = 1
                                If drSalesOrder("").ToString().ToUpper() <> Common.GetString(dr("")) Then
                                    dblRatio = Common.GetItemPickingUOMRatio(gDBSetting, dr("").ToString(), dr("").ToString(), drSalesOrder("").ToString(), gCompanyID, False)
                                End If
                                cmd.CommandText = ""
                                cmd.Parameters.Clear()
                                ' The same rounding comparison as above decides whether this
                                ' sales-order row absorbs all of the remaining quantity or only
                                ' its own quantity.
                                If Math.Round(dblReturnQty / dblRatio, gDecimalPlace) - Math.Round(Common.GetDouble(drSalesOrder("")), gDecimalPlace) = 0 Then
                                    cmd.Parameters.Add("", SqlDbType.Float).Value = dblReturnQty / dblRatio
                                    dblReturnQty = 0
                                ElseIf Math.Round(dblReturnQty / dblRatio, gDecimalPlace) - Math.Round(Common.GetDouble(drSalesOrder("")), gDecimalPlace) < 0 Then
                                    cmd.Parameters.Add("", SqlDbType.Float).Value = dblReturnQty / dblRatio
                                    dblReturnQty = 0
                                Else
                                    cmd.Parameters.Add("", SqlDbType.Float).Value = Common.GetDouble(drSalesOrder(""))
                                    ' The amount beyond this row's quantity carries forward to the
                                    ' next sales-order row.
                                    dblReturnQty = dblReturnQty / dblRatio - Common.GetDouble(drSalesOrder(""))
                                End If
                                cmd.Parameters.Add("", SqlDbType.Int).Value = Common.GetInteger(dr(""))
                                cmd.Parameters.Add("", SqlDbType.Int).Value = Common.GetInteger(dr(""))
                                cmd.Parameters.Add("", SqlDbType.NVarChar).Value = Common.GetString(drSalesOrder(""))
                                intResult = cmd.ExecuteNonQuery()
                                If intResult <> 1 Then
                                    bResult = False
                                    Return bResult
                                End If
                            Next
                        End If
                    End If
                Next
            End If
        Catch ex As SqlException
            ' Only SqlException is handled here with a message box and False; other exception
            ' types reach the caller's handler.
            MsgBox(ex.Message)
            bResult = False
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Only the one matching strType case does any work; any other value returns False without
    ''' running a statement, although Finally still calls CloseDB.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim bResult As Boolean
        Dim cmd As SqlCommand = Nothing
        Dim sb As StringBuilder = Nothing
        bResult = False
        Try
            cmd = New SqlCommand
            sb = New StringBuilder
            Select Case _ConfirmInfo.strType
                Case ""
                    ' The connection opened here is the one the called steps read through
                    ' mDBSetting.DBConnection.
                    mDBSetting.OpenDB()
                    cmd.Connection = mDBSetting.DBConnection
                    cmd.CommandText = ""
                    cmd.ExecuteNonQuery()
                    ' The steps run in this order, and each failure runs the same kind of closing
                    ' statement before returning False, so later steps never run on a partly
                    ' confirmed return.
                    If Not UpdateSalesReturnTxnTable(_ConfirmInfo) Then
                        cmd.CommandText = ""
                        cmd.ExecuteNonQuery()
                        Return False
                    End If
                    If Not UpdateSalesReturnToCashSalesOrderOrSalesOrder(_ConfirmInfo) Then
                        cmd.CommandText = ""
                        cmd.ExecuteNonQuery()
                        Return False
                    End If
                    If Not UpdateReturnStockToSrMovement(_ConfirmInfo) Then
                        cmd.CommandText = ""
                        cmd.ExecuteNonQuery()
                        Return False
                    End If
                    If Not UpdateReturnAmountIntoInvoice(_ConfirmInfo) Then
                        cmd.CommandText = ""
                        cmd.ExecuteNonQuery()
                        Return False
                    End If
                    ' The serial check comes after all updates, so a failure here also has to undo
                    ' the earlier work through the failure statement.
                    If Not IsSerialNoGenerated(_ConfirmInfo) Then
                        cmd.CommandText = ""
                        cmd.ExecuteNonQuery()
                        MsgBox("")
                        Return False
                    End If
                    ' The audit trail is written only after every step and check has passed, just
                    ' before the final statement.
                    Audit.SaveAuditTrail(mDBSetting, Audit.auditmodule.salesreturn, _ConfirmInfo.strTxnNo, _ConfirmInfo.intRevTxnNo, _ConfirmInfo.UserID, "")
                    cmd.CommandText = ""
                    cmd.ExecuteNonQuery()
                    bResult = True
            End Select
        Catch ex As Exception
            ' If the exception happened before the connection was assigned, no statement is run;
            ' the command is still disposed.
            If cmd.Connection IsNot Nothing Then
                cmd.CommandText = ""
                cmd.ExecuteNonQuery()
            End If
            cmd.Dispose()
            sb = Nothing
        Finally
            ' The connection is closed on every path: success, early return, or exception.
            mDBSetting.CloseDB()
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Returns False when the count query finds any row for this revision. A SqlException shows a
    ''' message and returns False. A DBNull scalar makes CInt throw, and that error is not
    ''' caught here.
    ''' </summary>
    Protected Function IsSerialNoGenerated(ByRef _confirmInfo As ConfirmInfo) As Boolean
        Dim bResult As Boolean = True
        Try
            Dim cmd As New SqlCommand
            cmd.Connection = mDBSetting.DBConnection
            ' Runs on the connection ConfirmTxn opened and does not open or close it itself.
            cmd.CommandText = "" & _confirmInfo.intRevTxnNo & ""
            If CInt(cmd.ExecuteScalar()) > 0 Then
                bResult = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            bResult = False
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' TxnNo must not be Nothing, because Trim would throw outside the handled SqlException. With
    ''' OpenConnection False, the caller must already have dbset open and must close it. A
    ''' SqlException shows a message and returns False.
    ''' </summary>
    Public Shared Function IsSerialCanBeReturned(ByVal SerialNo As String, ByVal currentReturnQty As Double, ByVal TxnNo As String, ByRef dbset As DBsetting, ByVal OriDeliveryQty As Double, Optional ByVal OpenConnection As Boolean = True) As Boolean
        Dim bResult As Boolean = True
        Try
            If OpenConnection Then
                dbset.OpenDB()
            End If
            Dim cmd As New SqlCommand
            cmd.CommandType = CommandType.Text
            cmd.Connection = dbset.DBConnection
            ' When a TxnNo is given, it is escaped by doubling quotes and added to the query,
            ' which changes which returned quantities are summed.
            If TxnNo.Trim() <> String.Empty Then
                cmd.CommandText = "" & FixSingleQuote(SerialNo) & "" & TxnNo.Replace("'", "''") & ""
            Else
                cmd.CommandText = "" & FixSingleQuote(SerialNo) & ""
            End If
            ' The quantity already returned for the serial plus the quantity now being returned
            ' must not exceed the original delivered quantity. For example, 2 already returned
            ' plus 1 now gives 3, which passes against a delivery of 5.
            Dim dblReturnedQty As Double = Common.GetDouble(cmd.ExecuteScalar())
            dblReturnedQty += currentReturnQty
            If dblReturnedQty > OriDeliveryQty Then
                bResult = False
                Return bResult
            End If
            cmd.CommandText = "" & FixSingleQuote(SerialNo) & ""
            Dim dblSerialCount As Double = Common.GetDouble(cmd.ExecuteScalar())
            ' A count of zero for the serial accepts the return without the availability check.
            If dblSerialCount = 0 Then
                bResult = True
                Return bResult
            End If
            cmd.CommandText = "" & FixSingleQuote(SerialNo) & ""
            Dim dblAvailableQty As Double = Common.GetDouble(cmd.ExecuteScalar())
            ' The available quantity must cover the combined returned total; with 3 available and
            ' 3 returned the result is True, and with 2 available it is False.
            If dblAvailableQty >= dblReturnedQty Then
                bResult = True
            Else
                bResult = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            bResult = False
        Finally
            ' The connection is closed only when this method opened it.
            If OpenConnection Then
                dbset.CloseDB()
            End If
        End Try
        Return bResult
    End Function

#End Region

#Region " Class: SearchSalesReturnCriteria "

    ''' <summary>
    ''' Search filters for sales returns. The text fields start as String.Empty rather than Nothing,
    ''' and the two dates start at the Date type's default value.
    ''' </summary>
    Public Class SearchSalesReturnCriteria

        Public strSoNo As String = String.Empty
        Public strSOReturnNo As String = String.Empty
        Public strCustomer As String = String.Empty
        Public strStatus As String = String.Empty
        Public CustomerName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As Date
        Public TxnDateTo As Date
        Public ModUser As String = String.Empty
        Public SalesPerson As String = String.Empty
    End Class

#End Region

#Region " Class: SalesReturnRevRelTable "

    ''' <summary>
    ''' Header values for one sales return revision. Fields without an initializer start as Nothing,
    ''' or as the default for their value type.
    ''' </summary>
    Public Class SalesReturnRevRelTable

        Public strRevisionNo As String
        Public strStatus As String
        Public dtTxnDate As Date
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As Date
        Public bMultipleCust As Boolean
        Public MultipleSoNo As String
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
        Public OperationTaskCode As String = String.Empty
        Public OperationTaskDesc As String = String.Empty
        Public ReturnAmount As Double = 0
        ''' <summary>
        ''' The ratio defaults to 1, meaning no unit conversion.
        ''' </summary>
        Public cratio As Double = 1
        Public Repost As Boolean = False
        ''' <summary>
        ''' Defaults to "C"; the field's name ties the value to the choice between sales order and
        ''' cash sales.
        ''' </summary>
        Public SalesOrderOrCashSales As String = "C"
        Public sono As String = String.Empty


    End Class

#End Region

#Region " Class: SalesReturnRevRelDetailTable "

    Partial Public Class SalesReturnRevRelDetailTable

        ''' <summary>
        ''' Detail values for one line of a sales return revision; intRevTxnNo holds the revision
        ''' number of that line.
        ''' </summary>
        Public intIdx As Integer
        Public intRevTxnNo As Integer
        Public ItemType As String
        Public DeliveredDate As Date
        Public dtReserveCol7 As Date
        Public dtReserveCol8 As Date
        Public bReserveCol9 As Boolean
        Public bReserveCol10 As Boolean
        Public ExpiryDate As Date
        Public ProduceDate As Date
        Public intCompanyID As Integer

    End Class

#End Region

End Class

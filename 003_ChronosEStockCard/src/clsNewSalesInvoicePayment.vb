' Records payments against sales invoices and reads back invoice and payment totals. A caller
' creates an instance with a DBsetting, sets MasterRow, queues lines with AddRevDetail and calls
' Save. Save opens the connection, sends "Begin Tran" as plain SQL, runs SavePayment on that same
' connection, and commits or rolls back depending on its result. SavePayment draws missing numbers
' from named sequences, then either reactivates an existing master or inserts one detail row per
' queued line. GetPaidAmount and GetInvoicePaymentDetail total the newest revision's lines of each
' active payment, and GetTransactionDetail fills a DataSet for the "Invoice" type.
Imports System.Text
Imports System.Windows.Forms

Public Class clsNewSalesInvoicePayment


    ''' <summary>
    ''' Connection settings for the instance methods. The Customerid lookup in SavePayment always
    ''' goes through this field, whatever DBsetting is passed to SavePayment.
    ''' </summary>
    Private SetDb As DBsetting
    ''' <summary>
    ''' Must be set before Save or SavePayment is called, because both read its fields without a
    ''' null check.
    ''' </summary>
    Private Master_Row As SalesInvoicePaymentMasterTable
    ''' <summary>
    ''' Lines queued by AddRevDetail and inserted in list order by SavePayment. The list is untyped,
    ''' so the For Each there casts each item to SalesInvoicePaymentDetailTable.
    ''' </summary>
    Private Detail_List As ArrayList = Nothing

    Public Property DBSetting() As DBsetting
        Get
            Return SetDb
        End Get
        Set(ByVal value As DBsetting)
            SetDb = value
        End Set
    End Property
    Public Property MasterRow() As SalesInvoicePaymentMasterTable
        Get
            Return Master_Row
        End Get
        Set(ByVal value As SalesInvoicePaymentMasterTable)
            Master_Row = value
        End Set
    End Property

    ''' <summary>
    ''' Only stores the settings and creates an empty line list. MasterRow still has to be assigned
    ''' before saving.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        SetDb = dbSet
        Detail_List = New ArrayList
    End Sub

    ''' <summary>
    ''' An strTxnNo of exactly "CPKF-&lt;#&gt;" (spaces are trimmed) or an intRevTxnNo of -1 makes
    ''' SavePayment replace that value with the next number from the matching sequence.
    ''' </summary>
    Public Class SalesInvoicePaymentMasterTable

        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer

    End Class

    ''' <summary>
    ''' No checks are made here, so adding the same object twice inserts two rows.
    ''' </summary>
    Public Sub AddRevDetail(ByVal _Row As SalesInvoicePaymentDetailTable)
        Detail_List.Add(_Row)
    End Sub

    ''' <summary>
    ''' Save never empties the list, so this is the only way to drop queued lines between saves.
    ''' </summary>
    Public Sub ClearRevDetail()
        Detail_List.Clear()
    End Sub

    ''' <summary>
    ''' SavePayment writes the master's revision and transaction number into every row, so this
    ''' class's intIdx and RevTxnNo are not stored. CustomerCode is used only to look up the
    ''' Customerid saved as ItemNo. Nothing strings become NULL, and an unset ReceivedDate becomes
    ''' NULL.
    ''' </summary>
    Public Class SalesInvoicePaymentDetailTable

        Public intIdx As Integer
        Public RevTxnNo As Integer
        Public ReceiptNO As String
        Public InvoiceNO As String
        Public InvoiceNoRevNO As Integer
        Public DebtorCode As String
        Public DebtorCurrency As String
        Public ReceivedUser As String
        Public ReceivedDate As Date
        Public PaymentType As String
        Public Credit As Double
        Public Debit As Double
        Public CustomerCode As String
        Public BankName As String
        Public ChequeNo As String
        Public DraftNo As String
        Public PaymentVoucher As String
        Public PayAmount As Double = 0.0
        Public Balance As Double
        Public ReserveCol1 As Double
        Public ReserveCol2 As Double
        Public ReserveCol3 As String
        Public ReserveCol4 As String
        Public ReserveCol5 As String
        Public CompanyID As Integer

    End Class

    ''' <summary>
    ''' Replaces the caller's DataSet through ByRef with a new one holding the two empty tables.
    ''' Columns added without a type are String columns.
    ''' </summary>
    Public Shared Sub FillSalesInvoicePaymentScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("SalesInvoicePaymentMasterTable")
        ds.Tables.Add("SalesInvoicePaymentDetailTable")

        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("RevTxnNo", GetType(System.Int32))
        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("TxnNo")
        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("TxnDate", GetType(System.DateTime))
        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("CompanyID")
        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("CompanyName")
        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("DebtorCode")
        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("DebtorName")
        ds.Tables("SalesInvoicePaymentMasterTable").Columns.Add("CreatedBy")

        ds.Tables("SalesInvoicePaymentDetailTable").Columns.Add("RevTxnNo", GetType(System.Double))

    End Sub

    ''' <summary>
    ''' The defaults mean an invoice with no matching rows comes back as zero amounts and empty
    ''' customer strings.
    ''' </summary>
    Public Class clsResultInvoicePayment
        Public Property TotalAmount As Double
        Public Property Balance As Double = 0.0
        Public Property PaidAmount As Double
        Public Property CustomerCode As String = String.Empty
        Public Property CustomerName As String = String.Empty

        Public Sub New()
        End Sub

    End Class

    ''' <summary>
    ''' intRevTxnNo is matched against the invoice TxnNo in GetInvoicePaymentDetail and against the
    ''' payment RevTxnNo in GetTransactionDetail. strType chooses the query in GetTransactionDetail.
    ''' </summary>
    Public Structure GetTxnCriteria
        Dim strInvoiceNo As String
        Dim intRevTxnNo As Integer
        Dim strType As String
    End Structure


    ''' <summary>
    ''' Sums PayAmount for one invoice revision, taking only the highest RevTxnNo of each payment
    ''' TxnNo whose master has Status 1. Example: payment A has revision 1 paying 100 and revision 2
    ''' paying 120, and payment B pays 30, giving 120 + 30 = 150. It returns 0 when nothing matches
    ''' or when a SqlException is shown in a message box.
    ''' </summary>
    Public Shared Function GetPaidAmount(ByRef dbset As DBsetting, ByVal InvoiceRev As Integer) As Double
        Dim oResult As Double = 0.0

        Try
            dbset.OpenDB()
            Dim sqlcomm As New SqlClient.SqlCommand
            ' The correlated subquery finds the newest revision for each pair of payment and
            ' invoice revision. The Status = 1 filter on the left-joined master also drops lines
            ' that have no master row.
            sqlcomm.CommandText = "Select sum(isnull(PayAmount,0)) from CRD_SalesInvoicePaymentDt ip1 left join CRD_SalesInvoicePaymentMst ip2 on ip1.TxnNo = ip2.TxnNo where ip2.Status = 1 and ip1.RevTxnNo = (Select Max(RevTxnNo) from CRD_SalesInvoicePaymentDt ip3 where ip3.InvoiceNORevNo = ip1.InvoiceNORevNo and ip3.TxnNo = ip1.TxnNo) and ip1.InvoiceNORevNo =" & InvoiceRev & " "
            sqlcomm.Connection = dbset.DBConnection
            Dim samplerdr As SqlClient.SqlDataReader = sqlcomm.ExecuteReader
            ' SUM always returns one row, so Read succeeds, and the IsDBNull check covers the case
            ' where no lines matched.
            samplerdr.Read()
            If samplerdr.HasRows Then
                If Not samplerdr.IsDBNull(0) Then
                    oResult = samplerdr.GetDecimal(0)
                End If
            End If
            samplerdr.Close()
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return oResult
    End Function

    ''' <summary>
    ''' Runs three queries on one command: the invoice total, the debtor, and the paid sum. Balance
    ''' is total minus paid. Example: InvoiceAmount 1000 plus GST 70 with 400 paid gives TotalAmount
    ''' 1070, PaidAmount 400 and Balance 670. A SqlException is shown, and the totals reached so far
    ''' are left unset.
    ''' </summary>
    Public Function GetInvoicePaymentDetail(ByVal TxnCriteria As GetTxnCriteria) As clsResultInvoicePayment
        Dim oResult As New clsResultInvoicePayment

        Try
            SetDb.OpenDB()
            Dim totamount, paidamount, balamount As Double

            Dim mysqlcomm As New SqlClient.SqlCommand
            totamount = 0.0
            paidamount = 0.0
            balamount = 0.0
            mysqlcomm.CommandText = "Select InvoiceAmount,isnull(GSTTotalAmount,0) from CRD_SalesInvoiceMst where TxnNo='" & TxnCriteria.intRevTxnNo & "'"
            mysqlcomm.Connection = SetDb.DBConnection
            Dim samplerdr As SqlClient.SqlDataReader = mysqlcomm.ExecuteReader
            samplerdr.Read()
            If samplerdr.HasRows Then
                If Not samplerdr.IsDBNull(0) Then
                    ' GST is wrapped in isnull in the query, but a NULL InvoiceAmount skips this
                    ' line, so the total stays 0 even if GST is present.
                    totamount = Common.GetDouble(samplerdr.GetDecimal(0)) + Common.GetDouble(samplerdr.GetDecimal(1))
                End If
            End If
            samplerdr.Close()

            SetDb.OpenDB()
            mysqlcomm.CommandText = "Select DebtorCode,DebtorName from CRD_SalesInvoiceMst where TxnNo='" & TxnCriteria.intRevTxnNo & "'"
            ' The earlier reader must be closed before this command runs again on the same
            ' connection, because ADO.NET allows only one open reader per connection by default.
            samplerdr = mysqlcomm.ExecuteReader
            samplerdr.Read()
            If samplerdr.HasRows Then
                If Not samplerdr.IsDBNull(0) Then
                    oResult.CustomerCode = samplerdr.GetString(0)
                End If
                If Not samplerdr.IsDBNull(1) Then
                    oResult.CustomerName = samplerdr.GetString(1)
                End If
            End If
            samplerdr.Close()

            SetDb.OpenDB()
            ' This sums only the latest revision's lines of each active payment for the invoice.
            mysqlcomm.CommandText = "select sum(ip1.payamount) from CRD_SalesInvoicePaymentDt ip1 left join CRD_SalesInvoicePaymentMst ip2 on ip1.TxnNo = ip2.TxnNo where ip2.Status = 1 and ip1.RevTxnNo = (Select Max(RevTxnNo) from CRD_SalesInvoicePaymentDt ip3 where ip3.InvoiceNORevNo = ip1.InvoiceNORevNo and ip3.TxnNo = ip1.TxnNo) and ip1.InvoiceNoRevNo = (select txnno from CRD_SalesInvoiceMst where txnno='" & TxnCriteria.intRevTxnNo & "')"
            samplerdr = mysqlcomm.ExecuteReader
            samplerdr.Read()
            If samplerdr.HasRows Then
                If Not samplerdr.IsDBNull(0) Then
                    paidamount = Common.GetDouble(samplerdr.GetDecimal(0))
                End If
            End If
            samplerdr.Close()

            ' Nothing clamps the result, so an overpaid invoice gives a negative balance.
            balamount = totamount - paidamount
            oResult.Balance = balamount

            oResult.PaidAmount = paidamount
            oResult.TotalAmount = totamount
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        Finally
            SetDb.CloseDB()
        End Try

        Return oResult
    End Function

    ''' <summary>
    ''' Only the "Invoice" type builds SQL. Any other strType leaves the command text empty, so the
    ''' fill fails and the exception is rethrown after cleanup. For "Invoice", the batch holds two
    ''' SELECTs, and Fill names the results "Table" (the newest active payment RevTxnNo) and
    ''' "Table1" (the detail rows for the given revision).
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim sqlDA As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sqlStr As StringBuilder = Nothing
        Try
            sqlDA = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sqlStr = New System.Text.StringBuilder
            Dim strStatus As String = String.Empty

            Select Case TxnCriteria.strType

                Case "Invoice"
                    sqlStr.Append("SELECT top 1 RevTxnNo FROM CRD_SalesInvoicePaymentMst invmst ")
                    sqlStr.Append("  WHERE Status = 1")
                    sqlStr.Append(" ORDER BY RevTxnNo desc ")
                    ' The trailing space left by the previous fragment is the only separator
                    ' between the two statements of the batch.
                    sqlStr.Append("select ReceiptNO,InvoiceNO,InvoiceNoRevNO,DebtorCode from CRD_SalesInvoicePaymentDt")
                    sqlStr.Append(" where RevTxnNo=" & TxnCriteria.intRevTxnNo & "")

            End Select

            SetDb.OpenDB()
            sqlDA.SelectCommand = New SqlClient.SqlCommand
            sqlDA.SelectCommand.Connection = SetDb.DBConnection
            sqlDA.SelectCommand.CommandText = sqlStr.ToString
            sqlDA.Fill(ds, "Table")
            sqlDA.Dispose()
            SetDb.CloseDB()
            sqlStr = Nothing

        Catch ex As Exception
            sqlDA.Dispose()
            SetDb.CloseDB()
            sqlStr = Nothing
            Throw
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Uses dbset's connection as it is, so it expects Save to have opened it and started the
    ''' transaction. If the master already has a positive RevTxnNo, it only sets Status to 1 and
    ''' writes no lines. Otherwise it inserts the queued lines, and an empty list returns True with
    ''' nothing written.
    ''' </summary>
    Public Function SavePayment(ByVal dbset As DBsetting) As Boolean
        SavePayment = True


        Dim sqlStr As StringBuilder
        Dim sqlCmd As SqlClient.SqlCommand
        Dim ExecScalar As Object

        Try

            sqlStr = New StringBuilder
            sqlCmd = New SqlClient.SqlCommand

            If Master_Row.strTxnNo.Trim = "CPKF-<#>" Then
                Master_Row.strTxnNo = Common.GetSeqByName(dbset.DBConnection, "CRT_SalesInvoicePaymentMst>strTxnNo", Master_Row.intCompanyID, Nothing)
            End If

            If Master_Row.intRevTxnNo = -1 Then
                ' Integer.Parse throws if the sequence value is not numeric. That exception is not
                ' a SqlException, so it reaches Save's catch.
                Master_Row.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, "CRT_SalesInvoicePaymentMst>intRevTxnNo", Master_Row.intCompanyID, Nothing))
            End If

            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = "Select RevTxnNo from CRD_SalesInvoicePaymentMst " & _
                            "Where TxnNo = " & ToANSIQuotes(Master_Row.strTxnNo) & _
                            " and CompanyID = " & Master_Row.intCompanyID
            ' ExecuteScalar returns Nothing when no master matches, and CInt(Nothing) is 0, which
            ' routes new transactions to the insert path.
            ExecScalar = sqlCmd.ExecuteScalar

            Dim ExecCustomid As Object = Nothing
            Dim intRecNo As Integer = 0
            Dim sqlCompanyID As String

            If CInt(ExecScalar) > 0 Then

                sqlCmd.CommandText = "Update CRD_SalesInvoicePaymentMst Set Status = 1 " & _
                                "Where TxnNo = " & ToANSIQuotes(Master_Row.strTxnNo) & _
                                " and CompanyID = " & Master_Row.intCompanyID
                intRecNo = sqlCmd.ExecuteNonQuery

                ' Only -1 is treated as failure, so an update that matches zero rows still returns
                ' True.
                If intRecNo = -1 Then
                    SavePayment = False
                    Return SavePayment
                End If

                SavePayment = True
                Return SavePayment

            End If

            ' The parameters are created once and reused for every line. Each iteration overwrites
            ' all their values, so the defaults set here are never sent.
            With sqlCmd

                .Parameters.Add("@RevTxnNo", SqlDbType.Int)
                .Parameters.Add("@TxnNo", SqlDbType.VarChar)
                .Parameters.Add("@ReceiptNo", SqlDbType.NVarChar)
                .Parameters.Add("@InvoiceNo", SqlDbType.NVarChar)
                .Parameters.Add("@InvoiceNoRevNo", SqlDbType.NVarChar)
                .Parameters.Add("@ReceivedUser", SqlDbType.NVarChar).Value = String.Empty
                .Parameters.Add("@ReceivedDate", SqlDbType.DateTime).Value = DBNull.Value
                .Parameters.Add("@BankName", SqlDbType.NVarChar)
                .Parameters.Add("@PaymentType", SqlDbType.NVarChar)
                .Parameters.Add("@DebtorCode", SqlDbType.NVarChar)
                .Parameters.Add("@ChequeNo", SqlDbType.NVarChar)
                .Parameters.Add("@DraftNo", SqlDbType.NVarChar)
                .Parameters.Add("@PaymentVoucher", SqlDbType.NVarChar)
                .Parameters.Add("@ItemNo", SqlDbType.Int)
                .Parameters.Add("@Currency", SqlDbType.NVarChar)
                .Parameters.Add("@PayAmount", SqlDbType.Float).Value = DBNull.Value
                .Parameters.Add("@Credit", SqlDbType.Decimal).Value = DBNull.Value
                .Parameters.Add("@Debit", SqlDbType.Decimal).Value = DBNull.Value
                .Parameters.Add("@Balance", SqlDbType.Decimal).Value = DBNull.Value
                .Parameters.Add("@ReserveCol1", SqlDbType.Float)
                .Parameters.Add("@ReserveCol2", SqlDbType.Float)
                .Parameters.Add("@ReserveCol3", SqlDbType.NVarChar)
                .Parameters.Add("@ReserveCol4", SqlDbType.NVarChar)
                .Parameters.Add("@ReserveCol5", SqlDbType.NVarChar)
                .Parameters.Add("@CompanyID", SqlDbType.Int)

            End With

            For Each dtrw As SalesInvoicePaymentDetailTable In Detail_List

                ' The lookup uses each line's own CustomerCode and CompanyID, not the master's
                ' company.
                sqlCompanyID = "select Customerid from ARS_DebtorMst where DebtorCode = " & _
                                    ToANSIQuotes(dtrw.CustomerCode) & " " & _
                                    "and CompanyID = " & dtrw.CompanyID

                ExecCustomid = ExecuteScalar(SetDb, sqlCompanyID)

                ' A missing debtor, a failed lookup or a NULL Customerid stops the whole save with False.
                If ExecCustomid Is Nothing OrElse Convert.IsDBNull(ExecCustomid) Then
                    SavePayment = False
                    Exit Function
                End If

                sqlCmd.CommandText = "Insert into CRD_SalesInvoicePaymentDt " & _
                                    "(RevTxnNo,TxnNo,ReceiptNO,InvoiceNO," & _
                                    "InvoiceNORevNO,ReceivedUser,ReceivedDate," & _
                                    "BankName,PaymentType,DebtorCode,ChequeNo,DraftNo," & _
                                    "PaymentVoucher,ItemNo,Currency,PayAmount,Credit,Debit," & _
                                    "Balance,ReserveCol1,ReserveCol2,ReserveCol3,ReserveCol4," & _
                                    "ReserveCol5,CompanyID)" & _
                                "values (@RevTxnNo,@TxnNo,@ReceiptNO,@InvoiceNO," & _
                                        "@InvoiceNORevNO,@ReceivedUser,@ReceivedDate," & _
                                        "@BankName,@PaymentType,@DebtorCode,@ChequeNo,@DraftNo," & _
                                        "@PaymentVoucher,@ItemNo,@Currency,@PayAmount,@Credit,@Debit," & _
                                        "@Balance,@ReserveCol1,@ReserveCol2,@ReserveCol3,@ReserveCol4," & _
                                        "@ReserveCol5,@CompanyID)"

                sqlCmd.Parameters("@RevTxnNo").Value = Master_Row.intRevTxnNo
                sqlCmd.Parameters("@TxnNo").Value = Master_Row.strTxnNo

                sqlCmd.Parameters("@ReceiptNO").Value = dtrw.ReceiptNO
                sqlCmd.Parameters("@InvoiceNO").Value = dtrw.InvoiceNO
                sqlCmd.Parameters("@InvoiceNORevNO").Value = dtrw.InvoiceNoRevNO
                sqlCmd.Parameters("@ReceivedUser").Value = dtrw.ReceivedUser

                ' The literal equals the default Date value (midnight, 1 January of year 1), so an
                ' unset date is saved as NULL. A real date at midnight is not affected.
                If dtrw.ReceivedDate = #12:00:00 AM# Then
                    sqlCmd.Parameters("@ReceivedDate").Value = System.DBNull.Value
                Else
                    sqlCmd.Parameters("@ReceivedDate").Value = dtrw.ReceivedDate
                End If

                ' If() swaps only a Nothing string for DBNull. An empty string is saved as an
                ' empty string.
                sqlCmd.Parameters("@BankName").Value = If(CObj(dtrw.BankName), DBNull.Value)
                sqlCmd.Parameters("@PaymentType").Value = If(CObj(dtrw.PaymentType), DBNull.Value)
                sqlCmd.Parameters("@DebtorCode").Value = If(CObj(dtrw.DebtorCode), DBNull.Value)
                sqlCmd.Parameters("@ChequeNo").Value = If(CObj(dtrw.ChequeNo), DBNull.Value)
                sqlCmd.Parameters("@DraftNo").Value = If(CObj(dtrw.DraftNo), DBNull.Value)
                sqlCmd.Parameters("@PaymentVoucher").Value = If(CObj(dtrw.PaymentVoucher), DBNull.Value)
                ' ItemNo takes the Customerid found by the lookup above, not a value from the
                ' line.
                sqlCmd.Parameters("@ItemNo").Value = CInt(ExecCustomid)
                sqlCmd.Parameters("@Currency").Value = If(CObj(dtrw.DebtorCurrency), DBNull.Value)
                ' Numeric fields have no null form, so unset amounts are saved as 0.
                sqlCmd.Parameters("@PayAmount").Value = dtrw.PayAmount
                sqlCmd.Parameters("@Credit").Value = dtrw.Credit
                sqlCmd.Parameters("@Debit").Value = dtrw.Debit
                sqlCmd.Parameters("@Balance").Value = dtrw.Balance
                sqlCmd.Parameters("@ReserveCol1").Value = dtrw.ReserveCol1
                sqlCmd.Parameters("@ReserveCol2").Value = dtrw.ReserveCol2
                sqlCmd.Parameters("@ReserveCol3").Value = If(CObj(dtrw.ReserveCol3), DBNull.Value)
                sqlCmd.Parameters("@ReserveCol4").Value = If(CObj(dtrw.ReserveCol4), DBNull.Value)
                sqlCmd.Parameters("@ReserveCol5").Value = If(CObj(dtrw.ReserveCol5), DBNull.Value)
                sqlCmd.Parameters("@CompanyID").Value = dtrw.CompanyID

                intRecNo = sqlCmd.ExecuteNonQuery

                ' A line that does not insert exactly one row ends the save with False. Earlier
                ' inserted lines remain until Save rolls back.
                If intRecNo <> 1 Then
                    SavePayment = False
                    Return False
                End If

            Next

        Catch ex As SqlClient.SqlException
            ' Only SqlException is caught here and turned into False. Other exceptions, such as a
            ' bad cast from the list, go on to Save's catch.
            SavePayment = False
        End Try


    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when there is no row or a SqlException
    ''' was shown. It does not open or close the connection.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        ExecuteScalar = Nothing
        Try
            Dim sqlsamplecomm As New SqlClient.SqlCommand

            sqlsamplecomm.Connection = dbset.DBConnection
            sqlsamplecomm.CommandText = sqlstring
            ExecuteScalar = sqlsamplecomm.ExecuteScalar
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' Returns False without touching the database when CompanyID is 0. Otherwise it wraps
    ''' SavePayment in a T-SQL transaction on SetDb's single connection and returns True only after
    ''' Commit. Exceptions are swallowed and reported as False.
    ''' </summary>
    Public Function Save() As Boolean
        Dim blnOK As Boolean = True
        Dim sqlStr As New Text.StringBuilder
        Dim sqlCmd As SqlClient.SqlCommand

        If Master_Row.intCompanyID = 0 Then
            Return False
        End If

        sqlCmd = New SqlClient.SqlCommand()

        Try

            SetDb.OpenDB()
            sqlCmd.Connection = SetDb.DBConnection
            sqlCmd.CommandText = "Begin Tran"
            sqlCmd.ExecuteNonQuery()

            ' A False result rolls back every line this call inserted. The connection is closed
            ' here and again by the Finally block.
            If Not SavePayment(SetDb) Then
                sqlCmd.CommandText = "Rollback Tran"
                sqlCmd.ExecuteNonQuery()
                SetDb.CloseDB()
                Return False
            End If

            sqlCmd.CommandText = "Commit Tran"
            sqlCmd.ExecuteNonQuery()

            SetDb.CloseDB()
            blnOK = True


        Catch ex As Exception
            blnOK = False
            ' Rollback is sent only while the connection is still open, because "Rollback Tran"
            ' cannot run on a closed connection.
            If SetDb.DBConnection IsNot Nothing AndAlso SetDb.DBConnection.State = ConnectionState.Open Then
                sqlCmd.CommandText = "Rollback Tran"
                sqlCmd.ExecuteNonQuery()
            End If
        Finally
            SetDb.CloseDB()

        End Try

        Return blnOK

    End Function

End Class

' Declares the data holders that screens pass to transaction checks, and PurchaseComm, which runs
' SQL Server queries for purchase-order conversion checks and supplier statement posting. The
' shared functions take a DBsetting or an open SqlConnection from the caller, while
' IsAutoStoreNeed uses the DBsetting given to the PurchaseComm constructor. Each check opens the
' database, runs its query and closes it again in the same call. AddSupplierStatement does its
' work inside one server-side transaction, begun by a locking select and ended by a Commit or
' Rollback sent as SQL text.
Imports System.Data.SqlClient

''' <summary>
''' IsAutoStoreNeed reads only strPoNO from this holder and binds it as the delivery order number.
''' </summary>
Public Class CheckAutoStoreInfo
    Public strPoNO As String = String.Empty
    Public intCompanyID As Integer
    Public arrPoNO As New Hashtable()
    Public Sub New()

    End Sub
End Class

Public Class CheckRevisionInfo
    Public strType As String
    ''' <summary>
    ''' DO/PO/Invoice/Sales Order/Cash Sales/Credit Note/Payment/Sales Return
    ''' </summary>
    Public intRevTxnNo As Integer
    Public strTxnNo As String
    Public strRevisionNo As String
    Public intCompanyID As Integer
End Class

Public Class CheckAttachmentInfo
    Public strType As String
    ''' <summary>
    ''' DO/PO/Invoice/Sales Order/Cash Sales/Credit Note/Payment/Sales Return
    ''' </summary>
    Public intRevTxnNo As Integer
    Public strTxnNo As String
    Public strRevisionNo As String
    Public intCompanyID As Integer
    Public dtAttachment As DataTable
    Public TxnStatus As String

End Class

Public Class RemoveAttachmentInfo
    Public intRevTxnNo As Integer
    Public intCompanyID As Integer
    Public intAttachID As Long
End Class

Public Class VoidInfo
    Public strType As String = String.Empty
    ''' <summary>
    ''' DO/PO/Invoice/Sales Order/Cash Sales/Credit Note/Payment/Sales Return
    ''' </summary>
    Public intRevTxnNo As Integer = -1
    Public strTxnNo As String = "-1"
    Public UserId As String = String.Empty
End Class

Public Class ConfirmInfo
    Public strType As String = String.Empty
    ''' <summary>
    ''' DO/PO/Invoice/Sales Order/Cash Sales/Credit Note/Payment/Sales Return
    ''' </summary>
    Public intRevTxnNo As Integer = -1
    Public strTxnNo As String = "-1"
    Public dsResult As New DataSet()
    Public sono As String = String.Empty
    Public strOperationTask As String = String.Empty
    Public UserID As String = String.Empty
    Public intCompanyID As Integer
    Public FromType As String = "DO"
    Public SalesOrderOrCashSales As String = "S"
End Class

Public Class PurchaseModuleConvertToInfo
    Public StrPONO As String = String.Empty
    Public FromTxnNo As String = "-1"
    Public FromRevNo As Integer = -1
    Public FromType As String = String.Empty
    Public ToType As String = String.Empty
    Public ToTxnNo As String = "-1"
    Public ToRevNo As Integer = -1
    Public AlreadyConvert As Boolean = False

End Class



''' <summary>
''' Instance members work through the DBsetting held in _DBSetting, while the shared functions take
''' their connection as an argument.
''' </summary>
Public Class PurchaseComm

    Private _DBSetting As DBsetting
    Public Property DBSetting() As DBsetting
        Get
            Return _DBSetting
        End Get
        Set(ByVal value As DBsetting)
            _DBSetting = value
        End Set
    End Property

    ''' <summary>
    ''' Only the reference is stored, so this object and the caller share the same DBsetting and its
    ''' connection.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        _DBSetting = dbSet
    End Sub

    ''' <summary>
    ''' Returns True and fills ToTxnNo when the query yields a transaction number, and returns False
    ''' when it yields nothing. Only a TOType of "PI" builds a query, and the table name is built
    ''' from it, so "PI" reads Purchase_Order_Records_Master_PI.
    ''' </summary>
    Public Shared Function IsPurchaseOrderBeenConvertToBefore(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal PONO As String, ByVal TOType As String, ByRef ToTxnNo As String) As Boolean
        Try
            dbconn.OpenDB()
            Dim ds As New DataSet()
            Dim SDA As New SqlClient.SqlDataAdapter
            SDA.SelectCommand = New SqlClient.SqlCommand
            SDA.SelectCommand.Connection = dbconn.DBConnection
            SDA.SelectCommand.CommandType = CommandType.Text

            Dim CommText As String = String.Empty

            Select Case TOType
                Case "PI"
                    CommText = "select inv.TxnNo from Delivery_Order_Records_Master_Invoice inv inner join Purchase_Order_Records_Master_" & TOType & " pom On inv.CompanyID=pom.CompanyID And pom.TxnNo=" & ToSQL(PONO) & " where inv.CompanyID=" & company_id & ""
            End Select

            SDA.SelectCommand.CommandText = CommText
            ' ExecuteScalar returns Nothing when no row matches, and VB string comparison treats
            ' Nothing as equal to String.Empty, so a miss takes the False branch.
            If CStr(SDA.SelectCommand.ExecuteScalar()) <> String.Empty Then
                ToTxnNo = SDA.SelectCommand.ExecuteScalar().ToString
                dbconn.CloseDB()
                SDA.Dispose()
                Return True ' Can't be convert
            Else
                ' ToTxnNo receives the result of running the query again here, which is Nothing or
                ' an empty value.
                ToTxnNo = SDA.SelectCommand.ExecuteScalar()
                dbconn.CloseDB()
                SDA.Dispose()
                Return False 'Not convert before
            End If
        Catch exSQL As SqlClient.SqlException
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Recalculates the supplier's statement row for one reference and writes the new credit or
    ''' debit and the new balance. When RePOST is set, the earlier posting for refno is reversed
    ''' first. Returns True only after every update has touched exactly one row and the transaction
    ''' is committed.
    ''' </summary>
    Public Shared Function AddSupplierStatement(ByRef conn As SqlConnection, ByVal SuppCode As String, ByVal credit As Double, ByVal debit As Double, ByVal balance As Double, ByVal refno As String, ByVal txndesc As String, Optional ByVal OpenConnection As Boolean = False, Optional ByVal RePOST As Boolean = False) As Boolean
        AddSupplierStatement = False
        Dim rowcount As Integer
        Dim sqlCmd As SqlCommand
        Dim ChangeTo As String
        Dim suppstmid As Integer
        Dim readSuppData As SqlDataReader
        Dim fB4Amount As Double
        Dim DebitAmt, CreditAmt As Double

        Try
            If OpenConnection Then
                conn.Open()
            End If
            sqlCmd = New SqlCommand
            sqlCmd.Connection = conn
            sqlCmd.CommandTimeout = 3600

            'lock 
            sqlCmd.CommandText = "BEGIN TRAN Select Supp_Code from Supp_Statement_Lock with (UPDLOCK,ROWLOCK)"
            sqlCmd.ExecuteNonQuery()

            suppstmid = 0
            ' Gets the supplier's statement key for the company. When no row is found, GetInteger
            ' turns the missing value into the 0 assigned before it.
            sqlCmd.CommandText = "Select Supp_Statement_Key from Supplier_Statement where Supp_Code=" & ToSQL(SuppCode).ToString.ToUpper.Trim & " and CompanyID=" & CompanyId & ""

            suppstmid = Common.GetInteger(sqlCmd.ExecuteScalar)
            ChangeTo = String.Empty
            rowcount = 0
            ' The balance argument is discarded and replaced by the stored supp_balance of that
            ' statement row.
            balance = 0
            sqlCmd.CommandText = "Select supp_balance from Supplier_Statement where Supp_Statement_Key=" & suppstmid & ""
            balance = Common.GetDouble(sqlCmd.ExecuteScalar)

            'Rebuild Transaction Posting
            If RePOST = True Then
                DebitAmt = 0
                CreditAmt = 0
                ' Reads the first row at or after the key for the same supplier with this
                ' reference, and takes its debit and credit as the amounts to reverse.
                sqlCmd.CommandText = "Select supp_debit,Supp_Credit From [Supplier_Statement] Where Supp_Statement_Key >=" & suppstmid & " and Supp_Code=(Select Supp_Code From [Supplier_Statement] Where Supp_Statement_Key=" & suppstmid & ") and supp_reference=" & ToSQL(refno) & ""
                readSuppData = Nothing
                readSuppData = sqlCmd.ExecuteReader
                readSuppData.Read()
                If readSuppData.HasRows Then
                    DebitAmt = Convert.ToDouble(readSuppData.GetDecimal(0))
                    CreditAmt = Convert.ToDouble(readSuppData.GetDecimal(1))
                End If
                readSuppData.Close()
                fB4Amount = 0
                ' A prior debit is turned into a credit and given back to the balance: with a
                ' balance of 500 and a prior debit of 100, the row becomes credit 100 and the
                ' balance becomes 600 (a prior credit becomes a debit taken off).
                If DebitAmt > 0 Then
                    CreditAmt = DebitAmt
                    DebitAmt = 0
                    fB4Amount = balance + CreditAmt
                Else
                    DebitAmt = CreditAmt
                    CreditAmt = 0
                    fB4Amount = balance - DebitAmt
                End If
                ' This update matches on key and reference only, and the check below rolls back
                ' unless exactly one row changes.
                sqlCmd.CommandText = "Update Supplier_Statement set Supp_Debit=@fB4DebitAmt, Supp_Credit=@fB4CreditAmt, supp_balance=@fB4Balance,Supp_User_Who=@suppwho,Supp_TS=getdate() Where Supp_Statement_Key >=@SuppStmID and supp_reference=@Suppreference"
                sqlCmd.Parameters.Add("@SuppStmID", SqlDbType.Int).Value = suppstmid
                sqlCmd.Parameters.Add("@fB4DebitAmt", SqlDbType.Decimal).Value = DebitAmt
                sqlCmd.Parameters.Add("@fB4CreditAmt", SqlDbType.Decimal).Value = CreditAmt
                sqlCmd.Parameters.Add("@fB4Balance", SqlDbType.Decimal).Value = fB4Amount
                sqlCmd.Parameters.Add("@suppreference", SqlDbType.NVarChar, MaxLenPrimaryKey).Value = refno
                sqlCmd.Parameters.Add("@suppwho", SqlDbType.NVarChar, MaxLenPrimaryKey).Value = "System"
                rowcount = sqlCmd.ExecuteNonQuery

                If rowcount <> 1 Then
                    sqlCmd.CommandText = "Rollback Transaction"
                    sqlCmd.ExecuteNonQuery()
                    MsgBox("Error : Supplier Statement cannot be update", MsgBoxStyle.OkOnly, Nothing)
                    Return False
                End If

                ' Reuses @suppwho and @SuppStmID from the parameter set built for the update
                ' above, which is why the parameters are not cleared between the two commands.
                sqlCmd.CommandText = "update [Supplier_Statement] set Supp_credittemp=0, Supp_debittemp=0,Supp_User_Who=@suppwho,Supp_TS=getdate() where Supp_Statement_Key=@SuppStmID"
                rowcount = sqlCmd.ExecuteNonQuery

                If rowcount <> 1 Then
                    sqlCmd.CommandText = "Rollback Transaction"
                    sqlCmd.ExecuteNonQuery()
                    Return False
                End If
                ' The new posting below starts from the reversed balance rather than from the
                ' stored one.
                balance = fB4Amount
            End If
            'Rebuild Transaction Posting

            If credit > 0 Then
                ChangeTo = "credit"
                balance = balance + credit
                sqlCmd.CommandText = "Update Supplier_Statement set supp_credit=@txncredit, supp_balance=@txnbalance, supp_reference=@txnreference, supp_txndescription=@txndesc,Supp_TS=getdate() where Supp_Statement_Key=@suppsmkey"
            Else
                ChangeTo = "debit"
                balance = balance - debit
                sqlCmd.CommandText = "Update Supplier_Statement set Supp_Debit=@txndebit, supp_balance=@txnbalance, supp_reference=@txnreference, supp_txndescription=@txndesc,Supp_TS=getdate() where Supp_Statement_Key=@suppsmkey"
            End If
            ' Clears the RePOST parameters so the names added next are not mixed with them. The
            ' command at the key-based update further down then reuses @suppsmkey from this set.
            sqlCmd.Parameters.Clear()
            sqlCmd.Parameters.Add("@suppsmkey", SqlDbType.Int).Value = suppstmid
            sqlCmd.Parameters.Add("@txncredit", SqlDbType.Decimal).Value = credit
            sqlCmd.Parameters.Add("@txndebit", SqlDbType.Decimal).Value = debit
            sqlCmd.Parameters.Add("@txnbalance", SqlDbType.Decimal).Value = balance
            sqlCmd.Parameters.Add("@txnreference", SqlDbType.NVarChar, MaxLenPrimaryKey).Value = refno
            sqlCmd.Parameters.Add("@txndesc", SqlDbType.NVarChar, MaxLenPrimaryKey).Value = txndesc
            rowcount = sqlCmd.ExecuteNonQuery

            ' A count other than one means either no statement row was found (key 0) or more than
            ' one row matched, and in both cases the whole transaction is undone.
            If rowcount <> 1 Then
                sqlCmd.CommandText = "Rollback Transaction"
                sqlCmd.ExecuteNonQuery()
                MsgBox("Error : Supplier Statement cannot be update", MsgBoxStyle.OkOnly, Nothing)
                Return False
            End If


            sqlCmd.CommandText = "update [Supplier_Statement] set Supp_credittemp=0, Supp_debittemp=0,Supp_TS=getdate() where Supp_Statement_Key=@suppsmkey"
            rowcount = sqlCmd.ExecuteNonQuery()
            If rowcount <> 1 Then
                sqlCmd.CommandText = "Rollback Transaction"
                sqlCmd.ExecuteNonQuery()
                Return False
            End If

            AddSupplierStatement = True
            ' Commit and the rollbacks are sent as plain SQL and end the transaction begun with
            ' the lock select above.
            sqlCmd.CommandText = "Commit Transaction"
            sqlCmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, Nothing)
        Finally
            ' The connection is closed here only if this call opened it; otherwise the caller
            ' keeps ownership of it.
            If OpenConnection Then
                conn.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Finds the purchase order behind a converted transaction. Both table names are built from
    ''' ToType, so "PI" joins Purchase_Order_Records_Master_PI with PI_Records_Master, matching
    ''' M2.TxnNo to ToRevisionNo. Returns the trimmed PONO of the first row, or an empty string when
    ''' there is no row, the value is null, or a SqlException occurs, which is shown in a message
    ''' box.
    ''' </summary>
    Public Shared Function GetPOForParticularTxn(ByRef dbset As DBsetting, ByVal ToType As String, ByVal ToRevisionNo As String) As String
        Dim ReturnValue As String = String.Empty
        Try
            Dim sqlCmd As New SqlCommand
            dbset.OpenDB()
            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = "select top(1) POM.TxnNo From Purchase_Order_Records_Master_" & ToType & " POM INNER JOIN " & ToType & "_Records_Master M2 ON M2.CompanyID=POM.CompanyID AND M2.PONO=POM.TxnNo AND M2.TxnNo=@ToRevisionNo"
            ' A Nothing revision number is bound as an empty string.
            sqlCmd.Parameters.AddWithValue("@ToRevisionNo", If(ToRevisionNo, String.Empty))
            If Convert.IsDBNull(sqlCmd.ExecuteScalar) = False AndAlso sqlCmd.ExecuteScalar() IsNot Nothing Then
                ReturnValue = CStr(sqlCmd.ExecuteScalar()).Trim
            End If
        Catch exSql As SqlException
            MsgBox(exSql.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return ReturnValue
    End Function


    ''' <summary>
    ''' Returns False when the delivery order's Sales_DOCno is a positive integer. Returns True when
    ''' there is no row, the value is null, or it is zero or below. A SqlException gives False.
    ''' </summary>
    Public Function IsAutoStoreNeed(ByRef _CheckAutoStoreInfo As CheckAutoStoreInfo) As Boolean

        Dim ReturnValue As Boolean = True
        Try
            Dim sqlCmd As New SqlCommand
            DBSetting.OpenDB()
            sqlCmd.Connection = DBSetting.DBConnection
            sqlCmd.CommandText = "Select Sales_DOCno from Delivery_Order_Records_Master  Where DOno = @DOno" & ""
            sqlCmd.Parameters.AddWithValue("@DOno", If(_CheckAutoStoreInfo.strPoNO, String.Empty))
            Dim readAutostore As SqlDataReader = sqlCmd.ExecuteReader
            readAutostore.Read()
            If readAutostore.HasRows AndAlso Not readAutostore.IsDBNull(0) AndAlso readAutostore.GetInt32(0) > 0 Then
                ReturnValue = False

            Else
                ReturnValue = True
            End If
            readAutostore.Close()
        Catch exSql As SqlException
            ReturnValue = False
        Finally
            DBSetting.CloseDB()
        End Try
        Return ReturnValue
    End Function


    ''' <summary>
    ''' Returns False while the purchase order still has a value left to convert, using
    ''' ValueToConvert or Amt when that is null, above zero and is not voided. Returns True
    ''' otherwise. A swallowed SqlException also leaves True.
    ''' </summary>
    Public Shared Function IsNoBalanceToConvert(ByRef dbset As DBsetting, ByRef PurchaseOrderNo As String, ByVal CompanyID As Integer) As Boolean

        Dim ReturnValue As Boolean = True
        Try
            ' Uses a new connection built from the connection string rather than the DBsetting's
            ' own connection, and Using disposes of it even on error.
            Using ConnCPM As New SqlConnection(dbset.DBConnectionString)
                Dim sqlComm As New SqlCommand
                Dim sqlReader As SqlDataReader = Nothing
                ConnCPM.Open()
                sqlComm.Connection = ConnCPM
                sqlComm.CommandTimeout = TimeOut
                ' POStatusVoid already carries its quotes, so the filter becomes Status <>'VOID'.
                sqlComm.CommandText = "Select  PoM.TxnNo from Purchase_Order_Records_Master_Invoice PoM Where TxnNo=" & ToSQL(PurchaseOrderNo) & " and CompanyID=" & CompanyID & " and ISNULL(ValueToConvert,Amt)>0 " & "  and Status <>" & POStatusVoid & ""
                sqlReader = sqlComm.ExecuteReader()
                If sqlReader.HasRows Then
                    ReturnValue = False
                Else
                    ReturnValue = True
                End If
                sqlReader.Close()
                ConnCPM.Close()
            End Using
        Catch exSql As SqlException

        End Try
        Return ReturnValue
    End Function

#Region "Members the checks use"
    ''' <summary>Size of the reference parameters (primary-key text).</summary>
    Private Const MaxLenPrimaryKey As Integer = 50

    ''' <summary>Seconds the purchase-order check may run.</summary>
    Private Shared ReadOnly Property TimeOut As Integer
        Get
            ' Reads g_CommandTimeout on each call, so a change to it applies to the next check.
            Return g_CommandTimeout
        End Get
    End Property

    ''' <summary>The voided purchase order's status as an SQL literal.</summary>
    Private Const POStatusVoid As String = "'VOID'"
#End Region

End Class

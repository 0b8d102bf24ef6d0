' Data-access helpers for sales documents that run SQL Server queries through either a
' caller-supplied SqlConnection or a DBsetting object that opens and closes its own connection
' with OpenDB and CloseDB. Shared methods take their connection or DBsetting as an argument.
' Instance methods use the DBsetting held in m_dbset, so it must be set through the constructor or
' the property before they are called. Several methods map a DocType code to its header table and
' look up RevTxnNo values for a TxnNo. The Remove routines prune rows from a caller's list DataSet
' once the database reports that the related order or picking has nothing left to process. Most
' failures are caught and either shown in a message box or turned into the return value instead of
' being thrown.
Imports System.Data.SqlClient

Public Class SalesComm

#Region "Private Variables"
    ''' <summary>
    ''' Connection settings shared by every instance method (GetRevision, IsAutoPickingNeed,
    ''' RemoveTxnAttachment, IsValidRevision, IsLatestRevision). While it is Nothing, those methods
    ''' fail at their first OpenDB call.
    ''' </summary>
    Private m_dbset As DBsetting
#End Region

#Region "Properties"
    ''' <summary>
    ''' Setting this after the parameterless constructor is what makes the instance methods usable.
    ''' </summary>
    Public Property DBSetting() As DBsetting
        Get
            Return m_dbset
        End Get
        Set(ByVal value As DBsetting)
            m_dbset = value
        End Set
    End Property
#End Region

#Region "New"
    ''' <summary>
    ''' Keeps the given DBsetting, so every OpenDB and CloseDB call made by the instance methods
    ''' acts on this caller's object.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        m_dbset = dbSet

    End Sub

    ''' <summary>
    ''' Leaves m_dbset as Nothing; assign DBSetting before calling any instance method.
    ''' </summary>
    Public Sub New()
    End Sub
#End Region

#Region "Functions and Subs"

    ''' <summary>
    ''' With FromSalesOrder True, returns the invoice numbers of all confirmed invoices whose SONo
    ''' matches, each in single quotes and joined by commas, ready to drop into an IN (...) list; no
    ''' match gives an empty string. With FromSalesOrder False, SalesOrderNo comes back unchanged
    ''' and unquoted, so the two branches return differently shaped strings. SONo is compared with
    ''' LIKE, so % or _ in SalesOrderNo act as wildcards.
    ''' </summary>
    Public Shared Function ReturnInvoiceNoBasedOnSalesOrderOrCashOrder(ByRef conn As SqlConnection, ByVal SalesOrderNo As String, ByVal FromSalesOrder As Boolean, ByVal CompanyId As Integer, Optional ByVal OpenConnection As Boolean = False) As String
        Dim sInvoiceNo As String = String.Empty
        Try
            ' The caller owns the connection: it is opened here, and closed in Finally, only when
            ' OpenConnection is True. Otherwise conn must already be open.
            If OpenConnection = True Then
                conn.Open()
            End If
            Dim comm As New SqlCommand
            If FromSalesOrder = True Then
                ' CompanyId is joined into the text as an integer, while the order number goes
                ' through the @SONo parameter.
                comm.CommandText = "Select InvoiceNo from tblNewInvoice where SONo like @SONo and Status='Confirmed' and CompanyID=" & CompanyId & ""
                comm.Parameters.AddWithValue("@SONo", If(SalesOrderNo, String.Empty))
                comm.Connection = conn
                comm.CommandTimeout = 3600
                Dim dsInvoiceNo As New DataSet
                ' DataTable.Load needs an existing table, so an empty one is added as table 0
                ' first.
                dsInvoiceNo.Tables.Add()
                dsInvoiceNo.Tables(0).Load(comm.ExecuteReader)
                comm.ExecuteReader.Close()
                Dim sInvList As String = String.Empty
                ' A comma goes before every value except the first. Rows INV1 and INV2 give
                ' 'INV1','INV2'; a single row gives 'INV1' with no comma.
                For ivn As Integer = 0 To dsInvoiceNo.Tables(0).Rows.Count - 1
                    If ivn <> 0 Then
                        sInvList &= ","
                    End If
                    sInvList &= "'" & dsInvoiceNo.Tables(0).Rows(ivn).Item("InvoiceNo").ToString & "'"
                Next
                sInvoiceNo = sInvList
            Else
                ' Cash orders need no lookup, so the incoming number is used directly as the
                ' result.
                sInvoiceNo = SalesOrderNo
            End If
        Catch ex As Exception
            ' An error is only shown to the user. The result is whatever sInvoiceNo held at that
            ' point, which is empty if the failure came before the list was assigned.
            MsgBox(ex.Message)
        Finally
            ' Only a connection opened by this call is closed, so a caller that passed an open
            ' connection keeps it open.
            If OpenConnection = True Then
                conn.Close()
            End If
        End Try
        Return sInvoiceNo
    End Function

    ''' <summary>
    ''' Writes one customer-statement entry with a running balance, all inside a single server-side
    ''' transaction. The steps are: delete old entries for refno, find the customer ID from
    ''' CustCode, read the latest balance, optionally write a reversing repost entry, insert the new
    ''' entry, and increment the module's running number. Returns True only once COMMIT has been
    ''' sent. The balance argument is overwritten by the stored balance and is never used as passed.
    ''' With OpenConnection False, conn must already be open.
    ''' </summary>
    Public Shared Function AddCustomerStatement(ByRef conn As SqlConnection, ByVal CustCode As String, ByVal credit As Double, ByVal debit As Double, ByVal balance As Double, ByVal refno As String, _
                                  ByVal txndesc As String, Optional ByVal OpenConnection As Boolean = False, Optional ByVal RePOST As Boolean = False) As Boolean
        Dim m_result As Boolean = False
        Try
            If OpenConnection = True Then
                conn.Open()
            End If
            Dim Comm As New SqlCommand
            Comm.Connection = conn
            Comm.CommandTimeout = 3600
            ' Entries with this reference are deleted first, so a repost replaces them instead of
            ' adding duplicates. The ROLLBACKs below undo this delete too: the transaction begins
            ' with it.
            Comm.CommandText = " BEGIN TRANSACTION Delete from tblCusterStatement where RefNo=@RefNo"
            ' The same SqlCommand is reused for every statement in the transaction, so its
            ' parameters are cleared after each step so that a name like @RefNo can be added
            ' again.
            Comm.Parameters.Add("@RefNo", SqlDbType.NVarChar, 200).Value = If(refno, String.Empty)
            Comm.ExecuteNonQuery()
            Comm.Parameters.Clear()

            Dim intCustomerID As Integer = 0
            ' The code is upper-cased and matched with LIKE. The company comes from the global
            ' gCompanyID, not from an argument.
            Comm.CommandText = "Select ID from tblCustomer where Code like @Code" & _
            " and CompanyID=" & gCompanyID & ""
            Comm.Parameters.AddWithValue("@Code", If(CustCode, String.Empty).ToUpper)
            intCustomerID = GetInteger(Comm.ExecuteScalar)

            Dim ModuleID As String = String.Empty
            Dim intEntryID As Integer = 0
            ' The starting balance is the Balance of the customer's row with the highest ID, i.e.
            ' the newest entry. This runs after the delete, so rows for this refno no longer
            ' count. Example: remaining rows with ID 10 (balance 500) and ID 12 (balance 350) give
            ' 350.
            balance = 0
            Comm.CommandText = "Select Balance from tblCusterStatement where ID in (select max(ID) from tblCusterStatement where " & _
            " CustomerID=" & intCustomerID & ")"
            balance = GetDouble(Comm.ExecuteScalar)
           
                'get credit and debit base on refno( txn no+revision no) if table of customer statement
                ' based on this credit and debit add in current balance
                If RePOST = True Then
                    ' The repost step reads the CreditAmt and DebitAmt of the customer's earlier
                    ' entry for this sales order, then inserts an opposite entry that cancels it
                    ' before the new amount is recorded.
                    Dim cadvCredit As Double = 0
                    Dim cadvDebit As Double = 0
                    ' The numeric part of RefNo before its first underscore is compared with the
                    ' sales order's TxnNo. For RefNo 123_2, CharIndex finds '_' at position 4,
                    ' substring(1,3) gives 123. For RefNo 123 the appended '_' makes CharIndex
                    ' return 4 as well, so the whole value is used.
                    Comm.CommandText = "Select CreditAmt,DebitAmt from tblCusterStatement where CustomerID=" & intCustomerID & " and Convert(int,substring(RefNo,1,(CharIndex('_',RefNo + '_')-1)))=(Select TxnNo from tblNewSalesOrder where CustomerID=" & intCustomerID & _
                    " and RefNo like @RefNo)"
                    Comm.Parameters.Clear()
                    Comm.Parameters.AddWithValue("@RefNo", If(refno, String.Empty))
                    Dim RDR As SqlDataReader = Nothing
                    RDR = Comm.ExecuteReader
                    ' Only the first returned row is read. With no rows, both amounts stay 0, the
                    ' else branch runs, and a zero-amount entry is inserted with the balance
                    ' unchanged.
                    RDR.Read()

                    If RDR.HasRows = True Then
                        ' GetDecimal expects decimal, non-NULL columns. Anything else throws and
                        ' ends in the Catch below, before any COMMIT.
                        cadvCredit = Convert.ToDouble(RDR.GetDecimal(0))
                        cadvDebit = Convert.ToDouble(RDR.GetDecimal(1))
                    End If
                    RDR.Close()
                    Dim newbalance As Double = 0


                    ' The amounts swap sides so the entry reverses the original. Example: an old
                    ' credit of 200 with balance 1000 becomes a debit of 200 and newbalance 800.
                    ' An old debit of 50 becomes a credit of 50 and newbalance 1050.
                    If cadvCredit > 0 Then
                        cadvDebit = cadvCredit
                        cadvCredit = 0
                        newbalance = balance - cadvDebit
                    Else
                        cadvCredit = cadvDebit
                        cadvDebit = 0
                        newbalance = balance + cadvCredit
                    End If
                    Comm.CommandText = "INSERT into tblCusterStatement (CustomerID,CreditAmt,DebitAmt,Balance,RefNo,TxnDesc) values (@CustomerID,@Credit,@Debit,@Balance,@RefNo,@TxnDesc)"
                    Comm.Parameters.Clear()
                    Comm.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
                    Comm.Parameters.Add("@Credit", SqlDbType.Decimal).Value = cadvCredit
                    Comm.Parameters.Add("@Debit", SqlDbType.Decimal).Value = cadvDebit
                    Comm.Parameters.Add("@Balance", SqlDbType.Decimal).Value = newbalance
                    Comm.Parameters.Add("@RefNo", SqlDbType.NVarChar, 200).Value = refno
                    Comm.Parameters.Add("@TxnDesc", SqlDbType.NVarChar, 200).Value = "Re-Post Advance Re-Allocate"
                    Dim m_intRes As Integer = 0
                    m_intRes = Comm.ExecuteNonQuery
                    ' Exactly one row must be inserted. Otherwise ROLLBACK undoes the whole
                    ' transaction, including the initial delete, and the method returns False;
                    ' Finally still closes a connection opened here.
                    If m_intRes <> 1 Then
                        Comm.CommandText = " ROLLBACK"
                        Comm.ExecuteNonQuery()
                        MsgBox("Error in Post Advance.")
                        Return False
                    End If

                    ' Each reposted entry also increments the running number for module '021'.
                    ' This must update exactly one row, so tblSy_RunningNumber needs a single
                    ' matching '021' row, or the whole transaction rolls back.
                    Comm.CommandText = " update tblSy_RunningNumber  set EN = EN + 1 where ModuleID like '021'"
                    m_intRes = Comm.ExecuteNonQuery()
                    If m_intRes <> 1 Then
                        Comm.CommandText = " ROLLBACK"
                        Comm.ExecuteNonQuery()
                        Return False
                    End If
                    ' The new entry below builds on the balance after the reversal, not on the
                    ' stored one.
                    balance = newbalance
                End If

                ' A positive credit selects module 016 and adds it to the balance; anything else
                ' selects module 019 and subtracts the debit. Example: balance 800 with credit 150
                ' gives 950; credit 0 and debit 100 gives 700. Both amounts are stored as passed
                ' even though only one changes the balance.
                If credit > 0 Then
                    ModuleID = "016"
                    balance = balance + credit
                    Comm.CommandText = "INSERT into tblCusterStatement (CustomerID,CreditAmt,DebitAmt,Balance,RefNo,TxnDesc) values (@CustomerID,@Credit,@Debit,@Balance,@RefNo,@TxnDesc)"
                Else
                    ModuleID = "019"
                    balance = balance - debit
                    Comm.CommandText = "INSERT into tblCusterStatement (CustomerID,CreditAmt,DebitAmt,Balance,RefNo,TxnDesc) values (@CustomerID,@Credit,@Debit,@Balance,@RefNo,@TxnDesc)"
                End If


                Comm.Parameters.Clear()
                Comm.Parameters.Add("@CustomerID", SqlDbType.Int).Value = intCustomerID
                Comm.Parameters.Add("@Credit", SqlDbType.Decimal).Value = credit
                Comm.Parameters.Add("@Debit", SqlDbType.Decimal).Value = debit
                Comm.Parameters.Add("@Balance", SqlDbType.Decimal).Value = balance
                Comm.Parameters.Add("@RefNo", SqlDbType.NVarChar, 200).Value = refno
                Comm.Parameters.Add("@TxnDesc", SqlDbType.NVarChar, 200).Value = txndesc
                Dim intRes As Integer = 0
                intRes = Comm.ExecuteNonQuery

                ' The same one-row rule applies as for the repost insert: any other count rolls
                ' back everything done since BEGIN TRANSACTION.
                If intRes <> 1 Then
                    Comm.CommandText = " ROLLBACK"
                    Comm.ExecuteNonQuery()
                    MsgBox("Error in record customer statement.")
                    Return False
                End If


                ' The running number incremented is the one for the ModuleID chosen above, passed
                ' through clsUtilities.AddSingleWord into the LIKE clause. It too must update
                ' exactly one row.
                Comm.CommandText = " update tblSy_RunningNumber  set EN = EN + 1 where ModuleID like " & clsUtilities.AddSingleWord(ModuleID)
                intRes = Comm.ExecuteNonQuery()

                If intRes <> 1 Then
                    Comm.CommandText = " ROLLBACK"
                    Comm.ExecuteNonQuery()
                    Return False
                End If

                ' Reaching this point means the delete, every insert and every running-number
                ' update each affected the expected number of rows.
                m_result = True
                ' COMMIT and ROLLBACK are sent as plain SQL and end the transaction begun with the
                ' delete above.
                Comm.CommandText = " COMMIT"
                Comm.ExecuteNonQuery()
           
           

        Catch ex As Exception
            ' Any exception is only displayed, and the method returns m_result as it stood when
            ' the exception occurred.
            MsgBox(ex.Message)
        Finally
            If OpenConnection = True Then
                conn.Close()
            End If
        End Try
        Return m_result
    End Function

    ''' <summary>
    ''' Fills in a shipping address on the first row of table 0 only when its Address is blank, so
    ''' an existing address is kept. When table 0 has no rows, a new row is created with
    ''' AddDBNullValueIntoDataRow and then given the address. A Nothing DataSet, or one with no
    ''' tables, is left untouched.
    ''' </summary>
    Public Shared Sub UpdateShippingAddress(ByRef ds As DataSet, ByVal ShipAddress As String)
        If ds Is Nothing = False Then
            If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                If ds.Tables(0).Rows(0).Item("Address").ToString.Trim = String.Empty Then
                    ds.Tables(0).Rows(0).Item("Address") = ShipAddress
                End If
            ElseIf ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count = 0 Then
                ' The row is prepared by AddDBNullValueIntoDataRow before Address is set and the
                ' row is added to the table.
                Dim dtr As DataRow = ds.Tables(0).NewRow
                AddDBNullValueIntoDataRow(dtr)
                dtr.Item("Address") = ShipAddress
                ds.Tables(0).Rows.Add(dtr)
                ' AcceptChanges marks the added row Unchanged, so later change tracking treats it
                ' as original data rather than a pending insert.
                ds.Tables(0).AcceptChanges()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes every list row for SONO once IsNoBalanceToConvert reports that no open item line of
    ''' the order has quantity left. A Nothing DataSet, no tables or no rows means nothing is
    ''' checked. The dbset argument is used here instead of m_dbset.
    ''' </summary>
    Public Sub RemoveSalesOrderIfFullyPicked(ByRef dbset As DBsetting, ByRef dsList As DataSet, ByVal SONO As String, ByVal CompanyID As Integer)
        If dsList Is Nothing = False Then
            If dsList.Tables.Count = 0 Then
                Exit Sub
            ElseIf dsList.Tables(0).Rows.Count = 0 Then
                Exit Sub
            Else
                If IsNoBalanceToConvert(dbset, SONO, CompanyID) = True Then
                    For Each row As DataRow In dsList.Tables(0).Rows
                        ' Reading a field of a row already marked Deleted throws, so such rows are
                        ' skipped. Delete only marks rows, which lets the For Each continue over
                        ' the collection.
                        If row.RowState <> DataRowState.Deleted Then
                            If GetString(row("SONo")).Trim = SONO Then
                                row.Delete()
                            End If
                        End If
                    Next
                    ' AcceptChanges finalises the deletions so the rows leave the table instead of
                    ' remaining as pending deletes.
                    dsList.AcceptChanges()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pruning as above, but the test is full delivery. The order's latest revision number is
    ''' looked up first; if it is blank, nothing is removed. Otherwise
    ''' clsNewSalesPicking.IsSalesOrderFullyDeliver decides using that revision.
    ''' </summary>
    Public Sub RemoveSalesOrderIfFullyDelivered(ByRef dbset As DBsetting, ByRef dsList As DataSet, ByVal SONO As String, ByVal CompanyID As Integer)
        If dsList Is Nothing = False Then
            If dsList.Tables.Count = 0 Then
                Exit Sub
            ElseIf dsList.Tables(0).Rows.Count = 0 Then
                Exit Sub
            Else
                Dim strLatestRevisionNo As String = clsNewSalesOrder.GetLatestRevisioNo(dbset, SONO, CompanyID).ToString
                If strLatestRevisionNo.Trim <> String.Empty Then
                    If clsNewSalesPicking.IsSalesOrderFullyDeliver(dbset, CompanyID, strLatestRevisionNo, Nothing) = True Then
                        For Each row As DataRow In dsList.Tables(0).Rows
                            If row.RowState <> DataRowState.Deleted Then
                                If GetString(row("SONo")).Trim = SONO Then
                                    row.Delete()
                                End If
                            End If
                        Next
                        dsList.AcceptChanges()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the delivery check, but removal depends on
    ''' clsNewSalesPicking.IsSalesOrderFullyInvoice for the latest revision.
    ''' </summary>
    Public Sub RemoveSalesOrderIfFullyInvoiced(ByRef dbset As DBsetting, ByRef dsList As DataSet, ByVal SONO As String, ByVal CompanyID As Integer)
        If dsList Is Nothing = False Then
            If dsList.Tables.Count = 0 Then
                Exit Sub
            ElseIf dsList.Tables(0).Rows.Count = 0 Then
                Exit Sub
            Else
                Dim strLatestRevisionNo As String = clsNewSalesOrder.GetLatestRevisioNo(dbset, SONO, CompanyID).ToString
                If strLatestRevisionNo.Trim <> String.Empty Then
                    If clsNewSalesPicking.IsSalesOrderFullyInvoice(dbset, CompanyID, strLatestRevisionNo, Nothing) = True Then
                        For Each row As DataRow In dsList.Tables(0).Rows
                            If row.RowState <> DataRowState.Deleted Then
                                If GetString(row("SONo")).Trim = SONO Then
                                    row.Delete()
                                End If
                            End If
                        Next
                        dsList.AcceptChanges()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Matches rows by picking, not by order. The packing revision number leads to its packing
    ''' TxnNo, the picking whose RevTxnNo is that value gives the picking TxnNo, and rows whose
    ''' PickingTxnNo equals it are removed once clsNewSalesPicking.IsPickingFullyPack returns True.
    ''' </summary>
    Public Sub RemovePickingIfFullyPacked(ByRef dbset As DBsetting, ByRef dsList As DataSet, ByVal PackingRevisionNo As String, ByVal CompanyID As Integer)
        If dsList Is Nothing = False Then
            If dsList.Tables.Count = 0 Then
                Exit Sub
            ElseIf dsList.Tables(0).Rows.Count = 0 Then
                Exit Sub
            Else
                Dim strPickingTxnNo As String = String.Empty
                Try
                    dbset.OpenDB()
                    Dim comm As New SqlCommand
                    comm.Connection = dbset.DBConnection
                    ' The inner select finds packing TxnNo values for the revision and company;
                    ' the outer select returns the TxnNo of the picking whose RevTxnNo is among
                    ' them. Only the first value is used.
                    comm.CommandText = "Select TxnNo from tblNewSalesPicking where RevTxnNo in (select TxnNo from tblNewSalesPacking where RevTxnno=@RevTxnNo and CompanyID=" & CompanyID & ")"
                    comm.Parameters.AddWithValue("@RevTxnNo", PackingRevisionNo)
                    ' Nothing means no picking row was found, and DBNull means the column was
                    ' NULL; in either case strPickingTxnNo stays empty.
                    If comm.ExecuteScalar Is Nothing = False AndAlso Convert.IsDBNull(comm.ExecuteScalar) = False Then
                        strPickingTxnNo = GetString(comm.ExecuteScalar)
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                Finally
                    dbset.CloseDB()
                End Try
                ' A failed or empty lookup leaves the name blank, which skips the pack check. The
                ' connection has already been closed before clsNewSalesPicking is called.
                If strPickingTxnNo.Trim <> String.Empty Then
                    If clsNewSalesPicking.IsPickingFullyPack(dbset, CompanyID, strPickingTxnNo) = True Then
                        For Each row As DataRow In dsList.Tables(0).Rows
                            If row.RowState <> DataRowState.Deleted Then
                                If GetString(row("PickingTxnNo")).Trim = strPickingTxnNo Then
                                    row.Delete()
                                End If
                            End If
                        Next
                        dsList.AcceptChanges()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when a picking list, delivery order or confirmed invoice exists for SONo,
    ''' matched with LIKE within the company. ToTxnNo receives the TxnNo of the newest one by
    ''' CreatedDate. TOType must be one of the three table names in the Select Case; any other value
    ''' leaves the command text empty.
    ''' </summary>
    Public Shared Function IsSalesOrderBeenConvertToBefore(ByRef dbconn As DBsetting, ByVal company_id As Integer, ByVal SONo As String, ByVal TOType As String, ByRef ToTxnNo As String) As Boolean
        Try

            dbconn.OpenDB()

            Dim dsTo As New DataSet
            Dim adp As New SqlDataAdapter
            adp.SelectCommand = New SqlCommand
            adp.SelectCommand.Connection = dbconn.DBConnection

            adp.SelectCommand.CommandType = CommandType.Text
            Dim strSqlString As String = String.Empty
            ' Picking lists and delivery orders count unless Deleted; invoices count only when
            ' Confirmed.
            Select Case TOType
                Case "tblNewPickingList"
                    strSqlString = "Select top 1 TxnNo from " & TOType & " where SONo like @SONo and CompanyID=" & company_id & " and Status<>'Deleted'  order by createddate desc"
                Case "tblNewDeliveryOrder"
                    strSqlString = "Select top 1 TxnNo from " & TOType & " where SONo like @SONo and CompanyID=" & company_id & " and Status<>'Deleted' order by CreatedDate DESC"
                Case "tblNewInvoice"
                    strSqlString = "Select top 1 TxnNo from " & TOType & " where SONo like @SONo and CompanyID=" & company_id & " and Status='Confirmed' order by CreatedDate DESC"
            End Select

            adp.SelectCommand.CommandText = strSqlString
            adp.SelectCommand.Parameters.AddWithValue("@SONo", If(SONo, String.Empty))
            ' When no document matches, ExecuteScalar returns Nothing. The VB string comparison
            ' treats that as empty, so the method returns False and ToTxnNo receives the same
            ' empty result.
            If CStr(adp.SelectCommand.ExecuteScalar) <> String.Empty Then
                ToTxnNo = adp.SelectCommand.ExecuteScalar.ToString
                dbconn.CloseDB()
                adp.Dispose()
                Return True
            Else
                ToTxnNo = CStr(adp.SelectCommand.ExecuteScalar)
                dbconn.CloseDB()
                adp.Dispose()
                Return False
            End If

        Catch ex As SqlException
            ' A SqlException closes the connection and returns True, reporting the order as
            ' converted, without changing ToTxnNo. Other exception types are not caught here.
            dbconn.CloseDB()
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Returns the trimmed SONo of the non-deleted row in table ToType whose RevTxnNo matches. It
    ''' returns an empty string when no row matches, when SONo is NULL, or after a SqlException has
    ''' been shown.
    ''' </summary>
    Public Shared Function GetSOForParticularTxn(ByRef dbset As DBsetting, ByVal ToType As String, ByVal ToRevisionNo As String) As String
        Dim strSONo As String = String.Empty
        Try
            Dim comm As New SqlCommand

            dbset.OpenDB()

            comm.Connection = dbset.DBConnection
            Dim builder As New SqlCommandBuilder
            ' QuoteIdentifier wraps the name in brackets, so tblNewInvoice becomes [tblNewInvoice]
            ' and the argument is treated as a single identifier. A Nothing ToType becomes an
            ' empty name.
            comm.CommandText = "select SONo  from " & builder.QuoteIdentifier(If(ToType, String.Empty)) & " where RevTxnNo=@RevTxnNo and Status <> 'Deleted'"
            comm.Parameters.AddWithValue("@RevTxnNo", ToRevisionNo)
            If Convert.IsDBNull(comm.ExecuteScalar) = False AndAlso comm.ExecuteScalar Is Nothing = False Then
                strSONo = CStr(comm.ExecuteScalar).Trim
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return strSONo
    End Function

    ''' <summary>
    ''' Returns a DataSet whose first table lists every RevTxnNo of the given TxnNo, highest first,
    ''' with no company filter. PLAccount is supported here but not in IsValidRevision; the stock
    ''' document types are supported there but not here.
    ''' </summary>
    Public Function GetRevision(ByVal _RevisionInfo As CheckRevisionInfo) As DataSet
        Dim ds As New DataSet

        Try

            Dim da As New SqlDataAdapter
            Dim cmd As New SqlCommand
            da.SelectCommand = cmd

            Select Case _RevisionInfo.strType

                Case DocType.BudgetUtilization
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewBudgetUtilization " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.PurchaseRequisition
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewPurchaseRequisition " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.Quotation
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewQuotation " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.SalesOrder
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewSalesOrder " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.DeliveryOrder
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewDeliveryOrder " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.CashSales
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewCashSales " & _
                                       "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.Invoice
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewInvoice " & _
                                       "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.CreditNote
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewCreditNote " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.AutoPicking
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewPickingList " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.Picking
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewSalesPicking " & _
                                       "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.Packing
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewSalesPacking " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
                Case DocType.PLAccount
                    cmd.CommandText = "SELECT RevTxnNo FROM tblNewPLAccount " & _
                                      "WHERE TxnNo=@TxnNo ORDER BY RevTxnNo DESC"
            End Select
            ' Only @TxnNo is bound. The table name comes from the Select Case above, so an
            ' unlisted strType leaves the command text empty.
            cmd.Parameters.AddWithValue("@TxnNo", _RevisionInfo.strTxnNo)

            m_dbset.OpenDB()
            da.SelectCommand.Connection = m_dbset.DBConnection
            da.SelectCommand.CommandText = cmd.CommandText

            ' A SqlException is swallowed without any message, and the caller gets whatever Fill
            ' had loaded, so check Tables.Count before reading Tables(0).
            da.Fill(ds)

        Catch sqlExp As SqlException

        Finally
            m_dbset.CloseDB()
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Returns True when no item line of any sales order with this TxnNo and company still has
    ''' quantity to convert, counting only orders not Closed, Cancelled or Replaced. The remaining
    ''' quantity is qty minus (CancelQty + DOQty), with NULLs counted as 0. Example: qty 10, cancel
    ''' 2, DO 8 leaves 0, which is not above 0, so that line does not block. Qty 10 with DO 6 leaves
    ''' 4, so the result is False.
    ''' </summary>
    Public Shared Function IsNoBalanceToConvert(ByRef dbset As DBsetting, ByRef SalesOrderNo As String, ByVal CompanyID As Integer) As Boolean
        ' The result starts True. A swallowed SqlException sets it to False, so a failed query
        ' reports a balance.
        Dim m_blnIsNoBalanceExists As Boolean = True
        Try
            ' This method builds its own SqlConnection from the connection string, and the Using
            ' block disposes it even if the reader throws, so dbset's own connection is not opened
            ' or closed here.
            Using conn As New SqlConnection(dbset.DBConnectionString)
                Dim Comm As New SqlCommand
                Dim rd As SqlDataReader = Nothing

                conn.Open()
                Comm.Connection = conn
                Comm.CommandTimeout = CommandTimeOut
                Comm.CommandText = _
                              "Select RevTxnNo From tblNewSalesOrder Inner Join tblNewSalesOrderItem on tblNewSalesOrder.RevTxnNo=tblNewSalesOrderItem.SalesOrderRevID Where " & _
                              "tblNewSalesOrder.TxnNo = @TxnNo and tblNewSalesOrder.CompanyID = " & CompanyID & " and ISNULL(tblNewSalesOrderItem.qty,0) - (ISNULL(tblNewSalesOrderItem.CancelQty,0)+ISNULL(tblNewSalesOrderItem.DOQty,0)) > 0" & _
                              " and tblNewSalesOrder.Status <>" & AddSingleWord(EnumDocStatus.Closed) & " and tblNewSalesOrder.Status <> " & AddSingleWord(EnumDocStatus.Cancelled) & _
                              " and tblNewSalesOrder.Status<>" & AddSingleWord(EnumDocStatus.Replaced) & ""
                Comm.Parameters.AddWithValue("@TxnNo", If(SalesOrderNo, String.Empty))

                ' Only the presence of a row matters; the RevTxnNo values themselves are never
                ' read.
                rd = Comm.ExecuteReader
                If rd.HasRows = True Then
                    m_blnIsNoBalanceExists = False
                Else
                    m_blnIsNoBalanceExists = True
                End If
                rd.Close()
                conn.Close()
            End Using

        Catch sqlExp As SqlException
            m_blnIsNoBalanceExists = False
        End Try

        Return m_blnIsNoBalanceExists
    End Function

    'Autopicking
    Public Function IsAutoPickingNeed(ByRef _CheckAutoPickInfo As CheckAutoPickInfo) As Boolean
        ' Starts as True; both the zero-count path and a SqlException set it to False.
        Dim blnAutoNeed As Boolean = True
        Try
            Dim cmd As New SqlCommand
            Dim rd As SqlDataReader = Nothing

            m_dbset.OpenDB()
            cmd.Connection = m_dbset.DBConnection
            ' The first query counts pending picking-map rows for the order within the company.
            ' Zero pending rows means auto picking is not needed.
            cmd.CommandText = "select COUNT(*) from tblNewPickingMap t1 inner join tblNewPickingMapPending t2 on " & _
                              "t1.PickingMapID=t2.PickingMapID " & _
                              "where t1.SONo=@SONo" & _
                              " and t1.CompanyID=" & _CheckAutoPickInfo.intCompanyID.ToString & ""
            cmd.Parameters.AddWithValue("@SONo", If(_CheckAutoPickInfo.strSoNO, String.Empty))

            ' The scalar is executed once for the DBNull test and again for the count, so both
            ' checks read the same query's result.
            If Convert.IsDBNull(cmd.ExecuteScalar) = False AndAlso CInt(cmd.ExecuteScalar) = 0 Then
                blnAutoNeed = False
                m_dbset.CloseDB()
            Else
                ' With pending rows present, their Qty values are summed. This second query
                ' filters only on SONo, and it reuses the @SONo parameter already bound to the
                ' command.
                cmd.CommandText = "select SUM(Qty) as Qty from tblNewPickingMapPending t2 inner join tblNewPickingMap t1 on " & _
                                  "t2.PickingMapID=t1.PickingMapID where SONo=@SONo"
                rd = cmd.ExecuteReader
                rd.Read()
                ' True only when pending rows exist but their total is zero, negative or NULL.
                ' Example: three pending rows of qty 0 give a count of 3 and a sum of 0, so the
                ' result is True. A total of 5 gives False. GetInt32 expects the SUM to be an
                ' integer.
                If rd.HasRows = True AndAlso rd.IsDBNull(0) = False AndAlso rd.GetInt32(0) > 0 Then
                    blnAutoNeed = False
                Else
                    blnAutoNeed = True
                End If
                rd.Close()
            End If
        Catch sqlExp As SqlException
            blnAutoNeed = False
        Finally
            m_dbset.CloseDB()
        End Try

        Return blnAutoNeed

    End Function

    ''' <summary>
    ''' Fills the selling-currency price columns of one DataRow in place. Each column is written
    ''' only if the row's table has it, so tables with different layouts can share this routine.
    ''' </summary>
    Public Shared Sub ConvertPriceToSellingCurrency(ByRef dbset As DBsetting, ByVal SellCurr As String, ByRef Row As DataRow, ByVal LocalCurr As String, ByVal CompanyID As Integer)
        Try
            dbset.OpenDB()
            Dim comm As New SqlCommand
            ' The rate comes from getTodayCurrencyRate for LocalCurr and SellCurr, called while
            ' dbset is open; only SqlException is caught around it.
            Dim CurRate As Double = getTodayCurrencyRate(dbset, LocalCurr, SellCurr, CompanyID)
            ' A zero rate is treated as 1, so the price is copied unchanged. Example: UnitPrice 10
            ' with rate 4.2 gives sdUnitPrice 42; with rate 0 it gives 10.
            If Row.Table.Columns.Contains("sdUnitPrice") Then
                If CurRate = 0 Then
                    CurRate = 1
                End If
                Row("sdUnitPrice") = GetDouble(Row("UnitPrice")) * CurRate
            End If
            ' UnitPriceInDetail and sdUCost are copied without conversion, so only sdUnitPrice
            ' changes with the rate.
            If Row.Table.Columns.Contains("UnitPriceInDetail") Then
                Row("UnitPriceInDetail") = Row("UnitPrice")
            End If

            If Row.Table.Columns.Contains("sdUCost") Then
                Row("sdUCost") = Row("UCost")
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try
    End Sub

    ''' <summary>
    ''' Marks an attachment Deleted instead of removing its row. The result is False when
    ''' ExecuteNonQuery reports -1 or a SqlException occurs. An ID that matches no row affects zero
    ''' rows and still returns True.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim blnRemove As Boolean = True

        Try
            Dim comm As New SqlCommand
            ' intAttachID is joined into the text directly, so the update affects only rows with
            ' exactly that ID.
            comm.CommandText = "Update tblNewAttachment Set Status='Deleted' where ID=" & _AttachInfo.intAttachID & " "
            m_dbset.OpenDB()
            comm.Connection = m_dbset.DBConnection

            Dim intRes As Integer = 0
            intRes = comm.ExecuteNonQuery

            If intRes = -1 Then
                blnRemove = False
            End If

            m_dbset.CloseDB()
        Catch sqlExp As SqlException
            m_dbset.CloseDB()
            MsgBox(sqlExp.Message)
            blnRemove = False
        End Try

        Return blnRemove

    End Function

    ''' <summary>
    ''' Checks that strRevisionNo is a revision of strTxnNo in the table for strType. On success it
    ''' writes the matched RevTxnNo, read as Int32, back into intRevTxnNo of the ByRef info.
    ''' IsLatestRevision compares against that value, so call this first.
    ''' </summary>
    Public Function IsValidRevision(ByRef _RevisionInfo As CheckRevisionInfo) As Boolean

        Dim blnResult As Boolean
        Dim comm As SqlCommand = Nothing
        blnResult = False

        Try
            Dim rd As SqlDataReader = Nothing
            Try
                comm = New SqlCommand

                ' The supported types are those listed below; any other strType leaves the command
                ' text empty.
                Select Case _RevisionInfo.strType
                    Case DocType.BudgetUtilization
                        comm.CommandText = "Select RevTxnNo From tblNewBudgetUtilization " & _
                                           "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.PurchaseRequisition
                        comm.CommandText = "Select RevTxnNo From tblNewPurchaseRequisition " & _
                                           "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.Quotation
                        comm.CommandText = "Select RevTxnNo From tblNewQuotation " & _
                                           "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.SalesOrder
                        comm.CommandText = "Select RevTxnNo From tblNewSalesOrder " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.DeliveryOrder
                        comm.CommandText = "Select RevTxnNo From tblNewDeliveryOrder " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.CashSales
                        comm.CommandText = "Select RevTxnNo From tblNewCashSales " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.Invoice
                        comm.CommandText = "Select RevTxnNo From tblNewInvoice " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.CreditNote
                        comm.CommandText = "Select RevTxnNo From tblNewCreditNote " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.AutoPicking
                        comm.CommandText = "Select RevTxnNo From tblNewPickingList " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.Picking
                        comm.CommandText = "Select RevTxnNo From tblNewSalesPicking " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.Packing
                        comm.CommandText = "Select RevTxnNo From tblNewSalesPacking " & _
                                           "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.StockOut
                        comm.CommandText = "Select RevTxnNo From tblNewStockOut " & _
                                           "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.StockIn
                        comm.CommandText = "Select RevTxnNo From tblNewStockIn " & _
                                           "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.Transfer
                        comm.CommandText = "Select RevTxnNo From tblNewTransfer " & _
                                           "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.StockReturn
                        comm.CommandText = "Select RevTxnNo From tblNewStockReturn " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                    Case DocType.StockTake
                        comm.CommandText = "Select RevTxnNo From tblNewStockTake " & _
                                            "where TxnNo=@TxnNo and RevTxnNo=@RevTxnNo"
                End Select
                comm.Parameters.AddWithValue("@TxnNo", If(_RevisionInfo.strTxnNo, String.Empty))
                comm.Parameters.AddWithValue("@RevTxnNo", If(_RevisionInfo.strRevisionNo, String.Empty))

                m_dbset.OpenDB()
                comm.Connection = m_dbset.DBConnection

                rd = comm.ExecuteReader

                rd.Read()

                ' HasRows is False when no row matched, and IsDBNull guards a NULL RevTxnNo;
                ' either one gives False.
                If rd.HasRows = True AndAlso rd.IsDBNull(0) = False Then
                    _RevisionInfo.intRevTxnNo = rd.GetInt32(0)
                    blnResult = True
                Else
                    blnResult = False
                    ' Returning inside the Try still runs the outer Finally, so the connection is
                    ' closed on this early exit.
                    Return blnResult
                End If

                rd.Close()

            Catch ex As Exception
                ' Any exception is swallowed after the command is disposed. The result stays False
                ' unless the match had already been recorded.
                comm.Dispose()
            End Try
        Finally
            m_dbset.CloseDB()
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Looks for any revision of the same TxnNo and company numbered higher than intRevTxnNo.
    ''' Finding one means the revision is outdated, so the result is False; none means True.
    ''' Example: with revisions 1, 2 and 3, intRevTxnNo 2 finds 3 and returns False, while
    ''' intRevTxnNo 3 returns True. An exception leaves the result False.
    ''' </summary>
    Public Function IsLatestRevision(ByRef _RevisionInfo As CheckRevisionInfo) As Boolean
        Dim blnResult As Boolean
        Dim comm As SqlCommand = Nothing
        blnResult = False

        Try
            Dim rd As SqlDataReader = Nothing
            Try
                comm = New SqlCommand

                Select Case _RevisionInfo.strType
                    Case DocType.BudgetUtilization
                        comm.CommandText = "Select RevtxnNo From tblNewBudgetUtilization " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.PurchaseRequisition
                        comm.CommandText = "Select RevtxnNo From tblNewPurchaseRequisition " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.Quotation
                        comm.CommandText = "Select RevtxnNo From tblNewQuotation " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.SalesOrder
                        comm.CommandText = "Select RevtxnNo From tblNewSalesOrder " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.DeliveryOrder
                        comm.CommandText = "Select RevtxnNo From tblNewDeliveryOrder " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.CashSales
                        comm.CommandText = "Select RevtxnNo From tblNewCashSales " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.Invoice
                        comm.CommandText = "Select RevtxnNo From tblNewInvoice " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.CreditNote
                        comm.CommandText = "Select RevtxnNo From tblNewCreditNote " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.AutoPicking
                        comm.CommandText = "Select RevtxnNo From tblNewPickingList " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.Picking
                        comm.CommandText = "Select RevtxnNo From tblNewSalesPicking " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.Packing
                        comm.CommandText = "Select RevtxnNo From tblNewSalesPacking " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.StockOut
                        comm.CommandText = "Select RevtxnNo From tblNewStockOut " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.StockIn
                        comm.CommandText = "Select RevtxnNo From tblNewStockIn " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.Transfer
                        comm.CommandText = "Select RevtxnNo From tblNewTransfer " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.StockReturn
                        comm.CommandText = "Select RevtxnNo From tblNewStockReturn " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                    Case DocType.StockTake
                        comm.CommandText = "Select RevtxnNo From tblNewStockTake " & _
                                            "where CompanyID=" & _RevisionInfo.intCompanyID & " and TxnNo=@TxnNo" & _
                                            " and RevTxnNo>" & _RevisionInfo.intRevTxnNo & ""
                End Select
                comm.Parameters.AddWithValue("@TxnNo", If(_RevisionInfo.strTxnNo, String.Empty))

                m_dbset.OpenDB()
                comm.Connection = m_dbset.DBConnection

                rd = comm.ExecuteReader

                rd.Read()

                ' Any non-NULL row is enough to show that a newer revision exists; its value is
                ' not used.
                If rd.HasRows = True AndAlso rd.IsDBNull(0) = False Then
                    blnResult = False
                Else
                    ' This early return still passes through the outer Finally, which closes the
                    ' connection.
                    blnResult = True
                    Return blnResult
                End If

                rd.Close()

            Catch ex As Exception
                comm.Dispose()
            End Try
        Finally
            m_dbset.CloseDB()
        End Try

        Return blnResult
    End Function

    ''' <summary>
    ''' Returns the highest RevTxnNo for this TxnNo within the company. It returns -1 when there is
    ''' no revision, when the maximum is not positive, or when any exception occurs. Example:
    ''' revisions 1 and 4 give 4.
    ''' </summary>
    Public Shared Function GetLatestRevision(ByRef m_dbconn As DBsetting, ByVal StrType As String, ByVal TxnNo As String, ByVal CompanyID As Integer) As Integer
        Dim intRevisionNo As Integer = -1
        Dim comm As SqlCommand = Nothing
        Dim blnResult As Boolean
        blnResult = False

        Try
            Try
                comm = New SqlCommand

                ' Supports the same document types as IsValidRevision; any other StrType leaves
                ' the command text empty and ends in the Catch, returning -1.
                Select Case StrType
                    Case DocType.BudgetUtilization
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewBudgetUtilization " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.PurchaseRequisition
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewPurchaseRequisition " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.Quotation
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewQuotation " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.SalesOrder
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewSalesOrder " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.DeliveryOrder
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewDeliveryOrder " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.CashSales
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewCashSales " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.Invoice
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewInvoice " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.CreditNote
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewCreditNote " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.AutoPicking
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewPickingList " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.Picking
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewSalesPicking " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.Packing
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewSalesPacking " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.StockIn
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewStockIn " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.StockOut
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewStockOut " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.Transfer
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewTransfer " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.StockReturn
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewStockReturn " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                    Case DocType.StockTake
                        comm.CommandText = "Select MAX(RevTxnNo) From tblNewStockTake " & _
                                           "where CompanyID=" & CompanyID & " and TxnNo=@TxnNo"
                End Select
                comm.Parameters.AddWithValue("@TxnNo", If(TxnNo, String.Empty))

                m_dbconn.OpenDB()
                comm.Connection = m_dbconn.DBConnection

                ' MAX over no rows gives NULL. Only a positive maximum replaces the -1 default, so
                ' a revision numbered 0 is also reported as -1.
                If GetInteger(comm.ExecuteScalar) > 0 Then
                    intRevisionNo = GetInteger(comm.ExecuteScalar)
                End If

            Catch ex As Exception
                ' The exception is discarded after the command is disposed, and -1 is returned
                ' unless a value was already stored.
                comm.Dispose()
            End Try
        Finally
            m_dbconn.CloseDB()
        End Try

        Return intRevisionNo
    End Function


#End Region

End Class

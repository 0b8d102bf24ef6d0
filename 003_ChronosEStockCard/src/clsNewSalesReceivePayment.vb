' Keeps one sales receive-payment document in memory and moves it between the DataSets the screens
' use and the txns_srp_* tables in SQL Server. Each read method builds a SELECT, opens the
' connection, fills a new or given DataSet and closes again, returning an empty DataSet on
' failure. Save runs SaveMaster, SaveMasterRev, SaveRevRelDetail and SaveAttachment in that order
' inside one BEGIN TRAN on the connection of m_dbSetting. Those helpers neither open nor close it,
' so they rely on Save having opened it. Callers fill MasterRow, add one revision and the detail
' lines, then call Save; ConfirmTxn and VoidTxn later change the stored revision's status.
Imports System.Text
Imports System.Data.SqlClient

''' <summary>
''' State set through MasterRow, AddMasterRev, AddRevDetail and AttachmentTable lives until it is
''' changed or cleared. Save does not clear the two lists, so calling Save again writes the same
''' revision and detail lines once more, using the number and revision id that SaveMaster stored on
''' the first call.
''' </summary>
Public Class clsNewSalesReceivePayment
    ''' <summary>
    ''' Connection wrapper used by the instance read methods, by Save and by the confirm and void
    ''' paths. The shared methods and the Save helpers take a DBsetting argument instead, and Save
    ''' passes this same object to each helper.
    ''' </summary>
    Private m_dbSetting As DBsetting

    ''' <summary>
    ''' Held as a structure, so the MasterRow getter hands out a copy. SaveMaster writes the
    ''' assigned document number and revision id back into this field, and callers must read
    ''' MasterRow again after Save to see them.
    ''' </summary>
    Private m_MasterRow As SalesReceivePaymentMasterTable
    ''' <summary>
    ''' Attachment grid table, kept by reference. SaveAttachment reads its "Row_state", "Attachment
    ''' ID", "Data File" and "File Path" columns and rewrites "Row_state" on the caller's own rows.
    ''' </summary>
    Private m_AttchTable As DataTable
    ''' <summary>
    ''' Source-document link written by SaveSalesRelations, which Save itself does not call.
    ''' </summary>
    Private m_FromConvertToInfo As SalesModuleConvertToInfo

    ''' <summary>
    ''' Revision header rows, held as boxed SalesReceivePaymentRevRelTable values. SaveMasterRev
    ''' writes only the element at index 0, so further entries are kept but not saved.
    ''' </summary>
    Private m_MasterRev As ArrayList = Nothing
    ''' <summary>
    ''' Detail lines, held as SalesReceivePaymentRevRelDetailTable objects. SaveRevRelDetail
    ''' replaces the revision's stored lines with the objects in this list, in list order.
    ''' </summary>
    Private m_RevRelDetailList As ArrayList = Nothing

    ''' <summary>
    ''' Both lists are created here, so the Add and Clear methods never meet Nothing. MasterRow is
    ''' left at its default, whose strTxnNo is Nothing. SaveMaster calls Trim on that value, so a
    ''' caller must assign MasterRow before Save; otherwise the NullReferenceException reaches
    ''' Save's catch and the transaction is rolled back.
    ''' </summary>
    Sub New(ByRef dbSet As DBsetting)
        m_dbSetting = dbSet

        m_MasterRev = New ArrayList
        m_RevRelDetailList = New ArrayList

    End Sub

    ''' <summary>
    ''' Replacing the wrapper sends every later instance read, Save, ConfirmTxn and VoidTxn to the
    ''' new connection.
    ''' </summary>
    Public Property DBSetting() As DBsetting
        Get
            Return m_dbSetting
        End Get
        Set(ByVal Value As DBsetting)
            m_dbSetting = Value
        End Set
    End Property


    ''' <summary>
    ''' Assign a complete structure. The property returns a copy, so VB rejects setting a single
    ''' field through it. After Save, the getter returns the number and revision id that SaveMaster
    ''' assigned.
    ''' </summary>
    Public Property MasterRow() As SalesReceivePaymentMasterTable
        Get
            Return m_MasterRow
        End Get
        Set(ByVal value As SalesReceivePaymentMasterTable)
            m_MasterRow = value
        End Set
    End Property

    ''' <summary>
    ''' The table is stored, not copied. Rows the screen adds after this call are still seen by
    ''' SaveAttachment, and the "Row_state" values it rewrites are visible to the caller.
    ''' </summary>
    Public Property AttachmentTable() As DataTable
        Get
            Return m_AttchTable
        End Get
        Set(ByVal value As DataTable)
            m_AttchTable = value
        End Set
    End Property


    ''' <summary>
    ''' Read and updated by SaveSalesRelations, which inserts a tb_rec_filter row only while
    ''' AlreadyConvert is False and then sets it to True.
    ''' </summary>
    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Adding a structure to the ArrayList boxes a copy, so later changes to the caller's variable
    ''' do not reach the stored row. To replace the row, call ClearMasterRev and add it again.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As SalesReceivePaymentRevRelTable)
        m_MasterRev.Add(_Row)
    End Sub

    ''' <summary>
    ''' The detail type is a class, so the list holds the caller's object itself. Edits made after
    ''' adding still show up when SaveRevRelDetail runs.
    ''' </summary>
    Public Sub AddRevDetail(ByVal _Row As SalesReceivePaymentRevRelDetailTable)
        m_RevRelDetailList.Add(_Row)
    End Sub
    ''' <summary>
    ''' Needed before loading lines for another edit. SaveRevRelDetail deletes and rewrites whatever
    ''' the list holds, so stale lines left here would be saved again.
    ''' </summary>
    Public Sub ClearRevDetail()
        m_RevRelDetailList.Clear()
    End Sub
    ''' <summary>
    ''' Clear this before adding a changed header; otherwise the old row stays at index 0 and
    ''' SaveMasterRev keeps writing it.
    ''' </summary>
    Public Sub ClearMasterRev()
        m_MasterRev.Clear()
    End Sub
#Region "Sales Payment Custom Structure"
    ''' <summary>
    ''' Lookup key passed to the read methods. intRevTxnNo selects a revision for the detail,
    ''' attachment and paid-amount queries, and strType picks the "SRPSplit" or "SRPCombine" query
    ''' text. strReceivePayNo and strSONO are read only by the split branch of GetTransactionMaster.
    ''' </summary>
    Public Structure GetTxnCriteria
        Public strReceivePayNo As String
        Public strSONO As String
        Public intRevTxnNo As Integer
        Public strType As String
    End Structure


    ''' <summary>
    ''' Keys of the payment document. A strTxnNo of "NEW" makes SaveMaster generate a number, and an
    ''' intRevTxnNo of -1 makes it draw a new revision id. An intCompanyID of 0 makes Save return
    ''' False before it touches the database.
    ''' </summary>
    Public Structure SalesReceivePaymentMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure


    ''' <summary>
    ''' Header values of one revision, as written by SaveMasterRev. An unset Date field holds
    ''' midnight on 1 January of year 1. For dtTxnDate, InvoiceDate, dtReserveCol9 and
    ''' dtReserveCol10 that value is sent to the database as NULL.
    ''' </summary>
    Public Structure SalesReceivePaymentRevRelTable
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
        Public strPayType As String
        Public strBankName As String
        Public strCurrency As String
        Public strChequeNo As String
        Public bShipToSame As Boolean
        Public strRemark As String
        Public InvoiceDate As DateTime
        Public BalCarryForward As Double
        Public DeliveryCharges As Double
        Public LessDeposit As Double
        Public NetAmount As Double
        Public DueAmount As Double
        Public ReceiveAmt As Double
        Public LessReceiveAmount As Double
        Public LessCredit As Double '' CreditNoteItem Used
        Public intCompanyID As Integer
        Public TxnTaxAmount As Double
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
        Public cratio As Double 'ccy ratio
    End Structure

    ''' <summary>
    ''' One detail line, as written by SaveRevRelDetail. InvoiceNo goes to both the line-number
    ''' column and the invoice-number column, and an unset InvoicedDate is stored as NULL. The
    ''' company stored is the master's intCompanyID, not this object's CompanyID.
    ''' </summary>
    Public Class SalesReceivePaymentRevRelDetailTable
        Public intIdx As Integer
        Public RevTxnNo As Integer
        Public FromCurrency As String
        Public SystemCurrency As String
        Public Ratio As Double
        Public InvoiceNo As String
        Public MoreDesc As String
        Public InvoicedAmount As Double
        Public LessDeposit As Double
        Public DueAmount As Double
        Public ReceiveAmount As Double
        Public InvoicedDate As DateTime
        Public ReserveCol1 As Double
        Public ReserveCol2 As Double
        Public ReserveCol3 As String
        Public ReserveCol4 As String
        Public ReserveCol5 As String
        Public CompanyID As Integer

        ''' <summary>
        ''' Gives the two numeric reserve columns and the description a value, so a line built
        ''' without them still inserts 0, 0 and an empty description.
        ''' </summary>
        Sub New()
            ReserveCol1 = 0.0
            ReserveCol2 = 0.0
            MoreDesc = String.Empty
        End Sub
    End Class


#End Region
    ''' <summary>
    ''' Search values for GetSalesReceivePaymentDetail. Each non-blank string adds one AND
    ''' condition, so a blank value means no filter. The strings start empty because the method
    ''' calls Trim on every one of them. The date range applies only when both TxnDateFrom and
    ''' TxnDateTo are set.
    ''' </summary>
    Public Class SearchSalesReceivePaymentCriteria
        Public strSoNo As String = String.Empty
        Public strReceivePayNo As String = String.Empty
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
    ''' Sums the received amounts stored on the detail lines of revision intRevTxnNo; for example,
    ''' lines of 100 and 250.5 give 350.5. SUM over no lines yields NULL, which leaves the result at
    ''' 0. A SqlException shows its message and also returns 0. The connection is opened and closed
    ''' here, independently of Save.
    ''' </summary>
    Public Function GetPaidAmount(ByRef dbset As DBsetting, ByVal _TxnInfo As GetTxnCriteria) As Double
        Dim mySqlCmd As New SqlCommand
        Dim recordCount As Object = Nothing
        Dim Paidamt As Double = 0.0
        Try
            dbset.OpenDB()
            mySqlCmd.Connection = dbset.DBConnection
            mySqlCmd.CommandText = "Select SUM(txns_srp_rev_rel_dtl_Rcv_amt) FROM txns_srp_rev_rel_dtl WHERE  txns_srp_rev_rel_dtl_rev_txn_no = " & _TxnInfo.intRevTxnNo & ""
            recordCount = mySqlCmd.ExecuteScalar
            If Not Convert.IsDBNull(recordCount) Then
                Paidamt = CType(recordCount, Double)
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return Paidamt
    End Function
    ''' <summary>
    ''' Lists one customer's sales-invoice revisions in the given company, with the amount still
    ''' owed. That amount is accu_so_net_amount less Total_Amt_Rcved, with a missing received total
    ''' taken as 0: 1000 net and 400 received gives 600, and nothing received gives 1000. SRpNo is
    ''' an empty placeholder column, SINo is the invoice number, and the rows land in table "Temp".
    ''' </summary>
    Public Function GetSalesInvoiceDetailsByCustomer(ByVal company_id As Integer, ByVal strCustCode As String) As DataSet
        Dim objDA As SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            objDS = New DataSet
            sb = New StringBuilder

            sb.Append("Select '' as SRpNo,txn_no as SINo,accu_so_net_amount - isnull(Total_Amt_Rcved,0) as Amount,p.* from txns_si_rev p ")
            ' The derived table temp2 maps each relation row to its invoice number and revision.
            ' The correlated MAX keeps only rows whose target revision equals the largest
            ' txns_si_rev_id among relation rows whose target number is this row's source number.
            sb.Append("inner join (select rv.txns_si_rev_fr_txn_no as SoTxnNo,rv.txns_si_rev_to_txn_no as SITxnNo ,rv.txns_si_rev_to_rev_no as SIRevNo ")
            sb.Append("from txns_si_rev_rel rv,txns_si_rev r where rv.txns_si_rev_id = r.txns_si_rev_id and ")


            sb.Append("rv.txns_si_rev_to_rev_no = (SELECT Max(txns_si_rev_id) ")
            sb.Append("FROM     txns_si_rev_rel where rv.txns_si_rev_fr_txn_no =txns_si_rev_rel.txns_si_rev_to_txn_no) ")


            sb.Append(") as temp2 on p.txns_si_rev_txn_no = temp2.SiTxnNo and p.txns_si_rev_rev_no=temp2.SIRevNo ")
            sb.Append("where p.txns_si_rev_company_id=" & company_id & " and p.txns_si_rev_Cust_code=@CustCode")


            m_dbSetting.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = m_dbSetting.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            ' A Nothing customer code is sent as an empty string, because SqlClient treats a
            ' parameter whose Value is Nothing as not supplied and the query would fail. An empty
            ' code matches only rows with an empty customer code.
            objDA.SelectCommand.Parameters.Add("@CustCode", SqlDbType.NVarChar).Value = If(strCustCode, String.Empty)
            objDA.Fill(objDS, "Temp")
            ' Disposing and closing happen both here and in the catch, so the connection is
            ' released either way. On failure, the DataSet created above is returned without a
            ' "Temp" table.
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing

        End Try
        Return objDS
    End Function
    ''' <summary>
    ''' Returns False when at least one detail row of the revision has Status 'close', and True when
    ''' none do. Any exception gives False, because the catch is empty.
    ''' </summary>
    Public Shared Function IsSalesPaymentStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim blnRetVal As Boolean = False
        Try
            ' The method is shared and is given its own DBsetting, so it opens and closes that
            ' connection itself and can be called without an instance.
            dbset.OpenDB()


            Dim mySqlCmd As New SqlCommand()
            Dim isClosed As Integer = 0
            mySqlCmd.Connection = dbset.DBConnection
            mySqlCmd.CommandText = "SELECT Count(txns_srp_rev_rel_rev_txn_no) FROM txns_srp_rev_rel_dtl " & _
                                   "WHERE txns_srp_rev_rel_dtl_rev_txn_no = " & RevTxnNo & _
                                   " AND Status = 'close'"
            ' COUNT always yields one row, so the open case arrives as 0, not as NULL.
            isClosed = Common.GetInteger(mySqlCmd.ExecuteScalar)
            If isClosed = 0 Then
                blnRetVal = True
                Exit Try
            Else
                blnRetVal = False
                Exit Try
            End If
        Catch ex As Exception

        Finally
            dbset.CloseDB()
        End Try

        Return blnRetVal
    End Function
    ''' <summary>
    ''' Returns at most one row for the customer. BAL_CF is the highest running balance among the
    ''' customer's AR totaling rows that join to a credit note, and Credit is the sum of those rows'
    ''' credit-note amounts. For example, running balances 500 and 800 with credits 50 and 30 give
    ''' BAL_CF 800 and Credit 80. A customer with no matching credit note yields an empty
    ''' "TempBalAndCredit" table.
    ''' </summary>
    Public Function GetBalCarryForwardAndCreditByCustomer(ByVal company_id As Integer, ByVal strCustCode As String) As DataSet
        Dim objDA As SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            objDS = New DataSet
            sb = New StringBuilder


            ' The inner MAX is the per-group aggregate, and the OVER clause takes the largest of
            ' those across the customer's partition. Because the query is grouped by a single
            ' customer code, both give the same value.
            sb.Append("Select Max(Max(txns_ar_txn_running_bal) OVER(PARTITION by txns_ar_cust_code )) as BAL_CF,SUM(txns_ar_cn_amount) AS Credit ")
            sb.Append("From txns_ar_totaling Inner Join txns_cn On txns_ar_txn_no=txns_cn_txn_no AND txns_ar_txn_rev_no=txns_cn_txn_rev_no ")
            sb.Append("where txns_ar_cust_code=@CustCode ")
            sb.Append("Group By txns_ar_cust_code ")


            m_dbSetting.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = m_dbSetting.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            objDA.SelectCommand.Parameters.Add("@CustCode", SqlDbType.NVarChar).Value = If(strCustCode, String.Empty)
            objDA.Fill(objDS, "TempBalAndCredit")
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing

        End Try
        Return objDS
    End Function

    ''' <summary>
    ''' Builds the payment search list for one company: each txns_srp_rev row that has a relation
    ''' row, with the related sales-order numbers attached as txns_so_no. Criteria from
    ''' SearchSalesReceivePaymentCriteria are appended as AND conditions after the company filter.
    ''' The result goes to table "SalesReceivePayment".
    ''' </summary>
    Public Function GetSalesReceivePaymentDetail(ByVal company_id As Integer, ByVal SearchSalesReceivePaymentCriteria As SearchSalesReceivePaymentCriteria) As DataSet
        Dim objDA As SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            objDS = New DataSet
            sb = New StringBuilder

            Dim strCriteria As String = String.Empty

            ' Each value is passed through parseSQL and spliced into the text. This method adds no
            ' wildcard characters of its own.
            If Not SearchSalesReceivePaymentCriteria.strSoNo.Trim() = String.Empty Then
                strCriteria = strCriteria & " and ( P2.txns_so_rev_txn_no like " & parseSQL(SearchSalesReceivePaymentCriteria.strSoNo) & ")"
            End If

            If Not SearchSalesReceivePaymentCriteria.strCustomer.Trim() = String.Empty Then
                ' The customer value is matched against both the code and the name. The two tests
                ' are joined by OR inside one bracket, so together they stay a single AND term.
                strCriteria = strCriteria & " and ( p1.txns_srp_cust_code like " & parseSQL(SearchSalesReceivePaymentCriteria.strCustomer) & " or p1.txns_srp_cust_name like " & parseSQL(SearchSalesReceivePaymentCriteria.strCustomer) & ")"
            End If

            If Not SearchSalesReceivePaymentCriteria.strReceivePayNo.Trim() = String.Empty Then
                strCriteria = strCriteria & " and (p1.txns_srp_no like " & parseSQL(SearchSalesReceivePaymentCriteria.strReceivePayNo) & ")"
            End If

            If Not SearchSalesReceivePaymentCriteria.strStatus.Trim() = String.Empty Then
                ' Status uses equality rather than LIKE, so it must match the stored status text
                ' in full.
                strCriteria = strCriteria & " and (p1.txns_srp_rev_status  = " & parseSQL(SearchSalesReceivePaymentCriteria.strStatus) & ")"
            End If


            If Not SearchSalesReceivePaymentCriteria.CustomerName.Trim() = String.Empty Then
                strCriteria = strCriteria & " and (p1.txns_srp_cust_name like " & parseSQL(SearchSalesReceivePaymentCriteria.CustomerName) & ")"
            End If

            If Not SearchSalesReceivePaymentCriteria.CreatorUser.Trim() = String.Empty Then
                strCriteria = strCriteria & " and (p1.txns_srp_rev_create_user like " & parseSQL(SearchSalesReceivePaymentCriteria.CreatorUser) & ")"

            End If

            If Not SearchSalesReceivePaymentCriteria.ModUser.Trim() = String.Empty Then
                strCriteria = strCriteria & " and (p1.txns_srp_rev_mod_user like " & parseSQL(SearchSalesReceivePaymentCriteria.ModUser) & ")"

            End If

            ' IsDate is True for any Date value, so the inner comparison against the unset date is
            ' what decides. A range is added only when both ends are set, and BETWEEN includes
            ' both end dates. With only one end filled in, no date condition is applied.
            If IsDate(SearchSalesReceivePaymentCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesReceivePaymentCriteria.TxnDateTo) Then

                If (Not SearchSalesReceivePaymentCriteria.TxnDateFrom = CDate("#12:00:00 AM#")) AndAlso (Not SearchSalesReceivePaymentCriteria.TxnDateTo = CDate("#12:00:00 AM#")) Then
                    ' Both dates are written as quoted text formatted with DateFormat, so the
                    ' server interprets them.
                    strCriteria += " and p1.txns_srp_rev_txn_date BETWEEN '" & Format(SearchSalesReceivePaymentCriteria.TxnDateFrom, DateFormat) & "' AND '" & Format(SearchSalesReceivePaymentCriteria.TxnDateTo, DateFormat) & "'"
                End If
            End If

            ' P2 gives one row per payment number and revision, carrying its sales-order numbers.
            ' The CROSS APPLY finds the source number of every relation row of the same revision.
            ' FOR XML PATH('') then joins the distinct values into one string, each followed by
            ' ';', and the CASE strips those semicolons again.
            sb.Append("SELECT distinct p1.*,P2.txns_So_no FROM txns_Srp_rev p1 ")
            sb.Append("inner join (select txns_srp_rev_rel.txns_srp_no,txns_srp_rev_rel.txns_srp_rev_no, ")
            sb.Append("Case  when CHARINDEX(';' COLLATE DATABASE_DEFAULT,Soline)>0 then ")
            sb.Append("REPLACE(Soline,';' COLLATE DATABASE_DEFAULT,'') ")
            sb.Append("Else soline ")
            sb.Append("End as txns_so_no ")
            sb.Append("from txns_srp_rev_rel ")
            sb.Append("cross apply ")
            sb.Append("(select distinct Sono + ';' FROM txns_srp_rev_rel r ")
            sb.Append("cross apply ")
            ' The source number comes from the packing-slip relation when the payment relation has
            ' no source number, or when a packing-slip source exists. Otherwise it comes from the
            ' sales-invoice relation when the payment relation has an invoice source. In any other
            ' case it is empty.
            sb.Append("(select distinct case when isnull(txns_srp_rev_rel.txns_srp_rev_rel_fr_txn_no ,'')='' then txns_ps_rev_rel.txns_ps_rev_rel_fr_txn_no  ")
            sb.Append("When   isnull(txns_srp_rev_rel.txns_srp_rev_rel_fr_txn_no ,'') <> '' and isnull(txns_ps_rev_rel.txns_ps_rev_rel_fr_txn_no ,'')<>''  then txns_ps_rev_rel.txns_ps_rev_rel_fr_txn_no   ")
            sb.Append("when   isnull(txns_srp_rev_rel.txns_si_rev_rel_fr_txn_no ,'')<>'' then txns_si_rev_rel.txns_si_rev_rel_fr_txn_no  ")
            sb.Append("else ''  ")
            sb.Append("End as Sono ")

            sb.Append("from ")
            ' The right join keeps every payment relation row, even one without a matching invoice
            ' relation. The full join to the packing-slip relation adds rows from either side, and
            ' the WHERE then narrows them to the revision being described.
            sb.Append("txns_si_rev_rel  right join  txns_srp_rev_rel  ")
            sb.Append("on txns_srp_rev_rel.txns_si_rev_rel_fr_txn_no =txns_si_rev_rel.txns_si_rev_rel_to_txn_no ")
            sb.Append("full join txns_ps_rev_rel ")
            sb.Append(" on txns_srp_rev_rel.txns_srp_rev_rel_fr_txn_no =txns_ps_rev_rel.txns_ps_rev_rel_to_txn_no ")
            sb.Append("where txns_srp_rev_rel.txns_srp_rev_rel_to_txn_no  =r.txns_srp_rev_rel_to_txn_no ")
            sb.Append("and txns_srp_rev_rel.txns_srp_rev_rel_to_rev_no =r.txns_srp_rev_rel_to_rev_no   ")


            sb.Append("FOR   XML PATH( '' ) ")
            sb.Append(") as Soline(Soline) ")
            sb.Append("group by txns_srp_rev_rel.txns_srp_no,txns_srp_rev_rel.txns_srp_rev_no,soline ")
            sb.Append(") as  P2 on  p1.txns_srp_no=P2.txns_srp_no and p1.txns_srp_rev_no=P2.txns_srp_rev_no ")
            ' company_id is an Integer, so it is concatenated without quotes; the optional
            ' criteria follow it.
            sb.Append("where p1.txns_srp_rev_company_id=" & company_id & "")

            If Not strCriteria.Trim() = String.Empty Then
                sb.Append(strCriteria)
            End If


            m_dbSetting.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = m_dbSetting.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            objDA.Fill(objDS, "SalesReceivePayment")
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing

        End Try
        Return objDS
    End Function

    ''' <summary>
    ''' Lookup list of every payment revision of the company whose status is not 'void', newest
    ''' transaction date first. The number columns are renamed cfm_no and cfm_rev_no, and an empty
    ''' "no" column is added. Being shared, the method opens and closes the DBsetting it is given.
    ''' </summary>
    Public Shared Function Lookup_Receive_Pay_List(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim objDA As SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            objDS = New DataSet
            sb = New StringBuilder

            sb.Append("select no='',txns_srp_no as cfm_no,txns_srp_rev_no as cfm_rev_no,txns_srp_rev_txn_date,txns_srp_cust_code,txns_srp_cust_name ")
            sb.Append("from txns_srp_rev p ")
            sb.Append("inner join txns_srp_master on p.txns_srp_id=txns_srp_master.txns_srp_id ")
            sb.Append("where p.txns_srp_rev_company_id = " & company_id & " and p.txns_srp_rev_status not in('void') ")
            sb.Append("order by txns_srp_rev_txn_date desc ")

            dbset.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = dbset.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            objDA.Fill(objDS, "Temp")
            objDA.Dispose()
            dbset.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            dbset.CloseDB()
            sb = Nothing

        End Try
        Return objDS
    End Function


    ''' <summary>
    ''' Replaces the caller's DataSet variable (ByRef) with a new one that holds an empty "Master"
    ''' table. Columns given no type stay String, the DataColumn default. Types are set right after
    ''' each Add, which DataTable allows because the table has no rows yet.
    ''' </summary>
    Public Shared Sub FillSalesReceivePaymentMasterScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("Master")

        ds.Tables("Master").Columns.Add("txns_srp_id")
        ds.Tables("Master").Columns.Add("txns_srp_no")
        ds.Tables("Master").Columns("txns_srp_id").DataType = GetType(Integer)
        ds.Tables("Master").Columns.Add("txns_srp_company_id")
        ds.Tables("Master").Columns("txns_srp_company_id").DataType = GetType(Integer)
        ds.Tables("Master").Columns.Add("txns_srp_rev_rev_no")
        ds.Tables("Master").Columns.Add("txns_srp_rev_status")
        ds.Tables("Master").Columns.Add("txns_srp_rev_txn_date")
        ds.Tables("Master").Columns("txns_srp_rev_txn_date").DataType = GetType(Date)
        ds.Tables("Master").Columns.Add("txns_srp_rev_cust_code")
        ds.Tables("Master").Columns.Add("txns_srp_rev_cust_name")
        ds.Tables("Master").Columns.Add("txns_srp_rev_bill_to")
        ds.Tables("Master").Columns.Add("txns_srp_rev_contact")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Tel_no")
        ds.Tables("Master").Columns.Add("txns_srp_rev_fax_no")
        ds.Tables("Master").Columns.Add("txns_srp_rev_pay_type")
        ds.Tables("Master").Columns.Add("txns_srp_rev_bank_name")
        ds.Tables("Master").Columns.Add("txns_srp_rev_rcv_amt", GetType(Double))
        ds.Tables("Master").Columns.Add("txns_srp_rev_chq_no")
        ds.Tables("Master").Columns.Add("txns_srp_rev_net_amt", GetType(Double))
        ds.Tables("Master").Columns.Add("txns_srp_rev_ccy_rate", GetType(Double))
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col1")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col2")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col3")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col4")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col5")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col6")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col7")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col8")
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col9")
        ds.Tables("Master").Columns("txns_srp_rev_Reserved_Col9").DataType = GetType(Date)
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col10")
        ds.Tables("Master").Columns("txns_srp_rev_Reserved_Col10").DataType = GetType(Date)
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col11")
        ds.Tables("Master").Columns("txns_srp_rev_Reserved_Col11").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col12")
        ds.Tables("Master").Columns("txns_srp_rev_Reserved_Col12").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col13")
        ds.Tables("Master").Columns("txns_srp_rev_Reserved_Col13").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col14")
        ds.Tables("Master").Columns("txns_srp_rev_Reserved_Col14").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("txns_srp_rev_Reserved_Col15")
    End Sub

    ''' <summary>
    ''' Uses the same ByRef replacement to give an empty "DetailTable". Its Flag, CCY, RATE, ECCY
    ''' and ERATE columns carry the names GetTransactionDetail uses as aliases. Its other columns
    ''' share the names of the stored detail columns.
    ''' </summary>
    Public Shared Sub FillSalesReceivePaymentDetailScheme(ByRef ds As DataSet)


        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("DetailTable")
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_Idx", GetType(Integer))
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_no")
        ds.Tables("DetailTable").Columns.Add("Flag", GetType(Boolean))
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_txn_date", GetType(Date))
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_SINo")
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_Descriptions")

        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_SIAmt", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_InvDueAmt", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_Rcv_amt", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("RATE", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("ERATE")
        ds.Tables("DetailTable").Columns("ERATE").DataType = GetType(Double)
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_Reserved_Col1")
        ds.Tables("DetailTable").Columns("txns_srp_rev_rel_dtl_Reserved_Col1").DataType = GetType(Double)
        ds.Tables("DetailTable").Columns.Add("CCY")
        ds.Tables("DetailTable").Columns.Add("ECCY")
        ds.Tables("DetailTable").Columns.Add("txns_srp_rev_rel_dtl_Reserved_Col2")

    End Sub


    ''' <summary>
    ''' Lists the attachments of revision intRevTxnNo into table "Attachment". The aliases
    ''' "Attachment ID", "Data File" and "File Path" are the column names SaveAttachment reads back.
    ''' SaveAttachment also needs "Row_state", which this query does not return, so the caller has
    ''' to add that column to the table.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim objDA As SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            objDS = New DataSet
            sb = New StringBuilder

            sb.Append("Select txns_srp_rev_attchmt_attch_id as [Attachment ID],txns_srp_rev_attchmt_filename as [Data File], ")
            sb.Append("txns_srp_rev_attchmt_create_date as [Issue Date],txns_srp_rev_attchmt_pathname as [File Path], ")
            sb.Append("'False' as [Ringgit] FROM txns_srp_rev_attchmt WHERE txns_srp_rev_attchmt_rev_txn_no = " & TxnCriteria.intRevTxnNo & ";")

            m_dbSetting.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = m_dbSetting.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            objDA.Fill(objDS, "Attachment")
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        End Try
        Return objDS
    End Function

    ''' <summary>
    ''' Loads a payment for editing into table "Transaction". For "SRPSplit" the batch holds two
    ''' SELECTs, master then detail, so Fill creates "Transaction" and "Transaction1". For
    ''' "SRPCombine" one SELECT returns the revision together with customer columns built by
    ''' clsCustomInfoOp. Any other strType leaves the command text empty, so Fill throws, the catch
    ''' swallows the exception and an empty DataSet comes back.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim objDA As SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            objDS = New DataSet
            sb = New StringBuilder

            Dim strCriteria As String = String.Empty
            Select Case TxnCriteria.strType
                Case "SRPSplit"
                    ' A blank or Nothing SO number selects the payment by its number alone.
                    ' Otherwise the revision must also have a packing-slip relation whose source
                    ' is that SO, so a payment linked only through a sales invoice is not found by
                    ' SO.
                    If TxnCriteria.strSONO Is Nothing OrElse TxnCriteria.strSONO.Trim() = String.Empty Then
                        sb.Append("SELECT txns_srp_id,txns_srp_no, ")
                        ' Same source-number rule as in the search: packing-slip source first,
                        ' then the sales-invoice source, else an empty string.
                        sb.Append("(select case when isnull(r.txns_srp_rev_rel_fr_txn_no ,'')='' then I.txns_ps_rev_rel_fr_txn_no ")
                        sb.Append("when isnull(r.txns_srp_rev_rel_fr_txn_no ,'') <> '' and isnull(I.txns_ps_rev_rel_fr_txn_no ,'')<>'' then I.txns_ps_rev_rel_fr_txn_no  ")
                        sb.Append("when isnull(r.txns_srp_rev_rel_fr_txn_no ,'')<>'' then z.txns_si_rev_rel_fr_txn_no else '' end ) as txns_so_no, ")
                        sb.Append("txns_srp_rev_id ,txns_srp_rev_rev_txn_no ,txns_srp_rev_rev_no,txns_srp_rev_status,txns_srp_rev_txn_date, ")
                        sb.Append("txns_srp_rev_create_user,txns_srp_rev_create_date,txns_srp_rev_mod_user,txns_srp_rev_mod_date, ")
                        sb.Append("txns_srp_rev_company_id,txns_srp_rev_bill_from,txns_srp_rev_txn_inv_date, ")
                        sb.Append("txns_srp_rev_mlti_cust_flag,txns_srp_rev_cust_code,txns_srp_rev_cust_name, ")
                        sb.Append("txns_srp_rev_bill_to,txns_srp_rev_contact,txns_srp_rev_Tel_no,txns_srp_rev_fax_no, ")
                        sb.Append("txns_srp_rev_pay_type,txns_srp_rev_bank_name,txns_srp_rev_Remarks, ")
                        sb.Append("txns_srp_rev_chq_no, txns_srp_rev_bal_cf, txns_srp_rev_le_deposit,txns_srp_rev_net_amt, txns_srp_rev_due_amt, ")
                        sb.Append("txns_srp_rev_rcv_amt,txns_srp_rev_le_rcv_amt, txns_srp_rev_le_cn_amt,txns_srp_rev_ccy_rate, ")
                        sb.Append("txns_srp_rev_txn_tax_amt,txns_srp_rev_Reserved_Col1,txns_srp_rev_Reserved_Col2, ")
                        sb.Append("txns_srp_rev_Reserved_Col3,txns_srp_rev_Reserved_Col4,txns_srp_rev_Reserved_Col5, ")
                        sb.Append("txns_srp_rev_Reserved_Col6,txns_srp_rev_Reserved_Col7,txns_srp_rev_Reserved_Col8,txns_srp_rev_Reserved_Col9, ")
                        sb.Append("txns_srp_rev_Reserved_Col10,txns_srp_rev_Reserved_Col11,txns_srp_rev_Reserved_Col12, ")
                        sb.Append("txns_srp_rev_Reserved_Col13,txns_srp_rev_Reserved_Col14,txns_srp_rev_Reserved_Col15 FROM txns_srp_rev ")
                        ' Revisions point to their master through txns_srp_rev_txn_no, which
                        ' SaveMasterRev fills with txns_srp_id. The LEFT joins keep revisions that
                        ' have no relation rows, and for those txns_so_no comes back NULL.
                        sb.Append("inner join txns_srp_master on txns_srp_master.txns_srp_id = txns_srp_rev.txns_srp_rev_txn_no ")
                        sb.Append("left join txns_srp_rev_rel r on r.txns_srp_rev_rel_to_txn_no = txns_srp_rev_txn_no and r.txns_srp_rev_rel_to_rev_no = txns_srp_rev_rev_no ")
                        sb.Append("LEFT OUTER JOIN txns_ps_rev_rel I On I.txns_ps_rev_rel_to_txn_no = r.txns_srp_rev_rel_fr_txn_no and I.txns_ps_rev_rel_to_rev_no = r.txns_srp_rev_rel_fr_rev_no ")
                        sb.Append("LEFT OUTER JOIN txns_si_rev_rel z On z.txns_si_rev_rel_to_txn_no = r.txns_srp_rev_rel_fr_txn_no and z.txns_si_rev_rel_to_rev_no = r.txns_srp_rev_rel_fr_rev_no ")
                        sb.Append("WHERE txns_srp_no =@ReceivePayNo ;")
                    Else
                        sb.Append("SELECT txns_srp_id,txns_srp_no, ")
                        sb.Append("(select case when isnull(r.txns_srp_rev_rel_fr_txn_no ,'')='' then I.txns_ps_rev_rel_fr_txn_no ")
                        sb.Append("when isnull(r.txns_srp_rev_rel_fr_txn_no ,'') <> '' and isnull(I.txns_ps_rev_rel_fr_txn_no ,'')<>'' then I.txns_ps_rev_rel_fr_txn_no  ")
                        sb.Append("when isnull(r.txns_srp_rev_rel_fr_txn_no ,'')<>'' then z.txns_si_rev_rel_fr_txn_no else '' end ) as txns_so_no, ")
                        sb.Append("txns_srp_rev_id ,txns_srp_rev_rev_txn_no ,txns_srp_rev_rev_no,txns_srp_rev_status,txns_srp_rev_txn_date, ")
                        sb.Append("txns_srp_rev_create_user,txns_srp_rev_create_date,txns_srp_rev_mod_user,txns_srp_rev_mod_date, ")
                        sb.Append("txns_srp_rev_company_id,txns_srp_rev_bill_from,txns_srp_rev_txn_inv_date, ")
                        sb.Append("txns_srp_rev_mlti_cust_flag,txns_srp_rev_cust_code,txns_srp_rev_cust_name, ")
                        sb.Append("txns_srp_rev_bill_to,txns_srp_rev_contact,txns_srp_rev_Tel_no,txns_srp_rev_fax_no, ")
                        sb.Append("txns_srp_rev_pay_type,txns_srp_rev_bank_name,txns_srp_rev_Remarks, ")
                        sb.Append("txns_srp_rev_chq_no, txns_srp_rev_bal_cf, txns_srp_rev_le_deposit,txns_srp_rev_net_amt, txns_srp_rev_due_amt, ")
                        sb.Append("txns_srp_rev_rcv_amt,txns_srp_rev_le_rcv_amt, txns_srp_rev_le_cn_amt,txns_srp_rev_ccy_rate, ")
                        sb.Append("txns_srp_rev_txn_tax_amt,txns_srp_rev_Reserved_Col1,txns_srp_rev_Reserved_Col2, ")
                        sb.Append("txns_srp_rev_Reserved_Col3,txns_srp_rev_Reserved_Col4,txns_srp_rev_Reserved_Col5, ")
                        sb.Append("txns_srp_rev_Reserved_Col6,txns_srp_rev_Reserved_Col7,txns_srp_rev_Reserved_Col8,txns_srp_rev_Reserved_Col9, ")
                        sb.Append("txns_srp_rev_Reserved_Col10,txns_srp_rev_Reserved_Col11,txns_srp_rev_Reserved_Col12, ")
                        sb.Append("txns_srp_rev_Reserved_Col13,txns_srp_rev_Reserved_Col14,txns_srp_rev_Reserved_Col15 FROM txns_srp_rev ")
                        sb.Append("inner join txns_srp_master on txns_srp_master.txns_srp_id = txns_srp_rev.txns_srp_rev_txn_no ")
                        sb.Append("left join txns_srp_rev_rel r on r.txns_srp_rev_rel_to_txn_no = txns_srp_rev_txn_no and r.txns_srp_rev_rel_to_rev_no = txns_srp_rev_rev_no ")
                        sb.Append("LEFT OUTER JOIN txns_ps_rev_rel I On I.txns_ps_rev_rel_to_txn_no = r.txns_srp_rev_rel_fr_txn_no and I.txns_ps_rev_rel_to_rev_no = r.txns_srp_rev_rel_fr_rev_no ")
                        sb.Append("LEFT OUTER JOIN txns_si_rev_rel z On z.txns_si_rev_rel_to_txn_no = r.txns_srp_rev_rel_fr_txn_no and z.txns_si_rev_rel_to_rev_no = r.txns_srp_rev_rel_fr_rev_no ")
                        sb.Append("WHERE txns_ps_rev_rel_fr_txn_no = @SONO and txns_srp_no =@ReceivePayNo ;")

                    End If


                    ' Second result set of the split batch: the revision's detail lines. Flag is
                    ' shown as 1 when it is stored as NULL, and the currency and rate columns are
                    ' renamed CCY, RATE, ECCY and ERATE.
                    sb.Append("Select txns_srp_rev_rel_dtl_rev_txn_no,txns_srp_rev_rel_dtl_rev_no,Flag=IsNull(txns_srp_rev_rel_dtl_flag,1),txns_srp_rev_rel_dtl_idx,txns_srp_rev_rel_dtl_no,txns_srp_rev_rel_dtl_rev_no,txns_srp_rev_rel_dtl_txn_date,  ")
                    sb.Append("txns_srp_rev_rel_dtl_SINo,txns_srp_rev_rel_dtl_Descriptions, txns_srp_rev_rel_dtl_SIAmt,txns_srp_rev_rel_dtl_InvDueAmt, ")
                    sb.Append("txns_srp_rev_rel_dtl_Rcv_amt,CCY=txns_srp_rev_rel_dtl_CCY,RATE=txns_srp_rev_rel_dtl_Adv_Ratio, ")
                    sb.Append("ECCY=txns_srp_rev_rel_dtl_EquiCurr,ERATE=txns_srp_rev_rel_dtl_EquiRate, ")
                    sb.Append("txns_srp_rev_rel_dtl_Reserved_Col1,txns_srp_rev_rel_dtl_Reserved_Col2,txns_srp_rev_rel_dtl_Reserved_Col3 ")
                    sb.Append("FROM txns_srp_rev_rel_dtl WHERE txns_srp_rev_rel_dtl_rev_txn_no = " & TxnCriteria.intRevTxnNo)

                Case "SRPCombine"
                    Dim slpro As New clsCustomInfoOp
                    Const strPrefix = " txns_srp_cust_"
                    ' The customer column list depends on what clsCustomInfoOp returns for the "
                    ' txns_srp_cust_" prefix. It is spliced between txns_srp_no and
                    ' txns_srp_rev_id, so it must be a comma-separated column list.
                    slpro.RestoreCustomLName(strPrefix)
                    slpro.ReserveColStr("") 'FOR TABLE Prefix
                    Dim strColNames As String = slpro.GetColStrBuilderAs()

                    sb.Append("Select txns_srp_id,txns_srp_no," & strColNames & ",txns_srp_rev_id,txns_srp_rev_rev_txn_no,txns_srp_rev_rev_no,txns_srp_rev_status, ")
                    sb.Append("txns_srp_rev_txn_date,txns_srp_rev_create_user,txns_srp_rev_create_date,txns_srp_rev_mod_user,txns_srp_rev_mod_date, ")
                    sb.Append("txns_srp_rev_company_id,txns_srp_rev_bill_from,txns_srp_rev_txn_inv_date, ")
                    sb.Append("txns_srp_rev_mlti_cust_flag,txns_srp_rev_cust_code,txns_srp_rev_cust_name, ")
                    sb.Append("txns_srp_rev_bill_to,txns_srp_rev_contact,txns_srp_rev_Tel_no,txns_srp_rev_fax_no, ")
                    sb.Append("txns_srp_rev_pay_type,txns_srp_rev_bank_name,txns_srp_rev_ccy,txns_srp_rev_chq_no, ")
                    sb.Append("txns_srp_rev_Remarks, txns_srp_rev_bal_cf, txns_srp_rev_le_deposit, txns_srp_rev_net_amt, txns_srp_rev_due_amt, ")
                    sb.Append("txns_srp_rev_rcv_amt,txns_srp_rev_le_rcv_amt,txns_srp_rev_le_cn_amt,txns_srp_rev_ccy_rate, ")
                    sb.Append("txns_srp_rev_txn_tax_amt,txns_srp_rev_Reserved_Col1,txns_srp_rev_Reserved_Col2,txns_srp_rev_Reserved_Col3, ")
                    sb.Append("txns_srp_rev_Reserved_Col4,txns_srp_rev_Reserved_Col5,txns_srp_rev_Reserved_Col6,txns_srp_rev_Reserved_Col7, ")
                    sb.Append("txns_srp_rev_Reserved_Col8,txns_srp_rev_Reserved_Col9,txns_srp_rev_Reserved_Col10,txns_srp_rev_Reserved_Col11, ")
                    sb.Append("txns_srp_rev_Reserved_Col12,txns_srp_rev_Reserved_Col13, ")
                    sb.Append("txns_srp_rev_Reserved_Col14,txns_srp_rev_Reserved_Col15 FROM txns_srp_rev WHERE txns_srp_rev_rev_txn_no = " & TxnCriteria.intRevTxnNo)


            End Select


            m_dbSetting.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = m_dbSetting.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            ' Both parameters are added for every branch. A query text that never names them, such
            ' as the combine query, still runs, and Nothing values are turned into empty strings.
            objDA.SelectCommand.Parameters.Add("@ReceivePayNo", SqlDbType.NVarChar).Value = If(TxnCriteria.strReceivePayNo, String.Empty)
            objDA.SelectCommand.Parameters.Add("@SONO", SqlDbType.NVarChar).Value = If(TxnCriteria.strSONO, String.Empty)
            objDA.Fill(objDS, "Transaction")
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        End Try
        Return objDS
    End Function


    ''' <summary>
    ''' Reports whether the customer has any payment revision with status 'Hold' in the company.
    ''' When it does, txnString receives the matching payment numbers separated by "; ", such as
    ''' "A1; A2", and True is returned. When it does not, txnString is left as the caller passed it.
    ''' A SqlException shows its message and returns whatever the flag held at that point.
    ''' </summary>
    Public Function IsSupplierGotOnHoldTransactionBefore(ByRef dbset As DBsetting, ByVal CompanyID As Integer, _
                                                   ByVal CustomerCode As String, ByRef txnString As String) As Boolean

        Dim HoldExistInDatabase As Boolean = False
        Try
            dbset.OpenDB()

            Using mySqlCmd As New SqlCommand()
                mySqlCmd.Connection = dbset.DBConnection

                mySqlCmd.CommandText = "select isNULL(Count(txns_srp_rev.txns_srp_rev_status),0) from txns_srp_rev " & _
                                       "INNER JOIN txns_srp_master ON txns_srp_master.txns_srp_id = txns_srp_rev.txns_srp_rev_txn_no " & _
                                       "where txns_srp_rev_cust_code=@CustCode " & _
                                       "AND txns_srp_rev_status = 'Hold' and txns_srp_rev_company_id='" & CompanyID & "' "
                mySqlCmd.Parameters.Add("@CustCode", SqlDbType.NVarChar).Value = If(CustomerCode, String.Empty)


                If Not Convert.IsDBNull(mySqlCmd.ExecuteScalar()) Then
                    If CType(mySqlCmd.ExecuteScalar(), Integer) > 0 Then

                        HoldExistInDatabase = True

                        Dim recordcount As Integer = 0
                        Dim ds As DataSet
                        Dim sda As SqlDataAdapter
                        ds = New DataSet
                        sda = New SqlDataAdapter
                        ' The adapter reuses this command, so the @CustCode parameter already
                        ' bound stays in force when the text is switched to the number-list query.
                        sda.SelectCommand = mySqlCmd

                        mySqlCmd.CommandText = "select txns_srp_no from txns_srp_master " & _
                                               "INNER JOIN txns_srp_rev ON txns_srp_rev.txns_srp_rev_txn_no = txns_srp_master.txns_srp_id " & _
                                               "where txns_srp_rev_cust_code=@CustCode " & _
                                               "AND txns_srp_rev_status = 'Hold' and txns_srp_rev_company_id='" & CompanyID & "' "

                        sda.Fill(ds, "GetSRPTxn")

                        txnString = String.Empty

                        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 Then
                            ' A separator goes before every number except the first, so three
                            ' numbers produce two "; " separators and no trailing one.
                            For recordcount = 0 To ds.Tables(0).Rows.Count - 1
                                If Not recordcount = 0 Then
                                    txnString = txnString & "; "
                                End If

                                txnString = txnString & ds.Tables(0).Rows(recordcount).Item(0).ToString

                            Next
                        End If

                        ' Returning from inside Using and Try still disposes the command and runs
                        ' the Finally, so the connection is closed on this path too.
                        Return HoldExistInDatabase

                    End If
                End If


            End Using


        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try

        Return HoldExistInDatabase
    End Function



    ''' <summary>
    ''' Loads the detail lines of revision intRevTxnNo into table "Detail". Both known strType
    ''' values run the same text. Any other value leaves the text empty, so Fill throws inside the
    ''' Try and an empty DataSet is returned.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim objDA As SqlDataAdapter = Nothing
        Dim objDS As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            objDS = New DataSet
            sb = New StringBuilder

            Dim strCriteria As String = String.Empty

            Select Case TxnCriteria.strType
                Case "SRPSplit"
                    sb.Append("Select txns_srp_rev_rel_dtl_rev_txn_no,txns_srp_rev_rel_dtl_rev_no,Flag=IsNull(txns_srp_rev_rel_dtl_flag,1), ")
                    sb.Append("txns_srp_rev_rel_dtl_idx,txns_srp_rev_rel_dtl_no,txns_srp_rev_rel_dtl_rev_no,txns_srp_rev_rel_dtl_txn_date, ")
                    sb.Append("txns_srp_rev_rel_dtl_SINo,txns_srp_rev_rel_dtl_Descriptions,txns_srp_rev_rel_dtl_SIAmt,txns_srp_rev_rel_dtl_InvDueAmt, ")
                    sb.Append("txns_srp_rev_rel_dtl_Rcv_amt,CCY=txns_srp_rev_rel_dtl_CCY,RATE=txns_srp_rev_rel_dtl_Adv_Ratio,ECCY=txns_srp_rev_rel_dtl_EquiCurr,ERATE=txns_srp_rev_rel_dtl_EquiRate, ")
                    sb.Append("txns_srp_rev_rel_dtl_Reserved_Col1,txns_srp_rev_rel_dtl_Reserved_Col2,txns_srp_rev_rel_dtl_Reserved_Col3 ")
                    sb.Append("FROM txns_srp_rev_rel_dtl WHERE txns_srp_rev_rel_dtl_rev_txn_no = " & TxnCriteria.intRevTxnNo)

                Case "SRPCombine"
                    sb.Append("Select txns_srp_rev_rel_dtl_rev_txn_no,txns_srp_rev_rel_dtl_rev_no,Flag=IsNull(txns_srp_rev_rel_dtl_flag,1), ")
                    sb.Append("txns_srp_rev_rel_dtl_idx,txns_srp_rev_rel_dtl_no,txns_srp_rev_rel_dtl_rev_no,txns_srp_rev_rel_dtl_txn_date, ")
                    sb.Append("txns_srp_rev_rel_dtl_SINo,txns_srp_rev_rel_dtl_Descriptions,txns_srp_rev_rel_dtl_SIAmt,txns_srp_rev_rel_dtl_InvDueAmt, ")
                    sb.Append("txns_srp_rev_rel_dtl_Rcv_amt,CCY=txns_srp_rev_rel_dtl_CCY,RATE=txns_srp_rev_rel_dtl_Adv_Ratio,ECCY=txns_srp_rev_rel_dtl_EquiCurr,ERATE=txns_srp_rev_rel_dtl_EquiRate, ")
                    sb.Append("txns_srp_rev_rel_dtl_Reserved_Col1,txns_srp_rev_rel_dtl_Reserved_Col2,txns_srp_rev_rel_dtl_Reserved_Col3 ")
                    sb.Append("FROM txns_srp_rev_rel_dtl WHERE txns_srp_rev_rel_dtl_rev_txn_no = " & TxnCriteria.intRevTxnNo)


            End Select


            m_dbSetting.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = m_dbSetting.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            objDA.Fill(objDS, "Detail")
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            m_dbSetting.CloseDB()
            sb = Nothing
        End Try
        Return objDS
    End Function

    ''' <summary>
    ''' First step of Save, running on the connection Save has opened and inside its transaction. A
    ''' strTxnNo of "NEW" is replaced by a generated number and an intRevTxnNo of -1 by a new
    ''' revision id, and both are written back into m_MasterRow. The master row is then inserted; if
    ''' the number already exists for the company, that row's txns_srp_rev_no is moved to this
    ''' revision instead. Only a SqlException or a -1 row count gives False, and other exceptions
    ''' reach Save's catch.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim successfullySaved As Boolean = True
        Dim recordCount As Object
        Dim mySqlCmd As SqlCommand
        Dim sb As StringBuilder
        Try
            sb = New StringBuilder()
            mySqlCmd = New SqlCommand()

            If m_MasterRow.strTxnNo.Trim() = "NEW" Then
                m_MasterRow.strTxnNo = Common.GetSeqByName(dbset.DBConnection, "tb_seq_receive_payment_no", m_MasterRow.intCompanyID, Nothing)
                Dim DateString As String = String.Empty

                Dim DateToday As Date

                If SPNO_BY_MMYY.Equals(SettingEnabled) Then
                    DateToday = Today()
                    DateString = DateToday.ToString(DateFormat)
                End If


                ' The number is built as an optional client id and "-", then the sequence value,
                ' then "-SP-" and the date when SPNO_BY_MMYY is not blank. With client id "AB",
                ' sequence "000123" and the setting enabled, the result is "AB-000123-SP-"
                ' followed by today in DateFormat. If SPNO_BY_MMYY holds a non-blank value other
                ' than SettingEnabled, the date part stays empty and the number ends in "-SP-".
                Dim newTxnno As String = String.Empty
                If Not SPNOUnnoClientID.Trim = String.Empty Then
                    newTxnno = SPNOUnnoClientID & "-"
                End If


                newTxnno &= m_MasterRow.strTxnNo

                If Not SPNO_BY_MMYY.Trim = String.Empty Then
                    newTxnno &= "-SP-" & DateString
                End If


                m_MasterRow.strTxnNo = newTxnno
            End If


            ' A revision id is drawn only when the field is -1. After a rolled-back Save,
            ' m_MasterRow keeps both the generated number and this id, so the next Save reuses
            ' them instead of drawing new ones.
            If m_MasterRow.intRevTxnNo = -1 Then
                m_MasterRow.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, "tb_seq_receive_payment_rev_no", m_MasterRow.intCompanyID, Nothing))
            End If

            mySqlCmd.Connection = dbset.DBConnection


            mySqlCmd.CommandText = "select COUNT(txns_srp_id) from txns_srp_master WHERE txns_srp_no=" & parseSQL(m_MasterRow.strTxnNo) & " AND txns_srp_company_id = " & m_MasterRow.intCompanyID & " "
            recordCount = mySqlCmd.ExecuteScalar()

            ' The count covers number and company together, so the same number in another company
            ' gets its own master row.
            If CType(recordCount, Integer) = 0 Then

                sb.Append("INSERT INTO txns_srp_master ")
                sb.Append("(txns_srp_no,txns_srp_company_id,txns_srp_rev_no) ")
                sb.Append("VALUES(" & parseSQL(m_MasterRow.strTxnNo) & "," & m_MasterRow.intCompanyID & "," & m_MasterRow.intRevTxnNo & ") ; ")
            Else


                sb.Append("UPDATE txns_srp_master SET txns_srp_rev_no = " & m_MasterRow.intRevTxnNo & " ")
                sb.Append("WHERE txns_srp_no = " & parseSQL(m_MasterRow.strTxnNo) & " AND txns_srp_company_id = " & m_MasterRow.intCompanyID & " ; ")

            End If

            mySqlCmd.Connection = dbset.DBConnection
            mySqlCmd.CommandText = sb.ToString
            recordCount = mySqlCmd.ExecuteNonQuery()
            ' ExecuteNonQuery reports the affected row count for INSERT and UPDATE, so -1 appears
            ' only when no count comes back. An UPDATE that matches no row returns 0, which this
            ' check treats as success.
            If CType(recordCount, Integer) = -1 Then
                successfullySaved = False
            Else
                successfullySaved = True
            End If

        Catch ex As SqlException
            successfullySaved = False

        End Try
        Return successfullySaved
    End Function

    ''' <summary>
    ''' Second step of Save: writes the revision header from the first entry of m_MasterRev under
    ''' revision id intRevTxnNo. A -1 id or an empty list returns False, which makes Save roll back.
    ''' If a row with this revision id exists it is updated in place; otherwise a new row is
    ''' inserted and linked to the master row SaveMaster just wrote. On either path an audit entry
    ''' of "Save - " plus NetAmount, such as "Save - 1500.5", is recorded.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        Dim successfullySaved As Boolean = True
        Dim recordCount As Object
        Dim runningTxnRevNo As Object
        Dim runningTxnNo As Object

        Dim mySqlCmd As SqlCommand
        Dim sb As StringBuilder
        Dim myReceiveRow As SalesReceivePaymentRevRelTable

        Try
            sb = New StringBuilder()
            mySqlCmd = New SqlCommand()

            If m_MasterRow.intRevTxnNo = -1 Or m_MasterRev.Count = 0 Then
                successfullySaved = False
                Exit Try
            End If


            ' The default value is replaced by the boxed first element, and CType unboxes a copy
            ' of it.
            myReceiveRow = New SalesReceivePaymentRevRelTable

            If m_MasterRev.Count > 0 Then

                myReceiveRow = CType(m_MasterRev(0), SalesReceivePaymentRevRelTable)
            End If
            mySqlCmd.Connection = dbset.DBConnection
            mySqlCmd.CommandText = "select COUNT(txns_srp_rev_id) from txns_srp_rev WHERE txns_srp_rev_rev_txn_no =" & m_MasterRow.intRevTxnNo & ""
            recordCount = mySqlCmd.ExecuteScalar()

            If CType(recordCount, Integer) > 0 Then
                ' The update keeps the row's id and its master link, and rewrites the header
                ' columns, including the revision number and status.
                mySqlCmd.CommandText = "UPDATE txns_srp_rev SET txns_srp_rev_rev_txn_no=@RevTxnNo,txns_srp_rev_rev_no=@RevNo,txns_srp_rev_status=@Status,txns_srp_rev_txn_date=@TxnDate, " & _
                                    "txns_srp_rev_mlti_cust_flag=@MultiCustFlag,txns_srp_rev_cust_code=@CustCode,txns_srp_rev_cust_name=@CustName,txns_srp_rev_contact=@Contact," & _
                                    "txns_srp_rev_tel_no=@TelNo,txns_srp_rev_fax_no=@FaxNo,txns_srp_rev_bill_to=@BillTo,txns_srp_rev_pay_type=@PayType, " & _
                                    "txns_srp_rev_bank_name=@Bank,txns_srp_rev_company_id=@CompanyID,txns_srp_rev_Remarks=@Remarks,txns_srp_rev_chq_no=@ChqNo,txns_srp_rev_rcv_amt=@txns_srp_rev_rcv_amt, " & _
                                    "txns_srp_rev_due_amt=@txns_srp_rev_DUE_amt,txns_srp_rev_bal_cf=@txns_srp_rev_bal_cf,txns_srp_rev_le_cn_amt=@txns_srp_rev_le_cn_amt, " & _
                                    "txns_srp_rev_net_amt=@txns_srp_rev_net_amt,txns_srp_rev_ccy_rate=@txns_srp_rev_ccy_rate,txns_srp_rev_txn_inv_date=@txns_srp_rev_txn_inv_date," & _
                                    "txns_srp_rev_Reserved_Col1=@txns_srp_rev_Reserved_Col1,txns_srp_rev_Reserved_Col2=@txns_srp_rev_Reserved_Col2,txns_srp_rev_Reserved_Col3=@txns_srp_rev_Reserved_Col3,txns_srp_rev_Reserved_Col4=@txns_srp_rev_Reserved_Col4,txns_srp_rev_Reserved_Col5=@txns_srp_rev_Reserved_Col5, " & _
                                    "txns_srp_rev_Reserved_Col6=@txns_srp_rev_Reserved_Col6,txns_srp_rev_Reserved_Col7=@txns_srp_rev_Reserved_Col7,txns_srp_rev_Reserved_Col8=@txns_srp_rev_Reserved_Col8,txns_srp_rev_Reserved_Col9=@txns_srp_rev_Reserved_Col9,txns_srp_rev_Reserved_Col10=@txns_srp_rev_Reserved_Col10, " & _
                                    "txns_srp_rev_Reserved_Col11=@txns_srp_rev_Reserved_Col11,txns_srp_rev_Reserved_Col12=@txns_srp_rev_Reserved_Col12," & _
                                    "txns_srp_rev_Reserved_Col13=@txns_srp_rev_Reserved_Col13,txns_srp_rev_Reserved_Col14=@txns_srp_rev_Reserved_Col14,txns_srp_rev_Reserved_Col15=@txns_srp_rev_Reserved_Col15 WHERE txns_srp_rev_rev_txn_no = @RevTxnNo"

                mySqlCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = m_MasterRow.intRevTxnNo
                mySqlCmd.Parameters.Add("@RevNo", SqlDbType.NVarChar).Value = myReceiveRow.strRevisionNo
                mySqlCmd.Parameters.Add("@Status", SqlDbType.NVarChar).Value = myReceiveRow.strStatus

                ' An unset date is midnight on 1 January of year 1 and is sent as NULL instead.
                ' The invoice date and reserve dates 9 and 10 below use the same test.
                If (myReceiveRow.dtTxnDate = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = myReceiveRow.dtTxnDate
                End If

                mySqlCmd.Parameters.Add("@Creator", SqlDbType.NVarChar).Value = myReceiveRow.strCreator
                mySqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = myReceiveRow.strModUser
                mySqlCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = myReceiveRow.dtModDate

                ' The Boolean is turned into 1 or 0 for the bit column.
                If myReceiveRow.bMultipleCust = True Then
                    mySqlCmd.Parameters.Add("@MultiCustFlag", SqlDbType.Bit).Value = 1
                Else
                    mySqlCmd.Parameters.Add("@MultiCustFlag", SqlDbType.Bit).Value = 0
                End If


                mySqlCmd.Parameters.Add("@CustCode", SqlDbType.NVarChar).Value = myReceiveRow.strCustCode
                mySqlCmd.Parameters.Add("@CustName", SqlDbType.NVarChar).Value = myReceiveRow.strCustName
                mySqlCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar).Value = myReceiveRow.strBillTo
                mySqlCmd.Parameters.Add("@Contact", SqlDbType.NVarChar).Value = myReceiveRow.strContact
                mySqlCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar).Value = myReceiveRow.strFaxNo
                mySqlCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar).Value = myReceiveRow.strTelNo
                mySqlCmd.Parameters.Add("@PayType", SqlDbType.NVarChar).Value = myReceiveRow.strPayType
                mySqlCmd.Parameters.Add("@Bank", SqlDbType.NVarChar).Value = myReceiveRow.strBankName
                mySqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = myReceiveRow.intCompanyID

                mySqlCmd.Parameters.Add("@Remarks", SqlDbType.NVarChar).Value = myReceiveRow.strRemark
                mySqlCmd.Parameters.Add("@ChqNo", SqlDbType.NVarChar).Value = myReceiveRow.strChequeNo

                ' The amounts are Doubles sent as Decimal parameters and the currency ratio is
                ' sent as Float, so the provider converts each one to its parameter type.
                mySqlCmd.Parameters.Add("@txns_srp_rev_rcv_amt", SqlDbType.Decimal).Value = myReceiveRow.ReceiveAmt
                mySqlCmd.Parameters.Add("@txns_srp_rev_DUE_amt", SqlDbType.Decimal).Value = myReceiveRow.DueAmount
                mySqlCmd.Parameters.Add("@txns_srp_rev_bal_cf", SqlDbType.Decimal).Value = myReceiveRow.BalCarryForward
                mySqlCmd.Parameters.Add("@txns_srp_rev_le_cn_amt", SqlDbType.Decimal).Value = myReceiveRow.LessCredit
                mySqlCmd.Parameters.Add("@txns_srp_rev_net_amt", SqlDbType.Decimal).Value = myReceiveRow.NetAmount
                mySqlCmd.Parameters.Add("@txns_srp_rev_ccy_rate", SqlDbType.Float).Value = myReceiveRow.cratio


                If (myReceiveRow.InvoiceDate = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@txns_srp_rev_txn_inv_date", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@txns_srp_rev_txn_inv_date", SqlDbType.DateTime).Value = myReceiveRow.InvoiceDate
                End If

                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col1", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol1
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col2", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol2
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col3", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol3
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col4", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol4
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col5", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol5
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col6", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol6
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col7", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol7
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col8", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol8


                If (myReceiveRow.dtReserveCol9 = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col9", SqlDbType.DateTime).Value = myReceiveRow.dtReserveCol9
                End If

                If (myReceiveRow.dtReserveCol10 = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col10", SqlDbType.DateTime).Value = myReceiveRow.dtReserveCol10
                End If

                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col11", SqlDbType.Float).Value = myReceiveRow.dblReservecol11
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col12", SqlDbType.Float).Value = myReceiveRow.dblReservecol12
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col13", SqlDbType.Float).Value = myReceiveRow.dblReservecol13
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col14", SqlDbType.Float).Value = myReceiveRow.dblReservecol14
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col15", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol15


                recordCount = mySqlCmd.ExecuteNonQuery()
                If CType(recordCount, Integer) = -1 Then
                    successfullySaved = False
                End If

            Else

                sb.Append("INSERT INTO txns_srp_rev ")
                sb.Append("(txns_srp_rev_txn_no,txns_srp_rev_rev_txn_no,txns_srp_rev_rev_no,txns_srp_rev_status, ")
                sb.Append("txns_srp_rev_txn_date,txns_srp_rev_create_user,txns_srp_rev_create_date,txns_srp_rev_mod_user,txns_srp_rev_mod_date, ")
                sb.Append("txns_srp_rev_mlti_cust_flag,txns_srp_rev_cust_code,txns_srp_rev_cust_name,txns_srp_rev_bill_to, ")
                sb.Append("txns_srp_rev_contact,txns_srp_rev_Fax_no,txns_srp_rev_Tel_no,txns_srp_rev_pay_type, ")
                sb.Append("txns_srp_rev_bank_name,txns_srp_rev_company_id,txns_srp_rev_Remarks,txns_srp_rev_chq_no, ")
                sb.Append("txns_srp_rev_rcv_amt,txns_srp_rev_due_amt,txns_srp_rev_le_cn_amt,txns_srp_rev_bal_cf,txns_srp_rev_net_amt,txns_srp_rev_txn_inv_date,txns_srp_rev_ccy_rate, ")
                sb.Append("txns_srp_rev_Reserved_Col1,txns_srp_rev_Reserved_Col2,txns_srp_rev_Reserved_Col3, ")
                sb.Append("txns_srp_rev_Reserved_Col4,txns_srp_rev_Reserved_Col5,txns_srp_rev_Reserved_Col6, ")
                sb.Append("txns_srp_rev_Reserved_Col7,txns_srp_rev_Reserved_Col8,txns_srp_rev_Reserved_Col9, ")
                sb.Append("txns_srp_rev_Reserved_Col10,txns_srp_rev_Reserved_Col11,txns_srp_rev_Reserved_Col12, ")
                sb.Append("txns_srp_rev_Reserved_Col13,txns_srp_rev_Reserved_Col14,txns_srp_rev_Reserved_Col15) ")
                sb.Append("VALUES(@txns_srp_no,@RevTxnNo,@RevNo,@Status, ")
                sb.Append("@TxnDate,@Creator,@ModDate,@ModUser,@ModDate, ")
                sb.Append("@MultiCustFlag,@CustCode,@CustName,@BillTo, ")
                sb.Append("@Contact,@FaxNo,@TelNo,@PayType, ")
                sb.Append("@Bank,@CompanyID,@Remarks,@ChqNo, ")
                sb.Append("@txns_srp_rev_rcv_amt,@txns_srp_rev_DUE_amt,@txns_srp_rev_le_cn_amt,@txns_srp_rev_bal_cf,@txns_srp_rev_net_amt,@txns_srp_rev_txn_inv_date,@txns_srp_rev_ccy_rate, ")
                sb.Append("@txns_srp_rev_Reserved_Col1,@txns_srp_rev_Reserved_Col2,@txns_srp_rev_Reserved_Col3, ")
                sb.Append("@txns_srp_rev_Reserved_Col4,@txns_srp_rev_Reserved_Col5,@txns_srp_rev_Reserved_Col6, ")
                sb.Append("@txns_srp_rev_Reserved_Col7,@txns_srp_rev_Reserved_Col8,@txns_srp_rev_Reserved_Col9, ")
                sb.Append("@txns_srp_rev_Reserved_Col10,@txns_srp_rev_Reserved_Col11,@txns_srp_rev_Reserved_Col12, ")
                sb.Append("@txns_srp_rev_Reserved_Col13,@txns_srp_rev_Reserved_Col14,@txns_srp_rev_Reserved_Col15) ")

                ' Sqlcmd  sent coz seq no was fetech after revision created
                mySqlCmd.CommandText = "SELECT txns_srp_id FROM txns_srp_master WHERE txns_srp_no = @MasterTxnNo AND txns_srp_rev_no = " & m_MasterRow.intRevTxnNo & " ;"
                mySqlCmd.Parameters.Add("@MasterTxnNo", SqlDbType.NVarChar).Value = If(m_MasterRow.strTxnNo, String.Empty)
                runningTxnNo = mySqlCmd.ExecuteScalar

                If Convert.IsDBNull(runningTxnNo) Then
                    successfullySaved = False
                    Exit Try
                End If

                mySqlCmd.CommandText = "SELECT txns_srp_rev_no FROM txns_srp_rev WHERE txns_srp_rev_status = @RevStatus ORDER BY txns_srp_rev_rev_no desc"
                mySqlCmd.Parameters.Add("@RevStatus", SqlDbType.NVarChar).Value = If(myReceiveRow.strStatus, String.Empty)
                runningTxnRevNo = mySqlCmd.ExecuteScalar

                If Convert.IsDBNull(runningTxnRevNo) Then
                    successfullySaved = False
                    Exit Try
                End If

                mySqlCmd.CommandText = sb.ToString
                ' txns_srp_rev_txn_no receives the master's txns_srp_id, which is the link
                ' GetTransactionMaster and Lookup_Receive_Pay_List join on.
                mySqlCmd.Parameters.Add("@txns_srp_no", SqlDbType.Int).Value = CType(runningTxnNo, Integer)
                mySqlCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = m_MasterRow.intRevTxnNo
                mySqlCmd.Parameters.Add("@RevNo", SqlDbType.NVarChar).Value = myReceiveRow.strRevisionNo
                mySqlCmd.Parameters.Add("@Status", SqlDbType.NVarChar).Value = myReceiveRow.strStatus

                If (myReceiveRow.dtTxnDate = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = myReceiveRow.dtTxnDate
                End If


                mySqlCmd.Parameters.Add("@Creator", SqlDbType.NVarChar).Value = myReceiveRow.strCreator
                mySqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = myReceiveRow.strModUser
                mySqlCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = myReceiveRow.dtModDate

                If myReceiveRow.bMultipleCust = True Then
                    mySqlCmd.Parameters.Add("@MultiCustFlag", SqlDbType.Bit).Value = 1
                Else
                    mySqlCmd.Parameters.Add("@MultiCustFlag", SqlDbType.Bit).Value = 0
                End If


                mySqlCmd.Parameters.Add("@CustCode", SqlDbType.NVarChar).Value = myReceiveRow.strCustCode
                mySqlCmd.Parameters.Add("@CustName", SqlDbType.NVarChar).Value = myReceiveRow.strCustName
                mySqlCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar).Value = myReceiveRow.strBillTo
                mySqlCmd.Parameters.Add("@Contact", SqlDbType.NVarChar).Value = myReceiveRow.strContact
                mySqlCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar).Value = myReceiveRow.strFaxNo
                mySqlCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar).Value = myReceiveRow.strTelNo
                mySqlCmd.Parameters.Add("@PayType", SqlDbType.NVarChar).Value = myReceiveRow.strPayType
                mySqlCmd.Parameters.Add("@Bank", SqlDbType.NVarChar).Value = myReceiveRow.strBankName
                mySqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = myReceiveRow.intCompanyID

                mySqlCmd.Parameters.Add("@Remarks", SqlDbType.NVarChar).Value = myReceiveRow.strRemark
                mySqlCmd.Parameters.Add("@ChqNo", SqlDbType.NVarChar).Value = myReceiveRow.strChequeNo
                mySqlCmd.Parameters.Add("@txns_srp_rev_rcv_amt", SqlDbType.Decimal).Value = myReceiveRow.ReceiveAmt
                mySqlCmd.Parameters.Add("@txns_srp_rev_DUE_amt", SqlDbType.Decimal).Value = myReceiveRow.DueAmount
                mySqlCmd.Parameters.Add("@txns_srp_rev_bal_cf", SqlDbType.Decimal).Value = myReceiveRow.BalCarryForward
                mySqlCmd.Parameters.Add("@txns_srp_rev_le_cn_amt", SqlDbType.Decimal).Value = myReceiveRow.LessCredit
                mySqlCmd.Parameters.Add("@txns_srp_rev_net_amt", SqlDbType.Decimal).Value = myReceiveRow.NetAmount

                If (myReceiveRow.InvoiceDate = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@txns_srp_rev_txn_inv_date", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@txns_srp_rev_txn_inv_date", SqlDbType.DateTime).Value = myReceiveRow.InvoiceDate
                End If

                mySqlCmd.Parameters.Add("@txns_srp_rev_ccy_rate", SqlDbType.Float).Value = myReceiveRow.cratio


                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col1", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol1
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col2", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol2
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col3", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol3
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col4", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol4
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col5", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol5
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col6", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol6
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col7", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol7
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col8", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol8


                If (myReceiveRow.dtReserveCol9 = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col9", SqlDbType.DateTime).Value = myReceiveRow.dtReserveCol9
                End If

                If (myReceiveRow.dtReserveCol10 = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col10", SqlDbType.DateTime).Value = myReceiveRow.dtReserveCol10
                End If

                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col11", SqlDbType.Float).Value = myReceiveRow.dblReservecol11
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col12", SqlDbType.Float).Value = myReceiveRow.dblReservecol12
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col13", SqlDbType.Float).Value = myReceiveRow.dblReservecol13
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col14", SqlDbType.Float).Value = myReceiveRow.dblReservecol14
                mySqlCmd.Parameters.Add("@txns_srp_rev_Reserved_Col15", SqlDbType.NVarChar).Value = myReceiveRow.strReserveCol15

                recordCount = mySqlCmd.ExecuteNonQuery()
                If CType(recordCount, Integer) = -1 Then
                    successfullySaved = False
                End If
            End If

            ' Runs after either the update path or the insert path, but only if no earlier Exit
            ' Try has left the block.
            Audit.SaveAuditTrail(dbset, Audit.auditmodule.salespayment, m_MasterRow.strTxnNo, m_MasterRow.intRevTxnNo, myReceiveRow.strModUser, "Save - " & myReceiveRow.NetAmount.ToString)

        Catch ex As SqlException
            successfullySaved = False
            MsgBox(ex.Message)
        End Try

        Return successfullySaved

    End Function

    ''' <summary>
    ''' Third step of Save: deletes the revision's stored lines, then inserts each object of
    ''' m_RevRelDetailList. This happens inside Save's transaction, so a failure part-way is rolled
    ''' back together with the delete. Parameters are created once and only their values change per
    ''' line. A string field left as Nothing, such as ReserveCol3 to ReserveCol5 of a new line,
    ''' makes SqlClient treat its parameter as not supplied, so callers must fill those fields.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean

        Dim successfullySaved As Boolean = True
        Try
            Dim sb As New StringBuilder
            Dim mySqlCmd As New SqlCommand()
            Dim rowCount As Integer

            ' With no revision id or no lines this returns False, so Save rolls back. A payment
            ' must therefore carry at least one detail line to be saved.
            If m_MasterRow.intRevTxnNo = -1 Or m_RevRelDetailList.Count = 0 Then
                successfullySaved = False
                Exit Try
            End If

            If m_RevRelDetailList.Count = 0 Then
                successfullySaved = False
                Exit Try
            End If


            mySqlCmd.Connection = dbset.DBConnection

            ' Deleting first lets lines removed on screen disappear and edited ones be rewritten,
            ' with no matching of individual lines.
            mySqlCmd.CommandText = "DELETE FROM txns_srp_rev_rel_dtl WHERE txns_srp_rev_rel_dtl_rev_txn_no = " & m_MasterRow.intRevTxnNo & ""
            mySqlCmd.ExecuteNonQuery()


            mySqlCmd.Parameters.Add("@Idx", SqlDbType.Int)
            mySqlCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int)
            mySqlCmd.Parameters.Add("@InvNo", SqlDbType.NVarChar).Value = String.Empty
            mySqlCmd.Parameters.Add("@Desc", SqlDbType.NText).Value = String.Empty
            mySqlCmd.Parameters.Add("@Ratio", SqlDbType.Float).Value = DBNull.Value
            mySqlCmd.Parameters.Add("@FromCurr", SqlDbType.NVarChar).Value = DBNull.Value
            mySqlCmd.Parameters.Add("@ToCurr", SqlDbType.NVarChar).Value = DBNull.Value
            mySqlCmd.Parameters.Add("@InvAmt", SqlDbType.Float).Value = DBNull.Value
            mySqlCmd.Parameters.Add("@LeDeposit", SqlDbType.Float).Value = DBNull.Value
            mySqlCmd.Parameters.Add("@DueAmt", SqlDbType.Float).Value = DBNull.Value
            mySqlCmd.Parameters.Add("@ReceiveAmt", SqlDbType.Float).Value = DBNull.Value

            mySqlCmd.Parameters.Add("@Txndate", SqlDbType.DateTime).Value = DBNull.Value
            mySqlCmd.Parameters.Add("@ReserveCol1", SqlDbType.Float)
            mySqlCmd.Parameters.Add("@ReserveCol2", SqlDbType.Float)
            mySqlCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar)
            mySqlCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar)
            mySqlCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar)
            mySqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int)

            For Each _Row As SalesReceivePaymentRevRelDetailTable In m_RevRelDetailList
                mySqlCmd.CommandText = "INSERT INTO txns_srp_rev_rel_dtl (txns_srp_rev_rel_dtl_idx, " & _
                "txns_srp_rev_rel_dtl_rev_txn_no, " & _
                "txns_srp_rev_rel_dtl_no, " & _
                "txns_srp_rev_rel_dtl_CCY, " & _
                "txns_srp_rev_rel_dtl_EquiCurr, " & _
                "txns_srp_rev_rel_dtl_adv_ratio, " & _
                "txns_srp_rev_rel_dtl_SINo, " & _
                "txns_srp_rev_rel_dtl_Descriptions, " & _
                "txns_srp_rev_rel_dtl_SIAmt, " & _
                "txns_srp_rev_rel_dtl_InvDueAmt, " & _
                "txns_srp_rev_rel_dtl_Rcv_amt, " & _
                "txns_srp_rev_rel_dtl_txn_date, " & _
                "txns_srp_rev_rel_dtl_Reserved_Col1, " & _
                "txns_srp_rev_rel_dtl_Reserved_Col2, " & _
                "txns_srp_rev_rel_dtl_Reserved_Col3, " & _
                "txns_srp_rev_rel_dtl_Reserved_Col4, " & _
                "txns_srp_rev_rel_dtl_Reserved_Col5, " & _
                "txns_srp_rev_rel_dtl_company_id) " & _
                "VALUES(@Idx, " & _
                "@RevTxnNo, " & _
                "@InvNo, " & _
                "@FromCurr, " & _
                "@ToCurr, " & _
                "@Ratio, " & _
                "@InvNo, " & _
                "@Desc, " & _
                "@InvAmt, " & _
                "@DueAmt, " & _
                "@ReceiveAmt, " & _
                "@Txndate, " & _
                "@ReserveCol1, " & _
                "@ReserveCol2, " & _
                "@ReserveCol3, " & _
                "@ReserveCol4, " & _
                "@ReserveCol5, " & _
                "@CompanyID) "

                ' @InvNo is bound to both the line-number and the invoice-number columns.
                ' @RevTxnNo and @CompanyID come from the master row, not from the line.
                mySqlCmd.Parameters("@Idx").Value = _Row.intIdx
                mySqlCmd.Parameters("@RevTxnNo").Value = m_MasterRow.intRevTxnNo
                mySqlCmd.Parameters("@InvNo").Value = _Row.InvoiceNo
                mySqlCmd.Parameters("@FromCurr").Value = _Row.FromCurrency
                mySqlCmd.Parameters("@ToCurr").Value = _Row.SystemCurrency
                mySqlCmd.Parameters("@Ratio").Value = _Row.Ratio
                mySqlCmd.Parameters("@InvAmt").Value = _Row.InvoicedAmount
                mySqlCmd.Parameters("@LeDeposit").Value = _Row.LessDeposit
                mySqlCmd.Parameters("@DueAmt").Value = _Row.DueAmount
                mySqlCmd.Parameters("@Desc").Value = _Row.MoreDesc
                mySqlCmd.Parameters("@ReceiveAmt").Value = _Row.ReceiveAmount
                If (_Row.InvoicedDate = CDate("#12:00:00 AM#")) Then
                    mySqlCmd.Parameters("@Txndate").Value = DBNull.Value
                Else
                    mySqlCmd.Parameters("@Txndate").Value = _Row.InvoicedDate
                End If

                mySqlCmd.Parameters("@ReserveCol1").Value = _Row.ReserveCol1
                mySqlCmd.Parameters("@ReserveCol2").Value = _Row.ReserveCol2
                mySqlCmd.Parameters("@ReserveCol3").Value = _Row.ReserveCol3
                mySqlCmd.Parameters("@ReserveCol4").Value = _Row.ReserveCol4
                mySqlCmd.Parameters("@ReserveCol5").Value = _Row.ReserveCol5
                mySqlCmd.Parameters("@CompanyID").Value = m_MasterRow.intCompanyID

                rowCount = mySqlCmd.ExecuteNonQuery()

                ' Exit Try skips the remaining lines and returns False, and Save then rolls back
                ' the lines already inserted.
                If rowCount = -1 Then
                    successfullySaved = False
                    Exit Try
                End If

            Next


        Catch ex As SqlException
            successfullySaved = False
            MsgBox(ex.Message)

        End Try

        Return successfullySaved
    End Function

    ''' <summary>
    ''' Records in tb_rec_filter, once, the conversion from a source document to this payment.
    ''' Nothing happens when AlreadyConvert is True, FromRevNo is -1 or FromTxnNo is empty. After a
    ''' successful insert, the info is marked converted and its target is set to this payment's
    ''' number and revision id, so a second call does nothing. The connection is used as it is, so
    ''' the caller must have opened it.
    ''' </summary>
    Public Function SaveSalesRelations(ByVal dbset As DBsetting) As Boolean

        Dim successfullySaved As Boolean = True

        Try

            Dim mySqlCmd As New SqlCommand()
            If m_FromConvertToInfo.AlreadyConvert = False AndAlso m_FromConvertToInfo.FromRevNo <> -1 Then
                ' VB string comparison treats Nothing as an empty string, so a Nothing FromTxnNo
                ' also skips the insert.
                If m_FromConvertToInfo.FromTxnNo <> String.Empty Then
                    mySqlCmd.CommandText = "INSERT INTO tb_rec_filter(tb_so_no,tb_convert_fr_txn_no,tb_convert_fr_rev_no,tb_convert_fr_type,tb_convertto_txn_no,tb_convertto_rev_no,tb_convert_to_type," & _
                                           "tb_user_id,tb_company_id)" & _
                                           "VALUES (@tb_so_no,@FromTxnNo,@FromRevNo,@fromType,@ToTxnNo,@ToRevNo,@ToType,@UserID,@COMPANYID)"
                    mySqlCmd.Connection = dbset.DBConnection

                    mySqlCmd.Parameters.Clear()

                    mySqlCmd.Parameters.Add("@tb_so_no", SqlDbType.NVarChar).Value = m_FromConvertToInfo.StrSONO
                    mySqlCmd.Parameters.Add("@FromTxnNo", SqlDbType.NVarChar).Value = m_FromConvertToInfo.FromTxnNo
                    mySqlCmd.Parameters.Add("@FromRevNo", SqlDbType.Int).Value = m_FromConvertToInfo.FromRevNo
                    mySqlCmd.Parameters.Add("@fromType", SqlDbType.NVarChar).Value = m_FromConvertToInfo.FromType
                    mySqlCmd.Parameters.Add("@ToTxnNo", SqlDbType.NVarChar).Value = m_MasterRow.strTxnNo
                    mySqlCmd.Parameters.Add("@ToRevNo", SqlDbType.Int).Value = m_MasterRow.intRevTxnNo
                    mySqlCmd.Parameters.Add("@ToType", SqlDbType.NVarChar).Value = m_FromConvertToInfo.ToType
                    ' The user id is taken from UserInfo, not from the payment rows.
                    mySqlCmd.Parameters.Add("@UserID", SqlDbType.NVarChar).Value = UserInfo.UserID
                    mySqlCmd.Parameters.Add("@COMPANYID", SqlDbType.Int).Value = m_MasterRow.intCompanyID

                    Dim recordCount As Integer = mySqlCmd.ExecuteNonQuery

                    If recordCount = -1 Then
                        successfullySaved = False
                        Return successfullySaved
                    End If
                    m_FromConvertToInfo.AlreadyConvert = True
                    m_FromConvertToInfo.ToType = FromConvertToInfo.ToType
                    m_FromConvertToInfo.ToTxnNo = m_MasterRow.strTxnNo
                    m_FromConvertToInfo.ToRevNo = m_MasterRow.intRevTxnNo

                    successfullySaved = True

                End If

            End If


        Catch ex As SqlException
            successfullySaved = False
            MsgBox(ex.Message)

        End Try

        Return successfullySaved
    End Function

    ''' <summary>
    ''' Runs any scalar SQL on dbset's connection without opening it, so the caller must open it
    ''' first. It returns DBNull when the first column is NULL. It returns Nothing when no row comes
    ''' back, and also after a SqlException, whose message is shown.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim result As Object = Nothing
        Try
            Dim mySqlCmd As New SqlCommand
            mySqlCmd.Connection = dbset.DBConnection
            mySqlCmd.CommandText = sqlstring
            result = mySqlCmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Fourth step of Save. A missing or empty table counts as success. Only rows whose Row_state
    ''' is "Insert" are written, and each written row then gets the revision id in Row_state, so
    ''' saving again does not insert it twice. For example, rows marked Insert, 57 and Insert
    ''' produce two inserts, and the two new rows end up marked with this revision id.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim successfullySaved As Boolean = True
        Dim mySqlCmd As SqlCommand
        Try

            If (m_AttchTable Is Nothing OrElse m_AttchTable.Rows.Count = 0) Then
                successfullySaved = True
                Exit Try
            End If
            mySqlCmd = New SqlCommand

            For Each dr As DataRow In m_AttchTable.Rows
                ' VB's Not binds more loosely than =, so this reads Not (RowState = Deleted). The
                ' state test comes first because reading a field of a deleted row throws, and
                ' AndAlso skips that read.
                If Not dr.RowState = DataRowState.Deleted AndAlso dr("Row_state").ToString.Equals("Insert") Then
                    mySqlCmd.Connection = dbset.DBConnection
                    mySqlCmd.CommandText = "INSERT INTO txns_srp_rev_attchmt (txns_srp_rev_attchmt_attch_id," & _
                    "txns_srp_rev_attchmt_rev_txn_no, " & _
                    "txns_srp_rev_attchmt_create_user, " & _
                    "txns_srp_rev_attchmt_filename, " & _
                    "txns_srp_rev_attchmt_pathname) VALUES" & _
                    "(@attch_id,@RevTxnNo,@Createuser,@filename,@pathname) "

                    mySqlCmd.Parameters.Clear()
                    ' The attachment id arrives as text and is converted to Long. A non-numeric id
                    ' throws InvalidCastException, which this catch does not handle, so it reaches
                    ' Save's catch and the save is rolled back.
                    mySqlCmd.Parameters.Add("@attch_id", SqlDbType.BigInt).Value = CType(dr("Attachment ID").ToString, Long)
                    mySqlCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                    mySqlCmd.Parameters.Add("@Createuser", SqlDbType.NVarChar).Value = UserInfo.UserID
                    mySqlCmd.Parameters.Add("@filename", SqlDbType.NVarChar).Value = dr("Data File").ToString
                    mySqlCmd.Parameters.Add("@pathname", SqlDbType.NVarChar).Value = dr("File Path").ToString

                    Dim recordCount As Integer = mySqlCmd.ExecuteNonQuery

                    If recordCount = -1 Then
                        successfullySaved = False
                        Exit Try
                    Else
                        dr("Row_state") = MasterRow.intRevTxnNo
                    End If

                End If
            Next
        Catch ex As SqlException
            successfullySaved = False
        End Try
        Return successfullySaved
    End Function

    ''' <summary>
    ''' Deletes one attachment row by id, opening and closing m_dbSetting itself, outside any Save
    ''' transaction. An id with no row deletes nothing and still returns True.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim successfullySaved As Boolean = True
        Try
            Dim mySqlCmd As New SqlCommand()

            'Remove MoreInfo 
            mySqlCmd.CommandText = "DELETE FROM txns_srp_rev_attchmt WHERE txns_srp_rev_attchmt_attch_id = " & _AttachInfo.intAttachID & ""
            m_dbSetting.OpenDB()
            mySqlCmd.Connection = m_dbSetting.DBConnection
            Dim recordCount As Integer = mySqlCmd.ExecuteNonQuery
            If recordCount = -1 Then
                successfullySaved = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            successfullySaved = False
        Finally
            m_dbSetting.CloseDB()
        End Try
        Return successfullySaved
    End Function

    ''' <summary>
    ''' Writes the payment as one transaction: master, revision, lines and attachments, in that
    ''' order, because each step relies on ids the earlier ones stored. BEGIN TRAN is sent as text
    ''' on the connection of m_dbSetting, which every helper is passed, so one ROLLBACK undoes all
    ''' of their work. A company id of 0 returns False before the connection is opened. After a
    ''' failure, m_MasterRow keeps the number and revision id that SaveMaster assigned.
    ''' </summary>
    Public Function Save() As Boolean
        Dim successfullySaved As Boolean = True
        Dim sb As New StringBuilder
        If m_MasterRow.intCompanyID = 0 Then
            Return False
        End If
        Dim mySqlCmd As New SqlCommand

        Try

            ' The connection must be open before BEGIN TRAN, because the helpers never open it.
            m_dbSetting.OpenDB()
            mySqlCmd.Connection = m_dbSetting.DBConnection
            mySqlCmd.CommandText = "BEGIN TRAN "
            mySqlCmd.ExecuteNonQuery()

            ' The master goes first, because SaveMasterRev looks up the master row by number and
            ' revision id.
            If SaveMaster(m_dbSetting) = False Then
                mySqlCmd.CommandText = "ROLLBACK TRAN "
                mySqlCmd.ExecuteNonQuery()

                m_dbSetting.CloseDB()

                successfullySaved = False
                Exit Try
            End If

            ' This step needs the master row and the revision id that SaveMaster wrote above.
            If SaveMasterRev(m_dbSetting) = False Then
                mySqlCmd.CommandText = "ROLLBACK TRAN "
                mySqlCmd.ExecuteNonQuery()

                m_dbSetting.CloseDB()

                successfullySaved = False
                Exit Try
            End If

            If SaveRevRelDetail(m_dbSetting) = False Then
                mySqlCmd.CommandText = "ROLLBACK TRAN "
                mySqlCmd.ExecuteNonQuery()

                m_dbSetting.CloseDB()
                successfullySaved = False
                Exit Try
            End If

            ' Attachments go last; a failure here still rolls back the master, revision and lines.
            If SaveAttachment(m_dbSetting) = False Then
                mySqlCmd.CommandText = "ROLLBACK TRAN "
                mySqlCmd.ExecuteNonQuery()

                m_dbSetting.CloseDB()
                successfullySaved = False
                Exit Try
            End If

            mySqlCmd.CommandText = "COMMIT TRAN "
            mySqlCmd.ExecuteNonQuery()
            m_dbSetting.CloseDB()
            successfullySaved = True


        Catch ex As Exception
            ' Any exception from a helper lands here, including the non-SQL ones the helpers do
            ' not catch, and ROLLBACK is sent on the same command.
            successfullySaved = False
            mySqlCmd.CommandText = "ROLLBACK TRAN "
            mySqlCmd.ExecuteNonQuery()
        Finally
            m_dbSetting.CloseDB()
        End Try

        Return successfullySaved

    End Function

#Region "Confirm Void Txn"

    ''' <summary>
    ''' Marks one payment revision as 'void'. SQL is built only for type "SARP" (the screen's). Voided
    ''' revisions are left out of Lookup_Receive_Pay_List.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim successfullySaved As Boolean = False
        Dim mySqlCmd As SqlCommand = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            mySqlCmd = New SqlCommand
            sb = New StringBuilder


            Select Case _voidInfo.strType

                Case "SARP"

                    ' the transaction the COMMIT below ends
                    sb.Append("BEGIN TRAN ")
                    sb.Append("UPDATE txns_srp_rev SET txns_srp_rev_status = 'void'  ")
                    sb.Append("WHERE txns_srp_rev_rev_txn_no =" & _voidInfo.intRevTxnNo & " ; ")

            End Select

            ' For "SARP" the batch opens a transaction and updates the revision's status in one
            ' round trip. The COMMIT is sent afterwards as a separate command on the same
            ' connection.
            m_dbSetting.OpenDB()

            mySqlCmd.Connection = m_dbSetting.DBConnection
            mySqlCmd.CommandText = sb.ToString
            ' The count is the number of revision rows set to 'void', which is 0 when the id
            ' matches none.
            Dim recordCount As Integer = mySqlCmd.ExecuteNonQuery
            If recordCount = -1 Then
                mySqlCmd.CommandText = "ROLLBACK TRAN"
                mySqlCmd.ExecuteNonQuery()
            End If


            mySqlCmd.CommandText = "COMMIT TRAN"
            mySqlCmd.ExecuteNonQuery()
            successfullySaved = True

        Catch ex As Exception
            mySqlCmd.CommandText = "ROLLBACK TRAN"
            mySqlCmd.ExecuteNonQuery()
            sb = Nothing
            mySqlCmd.Dispose()
        Finally
            m_dbSetting.CloseDB()
        End Try

        Return successfullySaved
    End Function

    ''' <summary>
    ''' Last step of ConfirmTxn: sets the revision's status to 'Confirm' on the connection
    ''' ConfirmTxn has opened, inside its transaction. A revision id with no row updates nothing and
    ''' still returns True.
    ''' </summary>
    Public Function UpdateReceivePayTxnTable(ByRef _ConfirmInfo As ConfirmInfo) As Boolean

        Dim successfullySaved As Boolean = True

        Try

            Dim mySqlCmd As New SqlCommand
            mySqlCmd.Connection = m_dbSetting.DBConnection

            Dim recordCount As Integer
            Dim sb As New StringBuilder
            sb.Append("UPDATE txns_srp_rev SET txns_srp_rev_status='Confirm' ")
            sb.Append("WHERE txns_srp_rev_rev_txn_no=" & _ConfirmInfo.intRevTxnNo & ";")


            mySqlCmd.CommandText = sb.ToString
            recordCount = mySqlCmd.ExecuteNonQuery()

            If recordCount = -1 Then
                successfullySaved = False

            End If


        Catch ex As SqlException
            MsgBox(ex.Message)
            successfullySaved = False

        End Try


        Return successfullySaved


    End Function

    ''' <summary>
    ''' Second step of ConfirmTxn. For each payment line in ds.Tables(0), it adds the line's
    ''' received amount to the invoice relation's stored total and sets the status. With 300 stored
    ''' and a line receiving 200 against a due of 200, the total becomes 500, the status 'close' and
    ''' the due 0. With a due of 350 the total is still 500, but the status becomes 'open' and the
    ''' due amount stays as stored, with NULL becoming 0.
    ''' </summary>
    Public Function UpdateInvoiceTxnTable(ByRef _ConfirmInfo As ConfirmInfo, ByVal ds As DataSet) As Boolean
        Dim successfullySaved As Boolean = True


        Dim ReceiveAmt As Double
        Try

            Dim mySqlCmd As New SqlCommand
            mySqlCmd.Connection = m_dbSetting.DBConnection


            For Each dr As DataRow In ds.Tables(0).Rows
                Dim recordCount As Integer

                Dim sb As New StringBuilder
                sb.Append("SELECT COALESCE(txns_si_rev_rel_rcv_amt,0) FROM txns_si_rev_rel ")
                sb.Append("WHERE txns_si_rev_rel_fr_txn_no=@InvNo")

                mySqlCmd.Parameters.Clear()
                ' The invoice number is read from the line's txns_si_rev_rel_dtl_Reserved_Col2
                ' column.
                mySqlCmd.Parameters.Add("@InvNo", SqlDbType.NVarChar).Value = dr("txns_si_rev_rel_dtl_Reserved_Col2").ToString()
                mySqlCmd.CommandText = sb.ToString
                ' COALESCE maps a NULL total to 0. When several relation rows match, ExecuteScalar
                ' takes the value from the first row.
                ReceiveAmt = Common.GetDouble(mySqlCmd.ExecuteScalar)


                ReceiveAmt = ReceiveAmt + Common.GetDouble(dr("txns_srp_rev_rel_dtl_Rcv_amt"))


                sb = New StringBuilder

                ' The close test compares the two Doubles exactly, so only a line that pays
                ' precisely its due amount closes the invoice.
                If Common.GetDouble(dr("txns_srp_rev_rel_dtl_InvDueAmt")) = Common.GetDouble(dr("txns_srp_rev_rel_dtl_Rcv_amt")) Then
                    sb.Append("UPDATE txns_si_rev_rel SET txns_si_rev_rel_status = 'close'")
                    sb.Append(",txns_si_rev_rel_rcv_amt=" & ReceiveAmt & " ")
                    sb.Append(",txns_si_rev_rel_due_amt=0 ")

                    ' Only the newest relation row of the invoice in the current company, the one
                    ' with the highest id, is updated.
                    sb.Append("WHERE txns_si_rev_rel_id = (Select MAX(txns_si_rev_rel_id) FROM txns_si_rev_rel    WHERE txns_si_rev_rel_fr_txn_no = @InvNo AND txns_si_rev_rel_company_id = " & _
                                    CurrentCompanyID & ")")
                Else
                    sb.Append("UPDATE txns_si_rev_rel SET txns_si_rev_rel_status = 'open'")
                    sb.Append(",txns_si_rev_rel_rcv_amt=" & ReceiveAmt & " ")
                    sb.Append(",txns_si_rev_rel_due_amt=ISNULL(txns_si_rev_rel_due_amt,0) ")

                    sb.Append("WHERE txns_si_rev_rel_id = (Select MAX(txns_si_rev_rel_id)    FROM txns_si_rev_rel WHERE txns_si_rev_rel_fr_txn_no = @InvNo AND txns_si_rev_rel_company_id = " & _
                                    CurrentCompanyID & ")")
                End If


                mySqlCmd.CommandText = sb.ToString
                recordCount = mySqlCmd.ExecuteNonQuery()

                If recordCount = -1 Then
                    successfullySaved = False

                End If
            Next

        Catch ex As SqlException
            MsgBox(ex.Message)
            successfullySaved = False
        End Try


        Return successfullySaved

    End Function

    ''' <summary>
    ''' Checks that every invoice of the payment has a receiving ratio above 0
    ''' </summary>
    ''' <param name="_ConfirmInfo"></param>
    ''' <param name="ds"></param>
    ''' <param name="dsAllInvNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CheckInvoiceTxn(ByRef _ConfirmInfo As ConfirmInfo, ByVal ds As DataSet, ByRef dsAllInvNo As DataSet) As Boolean
        Dim successfullySaved As Boolean = True
        Dim objDA As SqlDataAdapter
        Try
            ' Uses the connection ConfirmTxn has opened, together with its transaction; the
            ' command is disposed at the end of the Using block.
            Using mySqlCmd As New SqlCommand
                mySqlCmd.Connection = m_dbSetting.DBConnection
                ' Each line appends the still-unstatused relation rows of its invoice to the same
                ' "GetInvoice" table, so dsAllInvNo.Tables(0) ends up holding the rows for all
                ' lines together.
                For Each dr As DataRow In ds.Tables(0).Rows
                    mySqlCmd.Parameters.Clear()
                    mySqlCmd.Parameters.Add("@InvNo", SqlDbType.NVarChar).Value = dr("txns_si_rev_rel_dtl_Reserved_Col2").ToString
                    mySqlCmd.CommandText = "Select * from txns_si_rev_rel  WHERE txns_si_rev_rel_fr_txn_no =@InvNo and (txns_si_rev_rel_status is null or txns_si_rev_rel_status='' ) and txns_si_rev_rel_company_id=" & CurrentCompanyID & " "

                    objDA = New SqlDataAdapter
                    objDA.SelectCommand = mySqlCmd
                    objDA.Fill(dsAllInvNo, "GetInvoice")
                Next

                ' A row with a ratio of 0 or less stops the check with False. An invoice whose
                ' relation rows all carry a status adds no rows and passes. A NULL ratio makes
                ' CDbl throw InvalidCastException, which is not caught here and so reaches
                ' ConfirmTxn's catch.
                For Each rowdata As DataRow In dsAllInvNo.Tables(0).Rows
                    If CDbl(rowdata("txns_si_rev_rel_receiving_ratio")) <= 0 Then
                        successfullySaved = False
                        Return successfullySaved
                    End If

                Next
            End Using

        Catch ex As SqlException
            MsgBox(ex.Message)
            successfullySaved = False
        End Try
        Return successfullySaved

    End Function

    ''' <summary>
    ''' Confirms a payment. All invoices are checked first, then updated, and then the payment
    ''' status is set to Confirm, all in one transaction. Only type "SARP" (the screen's) does
    ''' anything. Any other type returns False without opening a transaction.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo, ByVal ds As DataSet) As Boolean
        Dim successfullySaved As Boolean = False
        Dim failedSaved As Boolean
        Dim mySqlCmd As SqlCommand = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            mySqlCmd = New SqlCommand
            sb = New StringBuilder
            Select Case _ConfirmInfo.strType
                Case "SARP"

                    ' The connection is opened only for "SARP", and the three helpers then run on
                    ' it inside this BEGIN TRAN.
                    m_dbSetting.OpenDB()
                    mySqlCmd.Connection = m_dbSetting.DBConnection
                    mySqlCmd.CommandText = "BEGIN TRAN"
                    mySqlCmd.ExecuteNonQuery()

                    Dim CheckInvNo As New DataSet
                    ' A Return from inside the Try still runs the Finally, so the connection is
                    ' closed on these exit paths as well.
                    If CheckInvoiceTxn(_ConfirmInfo, ds, CheckInvNo) = False Then
                        mySqlCmd.CommandText = "ROLLBACK TRAN"
                        mySqlCmd.ExecuteNonQuery()
                        failedSaved = False
                        Return failedSaved
                    End If

                    ' Invoices are updated only after every one of them has passed the ratio
                    ' check, so a failing invoice leaves none of them changed.
                    If UpdateInvoiceTxnTable(_ConfirmInfo, ds) = False Then
                        mySqlCmd.CommandText = "ROLLBACK TRAN"
                        mySqlCmd.ExecuteNonQuery()
                        failedSaved = False
                        Return failedSaved
                    End If
                    If UpdateReceivePayTxnTable(_ConfirmInfo) = False Then
                        mySqlCmd.CommandText = "ROLLBACK TRAN"
                        mySqlCmd.ExecuteNonQuery()
                        failedSaved = False
                        Return failedSaved
                    End If

                    ' The audit entry is written before COMMIT, so it is skipped whenever an
                    ' earlier step returned False.
                    Audit.SaveAuditTrail(m_dbSetting, Audit.auditmodule.salespayment, _ConfirmInfo.strTxnNo, _ConfirmInfo.intRevTxnNo, _ConfirmInfo.UserID, "Confirm")
                    mySqlCmd.CommandText = "COMMIT TRAN"
                    mySqlCmd.ExecuteNonQuery()
                    successfullySaved = True
            End Select

        Catch ex As Exception
            mySqlCmd.CommandText = "ROLLBACK TRAN"
            mySqlCmd.ExecuteNonQuery()
            mySqlCmd.Dispose()
            sb = Nothing
        Finally
            m_dbSetting.CloseDB()
        End Try
        Return successfullySaved
    End Function

#End Region


    ' To Populate GridView and DropDown with the DO_NO
    ''' <summary>
    ''' Fill paticular SI doNumber
    ''' </summary>
    ''' <param name="dbconn"></param>
    ''' <param name="company_id"></param>
    ''' <param name="ds"></param>
    ''' <param name="strInvNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSalesInvoiceDONo(ByRef dbconn As DBsetting, ByVal company_id As Integer, _
                                        ByVal ds As DataSet, Optional ByVal strInvNo As String = "") As DataSet
        ' Fills the caller's ds with the 'DO' documents of invoice strInvNo in the company that
        ' have tb_is_active = 0, into table "tb_document", and returns that same ds. The loop
        ' below reads ds.Tables(0), which is "tb_document" only when ds held no table before the
        ' call.
        Dim objDA As SqlDataAdapter = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            objDA = New SqlDataAdapter
            sb = New StringBuilder


            sb.Append("SELECT tb_doc_no,tb_tran_code ")
            sb.Append("FROM tb_document ")
            sb.Append("WHERE tb_tran_code = 'DO' ")
            sb.Append("AND tb_is_active = 0 ")
            sb.Append("AND tb_doc_inv_no = @InvNo AND tb_company_id = " & company_id & " ")

            dbconn.OpenDB()
            objDA.SelectCommand = New SqlCommand
            objDA.SelectCommand.Connection = m_dbSetting.DBConnection
            objDA.SelectCommand.CommandText = sb.ToString
            objDA.SelectCommand.Parameters.Add("@InvNo", SqlDbType.NVarChar).Value = If(strInvNo, String.Empty)
            objDA.Fill(ds, "tb_document")

            'For the Last Delimeter ;
            For iLoop As Integer = 0 To ds.Tables(0).Rows.Count - 1


                ' The column is checked before it is read, and empty document numbers are left as
                ' they are.
                If Not ds.Tables(0).Columns("tb_doc_no") Is Nothing AndAlso Not ds.Tables(0).Rows(iLoop).Item("tb_doc_no").ToString = "" Then

                    Dim strDO As String = ds.Tables(0).Rows(iLoop).Item("tb_doc_no").ToString

                    ' Only one trailing semicolon is cut, so "D1;D2;" becomes "D1;D2".
                    If strDO.EndsWith(";") Then
                        Dim strDO2 As String = strDO.Remove(strDO.Length - 1)
                        ds.Tables(0).Rows(iLoop).Item("tb_doc_no") = strDO2
                    End If
                End If
            Next


            objDA.Dispose()
            dbconn.CloseDB()
            sb = Nothing
        Catch ex As Exception
            objDA.Dispose()
            dbconn.CloseDB()
            sb = Nothing

        End Try

        Return ds
    End Function

End Class

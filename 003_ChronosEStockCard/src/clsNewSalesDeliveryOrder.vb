' Reads sales delivery order data for one company from SQL Server and holds the state a caller
' sets up for one delivery order: the connection setting, master row, attachment table, conversion
' source and two lists of revision rows. Each query method builds its SELECT text in a
' StringBuilder, opens the connection through _dbset, fills a new DataSet under a fixed table
' name, and closes the connection whether the fill succeeds or fails. The instance queries all
' depend on _dbset, so the object must be built with New(dbSet) before any of them runs. The
' Shared IsSalesDeliveryStillOpen takes its own setting and needs no instance.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewSalesDeliveryOrder
    'Property
    Private _dbset As DBsetting
    Private _MasterTable As SalesDeliveryOrderMasterTable
    Private attachmentTab As DataTable
    Private _FromConvertToInfo As SalesModuleConvertToInfo
    ''' <summary>
    ''' Revision header rows queued by AddMasterRev and emptied by ClearMasterRev; New replaces the
    ''' Nothing start value with an empty list.
    ''' </summary>
    Private MasterRevRows As ArrayList = Nothing
    ''' <summary>
    ''' Revision detail rows queued by AddRevDetail and emptied by ClearRevDetail; New creates the
    ''' list like MasterRevRows.
    ''' </summary>
    Private RevDetailRows As ArrayList = Nothing

    Public Property DBSetting() As DBsetting
        Get
            Return _dbset
        End Get
        Set(ByVal Value As DBsetting)
            _dbset = Value
        End Set
    End Property

    Public Property MasterRow() As SalesDeliveryOrderMasterTable
        Get
            Return _MasterTable
        End Get
        Set(ByVal Value As SalesDeliveryOrderMasterTable)
            _MasterTable = Value
        End Set
    End Property

    Public Property AttachmentTable() As DataTable
        Get
            Return attachmentTab
        End Get
        Set(ByVal Value As DataTable)
            attachmentTab = Value
        End Set
    End Property

    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return Me._FromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            Me._FromConvertToInfo = value
        End Set
    End Property

    ''' <summary>
    ''' Shares one DBsetting across every connection field of this Partial class, so a later OpenDB
    ''' or CloseDB through any of them acts on the same setting object.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        MyBase.New()
        _dbset = dbSet
        ' The pieces name the same connection under their own fields.
        objDBSetting = dbSet : objDB = dbSet : myDBSetting = dbSet : cDBsetting = dbSet : mDBsetting = dbSet : _DB = dbSet : dbConnSetting = dbSet
        ' Both lists are created here, so AddMasterRev, AddRevDetail and the two Clear methods
        ' need an instance built through this constructor.
        MasterRevRows = New ArrayList
        RevDetailRows = New ArrayList
    End Sub

    Public Sub AddMasterRev(ByVal _Row As SalesDeliveryOrderRevRelTable)
        MasterRevRows.Add(_Row)
    End Sub

    Public Sub AddRevDetail(ByVal _Row As SalesDeliveryOrderRevRelDetailTable)
        RevDetailRows.Add(_Row)
    End Sub

    Public Sub ClearRevDetail()
        RevDetailRows.Clear()
    End Sub

    Public Sub ClearMasterRev()
        MasterRevRows.Clear()
    End Sub

    ''' <summary>
    ''' Returns one row per delivery order detail line whose item code equals strItemCode, with its
    ''' order header, the linked sales order number and the customer name.
    ''' </summary>
    Public Function GetSalesDeliveryOrderDetailsByItemCode(ByVal company_id As Integer, ByVal strItemCode As String) As DataSet
        Dim sqlComm As SqlDataAdapter = Nothing
        Dim data As DataSet = Nothing
        Dim cmd As StringBuilder = Nothing

        Try
            sqlComm = New SqlDataAdapter
            data = New DataSet
            cmd = New StringBuilder
            ' Style 106 gives the date as day, short month name and year separated by spaces; each
            ' space is replaced by " / ".
            cmd.Append("SELECT a.txn_no, a.Journaltype as DOTxnType, a.doc_no AS 'DO No.'," & _
                       "replace(convert(nvarchar, a.doc_date, 106), ' ', ' / ') AS 'DO Date', a.So_Txnno as 'SO TxnNo', b.SO_DocNo as 'SO DocNo', ")
            cmd.Append("a.DBDocNo as 'Debtor No.', c.companyname as 'Customer Name', " & _
                       "d.item_code AS 'Item Code', d.description AS 'Description', convert(money, d.Qty) as Qty, ")
            ' BaseQty depends on the line's Convert flag. With Qty 24 and convfactor 12, Convert =
            ' 0 gives 24 / 12 = 2, and any other value gives 24 * 12 = 288.
            cmd.Append("CASE WHEN d.Convert " & _
                       "= 0 THEN convert(money, d.qty / d.convfactor) ELSE convert(money, d.qty * d.convfactor) END " & _
                       "as 'BaseQty', d.uom_code AS 'UOM', a.status as 'Status' ")
            cmd.Append("from tblsda as a " & _
                       "left join tblso as b on (a.company_id = b.company_id) and (a.so_txnno = b.txn_no) ")
            cmd.Append("left join tblcompany as c on (a.company_id = c.company_id) and (a.dbdocno = c.company_code) ")
            ' This is a left join, but the WHERE clause tests d.item_code. Orders with no detail
            ' rows therefore never appear in the result.
            cmd.Append("left join tblsdadetail as d on (a.company_id = d.company_id) and (a.txn_no = d.sd_txnno) ")
            ' company_id is an Integer and is joined into the text as digits. The item code is
            ' sent as the @ItemCode parameter instead.
            cmd.Append("Where (a.company_id = " & company_id & ") ")
            cmd.Append("AND (d.item_code = @ItemCode) ")

            _dbset.OpenDB()

            sqlComm.SelectCommand = New SqlCommand
            ' A Nothing item code is sent as an empty string, so it matches only detail lines
            ' whose item code is blank.
            sqlComm.SelectCommand.Parameters.AddWithValue("@ItemCode", If(strItemCode, String.Empty))
            sqlComm.SelectCommand.Connection = _dbset.DBConnection
            sqlComm.SelectCommand.CommandText = cmd.ToString
            ' Callers read the result from the table named "delivery_order_details".
            sqlComm.Fill(data, "delivery_order_details")
            sqlComm.Dispose()

            _dbset.CloseDB()

            cmd = Nothing
        Catch ex As Exception
            ' The error is not rethrown here. The method still returns data, which may be empty or
            ' partly filled, so an empty result can mean either no matching rows or a failed
            ' query.
            sqlComm.Dispose()

            _dbset.CloseDB()

            cmd = Nothing
        End Try

        Return data
    End Function

    ''' <summary>
    ''' Lists delivery order headers that match every non-blank criterion, joined to the customer
    ''' and the sales person's user name. The criteria are added as extra AND clauses after the
    ''' company filter.
    ''' </summary>
    Public Function GetSalesDeliveryOrderDetailBySOReturn(ByVal company_id As Integer, ByVal SearchSalesDeliveryOrderCriteria As SearchSalesDeliveryOrderCriteria) As DataSet
        Dim sqlComm As SqlDataAdapter = Nothing
        Dim data As DataSet = Nothing
        Dim cmd As StringBuilder = Nothing

        Try
            sqlComm = New SqlDataAdapter
            data = New DataSet
            cmd = New StringBuilder

            Dim strCon As String = String.Empty

            ' Every criteria string must be non-Nothing. Trim on Nothing throws, and the error is
            ' passed on to the caller.
            If SearchSalesDeliveryOrderCriteria.strSOReturnNo.Trim <> String.Empty Then
                ' Each text criterion is a contains match. For example, "R01" keeps any Doc_No
                ' with R01 anywhere in it. The value is passed through ReplaceQuote before it is
                ' placed in the N'...' literal.
                strCon += "AND (SR.Doc_No LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strSOReturnNo) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.strCustomer.Trim <> String.Empty Then
                strCon += "AND (SR.DBDocNo LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strCustomer) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.strDoNo.Trim <> String.Empty Then
                strCon += "AND (SR.DO_DocNo LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strDoNo) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.strStatus.Trim <> String.Empty Then
                strCon += "AND (SR.Status LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strStatus) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.CustomerName.Trim <> String.Empty Then
                ' Debtor comes from a left join. When this filter is set, orders with no matching
                ' company row have a null CompanyName and drop out.
                strCon += " And (Debtor.CompanyName LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.CustomerName) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.CreatorUser.Trim <> String.Empty Then
                strCon += "AND (SR.CreatorUserID LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.CreatorUser) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.ModUser.Trim <> String.Empty Then
                strCon += "AND (SR.LastModifyUserID LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.ModUser) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.SalesPerson.Trim <> String.Empty Then
                strCon += "AND (SR.SalesPerson LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.SalesPerson) & "%') "
            End If

            ' The date range is applied only when both ends pass IsDate and neither equals
            ' "12:00:00 AM". If either end fails these tests, no date condition is added at all.
            If IsDate(SearchSalesDeliveryOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesDeliveryOrderCriteria.TxnDateTo) Then
                If SearchSalesDeliveryOrderCriteria.TxnDateFrom <> "12:00:00 AM" AndAlso SearchSalesDeliveryOrderCriteria.TxnDateTo <> "12:00:00 AM" Then
                    ' The range runs from midnight on the From day up to, but not including,
                    ' midnight after the To day.
                    strCon += "AND (SR.Doc_Date >= N'" & Format(SearchSalesDeliveryOrderCriteria.TxnDateFrom, sDateFmt) & " 00:00:00 AM' AND SR.Doc_Date < DATEADD(day, 1, N'" & Format(SearchSalesDeliveryOrderCriteria.TxnDateTo, sDateFmt) & "')) "
                End If
            End If


            ' Columns that may be null are wrapped in IsNull, so they come back as empty strings
            ' rather than DBNull.
            cmd.Append("SELECT SR.Txn_NO as TxnNo " & _
                       ",SR.Journaltype as DOTxnType " & _
                       ",SR.Doc_No as DocNo " & _
                       ",IsNull(Replace(convert(nvarchar,SR.Doc_Date,106),' ',' / '),'') as DocDate " & _
                       ",IsNull(Replace(convert(nvarchar,SR.ETA_Date,106),' ',' / '),'') as ETADate ")
            cmd.Append(",SR.DBDocNo as CustomerCode " & _
                       ",Debtor.CompanyName as CompanyName " & _
                       ",SR.Local_Net as BTNet " & _
                       ",sr.Net as Net " & _
                       ",SR.Status as Status " & _
                       ",IsNull(convert(nvarchar,SR.SO_TxnNo),'') as SOTxnNo " & _
                       ",IsNull(Replace(convert(nvarchar,SR.SO_DocDate,106),' ',' / '),'') as SODocDate " & _
                       ",IsNull(SR.SO_DocNo,'') as SODocNo ")
            ' LastModifyOn is built as the date with dashes plus the style 108 time. A value equal
            ' to the NullIf literal, or a null, comes back as an empty string.
            cmd.Append(",SR.RV_DocNo as SOReturnDocNo " & _
                       ",SR.DO_DocNo as SDONo " & _
                       ",UserType.UserName As SalesPerson " & _
                       ",SR.CreatorUserID as CreatorUserID " & _
                       ",SR.LastModifyUserID as LastModifyUserID " & _
                       ",IsNull(NullIf(Replace(Convert(varchar,SR.Last_Modify_On,106),' ','-') + ' ' + Convert(varchar,SR.Last_Modify_On,108),'01-Jan-1900 00:00:00'),'') as LastModifyOn ")
            cmd.Append("FROM tblsda as SR " & _
                       "LEFT OUTER JOIN tblcompany as Debtor on SR.DBDocNo = Debtor.Company_code and SR.Company_ID = debtor.company_ID " & _
                       "LEFT OUTER JOIN tblCompanyUser as UserType on SR.SalesPerson = UserType.Uid and SR.company_ID = UserType.company_ID ")
            ' Every fragment in strCon begins with AND, so it can be appended straight after this
            ' company condition.
            cmd.Append("where SR.Company_ID = " & company_id & " ")

            If strCon.Trim <> String.Empty Then
                cmd.Append(strCon)
            End If

            _dbset.OpenDB()

            sqlComm.SelectCommand = New SqlCommand
            sqlComm.SelectCommand.Connection = _dbset.DBConnection
            sqlComm.SelectCommand.CommandText = cmd.ToString
            ' Callers read the result from the table named "checkBoxST-InvoiceDetails".
            sqlComm.Fill(data, "checkBoxST-InvoiceDetails")
            sqlComm.Dispose()

            _dbset.CloseDB()

            cmd = Nothing
        Catch ex As Exception
            sqlComm.Dispose()

            _dbset.CloseDB()

            cmd = Nothing
            ' Unlike GetSalesDeliveryOrderDetailsByItemCode, this method rethrows the error after
            ' closing the connection.
            Throw
        End Try

        Return data
    End Function

    ''' <summary>
    ''' Lists headers with JournalType 'IV', together with the delivery order numbers taken from
    ''' their detail rows. It uses the same criteria pattern as
    ''' GetSalesDeliveryOrderDetailBySOReturn, but ends with GROUP BY and ORDER BY.
    ''' </summary>
    Public Function GetSalesDeliveryOrderDetailByInvoice(ByVal company_id As Integer, ByVal SearchSalesDeliveryOrderCriteria As SearchSalesDeliveryOrderCriteria) As DataSet
        Dim sqlComm As SqlDataAdapter = Nothing
        Dim data As DataSet = Nothing
        Dim cmd As StringBuilder = Nothing

        Try
            sqlComm = New SqlDataAdapter
            data = New DataSet
            cmd = New StringBuilder

            Dim strCon As String = String.Empty

            If SearchSalesDeliveryOrderCriteria.strInvoiceNo.Trim <> String.Empty Then
                strCon += "AND (SDO.Doc_No LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strInvoiceNo) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.strCustomer.Trim <> String.Empty Then
                strCon += "AND (SDO.DBDocNo LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strCustomer) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.strDoNo.Trim <> String.Empty Then
                ' The DO number filter tests the detail alias dtl, so it selects invoices through
                ' their detail lines rather than through the header.
                strCon += "AND (dtl.DO_DocNo LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strDoNo) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.strStatus.Trim <> String.Empty Then
                strCon += "AND (sdo.Status LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.strStatus) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.CustomerName.Trim <> String.Empty Then
                strCon += " And (Debtor.CompanyName LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.CustomerName) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.CreatorUser.Trim <> String.Empty Then
                strCon += "AND (sdo.CreatorUserID LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.CreatorUser) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.ModUser.Trim <> String.Empty Then
                strCon += "AND (SDO.LastModifyUserID LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.ModUser) & "%') "
            End If

            If SearchSalesDeliveryOrderCriteria.SalesPerson.Trim <> String.Empty Then
                strCon += "AND (sdo.SalesPerson LIKE N'%" & ReplaceQuote(SearchSalesDeliveryOrderCriteria.SalesPerson) & "%') "
            End If

            If IsDate(SearchSalesDeliveryOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesDeliveryOrderCriteria.TxnDateTo) Then
                If SearchSalesDeliveryOrderCriteria.TxnDateFrom <> "12:00:00 AM" AndAlso SearchSalesDeliveryOrderCriteria.TxnDateTo <> "12:00:00 AM" Then
                    strCon += "AND (SDO.Doc_Date >= N'" & Format(SearchSalesDeliveryOrderCriteria.TxnDateFrom, sDateFmt) & " 00:00:00 AM' AND SDO.Doc_Date < DATEADD(day, 1, N'" & Format(SearchSalesDeliveryOrderCriteria.TxnDateTo, sDateFmt) & "')) "
                End If
            End If


            cmd.Append("SELECT sdo.Txn_NO as TxnNo " & _
                       ",sdo.Journaltype as DOTxnType " & _
                       ",sdo.Doc_No as DocNo " & _
                       ",IsNull(Replace(convert(nvarchar,sdo.Doc_Date,106),' ',' / '),'') as DocDate ")
            cmd.Append(",sdo.DBDocNo as CustomerCode " & _
                       ",Debtor.CompanyName as CompanyName " & _
                       ",sdo.Local_Net as BTNet " & _
                       ",sdo.Net as Net " & _
                       ",sdo.Status as Status " & _
                       ",dtl.DO_DocNo ")
            cmd.Append(",UserType.UserName As SalesPerson " & _
                       ",SDO.CreatorUserID as CreatorUserID " & _
                       ",SDO.LastModifyUserID as LastModifyUserID " & _
                       ",IsNull(NullIf(Replace(Convert(varchar,SDO.Last_Modify_On,106),' ','-') + ' ' + Convert(varchar,SDO.Last_Modify_On,108),'01-Jan-1900 00:00:00'),'') as LastModifyOn ")
            cmd.Append("FROM tblsda as sdo " & _
                       "LEFT OUTER JOIN tblcompany as Debtor on SDO.DBDocNo = Debtor.Company_code and SDO.Company_ID = debtor.company_ID " & _
                       "Left Outer Join tblsdadtl as dtl on sdo.txn_no = dtl.Sdo_txnno and sdo.company_ID = dtl.company_ID " & _
                       "LEFT OUTER JOIN tblCompanyUser as UserType on SDO.SalesPerson = UserType.Uid and SDO.company_ID = UserType.company_ID ")
            ' The 'IV' journal type is fixed in the SQL text. Header rows of any other type never
            ' appear in this result, whatever criteria are given.
            cmd.Append("where sdo.JournalType = 'IV' and sdo.Company_ID = " & company_id & " ")

            If strCon.Trim <> String.Empty Then
                cmd.Append(strCon)
            End If

            ' Grouping on every selected column gives one row for each distinct pair of invoice
            ' and dtl.DO_DocNo. An invoice whose detail lines cite two DO numbers appears twice,
            ' while repeated lines with the same DO number collapse into one row.
            cmd.Append("Group by sdo.Txn_NO,sdo.Journaltype,sdo.Doc_No,sdo.Doc_Date,sdo.DBDocNo,Debtor.CompanyName, ")
            ' Doc_No is sorted descending as text, not as a number.
            cmd.Append("sdo.Local_Net,sdo.Net,sdo.Status,dtl.DO_DocNo,UserType.UserName,sdo.CreatorUserID,SDO.LastModifyUserID,SDO.Last_Modify_On " & _
                       " order by SDO.Doc_No desc")

            _dbset.OpenDB()

            sqlComm.SelectCommand = New SqlCommand
            sqlComm.SelectCommand.Connection = _dbset.DBConnection
            sqlComm.SelectCommand.CommandText = cmd.ToString
            ' Callers read the result from the table named "Sales Invoice DeliveryOrder Details".
            sqlComm.Fill(data, "Sales Invoice DeliveryOrder Details")
            sqlComm.Dispose()

            _dbset.CloseDB()

            cmd = Nothing
        Catch ex As Exception
            sqlComm.Dispose()

            _dbset.CloseDB()

            cmd = Nothing
            ' The error is rethrown after the adapter is disposed and the connection is closed.
            Throw
        End Try

        Return data
    End Function

    ''' <summary>
    ''' Returns True when tblsd_rvdtl has at least one row for RevTxnNo whose OpenQty is above zero,
    ''' treating a null OpenQty as zero.
    ''' </summary>
    Public Shared Function IsSalesDeliveryStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim blnResult As Boolean = False
        Try
            dbset.OpenDB()

            Dim cmd As New SqlCommand
            cmd.Connection = dbset.DBConnection
            ' ExecuteScalar reads only the first row's txn_no. That is enough, because any row
            ' passing the OpenQty test makes the result True.
            cmd.CommandText = "select txn_no from tblsd_rvdtl where txn_no = " & RevTxnNo & " and isnull(OpenQty,0)>0"

            ' A result that Common.GetInteger turns into 0 counts as not open. This covers the
            ' case where no row is returned and the case where the query matched txn_no 0.
            If Common.GetInteger(cmd.ExecuteScalar) = 0 Then
                blnResult = False
            Else
                blnResult = True
            End If
        Catch ex As Exception

        Finally
            ' The empty Catch means any error leaves blnResult False, so a failed check reads the
            ' same as a closed delivery. Finally closes the connection in both outcomes.
            dbset.CloseDB()
        End Try
        Return blnResult
    End Function

End Class

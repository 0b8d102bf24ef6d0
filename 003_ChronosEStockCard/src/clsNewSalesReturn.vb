' Reads sales return data for lists, detail grids and yes/no checks. Instance methods query
' through the connection in DBSetting, and shared methods take the connection as an argument. Each
' query is built as SQL text, run through a SqlDataAdapter or SqlCommand, and the connection is
' closed again before returning, except where IsSalesReturnCanRefund is told the caller owns it.
' Revision master and detail rows are collected in two ArrayLists, while MasterRow,
' AttachmentTable and FromConvertToInfo only hold values for the rest of the class. Query failures
' do not propagate, so callers get an empty DataSet or False instead of an exception.
Imports System.Text

Partial Public Class clsNewSalesReturn

    ''' <summary>
    ''' Connection wrapper that every instance query uses for OpenDB, DBConnection and CloseDB. The
    ''' constructor fills it, so it is set before any query runs unless a caller later assigns
    ''' Nothing.
    ''' </summary>
    Private _DBSetting As DBsetting
    Private _MasterRow As SalesReturnMasterTable
    ''' <summary>
    ''' Backing field for the AttachmentTable property; the code here only stores and returns it.
    ''' </summary>
    Private _MasterTable As DataTable
    Private _FromConvertToInfo As SalesModuleConvertToInfo

    Public Property DBSetting() As DBsetting
        Get
            Return Me._DBSetting
        End Get
        Set(ByVal Value As DBsetting)
            Me._DBSetting = Value
        End Set
    End Property

    Public Property MasterRow() As SalesReturnMasterTable
        Get
            Return Me._MasterRow
        End Get

        Set(ByVal Value As SalesReturnMasterTable)
            Me._MasterRow = Value
        End Set
    End Property

    Public Property AttachmentTable() As DataTable
        Get
            Return Me._MasterTable
        End Get

        Set(ByVal Value As DataTable)
            Me._MasterTable = Value
        End Set
    End Property

    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return Me._FromConvertToInfo
        End Get

        Set(ByVal Value As SalesModuleConvertToInfo)
            Me._FromConvertToInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Revision link rows queued by AddMasterRev in call order and emptied by ClearMasterRev.
    ''' ArrayList accepts Nothing and duplicates, and nothing here filters either.
    ''' </summary>
    Private al2Obj As ArrayList = Nothing
    ''' <summary>
    ''' Revision detail rows queued by AddRevDetail and emptied by ClearRevDetail, kept separate
    ''' from the master links so each list can be reset on its own.
    ''' </summary>
    Private al2Detail As ArrayList = Nothing

    ''' <summary>
    ''' dbSet is ByRef, but only its reference is copied, so every field below points at one shared
    ''' connection object. Both lists are created here, so the Add and Clear methods can be called
    ''' straight after construction without a null check.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        Me.DBSetting = dbSet
        ' The pieces name the same connection under their own fields.
        mDBSetting = dbSet : dbSettingObject = dbSet : dbConnSetting = dbSet

        al2Obj = New ArrayList
        al2Detail = New ArrayList
    End Sub

    Public Sub AddMasterRev(ByVal _Row As SalesReturnRevRelTable)
        al2Obj.Add(_Row)
    End Sub

    Public Sub AddRevDetail(ByVal _Row As SalesReturnRevRelDetailTable)
        al2Detail.Add(_Row)
    End Sub

    Public Sub ClearRevDetail()
        Me.al2Detail.Clear()
    End Sub

    Public Sub ClearMasterRev()
        Me.al2Obj.Clear()
    End Sub

    ''' <summary>
    ''' Returns one row per sales return revision of the given item, with its date, return quantity,
    ''' a summed quantity for the same customer, item and location, and the revision's net amount.
    ''' Results land in a table named "Details". If the query fails, the DataSet comes back with no
    ''' table rather than an exception.
    ''' </summary>
    Public Function GetSalesReturnDetailsByItemCode(ByVal company_id As Integer, ByVal strItemCode As String) As DataSet
        Dim dtAdapter As System.Data.SqlClient.SqlDataAdapter = Nothing
        Dim dsDets As DataSet = Nothing
        Dim sqlBuild As StringBuilder = Nothing

        Try
            dtAdapter = New SqlClient.SqlDataAdapter
            dsDets = New DataSet : sqlBuild = New StringBuilder

            ' Converting through style 102 text and back to datetime drops the time part, so rows
            ' from the same day share one RefDate value and group together.
            sqlBuild.Append("Select RevItem.TxnNo, Convert(datetime, Convert(nvarchar(10), dtTD.RefDate, 102), 102) as RefDate, ")
            sqlBuild.Append("RevItem.item_code, RevItem.location_id, RevItem.UOM, ")
            ' Return Qty is this revision's own line quantity. Sold Qty comes from the SItem
            ' subquery below and falls back to 0 when that value is null.
            sqlBuild.Append("RevItem.Qty as 'Return Qty', IsNull(SItem.Qty, 0) as 'Sold Qty', ")
            ' Net amount for the whole revision TxnNo. Example: two revision rows with TotalAmount
            ' 100 and 50 and ExtraDisc 10 on both form one group, giving 150 - 10 = 140, so the
            ' discount is taken once and not per row.
            sqlBuild.Append("( Select Sum(IsNull(RR.TotalAmount,0))-IsNull(RR.ExtraDisc,0) From SalesReturnRev RR " &
                            "Where RR.TxnNo = RevItem.TxnNo Group by IsNull(RR.ExtraDisc,0) ) as 'TotalAmount' ")
            sqlBuild.Append("From SalesReturnRev RevItem ")
            sqlBuild.Append("inner join SalesReturnRevRel relItem on RevItem.TxnNo = relItem.RevTxnNo ")
            sqlBuild.Append("Inner join salesReturn mstItem on relItem.RefTxnNo = mstItem.TxnNo ")
            sqlBuild.Append("Inner Join SalesReturnDet dtlItem on mstItem.TxnNo = dtlItem.TxnNo and dtlItem.Item_Code = RevItem.Item_Code ")
            ' SItem sums sales return detail quantities per customer, item and location. It counts
            ' only returns reached through invoice, delivery and delivery link, and only those
            ' whose schedule date lies between the invoice's schedule date and now.
            sqlBuild.Append("inner join (Select inner_SR.CustCode, inner_SRD.item_code, sum(inner_SRD.Qty) as 'Qty', inner_SRD.location_id " &
                            "from salesInvoice inner_SI inner join salesInvoiceDet inner_SID on inner_SI.TxnNo = inner_SID.TxnNo ")
            sqlBuild.Append("inner join Delivery inner_D on inner_SI.RefTxnNo = inner_D.TxnNo " &
                            "Inner join DeliveryRel inner_DR on inner_D.TxnNo = inner_DR.RefTxnNo ")
            sqlBuild.Append("Inner Join SalesReturn inner_SR on inner_SR.RefTxnNo = inner_DR.TxnNo " &
                            "Inner join salesReturnDet inner_SRD on inner_SR.TxnNo = inner_SRD.TxnNo " &
                            "Where inner_SR.schedule_delivery_date between inner_SI.schedule_delivery_date and getdate() ")
            sqlBuild.Append("GROUP BY inner_SR.CustCode, inner_SRD.item_code, inner_SRD.location_id) SItem " &
                            "on mstItem.CustCode = SItem.CustCode and RevItem.item_code = SItem.item_code and RevItem.location_id = Sitem.location_id ")
            ' Only transaction_d rows of document type 'SRR' supply the reference date, so a
            ' revision without such a row is left out entirely.
            sqlBuild.Append("Inner join transaction_d dtTD on dtTD.TxnNo = RevItem.TxnNo and dtTD.DocType = 'SRR' ")
            ' company_id is an Integer, so concatenating it can only add digits to the text. It
            ' filters on the original return's detail rows, not on the revision.
            sqlBuild.Append("Where dtlItem.company_id = " & company_id & " ")
            ' The item code goes in as a parameter. Grouping on every output column collapses
            ' duplicate rows produced when the joins match several detail or delivery rows.
            sqlBuild.Append("and RevItem.item_code = @ItemCode " &
                            "Group by dtTD.RefDate, RevItem.TxnNo, RevItem.item_code, RevItem.location_id, RevItem.UOM, RevItem.Qty, SItem.Qty ")

            DBSetting.OpenDB()

            dtAdapter.SelectCommand = New SqlClient.SqlCommand
            dtAdapter.SelectCommand.Connection = DBSetting.DBConnection
            dtAdapter.SelectCommand.CommandText = sqlBuild.ToString
            ' A Nothing item code is sent as an empty string, so the query runs and simply matches
            ' items whose code is empty.
            dtAdapter.SelectCommand.Parameters.AddWithValue("@ItemCode", If(strItemCode, String.Empty))

            ' Fill opens nothing itself here because OpenDB already ran; the table name "Details"
            ' is what callers look up.
            dtAdapter.Fill(dsDets, "Details")

            dtAdapter.Dispose()
            DBSetting.CloseDB()
            sqlBuild = Nothing

        Catch ex As Exception
            ' On failure the adapter is still disposed and the connection closed, and the error is
            ' dropped, so dsDets is returned empty.
            dtAdapter.Dispose()
            DBSetting.CloseDB()
            sqlBuild = Nothing
        End Try


        Return dsDets
    End Function

    ''' <summary>
    ''' Shared check for whether a return may be refunded. For a sales order source it requires at
    ''' least one invoice with status D or C on a delivery of that order; any other fromtype always
    ''' answers True. With OpenConnection left False, dbset must already be open, because this
    ''' method then neither opens nor closes it.
    ''' </summary>
    Public Overloads Shared Function IsSalesReturnCanRefund(ByVal dbset As DBsetting, ByVal SO As String, ByVal fromtype As String, ByVal company_id As Integer, Optional ByVal OpenConnection As Boolean = False) As Boolean
        Dim bIsCanRefund As Boolean = False

        Try
            If OpenConnection = True Then dbset.OpenDB()

            Using selectComd As New SqlClient.SqlCommand
                ' The timeout is in seconds, so this allows up to one hour before the count fails.
                selectComd.CommandTimeout = 3600
                selectComd.Connection = dbset.DBConnection

                ' The comparison is on exact text, so any other source string skips the database
                ' and goes straight to True.
                If fromtype = "SalesOrder" Then
                    selectComd.CommandText = "Select Count(*) from SalesInvoice Where Status in ('D', 'C')  and RefTxnNo in (Select TxnNo from Delivery Where SO_No = " & FormatSQLString(SO) & ") " & "and company_id = " & company_id & ""

                    ' GetInteger turns the scalar count into an Integer. For example, one invoice
                    ' with status 'D' gives 1 > 0 and therefore True, while no matching invoices
                    ' gives False.
                    If GetInteger(selectComd.ExecuteScalar) > 0 Then
                        bIsCanRefund = True
                    Else
                        bIsCanRefund = False
                    End If
                Else
                    bIsCanRefund = True
                End If
            End Using
        Catch ex As Exception
            ' The error is shown to the user and the method then returns whatever bIsCanRefund
            ' held, which is False if the query did not finish.
            MsgBox(ex.Message)
        Finally
            ' The connection is closed only when this method opened it, so a caller-owned
            ' connection stays open for further commands.
            If OpenConnection = True Then dbset.CloseDB()
        End Try
        Return bIsCanRefund
    End Function

    ''' <summary>
    ''' Shared check whether any original return remains unattached to the given revision. It counts
    ''' returns that are active, have Revision '0' and no PrevTxnNo, and are not already linked
    ''' through an active SalesReturnRevRel row to RevTxnNo. The count spans all companies and
    ''' customers, because no such filter is applied.
    ''' </summary>
    Public Overloads Shared Function IsSalesReturnStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim bIsStillOpen As Boolean = False

        Try
            dbset.OpenDB()

            Dim selectCmd As New SqlClient.SqlCommand
            selectCmd.Connection = dbset.DBConnection
            ' RevTxnNo is an Integer, so concatenation only inserts digits. The NOT IN subquery
            ' lists returns already tied to this revision, and only active link rows exclude a
            ' return.
            selectCmd.CommandText = "Select count(*) from SalesReturn " &
                                    "where active_flag = 'Y' and Revision = '0' and PrevTxnNo is null and TxnNo not in (Select RR1.TxnNo from SalesReturn RR1 " &
                                    "Inner join SalesReturnRevRel SRRR on RR1.TxnNo = SRRR.RefTxnNo " &
                                    "inner join SalesReturnRev SRR on SRR.TxnNo = SRRR.RevTxnNo " &
                                    "Where SRRR.active_flag = 'Y' and SRR.TxnNo = " & RevTxnNo & ") "

            ' Zero matches means every candidate is already linked, so the answer is False. For
            ' example, three candidates with one already linked leave 2, giving True.
            If GetInteger(selectCmd.ExecuteScalar) = 0 Then
                bIsStillOpen = False
            Else
                bIsStillOpen = True
            End If
        Catch ex As Exception

        Finally
            ' The connection is always opened and closed here, and an exception leaves the result
            ' at False.
            dbset.CloseDB()
        End Try

        Return bIsStillOpen
    End Function


    ''' <summary>
    ''' Search query for the sales return list, returned in table "tblSalesReturn". Each non-blank
    ''' criterion adds one AND filter, and the result also carries creation, last change,
    ''' confirmation and cancellation details.
    ''' </summary>
    Public Function GetSalesReturnDetail(ByVal company_id As Integer, ByVal SearchSalesReturnCriteria As SearchSalesReturnCriteria) As DataSet
        Dim dsSalesReturn As DataSet = Nothing
        Dim daSalesReturn As SqlClient.SqlDataAdapter = Nothing
        Dim sbSalesReturnSQLString As StringBuilder = Nothing
        Dim strSQLString As String

        Try
            daSalesReturn = New SqlClient.SqlDataAdapter
            dsSalesReturn = New DataSet
            sbSalesReturnSQLString = New StringBuilder

            ' Filter text collects here and is appended after the fixed WHERE clause, which is why
            ' every piece starts with " and".
            strSQLString = String.Empty

            ' Each criterion calls Trim, so a Nothing value throws. The Catch then returns the
            ' DataSet created above with no table in it.
            If SearchSalesReturnCriteria.strSoNo.Trim <> String.Empty Then
                ' LIKE is used without adding wildcards, so a value without % or _ behaves as an
                ' exact match; callers supply any pattern characters themselves.
                strSQLString &= " and (SalesReturn.RefNo like " & FormatSQLString(SearchSalesReturnCriteria.strSoNo) & ") "
            End If

            If SearchSalesReturnCriteria.strCustomer.Trim <> String.Empty Then
                strSQLString &= " and (aad.companyname  like " & FormatSQLString(SearchSalesReturnCriteria.strCustomer) & ") "
            End If

            If SearchSalesReturnCriteria.strSOReturnNo.Trim <> String.Empty Then
                strSQLString &= " and (SalesReturn.RevTxnNo like " & FormatSQLString(SearchSalesReturnCriteria.strSOReturnNo) & ") "
            End If

            If SearchSalesReturnCriteria.strStatus.Trim <> String.Empty Then
                strSQLString &= " and (view_sys_SODStatus_sa.description like " & FormatSQLString(SearchSalesReturnCriteria.strStatus) & ") "
            End If

            ' CustomerName filters the same companyname column as strCustomer, so when both are
            ' set, a row must match both patterns.
            If SearchSalesReturnCriteria.CustomerName.Trim <> String.Empty Then
                strSQLString &= " and (aad.companyname like " & FormatSQLString(SearchSalesReturnCriteria.CustomerName) & ") "
            End If

            If SearchSalesReturnCriteria.CreatorUser.Trim <> String.Empty Then
                strSQLString &= " and (SalesReturn.creator_id like " & FormatSQLString(SearchSalesReturnCriteria.CreatorUser) & ") "
            End If

            If SearchSalesReturnCriteria.ModUser.Trim <> String.Empty Then
                strSQLString &= " and (SalesReturn.mod_user like " & FormatSQLString(SearchSalesReturnCriteria.ModUser) & ") "
            End If

            If SearchSalesReturnCriteria.SalesPerson.Trim <> String.Empty Then
                ' Matches either the name alone or the id written directly before the name. For
                ' example, SpId 12 with name Ann is tested as "12Ann".
                strSQLString &= " and (tsp.sales like " & FormatSQLString(SearchSalesReturnCriteria.SalesPerson) & " OR Convert(NVarChar(30), tsp.SpId)+tsp.sales like " & FormatSQLString(SearchSalesReturnCriteria.SalesPerson) & ") "
            End If

            ' Both dates must be real and differ from 1/1/1900; if either is missing or equals
            ' that value, no date filter is added at all.
            If IsDate(SearchSalesReturnCriteria.TxnDateFrom) AndAlso _
                IsDate(SearchSalesReturnCriteria.TxnDateTo) AndAlso _
                SearchSalesReturnCriteria.TxnDateFrom <> CDate("1/1/1900") AndAlso SearchSalesReturnCriteria.TxnDateTo <> CDate("1/1/1900") Then
                ' Both sides are compared as yyyyMMdd text, so the time of day is ignored and both
                ' end days are included.
                strSQLString &= " AND CONVERT(nvarchar(8),view_transaction.DocDate, 112) BETWEEN '" _
                     & Format(SearchSalesReturnCriteria.TxnDateFrom, "yyyyMMdd") _
                     & "' AND '" & Format(SearchSalesReturnCriteria.TxnDateTo, "yyyyMMdd") & "'"
            End If


            ' DISTINCT removes rows repeated by the joins below when they match more than once
            ' with identical values.
            sbSalesReturnSQLString.Append("SELECT Distinct SalesReturn.TxnNo, SalesReturn.RevTxnNo, SalesReturn.[RefNo] AS SONo, SalesReturn.DocNo As DocNo, " &
                                          "SalesReturn.CustCode As CustCode, aad.CompanyName As Customer, view_sys_SODStatus.description AS Status, " &
                                          "convert(nvarchar,view_transaction.DocDate,106) AS DocDate, SalesReturn.revision, SalesReturn.creator_id As Createuser, " &
                                          "SalesReturn.mod_user As ModUser, tsp.sales AS SalesPerson " &
                                          ", view_transaction.DocDate as TxnDate " &
                                          ", SalesReturn.RevTermDays " &
                                          ", rt.CreatorUser " &
                                          ", rt.DTMCreation " &
                                          ", rt1.ModUser " &
                                          ", rt1.DTMMod " &
                                          ", rt2.dtmConfirmation " &
                                          ", rt2.ConfirmedBy " &
                                          ", rt2.SO_Status " &
                                          ", rt3.CancelDateTime " &
                                          ", rt3.CancelUser ")
            ' The customer join requires a matching client in the same company, so returns without
            ' one are left out. Status, sales order and sales person are left joins and may give
            ' nulls.
            sbSalesReturnSQLString.Append("FROM view_transaction " &
                                          "INNER JOIN SalesReturn ON view_transaction.TxnNo = SalesReturn.TxnNo AND view_transaction.doctype = 'SR' " &
                                          "INNER JOIN aad_client aad ON SalesReturn.CustCode = aad.CompanyCode " &
                                          "and SalesReturn.company_id = aad.company_id " &
                                          "LEFT JOIN aad_client_info aadc ON SalesReturn.Custcode = aadc.CompanyCode " &
                                          "LEFT JOIN view_sys_SODStatus_sa ON SalesReturn.Status = view_sys_SODStatus_sa.status_code " &
                                          "Left Join view_sys_SODStatus ON SalesReturn.Status = view_sys_SODStatus.status_code " &
                                          "LEFT JOIN SalesOrder T1 ON SalesReturn.RefTxnNo = CAST(T1.TxnNo AS varchar) " &
                                          "LEFT JOIN tblSalesPerson tsp ON SalesReturn.SpId = tsp.SpId ")
            ' rt is an inner join, so a return with no 'SR' row in sa_transaction is excluded. rt1
            ' picks the row carrying the latest DTMMod per TxnNo and company to report the last
            ' modifier.
            sbSalesReturnSQLString.Append("inner join " &
                                          "(Select SalesReturn.TxnNo As TxnNo, sa_transaction.CreatorUser As CreatorUser, sa_transaction.DTMCreation As DTMCreation " &
                                          "from view_transaction INNER JOIN SalesReturn ON view_transaction.TxnNo = SalesReturn.TxnNo AND view_transaction.doctype = 'SR' " &
                                          "inner join sa_transaction on SalesReturn.TxnNo = sa_transaction.TxnNo and sa_transaction.DocType = 'SR' " &
                                          "and SalesReturn.company_id = sa_transaction.company_id " &
                                          ") rt ON SalesReturn.TxnNo = rt.TxnNo " &
                                          "left join " &
                                          "(Select SalesReturn.TxnNo As TxnNo, sa_transaction.ModUser As ModUser, sa_transaction.DTMMod As DTMMod " &
                                          "from view_transaction INNER JOIN SalesReturn ON view_transaction.TxnNo = SalesReturn.TxnNo AND view_transaction.doctype = 'SR' " &
                                          "Left join (Select sa_transaction.ModUser As ModUser, sa_transaction.DtmMod As DTMMod, sa_transaction.TxnNo As TxnNo, sa_transaction.company_id from sa_transaction " &
                                          "Where DocType = 'SR' " &
                                          "and DTMMod = (Select Max(latest.DTMMod) from sa_transaction latest Where latest.DocType = 'SR' and latest.TxnNo = sa_transaction.TxnNo and latest.company_id = sa_transaction.company_id) " &
                                          "GROUP BY CreatorUser,ModUser,TxnNo,DTMMod,company_id " &
                                          ") sa_transaction on SalesReturn.TxnNo = sa_transaction.TxnNo " &
                                          "and SalesReturn.company_id = sa_transaction.company_id " &
                                          ") rt1 ON SalesReturn.TxnNo = rt1.TxnNo ")
            ' rt2 fills confirmation fields only for returns with status 'C', and rt3 fills
            ' cancellation fields only for status 'X'. Other returns get nulls in these columns.
            sbSalesReturnSQLString.Append("left join " &
                                          "( " &
                                          "Select SalesReturn.TxnNo As TxnNo, view_sys_SODStatus.description As SO_Status, sa_transaction.DtmMod As dtmConfirmation, sa_transaction.ModUser as ConfirmedBy " &
                                          "from SalesReturn " &
                                          "inner join sa_transaction on SalesReturn.TxnNo = sa_transaction.TxnNo " &
                                          "Inner join view_sys_SODStatus on SalesReturn.Status = view_sys_SODStatus.status_code " &
                                          "Where sa_transaction.DocType = 'SR' " &
                                          "and SalesReturn.Status = 'C') rt2 on SalesReturn.TxnNo = rt2.TxnNo " &
                                          "left join " &
                                          "(Select SalesReturn.TxnNo As TxnNo, sa_transaction.DTMMod As CancelDateTime, sa_transaction.ModUser As CancelUser " &
                                          "from SalesReturn inner join sa_transaction on SalesReturn.TxnNo = sa_transaction.TxnNo " &
                                          "Inner join view_sys_SODStatus on SalesReturn.Status = view_sys_SODStatus.status_code " &
                                          "Where sa_transaction.DocType = 'SR' and SalesReturn.Status = 'X') rt3 on SalesReturn.TxnNo = rt3.TxnNo ")
            ' Filtering on view_sys_SODStatus_sa.status_type keeps only returns whose status has
            ' an 'SR' entry there, even though that view is left joined.
            sbSalesReturnSQLString.Append("Where view_sys_SODStatus_sa.status_type = 'SR' And SalesReturn.company_id = " & company_id & "")

            ' The criteria string is either empty or starts with " and", so appending it directly
            ' continues the WHERE clause.
            If strSQLString.Trim <> String.Empty Then
                sbSalesReturnSQLString.Append(strSQLString)
            End If


            DBSetting.OpenDB()

            daSalesReturn.SelectCommand = New SqlClient.SqlCommand
            daSalesReturn.SelectCommand.Connection = DBSetting.DBConnection
            daSalesReturn.SelectCommand.CommandText = sbSalesReturnSQLString.ToString

            daSalesReturn.Fill(dsSalesReturn, "tblSalesReturn")

            daSalesReturn.Dispose()
            DBSetting.CloseDB()
            sbSalesReturnSQLString = Nothing
        Catch ex As Exception
            ' Errors are dropped after cleanup; the caller gets the DataSet, which is empty if
            ' Fill never completed.
            daSalesReturn.Dispose()
            DBSetting.CloseDB()
            sbSalesReturnSQLString = Nothing
        End Try

        Return dsSalesReturn
    End Function

    ''' <summary>
    ''' Shared list of every sales return for a company, with customer name, status text and the
    ''' linked order's PO number, returned in table "SOReturnList".
    ''' </summary>
    Public Shared Function Lookup_SOReturn_List(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim daAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim dsDets As DataSet = Nothing
        Dim sqlBuild As StringBuilder = Nothing

        Try
            daAdapter = New SqlClient.SqlDataAdapter
            dsDets = New DataSet : sqlBuild = New StringBuilder

            sqlBuild.Append("Select SR.TxnNo, SR.RefNo, SR.DocNo, SO.Ponumber, SR.CustCode, ASC1.companyname, sc.description, SR.revision, SR.mod_user ")
            sqlBuild.Append("from SalesReturn SR " &
                            "inner join aad_client ASC1 on SR.CustCode = ASC1.CompanyCode and SR.company_id = ASC1.company_id ")
            ' The order join casts SalesOrder.TxnNo to varchar because SalesReturn.RefTxnNo is
            ' compared as text. A return without a matching order still appears, with a null
            ' Ponumber.
            sqlBuild.Append("Left join view_sys_SODStatus_sa sc on sr.Status = sc.status_code " &
                            "left join SalesOrder SO on cast(SO.txnno as varchar) = SR.RefTxnNo and SR.company_id = SO.company_id ")
            ' Newest documents come first by sorting DocNo descending.
            sqlBuild.Append("Where SR.company_id = " & company_id & " Order by SR.DocNo Desc")

            dbset.OpenDB()

            daAdapter.SelectCommand = New SqlClient.SqlCommand
            daAdapter.SelectCommand.Connection = dbset.DBConnection
            daAdapter.SelectCommand.CommandText = sqlBuild.ToString

            daAdapter.Fill(dsDets, "SOReturnList")

            daAdapter.Dispose()
            dbset.CloseDB()
            sqlBuild = Nothing

        Catch ex As Exception
            ' On failure the adapter is disposed and the connection closed. The error is not
            ' raised, so the DataSet returned has no "SOReturnList" table.
            daAdapter.Dispose()
            dbset.CloseDB()
            sqlBuild = Nothing
        End Try


        Return dsDets
    End Function
End Class

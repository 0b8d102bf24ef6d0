' Reads sales invoice data from SQL Server and holds one invoice's header row, attachment table,
' conversion info and revision history rows. Each query method opens the connection held by a
' DBsetting, runs one command and closes it again, on the error path too. The item lookup by
' customer falls back to a lookup with no customer filter when it finds no rows. The delivery
' order search adds one WHERE clause for each criterion that is given. Shared helpers read pay
' amounts and status from tb_SIV2SI through a DBsetting that the caller passes in.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Text

Partial Public Class clsNewSalesInvoice

    ''' <summary>
    ''' Connection holder for the instance query methods. Each of them calls OpenDB before its query
    ''' and CloseDB after it, so it does not expect the connection to stay open between calls.
    ''' </summary>
    Private m_DBSetting As DBsetting

    Private m_MasterRow As SalesInvoiceMasterTable

    Private m_AttachmentTable As DataTable

    Private m_FromConvertToInfo As SalesModuleConvertToInfo


    ''' <summary>
    ''' Untyped lists that hold revision rows. The constructor creates both, so the Add and Clear
    ''' methods never see Nothing. Element types are limited only by the parameters of AddMasterRev
    ''' and AddRevDetail.
    ''' </summary>
    Private m_MasterRevList As Collections.ArrayList = Nothing
    Private m_RevDetailList As Collections.ArrayList = Nothing

    Public Property DBSetting() As DBsetting
        Get
            Return m_DBSetting
        End Get
        Set(ByVal value As DBsetting)
            m_DBSetting = value
        End Set
    End Property

    Public Property MasterRow() As SalesInvoiceMasterTable
        Get
            Return m_MasterRow
        End Get
        Set(ByVal value As SalesInvoiceMasterTable)
            m_MasterRow = value
        End Set
    End Property

    Public Property AttachmentTable() As DataTable
        Get
            Return m_AttachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_AttachmentTable = value
        End Set
    End Property

    Public Property FromConvertToInfo() As SalesModuleConvertToInfo
        Get
            Return m_FromConvertToInfo
        End Get
        Set(ByVal value As SalesModuleConvertToInfo)
            m_FromConvertToInfo = value
        End Set
    End Property

    ''' <summary>
    ''' The DBsetting is taken ByRef but is only stored, never reassigned. The same object ends up
    ''' in m_DBSetting and in the three fields set on the next line.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        MyBase.New()
        Me.m_DBSetting = dbSet
        ' The pieces name the same connection under their own fields.
        objDBsetting = dbSet : DB = dbSet : CS = dbSet
        ' Both lists are created here, so a new instance starts with empty revision history rather
        ' than Nothing.
        Me.m_MasterRevList = New Collections.ArrayList
        Me.m_RevDetailList = New Collections.ArrayList
    End Sub

    ''' <summary>
    ''' Add Master Revision History
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As SalesInvoiceRevRelTable)
        Me.m_MasterRevList.Add(_Row)
    End Sub

    ''' <summary>
    ''' Add Detail Revision History
    ''' </summary>
    Public Sub AddRevDetail(ByVal _Row As SalesInvoiceRevRelDetailTable)
        Me.m_RevDetailList.Add(_Row)
    End Sub

    ''' <summary>
    ''' Clear Revision History
    ''' </summary>
    Public Sub ClearRevDetail()
        Me.m_RevDetailList.Clear()
    End Sub

    ''' <summary>
    ''' Empties only the master revision list. The detail list is cleared separately through
    ''' ClearRevDetail.
    ''' </summary>
    Public Sub ClearMasterRev()
        Me.m_MasterRevList.Clear()
    End Sub

    ''' <summary>
    ''' Retrieve Paid Amount Of this invoice
    ''' </summary>
    Public Function GetPaidAmount(ByRef dbset As DBsetting, ByVal _TxnInfo As GetTxnCriteria) As Double
        Dim dbCmd As New SqlCommand
        Dim result As Object
        result = Nothing
        ' The function starts at 0. A DBNull value leaves it at 0. No matching row makes
        ' ExecuteScalar return Nothing, which converts to 0 under Option Strict Off.
        GetPaidAmount = 0
        Try
            dbset.OpenDB()
            dbCmd.Connection = dbset.DBConnection
            ' The revision number is joined into the SQL text. If several rows match,
            ' ExecuteScalar returns len_PayAmt from the first one.
            dbCmd.CommandText = "SELECT len_PayAmt From tb_SIV2SI WHERE fld_RevTxnNo = " & _TxnInfo.intRevTxnNo & ""
            result = dbCmd.ExecuteScalar()
            If Not (Convert.IsDBNull(result)) Then
                GetPaidAmount = result
            End If
        Catch ex As SqlClient.SqlException
            ' Only a SqlException is caught here: it shows a message box and returns 0. Any other
            ' exception goes to the caller after Finally closes the connection.
            MsgBox(ex.Message)
            Exit Function
        Finally
            dbset.CloseDB()
        End Try
    End Function
    ''' <summary>
    ''' Returns rows in table "item" for one item code, limited to a company and to bin transactions
    ''' whose source code is the customer, newest invoice first. An empty result is replaced by
    ''' GetSalesInvoiceDetailsByItemCode, which has no customer filter.
    ''' </summary>
    Public Function GetSalesInvoiceDetailsByItemCodeByCustomer(ByVal company_id As Integer, ByVal strItemCode As String, ByVal CustomerCode As String, Optional ByVal UOM As String = Nothing) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder
            sb.Append("SELECT '" & Common.C_LANG_ENG & "' as itemLanguage, ")
            sb.Append("t2.fld_BaseDocKey as srcKey,t2.fld_SKCode as itemcode, t3.fld_BalQty as qty,t3.fld_UOM as qtyUM, t1.fld_CurRate rate, '2' as rateType, ")
            sb.Append("'2' as taxRateType, ")
            ' With a UOM, taxRate is filled only when fld_TaxType contains the UOM text as passed,
            ' and is NULL otherwise. Without a UOM it is fld_TaxType unchanged.
            If UOM IsNot Nothing Then
                sb.Append(" (case WHEN t3.fld_TaxType like '%' + @UOM + '%' THEN t3.fld_TaxType ELSE NULL END) taxRate, t4.fld_UOM as rateUM ")
            Else
                sb.Append(" t3.fld_TaxType taxRate, t4.fld_UOM as rateUM ")
            End If

            sb.Append("FROM dbo.tb_SalesInvoiceMaster t1 LEFT JOIN dbo.tb_DOItem t2 ON  ")
            sb.Append("t1.fld_BaseDocKey = t2.fld_BaseDocKey ")
            sb.Append(" LEFT JOIN dbo.tb_FinishedGoods t3 ON ")
            ' The company filter sits in the join condition for t3 and t4 as well as in the WHERE
            ' clause.
            sb.Append("t2.fld_SKCode = t3.fld_Code AND t3.fld_CompanyID = " & company_id & "")

            If UOM IsNot Nothing Then
                ' With a UOM, the join keeps only finished goods whose fld_BUOM equals @BUOM.
                sb.Append(" AND t3.fld_BUOM = @BUOM ")
            Else
                sb.Append("")
            End If
            sb.Append(" LEFT JOIN dbo.tb_BinTransactionMaster t4 ON  ")
            sb.Append("t3.fld_Code = t4.fld_SKCode ")
            ' t4 is matched on the customer code bound to @SourceCode, together with fixed
            ' fld_SourceType and fld_TranSubType values.
            sb.Append("AND  t4.fld_CompanyID = " & company_id & " AND t4.fld_SourceCode = @SourceCode AND t4.fld_SourceType = 2 AND t4.fld_TranSubType = 4 ")
            ' The WHERE test on t3.fld_Code drops every row where the LEFT JOINs to t2 and t3
            ' found no match, so these two joins act as inner joins. A t4 that does not match
            ' still leaves rateUM NULL.
            sb.Append(" WHERE t1.fld_CompanyID = " & company_id & " AND t3.fld_Code = @ItemCode ")
            sb.Append("ORDER BY t1.fld_CreatedDate DESC ")
            m_DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            If UOM IsNot Nothing Then
                da.SelectCommand.Parameters.AddWithValue("@UOM", UOM)
                ' @UOM is bound to the raw value, which the LIKE test uses. @BUOM is
                ' DecryptData(UOM), upper-cased and trimmed after decryption.
                da.SelectCommand.Parameters.AddWithValue("@BUOM", DecryptData(UOM).ToUpper.Trim)
            End If
            ' The customer code goes through DecryptData and is then upper-cased and trimmed
            ' before it is compared with fld_SourceCode.
            da.SelectCommand.Parameters.AddWithValue("@SourceCode", DecryptData(CustomerCode).ToUpper.Trim)
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", strItemCode)
            da.Fill(ds, "item")
            da.Dispose()
            m_DBSetting.CloseDB()
            sb = Nothing
            ' Fallback: when the customer query returns zero rows, the result comes from the wider
            ' lookup instead. That method swallows its own errors, so the fallback can come back
            ' as a DataSet with no "item" table.
            If ds.Tables.Contains("item") Then
                If ds.Tables("item").Rows.Count = 0 Then
                    ds = New DataSet
                    If UOM IsNot Nothing Then
                        ds = GetSalesInvoiceDetailsByItemCode(company_id, strItemCode, UOM)
                    Else
                        ds = GetSalesInvoiceDetailsByItemCode(company_id, strItemCode, Nothing)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Cleanup before the error is re-thrown to the caller. da is created on the first line
            ' of the Try, so it is set unless that constructor itself fails.
            da.Dispose()
            m_DBSetting.CloseDB()
            sb = Nothing
            Throw
        End Try
        Return ds
    End Function
    ''' <summary>
    ''' Same item query as the customer version, but with no company or customer filter on the
    ''' joins, rate taken from t3.fld_CurPrice and no ORDER BY.
    ''' </summary>
    Public Function GetSalesInvoiceDetailsByItemCode(ByVal company_id As Integer, ByVal strItemCode As String, Optional ByVal UOM As String = Nothing) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Dim ds As DataSet = Nothing

        Dim sb As StringBuilder = Nothing

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder
            sb.Append("SELECT '" & Common.C_LANG_ENG & "' as itemLanguage, t2.fld_BaseDocKey as srcKey,t2.fld_SKCode as itemcode, t3.fld_BalQty as qty,t3.fld_UOM as qtyUM, ")
            sb.Append("t3.fld_CurPrice rate, '2' as rateType, ")
            sb.Append("'2' as taxRateType, ")
            If UOM IsNot Nothing Then
                sb.Append(" (case WHEN t3.fld_TaxType like '%' + @UOM + '%' THEN t3.fld_TaxType ELSE NULL END) taxRate, t4.fld_UOM as rateUM ")
            Else
                sb.Append(" t3.fld_TaxType taxRate, t4.fld_UOM as rateUM ")
            End If
            sb.Append("FROM dbo.tb_SalesInvoiceMaster t1 LEFT JOIN dbo.tb_DOItem t2 ON  ")
            sb.Append("t1.fld_BaseDocKey = t2.fld_BaseDocKey ")
            sb.Append(" LEFT JOIN dbo.tb_FinishedGoods t3 ON ")
            sb.Append("t2.fld_SKCode = t3.fld_Code ")
            If UOM IsNot Nothing Then
                sb.Append(" AND t3.fld_BUOM = @BUOM ")
            Else
                sb.Append(" ")
            End If
            sb.Append(" LEFT JOIN dbo.tb_BinTransactionMaster t4 ON  ")
            sb.Append("t3.fld_Code = t4.fld_SKCode ")
            sb.Append("AND t4.fld_SourceType = 2 AND t4.fld_TranSubType = 4 ")
            sb.Append(" WHERE t1.fld_CompanyID = " & company_id & " AND t3.fld_Code = @ItemCode ")

            m_DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            If UOM IsNot Nothing Then
                da.SelectCommand.Parameters.AddWithValue("@UOM", UOM)
                ' Here the UOM is upper-cased and trimmed before DecryptData, the reverse of the
                ' order in the customer version.
                da.SelectCommand.Parameters.AddWithValue("@BUOM", DecryptData(UOM.ToUpper.Trim))
            End If
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", strItemCode)
            da.Fill(ds, "item")
            da.Dispose()
            m_DBSetting.CloseDB()
            sb = Nothing
        Catch ex As Exception
            da.Dispose()
            m_DBSetting.CloseDB()
            sb = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Searches invoice items joined to delivery order items for one company and returns them in
    ''' table "dtDeliveryOrder". Optional criteria come from SearchSalesInvoiceCriteria.
    ''' </summary>
    Public Function GetSalesInvoiceDetailByDeliveryOrder(ByVal company_id As Integer, ByVal SearchSalesInvoiceCriteria As SearchSalesInvoiceCriteria) As DataSet
        Dim da As SqlClient.SqlDataAdapter = Nothing

        Dim ds As DataSet = Nothing

        Dim sb As StringBuilder = Nothing

        Dim strSearchCriteria As String

        ' Collects a parameter for each criterion that is added, so the SQL text and its bound
        ' parameters always match.
        Dim sqlParams As New List(Of SqlParameter)

        Try
            da = New SqlClient.SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder
            strSearchCriteria = String.Empty

            ' Each criterion is added only when its trimmed value is non-empty. The test runs on
            ' the value as passed, and only the bound parameter is decrypted. A field that is
            ' Nothing throws in Trim, and the catch then passes the error to the caller.
            If Not SearchSalesInvoiceCriteria.strCustomer.Trim = String.Empty Then
                ' Each fragment starts with AND, because it is appended after the WHERE clause on
                ' fld_CompanyID.
                strSearchCriteria = strSearchCriteria & "AND srcTable.fld_PODONo LIKE '%' + @Customer + '%' "
                sqlParams.Add(New SqlParameter("@Customer", DecryptData(SearchSalesInvoiceCriteria.strCustomer)))
            End If
            If Not SearchSalesInvoiceCriteria.strDoNO.Trim = String.Empty Then
                strSearchCriteria = strSearchCriteria & "AND srcTable.fld_DOTxnNo LIKE '%' + @DoNo + '%' "
                sqlParams.Add(New SqlParameter("@DoNo", DecryptData(SearchSalesInvoiceCriteria.strDoNO)))
            End If
            If Not SearchSalesInvoiceCriteria.strStatus.Trim = String.Empty Then
                ' Status is matched with LIKE but with no wildcards added, so it matches only what
                ' the decrypted value itself allows as a pattern.
                strSearchCriteria = strSearchCriteria & "AND srcTable.fld_Status LIKE @Status "
                sqlParams.Add(New SqlParameter("@Status", DecryptData(SearchSalesInvoiceCriteria.strStatus)))
            End If

            If Not SearchSalesInvoiceCriteria.CustomerName.Trim = String.Empty Then
                strSearchCriteria = strSearchCriteria & "AND srcTable.fld_CompanyName LIKE '%' + @CustomerName + '%' "
                sqlParams.Add(New SqlParameter("@CustomerName", DecryptData(SearchSalesInvoiceCriteria.CustomerName)))
            End If
            If Not SearchSalesInvoiceCriteria.CreatorUser.Trim = String.Empty Then
                strSearchCriteria = strSearchCriteria & "AND srcTable.fld_CreatedUserID LIKE '%' + @CreatorUser + '%' "
                sqlParams.Add(New SqlParameter("@CreatorUser", DecryptData(SearchSalesInvoiceCriteria.CreatorUser)))
            End If
            If Not SearchSalesInvoiceCriteria.ModUser.Trim = String.Empty Then
                strSearchCriteria = strSearchCriteria & "AND srcTable.fld_ModifiedUserID LIKE '%' + @ModUser + '%' "
                sqlParams.Add(New SqlParameter("@ModUser", DecryptData(SearchSalesInvoiceCriteria.ModUser)))
            End If

            If Not SearchSalesInvoiceCriteria.SalesPerson.Trim = String.Empty Then
                strSearchCriteria = strSearchCriteria & "AND srcTable.fld_SalesPerson LIKE '%' + @SalesPerson + '%' "
                sqlParams.Add(New SqlParameter("@SalesPerson", DecryptData(SearchSalesInvoiceCriteria.SalesPerson)))
            End If

            If IsDate(SearchSalesInvoiceCriteria.TxnDateFrom) AndAlso IsDate(SearchSalesInvoiceCriteria.TxnDateTo) Then
                ' CDate("00:00:00") equals the default Date value. A range is applied only when
                ' both ends are set to something other than that default.
                If SearchSalesInvoiceCriteria.TxnDateFrom <> CDate("00:00:00") AndAlso SearchSalesInvoiceCriteria.TxnDateTo <> CDate("00:00:00") Then
                    ' The range covers whole days: from 00:00:00 on the From date to 23:59:59 on
                    ' the To date, formatted with C_DATE_FORMAT_SHORT. The dates are written into
                    ' the SQL text, not bound as parameters.
                    strSearchCriteria = strSearchCriteria & "AND fld_DODate BETWEEN '" & Format(SearchSalesInvoiceCriteria.TxnDateFrom, C_DATE_FORMAT_SHORT) & " 00:00:00' AND '" & Format(SearchSalesInvoiceCriteria.TxnDateTo, C_DATE_FORMAT_SHORT) & " 23:59:59' "
                End If
            End If


            sb.Append("SELECT '" & Common.C_LANG_ENG & "' as itemLanguage, t2.fld_BaseDocKey as srcKey,t2.fld_SKCode as itemcode, t2.fld_BalQty as qty,t2.fld_UOM as qtyUM, ")
            sb.Append("t1.fld_CurRate rate, '2' as rateType, ")
            ' Unlike the item lookups, qty and qtyUM come from the delivery order item, taxRate
            ' comes from t3.fld_Value, and there is no bin transaction join.
            sb.Append("'2' as taxRateType,t3.fld_Value taxRate, t3.fld_UOM as rateUM ")
            sb.Append("FROM dbo.tb_SalesInvoiceMaster t1 LEFT JOIN dbo.tb_DOItem t2 ON  ")
            sb.Append("t1.fld_BaseDocKey = t2.fld_BaseDocKey ")
            sb.Append("LEFT JOIN dbo.tb_FinishedGoods t3 ")
            sb.Append("ON t2.fld_SKCode = t3.fld_Code ")
            sb.Append("WHERE t1.fld_CompanyID = " & company_id & " ")

            If strSearchCriteria.Trim <> String.Empty Then
                sb.Append(strSearchCriteria)
            End If

            m_DBSetting.OpenDB()
            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = m_DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' With no criteria the list is empty, and AddRange adds nothing.
            da.SelectCommand.Parameters.AddRange(sqlParams.ToArray)
            da.Fill(ds, "dtDeliveryOrder")
            da.Dispose()
            m_DBSetting.CloseDB()

            sb = Nothing
        Catch ex As Exception
            da.Dispose()
            m_DBSetting.CloseDB()
            sb = Nothing
            Throw
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Returns True when at least one tb_SIV2SI row for the revision number has fld_Status '4'. An
    ''' error is swallowed and leaves the result False.
    ''' </summary>
    Shared Function IsSalesInvoiceStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        IsSalesInvoiceStillOpen = False
        Dim dbCmd As SqlCommand
        Try
            dbset.OpenDB()
            dbCmd = New SqlCommand
            dbCmd.Connection = dbset.DBConnection
            dbCmd.CommandText = "SELECT count(*) FROM dbo.tb_SIV2SI WHERE fld_RevTxnNo ='" & RevTxnNo & "' and fld_Status = '4' "

            ' Common.GetInteger converts the count returned by ExecuteScalar. A count of 0 gives
            ' False, and any other count gives True.
            If Common.GetInteger(dbCmd.ExecuteScalar()) = 0 Then
                IsSalesInvoiceStillOpen = False
            Else
                IsSalesInvoiceStillOpen = True
            End If

        Catch ex As Exception

        Finally
            dbset.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Reads len_PayAmt for a revision number, like GetPaidAmount, but the value is bound as a
    ''' parameter and the method is shared, so the caller supplies the DBsetting.
    ''' </summary>
    Shared Function GetCurrentInvoicePayAmout(ByRef dbset As DBsetting, ByVal InvoiceNo As String) As Double
        GetCurrentInvoicePayAmout = 0
        Dim dbCmd As SqlCommand
        Try
            dbset.OpenDB()
            dbCmd = New SqlCommand
            dbCmd.Connection = dbset.DBConnection
            dbCmd.CommandText = "SELECT len_PayAmt From tb_SIV2SI WHERE fld_RevTxnNo = @RevTxnNo"
            ' The invoice number is decrypted and bound as fld_RevTxnNo. Any error is passed to
            ' the caller, and only the first matching row is read.
            dbCmd.Parameters.AddWithValue("@RevTxnNo", DecryptData(InvoiceNo))
            ' Common.GetDouble converts the scalar returned for the first matching row. Finally
            ' closes the connection whether or not the read succeeds.
            GetCurrentInvoicePayAmout = Common.GetDouble(dbCmd.ExecuteScalar())
        Catch ex As Exception
            Throw
        Finally
            dbset.CloseDB()
        End Try
    End Function

End Class

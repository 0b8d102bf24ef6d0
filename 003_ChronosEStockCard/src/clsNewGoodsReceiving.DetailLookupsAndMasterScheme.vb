' Reads goods receiving master records from TB_GOODS_RECEIVING_MASTER and builds an empty
' in-memory shape of that table. Each query method opens the connection held by a DBsetting, runs
' SQL text assembled by string concatenation, and calls CloseDB after success and again in its
' error path. The instance search uses the class's own connection through the dbset property. The
' Shared open-status check and the two lookups take a DBsetting argument instead.
' FillGoodsReceivingMasterScheme creates a DataSet with the master table's columns and types but
' no rows.
Imports Utilities
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsNewGoodsReceiving

#Region "Declarations"

    ' the class's one connection (m_setting, set by New)
    Private ReadOnly Property dbset As DBsetting
        Get
            Return m_setting
        End Get
    End Property

#End Region

#Region "Check If Goods Receiving Still Open"

    ''' <summary>
    ''' Shared, so it cannot reach the instance dbset property and takes the connection as an
    ''' argument.
    ''' </summary>
    Public Shared Function IsGoodsReceivingStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean

        ' This default of False is also what comes back when the query throws, because the Catch
        ' block is empty.
        Dim blnReturn As Boolean = False

        Try
            dbset.OpenDB()

            Dim sqlCmd As New SqlCommand
            sqlCmd.Connection = dbset.DBConnection
            ' Counts master rows that have this revision number and a status of exactly 'Open'.
            sqlCmd.CommandText = "SELECT COUNT(*) FROM TB_GOODS_RECEIVING_MASTER " & _
                                " WHERE REV_TXN_NO = " & RevTxnNo & " AND STATUS_TX = 'Open' "

            ' Any count above zero gives True, including a count above one.
            If Common.GetInteger(sqlCmd.ExecuteScalar) = 0 Then
                blnReturn = False
            Else
                blnReturn = True
            End If
        Catch ex As Exception

        Finally
            ' Placed in Finally so the connection is closed whether the count succeeded or threw.
            dbset.CloseDB()
        End Try

        Return blnReturn

    End Function

#End Region

#Region "Search Goods Receiving Master"

    ''' <summary>
    ''' Returns the master rows for one company that match every filled-in criterion, in a table
    ''' named TB_GOODS_RECEIVING_MASTER. Each string criterion must be non-Nothing because Trim is
    ''' called on it. On an error, the DataSet is returned as it stood, which may hold no table.
    ''' </summary>
    Public Function GetGoodsReceivingDetail(ByVal company_id As Integer, ByVal SearchGoodsReceivingCriteria As SearchGoodsReceivingCriteria) As DataSet

        Dim sqlDataAdap As SqlDataAdapter = Nothing
        Dim dtReturn As DataSet = Nothing
        Dim sbSql As StringBuilder = Nothing

        Try

            sqlDataAdap = New SqlDataAdapter
            dtReturn = New DataSet
            sbSql = New StringBuilder

            Dim strSearchCriteria As String = String.Empty

            ' Each non-blank text field adds one AND term with a substring LIKE, so the terms
            ' combine. For example, strPONO "PO12" with strStatus "Open" yields AND PO_NO LIKE
            ' '%PO12%' AND STATUS_TX LIKE '%Open%'. Blankness is tested after Trim, but the
            ' untrimmed value goes into the pattern, so surrounding spaces become part of the
            ' search.
            If SearchGoodsReceivingCriteria.strPONO.Trim() <> String.Empty Then
                strSearchCriteria = strSearchCriteria & " AND PO_NO LIKE '%" & MakeSingleQuote(SearchGoodsReceivingCriteria.strPONO) & "%' "
            End If
            If SearchGoodsReceivingCriteria.strSupplier.Trim() <> String.Empty Then
                strSearchCriteria = strSearchCriteria & " AND SUPP_CODE LIKE '%" & MakeSingleQuote(SearchGoodsReceivingCriteria.strSupplier) & "%' "
            End If
            If SearchGoodsReceivingCriteria.strGRNNo.Trim() <> String.Empty Then
                strSearchCriteria = strSearchCriteria & " AND TXN_NO LIKE '%" & MakeSingleQuote(SearchGoodsReceivingCriteria.strGRNNo) & "%' "
            End If
            If SearchGoodsReceivingCriteria.strStatus.Trim() <> String.Empty Then
                ' Status is matched as a substring too, so any status text containing the entered
                ' value qualifies.
                strSearchCriteria = strSearchCriteria & " AND STATUS_TX LIKE '%" & MakeSingleQuote(SearchGoodsReceivingCriteria.strStatus) & "%' "
            End If
            If SearchGoodsReceivingCriteria.SupplierName.Trim() <> String.Empty Then
                strSearchCriteria = strSearchCriteria & " AND SUPP_NAME LIKE '%" & MakeSingleQuote(SearchGoodsReceivingCriteria.SupplierName) & "%' "
            End If
            If SearchGoodsReceivingCriteria.CreatorUser.Trim() <> String.Empty Then
                strSearchCriteria = strSearchCriteria & " AND CREATOR LIKE '%" & MakeSingleQuote(SearchGoodsReceivingCriteria.CreatorUser) & "%' "
            End If
            If SearchGoodsReceivingCriteria.ModUser.Trim() <> String.Empty Then
                strSearchCriteria = strSearchCriteria & " AND MOD_USER LIKE '%" & MakeSingleQuote(SearchGoodsReceivingCriteria.ModUser) & "%' "
            End If
            ' The range is applied only when both ends are dates and neither equals Dec 30, 1899.
            ' Filling in a single end adds no date filter at all. BETWEEN includes rows on both
            ' endpoint values.
            If IsDate(SearchGoodsReceivingCriteria.TxnDateFrom) AndAlso IsDate(SearchGoodsReceivingCriteria.TxnDateTo) AndAlso _
                SearchGoodsReceivingCriteria.TxnDateFrom <> CDate("Dec 30, 1899") AndAlso SearchGoodsReceivingCriteria.TxnDateTo <> CDate("Dec 30, 1899") Then
                strSearchCriteria = strSearchCriteria & " AND TXN_DATE BETWEEN " & vbCrLf & _
                                                        "'" & Format(SearchGoodsReceivingCriteria.TxnDateFrom, SQL_DATE_FORMAT) & "' AND " & vbCrLf & _
                                                        "'" & Format(SearchGoodsReceivingCriteria.TxnDateTo, SQL_DATE_FORMAT) & "' "
            End If

            ' SELECTED comes back as an empty string on every row. All other columns listed here
            ' also appear in FillGoodsReceivingMasterScheme.
            sbSql.Append("SELECT '' AS SELECTED, REV_TXN_NO, TXN_NO, TXN_DATE, CREATOR, ")
            sbSql.Append("SUPP_CODE, SUPP_NAME, STATUS_TX, PO_NO, TOTAL_AMOUNT_NO_TAX_F, ")
            sbSql.Append("TOTAL_AMOUNT_NO_TAX_L, GR_REF_DATA_1, GR_REF_DATA_2, GR_REF_DATA_3, CREATED_DATE, ")
            sbSql.Append("GR_TYPE, MOD_USER, MOD_DATE, VERSION_TX ")
            ' The company id is compared as quoted text. With no criteria, every row for that
            ' company is returned.
            sbSql.Append("FROM TB_GOODS_RECEIVING_MASTER WHERE COMP_CODE = '" & company_id & "' " & vbCrLf)

            ' The criteria text already starts with " AND", so it can be appended directly after
            ' the company test.
            If strSearchCriteria.Trim() <> String.Empty Then
                sbSql.Append(strSearchCriteria)
            End If

            dbset.OpenDB()
            sqlDataAdap.SelectCommand = New SqlCommand
            sqlDataAdap.SelectCommand.Connection = dbset.DBConnection
            sqlDataAdap.SelectCommand.CommandText = sbSql.ToString
            ' Fill leaves an already open connection open, which is why CloseDB is called right
            ' after it.
            sqlDataAdap.Fill(dtReturn, "TB_GOODS_RECEIVING_MASTER")
            sqlDataAdap.Dispose()
            dbset.CloseDB()

            sbSql = Nothing

        Catch ex As Exception
            sqlDataAdap.Dispose()
            dbset.CloseDB()
            sbSql = Nothing
        End Try

        Return dtReturn

    End Function

#End Region

#Region "Lookup GRN No"

    ''' <summary>
    ''' Returns the company's distinct transaction numbers in ascending order, in a table named "GRN
    ''' _NO" with the space; callers must use that exact name. TXN_NO is selected twice, so each row
    ''' holds two columns with the same value.
    ''' </summary>
    Public Shared Function Lookup_GRN_NO(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet

        Dim sqlDataAdap As SqlDataAdapter = Nothing
        Dim dtReturn As DataSet = Nothing
        Dim sbSql As StringBuilder = Nothing

        Try

            sqlDataAdap = New SqlDataAdapter
            dtReturn = New DataSet
            sbSql = New StringBuilder

            sbSql.Append("SELECT DISTINCT TXN_NO, TXN_NO ")
            sbSql.Append("FROM TB_GOODS_RECEIVING_MASTER ")
            sbSql.Append("GROUP BY TXN_NO ")
            ' The company test sits in HAVING after the grouping. A group always has a count of at
            ' least one, so the count test alone excludes nothing.
            sbSql.Append("HAVING COUNT(TXN_NO) > 0 AND COMP_CODE = '" & company_id & "' ORDER BY TXN_NO ")

            dbset.OpenDB()
            sqlDataAdap.SelectCommand = New SqlCommand
            sqlDataAdap.SelectCommand.Connection = dbset.DBConnection
            sqlDataAdap.SelectCommand.CommandText = sbSql.ToString
            sqlDataAdap.Fill(dtReturn, "GRN _NO")
            sqlDataAdap.Dispose()
            dbset.CloseDB()

            sbSql = Nothing

        Catch ex As Exception
            sqlDataAdap.Dispose()
            dbset.CloseDB()
            sbSql = Nothing
        End Try

        Return dtReturn

    End Function

#End Region

#Region "Lookup GRN PO"

    ''' <summary>
    ''' Returns distinct PO numbers from open receivings in ascending order, again as two identical
    ''' columns. The result goes in a table named "PO _NO" with the space.
    ''' </summary>
    Public Shared Function Lookup_GRN_PO(ByRef dbset As DBsetting, ByVal company_id As Integer, ByVal Supplier As String) As DataSet

        Dim sqlDataAdap As SqlDataAdapter = Nothing
        Dim dtReturn As DataSet = Nothing
        Dim sbSql As StringBuilder = Nothing

        Try

            sqlDataAdap = New SqlDataAdapter
            dtReturn = New DataSet
            sbSql = New StringBuilder

            sbSql.Append("SELECT DISTINCT PO_NO, PO_NO ")
            sbSql.Append("FROM TB_GOODS_RECEIVING_MASTER ")
            ' PO numbers that are null, empty or 'Quick PO' are dropped. Only rows with status
            ' 'Open' and one of the two listed GR types are kept.
            sbSql.Append("WHERE (PO_NO IS NOT NULL) AND (PO_NO <> '') AND (PO_NO <> 'Quick PO') AND (STATUS_TX = 'Open') AND (GR_TYPE= 'Purchase Order' OR GR_TYPE='Goods Transfer Out') ")
            sbSql.Append("GROUP BY PO_NO ")
            sbSql.Append("HAVING COUNT(PO_NO) > 0 AND COMP_CODE = '" & company_id & "' ORDER BY PO_NO")

            dbset.OpenDB()
            sqlDataAdap.SelectCommand = New SqlCommand
            sqlDataAdap.SelectCommand.Connection = dbset.DBConnection
            sqlDataAdap.SelectCommand.CommandText = sbSql.ToString
            sqlDataAdap.Fill(dtReturn, "PO _NO")
            sqlDataAdap.Dispose()
            dbset.CloseDB()

            sbSql = Nothing

        Catch ex As Exception
            sqlDataAdap.Dispose()
            dbset.CloseDB()
            sbSql = Nothing
        End Try

        Return dtReturn

    End Function

#End Region

#Region "Fill Goods Receiving Master"

    ''' <summary>
    ''' The ByRef argument is replaced by a new DataSet, so the caller's variable ends up pointing
    ''' at a fresh object and whatever it passed in is not modified. Columns given no type default
    ''' to String. For example, REV_TXN_NO, DELIVERY_DATE and TOTAL_AMOUNT_NO_TAX_F are text, while
    ''' the tax totals are Double.
    ''' </summary>
    Public Shared Sub FillGoodsReceivingMasterScheme(ByRef ds As DataSet)

        ds = Nothing
        ds = New DataSet()

        ds.Tables.Add("TB_GOODS_RECEIVING_MASTER")

        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("REV_TXN_NO")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TXN_NO")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("COMP_CODE")
        ' Setting DataType after Add works only while the table is empty; once rows exist,
        ' changing it throws.
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("COMP_CODE").DataType = GetType(Integer)
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TXN_DATE")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("SUPP_CODE")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("SUPP_NAME")
        ' The type of TXN_DATE is set after two later columns were added. This is allowed because
        ' the table still has no rows.
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("TXN_DATE").DataType = GetType(DateTime)
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("STATUS_TX")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("PO_NO")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("CURRENCY_CODE_F")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("CURRENCY_CODE_L")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TOTAL_AMOUNT_NO_TAX_F")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TOTAL_AMOUNT_NO_TAX_L")
        ' Typed in the Add call but given no default, so new rows hold DBNull here until the value
        ' is set.
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("INCLUSIVE_TAX", GetType(Boolean))
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("GR_REF_DATA_1")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("GR_REF_DATA_2")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("GR_REF_DATA_3")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("GR_REF_DATA_4")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("GR_TYPE")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("AUTO_TXN")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("AUTO_TXN").DataType = GetType(Boolean)
        ' New rows get False for AUTO_TXN unless a value is assigned.
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("AUTO_TXN").DefaultValue = False
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("CREATOR")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("MOD_USER")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("UPDATE_STKCARD")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("REMARKS")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("DO_NO")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("INVOICE_NO")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("LOCATION_CODE")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("DELIVERY_DATE")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("CREATED_DATE")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("CREATED_DATE").DataType = GetType(DateTime)
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("MOD_DATE")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("MOD_DATE").DataType = GetType(DateTime)
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TOTAL_TAX_F")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("TOTAL_TAX_F").DataType = GetType(Double)
        ' Both tax totals and both include-tax totals are typed Double, unlike the no-tax totals,
        ' which stay text.
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TOTAL_TAX_L")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("TOTAL_TAX_L").DataType = GetType(Double)
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TOTAL_AMOUNT_INCLUDE_TAX_F")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("TOTAL_AMOUNT_INCLUDE_TAX_F").DataType = GetType(Double)
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("TOTAL_AMOUNT_INCLUDE_TAX_L")
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns("TOTAL_AMOUNT_INCLUDE_TAX_L").DataType = GetType(Double)
        ds.Tables("TB_GOODS_RECEIVING_MASTER").Columns.Add("VERSION_TX")

    End Sub

#End Region

End Class

' Reads goods-receiving data from SQL Server through a shared DBsetting connection, and holds a
' master row, an attachment table, conversion info and two lists of revision rows for callers to
' fill. Each instance query builds its SQL in a StringBuilder, calls OpenDB on the DBsetting,
' fills a DataSet table named GRN through a SqlDataAdapter, then disposes the adapter and calls
' CloseDB. The DBsetting must therefore be set, normally through the constructor, before any
' instance query runs. The shared GetRowCount takes its DBsetting as an argument instead. The
' instance queries catch any exception and still return the DataSet, so callers should check that
' the GRN table exists.
#Region "Imports"


Imports System.Text
Imports System.Data.SqlClient


#End Region

Partial Public Class clsNewGoodsReceiving
#Region "Class Variable"
    ''' <summary>
    ''' Used by every instance query; each one opens the connection just before filling and closes
    ''' it right after, so no connection is held between calls.
    ''' </summary>
    Private m_setting As DBsetting
    ''' <summary>
    ''' Exposed through MasterRow for callers; the queries in this class take their inputs as
    ''' arguments rather than reading this row.
    ''' </summary>
    Private m_masterRow As GoodsReceivingMasterTable
    Private m_dtAttachmentTable As DataTable
    Private m_convertToInfo As PurchaseModuleConvertToInfo
    ''' <summary>
    ''' Filled by AddMasterRev and emptied by ClearMasterRev; the constructor always creates it, so
    ''' those calls need no null check.
    ''' </summary>
    Private m_MasterRevArray As ArrayList
    ''' <summary>
    ''' Filled by AddRevDetail and emptied by ClearRevDetail; like the master list, it starts empty
    ''' for each new instance.
    ''' </summary>
    Private m_DetailRevArray As ArrayList
#End Region

#Region "Class Property"

    Public Property DBSetting() As DBsetting
        Get
            Return Me.m_setting
        End Get
        Set(ByVal value As DBsetting)
            m_setting = value
        End Set
    End Property

    Public Property MasterRow() As GoodsReceivingMasterTable
        Get
            Return Me.m_masterRow
        End Get
        Set(ByVal value As GoodsReceivingMasterTable)
            m_masterRow = value
        End Set
    End Property
    Public Property AttachmentTable() As DataTable
        Get
            Return Me.m_dtAttachmentTable
        End Get
        Set(ByVal value As DataTable)
            m_dtAttachmentTable = value
        End Set
    End Property
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
        Get
            Return Me.m_convertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            m_convertToInfo = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Stores the caller's DBsetting and gives this instance its own two empty revision lists, so
    ''' the Add and Clear methods work right after construction.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        ' These Nothing assignments are overwritten a few lines below, so each instance always
        ' ends up with fresh, empty lists.
        Me.m_MasterRevArray = Nothing
        Me.m_DetailRevArray = Nothing
        Me.m_setting = dbSet
        m_MasterRevArray = New ArrayList
        m_DetailRevArray = New ArrayList

    End Sub

    ''' <summary>
    ''' Appends with no duplicate check, so adding the same row twice keeps two entries.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As GoodsReceivingRevRelTable)
        m_MasterRevArray.Add(_Row)
    End Sub
    Public Sub AddRevDetail(ByVal _Row As GoodsReceivingRevRelDetailTable)
        m_DetailRevArray.Add(_Row)
    End Sub
    ''' <summary>
    ''' Empties the list but keeps the same instance, so further AddRevDetail calls go on working.
    ''' </summary>
    Public Sub ClearRevDetail()
        m_DetailRevArray.Clear()

    End Sub
    ''' <summary>
    ''' Empties the list but keeps the same instance, so further AddMasterRev calls go on working.
    ''' </summary>
    Public Sub ClearMasterRev()
        m_MasterRevArray.Clear()

    End Sub
    ''' <summary>
    ''' Returns one row per item and branch with totals across all goods received notes of the
    ''' company whose status is C or A. The rows are placed in a table named GRN.
    ''' </summary>
    Public Function GetGRNItemInfobyItemCode(ByVal company_id As Integer, ByVal strItemCode As String) As System.Data.DataSet
        '================================================
        'Purpose:Get data for Goods Received Item Info
        'Date:20/11/2009
        '================================================
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing
        ds = Nothing

        ' If anything fails, the adapter is disposed, the connection is closed and the DataSet is
        ' returned without a filled GRN table.
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSQL = New StringBuilder
            strSQL.Append("SELECT tblbranch.strCode as BranchCode,tblbranch.strName as BranchName," & vbCrLf)
            strSQL.Append("  plt_grn_trn_item.sitem_id, " & vbCrLf)
            strSQL.Append("  tblitem.strCode AS ITEM_CODE,  " & vbCrLf)
            strSQL.Append("   tblitem.strName AS ITEM_Description,  " & vbCrLf)
            ' Quantity and line cost are summed, but the unit cost is a maximum. For example,
            ' lines of 5 at cost 50 and 3 at cost 30 in one branch give QUANTITY 8 and LineCost
            ' 80, with the larger of their average unit costs.
            strSQL.Append("   Sum(plt_grn_trn_item.dQty) AS QUANTITY,  " & vbCrLf)
            strSQL.Append("   Max(plt_grn_trn_item.dAverageUnitCost) AS AverageUnitCost, " & vbCrLf)
            strSQL.Append("   Sum(plt_grn_trn_item.dLineCost) AS LineCost " & vbCrLf)
            strSQL.Append(" FROM  " & vbCrLf)
            ' The master and item tables are joined by the WHERE condition on sitxn_no. The LEFT
            ' JOINs still return item lines whose item or branch has no match, with null code,
            ' name or branch columns.
            strSQL.Append("  plt_grn_trn_master,plt_grn_trn_item  " & vbCrLf)
            strSQL.Append("  left join " & vbCrLf)
            strSQL.Append("  tblitem " & vbCrLf)
            strSQL.Append(" on plt_grn_trn_item.sitem_id=tblItem.siNo  " & vbCrLf)
            strSQL.Append("left join vw_branch_list as tblbranch on tblbranch.siNo=plt_grn_trn_item.iBranchID " & vbCrLf)

            strSQL.Append("WHERE  " & vbCrLf)
            strSQL.Append(" plt_grn_trn_master.sitxn_no = plt_grn_trn_item.sitxn_no AND  ")
            ' company_id is an Integer, so it is written into the SQL as digits; only the item
            ' value goes through a parameter.
            strSQL.Append(" plt_grn_trn_master.siCompanyID  = " & company_id & " AND ")
            ' @ItemCode is compared with the sItem_id column, not tblitem.strCode, so callers must
            ' pass the value stored in sItem_id.
            strSQL.Append(" plt_grn_trn_item.sItem_id = @ItemCode AND " & vbCrLf)
            strSQL.Append(" ( plt_grn_trn_master.sistatus = 'C'  or plt_grn_trn_master.sistatus = 'A' )" & vbCrLf)


            ' Grouping by branch as well as item splits one item's totals into one row per branch.
            ' Branch code and name are null where no branch matches.
            strSQL.Append("GROUP BY plt_grn_trn_item.sitem_id,tblitem.strCode,tblitem.strName,tblbranch.strCode,tblbranch.strName " & vbCrLf)

            Me.m_setting.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = Me.m_setting.DBConnection
            da.SelectCommand.CommandText = strSQL.ToString
            ' A Nothing argument is sent as an empty string, never as a null parameter value.
            da.SelectCommand.Parameters.AddWithValue("@ItemCode", If(strItemCode, String.Empty))
            da.Fill(ds, "GRN")
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Counts GoodsReceivingRevRel rows that mention the given transaction number as either the
    ''' original or the revision. It returns 0 when a SqlException occurs.
    ''' </summary>
    Public Shared Function GetRowCount(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Integer
        '========================================================================
        'Purpose: Refer to the no row of GoodsReceivingRevRel Table
        'Date:07/09/2010
        '========================================================================
        GetRowCount = 0
        Try
            Using cmd As New SqlCommand
                dbset.OpenDB()
                cmd.Connection = dbset.DBConnection
                ' The number appears in both OR branches, so a row linking the transaction on
                ' either side is counted once.
                cmd.CommandText = "Select Count(*) From GoodsReceivingRevRel Where (iOrgTxnNo = " & RevTxnNo & " OR iRevTxnNo = " & RevTxnNo & ")"
                ' ExecuteScalar returns an Object, and the assignment converts it implicitly to
                ' the Integer result.
                GetRowCount = cmd.ExecuteScalar
            End Using
        Catch ex As SqlException
        Finally
            ' The connection is closed even after a caught SqlException. Other exception types
            ' still propagate, but only after this close.
            dbset.CloseDB()
        End Try

    End Function

    ''' <summary>
    ''' Lists what is still to be received on a purchase order whose status is C. Each row gives the
    ''' ordered quantity minus all quantity already received on goods received notes with status C
    ''' or A, per item and branch, with the item columns added.
    ''' </summary>
    Public Function GetGRNDetailsByPO(ByVal CompanyID As Integer, ByVal strPONO As String) As System.Data.DataSet
        '================================================
        'Purpose:Get data for Goods Received Detail
        'Date:02/01/2013
        '================================================
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing

        ds = Nothing

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSQL = New StringBuilder
            strSQL.Append("SELECT tblbranch.strCode as BranchCode,tblbranch.strName as BranchName," & vbCrLf)
            strSQL.Append("   tblitem.*" & vbCrLf)
            strSQL.Append(" FROM  " & vbCrLf)
            ' Each group holds one PO line, repeated across its joined GRN lines, so Max returns
            ' that line's ordered quantity. COALESCE turns "nothing received" into 0. Example:
            ' ordered 10 with receipts of 4 and 3 gives 3.
            strSQL.Append(" (SELECT plt_po_trn_master.sPO_No, plt_po_trn_item.iBranchID,plt_po_trn_item.sItem_id," & " Max(plt_po_trn_item.dQty) - COALESCE(SUM(plt_grn_trn_item.dQty),0) Quantity " & vbCrLf)
            strSQL.Append(" FROM plt_po_trn_master INNER JOIN plt_po_trn_item ON plt_po_trn_master.sPO_No=plt_po_trn_item.sPO_No" & vbCrLf)
            ' The PO number and status C filter sit in the INNER JOIN condition, so only lines of
            ' that single confirmed order enter the subquery.
            strSQL.Append(" AND (plt_po_trn_master.sPO_No=@PONo AND plt_po_trn_master.sStatus='C')" & vbCrLf)
            ' The GRN status filter sits in the LEFT JOIN condition, not in WHERE, so a PO line
            ' with no qualifying receipt still stays with a received total of 0.
            strSQL.Append(" LEFT JOIN plt_grn_trn_master ON plt_po_trn_master.sPO_No=plt_grn_trn_master.sPONo " & vbCrLf)
            strSQL.Append(" AND ( plt_grn_trn_master.sistatus = 'C'  or plt_grn_trn_master.sistatus = 'A' )" & vbCrLf)
            strSQL.Append(" LEFT JOIN plt_grn_trn_item" & vbCrLf)
            strSQL.Append(" ON plt_grn_trn_master.sitxn_no = plt_grn_trn_item.sitxn_no" & vbCrLf)
            ' Matching on item as well as transaction makes each PO line subtract only receipts of
            ' its own item.
            strSQL.Append(" AND plt_po_trn_item.sItem_id=plt_grn_trn_item.sItem_id " & vbCrLf)
            strSQL.Append(" GROUP BY plt_po_trn_master.sPO_No, plt_po_trn_item.iBranchID,plt_po_trn_item.sItem_id" & vbCrLf)
            ' Lines fully received or over-received are removed here. Ordered 10 with 10 received
            ' gives 0, so that line is dropped.
            strSQL.Append(" HAVING Max(plt_po_trn_item.dQty) - COALESCE(SUM(plt_grn_trn_item.dQty),0) > 0" & vbCrLf)
            strSQL.Append(" ) a" & vbCrLf)
            strSQL.Append(" INNER JOIN tblItem" & vbCrLf)
            strSQL.Append(" ON a.sItem_id=tblItem.siNo" & vbCrLf)
            strSQL.Append("left join vw_branch_list as tblbranch on tblbranch.siNo=a.iBranchID " & vbCrLf)
            ' The company filter applies to tblItem, and the repeated PO and Quantity tests match
            ' the subquery's own limits.
            strSQL.Append(" WHERE tblItem.siCompanyID=" & CompanyID & " AND a.sPO_No=@PONo AND a.Quantity > 0" & vbCrLf)
            ' Rows come out sorted by branch code. Rows with no matching branch have a null code.
            strSQL.Append("order by tblbranch.strCode " & vbCrLf)

            Me.m_setting.OpenDB()
            da.SelectCommand = New SqlCommand
            da.SelectCommand.Connection = Me.m_setting.DBConnection
            da.SelectCommand.CommandText = strSQL.ToString
            da.SelectCommand.Parameters.AddWithValue("@PONo", If(strPONO, String.Empty))
            da.Fill(ds, "GRN")
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Searches goods returns of a company by optional criteria. Each criterion that is not blank
    ''' adds an AND clause and a parameter on the same SqlCommand that later becomes the adapter's
    ''' select command.
    ''' </summary>
    Public Function GetGoodsReceivingDetailByGoodsReturn(ByVal company_id As Integer, ByVal SearchGoodsReceivingCriteria As SearchGoodsReceivingCriteria) As System.Data.DataSet
        '========================================================================
        'Purpose: Retrieve Goods Receiving Return Detail
        'Date:22/04/2011
        '========================================================================
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing


        ds = Nothing

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSQL = New StringBuilder
            Dim strCriteria As String = String.Empty
            Dim cmd As New SqlCommand

            ' Text filters match anywhere in the column: the value is wrapped in % wildcards and
            ' compared with LIKE. Any text after trimming turns a filter on.
            If SearchGoodsReceivingCriteria.strGReturnNo.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND plt_rtn_trn_master.sGrtnNo Like(@GReturnNo)"
                cmd.Parameters.AddWithValue("@GReturnNo", "%" & SearchGoodsReceivingCriteria.strGReturnNo & "%")
            End If
            If SearchGoodsReceivingCriteria.strSupplier.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND plt_rtn_trn_master.sSupplierId Like(@Supplier)"
                cmd.Parameters.AddWithValue("@Supplier", "%" & SearchGoodsReceivingCriteria.strSupplier & "%")
            End If
            If SearchGoodsReceivingCriteria.strGRNNo.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND  plt_rtn_trn_master.sGRNno LIKE (@GRNNo)"
                cmd.Parameters.AddWithValue("@GRNNo", "%" & SearchGoodsReceivingCriteria.strGRNNo & "%")
            End If

            If SearchGoodsReceivingCriteria.strStatus.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND  plt_rtn_trn_master.sStatus LIKE (@Status)"
                cmd.Parameters.AddWithValue("@Status", "%" & SearchGoodsReceivingCriteria.strStatus & "%")
            End If

            If SearchGoodsReceivingCriteria.SupplierName.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND tblsupplier.strCompanyName like(@SupplierName)"
                cmd.Parameters.AddWithValue("@SupplierName", "%" & SearchGoodsReceivingCriteria.SupplierName & "%")
            End If

            If SearchGoodsReceivingCriteria.CreatorUser.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND tblUserCreator.strName like(@CreatorUser)"
                cmd.Parameters.AddWithValue("@CreatorUser", "%" & SearchGoodsReceivingCriteria.CreatorUser & "%")
            End If
            If SearchGoodsReceivingCriteria.ModUser.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND tblUserMod.strName like(@ModUser)"
                cmd.Parameters.AddWithValue("@ModUser", "%" & SearchGoodsReceivingCriteria.ModUser & "%")
            End If

            ' The date range is used only when both ends parse as dates and neither equals the
            ' text 12:00:00 AM, which this code treats as unset. A single bound alone applies no
            ' date filter.
            If IsDate(SearchGoodsReceivingCriteria.TxnDateFrom) AndAlso IsDate(SearchGoodsReceivingCriteria.TxnDateTo) Then
                If SearchGoodsReceivingCriteria.TxnDateFrom <> "12:00:00 AM" AndAlso SearchGoodsReceivingCriteria.TxnDateTo <> "12:00:00 AM" Then
                    strCriteria = strCriteria & " AND (plt_rtn_trn_master.dTxnDate >=@TxnDateFrom AND plt_rtn_trn_master.dTxnDate <=@TxnDateTo) "
                    ' Both bounds are sent as text in Common.ModuleDateFormat, and both ends of
                    ' the range are inclusive.
                    cmd.Parameters.AddWithValue("@TxnDateFrom", Format(SearchGoodsReceivingCriteria.TxnDateFrom, Common.ModuleDateFormat))
                    cmd.Parameters.AddWithValue("@TxnDateTo", Format(SearchGoodsReceivingCriteria.TxnDateTo, Common.ModuleDateFormat))
                End If
            End If

            strSQL.Append(" SELECT plt_rtn_trn_master.sGRtnNo,plt_rtn_trn_master.iTxnNo,plt_rtn_trn_master.dTxnDate,plt_rtn_trn_master.sGrn_TxnNo," & vbCrLf)
            strSQL.Append(" plt_rtn_trn_master.sGRNNo,plt_rtn_trn_master.sSupplierID,tblsupplier.strCompanyName,tblLocation.strDescription as Location," & vbCrLf)
            strSQL.Append(" plt_rtn_trn_master.sCurrencyID,plt_rtn_trn_master.fCurrencyRate,plt_rtn_trn_master.fRunningNo,tblUserCreator.strName as 'CreatorUser',plt_rtn_trn_master.dCreated," & vbCrLf)
            strSQL.Append(" tblUserMod.strName as 'ModUser',plt_rtn_trn_master.dModified,plt_rtn_trn_master.sStatus  " & vbCrLf)
            strSQL.Append(" FROM plt_rtn_trn_master" & vbCrLf)
            ' The join to the item table has no grouping, so a return yields one result row per
            ' matching item line.
            strSQL.Append(" INNER JOIN plt_rtn_trn_item ON plt_rtn_trn_master.sGrtnNo = plt_rtn_trn_item.sGrtnNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblEntity ON plt_rtn_trn_master.sSupplierID= tblEntity.strAutoNo" & vbCrLf)
            ' Item branches must belong to the supplier's entity, and every join is INNER. A
            ' return missing its supplier, branch, location, creator or modifier match is left
            ' out.
            strSQL.Append(" INNER JOIN tblBranch ON plt_rtn_trn_item.iBranchID=tblBranch.siNo AND tblBranch.iEntityID = tblEntity.iAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblLocation ON tblBranch.iLocationID = tblLocation.iAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblUser AS tblUserCreator ON plt_rtn_trn_master.sCreatedBy = tblUserCreator.strAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblUser AS tblUserMod ON plt_rtn_trn_master.sLastModifiedBy = tblUserMod.strAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblSupplier ON plt_rtn_trn_master.sSupplierID = tblSupplier.siNo" & vbCrLf)
            ' The criteria built above are appended after this company condition, so every filter
            ' narrows the result with AND.
            strSQL.Append(" WHERE (plt_rtn_trn_master.siCompanyID = " & company_id & ")")

            If strCriteria.Trim <> String.Empty Then
                strSQL.Append(strCriteria)
            End If

            Me.m_setting.OpenDB()
            ' The command that already holds the criteria parameters becomes the select command.
            ' Connection and text are set afterward, which keeps those parameters in place.
            da.SelectCommand = cmd
            da.SelectCommand.Connection = Me.m_setting.DBConnection
            da.SelectCommand.CommandText = strSQL.ToString
            da.Fill(ds, "GRN")
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        End Try
        Return ds

    End Function

    ''' <summary>
    ''' Searches purchase payments of a company with the same optional-criteria pattern as the goods
    ''' return search. Each filter that is not blank adds an AND clause plus a % wildcard LIKE
    ''' parameter to one SqlCommand.
    ''' </summary>
    Public Function GetGoodsReceivingDetailByPurchasePayment(ByVal company_id As Integer, ByVal SearchGoodsReceivingCriteria As SearchGoodsReceivingCriteria) As System.Data.DataSet
        '========================================================================
        'Purpose: Retrieve Goods Receiving Purchase Payment Detail
        'Date:26/05/2011
        '========================================================================
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim strSQL As StringBuilder = Nothing


        ds = Nothing

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            strSQL = New StringBuilder
            Dim strCriteria As String = String.Empty
            Dim cmd As New SqlCommand

            If SearchGoodsReceivingCriteria.strPurchasePaymentNo.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND plt_purchase_payment_master.sPurchasePaymentNo Like(@PurchasePaymentNo)"
                cmd.Parameters.AddWithValue("@PurchasePaymentNo", "%" & SearchGoodsReceivingCriteria.strPurchasePaymentNo & "%")
            End If
            If SearchGoodsReceivingCriteria.strSupplier.Trim <> String.Empty Then
                ' The supplier text is matched against strSupplierID, the same column the supplier
                ' joins below use.
                strCriteria = strCriteria & " AND plt_purchase_payment_master.strSupplierID Like(@Supplier)"
                cmd.Parameters.AddWithValue("@Supplier", "%" & SearchGoodsReceivingCriteria.strSupplier & "%")
            End If
            If SearchGoodsReceivingCriteria.strGRNNo.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND  plt_purchase_payment_master.strGRNNo LIKE (@GRNNo)"
                cmd.Parameters.AddWithValue("@GRNNo", "%" & SearchGoodsReceivingCriteria.strGRNNo & "%")
            End If

            If SearchGoodsReceivingCriteria.strStatus.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND  plt_purchase_payment_master.strStatus LIKE (@Status)"
                cmd.Parameters.AddWithValue("@Status", "%" & SearchGoodsReceivingCriteria.strStatus & "%")
            End If

            If SearchGoodsReceivingCriteria.SupplierName.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND tblsupplier.strCompanyName like(@SupplierName)"
                cmd.Parameters.AddWithValue("@SupplierName", "%" & SearchGoodsReceivingCriteria.SupplierName & "%")
            End If

            If SearchGoodsReceivingCriteria.CreatorUser.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND tblUserCreator.strName like(@CreatorUser)"
                cmd.Parameters.AddWithValue("@CreatorUser", "%" & SearchGoodsReceivingCriteria.CreatorUser & "%")
            End If
            If SearchGoodsReceivingCriteria.ModUser.Trim <> String.Empty Then
                strCriteria = strCriteria & " AND tblUserMod.strName like(@ModUser)"
                cmd.Parameters.AddWithValue("@ModUser", "%" & SearchGoodsReceivingCriteria.ModUser & "%")
            End If

            ' As in the return search, both dates must parse and neither may be 12:00:00 AM. The
            ' range is then inclusive on dTxndate, with both bounds sent in
            ' Common.ModuleDateFormat.
            If IsDate(SearchGoodsReceivingCriteria.TxnDateFrom) AndAlso IsDate(SearchGoodsReceivingCriteria.TxnDateTo) Then
                If SearchGoodsReceivingCriteria.TxnDateFrom <> "12:00:00 AM" AndAlso SearchGoodsReceivingCriteria.TxnDateTo <> "12:00:00 AM" Then
                    strCriteria = strCriteria & " AND (plt_purchase_payment_master.dTxndate >=@TxnDateFrom AND plt_purchase_payment_master.dTxndate <=@TxnDateTo) "
                    cmd.Parameters.AddWithValue("@TxnDateFrom", Format(SearchGoodsReceivingCriteria.TxnDateFrom, Common.ModuleDateFormat))
                    cmd.Parameters.AddWithValue("@TxnDateTo", Format(SearchGoodsReceivingCriteria.TxnDateTo, Common.ModuleDateFormat))
                End If
            End If

            strSQL.Append(" SELECT plt_purchase_payment_master.sPurchasePaymentNo,plt_purchase_payment_master.iTxNNo,plt_purchase_payment_master.dTxndate," & vbCrLf)
            strSQL.Append(" plt_purchase_payment_master.sGRNNo,plt_purchase_payment_master.strSupplierID,tblsupplier.strCompanyName,tblLocation.strDescription as Location," & vbCrLf)
            strSQL.Append(" plt_purchase_payment_master.strCurrencyID,plt_purchase_payment_master.fCurrencyrate,plt_purchase_payment_master.iRunning,tblUserCreator.strName as 'CreatorUser'," & vbCrLf)
            strSQL.Append(" plt_purchase_payment_master.dCreated,tblUserMod.strName as 'ModUser',plt_purchase_payment_master.dModified," & vbCrLf)
            strSQL.Append(" plt_purchase_payment_master.sStatus " & vbCrLf)
            ' Joining each payment to its item lines without grouping gives one row per payment
            ' item. The INNER joins drop payments lacking any supplier, branch, location or user
            ' match.
            strSQL.Append(" FROM  plt_purchase_payment_master INNER JOIN plt_purchase_payment_item ON plt_purchase_payment_master.sPurchasePaymentNo = plt_purchase_payment_item.sPurchasePaymentNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblEntity ON plt_purchase_payment_master.strSupplierID= tblEntity.strAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblBranch ON plt_purchase_payment_item.iBranchID=tblBranch.siNo AND tblBranch.iEntityID = tblEntity.iAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblLocation ON tblBranch.iLocationID = tblLocation.iAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblUser AS tblUserCreator ON plt_purchase_payment_master.sCreatedBy = tblUserCreator.strAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblUser AS tblUserMod ON plt_purchase_payment_master.sLastModifiedBy = tblUserMod.strAutoNo" & vbCrLf)
            strSQL.Append(" INNER JOIN tblSupplier ON plt_purchase_payment_master.strSupplierID = tblSupplier.siNo" & vbCrLf)
            strSQL.Append(" WHERE (plt_purchase_payment_master.siCompanyID = " & company_id & ")")

            ' The criteria are appended after the company condition, so filters only narrow that
            ' company's payments.
            If strCriteria.Trim <> String.Empty Then
                strSQL.Append(strCriteria)
            End If

            Me.m_setting.OpenDB()
            da.SelectCommand = cmd
            da.SelectCommand.Connection = Me.m_setting.DBConnection
            da.SelectCommand.CommandText = strSQL.ToString
            da.Fill(ds, "GRN")
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        Catch ex As Exception
            da.Dispose()
            Me.m_setting.CloseDB()
            strSQL = Nothing
        End Try
        Return ds

    End Function


End Class

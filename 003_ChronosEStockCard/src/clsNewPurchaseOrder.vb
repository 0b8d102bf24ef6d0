Imports System.Data.SqlClient
Imports System.Text
Partial Public Class clsNewPurchaseOrder
    ''' <summary>
    ''' Connection holder used by every instance method. The read methods open it and close it
    ''' around each query. Save opens it once and hands it to each save step, so all of them run on
    ''' the same connection inside one transaction.
    ''' </summary>
    Private m_DBSetting As DBsetting
    Public Property DBSetting() As DBsetting
        Get
            Return m_DBSetting
        End Get
        Set(ByVal value As DBsetting)
            m_DBSetting = value
        End Set
    End Property
    ''' <summary>
    ''' Identifies the order being saved: number, company and revision number. SaveMaster fills in a
    ''' blank number and a revision of -1 from sequences, and the later save steps read the values
    ''' it leaves here.
    ''' </summary>
    Private _MasterRow As PurchaseOrderMasterTable
    Public Property MasterRow() As PurchaseOrderMasterTable
        Get
            Return _MasterRow
        End Get
        Set(ByVal value As PurchaseOrderMasterTable)
            _MasterRow = value
        End Set
    End Property
    ''' <summary>
    ''' Attachment rows that SaveAttachment walks. Each row is read through the columns Mode,
    ''' AttachID, FileDescrp and FileName, and its RevTxnNo column is overwritten after a successful
    ''' update, so the table must carry all five.
    ''' </summary>
    Private _AttachmentTable As DataTable
    Public Property AttachmentTable() As DataTable
        Get
            Return _AttachmentTable
        End Get
        Set(ByVal value As DataTable)
            _AttachmentTable = value
        End Set
    End Property
    ''' <summary>
    ''' Link to the document this order was converted from. SavePurchaseRelations reads it and then
    ''' marks it as converted, so a second Save on the same instance writes no second link row.
    ''' </summary>
    Private _FromConvertToInfo As PurchaseModuleConvertToInfo
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
        Get
            Return _FromConvertToInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            _FromConvertToInfo = value
        End Set
    End Property
    ''' <summary>
    ''' Revision headers added through AddMasterRev. SaveMasterRev and SaveRevRelDetail read only
    ''' the element at index 0, so any later entries are never saved.
    ''' </summary>
    Private _MasterRevTableList As ArrayList = Nothing
    ''' <summary>
    ''' Order lines added through AddRevDetail. SaveRevRelDetail replaces every stored line of the
    ''' revision with exactly this list, inserted in list order.
    ''' </summary>
    Private _DetailRevTableList As ArrayList = Nothing
    ''' <summary>
    ''' Both lists start empty here. A Save before any AddMasterRev call fails in SaveMasterRev, and
    ''' a Save with no lines fails in SaveRevRelDetail; either way the transaction is rolled back.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        Me.m_DBSetting = dbSet
        Me._MasterRevTableList = New ArrayList
        Me._DetailRevTableList = New ArrayList
    End Sub
    ''' <summary>
    ''' Appends without checking for an existing header. Because only the first entry is saved, call
    ''' ClearMasterRev first when replacing the header on a reused instance.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As PurchaseOrderRevRelTable)
        Me._MasterRevTableList.Add(_Row)
    End Sub
    ''' <summary>
    ''' Appends one line; lines are inserted in the order they were added, and each one also updates
    ''' the supplier pricing during the save.
    ''' </summary>
    Public Sub AddRevDetail(ByVal _Row As PurchaseOrderRevRelDetailTable)
        Me._DetailRevTableList.Add(_Row)
    End Sub
    ''' <summary>
    ''' Empties the line list. A Save after this, with no new lines added, fails in
    ''' SaveRevRelDetail, which refuses an empty list.
    ''' </summary>
    Public Sub ClearRevDetail()
        Me._DetailRevTableList.Clear()
    End Sub
    ''' <summary>
    ''' Empties the header list. A Save after this fails in SaveMasterRev until a new header is
    ''' added.
    ''' </summary>
    Public Sub ClearMasterRev()
        Me._MasterRevTableList.Clear()
    End Sub
#Region "Load In Form"
    ''' <summary>
    ''' Returns False for a missing or blank order number without touching the database, False when
    ''' PurchaseComm.IsAutoStoreNeed reports True for that number and company, and True otherwise.
    ''' </summary>
    Public Shared Function IsPurchaseOrderAllowToConvert(ByRef dbset As DBsetting, ByVal PurchaseOrderNo As String, ByVal CompanyId As Integer) As Boolean
        If PurchaseOrderNo Is Nothing OrElse PurchaseOrderNo.Trim = String.Empty Then
            Return False
        End If

        ' Carries the order number and company into the PurchaseComm check below.
        Dim ff As New CheckAutoStoreInfo
        ff.strPoNO = PurchaseOrderNo
        ff.intCompanyID = CompanyId

        Dim pur As New PurchaseComm(dbset)
        If pur.IsAutoStoreNeed(ff) = True Then
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Price lookup limited to items the supplier carries. With a UOM it reads the ItemOtherUOM row
    ''' for that purchase unit; without one it reads the base unit from Item. When the supplier
    ''' filter finds nothing, it falls back to GetPOItemInfobyItemCode, which ignores the supplier.
    ''' The rows carry the names of the order's lines (UOM, ItemPrice) and their line number (rowCount).
    ''' Errors are swallowed, so the caller gets an empty or partial DataSet.
    ''' </summary>
    Public Function GetPOItemInfobyItemCodeBySupplierCode(ByVal company_id As Integer, ByVal strItemCode As String, ByVal SupplierCode As String, Optional ByVal UOM As String = Nothing) As DataSet
        ' The adapter, result and builder are declared outside the Try so the Catch can dispose
        ' and close what was created. After an exception the caller gets the DataSet as it stood,
        ' possibly with no ItemInfo table.
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            strSQLString.Append("Declare @ItemNo_Cond AS nvarchar(50)" & vbCrLf)
            strSQLString.Append("Declare @UOM_Cond AS nvarchar(50)" & vbCrLf)
            ' @UOM_Cond receives the quoted UOM when one is passed, otherwise an empty nvarchar.
            ' The item rows themselves are filtered by the literal text built further down, not by
            ' this variable.
            If UOM IsNot Nothing Then
                strSQLString.Append("Select @UOM_Cond = '" & QuoteFilter(UOM) & "'" & vbCrLf)
            Else
                strSQLString.Append("Select @UOM_Cond = N''" & vbCrLf)
            End If
            strSQLString.Append("declare @SupplierCode_cond AS nvarchar(50)" & vbCrLf)
            strSQLString.Append("declare @tmpItem Table( ItemCOde " & QuoteChar & "String" & QuoteChar & ", PUOM " & QuoteChar & "String" & QuoteChar & ", Price " & QuoteChar & "Numeric" & QuoteChar & " )" & vbCrLf)
            strSQLString.Append("declare @FinalItem Table( ID_info int, ItemCOde " & QuoteChar & "String" & QuoteChar & ", PUOM " & QuoteChar & "String" & QuoteChar & ", Price " & QuoteChar & "Numeric" & QuoteChar & " )" & vbCrLf)
            strSQLString.Append("declare @ID_info int" & vbCrLf)
            strSQLString.Append("declare @HasSupplierCode_Info int" & vbCrLf)
            strSQLString.Append("declare @NoSupplierCode_Info int" & vbCrLf)
            strSQLString.Append("Select @ID_info = -1" & vbCrLf)
            strSQLString.Append("Select @HasSupplierCode_Info = 1" & vbCrLf)
            strSQLString.Append("Select @NoSupplierCode_Info = 0" & vbCrLf)
            strSQLString.Append("Insert Into @tmpItem" & vbCrLf)
            ' The UOM picks the source table. With a UOM, ItemOtherUOM rows are kept whose PUOM
            ' equals the UOM after QuoteFilter, upper-casing and trimming, so "box" becomes
            ' N'BOX'. Without one, Item rows with any non-null base UOM are kept.
            If UOM IsNot Nothing Then
                strSQLString.Append("Select ItemCode, PUOM, LatestItemPrice From ItemOtherUOM Where PUOM = N'" & QuoteFilter(UOM).ToUpper.Trim & "'" & vbCrLf)
            Else
                strSQLString.Append("Select ItemCode, UOM, LatestItemPrice From Item Where UOM IS NOT NULL" & vbCrLf)
            End If
            ' The outer query is limited to the company. The IN subquery keeps only item codes
            ' that supplieritem lists for the same company, for the upper-cased and trimmed
            ' supplier code, and equal to strItemCode. Example: item "A1" with supplier " s01"
            ' yields only A1 rows that S01 carries.
            strSQLString.Append("AND CompanyID = " & company_id & " AND ItemCode IN (Select ItemCode From supplieritem Where CompanyID = " & company_id & "")
            strSQLString.Append(" AND suppcode = N'" & QuoteFilter(SupplierCode).ToUpper.Trim & "'" & vbCrLf)
            strSQLString.Append("AND itemcode = N'" & QuoteFilter(strItemCode) & "')" & vbCrLf)
            strSQLString.Append("Select ItemCode, PUOM AS UOM, Price AS ItemPrice, 0 AS [rowCount] From @tmpItem" & vbCrLf)
            ' The connection is opened just for this fill and closed before any fallback call,
            ' which opens and closes it again on its own.
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "ItemInfo")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
            ' The fallback runs only when the query succeeded and returned zero rows. If the fill
            ' threw, control is already in the Catch and no fallback is tried. The fallback's
            ' DataSet replaces the local one and is returned as is.
            If dsResult.Tables.Contains("ItemInfo") = True Then
                If dsResult.Tables("ItemInfo").Rows.Count = 0 Then
                    dsResult = New DataSet
                    If UOM IsNot Nothing Then
                        dsResult = Me.GetPOItemInfobyItemCode(company_id, strItemCode, UOM)
                    Else
                        dsResult = Me.GetPOItemInfobyItemCode(company_id, strItemCode, Nothing)
                    End If
                End If
            End If
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Same price lookup without the supplier filter: ItemOtherUOM rows for the given purchase
    ''' unit, or Item rows for the base unit, limited to the company and an exact item code. The
    ''' result goes into table ItemInfo with columns ItemCode, UOM, ItemPrice and a constant
    ''' rowCount of 0.
    ''' </summary>
    Public Function GetPOItemInfobyItemCode(ByVal company_id As Integer, ByVal strItemCode As String, Optional ByVal UOM As String = Nothing) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            strSQLString.Append("Declare @ItemNo_Cond AS nvarchar(50)" & vbCrLf)
            strSQLString.Append("Declare @UOM_Cond AS nvarchar(50)" & vbCrLf)
            If UOM IsNot Nothing Then
                strSQLString.Append("Select @UOM_Cond = '" & QuoteFilter(UOM) & "'" & vbCrLf)
            Else
                strSQLString.Append("Select @UOM_Cond = N''" & vbCrLf)
            End If
            strSQLString.Append("declare @tmpItem Table( ItemCOde " & QuoteChar & "String" & QuoteChar & ", PUOM " & QuoteChar & "String" & QuoteChar & ", Price " & QuoteChar & "Numeric" & QuoteChar & " )" & vbCrLf)
            strSQLString.Append("declare @FinalItem Table( ID_info int, ItemCOde " & QuoteChar & "String" & QuoteChar & ", PUOM " & QuoteChar & "String" & QuoteChar & ", Price " & QuoteChar & "Numeric" & QuoteChar & " )" & vbCrLf)
            strSQLString.Append("declare @ID_info int" & vbCrLf)
            strSQLString.Append("declare @HasSupplierCode_Info int" & vbCrLf)
            strSQLString.Append("declare @NoSupplierCode_Info int" & vbCrLf)
            strSQLString.Append("Select @ID_info = -1" & vbCrLf)
            strSQLString.Append("Select @HasSupplierCode_Info = 1" & vbCrLf)
            strSQLString.Append("Select @NoSupplierCode_Info = 0" & vbCrLf)
            strSQLString.Append("Insert Into @tmpItem" & vbCrLf)
            ' Here the UOM is upper-cased and trimmed before QuoteFilter. Example: "pcs " becomes
            ' PUOM = N'PCS'.
            If UOM IsNot Nothing Then
                strSQLString.Append("Select ItemCode, PUOM, LatestItemPrice From ItemOtherUOM Where PUOM = N'" & QuoteFilter(UOM.ToUpper.Trim) & "'" & vbCrLf)
            Else
                strSQLString.Append("Select ItemCode, UOM, LatestItemPrice From Item Where UOM IS NOT NULL" & vbCrLf)
            End If
            strSQLString.Append(vbCrLf)
            ' These AND clauses continue the WHERE of whichever SELECT was chosen above, so both
            ' sources are limited to the company and the exact item code.
            strSQLString.Append("AND CompanyID = " & company_id & vbCrLf)
            strSQLString.Append("AND ItemCode = N'" & QuoteFilter(strItemCode) & "'" & vbCrLf & "Select ItemCode, PUOM AS UOM, Price AS ItemPrice, 0 AS [rowCount] From @tmpItem" & vbCrLf)
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "ItemInfo")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            ' Any failure leaves the DataSet as filled so far. The supplier lookup passes that
            ' DataSet straight back to its own caller.
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
#End Region
    ''' <summary>
    ''' Lists purchase order detail lines with their revision header, one row per line, for the
    ''' purchase-payment search. Each non-blank criteria string adds a contains match (LIKE
    ''' '%value%'), and all added conditions are combined with AND. The result table is
    ''' PurchaseOrderDetailList, unsorted.
    ''' </summary>
    Public Function GetPurchaseOrderDetailByPurchasePayment(ByVal company_id As Integer, ByVal SearchPurchaseOrderCriteria As SearchPurchaseOrderCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim Condition_String As String
            Condition_String = String.Empty
            ' Trim is called on every criteria string, so none may be Nothing.
            ' SearchPurchaseOrderCriteria starts them as empty strings; a field set to Nothing
            ' throws, and the Catch turns that into an empty result. In this search
            ' strPurchasePaymentNo is matched against purchasemaster.txnno.
            If SearchPurchaseOrderCriteria.strPurchasePaymentNo.Trim <> String.Empty Then
                Condition_String += " AND purchasemaster.txnno LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strPurchasePaymentNo) & "%'"
            End If
            If SearchPurchaseOrderCriteria.strSupplier.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.suppcode LIKE N'%" & QuoteFilter(SearchPurchaseOrderCriteria.strSupplier) & "%'"
            End If
            ' In this search strPoNo is matched against purchasemaster.podocno.
            If SearchPurchaseOrderCriteria.strPoNo.Trim <> String.Empty Then
                Condition_String += " AND purchasemaster.podocno LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strPoNo) & "%'"
            End If
            If SearchPurchaseOrderCriteria.strStatus.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.Status LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strStatus) & "%'"
            End If
            If SearchPurchaseOrderCriteria.SupplierName.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.SuppName LIKE N'%" & QuoteFilter(SearchPurchaseOrderCriteria.SupplierName) & "%'"
            End If
            If SearchPurchaseOrderCriteria.CreatorUser.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.Creator LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.CreatorUser) & "%'"
            End If
            If SearchPurchaseOrderCriteria.ModUser.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.ModUser LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.ModUser) & "%'"
            End If
            ' The date range applies only when both ends differ from the time-only midnight value
            ' that an unassigned Date holds. BETWEEN includes both ends, and both dates are
            ' written as text in the dateformat pattern. Example: a From date with To left
            ' unassigned adds no date filter at all.
            If IsDate(SearchPurchaseOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchPurchaseOrderCriteria.TxnDateTo) Then
                If SearchPurchaseOrderCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchPurchaseOrderCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    Condition_String += " AND purchasemasterrev.txndate between '" & Format(SearchPurchaseOrderCriteria.TxnDateFrom, dateformat) & "' and '" & Format(SearchPurchaseOrderCriteria.TxnDateTo, dateformat) & "'"
                End If
            End If
            ' Master, detail and revision rows are joined on Revtxnno. Only the lines of the
            ' revision each master row currently points to appear, and Total is each line's
            ' CurrLinetotal.
            strSQLString.Append("SELECT purchasemaster.Txnno AS PPNo, purchasemaster.podocno as PONo, purchasemasterdetail.itemcode, purchasemasterdetail.description, " & vbCrLf)
            strSQLString.Append("purchasemasterrev.SuppCode, purchasemasterrev.SuppName, purchasemasterrev.Creator, purchasemasterrev.Txndate, purchasemasterdetail.CurrLinetotal AS Total" & vbCrLf)
            strSQLString.Append("FROM purchasemaster Inner Join purchasemasterdetail ON purchasemaster.Revtxnno = purchasemasterdetail.Revtxnno" & vbCrLf)
            strSQLString.Append("INNER JOIN purchasemasterrev ON purchasemaster.revtxnno = purchasemasterrev.revtxnno" & vbCrLf)
            ' The company filter is the first condition, which is why every optional condition
            ' begins with AND.
            strSQLString.Append("WHERE purchasemaster.CompanyID = " & company_id & "")
            If Condition_String.Trim <> String.Empty Then
                strSQLString.Append(Condition_String)
            End If
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "PurchaseOrderDetailList")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Same search over the goods-receipt tables grn_master, grn_masterdetail and grn_masterrev.
    ''' The rows go into GoodsReceiveList, newest receipt numbers first. strGRNNo matches the
    ''' receipt number and strPoNo matches grn_master.podocno; the remaining fields match revision
    ''' columns by contains.
    ''' </summary>
    Public Function GetPurchaseOrderDetailByGRN(ByVal company_id As Integer, ByVal SearchPurchaseOrderCriteria As SearchPurchaseOrderCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim Condition_String As String
            Condition_String = String.Empty
            If SearchPurchaseOrderCriteria.strGRNNo.Trim <> String.Empty Then
                Condition_String += " AND grn_master.txnno LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strGRNNo) & "%'"
            End If
            If SearchPurchaseOrderCriteria.strSupplier.Trim <> String.Empty Then
                Condition_String += " AND grn_masterrev.suppcode LIKE N'%" & QuoteFilter(SearchPurchaseOrderCriteria.strSupplier) & "%'"
            End If
            If SearchPurchaseOrderCriteria.strPoNo.Trim <> String.Empty Then
                Condition_String += " AND grn_master.podocno LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strPoNo) & "%'"
            End If
            If SearchPurchaseOrderCriteria.strStatus.Trim <> String.Empty Then
                Condition_String += " AND grn_masterrev.Status LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strStatus) & "%'"
            End If
            If SearchPurchaseOrderCriteria.SupplierName.Trim <> String.Empty Then
                Condition_String += " AND grn_masterrev.SuppName LIKE N'%" & QuoteFilter(SearchPurchaseOrderCriteria.SupplierName) & "%'"
            End If
            If SearchPurchaseOrderCriteria.CreatorUser.Trim <> String.Empty Then
                Condition_String += " AND grn_masterrev.Creator LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.CreatorUser) & "%'"
            End If
            If SearchPurchaseOrderCriteria.ModUser.Trim <> String.Empty Then
                Condition_String += " AND grn_masterrev.ModUser LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.ModUser) & "%'"
            End If
            If IsDate(SearchPurchaseOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchPurchaseOrderCriteria.TxnDateTo) Then
                If SearchPurchaseOrderCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchPurchaseOrderCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    Condition_String += " AND grn_masterrev.txndate between '" & Format(SearchPurchaseOrderCriteria.TxnDateFrom, dateformat) & "' and '" & Format(SearchPurchaseOrderCriteria.TxnDateTo, dateformat) & "'"
                End If
            End If
            strSQLString.Append("SELECT grn_master.Txnno AS GRNNo, grn_master.podocno as PONo," & vbCrLf)
            strSQLString.Append("grn_masterdetail.itemcode, grn_masterdetail.description, " & vbCrLf)
            strSQLString.Append("grn_masterrev.SuppCode, grn_masterrev.SuppName, grn_masterrev.Creator, grn_masterrev.Txndate, grn_masterdetail.CurrLinetotal AS Total" & vbCrLf)
            strSQLString.Append("FROM grn_master Inner Join grn_masterdetail ON grn_master.Revtxnno = grn_masterdetail.Revtxnno" & vbCrLf)
            strSQLString.Append("INNER JOIN grn_masterrev ON grn_master.revtxnno = grn_masterrev.revtxnno" & vbCrLf)
            strSQLString.Append("WHERE grn_master.CompanyID = " & company_id & "")
            If Condition_String.Trim <> String.Empty Then
                strSQLString.Append(Condition_String)
            End If
            ' The ORDER BY must come after all optional conditions, so it is appended last.
            strSQLString.Append(vbCrLf & "Order By grn_master.txnno DESC" & vbCrLf)
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "GoodsReceiveList")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Order search without payment or receipt context. Here strPoNo matches purchasemaster.txnno,
    ''' and the result is PurchaseOrderDetailList, with one unsorted row for each detail line of
    ''' each order's current revision.
    ''' </summary>
    Public Function GetPurchaseOrderDetail(ByVal company_id As Integer, ByVal SearchPurchaseOrderCriteria As SearchPurchaseOrderCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim Condition_String As String
            Condition_String = String.Empty
            If SearchPurchaseOrderCriteria.strSupplier.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.suppcode LIKE N'%" & QuoteFilter(SearchPurchaseOrderCriteria.strSupplier) & "%'"
            End If
            If SearchPurchaseOrderCriteria.strPoNo.Trim <> String.Empty Then
                Condition_String += " AND purchasemaster.txnno LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strPoNo) & "%'"
            End If
            If SearchPurchaseOrderCriteria.strStatus.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.Status LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.strStatus) & "%'"
            End If
            If SearchPurchaseOrderCriteria.SupplierName.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.SuppName LIKE N'%" & QuoteFilter(SearchPurchaseOrderCriteria.SupplierName) & "%'"
            End If
            If SearchPurchaseOrderCriteria.CreatorUser.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.Creator LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.CreatorUser) & "%'"
            End If
            If SearchPurchaseOrderCriteria.ModUser.Trim <> String.Empty Then
                Condition_String += " AND purchasemasterrev.ModUser LIKE '%" & QuoteFilter(SearchPurchaseOrderCriteria.ModUser) & "%'"
            End If
            If IsDate(SearchPurchaseOrderCriteria.TxnDateFrom) AndAlso IsDate(SearchPurchaseOrderCriteria.TxnDateTo) Then
                If SearchPurchaseOrderCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchPurchaseOrderCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    Condition_String += " AND purchasemasterrev.txndate between '" & Format(SearchPurchaseOrderCriteria.TxnDateFrom, dateformat) & "' and '" & Format(SearchPurchaseOrderCriteria.TxnDateTo, dateformat) & "'"
                End If
            End If
            strSQLString.Append("SELECT purchasemaster.Txnno AS PONo, purchasemasterdetail.itemcode, purchasemasterdetail.description, " & vbCrLf)
            strSQLString.Append("purchasemasterrev.SuppCode, purchasemasterrev.SuppName, purchasemasterrev.Creator, purchasemasterrev.Txndate, purchasemasterdetail.CurrLinetotal AS Total" & vbCrLf)
            strSQLString.Append("FROM purchasemaster Inner Join purchasemasterdetail ON purchasemaster.Revtxnno = purchasemasterdetail.Revtxnno" & vbCrLf)
            strSQLString.Append("INNER JOIN purchasemasterrev ON purchasemaster.revtxnno = purchasemasterrev.revtxnno" & vbCrLf)
            strSQLString.Append("WHERE purchasemaster.CompanyID = " & company_id & "")
            If Condition_String.Trim <> String.Empty Then
                strSQLString.Append(Condition_String)
            End If
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "PurchaseOrderDetailList")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Lookup of orders for billing: number, date, supplier, currency and ratio from each master
    ''' row joined to its current revision. The rows go into table Lookup_PONOInfo, newest number
    ''' first. The method uses the caller's DBsetting and opens and closes it itself.
    ''' </summary>
    Public Shared Function Lookup_PONOForBill(ByRef dbset As DBsetting, ByVal company_id As Integer, Optional ByVal SearchCriteria As SearchPurchaseOrderCriteria = Nothing) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing

        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            strSQLString.Append("SELECT txnno AS PONo, txndate, suppcode, CurrRatio, currency " & vbCrLf)
            strSQLString.Append("FROM Purchasemaster, Purchasemasterrev " & vbCrLf)
            strSQLString.Append("WHERE purchasemaster.revtxnno = purchasemasterrev.revtxnno " & vbCrLf)
            strSQLString.Append("AND purchasemaster.CompanyId=" & company_id & vbCrLf)
            ' Orders are left out when their status equals the Description of a Status_Table entry
            ' for purchasemaster.Status whose ID_value is Void or Delete.
            strSQLString.Append("AND purchasemaster.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in (N'Void', N'Delete'))" & vbCrLf)
            ' The supplier filter is an exact match, added whenever the criteria object and
            ' strSupplier are not Nothing. SearchPurchaseOrderCriteria starts strSupplier as an
            ' empty string, so a criteria object with no supplier set filters on suppcode = N''
            ' rather than returning every supplier.
            If SearchCriteria IsNot Nothing AndAlso SearchCriteria.strSupplier IsNot Nothing Then
                strSQLString.Append("AND purchasemasterrev.suppcode = N'" & QuoteFilter(SearchCriteria.strSupplier) & "'" & vbCrLf)
            End If
            strSQLString.Append("Order By purchasemaster.txnno DESC" & vbCrLf)
            dbset.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = dbset.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "Lookup_PONOInfo")
            SQLAdapter.Dispose()
            dbset.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            dbset.CloseDB()
            strSQLString = Nothing
        End Try

        Return dsResult
    End Function
    ''' <summary>
    ''' Same lookup without the supplier filter and without ordering; the rows go into table
    ''' AllPONoInfo.
    ''' </summary>
    Public Shared Function Lookup_PONO(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing

        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            strSQLString.Append("SELECT txnno AS PONo, txndate, suppcode, CurrRatio, currency " & vbCrLf)
            strSQLString.Append("FROM Purchasemaster, Purchasemasterrev " & vbCrLf)
            strSQLString.Append("WHERE purchasemaster.revtxnno = purchasemasterrev.revtxnno AND purchasemaster.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in (N'Void', N'Delete'))" & vbCrLf)
            strSQLString.Append("AND purchasemaster.CompanyId=" & company_id & vbCrLf)
            dbset.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = dbset.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "AllPONoInfo")
            SQLAdapter.Dispose()
            dbset.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            dbset.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Builds an empty master-row DataSet for the form. ByRef lets it replace whatever DataSet the
    ''' caller passed with a new one holding only MasterTable. Columns added without a type are
    ''' String, and each DataType is set right after Add while the table still has no rows.
    ''' </summary>
    Public Shared Sub FillPurchaseOrderMasterScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("MasterTable")
        ds.Tables("MasterTable").Columns.Add("RevTxnNo")
        ds.Tables("MasterTable").Columns.Add("RevisionNo")
        ' RevTxnNo becomes Integer while RevisionNo, Status and TxnDate stay String; only ModDate
        ' and RequestDeliveryDate are typed as Date.
        ds.Tables("MasterTable").Columns("RevTxnNo").DataType = GetType(Integer)
        ds.Tables("MasterTable").Columns.Add("Status")
        ds.Tables("MasterTable").Columns.Add("TxnDate")
        ds.Tables("MasterTable").Columns.Add("ModDate")
        ds.Tables("MasterTable").Columns("ModDate").DataType = GetType(Date)
        ds.Tables("MasterTable").Columns.Add("ModUser")
        ds.Tables("MasterTable").Columns.Add("SuppCode")
        ds.Tables("MasterTable").Columns.Add("SuppName")
        ds.Tables("MasterTable").Columns.Add("Creator")
        ds.Tables("MasterTable").Columns.Add("BillTo")
        ds.Tables("MasterTable").Columns.Add("Contact")
        ds.Tables("MasterTable").Columns.Add("FaxNo")
        ds.Tables("MasterTable").Columns.Add("TelNo")
        ds.Tables("MasterTable").Columns.Add("PayTerm")
        ds.Tables("MasterTable").Columns.Add("Currency")
        ds.Tables("MasterTable").Columns.Add("ShipTo")
        ds.Tables("MasterTable").Columns.Add("ShipID")
        ds.Tables("MasterTable").Columns.Add("ShipToSame")
        ' ShipToSame defaults to False, so a new row holds a real Boolean rather than DBNull.
        ds.Tables("MasterTable").Columns("ShipToSame").DataType = GetType(Boolean)
        ds.Tables("MasterTable").Columns("ShipToSame").DefaultValue = False
        ds.Tables("MasterTable").Columns.Add("RequestDeliveryDate")
        ds.Tables("MasterTable").Columns("RequestDeliveryDate").DataType = GetType(Date)
        ds.Tables("MasterTable").Columns.Add("TaxID")
        ds.Tables("MasterTable").Columns("TaxID").DataType = GetType(Integer)
        ds.Tables("MasterTable").Columns.Add("Remark")
        ds.Tables("MasterTable").Columns.Add("DeliveryCharges")
        ds.Tables("MasterTable").Columns("DeliveryCharges").DataType = GetType(Double)
        ds.Tables("MasterTable").Columns.Add("NetAmount")
        ds.Tables("MasterTable").Columns("NetAmount").DataType = GetType(Double)
        ds.Tables("MasterTable").Columns.Add("CurrRatio")
        ds.Tables("MasterTable").Columns("CurrRatio").DataType = GetType(Double)
        ' ReserveCol1 to ReserveCol8 and ReserveCol15 stay String, ReserveCol9 and ReserveCol10
        ' are Date, and ReserveCol11 to ReserveCol14 are Double, matching the field types of
        ' PurchaseOrderRevRelTable.
        ds.Tables("MasterTable").Columns.Add("ReserveCol1")
        ds.Tables("MasterTable").Columns.Add("ReserveCol2")
        ds.Tables("MasterTable").Columns.Add("ReserveCol3")
        ds.Tables("MasterTable").Columns.Add("ReserveCol4")
        ds.Tables("MasterTable").Columns.Add("ReserveCol5")
        ds.Tables("MasterTable").Columns.Add("ReserveCol6")
        ds.Tables("MasterTable").Columns.Add("ReserveCol7")
        ds.Tables("MasterTable").Columns.Add("ReserveCol8")
        ds.Tables("MasterTable").Columns.Add("ReserveCol9")
        ds.Tables("MasterTable").Columns("ReserveCol9").DataType = GetType(Date)
        ds.Tables("MasterTable").Columns.Add("ReserveCol10")
        ds.Tables("MasterTable").Columns("ReserveCol10").DataType = GetType(Date)
        ds.Tables("MasterTable").Columns.Add("ReserveCol11")
        ds.Tables("MasterTable").Columns("ReserveCol11").DataType = GetType(Double)
        ds.Tables("MasterTable").Columns.Add("ReserveCol12")
        ds.Tables("MasterTable").Columns("ReserveCol12").DataType = GetType(Double)
        ds.Tables("MasterTable").Columns.Add("ReserveCol13")
        ds.Tables("MasterTable").Columns("ReserveCol13").DataType = GetType(Double)
        ds.Tables("MasterTable").Columns.Add("ReserveCol14")
        ds.Tables("MasterTable").Columns("ReserveCol14").DataType = GetType(Double)
        ds.Tables("MasterTable").Columns.Add("ReserveCol15")
        ' the screen's row number and new-record flag (XtraFrmPurchaseOrder.ClearGridDetail)
        ds.Tables("MasterTable").Columns.Add("AutoRowNo")
        ds.Tables("MasterTable").Columns.Add("IsNewRecord", GetType(Boolean))
    End Sub
    ''' <summary>
    ''' Builds the empty line table DetailTable in a new DataSet, replacing the caller's. ItemPrice,
    ''' the line totals and CurrRatio are Double, while Qty, UOM, TaxScheme and TaxAmount stay
    ''' String. rowCount is the Integer column that the item lookups fill with 0.
    ''' </summary>
    Public Shared Sub FillPurchaseOrderDetailScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet
        ds.Tables.Add("DetailTable")
        ds.Tables("DetailTable").Columns.Add("RevTxnNo", GetType(Integer))
        ds.Tables("DetailTable").Columns.Add("rowCount", GetType(Integer))
        ds.Tables("DetailTable").Columns.Add("ItemCode")
        ds.Tables("DetailTable").Columns.Add("Description")
        ds.Tables("DetailTable").Columns.Add("SuppItemCode")
        ds.Tables("DetailTable").Columns.Add("Qty")
        ds.Tables("DetailTable").Columns.Add("UOM")
        ds.Tables("DetailTable").Columns.Add("ItemPrice")
        ds.Tables("DetailTable").Columns("ItemPrice").DataType = GetType(Double)
        ds.Tables("DetailTable").Columns.Add("FromCurr")
        ds.Tables("DetailTable").Columns.Add("ToCurr")
        ds.Tables("DetailTable").Columns.Add("Linetotal", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("UnitPrice", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("LocalLinetotal", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("TaxScheme")
        ds.Tables("DetailTable").Columns.Add("TaxAmount")
        ds.Tables("DetailTable").Columns.Add("CurrRatio", GetType(Double))
        ds.Tables("DetailTable").Columns.Add("ReserveCol1")
        ds.Tables("DetailTable").Columns("ReserveCol1").DataType = GetType(Double)
        ds.Tables("DetailTable").Columns.Add("ReserveCol2")
        ds.Tables("DetailTable").Columns("ReserveCol2").DataType = GetType(Double)
        ds.Tables("DetailTable").Columns.Add("ReserveCol3")
        ds.Tables("DetailTable").Columns.Add("ReserveCol4")
        ds.Tables("DetailTable").Columns.Add("ReserveCol5")
    End Sub
    ''' <summary>
    ''' Reads every attachment row linked to the revision from grn_master_attachment into
    ''' AttachmentTable. SaveAttachment and RemoveTxnAttachment write the same table, and rows
    ''' detached there carry RevTxnNo 0, so only a query for revision 0 returns them.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            strSQLString.Append("Select * From grn_master_attachment" & vbCrLf)
            strSQLString.Append("Where RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "AttachmentTable")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Loads the order master and revision header for conversion to a purchase payment, into
    ''' TransactionMasterTable. Only strType "ByPONo" builds a statement. Any other value leaves the
    ''' command text empty, Fill throws, and the Catch returns the empty DataSet.
    ''' </summary>
    Public Function GetTransactionMasterConvertToPurchasePayment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim OrderBySQL As String
            OrderBySQL = String.Empty
            Select Case TxnCriteria.strType
                Case "ByPONo"
                    ' The row must match both the order number and the revision number given. Both
                    ' star lists contain RevTxnNo, and purchasemaster.RevTxnNo is selected once
                    ' more after them.
                    strSQLString.Append("SELECT purchasemaster.*, purchasemasterrev.*, purchasemaster.RevTxnNo" & vbCrLf & "FROM purchasemaster, purchasemasterrev" & vbCrLf & "WHERE purchasemaster.Txnno = N'" & QuoteFilter(TxnCriteria.strPONoNo) & "'" & vbCrLf)
                    strSQLString.Append("AND purchasemaster.revtxnno = purchasemasterrev.revtxnno " & vbCrLf)

                    ' Excludes orders whose status equals the Description of the FC or Void entry
                    ' for purchasemaster.Status.
                    strSQLString.Append("AND purchasemaster.status NOT IN  (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in ('FC','Void'))" & vbCrLf)

                    ' Excludes the order when its status equals the description of any
                    ' Extra_Rev_Rel status recorded for a conversion of this revision to type PI
                    ' or GR.
                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From Extra_Rev_Rel, Status_Table" & vbCrLf)
                    strSQLString.Append("Where Extra_Rev_Rel.ExtraRevTxnNo = purchasemaster.RevTxnNo" & vbCrLf)
                    strSQLString.Append("AND Extra_Rev_Rel.ToType IN ( N'PI' ,N'GR')" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = Extra_Rev_Rel.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'Extra_Rev_Rel.Status')" & vbCrLf)


                    ' The last exclusion compares the order's status with Status_Table
                    ' descriptions of PurchasePaymentMaster groups. A group qualifies when its
                    ' status equals the highest status among non-void payments made from this
                    ' revision and its payment number equals the order number.
                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From purchasemaster pm, PurchasePaymentMaster, Status_Table" & vbCrLf)
                    strSQLString.Append("Where pm.Txnno=pm.Txnno AND pm.RevTxnNo = PurchasePaymentMaster.FromRevNo AND PurchasePaymentMaster.Txnno=pm.Txnno" & vbCrLf)
                    strSQLString.Append("Group By PurchasePaymentMaster.status, FromRevNo, PurchasePaymentMaster.Txnno, Status_Table.Description" & vbCrLf)
                    strSQLString.Append("Having PurchasePaymentMaster.status= (select max(status) FROM PurchasePaymentMaster WHERE purchasemaster.RevTxnNo = PurchasePaymentMaster.FromRevNo and Void = '0')" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.Txnno=purchasemaster.Txnno" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = PurchasePaymentMaster.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'PurchasePaymentMaster.Status'" & vbCrLf)
                    strSQLString.Append(")" & vbCrLf)


                    ' The revision filter comes after the subqueries have closed their
                    ' parentheses, so it applies to the outer query.
                    strSQLString.Append("AND Purchasemaster.RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
            End Select
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "TransactionMasterTable")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Counterpart for conversion to goods receiving. It reads grn_master and grn_masterrev rows
    ''' whose receipt number equals strPONoNo and whose revision equals intRevTxnNo, with the same
    ''' status exclusions as the payment conversion. The difference is that the Extra_Rev_Rel check
    ''' here looks at conversions to PI or PP.
    ''' </summary>
    Public Function GetTransactionMasterConvertToGoodsReceiving(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim OrderBySQL As String
            OrderBySQL = String.Empty
            Select Case TxnCriteria.strType
                Case "ByPONo"
                    strSQLString.Append("SELECT grn_master.*, grn_masterrev.*, grn_master.RevTxnNo" & vbCrLf & "FROM grn_master, grn_masterrev" & vbCrLf & "WHERE grn_master.Txnno = N'" & QuoteFilter(TxnCriteria.strPONoNo) & "'" & vbCrLf)
                    strSQLString.Append("AND grn_master.revtxnno = grn_masterrev.revtxnno " & vbCrLf)

                    strSQLString.Append("AND grn_master.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='grn_master.Status' AND ID_value in ('FC','Void'))" & vbCrLf)

                    strSQLString.Append("AND grn_master.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From Extra_Rev_Rel, Status_Table" & vbCrLf)
                    strSQLString.Append("Where Extra_Rev_Rel.ExtraRevTxnNo = grn_master.RevTxnNo" & vbCrLf)
                    strSQLString.Append("AND Extra_Rev_Rel.ToType IN ( N'PI' ,N'PP')" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = Extra_Rev_Rel.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'Extra_Rev_Rel.Status')" & vbCrLf)

                    strSQLString.Append("AND grn_master.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From grn_master gm, PurchasePaymentMaster, Status_Table" & vbCrLf)
                    strSQLString.Append("Where gm.Txnno=gm.Txnno" & vbCrLf)
                    strSQLString.Append("AND gm.RevTxnNo = PurchasePaymentMaster.FromRevNo" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.Txnno=gm.Txnno" & vbCrLf)
                    strSQLString.Append("Group By PurchasePaymentMaster.status, FromRevNo, PurchasePaymentMaster.Txnno, Status_Table.Description" & vbCrLf)
                    strSQLString.Append("Having PurchasePaymentMaster.status= (select max(status) FROM PurchasePaymentMaster WHERE grn_master.RevTxnNo = PurchasePaymentMaster.FromRevNo and Void = '0')" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.Txnno=grn_master.Txnno" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = PurchasePaymentMaster.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'PurchasePaymentMaster.Status'" & vbCrLf)
                    strSQLString.Append(")" & vbCrLf)

                    strSQLString.Append("AND grn_master.RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
            End Select
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "TransactionMasterTable")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Loads an order's master and header into TransactionMasterTable. "ByPONo" matches number and
    ''' revision with the same exclusions as the payment conversion. "ByDO" matches the revision
    ''' only and adds the custom columns. Any other strType makes the fill fail and returns an empty
    ''' DataSet.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim OrderBySQL As String
            OrderBySQL = String.Empty
            Select Case TxnCriteria.strType
                Case "ByPONo"
                    strSQLString.Append("SELECT purchasemaster.*, purchasemasterrev.*, purchasemaster.RevTxnNo" & vbCrLf & "FROM purchasemaster, purchasemasterrev" & vbCrLf & "WHERE purchasemaster.Txnno = N'" & QuoteFilter(TxnCriteria.strPONoNo) & "'" & vbCrLf)
                    strSQLString.Append("AND purchasemaster.revtxnno = purchasemasterrev.revtxnno " & vbCrLf)

                    strSQLString.Append("AND purchasemaster.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in ('FC','Void'))" & vbCrLf)

                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From Extra_Rev_Rel, Status_Table" & vbCrLf)
                    strSQLString.Append("Where Extra_Rev_Rel.ExtraRevTxnNo = purchasemaster.RevTxnNo" & vbCrLf)
                    strSQLString.Append("AND Extra_Rev_Rel.ToType IN ( N'PI' , N'GR')" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = Extra_Rev_Rel.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'Extra_Rev_Rel.Status')" & vbCrLf)


                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From purchasemaster pm, PurchasePaymentMaster, Status_Table" & vbCrLf)
                    'pm : PurchaseMaster
                    strSQLString.Append("Where pm.Txnno=pm.Txnno" & vbCrLf)
                    strSQLString.Append("AND pm.RevTxnNo = PurchasePaymentMaster.FromRevNo" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.Txnno=pm.Txnno" & vbCrLf)
                    strSQLString.Append("Group By PurchasePaymentMaster.status, FromRevNo, PurchasePaymentMaster.Txnno, Status_Table.Description" & vbCrLf)
                    strSQLString.Append("Having PurchasePaymentMaster.status= (select max(status) FROM PurchasePaymentMaster WHERE purchasemaster.RevTxnNo = PurchasePaymentMaster.FromRevNo and Void = '0')" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.Txnno=purchasemaster.Txnno" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = PurchasePaymentMaster.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'PurchasePaymentMaster.Status'" & vbCrLf)
                    strSQLString.Append(")" & vbCrLf)

                    strSQLString.Append("AND Purchasemaster.RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
                Case "ByDO"
                    ' clsCustomInfoOp is prepared for PurchaseMaster, and its GetColStrBuilderAs
                    ' text is appended straight after "suppName,". That text must therefore supply
                    ' at least one column expression; an empty string would leave a trailing comma
                    ' before FROM.
                    Dim _CustomOp As New clsCustomInfoOp
                    _CustomOp.RestoreCustomLName("PurchaseMaster")
                    _CustomOp.ReserveColStr("PurchaseMaster")
                    Dim s As String
                    s = _CustomOp.GetColStrBuilderAs
                    ' The first column is an empty nvarchar with no name, so the filled table
                    ' gives it a generated column name.
                    strSQLString.Append("Select Convert(nvarchar(50),'',100)," & vbCrLf)
                    strSQLString.Append("purchasemaster.*," & vbCrLf)
                    strSQLString.Append("purchasemasterrev.Currency," & vbCrLf)
                    strSQLString.Append("purchasemasterrev.CurrRatio, " & vbCrLf)
                    strSQLString.Append("purchasemasterrev.TaxID," & vbCrLf)
                    strSQLString.Append("purchasemasterrev.SuppCode," & vbCrLf)
                    strSQLString.Append("purchasemasterrev.suppName," & vbCrLf)
                    strSQLString.Append(s)
                    strSQLString.Append(vbCrLf & "FROM purchasemaster, purchasemasterrev" & vbCrLf)
                    ' This branch joins master and revision on txnno rather than revtxnno, and the
                    ' final filter is on purchasemaster.RevTxnNo only, with no order-number
                    ' condition.
                    strSQLString.Append("WHERE purchasemaster.txnno = purchasemasterrev.txnno" & vbCrLf)
                    strSQLString.Append("AND purchasemaster.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in (N'FC',N'Void'))" & vbCrLf)
                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From Extra_Rev_Rel, Status_Table" & vbCrLf)
                    strSQLString.Append("Where Extra_Rev_Rel.ExtraRevTxnNo = purchasemaster.RevTxnNo" & vbCrLf)
                    ' Here only PI conversions whose status is not FC can exclude the order, and
                    ' any payment from this revision that is not flagged Void = '1' excludes it
                    ' too.
                    strSQLString.Append("AND Extra_Rev_Rel.ToType IN ( N'PI' )" & vbCrLf)
                    strSQLString.Append("AND Extra_Rev_Rel.Status NOT IN ( N'FC')" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = Extra_Rev_Rel.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'Extra_Rev_Rel.Status')" & vbCrLf)
                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From PurchasePaymentMaster, Status_Table" & vbCrLf)
                    strSQLString.Append("Where PurchasePaymentMaster.FromRevNo = purchasemaster.RevTxnNo AND PurchasePaymentMaster.Void <> '1'" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = PurchasePaymentMaster.Status AND Status_Table.ID_field = 'PurchasePaymentMaster.Status')" & vbCrLf)
                    strSQLString.Append("AND purchasemaster.RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
            End Select
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "TransactionMasterTable")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try

        Return dsResult
    End Function
    ''' <summary>
    ''' Loads lines for conversion to goods receiving into one table, TransactionDetailTable. First
    ''' come the grn_masterdetail lines of the receipt numbered strPONoNo at revision intRevTxnNo,
    ''' then the purchasemasterdetail lines of the order with that number and revision. The second
    ''' fill targets the same table name, so it appends its rows and adds any columns the first
    ''' lacked; each block stays in line order.
    ''' </summary>
    Public Function GetTransactionDetailConvertToGoodsReceiving(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Dim strSQLString01 As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            strSQLString01 = New StringBuilder
            Dim strOrderBy As String
            strOrderBy = String.Empty
            Select Case TxnCriteria.strType
                Case "ByPONo"
                    strSQLString.Append("Select grn_masterdetail.*" & vbCrLf)
                    strSQLString.Append("From grn_masterdetail, grn_master" & vbCrLf & "Where  grn_master.Txnno = N'" & QuoteFilter(TxnCriteria.strPONoNo) & "'" & vbCrLf)
                    strSQLString.Append("AND grn_masterdetail.RevTxnNo = grn_master.RevTxnNo" & vbCrLf)
                    ' Receipts are left out when their status matches the Void or Delete
                    ' description, the description of any grn_Extra_Rev_Rel status for this
                    ' revision, or the description of a payment from this revision that is neither
                    ' status 'Void' nor flagged Void = '1'.
                    strSQLString.Append("AND grn_master.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='grn_master.Status' AND ID_value in (N'Void', N'Delete'))" & vbCrLf)
                    strSQLString.Append("AND grn_master.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From grn_Extra_Rev_Rel, Status_Table" & vbCrLf)
                    strSQLString.Append("Where grn_Extra_Rev_Rel.ExtraRevTxnNo = grn_master.RevTxnNo" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = grn_Extra_Rev_Rel.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'grn_Extra_Rev_Rel.Status')" & vbCrLf)
                    strSQLString.Append("AND grn_master.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From PurchasePaymentMaster, Status_Table" & vbCrLf)
                    strSQLString.Append("Where PurchasePaymentMaster.FromTxnno = grn_master.Txnno" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.FromRevNo = grn_master.RevTxnNo" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.status NOT IN ('Void')" & vbCrLf)
                    strSQLString.Append("AND PurchasePaymentMaster.Void <> '1'" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = PurchasePaymentMaster.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'PurchasePaymentMaster.Status')" & vbCrLf)
                    strSQLString.Append("AND grn_master.RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
                    strSQLString.Append("Order By grn_masterdetail.LineNo" & vbCrLf)

                    strSQLString01.Append("Select purchasemasterDetail.*" & vbCrLf)
                    strSQLString01.Append("From purchasemasterdetail, purchasemaster" & vbCrLf & "Where  purchasemaster.Txnno = N'" & QuoteFilter(TxnCriteria.strPONoNo) & "'" & vbCrLf)
                    strSQLString01.Append("AND purchasemasterDetail.RevTxnNo = purchasemaster.RevTxnNo" & vbCrLf)
                    strSQLString01.Append("AND purchasemaster.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in (N'Void', N'Delete'))" & vbCrLf)
                    strSQLString01.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString01.Append("From purchasemaster_Extra_Rev_Rel, Status_Table" & vbCrLf)
                    strSQLString01.Append("Where purchasemaster_Extra_Rev_Rel.ExtraRevTxnNo = purchasemaster.RevTxnNo" & vbCrLf)
                    strSQLString01.Append("AND Status_Table.ID_value = purchasemaster_Extra_Rev_Rel.Status" & vbCrLf)
                    strSQLString01.Append("AND Status_Table.ID_field = 'purchasemaster_Extra_Rev_Rel.Status')" & vbCrLf)
                    strSQLString01.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString01.Append("From PurchasePaymentMaster, Status_Table" & vbCrLf)
                    strSQLString01.Append("Where PurchasePaymentMaster.FromRevNo = purchasemaster.RevTxnNo AND PurchasePaymentMaster.Void <> '1'" & vbCrLf)
                    strSQLString01.Append("AND Status_Table.ID_value = PurchasePaymentMaster.Status AND Status_Table.ID_field = 'PurchasePaymentMaster.Status')" & vbCrLf)
                    strSQLString01.Append("AND purchasemaster.RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
                    strSQLString01.Append("Order By purchasemasterdetail.LineNo" & vbCrLf)
            End Select
            ' Only ByPONo fills both builders. For any other strType the first fill fails on empty
            ' command text and the Catch returns an empty DataSet.
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "TransactionDetailTable")
            SQLAdapter.SelectCommand.CommandText = strSQLString01.ToString
            SQLAdapter.Fill(dsResult, "TransactionDetailTable")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Gathers payment lines for an order from its confirmed receipts. It finds every grn_master
    ''' revision whose header status is 'GD' and whose PODocNo equals the order number, then asks
    ''' clsNewGoodsReceiving for each receipt's payment-conversion lines. Those lines are copied
    ''' into a table shaped by clsNewPurchasePayment.FillPurchasePaymentDetailScheme. An order with
    ''' no such receipt yields that table renamed to TransactionDetailTable but empty.
    ''' </summary>
    Public Function GetTransactionDetailConvertToPurchasePayment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing

        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim strOrderBy As String
            strOrderBy = String.Empty
            Select Case TxnCriteria.strType
                Case "ByPONo"
                    Dim strSQLString002 As String = "Select *  From grn_Master Where txnno in (Select txnno from grn_masterrev WHERE Status ='GD')"
                    Dim revno As Integer = -1
                    Dim selectcmd As New SqlClient.SqlCommand
                    Me.m_DBSetting.OpenDB()
                    Dim dsResult002 As New DataSet
                    selectcmd.Connection = Me.m_DBSetting.DBConnection
                    ' Each result row gives one receipt's number and revision. The connection is
                    ' closed right after this fill, before the per-receipt calls, which use the
                    ' same DBsetting.
                    selectcmd.CommandText = "Select grn_masterrev.RevTxnNo, grn_master.TxnNo From grn_masterrev inner join grn_master on grn_master.revtxnno = grn_masterrev.revtxnno where grn_masterrev.status ='GD' AND grn_master.PODocNo ='" & QuoteFilter(TxnCriteria.strPONoNo) & "'"

                    SQLAdapter.SelectCommand = selectcmd
                    SQLAdapter.Fill(dsResult002, "Temp")
                    Me.m_DBSetting.CloseDB()
                    ' A new empty DataSet is returned when the Temp table is missing. The usual
                    ' no-receipt case does not return here: it continues with zero rows and
                    ' returns the empty, renamed table.
                    If dsResult002 Is Nothing Then
                        Return New DataSet
                    Else
                        If dsResult002.Tables.Contains("Temp") = False Then
                            Return New DataSet
                        End If
                    End If

                    Dim PODetailDS As New DataSet
                    clsNewPurchasePayment.FillPurchasePaymentDetailScheme(PODetailDS)

                    Dim rowGRMaster As DataRow
                    For Each rowGRMaster In dsResult002.Tables("Temp").Rows
                        If rowGRMaster.RowState = DataRowState.Deleted Then
                            Continue For
                        End If

                        ' For each receipt, the criteria name the receipt, its revision and this
                        ' order number, with type ByGRNNo for the goods-receiving class.
                        Dim GRTxnCri As New clsNewGoodsReceiving.GetTxnCriteria
                        GRTxnCri.strType = "ByGRNNo"
                        GRTxnCri.strGRNNo = rowGRMaster.Item("TxnNo").ToString.Trim
                        GRTxnCri.intRevTxnNo = Integer.Parse(rowGRMaster.Item("RevTxnNo").ToString)
                        GRTxnCri.strPONo = TxnCriteria.strPONoNo
                        Dim GRComm As New clsNewGoodsReceiving(Me.m_DBSetting)
                        Dim GRDS As DataSet = GRComm.GetTransactionDetailConvertToPurchasePayment(GRTxnCri)
                        If GRDS IsNot Nothing Then
                            If GRDS.Tables.Count > 0 Then
                                If GRDS.Tables(0).Rows.Count > 0 Then
                                    Dim row As DataRow
                                    ' ImportRow copies each row's values into the payment-detail
                                    ' table by column name and keeps its row state; columns the
                                    ' target lacks are dropped. Deleted rows are skipped first
                                    ' because their values cannot be read.
                                    For Each row In GRDS.Tables(0).Rows
                                        If row.RowState = DataRowState.Deleted Then
                                            Continue For
                                        End If
                                        PODetailDS.Tables(0).ImportRow(row)
                                    Next
                                End If
                            End If

                        End If
                    Next
                    If PODetailDS.Tables.Count > 0 Then
                        PODetailDS.Tables(0).TableName = "TransactionDetailTable"
                    End If
                    ' Copy carries both schema and rows, so the returned DataSet does not share
                    ' tables with the local one.
                    dsResult = PODetailDS.Copy

            End Select
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function
    ''' <summary>
    ''' Loads the order lines of one revision into TransactionDetailTable. ByPONo selects by
    ''' revision number with status exclusions; ByDO returns the revision's lines with no status
    ''' checks. Any other strType makes the fill fail and returns an empty DataSet.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim SQLAdapter As SqlDataAdapter = Nothing
        Dim dsResult As DataSet = Nothing
        Dim strSQLString As StringBuilder = Nothing
        Try
            SQLAdapter = New SqlDataAdapter
            dsResult = New DataSet
            strSQLString = New StringBuilder
            Dim strOrderBy As String
            strOrderBy = String.Empty
            Select Case TxnCriteria.strType
                Case "ByPONo"
                    strSQLString.Append("Select purchasemasterdetail.*" & vbCrLf)
                    strSQLString.Append("From purchasemasterdetail, purchasemaster" & vbCrLf & "Where purchasemasterdetail.RevTxnNo = purchasemaster.RevTxnNo" & vbCrLf)

                    ' Duplicated relaxes the first exclusion. A normal load skips orders whose
                    ' status matches the Void or Delete description, while a duplicate load skips
                    ' only Void, so an order whose status matches Delete still returns its lines.
                    If TxnCriteria.Duplicated = False Then
                        strSQLString.Append("AND purchasemaster.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in (N'Void', N'Delete'))" & vbCrLf)
                    Else

                        strSQLString.Append("AND purchasemaster.status NOT IN (SELECT Description  FROM Status_Table WHERE ID_field='purchasemaster.Status' AND ID_value in (N'Void'))" & vbCrLf)

                    End If

                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description" & vbCrLf)
                    strSQLString.Append("From purchasemaster_Extra_Rev_Rel, Status_Table" & vbCrLf)
                    strSQLString.Append("Where purchasemaster_Extra_Rev_Rel.ExtraRevTxnNo = purchasemaster.RevTxnNo" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_value = purchasemaster_Extra_Rev_Rel.Status" & vbCrLf)
                    strSQLString.Append("AND Status_Table.ID_field = 'purchasemaster_Extra_Rev_Rel.Status')" & vbCrLf)
                    ' Condition like PurchasePayment
                    strSQLString.Append("AND purchasemaster.status NOT IN (Select Status_Table.Description From PurchasePaymentMaster, Status_Table" & vbCrLf)
                    strSQLString.Append("Where PurchasePaymentMaster.FromRevNo = purchasemaster.RevTxnNo AND PurchasePaymentMaster.status NOT IN ('Void') AND PurchasePaymentMaster.Void <> '1')" & vbCrLf)
                    ' The revision number is what selects the order in this branch; strPONoNo is
                    ' not used here.
                    strSQLString.Append("AND purchasemaster.RevTxnNo = " & TxnCriteria.intRevTxnNo & vbCrLf)
                Case "ByDO"
                    strSQLString.Append("SELECT purchasemasterdetail.*" & vbCrLf)
                    strSQLString.Append("FROM purchasemasterdetail" & vbCrLf)
                    strSQLString.Append("INNER JOIN purchasemaster ON purchasemaster.RevTxnNo = purchasemasterdetail.RevTxnNo" & vbCrLf)
                    ' The join to purchasemaster only requires a master row that currently points
                    ' at this revision; no status is checked.
                    strSQLString.Append("WHERE purchasemasterdetail.RevTxnNo = " & TxnCriteria.intRevTxnNo.ToString & vbCrLf)
            End Select
            Me.m_DBSetting.OpenDB()
            SQLAdapter.SelectCommand = New SqlCommand
            SQLAdapter.SelectCommand.Connection = Me.m_DBSetting.DBConnection
            SQLAdapter.SelectCommand.CommandText = strSQLString.ToString
            SQLAdapter.Fill(dsResult, "TransactionDetailTable")
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        Catch ex As Exception
            SQLAdapter.Dispose()
            Me.m_DBSetting.CloseDB()
            strSQLString = Nothing
        End Try
        Return dsResult
    End Function

    ''' <summary>
    ''' Writes the purchasemaster row that maps the order number to its current revision, using the
    ''' open connection Save passes in. A blank number is generated from the PO sequence and
    ''' decorated with prefix and date, and a revision of -1 is taken from the PORevNo sequence. The
    ''' method returns False for a SqlException or an affected count of -1; other exceptions reach
    ''' Save's Catch.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean
        Dim bResult As Boolean = True
        Dim rValue As Object
        Dim SQLCmd As SqlCommand
        Dim SQLstring As StringBuilder
        Dim rAff As Integer
        Try
            SQLstring = New StringBuilder
            SQLCmd = New SqlCommand
            ' strTxnNo must not be Nothing, because Trim is called on it. Example: prefix "PO",
            ' sequence value "0012" and a reset format equal to g_strTxnNoResetByMonth give
            ' "PO-0012-" followed by today in dateformat. With an empty prefix and an empty reset
            ' format the number is just "0012".
            If Me._MasterRow.strTxnNo.Trim = String.Empty Then
                Me._MasterRow.strTxnNo = Common.GetSeqByName(dbset.DBConnection, "PO", Me._MasterRow.intCompanyID, Nothing)
                Dim DateInfo As String
                DateInfo = String.Empty
                If g_strTxnNoResetFormat.Equals(g_strTxnNoResetByMonth) Then
                    DateInfo = Today.ToString(dateformat)
                End If
                Dim TxnNo As String
                TxnNo = String.Empty
                If g_PrefixTxnNo.Trim <> String.Empty Then
                    TxnNo = g_PrefixTxnNo & "-"
                End If
                TxnNo += Me._MasterRow.strTxnNo
                ' A non-empty reset format other than by-month still appends the hyphen with an
                ' empty date part, giving "0012-" in the example above.
                If g_strTxnNoResetFormat.Trim <> String.Empty Then
                    TxnNo += "-" & DateInfo
                End If
                Me._MasterRow.strTxnNo = TxnNo
            End If
            ' Only exactly -1 requests a new revision number. A PurchaseOrderMasterTable left at
            ' its default has 0 here, so callers set -1 for a new revision.
            If Me._MasterRow.intRevTxnNo = -1 Then
                Me._MasterRow.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, "PORevNo", Me._MasterRow.intCompanyID, Nothing))
            End If
            SQLCmd.Connection = dbset.DBConnection
            ' Existence is checked by number and company. Saving a new revision of an existing
            ' order therefore updates that row to point at the new revision instead of adding a
            ' second row.
            SQLCmd.CommandText = "Select Count(*) From purchasemaster Where txnno = N'" & QuoteFilter(Me._MasterRow.strTxnNo) & "' AND CompanyID = " & Me._MasterRow.intCompanyID & vbCrLf
            rValue = SQLCmd.ExecuteScalar
            ' The insert names txnno, CompanyID and revtxnno; Status takes the table's default
            ' (the draft's) until a confirm sets it.
            If CInt(rValue) = 0 Then
                SQLstring.Append("Insert Into purchasemaster (txnno, CompanyID, revtxnno)" & vbCrLf)
                SQLstring.Append("VALUES(N'" & QuoteFilter(Me._MasterRow.strTxnNo) & "'")
                SQLstring.Append(", " & Me._MasterRow.intCompanyID & "")
                SQLstring.Append(", " & Me._MasterRow.intRevTxnNo & ")" & vbCrLf)
            Else
                SQLstring.Append("Update purchasemaster" & vbCrLf & "Set revtxnno = " & Me._MasterRow.intRevTxnNo & vbCrLf)
                SQLstring.Append("Where txnno = N'" & QuoteFilter(Me._MasterRow.strTxnNo) & "'" & vbCrLf & "AND CompanyID = " & Me._MasterRow.intCompanyID & vbCrLf)
            End If
            SQLCmd.Connection = dbset.DBConnection
            SQLCmd.CommandText = SQLstring.ToString
            rAff = SQLCmd.ExecuteNonQuery
            If rAff = -1 Then
                bResult = False
                Return bResult
            End If
            bResult = True
        Catch ex As SqlException
            bResult = False
        End Try
        Return bResult
    End Function
    ''' <summary>
    ''' Writes the revision header from the first entry of the header list into purchasemasterrev.
    ''' It updates the row when that revision number already exists and inserts one otherwise. It
    ''' fails without touching the database when the revision number is still -1 or no header was
    ''' added, which makes Save roll back.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean
        Dim bResult As Boolean = True
        Dim rValue As Object
        Dim SQLCmd As SqlCommand
        Dim SQLstring As StringBuilder
        Dim rAff As Integer
        Try
            SQLstring = New StringBuilder
            SQLCmd = New SqlCommand
            ' check RevTxnNo 
            If Me._MasterRow.intRevTxnNo = -1 Or Me._MasterRevTableList.Count = 0 Then
                bResult = False
                Return bResult
            End If
            Dim rTable As PurchaseOrderRevRelTable = Nothing
            If Me._MasterRevTableList.Count > 0 Then
                rTable = CType(Me._MasterRevTableList(0), PurchaseOrderRevRelTable)
            End If
            SQLCmd.Connection = dbset.DBConnection
            ' Existence is checked by revision number alone, so re-saving the same revision
            ' updates its header in place, and a new revision number gets a new row.
            SQLCmd.CommandText = "Select Count(*) From purchasemasterrev Where revtxnno = " & Me._MasterRow.intRevTxnNo & vbCrLf
            rValue = SQLCmd.ExecuteScalar
            If CInt(rValue) > 0 Then
                SQLCmd.CommandText = "UPDATE purchasemasterrev " & vbCrLf & _
                                     "SET revtxnno = @RevTxnNo," & vbCrLf & _
                                     "RevisionNo= @RevisionNo," & vbCrLf & _
                                     "Status=@Status," & vbCrLf & _
                                     "ModUser= @ModUser," & vbCrLf & _
                                     "ModDate= @ModDate," & vbCrLf & _
                                     "SuppCode=@SuppCode," & vbCrLf & _
                                     "SuppName=@SuppName," & vbCrLf & _
                                     "BillTo= @BillTo," & vbCrLf & _
                                     "Contact=@Contact," & vbCrLf & _
                                     "TelNo=@TelNo," & vbCrLf & _
                                     "FaxNo=@FaxNo," & vbCrLf & _
                                     "CurrRatio=@CurrRatio," & vbCrLf & _
                                     "PayTerm=@PayTerm," & vbCrLf & _
                                     "CostCenterID=@CostCenterID," & vbCrLf & _
                                     "Currency=@Currency," & vbCrLf & _
                                     "ShipTo=@ShipTo," & vbCrLf & _
                                     "ShipToSame=@ShipToSame," & vbCrLf & _
                                     "RequestDeliveryDate=@RequestDeliveryDate," & vbCrLf & _
                                     "TaxID=@TaxID," & vbCrLf & _
                                     "ShipID=@ShipID," & vbCrLf & _
                                     "ShippingMethodID=@ShippingMethodID," & vbCrLf & _
                                     "Remark=@Remark," & vbCrLf & _
                                     "DeliveryCharges=@DeliveryCharges," & vbCrLf & _
                                     "NetAmount=@NetAmount," & vbCrLf & _
                                     "CompanyID=@CompanyID," & vbCrLf & _
                                     "ReserveCol1=@ReserveCol1," & vbCrLf & _
                                     "ReserveCol2=@ReserveCol2," & vbCrLf & _
                                     "ReserveCol3=@ReserveCol3," & vbCrLf & _
                                     "ReserveCol4=@ReserveCol4," & vbCrLf & _
                                     "ReserveCol5=@ReserveCol5," & vbCrLf & _
                                     "ReserveCol6=@ReserveCol6," & vbCrLf & _
                                     "ReserveCol7=@ReserveCol7," & vbCrLf & _
                                     "ReserveCol8=@ReserveCol8," & vbCrLf & _
                                     "ReserveCol9=@ReserveCol9," & vbCrLf & _
                                     "ReserveCol10=@ReserveCol10," & vbCrLf & _
                                     "ReserveCol11=@ReserveCol11," & vbCrLf & _
                                     "ReserveCol12=@ReserveCol12," & vbCrLf & _
                                     "ReserveCol13=@ReserveCol13," & vbCrLf & _
                                     "ReserveCol14=@ReserveCol14," & vbCrLf & _
                                     "ReserveCol15=@ReserveCol15" & vbCrLf & _
                                     "WHERE revtxnno = @RevTxnNo" & vbCrLf
                ' The update fills every column from the header object; revtxnno is also assigned,
                ' with the same value the WHERE uses.
                SQLCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = Me._MasterRow.intRevTxnNo
                SQLCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strRevisionNo
                SQLCmd.Parameters.Add("@Status", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strStatus
                SQLCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strModUser
                SQLCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = rTable.dtModDate
                SQLCmd.Parameters.Add("@SuppCode", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strSuppCode
                SQLCmd.Parameters.Add("@SuppName", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strSuppName
                SQLCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strBillTo
                SQLCmd.Parameters.Add("@Contact", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strContact
                SQLCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strFaxNo
                SQLCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strTelNo
                SQLCmd.Parameters.Add("@PayTerm", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strPayTerm
                SQLCmd.Parameters.Add("@Currency", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strCurrency
                SQLCmd.Parameters.Add("@ShipTo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strShipTo
                SQLCmd.Parameters.Add("@ShipToSame", SqlDbType.Bit).Value = rTable.bShipToSame
                SQLCmd.Parameters.Add("@RequestDeliveryDate", SqlDbType.DateTime).Value = rTable.dtRequestDeliveryDate
                SQLCmd.Parameters.Add("@TaxID", SqlDbType.Int).Value = rTable.intTaxScheme
                SQLCmd.Parameters.Add("@Remark", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strRemark
                SQLCmd.Parameters.Add("@DeliveryCharges", SqlDbType.Decimal).Value = rTable.dblDeliveryCharges
                SQLCmd.Parameters.Add("@NetAmount", SqlDbType.Decimal).Value = rTable.dblNetAmount
                SQLCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = rTable.intCompanyID
                SQLCmd.Parameters.Add("@ShipID", SqlDbType.Int).Value = rTable.intShippingTerm
                SQLCmd.Parameters.Add("@ShippingMethodID", SqlDbType.Int).Value = rTable.intShippingMethod
                SQLCmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Value = rTable.intCostCenter
                SQLCmd.Parameters.Add("@CurrRatio", SqlDbType.Float).Value = rTable.CRatio
                SQLCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol1
                SQLCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol2
                SQLCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol3
                SQLCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol4
                SQLCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol5
                SQLCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol6
                SQLCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol7
                SQLCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol8
                ' A ReserveCol9 or ReserveCol10 still holding the time-only midnight value of an
                ' unassigned Date is stored as NULL rather than as that date.
                If rTable.dtReserveCol9 = CDate("#12:00:00 AM#") Then
                    SQLCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = rTable.dtReserveCol9
                End If
                If rTable.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                    SQLCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = rTable.dtReserveCol10
                End If
                SQLCmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = rTable.dblReservecol11
                SQLCmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = rTable.dblReservecol12
                SQLCmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = rTable.dblReservecol13
                SQLCmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = rTable.dblReservecol14
                SQLCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol15
                rAff = SQLCmd.ExecuteNonQuery()
                If rAff = -1 Then
                    bResult = False
                    Return bResult
                End If
            Else
                ' The insert lists no column names, so the VALUES order here must match the column
                ' order of purchasemasterrev exactly. Adding or moving a column on either side
                ' breaks the insert.
                SQLstring.Append("Insert Into purchasemasterrev" & vbCrLf)
                SQLstring.Append("VALUES(@RevTxnNo, @RevisionNo, @Status," & vbCrLf)
                SQLstring.Append("@TxnDate, @Creator, @ModUser, @ModDate," & vbCrLf)
                SQLstring.Append("@SuppCode, @SuppName, @BillTo, @Contact," & vbCrLf)
                SQLstring.Append("@FaxNo, @TelNo, @PayTerm, @Currency," & vbCrLf)
                SQLstring.Append("@ShipTo, @ShipToSame, @RequestDeliveryDate," & vbCrLf)
                SQLstring.Append("@TaxID, @ShipID, @ShippingMethodID," & vbCrLf)
                SQLstring.Append("@Remark, @DeliveryCharges, @NetAmount," & vbCrLf)
                SQLstring.Append("@CompanyID," & vbCrLf)
                SQLstring.Append("@ReserveCol1, @ReserveCol2, @ReserveCol3," & vbCrLf)
                SQLstring.Append("@ReserveCol4, @ReserveCol5, @ReserveCol6," & vbCrLf)
                SQLstring.Append("@ReserveCol7, @ReserveCol8," & vbCrLf)
                SQLstring.Append("@ReserveCol9, @ReserveCol10," & vbCrLf)
                SQLstring.Append("@ReserveCol11, @ReserveCol12," & vbCrLf)
                SQLstring.Append("@ReserveCol13, @ReserveCol14," & vbCrLf)
                SQLstring.Append("@ReserveCol15" & vbCrLf)
                SQLstring.Append(")" & vbCrLf)
                '------------- Get Status for newest revision ----------------
                SQLCmd.CommandText = "Select RevTxnNo From purchasemaster Where txnno = N'" & QuoteFilter(Me._MasterRow.strTxnNo) & "' AND RevTxnNo = " & Me._MasterRow.intRevTxnNo & vbCrLf
                Dim objRevNo As Object
                objRevNo = SQLCmd.ExecuteScalar
                If Convert.IsDBNull(objRevNo) = True Then
                    bResult = False
                    Return bResult
                End If
                ' The text status is converted to its Status_Table ID_Value, matched by
                ' description alone, and that number is what the insert stores.
                SQLCmd.CommandText = "Select ID_Value From Status_Table Where Description='" & QuoteFilter(rTable.strStatus) & "'"
                Dim obj As Object
                obj = SQLCmd.ExecuteScalar
                If Convert.IsDBNull(obj) = True Then
                    bResult = False
                    Return bResult
                End If
                '--------------------------------------------------------------
                SQLCmd.CommandText = SQLstring.ToString
                SQLCmd.Parameters.Add("@MasterRevTxnNo", SqlDbType.Int).Value = CInt(objRevNo)
                SQLCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = Me._MasterRow.intRevTxnNo
                SQLCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strRevisionNo
                SQLCmd.Parameters.Add("@Status", SqlDbType.Int).Value = CInt(obj)
                SQLCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = rTable.dtTxnDate
                SQLCmd.Parameters.Add("@Creator", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strCreator
                SQLCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strModUser
                SQLCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = rTable.dtModDate
                SQLCmd.Parameters.Add("@SuppCode", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strSuppCode
                SQLCmd.Parameters.Add("@SuppName", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strSuppName
                SQLCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strBillTo
                SQLCmd.Parameters.Add("@Contact", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strContact
                SQLCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strFaxNo
                SQLCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strTelNo
                SQLCmd.Parameters.Add("@PayTerm", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strPayTerm
                SQLCmd.Parameters.Add("@Currency", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strCurrency
                SQLCmd.Parameters.Add("@ShipTo", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strShipTo
                ' The Boolean is sent as an explicit 1 or 0 for the bit column.
                If rTable.bShipToSame = True Then
                    SQLCmd.Parameters.Add("@ShipToSame", SqlDbType.Bit).Value = 1
                Else
                    SQLCmd.Parameters.Add("@ShipToSame", SqlDbType.Bit).Value = 0
                End If
                SQLCmd.Parameters.Add("@RequestDeliveryDate", SqlDbType.DateTime).Value = rTable.dtRequestDeliveryDate
                SQLCmd.Parameters.Add("@TaxID", SqlDbType.Int).Value = rTable.intTaxScheme
                SQLCmd.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = rTable.strRemark
                SQLCmd.Parameters.Add("@DeliveryCharges", SqlDbType.Decimal).Value = rTable.dblDeliveryCharges
                SQLCmd.Parameters.Add("@NetAmount", SqlDbType.Decimal).Value = rTable.dblNetAmount
                SQLCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = rTable.intCompanyID
                SQLCmd.Parameters.Add("@ShipID", SqlDbType.Int).Value = rTable.intShippingTerm
                SQLCmd.Parameters.Add("@ShippingMethodID", SqlDbType.Int).Value = rTable.intShippingMethod
                SQLCmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Value = rTable.intCostCenter
                SQLCmd.Parameters.Add("@CurrRatio", SqlDbType.Float).Value = rTable.CRatio
                SQLCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol1
                SQLCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol2
                SQLCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol3
                SQLCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol4
                SQLCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol5
                SQLCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol6
                SQLCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol7
                SQLCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol8
                If rTable.dtReserveCol9 = CDate("#12:00:00 AM#") Then
                    SQLCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = rTable.dtReserveCol9
                End If
                If rTable.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                    SQLCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    SQLCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = rTable.dtReserveCol10
                End If
                SQLCmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = rTable.dblReservecol11
                SQLCmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = rTable.dblReservecol12
                SQLCmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = rTable.dblReservecol13
                SQLCmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = rTable.dblReservecol14
                SQLCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar, g_intNVarCharSize).Value = rTable.strReserveCol15
                rAff = SQLCmd.ExecuteNonQuery()
                If rAff = -1 Then
                    bResult = False
                End If
            End If
        Catch ex As SqlException
            ' Only SqlException is caught here, and its message is shown in a message box. Other
            ' exceptions go up to Save, which returns False.
            bResult = False
            MsgBox(ex.Message)
        End Try
        Return bResult
    End Function
#Region "Used In Every Forms"
#Region "Master"
    ''' <summary>
    ''' Runs any SQL on dbset's connection without opening or closing it, so the caller must already
    ''' have it open. Returns the first column of the first row, Nothing when there is no row, and
    ''' Nothing after a SqlException, whose message is shown in a message box.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim rtn As Object = Nothing
        Try
            Dim SQLCmd As New SqlCommand
            SQLCmd.Connection = dbset.DBConnection
            SQLCmd.CommandText = sqlstring
            rtn = SQLCmd.ExecuteScalar
        Catch ex As SqlException
            MsgBox(ex.Message)
        End Try
        Return rtn
    End Function
    ''' <summary>
    ''' True when a purchasemaster row with this revision has a status among the Status_Table IDs
    ''' for descriptions ND, GD, PD or XO. Any exception, SQL or otherwise, yields False, and the
    ''' Finally closes the connection in every case.
    ''' </summary>
    Public Shared Function IsPurchaseOrderStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim bResult As Boolean = False

        Try
            dbset.OpenDB()

            Dim SQLCmd As New SqlClient.SqlCommand
            SQLCmd.Connection = dbset.DBConnection
            SQLCmd.CommandText = "Select Count(*) From PurchaseMaster Where RevTxnNo = " & RevTxnNo & " " & _
                                 "AND Status IN (Select ID_Value From Status_Table Where ID_field='PurchaseMaster.Status' AND Description in ('ND','GD','PD','XO'))"
            ' Common.GetInteger converts the scalar count. Zero means no row with this revision is
            ' in one of those states.
            If Common.GetInteger(SQLCmd.ExecuteScalar) = 0 Then
                bResult = False
            Else
                bResult = True
            End If
        Catch ex As Exception
        Finally
            dbset.CloseDB()
        End Try

        Return bResult
    End Function
    ''' <summary>
    ''' Returns the highest RevTxnNo stored for the order number in the company, or -1 when none
    ''' exists, since MAX over no rows gives DBNull. Opens and closes the connection itself.
    ''' </summary>
    Public Shared Function GetLatestRevisioNo(ByRef dbset As DBsetting, ByVal PONO As String, ByVal CompanyID As Integer) As Integer
        Dim bResult As Integer = -1
        Try
            Using SQLCmd As New SqlClient.SqlCommand
                dbset.OpenDB()
                SQLCmd.Connection = dbset.DBConnection
                SQLCmd.CommandText = "Select Max(RevTxnNo) From PurchaseMaster Where txnno = N'" & QuoteFilter(PONO) & "' And CompanyID = " & CompanyID & vbCrLf
                If Convert.IsDBNull(SQLCmd.ExecuteScalar) = False Then
                    bResult = CInt(SQLCmd.ExecuteScalar)
                End If
            End Using
        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return bResult
    End Function
    ''' <summary>
    ''' True when at least one purchasemaster row has this number in this company; False when there
    ''' is none or after a SqlException.
    ''' </summary>
    Public Shared Function IsValidPONo(ByRef dbset As DBsetting, ByVal PONO As String, ByVal CompanyID As Integer) As Boolean
        Dim bResult As Boolean = False
        Try
            Using SQLCmd As New SqlClient.SqlCommand
                dbset.OpenDB()
                SQLCmd.Connection = dbset.DBConnection
                SQLCmd.CommandText = "Select Count(*) From PurchaseMaster Where txnno = N'" & QuoteFilter(PONO) & "' And CompanyID = " & CompanyID & vbCrLf
                If CInt(SQLCmd.ExecuteScalar) > 0 Then
                    bResult = True
                Else
                    bResult = False
                End If
            End Using
        Catch ex As SqlException
            MsgBox(ex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return bResult
    End Function
#End Region
#Region "Attachment"
    ''' <summary>
    ''' Returns True at once when there is no table or no rows. Otherwise only rows whose Mode
    ''' column reads "Delete" are written: each is pointed at the current revision with the current
    ''' user and its description. After each successful update the in-memory RevTxnNo is set to
    ''' match, and rows in other modes are left untouched.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean
        Dim bResult As Boolean = True
        Dim SQLCmd As SqlCommand
        Dim rAff As Integer
        Try
            If (Me._AttachmentTable Is Nothing = True) OrElse (Me._AttachmentTable.Rows.Count = 0) Then
                bResult = True
            Else
                SQLCmd = New SqlCommand
                For Each row As DataRow In Me._AttachmentTable.Rows
                    ' Rows in the Deleted state are skipped first, because reading their Mode
                    ' column would throw.
                    If row.RowState <> DataRowState.Deleted AndAlso row.Item("Mode").ToString.Equals("Delete") Then
                        SQLCmd.Connection = dbset.DBConnection
                        SQLCmd.CommandText = "Update grn_master_attachment Set " & vbCrLf & _
                                                "RevTxnNo = @RevTxnNo," & vbCrLf & _
                                                "ModUser = @ModUser," & vbCrLf & _
                                                "FileDescrp = @FileDescrp" & vbCrLf & _
                                                "Where AttachID = @AttachID" & vbCrLf
                        ' Parameters are cleared on each pass because the same command object is
                        ' reused for every row.
                        SQLCmd.Parameters.Clear()
                        SQLCmd.Parameters.Add("@AttachID", SqlDbType.BigInt).Value = CLng(row.Item("AttachID").ToString)
                        SQLCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int).Value = Me.MasterRow.intRevTxnNo
                        SQLCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = App_G.UCodeA.UserID
                        SQLCmd.Parameters.Add("@FileDescrp", SqlDbType.NVarChar).Value = row.Item("FileDescrp").ToString
                        SQLCmd.Parameters.Add("@FileName", SqlDbType.NVarChar).Value = row.Item("FileName").ToString

                        rAff = SQLCmd.ExecuteNonQuery
                        If rAff = -1 Then
                            bResult = False
                            Return bResult
                        End If
                        row.Item("RevTxnNo") = Me.MasterRow.intRevTxnNo
                    End If
                Next
            End If
        Catch ex As SqlException
            bResult = False
        End Try
        Return bResult
    End Function
#End Region
#Region "PurchaseRelation"
    ''' <summary>
    ''' Records the conversion link once. When the info is not yet marked converted and names a real
    ''' source (revision not -1, number not g_strTxnNoEmptyValue), it inserts a row into
    ''' purchaseinvoice_extra_rev_rel and marks the info converted, with this order as the target.
    ''' When there is nothing to record it returns True.
    ''' </summary>
    Public Function SavePurchaseRelations(ByVal dbset As DBsetting) As Boolean
        Dim bResult As Boolean = True
        Dim SQLCmd As SqlCommand
        Dim rAff As Integer
        Try
            SQLCmd = New SqlCommand
            If Me._FromConvertToInfo.AlreadyConvert = False Then
                If Me._FromConvertToInfo.FromRevNo <> -1 AndAlso _
                    Me._FromConvertToInfo.FromTxnNo <> g_strTxnNoEmptyValue Then
                    ' Positional insert, so the values must follow the table's column order. The
                    ' status value is read from the purchasemaster row for this number and
                    ' revision, so SaveMaster must already have run in the same transaction.
                    SQLCmd.CommandText = "Insert Into purchaseinvoice_extra_rev_rel Values ( " & vbCrLf & _
                         "@FromTxnNo, " & vbCrLf & _
                         "@FromRevNo, " & vbCrLf & _
                         "@FromType, " & vbCrLf & _
                         "@ExtraTxnNo, " & vbCrLf & _
                         "@ExtraRevTxnNo, " & vbCrLf & _
                         "@ToType, " & vbCrLf & _
                         "@CreateUser," & vbCrLf & _
                         "(Select Status from purchasemaster Where txnno = @TxnNo and RevTxnNo = @ExtraRevTxnNo)," & vbCrLf & _
                         "@CompanyID)"
                    SQLCmd.Connection = dbset.DBConnection
                    SQLCmd.Parameters.Clear()
                    SQLCmd.Parameters.Add("@TxnNo", SqlDbType.NVarChar).Value = Me._MasterRow.strTxnNo
                    SQLCmd.Parameters.Add("@FromTxnNo", SqlDbType.NVarChar).Value = Me._FromConvertToInfo.FromTxnNo
                    SQLCmd.Parameters.Add("@FromRevNo", SqlDbType.Int).Value = Me._FromConvertToInfo.FromRevNo
                    SQLCmd.Parameters.Add("@FromType", SqlDbType.NVarChar).Value = Me._FromConvertToInfo.FromType
                    SQLCmd.Parameters.Add("@ExtraTxnNo", SqlDbType.NVarChar).Value = Me._MasterRow.strTxnNo
                    SQLCmd.Parameters.Add("@ExtraRevTxnNo", SqlDbType.Int).Value = Me._MasterRow.intRevTxnNo
                    SQLCmd.Parameters.Add("@ToType", SqlDbType.NVarChar).Value = Me._FromConvertToInfo.ToType
                    SQLCmd.Parameters.Add("@CreateUser", SqlDbType.NVarChar).Value = App_G.UCodeA.UserID
                    SQLCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = Me._MasterRow.intCompanyID
                    rAff = SQLCmd.ExecuteNonQuery
                    If rAff = -1 Then
                        bResult = False
                    End If
                    '--------------- Change Convert State ------------------
                    Me._FromConvertToInfo.AlreadyConvert = True
                    Me._FromConvertToInfo.ToType = FromConvertToInfo.ToType
                    Me._FromConvertToInfo.ToTxnNo = Me._MasterRow.strTxnNo
                    Me._FromConvertToInfo.ToRevNo = Me._MasterRow.intRevTxnNo
                    Me._FromConvertToInfo.StrPONO = Me._MasterRow.strTxnNo
                    bResult = True
                End If
            End If
        Catch ex As SqlException
            bResult = False
            MsgBox(ex.Message)
        End Try
        Return bResult
    End Function
#End Region
#End Region
    ''' <summary>
    ''' Detaches one attachment by setting its RevTxnNo to 0 rather than deleting the row, so
    ''' GetTransactionAttachment for a nonzero revision no longer returns it. Opens and closes the
    ''' connection itself, outside any Save transaction.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim bResult As Boolean = True
        Dim SQLCmd As SqlCommand
        Dim rAff As Integer
        Try
            SQLCmd = New SqlCommand
            SQLCmd.CommandText = "Update grn_master_attachment Set RevTxnNo = 0 " & vbCrLf & _
                                 "Where AttachID = " & _AttachInfo.intAttachID & vbCrLf
            Me.m_DBSetting.OpenDB()
            SQLCmd.Connection = Me.m_DBSetting.DBConnection
            rAff = SQLCmd.ExecuteNonQuery
            If rAff = -1 Then
                bResult = False
            End If
        Catch ex As SqlException
            MsgBox(ex.Message)
            bResult = False
        Finally
            Me.m_DBSetting.CloseDB()
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Keeps supplier pricing in step with a saved line. It counts supplieritem rows for the item
    ''' in the company, ignoring the supplier. With none it inserts a row; otherwise it updates
    ''' every row of that item in the company, setting supplier, price and fixed currency and tax
    ''' codes. Finally it sets LatestItemPrice on every ItemOtherUOM row of the item.
    ''' </summary>
    Public Function SavePurchaseItemRelations(ByRef dbset As DBsetting, ByVal Itemcode As String, ByVal SuppCode As String, ByVal ItemUOM As String, ByVal LastPrice As Double, ByVal CompanyID As Integer) As Boolean
        Dim bRtnValue As Boolean = True

        Try
            Dim insertValue As Boolean
            Dim SaveSQL As SqlCommand
            Dim rAff As Integer = 0
            SaveSQL = New SqlCommand

            Me.m_DBSetting.OpenDB()
            SaveSQL.Connection = Me.m_DBSetting.DBConnection
            SaveSQL.CommandText = "Select Count(ItemCode) From supplieritem" & vbCrLf & _
                                  "Where CompanyID = @CompanyID" & vbCrLf & _
                                  "AND supplieritem.ItemCode = @ItemCode_Cond" & vbCrLf
            ' All four condition parameters are added once to this command, and the insert, update
            ' and ItemOtherUOM statements that follow reuse them.
            SaveSQL.Parameters.Add("@ItemCode_Cond", SqlDbType.NVarChar).Value = Itemcode
            SaveSQL.Parameters.Add("@SuppCode_Cond", SqlDbType.NVarChar).Value = SuppCode
            SaveSQL.Parameters.Add("@CompanyID", SqlDbType.Int).Value = CompanyID
            SaveSQL.Parameters.Add("@UOM_Cond", SqlDbType.NVarChar).Value = ItemUOM
            insertValue = False

            ' COUNT returns an Integer, so a zero count selects the insert and any other count
            ' selects the update.
            If Convert.IsDBNull((SaveSQL.ExecuteScalar)) = False Then
                If TypeOf (SaveSQL.ExecuteScalar) Is Integer Then
                    If CInt(SaveSQL.ExecuteScalar) = 0 Then
                        insertValue = True
                    End If
                End If
            Else
                insertValue = True
            End If

            If insertValue = True Then

                SaveSQL.CommandText = String.Empty
                ' The UOM text fills both ItemDescp and Unit, and SuppItemCode is left NULL.
                SaveSQL.CommandText = "Insert Into supplieritem(ItemCode, SuppCode, SuppItemCode, ItemDescp, DefaultPrice, CurrencyCode, TaxCode, CompanyID, Unit, ModDate)" & vbCrLf & _
                                      "Values (@ItemCode_Cond, @SuppCode_Cond, NULL, @UOM_Cond, @LastPrice, 'THB', 'VAT', @CompanyID, @UOM_Cond, GetDate())"
                ' @LastPrice is added only after the count, once for whichever branch runs, so it
                ' also exists for the ItemOtherUOM update that follows.
                SaveSQL.Parameters.Add("@LastPrice", SqlDbType.Float, 10).Value = LastPrice
                rAff = SaveSQL.ExecuteNonQuery
                If rAff < 0 Then
                    bRtnValue = False
                End If
            Else

                SaveSQL.CommandText = String.Empty
                SaveSQL.CommandText = "Update supplieritem Set SuppCode = @SuppCode_Cond, SuppItemCode = null, ItemDescp = @UOM_Cond, DefaultPrice = @LastPrice, CurrencyCode = 'THB', TaxCode = 'VAT-5', ModDate = GetDate()" & vbCrLf & _
                                      "Where CompanyID = @CompanyID and itemcode = @ItemCode_Cond"
                SaveSQL.Parameters.Add("@LastPrice", SqlDbType.Float, 10).Value = LastPrice

                rAff = SaveSQL.ExecuteNonQuery
                If rAff < 0 Then
                    bRtnValue = False
                End If

            End If

            ' ItemOtherUOM
            SaveSQL.CommandText = String.Empty
            ' This update is not limited to one unit: every ItemOtherUOM row of the item in the
            ' company gets the same LastPrice.
            SaveSQL.CommandText = "Update ItemOtherUOM Set LatestItemPrice= @lastPrice where CompanyId = @CompanyID and itemcode = @ItemCode_Cond"
            rAff = SaveSQL.ExecuteNonQuery
            If rAff < 0 Then
                bRtnValue = False
            End If

        Catch ex As SqlException
            MsgBox(ex.Message)
            bRtnValue = False
        End Try
        Return bRtnValue
    End Function
#Region "Detail"
#Region "Rev"
    ''' <summary>
    ''' Replaces the revision's lines. It deletes every purchasemasterDetail row of the revision,
    ''' then inserts each line from the list in order. After each insert, when the header has a
    ''' supplier code, it updates the supplier pricing through SavePurchaseItemRelations. It fails
    ''' before touching the database when the revision is -1 or the list is empty.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean
        Dim rValue As Boolean = True
        Try
            Dim mainrevrow As PurchaseOrderRevRelTable
            Dim SQLCmd As SqlCommand
            Dim SQLstring As New StringBuilder
            SQLCmd = New SqlCommand
            ' check RevTxnNo 
            If Me._MasterRow.intRevTxnNo = -1 Or Me._DetailRevTableList.Count = 0 Then
                rValue = False
                Return rValue
            End If
            mainrevrow = Nothing
            ' The header is the one SaveMasterRev saved. Within Save that step has already
            ' required a non-empty header list, so mainrevrow is set by the time lines are
            ' written.
            If Me._MasterRevTableList.Count > 0 Then
                mainrevrow = CType(Me._MasterRevTableList(0), PurchaseOrderRevRelTable)
            End If
            If Me._DetailRevTableList.Count = 0 Then
                rValue = False
                Return rValue
            End If
            SQLCmd.Connection = dbset.DBConnection
            ' Deleting first means a re-save of the same revision leaves exactly the current list,
            ' with no leftover lines from earlier saves.
            SQLCmd.CommandText = "DELETE FROM purchasemasterDetail WHERE RevTxnNo = " & Me._MasterRow.intRevTxnNo & vbCrLf
            SQLCmd.ExecuteNonQuery()
            ' Parameters are created once and only their values change per line. The insert is
            ' positional, so its VALUES order must match the column order of purchasemasterDetail.
            SQLCmd.Parameters.Add("@RevTxnNo", SqlDbType.Int)
            SQLCmd.Parameters.Add("@ItemCode", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@Description", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@SuppItemCode", SqlDbType.NText).Value = String.Empty
            SQLCmd.Parameters.Add("@Qty", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@ItemPrice", SqlDbType.Float)
            SQLCmd.Parameters.Add("@UOM", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@Linetotal", SqlDbType.Decimal)
            SQLCmd.Parameters.Add("@LocalLinetotal", SqlDbType.Decimal)
            SQLCmd.Parameters.Add("@PendingLinetotal", SqlDbType.Decimal)
            SQLCmd.Parameters.Add("@qtyPending", SqlDbType.Decimal)
            SQLCmd.Parameters.Add("@FromCurr", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@ToCurr", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@CurrencyRate", SqlDbType.Decimal)
            SQLCmd.Parameters.Add("@TaxScheme", SqlDbType.NVarChar).Value = DBNull.Value
            SQLCmd.Parameters.Add("@TaxAmount", SqlDbType.Float).Value = DBNull.Value
            SQLCmd.Parameters.Add("@ReserveCol1", SqlDbType.Decimal)
            SQLCmd.Parameters.Add("@ReserveCol2", SqlDbType.Float)
            SQLCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@MoreDesc", SqlDbType.NVarChar)
            SQLCmd.Parameters.Add("@CompanyID", SqlDbType.Int)
            Dim DRevTable As PurchaseOrderRevRelDetailTable
            For Each DRevTable In Me._DetailRevTableList
                Dim rAff As Integer
                SQLCmd.CommandText = "INSERT INTO purchasemasterDetail " & vbCrLf & _
                                       "VALUES(@RevTxnNo," & vbCrLf & _
                                       "@ItemCode," & vbCrLf & _
                                       "@Description," & vbCrLf & _
                                       "@SuppItemCode," & vbCrLf & _
                                       "@Qty," & vbCrLf & _
                                       "@UOM," & vbCrLf & _
                                       "@ItemPrice," & vbCrLf & _
                                       "@Linetotal," & vbCrLf & _
                                       "@LocalLinetotal," & vbCrLf & _
                                       "@PendingLinetotal," & vbCrLf & _
                                       "@qtyPending," & vbCrLf & _
                                       "@FromCurr," & vbCrLf & _
                                       "@ToCurr," & vbCrLf & _
                                       "@CurrencyRate," & vbCrLf & _
                                       "@TaxScheme," & vbCrLf & _
                                       "@TaxAmount," & vbCrLf & _
                                       "@ReserveCol1," & vbCrLf & _
                                       "@ReserveCol2," & vbCrLf & _
                                       "@ReserveCol3," & vbCrLf & _
                                       "@ReserveCol4," & vbCrLf & _
                                       "@ReserveCol5," & vbCrLf & _
                                       "@MoreDesc," & vbCrLf & _
                                       "@CompanyID" & vbCrLf & _
                                       ")" & vbCrLf
                SQLCmd.Parameters.Item("@RevTxnNo").Value = Me._MasterRow.intRevTxnNo
                SQLCmd.Parameters.Item("@ItemCode").Value = DRevTable.strItemCode
                SQLCmd.Parameters.Item("@Description").Value = DRevTable.strItemDesc
                SQLCmd.Parameters.Item("@SuppItemCode").Value = DRevTable.strSuppItemCode
                SQLCmd.Parameters.Item("@Qty").Value = DRevTable.dlbQty
                SQLCmd.Parameters.Item("@UOM").Value = DRevTable.strUOM
                SQLCmd.Parameters.Item("@ItemPrice").Value = DRevTable.dblItemPrice

                SQLCmd.Parameters.Item("@Linetotal").Value = DRevTable.dblLineTotal
                SQLCmd.Parameters.Item("@LocalLinetotal").Value = DRevTable.dblLocalLineTotal
                ' The pending total and pending quantity start equal to the full line total and
                ' quantity when the line is saved.
                SQLCmd.Parameters.Item("@PendingLinetotal").Value = DRevTable.dblLineTotal
                SQLCmd.Parameters.Item("@qtyPending").Value = DRevTable.dlbQty
                SQLCmd.Parameters.Item("@FromCurr").Value = DRevTable.strFromCurr
                SQLCmd.Parameters.Item("@ToCurr").Value = DRevTable.strToCurr
                SQLCmd.Parameters.Item("@CurrencyRate").Value = DRevTable.dblCurrRatio
                SQLCmd.Parameters.Item("@TaxScheme").Value = DRevTable.strTaxScheme
                SQLCmd.Parameters.Item("@TaxAmount").Value = DRevTable.dblTaxAmount
                SQLCmd.Parameters.Item("@ReserveCol1").Value = DRevTable.dblReserveCol1
                SQLCmd.Parameters.Item("@ReserveCol2").Value = DRevTable.dblReserveCol2
                SQLCmd.Parameters.Item("@ReserveCol3").Value = DRevTable.strReserveCol3
                SQLCmd.Parameters.Item("@ReserveCol4").Value = DRevTable.strReserveCol4
                SQLCmd.Parameters.Item("@ReserveCol5").Value = DRevTable.strReserveCol5
                SQLCmd.Parameters.Item("@MoreDesc").Value = DRevTable.MoreDesc
                SQLCmd.Parameters.Item("@CompanyID").Value = Me._MasterRow.intCompanyID
                rAff = SQLCmd.ExecuteNonQuery
                If rAff = -1 Then
                    rValue = False
                    Return rValue
                End If

                If mainrevrow.strSuppCode IsNot Nothing Then
                    ' The price passed on is ItemPrice times the line's currency ratio; for
                    ' example 12.5 times 4 gives 50. The supplier and company come from the
                    ' header.
                    If Me.SavePurchaseItemRelations(dbset, DRevTable.strItemCode, mainrevrow.strSuppCode, DRevTable.strUOM, DRevTable.dblItemPrice * DRevTable.dblCurrRatio, mainrevrow.intCompanyID) = False Then
                        rValue = False
                        Return rValue
                    End If
                End If
            Next
        Catch ex As SqlException
            rValue = False
        End Try
        Return rValue
    End Function
#End Region
#End Region
    ''' <summary>
    ''' Saves the whole order as one server-side transaction on the shared connection. BEGIN TRAN is
    ''' sent as plain SQL, so every later command on this connection belongs to it until COMMIT or
    ''' ROLLBACK. The steps run in a fixed order because each depends on rows from the one before:
    ''' master row, revision header, lines with supplier pricing, attachments, conversion link. The
    ''' first step that returns False triggers ROLLBACK and a False result.
    ''' </summary>
    Public Function Save() As Boolean
        Dim SQLCmd As SqlCommand
        Dim bResult As Boolean = True
        Dim SQLString As New StringBuilder
        ' A company of 0 is refused before any connection is opened.
        If Me._MasterRow.intCompanyID = 0 Then
            Return False
        End If
        SQLCmd = New SqlCommand
        Try
            Me.m_DBSetting.OpenDB()
            SQLCmd.Connection = Me.m_DBSetting.DBConnection
            SQLCmd.CommandText = "BEGIN TRAN"
            SQLCmd.ExecuteNonQuery()
            If Me.SaveMaster(Me.m_DBSetting) = False Then
                SQLCmd.CommandText = "ROLLBACK"
                SQLCmd.ExecuteNonQuery()
                Me.m_DBSetting.CloseDB()
                Return False
            End If
            If Me.SaveMasterRev(Me.m_DBSetting) = False Then
                SQLCmd.CommandText = "ROLLBACK"
                SQLCmd.ExecuteNonQuery()
                Me.m_DBSetting.CloseDB()
                Return False
            End If
            If Me.SaveRevRelDetail(Me.m_DBSetting) = False Then
                SQLCmd.CommandText = "ROLLBACK"
                SQLCmd.ExecuteNonQuery()
                Me.m_DBSetting.CloseDB()
                Return False
            End If
            If Me.SaveAttachment(Me.m_DBSetting) = False Then
                SQLCmd.CommandText = "ROLLBACK"
                SQLCmd.ExecuteNonQuery()
                Me.m_DBSetting.CloseDB()
                Return False
            End If
            If Me.SavePurchaseRelations(Me.m_DBSetting) = False Then
                SQLCmd.CommandText = "ROLLBACK"
                SQLCmd.ExecuteNonQuery()
                Me.m_DBSetting.CloseDB()
                Return False
            End If
            ' Reaching the COMMIT means all five steps returned True.
            SQLCmd.CommandText = "COMMIT TRAN"
            SQLCmd.ExecuteNonQuery()
            Me.m_DBSetting.CloseDB()
            bResult = True
        Catch ex As Exception
            bResult = False
        Finally
            Me.m_DBSetting.CloseDB()
        End Try
        Return bResult
    End Function
    ''' <summary>
    ''' Sets the revision's status to the ID_Value of description 'XO' for PurchaseMaster.Status.
    ''' Only purchasemasterrev changes; purchasemaster.Status is not touched. Only strType "PONO"
    ''' builds a statement. Any other value leaves only BEGIN TRAN, which the COMMIT ends, and no
    ''' revision changes.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim bResult As Boolean
        Dim SQLCmd As SqlCommand = Nothing
        Dim SQLstring As StringBuilder = Nothing
        bResult = False
        Try
            SQLCmd = New SqlCommand
            SQLstring = New StringBuilder
            ' the transaction the COMMIT below ends
            SQLstring.Append("BEGIN TRAN" & vbCrLf)
            Select Case _voidInfo.strType
                Case "PONO"
                    SQLstring.Append("Update purchasemasterrev Set" & vbCrLf)
                    SQLstring.Append("Status = (Select ID_Value From Status_Table Where ID_field='PurchaseMaster.Status'" & vbCrLf)
                    SQLstring.Append("AND Description = 'XO')" & vbCrLf)
                    ' The revision number is written into the text as a number, so only that
                    ' revision's header changes.
                    SQLstring.Append("Where revtxnno = " & _voidInfo.intRevTxnNo & vbCrLf)
            End Select
            Me.m_DBSetting.OpenDB()
            SQLCmd.Connection = Me.m_DBSetting.DBConnection
            SQLCmd.CommandText = SQLstring.ToString
            Dim rAff As Integer
            rAff = SQLCmd.ExecuteNonQuery
            If rAff = -1 Then
                SQLCmd.CommandText = "ROLLBACK"
                SQLCmd.ExecuteNonQuery()
            End If
            SQLCmd.CommandText = "COMMIT TRAN"
            SQLCmd.ExecuteNonQuery()
            bResult = True
        Catch ex As Exception
            SQLCmd.Dispose()
            SQLstring = Nothing
        Finally
            Me.m_DBSetting.CloseDB()
        End Try
        Return bResult
    End Function
    ''' <summary>
    ''' Marks a revision confirmed. It sets both the revision header and the master row pointing at
    ''' it to the Status_Table ID_Value whose description is 'GD' for PurchaseMaster.Status. Only
    ''' strType "PONO" builds the updates; other values leave just BEGIN TRAN, which the COMMIT ends
    ''' with nothing changed. Returns True when the commands run and False when anything throws.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim bResult As Boolean
        Dim SQLCmd As SqlCommand = Nothing
        Dim SQLstring As StringBuilder = Nothing
        bResult = False
        Try
            SQLCmd = New SqlCommand
            SQLstring = New StringBuilder
            ' the transaction the COMMIT below ends
            SQLstring.Append("BEGIN TRAN" & vbCrLf)
            Select Case _ConfirmInfo.strType
                Case "PONO"
                    SQLstring.Append("Update purchasemasterrev Set" & vbCrLf)
                    SQLstring.Append("Status = (Select ID_Value From Status_Table Where ID_field='PurchaseMaster.Status'" & vbCrLf)
                    SQLstring.Append("AND Description = 'GD')" & vbCrLf)
                    SQLstring.Append("Where revtxnno = " & _ConfirmInfo.intRevTxnNo & vbCrLf)
                    ' The master update matches by RevTxnNo, so it changes purchasemaster only
                    ' while that row still points at the confirmed revision.
                    SQLstring.Append("Update purchasemaster Set Status = (Select ID_Value From Status_Table Where ID_field='PurchaseMaster.Status' AND Description = 'GD') Where RevTxnNo = " & _ConfirmInfo.intRevTxnNo.ToString & vbCrLf)
            End Select
            Me.m_DBSetting.OpenDB()
            SQLCmd.Connection = Me.m_DBSetting.DBConnection
            SQLCmd.CommandText = SQLstring.ToString
            Dim rAff As Integer
            rAff = SQLCmd.ExecuteNonQuery
            If rAff = -1 Then
                SQLCmd.CommandText = "ROLLBACK"
                SQLCmd.ExecuteNonQuery()
            End If
            SQLCmd.CommandText = "COMMIT TRAN"
            SQLCmd.ExecuteNonQuery()
            bResult = True
        Catch ex As Exception
            SQLCmd.Dispose()
            SQLstring = Nothing
        Finally
            Me.m_DBSetting.CloseDB()
        End Try
        Return bResult
    End Function

    ''' <summary>
    ''' Filters for the three detail searches. The strings start as empty strings because those
    ''' searches call Trim on them and treat blank as no filter. strPurchaseReturnNo is not read
    ''' anywhere in this class.
    ''' </summary>
    Public Class SearchPurchaseOrderCriteria
        Public strPoNo As String = String.Empty
        Public strGRNNo As String = String.Empty
        Public strPurchasePaymentNo As String = String.Empty
        Public strPurchaseReturnNo As String = String.Empty
        Public strSupplier As String = String.Empty
        Public strStatus As String = String.Empty
        Public SupplierName As String = String.Empty
        Public CreatorUser As String = String.Empty
        ''' <summary>
        ''' Both dates must be assigned for the date range to apply; an unassigned one keeps its
        ''' midnight default and switches the range off.
        ''' </summary>
        Public TxnDateFrom As Date
        Public TxnDateTo As Date
        Public ModUser As String = String.Empty
    End Class
    ''' <summary>
    ''' One revision header. SaveMasterRev writes intTaxScheme to TaxID, intShippingTerm to ShipID
    ''' and intShippingMethod to ShippingMethodID. strSuppCode also drives the supplier pricing in
    ''' SaveRevRelDetail, which runs only when it is not Nothing.
    ''' </summary>
    Public Class PurchaseOrderRevRelTable
        Public strRevisionNo As String
        ''' <summary>
        ''' Status description text; the insert looks up the matching Status_Table ID_Value by this
        ''' description.
        ''' </summary>
        Public strStatus As String
        Public dtTxnDate As Date
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As Date
        Public strSuppCode As String
        Public strSuppName As String
        Public strBillTo As String
        Public strContact As String
        Public strTelNo As String
        Public strFaxNo As String
        Public CRatio As Double
        Public strPayTerm As String
        Public intCostCenter As Integer
        Public strCurrency As String
        Public strShipTo As String
        Public bShipToSame As Boolean
        Public dtRequestDeliveryDate As Date
        Public intTaxScheme As Integer
        Public intShippingTerm As Integer
        Public intShippingMethod As Integer
        Public strRemark As String
        Public dblDeliveryCharges As Double
        Public dblNetAmount As Double
        Public intCompanyID As Integer
        ''' <summary>
        ''' Reserve texts default to empty strings rather than Nothing, because SqlClient treats a
        ''' parameter whose Value is Nothing as not supplied.
        ''' </summary>
        Public strReserveCol1 As String = String.Empty
        Public strReserveCol2 As String = String.Empty
        Public strReserveCol3 As String = String.Empty
        Public strReserveCol4 As String = String.Empty
        Public strReserveCol5 As String = String.Empty
        Public strReserveCol6 As String = String.Empty
        Public strReserveCol7 As String = String.Empty
        Public strReserveCol8 As String = String.Empty
        ''' <summary>
        ''' When left unassigned, these two dates are saved as NULL.
        ''' </summary>
        Public dtReserveCol9 As Date
        Public dtReserveCol10 As Date
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String = String.Empty
    End Class
    ''' <summary>
    ''' One order line for SaveRevRelDetail. The revision and company that get written come from
    ''' MasterRow, not from intRevTxnNo or IntCompanyID, and dblReceivedQty is not written.
    ''' </summary>
    Public Class PurchaseOrderRevRelDetailTable
        ' From Table PurchaseMasterRevDetail
        Public intRevTxnNo As Integer
        Public strItemCode As String
        Public strItemDesc As String
        Public strSuppItemCode As String
        ''' <summary>
        ''' dlbQty fills both Qty and qtyPending when the line is inserted.
        ''' </summary>
        Public dlbQty As Double
        Public strUOM As String
        Public dblItemPrice As Double
        Public dblLineTotal As Double
        Public strTaxScheme As String
        Public dblTaxAmount As Double
        Public dblLocalLineTotal As Double
        Public strFromCurr As String
        Public strToCurr As String
        ''' <summary>
        ''' Multiplies dblItemPrice to give the price recorded against the supplier item.
        ''' </summary>
        Public dblCurrRatio As Double
        Public dblReserveCol1 As Double
        Public dblReserveCol2 As Double
        Public strReserveCol3 As String = String.Empty
        Public strReserveCol4 As String = String.Empty
        Public strReserveCol5 As String = String.Empty
        Public IntCompanyID As Integer
        Public dblReceivedQty As Double
        Public MoreDesc As String = String.Empty
    End Class

    ''' <summary>
    ''' Selects what the Get methods load. strType picks the query branch ("ByPONo" or "ByDO"),
    ''' intRevTxnNo is the revision, and strPONoNo is the document number where a branch uses it.
    ''' Duplicated is read only by GetTransactionDetail. As a Structure it is passed to each call as
    ''' a copy.
    ''' </summary>
    Public Structure GetTxnCriteria
        Public strPONoNo As String
        Public intRevTxnNo As Integer
        Public strType As String
        Public Duplicated As Boolean
    End Structure
    ''' <summary>
    ''' Key of the order row. An empty strTxnNo and an intRevTxnNo of -1 make SaveMaster generate
    ''' them; the default 0 for intRevTxnNo does not. An intCompanyID of 0 makes Save return False,
    ''' and strTxnNo defaults to Nothing, which SaveMaster cannot Trim, so it must be set, at least
    ''' to an empty string.
    ''' </summary>
    Public Structure PurchaseOrderMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure
End Class

' Stores and queries purchase bills in SQL Server, across five kinds of row: a PurchaseBill key
' row that points at its current revision, a PurchaseBillRev header for each revision,
' PurchaseBillRevRel lines, attachment rows, and blinkfromto links to source documents. To save, a
' caller sets MasterRow, queues a header with AddMasterRev and lines with AddRevDetail, and can
' also set AttachmentTable; FromConvertToInfo must be set before Save. Save opens the connection,
' issues BEGIN TRANSACTION as text, then runs SaveMaster, SaveMasterRev, SaveRevRelDetail,
' SaveAttachment and SavePurchaseRelations in that order, rolling back at the first False. The Get
' methods open and close the connection around one fill each, while ConfirmTxn and VoidTxn send
' their own transaction batches.
Imports System.Text
Imports System.Data.SqlClient

Partial Public Class clsPurchaseBill

#Region "Properties & Variables"


#Region "DB"
    '<------------------ DB INSTANCE ------------------------------>
    Private _DBSetting As DBsetting
    ''' <summary>
    ''' Wrapper around the one connection this object works through. The Get methods,
    ''' RemoveTxnAttachment, Save, ConfirmTxn and VoidTxn call OpenDB and CloseDB on it themselves.
    ''' SaveMaster, SaveMasterRev, SaveRevRelDetail, SaveAttachment, SavePurchaseRelations,
    ''' ExecuteScalar and the two Update methods only use DBConnection, and rely on Save or
    ''' ConfirmTxn having opened it first.
    ''' </summary>
    Public Property DBSetting() As DBsetting
        Get
            Return _DBSetting
        End Get
        Set(ByVal Value As DBsetting)
            _DBSetting = Value
        End Set
    End Property
#End Region

    Public Structure GetTxnCriteria
        Public strBillNo As String
        Public intRevTxnNo As Integer
        Public strType As String
    End Structure

    ''' <summary>
    ''' Key of the PurchaseBill row being saved. Before the first save, strTxnNo holds
    ''' eStockCardStr.NewPKDesc and intRevTxnNo holds -1, and SaveMaster replaces both with
    ''' sequence-generated values. Because this is a Structure, the MasterRow getter returns a copy,
    ''' so a caller changes it by assigning a whole filled structure to MasterRow rather than by
    ''' setting fields through the property.
    ''' </summary>
    Public Structure PurchaseBillMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure

    ''' <summary>
    ''' One revision header, queued through AddMasterRev and written into PurchaseBillRev by
    ''' SaveMasterRev. The update path does not write strCreator or dtTxnDate, so those two only
    ''' take effect when the revision row is first inserted. strStatus is stored as text and, on
    ''' insert, is also used to look up the StatusID. dtReserveCol9 and dtReserveCol10 are stored as
    ''' NULL when they equal cDefaultUnAssignDate.
    ''' </summary>
    Public Class PurchaseBillRevRelTable
        Public strRevisionNo As String
        Public strStatus As String
        Public dtTxnDate As DateTime
        Public strCreator As String
        Public strModUser As String
        Public dtModDate As DateTime
        Public bMultipleSupp As Boolean
        Public strSuppCode As String
        Public strSuppName As String
        Public strBillTo As String
        Public strContact As String
        Public strTelNo As String
        Public strFaxNo As String
        Public strPayTerm As String
        Public intCostCenter As Integer
        Public strPONO As String
        Public strCurrency As String
        Public strShipTo As String
        Public bShipToSame As Boolean
        Public strRemark As String
        Public dblDeliveryCharges As Double
        Public dblPaidAmount As Double
        Public dblbalance As Double
        Public dblNetAmount As Double
        Public intCompanyID As Integer
        Public strReserveCol1 As String
        Public strReserveCol2 As String
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public strReserveCol6 As String
        Public strReserveCol7 As String
        Public strReserveCol8 As String
        Public dtReserveCol9 As DateTime
        Public dtReserveCol10 As DateTime
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String
        ''' <summary>
        ''' Saved into the ExchangeRate column of PurchaseBillRev, sent as a Float parameter.
        ''' </summary>
        Public cRatio As Double
        ''' <summary>
        ''' When True, SaveMasterRev follows the header write with UpdateBillAmountToPurchaseOrder
        ''' for this revision, and a False from that call fails the whole save.
        ''' </summary>
        Public Repost As Boolean = False
    End Class

    ''' <summary>
    ''' One bill line for PurchaseBillRevRel. SaveRevRelDetail stores each line under
    ''' MasterRow.intRevTxnNo and fills the TxnNo column from a blinkfromto lookup on PONO.
    ''' InvoiceAmount, InvoiceDate, SuppInvoiceNo and SuppDONO go into SuppInvoiceAmt,
    ''' SuppInvoiceDate, SuppInvoice and SuppDONO. strFromCurr and strToCurr go into SuppCurr and
    ''' CompCurr.
    ''' </summary>
    Public Class PurchaseBillRevRelDetailTable
        Public intRevTxnNo As Integer
        Public intTxnNo As Integer
        Public PONO As String
        Public SuppInvoiceNo As String
        Public SuppDONO As String
        Public InvoiceAmount As Double
        Public InvoiceDate As DateTime
        Public dblLineTotal As Double
        Public dblLocalLineTotal As Double
        Public strFromCurr As String
        Public strToCurr As String
        Public dblCurrRatio As Double
        Public dblReserveCol1 As Double
        Public dblReserveCol2 As Double
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public IntCompanyID As Integer
        ''' <summary>
        ''' Starts empty so that a line whose MoreDesc is never set still gives the NText parameter
        ''' a string value rather than Nothing.
        ''' </summary>
        Public MoreDesc As String = String.Empty
    End Class

    ''' <summary>
    ''' Key shared by every save step. SaveMaster writes the generated TxnNo and RevTxnNo back into
    ''' this field, which is how the later steps in Save, and the caller afterwards, see the numbers
    ''' that were assigned.
    ''' </summary>
    Private _MasterRow As PurchaseBillMasterTable
    Public Property MasterRow() As PurchaseBillMasterTable
        Get
            Return _MasterRow
        End Get
        Set(ByVal Value As PurchaseBillMasterTable)
            _MasterRow = Value
        End Set
    End Property

    ''' <summary>
    ''' Attachment rows to relink on save. SaveAttachment reads the ID, AttachmentPath, Description
    ''' and RowStatus columns and writes RevTxnNo back. A table taken from GetTransactionAttachment
    ''' therefore needs a RowStatus column added before it is set here. Nothing, or a table with
    ''' zero rows, means there is nothing to relink.
    ''' </summary>
    Private _AttachmentTable As DataTable
    Public Property AttachmentTable() As DataTable
        Get
            Return _AttachmentTable
        End Get
        Set(ByVal Value As DataTable)
            _AttachmentTable = Value
        End Set
    End Property


    ''' <summary>
    ''' Describes the source document this bill was converted from. SavePurchaseRelations reads its
    ''' fields on every Save, so it has to be set before Save is called. After writing the
    ''' blinkfromto link once, SavePurchaseRelations sets AlreadyConvert on this same object.
    ''' </summary>
    Private _FromConvertToInfo As PurchaseModuleConvertToInfo
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
        Get
            Return _FromConvertToInfo
        End Get
        Set(ByVal Value As PurchaseModuleConvertToInfo)
            _FromConvertToInfo = Value
        End Set
    End Property

    ''' <summary>
    ''' Queue of PurchaseBillRevRelTable headers. SaveMasterRev writes only the element at index 0,
    ''' and an empty queue makes Save roll back.
    ''' </summary>
    Private _ArrPurchaseBillMaster As ArrayList = Nothing
    ''' <summary>
    ''' Queue of PurchaseBillRevRelDetailTable lines. SaveRevRelDetail writes every element and
    ''' treats an empty queue as a failure.
    ''' </summary>
    Private _ArrPurchaseBillRev As ArrayList = Nothing

#End Region

#Region "Transaction Methods"
    ''' <summary>
    ''' Keeps the connection wrapper and creates both queues empty, so AddMasterRev, AddRevDetail
    ''' and the Clear methods can be called straight away.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        '<------- ASSIGN CONNECTION OBJECT ----------------->
        Me._DBSetting = dbSet

        '<------- SET MASTER ITEM ARRAY LIST --------------> 
        _ArrPurchaseBillMaster = New ArrayList

        '<------- SET DETAIL ITEM ARRAY LIST --------------> 
        _ArrPurchaseBillRev = New ArrayList
    End Sub

    ''' <summary>
    ''' Appends a header to the queue. SaveMasterRev reads only the first element, so a caller
    ''' re-saving with a changed header must call ClearMasterRev first; otherwise the older header
    ''' is written again.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As PurchaseBillRevRelTable)
        Me._ArrPurchaseBillMaster.Add(_Row) 'PurchaseBillMaster
    End Sub

    ''' <summary>
    ''' Appends one line. SaveRevRelDetail deletes all stored lines of the revision and reinserts
    ''' the whole queue, so the queue must hold the complete set of lines. Call ClearRevDetail
    ''' before rebuilding the queue for another save.
    ''' </summary>
    Public Sub AddRevDetail(ByVal _Row As PurchaseBillRevRelDetailTable)
        Me._ArrPurchaseBillRev.Add(_Row)    'PurchaseBillRev
    End Sub

    Public Sub ClearRevDetail()
        Me._ArrPurchaseBillRev.Clear()   '_ArrPurchaseBillRev
    End Sub

    Public Sub ClearMasterRev()
        Me._ArrPurchaseBillMaster.Clear()   '_ArrPurchaseBillMaster
    End Sub

    ''' <summary>
    ''' Reads the stored PaidAmount of revision BillNoRevNo into PaymentAmount. Both values are
    ''' rounded to SysPriceDecimPlace, and the result is True whenever they differ, whichever of the
    ''' two is larger. With two places, 100.004 against 100.00 rounds equal and gives False, while
    ''' 100.00 against 90.00 gives True. On any exception a message box is shown and the function
    ''' falls through to return False. The connection is opened and closed here only when
    ''' OpenConnection is True.
    ''' </summary>
    Public Shared Function IsPaymentAmountMoreThanCurrentBillAmount(ByVal dbset As DBsetting, ByVal BillNoRevNo As Integer, ByVal CurrentBillAmount As Double, ByRef PaymentAmount As Double, Optional ByVal OpenConnection As Boolean = False) As Boolean
        Dim blnReturn As Boolean = False

        Try
            If OpenConnection Then
                dbset.OpenDB()
            End If

            Using sqlcmd As New SqlCommand
                ' CommandTimeout is measured in seconds.
                sqlcmd.CommandTimeout = 3600
                sqlcmd.Connection = dbset.DBConnection
                sqlcmd.CommandText = "SELECT PaidAmount FROM PurchaseBillRev WHERE RevTxnNo = " & BillNoRevNo & ";"
                ' PaymentAmount is assigned before the comparison, so the caller gets the stored
                ' amount back whichever result is returned.
                PaymentAmount = GetDouble(sqlcmd.ExecuteScalar)
                If Math.Round(PaymentAmount, SysPriceDecimPlace) <> Math.Round(CurrentBillAmount, SysPriceDecimPlace) Then '-- Current Bill Amount Can Modify Removal Allow 
                    Return True
                Else
                    Return False
                End If
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            If OpenConnection Then
                dbset.CloseDB()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Counts revisions with Status 'O' and this RevTxnNo whose PurchaseBill row has a Status other
    ''' than 'P', and returns True when that count is non-zero. OpenDB and CloseDB are called
    ''' unconditionally. Any exception is swallowed, which leaves the initial False as the result.
    ''' </summary>
    Public Shared Function IsPurchaseBillStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        IsPurchaseBillStillOpen = False
        Try
            dbset.OpenDB()
            Dim objCmd As New SqlCommand
            objCmd.Connection = dbset.DBConnection
            objCmd.CommandText = "SELECT count (*) FROM PurchaseBillRev WHERE PurchaseBillRev.Status='O' AND PurchaseBillRev.RevTxnNo=" & RevTxnNo & " AND PurchaseBillRev.TxnNo IN (SELECT PurchaseBill.TxnNo FROM PurchaseBill WHERE PurchaseBill.Status<>'P' )"
            If GetInteger(objCmd.ExecuteScalar) = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
        Finally
            dbset.CloseDB()
        End Try
    End Function

    ''' <summary>
    ''' Lists the company's purchase orders with status OP, CP or PP as table PBRPO, highest TxnNo
    ''' first, optionally narrowed to one PONO. If Fill throws, the adapter is disposed, the
    ''' connection closed, and the DataSet returned as it stands.
    ''' </summary>
    Public Function GetItemInfoByPO(ByVal company_id As Integer, ByVal PONO As String) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            ' A null or blank PONO removes the PONO filter, but @PONO is still used inside the
            ' exclusion subquery that follows.
            If Not PONO Is Nothing AndAlso PONO.Trim <> String.Empty Then
                sb.Append("SELECT * FROM PurchaseOrder WHERE Status IN ('OP','CP','PP') AND PONO= @PONO")
            Else
                sb.Append("SELECT * FROM PurchaseOrder WHERE Status IN ('OP','CP','PP')")
            End If
            ' The exclusion works in three steps. The innermost query collects the targets of
            ' links from @PONO whose Totype is 'PB'. The middle query finds 'PO'-type sources
            ' linked to those same targets with a Totype other than 'PB'. The TxnNo values of
            ' those sources are then left out of the result.
            sb.Append(" AND TxnNo NOT IN  ( ")
            sb.Append(" SELECT DISTINCT FromTxnNo FROM blinkfromto ")
            sb.Append("  WHERE Totxnno IN ")
            sb.Append(" ( ")
            sb.Append(" SELECT DISTINCT bfrom .ToTxnNo FROM ( SELECT Totxnno , Totype FROM blinkfromto WHERE FromTxnNo=@PONO)bfrom ")
            sb.Append("  WHERE bfrom .Totype='PB' ")
            sb.Append(" ) ")
            sb.Append("  AND FromType='PO' ")
            sb.Append("  AND Totype <> 'PB' ) AND CompanyID=" & company_id & " ORDER BY TxnNo DESC ")

            DBSetting.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' Bound in both branches because the exclusion subquery always refers to @PONO.
            da.SelectCommand.Parameters.Add("@PONO", SqlDbType.NVarChar).Value = PONO.ToString

            da.Fill(ds, "PBRPO")

            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            '<-- MUST ALWAYS REMEMBER TO CLOSE CONNECTION ------->
            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function


    ''' <summary>
    ''' Search filters for GetPurchaseBillDetail. Any string that is empty, or blank after Trim,
    ''' adds no condition, which is why the fields default to String.Empty. The TxnDate range
    ''' applies only when both dates are set to something other than the midnight value the search
    ''' compares them against.
    ''' </summary>
    Public Class SearchPurchaseBillCriteria
        Public strBillNo As String = String.Empty
        Public strSupplier As String = String.Empty
        Public strStatus As String = String.Empty
        Public SupplierName As String = String.Empty
        Public CreatorUser As String = String.Empty
        Public TxnDateFrom As Date
        Public TxnDateTo As Date
        Public ModUser As String = String.Empty
    End Class

    '----------------------------------- START OF FILLING MASTER SCHEMA PURCHASE BILL---------------------------------------------

    Public Function GetPurchaseBillDetail(ByVal company_id As Integer, ByVal SearchPurchaseBillCriteria As SearchPurchaseBillCriteria) As DataSet
        ' Searches vwLatestPurchaseBillRev for one company, adds one AND condition for each
        ' non-blank criterion, and returns the matches as table PurchaseBillMaster. For example,
        ' with strSupplier S01 and strStatus O, the WHERE clause is the company test followed by
        ' suppcode and status equalities built with SetSQLChar. With every criterion blank, all of
        ' the company's rows come back. On failure the connection is closed and the DataSet
        ' returned as it stands.
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing

        Try
            da = New SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            Dim strCriteria As String = String.Empty

            ' Only the bill number is bound as a parameter; the other criteria are spliced into
            ' the SQL text through SetSQLChar.
            If SearchPurchaseBillCriteria.strBillNo.Trim <> String.Empty Then
                strCriteria &= " AND txnno = @BillNo"
            End If

            If SearchPurchaseBillCriteria.strSupplier.Trim <> String.Empty Then
                strCriteria &= " AND suppcode = " & SetSQLChar(SearchPurchaseBillCriteria.strSupplier)
            End If

            If SearchPurchaseBillCriteria.strStatus.Trim <> String.Empty Then
                strCriteria &= " AND status = " & SetSQLChar(SearchPurchaseBillCriteria.strStatus)
            End If

            If SearchPurchaseBillCriteria.SupplierName.Trim <> String.Empty Then
                strCriteria &= " AND suppname like " & SetSQLChar(SearchPurchaseBillCriteria.SupplierName)
            End If

            If SearchPurchaseBillCriteria.CreatorUser.Trim <> String.Empty Then
                strCriteria &= " AND CreatorUserID = " & SetSQLChar(SearchPurchaseBillCriteria.CreatorUser)
            End If

            If SearchPurchaseBillCriteria.ModUser.Trim <> String.Empty Then
                strCriteria &= " AND ModifyUserID= " & SetSQLChar(SearchPurchaseBillCriteria.ModUser)
            End If

            ' The range is added only when neither date equals CDate("#12:00:00 AM#"), the value
            ' treated as unset. Both dates are formatted with SysDateFormat and quoted, and
            ' BETWEEN includes both ends.
            If IsDate(SearchPurchaseBillCriteria.TxnDateFrom) AndAlso IsDate(SearchPurchaseBillCriteria.TxnDateTo) Then
                If SearchPurchaseBillCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchPurchaseBillCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    strCriteria &= " AND txndate between " & "'" & Format(SearchPurchaseBillCriteria.TxnDateFrom, SysDateFormat) & "'" & " AND  '" & Format(SearchPurchaseBillCriteria.TxnDateTo, SysDateFormat) & "'"
                End If
            End If


            sb.Append("SELECT A.TxnNo,A.RevTxnNo,A.RevisionNo,A.Status,A.TxnDate, ")
            sb.Append("A.SuppCode,A.SuppName,A.PONO, ")
            sb.Append("A.TotalAmount,A.NetAmount,A.CreatorUserID, ")
            sb.Append("A.ModifyUserID,A.ModifyDate,A.CompanyID ")
            sb.Append("from vwLatestPurchaseBillRev A ")
            sb.Append("WHERE A.CompanyID=" & company_id & "")
            If strCriteria.Trim <> String.Empty Then
                sb.Append(strCriteria)
            End If

            DBSetting.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' @BillNo is added even when the text has no bill-number condition, and SqlClient
            ' sends the unreferenced parameter without error.
            da.SelectCommand.Parameters.Add("@BillNo", SqlDbType.NVarChar).Value = SearchPurchaseBillCriteria.strBillNo

            da.Fill(ds, "PurchaseBillMaster")

            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            '<-- MUST ALWAYS REMEMBER TO CLOSE CONNECTION ------->
            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Replaces the caller's DataSet, passed ByRef, with a new one holding an empty
    ''' PurchaseBillMaster table shaped like the revision header. Columns added without a type take
    ''' the DataColumn default of String; this covers ModifyDate, ReserveCol1 to ReserveCol8 and
    ''' ReserveCol15. RevTxnNo, CostCenter, TxnDate, the amounts, the Boolean flags and ReserveCol9
    ''' to ReserveCol14 are given explicit types.
    ''' </summary>
    Public Shared Sub FillPurchaseBillMasterScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("PurchaseBillMaster")

        ds.Tables("PurchaseBillMaster").Columns.Add("TxnNo")                'String
        ds.Tables("PurchaseBillMaster").Columns.Add("RevTxnNo")             'Int
        ds.Tables("PurchaseBillMaster").Columns("RevTxnNo").DataType = GetType(Integer)
        ds.Tables("PurchaseBillMaster").Columns.Add("RevisionNo")           'String
        ds.Tables("PurchaseBillMaster").Columns.Add("Status")               'String
        ds.Tables("PurchaseBillMaster").Columns.Add("TxnDate")              'DateTime
        ds.Tables("PurchaseBillMaster").Columns("TxnDate").DataType = GetType(DateTime)
        ds.Tables("PurchaseBillMaster").Columns.Add("CreateUser")           'string
        ds.Tables("PurchaseBillMaster").Columns.Add("ModifyUser")            'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ModifyDate")           'DateTime
        ds.Tables("PurchaseBillMaster").Columns.Add("SuppCode")             'String
        ds.Tables("PurchaseBillMaster").Columns.Add("SuppName")             'String
        ds.Tables("PurchaseBillMaster").Columns.Add("BillTo")               'String
        ds.Tables("PurchaseBillMaster").Columns.Add("Contact")             'String
        ds.Tables("PurchaseBillMaster").Columns.Add("TelNo")                'String
        ds.Tables("PurchaseBillMaster").Columns.Add("FaxNo")                'String
        ds.Tables("PurchaseBillMaster").Columns.Add("PayTerm")              'String
        ds.Tables("PurchaseBillMaster").Columns.Add("CostCenter", GetType(Integer))            'INT
        ds.Tables("PurchaseBillMaster").Columns.Add("PONO")                 'String
        ds.Tables("PurchaseBillMaster").Columns.Add("Currency")             'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ShipTo")               'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ShipToSameAsAbove")    'Boolean
        ds.Tables("PurchaseBillMaster").Columns("ShipToSameAsAbove").DataType = GetType(Boolean)
        ' This default makes new rows start with False instead of DBNull. IsEdit, added below, has
        ' no default, so its value in new rows is DBNull until set.
        ds.Tables("PurchaseBillMaster").Columns("ShipToSameAsAbove").DefaultValue = False
        ds.Tables("PurchaseBillMaster").Columns.Add("Remark")               'String
        ds.Tables("PurchaseBillMaster").Columns.Add("DeliveryCharges")      'Double
        ds.Tables("PurchaseBillMaster").Columns("DeliveryCharges").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("TotalAmount")          'Double
        ds.Tables("PurchaseBillMaster").Columns("TotalAmount").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("BalanceAmount")
        ds.Tables("PurchaseBillMaster").Columns("BalanceAmount").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("PaidAmount")           'Double
        ds.Tables("PurchaseBillMaster").Columns("PaidAmount").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("NetAmount")
        ds.Tables("PurchaseBillMaster").Columns("NetAmount").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("IsEdit", GetType(Boolean))

        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol1")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol2")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol3")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol4")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol5")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol6")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol7")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol8")          'String
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol9")          'Date
        ds.Tables("PurchaseBillMaster").Columns("ReserveCol9").DataType = GetType(DateTime)
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol10")         'Date
        ds.Tables("PurchaseBillMaster").Columns("ReserveCol10").DataType = GetType(DateTime)
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol11")         'Double
        ds.Tables("PurchaseBillMaster").Columns("ReserveCol11").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol12")         'Double
        ds.Tables("PurchaseBillMaster").Columns("ReserveCol12").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol13")         'Double
        ds.Tables("PurchaseBillMaster").Columns("ReserveCol13").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol14")         'Double
        ds.Tables("PurchaseBillMaster").Columns("ReserveCol14").DataType = GetType(Double)
        ds.Tables("PurchaseBillMaster").Columns.Add("ReserveCol15")         'String

    End Sub

    ''' <summary>
    ''' Follows the same pattern for an empty PurchaseBillDetail table, again replacing the ByRef
    ''' DataSet. Only UnitCost, ActualShipDate, SuppInvoiceAmt, CurrRatio, LineTotal and
    ''' LocalUnitCost get explicit types; Qty, SuppInvoiceDate, LocalLineTotal and the other columns
    ''' stay String.
    ''' </summary>
    Public Shared Sub FillPurchaseBillDetailScheme(ByRef ds As DataSet)
        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("PurchaseBillDetail")
        ds.Tables("PurchaseBillDetail").Columns.Add("ItemCode")             'String
        ds.Tables("PurchaseBillDetail").Columns.Add("Description")          'String
        ds.Tables("PurchaseBillDetail").Columns.Add("Qty")                  'Decimal
        ds.Tables("PurchaseBillDetail").Columns.Add("UnitCost", GetType(Double)) 'Double
        ds.Tables("PurchaseBillDetail").Columns.Add("ActualShipDate", GetType(DateTime)) 'Date
        ds.Tables("PurchaseBillDetail").Columns.Add("DOCODE")           'String
        ds.Tables("PurchaseBillDetail").Columns.Add("SuppInvoice")      'String
        ds.Tables("PurchaseBillDetail").Columns.Add("UOM")               'String
        ds.Tables("PurchaseBillDetail").Columns.Add("GrnNO")            'String
        ds.Tables("PurchaseBillDetail").Columns.Add("GRNLineNo")        'String
        ds.Tables("PurchaseBillDetail").Columns.Add("PONO")            'String
        ds.Tables("PurchaseBillDetail").Columns.Add("SuppInvoiceAmt", GetType(Double))    'Double
        ds.Tables("PurchaseBillDetail").Columns.Add("SuppInvoiceDate")    'String
        ds.Tables("PurchaseBillDetail").Columns.Add("CurrRatio", GetType(Double))     'Double
        ds.Tables("PurchaseBillDetail").Columns.Add("LineTotal", GetType(Double))    'Double
        ds.Tables("PurchaseBillDetail").Columns.Add("LocalUnitCost", GetType(Double))                 'Double 
        ds.Tables("PurchaseBillDetail").Columns.Add("LocalLineTotal")                'Double
        ds.Tables("PurchaseBillDetail").Columns.Add("FromCurr")      'String
        ds.Tables("PurchaseBillDetail").Columns.Add("ToCurr")        'String
        ds.Tables("PurchaseBillDetail").Columns.Add("LineNo")        'string
        ds.Tables("PurchaseBillDetail").Columns.Add("ReserveCol1")   'string 
        ds.Tables("PurchaseBillDetail").Columns.Add("ReserveCol2")   'string 
        ds.Tables("PurchaseBillDetail").Columns.Add("ReserveCol3")   'Double
        ds.Tables("PurchaseBillDetail").Columns.Add("ReserveCol4")   'String
        ds.Tables("PurchaseBillDetail").Columns.Add("ReserveCol5")   'String
        ds.Tables("PurchaseBillDetail").Columns.Add("ReserveCol6")   'String
        ds.Tables("PurchaseBillDetail").Columns.Add("ReserveCol7")   'String

    End Sub

    'For Get Transaction Detail & Attachment
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        ' Returns the attachments linked to TxnCriteria.intRevTxnNo as table attachment. Columns
        ' are renamed to ID, AttachmentPath, Description and RevTxnNo, the names SaveAttachment
        ' reads. SaveAttachment also expects a RowStatus column, which this query does not return.
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            '----------------------------- GET SELECTED TRANSACTION ATTACHMENT INFO ----------------------------

            sb.Append("SELECT A.AttachID AS ID,A.AttachmentFile AS AttachmentPath, ")
            sb.Append("A.AttachDescription AS Description,A.TxnNo,A.ForRevTxnNo AS RevTxnNo ")
            sb.Append("FROM [attachment] A ")
            sb.Append("WHERE A.forrevtxnno = " & TxnCriteria.intRevTxnNo)

            DBSetting.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString

            da.Fill(ds, "attachment")

            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            '<-- MUST ALWAYS REMEMBER TO CLOSE CONNECTION ------->
            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Returns True when at least one of the company's PurchaseBill rows with Status 'P' is the
    ''' target of a blinkfromto link from this PONO with FromType exactly 'PO' and ToType 'P'. A
    ''' null PONO is bound as an empty string. The scalar is executed again for the comparison, so
    ''' the query runs twice. A SqlException is shown in a message box and gives False; other
    ''' exceptions propagate after Finally closes the connection.
    ''' </summary>
    Public Function IsPOGrnBefore(ByRef dbset As DBsetting, ByVal CompanyID As Integer, ByVal PONO As String) As Boolean
        IsPOGrnBefore = False
        Try
            dbset.OpenDB()
            Using objcmd As New SqlClient.SqlCommand
                objcmd.Connection = dbset.DBConnection
                objcmd.CommandText = "SELECT count(*) FROM PurchaseBill WHERE Status='P' and TxnNo in (SELECT  distinct Totxnno FROM blinkfromto WHERE FromTxnNo = @PONO AND ToType = 'P' AND FromType = 'PO' ) AND CompanyID = " & CompanyID
                objcmd.Parameters.Add("@PONO", SqlDbType.NVarChar).Value = If(PONO, String.Empty)
                If Not Convert.IsDBNull(objcmd.ExecuteScalar) Then
                    If CInt(objcmd.ExecuteScalar) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End Using
        Catch sqlex As SqlClient.SqlException
            MsgBox(sqlex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return IsPOGrnBefore
    End Function

    ''' <summary>
    ''' Same count as IsPOGrnBefore, except that FromType is matched with LIKE '%PO', so any source
    ''' type ending in PO qualifies: 'PO' itself, or a longer code with that ending.
    ''' </summary>
    Public Function IsPurchaseBillByPONO(ByRef dbset As DBsetting, ByVal CompanyID As Integer, ByVal PONO As String) As Boolean
        IsPurchaseBillByPONO = False
        Try
            dbset.OpenDB()
            Using objcmd As New SqlClient.SqlCommand
                objcmd.Connection = dbset.DBConnection
                objcmd.CommandText = "SELECT count(*) FROM PurchaseBill WHERE Status='P' and TxnNo in (SELECT distinct Totxnno FROM blinkfromto WHERE FromTxnNo = @PONO AND ToType = 'P' AND FromType like '%PO' ) AND CompanyID = " & CompanyID
                objcmd.Parameters.Add("@PONO", SqlDbType.NVarChar).Value = If(PONO, String.Empty)

                If Not Convert.IsDBNull(objcmd.ExecuteScalar) Then
                    If CInt(objcmd.ExecuteScalar) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If

            End Using
        Catch sqlex As SqlClient.SqlException
            MsgBox(sqlex.Message)
        Finally
            dbset.CloseDB()
        End Try
        Return IsPurchaseBillByPONO
    End Function

    ''' <summary>
    ''' Loads one revision header as table PurchaseBillMaster from vwLatestPurchaseBillRev. The view
    ''' is joined twice to userinfo for the creator and modifier names, and the outer joins keep the
    ''' row even when a user is not found. byValue requires both the bill number and the revision to
    ''' match; byList matches the revision only and adds custom reserve columns. Any other strType
    ''' leaves the command text empty, Fill throws, and the empty DataSet is returned.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            Dim strWhere As String = String.Empty

            '----------------------------- GET SELECTED TRANSACTION MASTER INFO ----------------------------

            Select Case TxnCriteria.strType
                Case ChronosCriteriaType.byValue

                    sb.Append("SELECT A.TxnNo,A.RevTxnNo,A.RevisionNo,A.Status,A.TxnDate, ")
                    sb.Append("e.UserName AS CreatorUserName,f.UserName AS ModifyUserName, ")
                    sb.Append("A.SuppCode,A.SuppName,A.BillTo,A.Contact, ")
                    sb.Append("A.TelNo,A.FaxNo,A.PayTerm,A.CostCenter,A.PONO,A.Currency, ")
                    sb.Append("A.ShipTo,A.ShipToSameAsAbove,A.Remark,A.DeliveryCharges, ")
                    sb.Append("A.TotalAmount,A.PaidAmount,A.NetAmount ,")
                    sb.Append("a.CreatorUserID, ")
                    sb.Append("A.ModifyUserID,A.ModifyDate,A.ReserveCol1,A.ReserveCol2,A.ReserveCol3, ")
                    sb.Append("A.ReserveCol4,A.ReserveCol5,A.ReserveCol6,A.ReserveCol7,A.ReserveCol8, ")
                    sb.Append("A.ReserveCol9,A.ReserveCol10,A.ReserveCol11,A.ReserveCol12,A.ReserveCol13, ")
                    sb.Append("A.ReserveCol14,A.ReserveCol15,A.CompanyID,A.ExchangeRate ,a.Moduserid    ")
                    sb.Append("from vwLatestPurchaseBillRev a ")
                    sb.Append("LEFT OUTER JOIN userinfo e ON A.CreatorUserID = e.UserID ")
                    sb.Append("LEFT OUTER JOIN userinfo f ON A.ModifyUserID = f.UserID ")
                    sb.Append("WHERE a.TxnNo = @BillNo AND ")
                    sb.Append(" A.RevTxnNo= " & TxnCriteria.intRevTxnNo & "")

                Case ChronosCriteriaType.byList

                    '- additional get reserve col
                    Dim objInfo As New clsCustomInfoOp
                    ' clsCustomInfoOp supplies extra select expressions for PurchaseBill, prefixed
                    ' with A. This text is pasted directly before e.UserName, so it must be either
                    ' empty or end with a comma.
                    objInfo.RestoreCustomLName("PurchaseBill")
                    objInfo.ReserveColStr("A.")

                    Dim strReserveCol As String = objInfo.GetColStrBuilderAs

                    sb.Append("SELECT A.TxnNo,A.RevTxnNo,A.RevisionNo,A.Status,A.TxnDate, " & strReserveCol & "e.UserName AS CreatorUserName,f.UserName AS ModifyUserName, ")
                    sb.Append("A.SuppCode,A.SuppName,A.BillTo,A.Contact, ")
                    sb.Append("A.TelNo,A.FaxNo,A.PayTerm,A.CostCenter,A.PONO,A.Currency, ")
                    sb.Append("A.ShipTo,A.ShipToSameAsAbove,A.Remark,A.DeliveryCharges, ")
                    sb.Append("A.TotalAmount,A.PaidAmount,A.NetAmount ,")
                    sb.Append("a.CreatorUserID, ")
                    sb.Append("A.ModifyUserID,A.ModifyDate,A.ReserveCol1,A.ReserveCol2,A.ReserveCol3, ")
                    sb.Append("A.ReserveCol4,A.ReserveCol5,A.ReserveCol6,A.ReserveCol7,A.ReserveCol8, ")
                    sb.Append("A.ReserveCol9,A.ReserveCol10,A.ReserveCol11,A.ReserveCol12,A.ReserveCol13, ")
                    sb.Append("A.ReserveCol14,A.ReserveCol15,A.CompanyID,A.ExchangeRate ,a.Moduserid    ")
                    sb.Append("from vwLatestPurchaseBillRev a ")
                    sb.Append("LEFT OUTER JOIN userinfo e ON A.CreatorUserID = e.UserID ")
                    sb.Append("LEFT OUTER JOIN userinfo f ON A.ModifyUserID = f.UserID ")
                    sb.Append("WHERE A.RevTxnNo= " & TxnCriteria.intRevTxnNo & "")

            End Select

            DBSetting.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString
            ' Bound in both branches even though byList does not refer to it; Nothing is sent as
            ' an empty string.
            da.SelectCommand.Parameters.Add("@BillNo", SqlDbType.NVarChar).Value = If(TxnCriteria.strBillNo, String.Empty)

            da.Fill(ds, "PurchaseBillMaster")

            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            '<-- MUST ALWAYS REMEMBER TO CLOSE CONNECTION ------->
            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

    '----------------------------------- START OF FILLING DETAIL SCHEME PURCHASE INVOICE---------------------------------------------
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet
        Dim da As SqlDataAdapter = Nothing
        Dim ds As DataSet = Nothing
        Dim sb As StringBuilder = Nothing
        Try
            da = New SqlDataAdapter
            ds = New DataSet
            sb = New StringBuilder

            Dim strWhere As String = String.Empty

            '----------------------------- GET SELECTED TRANSACTION DETAILS INFO ----------------------------
            Select Case TxnCriteria.strType
                Case ChronosCriteriaType.byValue

                    sb.Append("SELECT A.ItemCode, A.Description,  ")
                    sb.Append("A.Qty,A.UnitCost,A.ActualShipDate,A.GRNNO,A.DOCode,A.SuppInvoice,A.UOM,A.ReserveCol6 AS PurchaseOrderUOM, a.PONO, ")
                    sb.Append("A.SuppInvoiceAmt, A.SuppInvoiceDate,A.CurrRatio,A.LineTotal,A.LocalUnitCost,A.LocalLineTotal, ")
                    sb.Append(" A.SuppCurr AS FromCurr,  A.CompCurr AS ToCurr, A.Lineno, ")
                    sb.Append("A.ReserveCol1,A.ReserveCol2,A.ReserveCol3,A.ReserveCol4,A.ReserveCol5,A.ReserveCol6,A.ReserveCol7,A.ReserveCol8 ")
                    sb.Append(" FROM PurchaseBillRevRel A ")
                    sb.Append("WHERE RevTxnNo= " & TxnCriteria.intRevTxnNo & "")

                Case ChronosCriteriaType.byList

                    sb.Append("SELECT * FROM (")
                    sb.Append("SELECT A.ItemCode, A.Description,  ")
                    sb.Append("A.Qty,A.UnitCost,A.ActualShipDate,A.GRNNO,A.DOCode,A.SuppInvoice,A.UOM,A.ReserveCol6 AS PurchaseOrderUOM, a.PONO, ")
                    sb.Append("A.SuppInvoiceAmt, A.SuppInvoiceDate,A.CurrRatio,A.LineTotal,A.LocalUnitCost,A.LocalLineTotal, ")
                    sb.Append(" A.SuppCurr AS FromCurr,  A.CompCurr AS ToCurr, A.Lineno, ")
                    sb.Append("A.ReserveCol1,A.ReserveCol2,A.ReserveCol3,A.ReserveCol4, ")
                    sb.Append("A.ReserveCol5,A.ReserveCol6,A.ReserveCol7,A.ReserveCol8 ,RN = ROW_NUMBER() OVER ( ORDER BY  Lineno asc ) ")
                    sb.Append(" FROM PurchaseBillRevRel A ")
                    sb.Append("WHERE  ")
                    sb.Append(" RevTxnNo= " & TxnCriteria.intRevTxnNo & " ) AS tbl WHERE    RN  BETWEEN 0 AND 50 ")

            End Select

            DBSetting.OpenDB()

            da.SelectCommand = New SqlClient.SqlCommand
            da.SelectCommand.Connection = DBSetting.DBConnection
            da.SelectCommand.CommandText = sb.ToString

            da.Fill(ds, "PurchaseBillRev")

            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing

        Catch ex As Exception
            '<-- MUST ALWAYS REMEMBER TO CLOSE CONNECTION ------->
            da.Dispose()
            DBSetting.CloseDB()
            sb = Nothing
        End Try
        Return ds
    End Function

#End Region

#Region "Save Data"
    '----------------------------------- STOCK ITEM DATABASE OPERATION ---------------------------------------------
    'Purpose: To Save Transaction Type Data into DB
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean

        ' Assigns any missing numbers and upserts the PurchaseBill key row for MasterRow. It runs
        ' on dbset.DBConnection, which Save has already opened inside its transaction. Only
        ' SqlException is caught here, so a failure of any other kind reaches Save's own handler
        ' and its rollback.
        Dim blnRes As Boolean = True

        Try
            Dim objCmd As SqlCommand
            Dim nextTxnNo As Object
            Dim rowAffected As Integer
            Dim strSQL As New StringBuilder

            objCmd = New SqlClient.SqlCommand

            '<----- IF NO TXN NO, GET A NEW RUNNING NO ----->
            If Me._MasterRow.strTxnNo.Trim = eStockCardStr.NewPKDesc Then  '"?"
                ' A new TxnNo is the next PurchaseBillSeq value for the company, optionally
                ' wrapped. A non-blank prefix is placed in front with the delimiter. When
                ' eStockCardYmdFormat equals eStockCardYmdDateFormat, the delimiter and today's
                ' date in SysDateFormat are placed after it. For example, with prefix PB,
                ' delimiter - and sequence 15, the number becomes PB-15 followed by the delimiter
                ' and the formatted date.
                Me._MasterRow.strTxnNo = GetSeqByName(dbset.DBConnection, eStockCardStr.PurchaseBillSeq, Me._MasterRow.intCompanyID, Nothing)

                Dim strYMDSeqNo As String = String.Empty

                If eStockCardYmdFormat.Equals(eStockCardYmdDateFormat) Then
                    strYMDSeqNo = Today.ToString(SysDateFormat)
                End If

                Dim isSQLFaStrYMD As String = String.Empty

                If eStockCardTxnNoPrefix.Trim <> String.Empty Then
                    isSQLFaStrYMD = eStockCardTxnNoPrefix & eStockCardTxnNoDelimit
                End If

                isSQLFaStrYMD &= Me._MasterRow.strTxnNo

                If eStockCardYmdFormat.Trim <> String.Empty Then
                    isSQLFaStrYMD = isSQLFaStrYMD & eStockCardTxnNoDelimit & strYMDSeqNo
                End If

                Me._MasterRow.strTxnNo = isSQLFaStrYMD

            End If

            If Me._MasterRow.intRevTxnNo = -1 Then
                ' -1 marks a revision that has no number yet. The next PurchaseBillRevSeq value is
                ' parsed as an Integer; a non-numeric value throws a FormatException, which is not
                ' caught here.
                Me._MasterRow.intRevTxnNo = Integer.Parse(GetSeqByName(dbset.DBConnection, eStockCardStr.PurchaseBillRevSeq, Me._MasterRow.intCompanyID, Nothing))
            End If

            objCmd.Connection = dbset.DBConnection

            ' Upserts by TxnNo and company: with no existing row, the key is inserted together
            ' with the revision number; otherwise the existing row's RevTxnNo is repointed at this
            ' revision. Either way, PurchaseBill ends up naming this revision, which SaveMasterRev
            ' relies on when it looks up TxnID by TxnNo and RevTxnNo.
            objCmd.CommandText = "SELECT COUNT(*) FROM PurchaseBill WHERE TxnNo = " & SetSQLChar(Me._MasterRow.strTxnNo) & "  AND CompanyID=" & Me._MasterRow.intCompanyID & ""
            nextTxnNo = objCmd.ExecuteScalar()

            If CInt(nextTxnNo) = 0 Then
                strSQL.Append("insert into PurchaseBill(TxnNo,CompanyID,RevTxnNo) ")
                strSQL.Append("values(" & SetSQLChar(Me._MasterRow.strTxnNo) & " ")
                strSQL.Append("," & Me._MasterRow.intCompanyID & "")
                strSQL.Append("," & Me._MasterRow.intRevTxnNo & ")")
            Else
                strSQL.Append("update PurchaseBill set RevTxnNo = (" & Me._MasterRow.intRevTxnNo & ") ")
                strSQL.Append(" where TxnNo = " & SetSQLChar(Me._MasterRow.strTxnNo) & "  AND CompanyID=" & Me._MasterRow.intCompanyID & "")
            End If

            objCmd.Connection = dbset.DBConnection
            objCmd.CommandText = strSQL.ToString

            rowAffected = objCmd.ExecuteNonQuery

            ' ExecuteNonQuery returns -1 when no row count is reported, and that is the only
            ' result treated as failure here; a count of zero passes.
            If rowAffected = -1 Then blnRes = False : Exit Try

            blnRes = True

        Catch ex As SqlClient.SqlException
            blnRes = False
        End Try

        Return blnRes

    End Function

    ''' <summary>
    ''' Writes the queued header into PurchaseBillRev for MasterRow.intRevTxnNo, updating the row if
    ''' the revision already exists and inserting it otherwise. A missing revision number or an
    ''' empty header queue returns False, which makes Save roll back. Only the first queued header
    ''' is used. A SqlException is shown in a message box and returns False.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean

        Dim blnRes As Boolean = True

        Try
            Dim objCmd As SqlCommand
            Dim nextTxnNo As Object
            Dim rowAffected As Integer
            Dim strSQL As New StringBuilder

            objCmd = New SqlClient.SqlCommand


            If Me._MasterRow.intRevTxnNo = -1 Or Me._ArrPurchaseBillMaster.Count = 0 Then
                blnRes = False
                Exit Try

            End If

            Dim rowMasterRev As PurchaseBillRevRelTable

            rowMasterRev = Nothing

            ' The check above guarantees at least one queued header, so rowMasterRev is always set
            ' from here on.
            If Me._ArrPurchaseBillMaster.Count > 0 Then
                rowMasterRev = CType(Me._ArrPurchaseBillMaster(0), PurchaseBillRevRelTable)
            End If

            objCmd.Connection = dbset.DBConnection

            '<---- CHECK REV NO -------------->
            objCmd.CommandText = "SELECT COUNT(*) FROM PurchaseBillRev WHERE RevTxnNo = " & Me._MasterRow.intRevTxnNo & ""
            ' A non-zero count means this revision was saved before, so its row is updated in
            ' place rather than inserted.
            nextTxnNo = objCmd.ExecuteScalar()

            If CInt(nextTxnNo) > 0 Then

                ' The update leaves TxnID, TxnNo, TxnDate, CreatorUserID and StatusID untouched,
                ' so a re-save keeps the original creator and transaction date. Status is written
                ' as text taken from the header.
                objCmd.CommandText = "UPDATE PurchaseBillRev SET RevisionNo = @A2,Status = @A3,ModifyUserID = @A4,ModifyDate = @A5, " & _
                                     "SuppCode = @A6, SuppName = @A7, BillTo = @A8, Contact = @A9, FaxNo = @A10, TelNo = @A11, " & _
                                     "PayTerm = @A12,Currency = @A13, ShipTo = @A14, ShipToSameAsAbove = @A15, Remark = @A16, " & _
                                     "DeliveryCharges = @A17, PONO = @A18, TotalAmount = @A19, BalanceAmount = @A20, NetAmount = @A21, ExchangeRate = @A22, CompanyID = @A23,CostCenter= @A24, " & _
                                     "ReserveCol1 = @A25, ReserveCol2 = @A26, ReserveCol3 = @A27, ReserveCol4 = @A28, ReserveCol5 = @A29 , " & _
                                     "ReserveCol6 = @A30 , ReserveCol7 = @A31 , ReserveCol8 = @A32 , ReserveCol9 = @A33 , ReserveCol10= @A34 ," & _
                                     "Reservecol11= @A35 , Reservecol12 = @A36 , Reservecol13 = @A37 , Reservecol14 = @A38 , Reservecol15 = @A39 " & _
                                     "WHERE RevTxnNo= @A1 "

                objCmd.Parameters.Add("@A1", SqlDbType.Int).Value = Me._MasterRow.intRevTxnNo
                objCmd.Parameters.Add("@A2", SqlDbType.NVarChar).Value = rowMasterRev.strRevisionNo
                objCmd.Parameters.Add("@A3", SqlDbType.NVarChar).Value = rowMasterRev.strStatus
                objCmd.Parameters.Add("@A4", SqlDbType.NVarChar).Value = rowMasterRev.strModUser
                objCmd.Parameters.Add("@A5", SqlDbType.DateTime).Value = rowMasterRev.dtModDate
                objCmd.Parameters.Add("@A6", SqlDbType.NVarChar).Value = rowMasterRev.strSuppCode
                objCmd.Parameters.Add("@A7", SqlDbType.NVarChar).Value = rowMasterRev.strSuppName
                objCmd.Parameters.Add("@A8", SqlDbType.NVarChar).Value = rowMasterRev.strBillTo
                objCmd.Parameters.Add("@A9", SqlDbType.NVarChar).Value = rowMasterRev.strContact
                objCmd.Parameters.Add("@A10", SqlDbType.NVarChar).Value = rowMasterRev.strFaxNo
                objCmd.Parameters.Add("@A11", SqlDbType.NVarChar).Value = rowMasterRev.strTelNo
                objCmd.Parameters.Add("@A12", SqlDbType.NVarChar).Value = rowMasterRev.strPayTerm
                objCmd.Parameters.Add("@A13", SqlDbType.NVarChar).Value = rowMasterRev.strCurrency
                objCmd.Parameters.Add("@A14", SqlDbType.NVarChar).Value = rowMasterRev.strShipTo
                objCmd.Parameters.Add("@A15", SqlDbType.Bit).Value = rowMasterRev.bShipToSame
                objCmd.Parameters.Add("@A16", SqlDbType.NVarChar).Value = rowMasterRev.strRemark
                objCmd.Parameters.Add("@A17", SqlDbType.Decimal).Value = rowMasterRev.dblDeliveryCharges
                objCmd.Parameters.Add("@A18", SqlDbType.NVarChar).Value = rowMasterRev.strPONO
                objCmd.Parameters.Add("@A19", SqlDbType.Decimal).Value = rowMasterRev.dblPaidAmount
                objCmd.Parameters.Add("@A20", SqlDbType.Decimal).Value = rowMasterRev.dblPaidAmount '- balance = netamt - paid
                objCmd.Parameters.Add("@A21", SqlDbType.Decimal).Value = rowMasterRev.dblNetAmount
                objCmd.Parameters.Add("@A22", SqlDbType.Float).Value = rowMasterRev.cRatio
                objCmd.Parameters.Add("@A23", SqlDbType.Int).Value = rowMasterRev.intCompanyID
                objCmd.Parameters.Add("@A24", SqlDbType.Int).Value = rowMasterRev.intCostCenter
                objCmd.Parameters.Add("@A25", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol1
                objCmd.Parameters.Add("@A26", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol2
                objCmd.Parameters.Add("@A27", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol3
                objCmd.Parameters.Add("@A28", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol4
                objCmd.Parameters.Add("@A29", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol5
                objCmd.Parameters.Add("@A30", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol6
                objCmd.Parameters.Add("@A31", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol7
                objCmd.Parameters.Add("@A32", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol8

                ' cDefaultUnAssignDate marks an unset date, which is stored as NULL rather than as
                ' the marker value.
                If rowMasterRev.dtReserveCol9 = cDefaultUnAssignDate Then
                    objCmd.Parameters.Add("@A33", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    objCmd.Parameters.Add("@A33", SqlDbType.DateTime).Value = rowMasterRev.dtReserveCol9
                End If

                If rowMasterRev.dtReserveCol10 = cDefaultUnAssignDate Then
                    objCmd.Parameters.Add("@A34", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    objCmd.Parameters.Add("@A34", SqlDbType.DateTime).Value = rowMasterRev.dtReserveCol10
                End If

                objCmd.Parameters.Add("@A35", SqlDbType.Float).Value = rowMasterRev.dblReservecol11
                objCmd.Parameters.Add("@A36", SqlDbType.Float).Value = rowMasterRev.dblReservecol12
                objCmd.Parameters.Add("@A37", SqlDbType.Float).Value = rowMasterRev.dblReservecol13
                objCmd.Parameters.Add("@A38", SqlDbType.Float).Value = rowMasterRev.dblReservecol14
                objCmd.Parameters.Add("@A39", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol15

                rowAffected = objCmd.ExecuteNonQuery

                If rowAffected = -1 Then blnRes = False
            Else

                ' The insert lists 44 columns in the same order as @A1 to @A44, ending with TxnNo
                ' and Status. Any column added here needs its parameter added at the matching
                ' position.
                strSQL.Append("INSERT INTO PurchaseBillRev ")
                strSQL.Append("(TxnID,RevTxnNo,RevisionNo,StatusID,TxnDate,CreatorUserID,ModifyUserID,ModifyDate, ")
                strSQL.Append("SuppCode,SuppName,BillTo,Contact,FaxNo,TelNo,PayTerm,Currency,ShipTo,PONO,ShipToSameAsAbove,Remark,DeliveryCharges, ")
                strSQL.Append("TotalAmount,BalanceAmount,NetAmount,ExchangeRate,CompanyID,CostCenter, ")
                strSQL.Append("ReserveCol1, ReserveCol2, ReserveCol3, ReserveCol4, ReserveCol5 , ReserveCol6 , ReserveCol7 , ReserveCol8 , ReserveCol9 , ReserveCol10 ,Reservecol11 , Reservecol12 , Reservecol13 ,Reservecol14,Reservecol15, TxnNo, Status ) ")
                strSQL.Append("VALUES ")
                strSQL.Append("(@A1, @A2, @A3, @A4, @A5, @A6, @A7, @A8, ")
                strSQL.Append("@A9, @A10, @A11, @A12, @A13, @A14, @A15, @A16, @A17, @A18, @A19, @A20, @A21, ")
                strSQL.Append("@A22, @A23, @A24, @A25, @A26, @A27, ")
                strSQL.Append("@A28, @A29, @A30, @A31, @A32, @A33, @A34, @A35, @A36, @A37, @A38, @A39, @A40, @A41, @A42, @A43, @A44 )")

                ' TxnID comes from the PurchaseBill row that SaveMaster just wrote, found by TxnNo
                ' and the RevTxnNo that SaveMaster pointed it at. A DBNull result stops the save
                ' with False.
                objCmd.CommandText = "SELECT TxnID FROM PurchaseBill WHERE TxnNo = @LookupTxnNo AND RevTxnNo = " & Me._MasterRow.intRevTxnNo & ""
                objCmd.Parameters.Add("@LookupTxnNo", SqlDbType.NVarChar).Value = If(Me._MasterRow.strTxnNo, String.Empty)
                Dim objTxnID As Object = objCmd.ExecuteScalar()

                If Convert.IsDBNull(objTxnID) Then
                    blnRes = False
                    Exit Try
                End If

                ' The insert stores the StatusID looked up from the status code and, as the update
                ' branch above, the code itself in Status (what the open check and the confirm read).
                objCmd.CommandText = "SELECT StatusID FROM TxnStatus WHERE StatusCode = @LookupStatus"
                ' A null status code is looked up as an empty string. The @LookupTxnNo parameter
                ' stays on the command and is sent, unreferenced, with this query and with the
                ' insert.
                objCmd.Parameters.Add("@LookupStatus", SqlDbType.NVarChar).Value = If(rowMasterRev.strStatus, String.Empty)
                Dim objStatusID As Object = objCmd.ExecuteScalar()

                If Convert.IsDBNull(objStatusID) Then
                    blnRes = False
                    Exit Try
                End If

                objCmd.CommandText = strSQL.ToString

                ' Parameters are added in VALUES order. Each name is used only once, so the lookup
                ' parameters still on the command do not clash with them.
                objCmd.Parameters.Add("@A1", SqlDbType.Int).Value = CInt(objTxnID)
                objCmd.Parameters.Add("@A2", SqlDbType.Int).Value = Me._MasterRow.intRevTxnNo
                objCmd.Parameters.Add("@A3", SqlDbType.NVarChar).Value = rowMasterRev.strRevisionNo
                objCmd.Parameters.Add("@A4", SqlDbType.Int).Value = CInt(objStatusID)
                objCmd.Parameters.Add("@A5", SqlDbType.DateTime).Value = rowMasterRev.dtTxnDate
                objCmd.Parameters.Add("@A6", SqlDbType.NVarChar).Value = rowMasterRev.strCreator
                objCmd.Parameters.Add("@A7", SqlDbType.NVarChar).Value = rowMasterRev.strModUser
                objCmd.Parameters.Add("@A8", SqlDbType.DateTime).Value = rowMasterRev.dtModDate
                objCmd.Parameters.Add("@A9", SqlDbType.NVarChar).Value = rowMasterRev.strSuppCode
                objCmd.Parameters.Add("@A10", SqlDbType.NVarChar).Value = rowMasterRev.strSuppName
                objCmd.Parameters.Add("@A11", SqlDbType.NVarChar).Value = rowMasterRev.strBillTo
                objCmd.Parameters.Add("@A12", SqlDbType.NVarChar).Value = rowMasterRev.strContact
                objCmd.Parameters.Add("@A13", SqlDbType.NVarChar).Value = rowMasterRev.strFaxNo
                objCmd.Parameters.Add("@A14", SqlDbType.NVarChar).Value = rowMasterRev.strTelNo
                objCmd.Parameters.Add("@A15", SqlDbType.NVarChar).Value = rowMasterRev.strPayTerm
                objCmd.Parameters.Add("@A16", SqlDbType.NVarChar).Value = rowMasterRev.strCurrency
                objCmd.Parameters.Add("@A17", SqlDbType.NVarChar).Value = rowMasterRev.strShipTo
                objCmd.Parameters.Add("@A18", SqlDbType.NVarChar).Value = rowMasterRev.strPONO
                ' The Boolean is sent as 1 or 0 for the Bit column.
                If rowMasterRev.bShipToSame = True Then
                    objCmd.Parameters.Add("@A19", SqlDbType.Bit).Value = 1
                Else
                    objCmd.Parameters.Add("@A19", SqlDbType.Bit).Value = 0
                End If
                objCmd.Parameters.Add("@A20", SqlDbType.NVarChar).Value = rowMasterRev.strRemark
                objCmd.Parameters.Add("@A21", SqlDbType.Decimal).Value = rowMasterRev.dblDeliveryCharges
                objCmd.Parameters.Add("@A22", SqlDbType.Decimal).Value = rowMasterRev.dblPaidAmount
                objCmd.Parameters.Add("@A23", SqlDbType.Decimal).Value = rowMasterRev.dblPaidAmount '- balance = netamt - paid
                objCmd.Parameters.Add("@A24", SqlDbType.Decimal).Value = rowMasterRev.dblNetAmount
                objCmd.Parameters.Add("@A25", SqlDbType.Float).Value = rowMasterRev.cRatio
                objCmd.Parameters.Add("@A26", SqlDbType.Int).Value = rowMasterRev.intCompanyID
                objCmd.Parameters.Add("@A27", SqlDbType.Int).Value = rowMasterRev.intCostCenter
                objCmd.Parameters.Add("@A28", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol1
                objCmd.Parameters.Add("@A29", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol2
                objCmd.Parameters.Add("@A30", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol3
                objCmd.Parameters.Add("@A31", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol4
                objCmd.Parameters.Add("@A32", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol5
                objCmd.Parameters.Add("@A33", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol6
                objCmd.Parameters.Add("@A34", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol7
                objCmd.Parameters.Add("@A35", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol8

                If rowMasterRev.dtReserveCol9 = cDefaultUnAssignDate Then
                    objCmd.Parameters.Add("@A36", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    objCmd.Parameters.Add("@A36", SqlDbType.DateTime).Value = rowMasterRev.dtReserveCol9
                End If

                If rowMasterRev.dtReserveCol10 = cDefaultUnAssignDate Then
                    objCmd.Parameters.Add("@A37", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    objCmd.Parameters.Add("@A37", SqlDbType.DateTime).Value = rowMasterRev.dtReserveCol10
                End If

                objCmd.Parameters.Add("@A38", SqlDbType.Float).Value = rowMasterRev.dblReservecol11
                objCmd.Parameters.Add("@A39", SqlDbType.Float).Value = rowMasterRev.dblReservecol12
                objCmd.Parameters.Add("@A40", SqlDbType.Float).Value = rowMasterRev.dblReservecol13
                objCmd.Parameters.Add("@A41", SqlDbType.Float).Value = rowMasterRev.dblReservecol14
                objCmd.Parameters.Add("@A42", SqlDbType.NVarChar).Value = rowMasterRev.strReserveCol15
                objCmd.Parameters.Add("@A43", SqlDbType.NVarChar).Value = Me._MasterRow.strTxnNo
                objCmd.Parameters.Add("@A44", SqlDbType.NVarChar).Value = rowMasterRev.strStatus

                rowAffected = objCmd.ExecuteNonQuery

                If rowAffected = -1 Then blnRes = False

            End If

            'Update Balance Amount,Paid Amount To PurchaseOrder Document when PB is re-post.
            If rowMasterRev.Repost = True Then
                ' On a repost, the purchase order amounts are refreshed for this revision.
                ' UpdateBillAmountToPurchaseOrder uses Me._DBSetting rather than dbset; Save
                ' passes the same object, so the update runs on the connection already inside the
                ' save transaction.
                Dim ConfirmTxn As ConfirmInfo
                ConfirmTxn = New ConfirmInfo
                ConfirmTxn.strTxnNo = Me._MasterRow.strTxnNo
                ConfirmTxn.intRevTxnNo = Me._MasterRow.intRevTxnNo
                ConfirmTxn.UserID = rowMasterRev.strModUser
                ConfirmTxn.intCompanyID = Me._MasterRow.intCompanyID
                If UpdateBillAmountToPurchaseOrder(ConfirmTxn) = False Then
                    blnRes = False
                End If
            End If

            '--- saving audit trail
            Audit.SaveAuditTrail(dbset, Audit.auditmodule.purchasebill, Me._MasterRow.strTxnNo, Me._MasterRow.intRevTxnNo, rowMasterRev.strModUser, "Purchase Bill Save")

        Catch ex As SqlClient.SqlException
            ' Only a SqlException lands here. The False result makes Save roll back.
            blnRes = False
            MsgBox(ex.Message)
        End Try

        Return blnRes

    End Function

    ''' <summary>
    ''' Runs arbitrary SQL text on the connection that dbset already holds and returns the first
    ''' column of the first row. It returns Nothing when there are no rows or when a SqlException
    ''' occurs; in the exception case a message box is shown. Callers therefore have to check for
    ''' Nothing as well as DBNull.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object
        Dim objResult As Object = Nothing
        Try
            Dim objCmd As New SqlClient.SqlCommand
            objCmd.Connection = dbset.DBConnection
            objCmd.CommandText = sqlstring
            objResult = objCmd.ExecuteScalar()
        Catch exp As SqlClient.SqlException
            MsgBox(exp.Message)
        End Try
        Return objResult
    End Function

    ''' <summary>
    ''' Relinks attachment rows to the revision being saved. For each row that is not deleted and
    ''' has RowStatus N, the existing attachment record is updated by AttachID with ForRevTxnNo, the
    ''' current gUserInfo user, the path and the description. The revision is then written into the
    ''' row's RevTxnNo. Only records already in the attachment table are changed, since this issues
    ''' updates and no inserts.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean

        Dim blnRes As Boolean = True

        Try
            If Me._AttachmentTable Is Nothing OrElse Me._AttachmentTable.Rows.Count = 0 Then
                blnRes = True
                Return blnRes
            End If

            Dim objCmd As New SqlClient.SqlCommand
            Dim rowAffected As Integer

            For Each datarow As DataRow In Me._AttachmentTable.Rows
                ' RowState is tested first because reading a column of a deleted DataRow throws
                ' DeletedRowInaccessibleException.
                If datarow.RowState <> DataRowState.Deleted AndAlso datarow("RowStatus").ToString.Equals("N") Then
                    objCmd.Connection = dbset.DBConnection
                    objCmd.CommandText = "UPDATE attachment SET ForRevTxnNo = @A2, ModifyUserID = @A3, AttachmentFile = @A4, AttachDescription = @A5 WHERE AttachID = @A1"
                    ' One command is reused for every row, so its parameters are cleared before
                    ' being added again.
                    objCmd.Parameters.Clear()
                    ' A non-numeric ID makes CLng throw an InvalidCastException. This handler does
                    ' not catch it, so it reaches Save's handler.
                    objCmd.Parameters.Add("@A1", SqlDbType.BigInt).Value = CLng(datarow("ID").ToString)
                    objCmd.Parameters.Add("@A2", SqlDbType.Int).Value = MasterRow.intRevTxnNo
                    objCmd.Parameters.Add("@A3", SqlDbType.NVarChar).Value = gUserInfo.UserID
                    objCmd.Parameters.Add("@A4", SqlDbType.NVarChar).Value = datarow("AttachmentPath").ToString
                    objCmd.Parameters.Add("@A5", SqlDbType.NVarChar).Value = datarow("Description").ToString

                    rowAffected = objCmd.ExecuteNonQuery
                    ' The first -1 count returns False. Rows already updated remain inside the
                    ' transaction for Save to roll back.
                    If rowAffected = -1 Then
                        blnRes = False
                        Return blnRes
                    End If

                    ' Writing RevTxnNo marks an unchanged row as Modified in the DataTable and
                    ' keeps the in-memory table in step with the record just updated.
                    datarow("RevTxnNo") = MasterRow.intRevTxnNo
                End If
            Next

        Catch exp As SqlClient.SqlException
            blnRes = False
        End Try

        Return blnRes

    End Function

    'Now added bill relation alway insert
    Public Function SavePurchaseRelations(ByVal dbset As DBsetting) As Boolean

        ' Inserts a blinkfromto row linking the source document in FromConvertToInfo to this
        ' bill's TxnNo and revision. The row gets an empty BlinkTxnNo, the current user and the
        ' server's getdate(). Nothing is written, and True is returned, when AlreadyConvert is
        ' already set, FromRevNo is -1, or FromTxnNo is "?". Afterwards, AlreadyConvert and the To
        ' fields are set on the shared object, so saving the same object again skips the insert.
        Dim blnRes As Boolean = True

        Try

            Dim objCmd As SqlCommand
            objCmd = New SqlClient.SqlCommand
            If _FromConvertToInfo.AlreadyConvert = False AndAlso _FromConvertToInfo.FromRevNo <> -1 AndAlso _FromConvertToInfo.FromTxnNo <> "?" Then

                objCmd.CommandText = "insert into blinkfromto " & _
                                     "(BlinkTxnNo, FromTxnNo, FromRevNo, FromType, ToTxnNo, ToRevNo, ToType, CreateUserID, CreateDate, CompanyID ) " & _
                                     "values( @A1, @A2, @A3, @A4, @A5, @A6,@A7,@A8,getdate(),@A9 ) "

                objCmd.Connection = dbset.DBConnection
                objCmd.Parameters.Clear()

                objCmd.Parameters.Add("@A1", SqlDbType.NVarChar).Value = String.Empty
                objCmd.Parameters.Add("@A2", SqlDbType.NVarChar).Value = _FromConvertToInfo.FromTxnNo
                objCmd.Parameters.Add("@A3", SqlDbType.Int).Value = _FromConvertToInfo.FromRevNo
                objCmd.Parameters.Add("@A4", SqlDbType.NVarChar).Value = _FromConvertToInfo.FromType
                objCmd.Parameters.Add("@A5", SqlDbType.NVarChar).Value = Me._MasterRow.strTxnNo
                objCmd.Parameters.Add("@A6", SqlDbType.Int).Value = Me._MasterRow.intRevTxnNo
                objCmd.Parameters.Add("@A7", SqlDbType.NVarChar).Value = _FromConvertToInfo.ToType
                objCmd.Parameters.Add("@A8", SqlDbType.NVarChar).Value = gUserInfo.UserID
                objCmd.Parameters.Add("@A9", SqlDbType.Int).Value = Me._MasterRow.intCompanyID

                ' The link's target is this bill's key as assigned by SaveMaster; the in-memory
                ' fields below then describe the link just written.
                Dim rowAffected As Integer = objCmd.ExecuteNonQuery
                If rowAffected = -1 Then
                    blnRes = False
                End If

                _FromConvertToInfo.AlreadyConvert = True
                _FromConvertToInfo.ToType = FromConvertToInfo.ToType
                _FromConvertToInfo.ToTxnNo = Me._MasterRow.strTxnNo
                _FromConvertToInfo.ToRevNo = Me._MasterRow.intRevTxnNo
                blnRes = True

            End If
        Catch exp As SqlClient.SqlException
            blnRes = False
            MsgBox(exp.Message)
        End Try
        Return blnRes
    End Function

    ''' <summary>
    ''' Deletes one attachment record by AttachID at once, with its own OpenDB and CloseDB pair,
    ''' outside Save's transaction. An ID that matches no row affects zero rows and still returns
    ''' True.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean

        Dim blnRes As Boolean = True

        Try
            Dim objcmd As New SqlClient.SqlCommand
            Dim rowAffected As Integer

            objcmd.CommandText = "Delete FROM attachment WHERE AttachID = " & _AttachInfo.intAttachID & ""

            Me._DBSetting.OpenDB()

            objcmd.Connection = Me._DBSetting.DBConnection

            rowAffected = objcmd.ExecuteNonQuery


            If rowAffected = -1 Then blnRes = False

        Catch exp As SqlClient.SqlException
            MsgBox(exp.Message)
            blnRes = False
        Finally
            Me._DBSetting.CloseDB()
        End Try

        Return blnRes

    End Function

    ''' <summary>
    ''' Replaces all lines of the revision: every stored PurchaseBillRevRel row with this RevTxnNo
    ''' is deleted, then each queued line is inserted. A missing revision number or an empty queue
    ''' returns False, so Save rolls back and a bill cannot be saved without lines. Each insert must
    ''' affect exactly one row, a stricter test than the -1 check used elsewhere.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean

        Dim blnRes As Boolean = True

        Try
            Dim objCmd As SqlCommand
            Dim rowAffected As Integer
            Dim strSQL As New StringBuilder

            objCmd = New SqlClient.SqlCommand

            If Me._MasterRow.intRevTxnNo = -1 Or Me._ArrPurchaseBillRev.Count = 0 Then
                blnRes = False
                Return blnRes
            End If

            If Me._ArrPurchaseBillRev.Count = 0 Then
                blnRes = False
                Return blnRes
            End If

            objCmd.Connection = dbset.DBConnection

            Dim rowRev As PurchaseBillRevRelDetailTable
            Dim parent_id As Object

            objCmd.CommandText = "DELETE FROM PurchaseBillRevRel WHERE RevTxnNo = " & Me._MasterRow.intRevTxnNo & ""

            ' The number of deleted rows is not checked, so a first save with no stored lines
            ' passes through.
            objCmd.ExecuteNonQuery()

            ' The nineteen parameters are declared once with their types, and only their values
            ' change for each line. @A5 starts empty because MoreDesc is NText.
            objCmd.Parameters.Add("@A1", SqlDbType.Int)
            objCmd.Parameters.Add("@A2", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A3", SqlDbType.Int)
            objCmd.Parameters.Add("@A4", SqlDbType.Float)
            objCmd.Parameters.Add("@A5", SqlDbType.NText).Value = String.Empty
            objCmd.Parameters.Add("@A6", SqlDbType.DateTime)
            objCmd.Parameters.Add("@A7", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A8", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A9", SqlDbType.Decimal)
            objCmd.Parameters.Add("@A10", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A11", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A12", SqlDbType.Decimal)
            objCmd.Parameters.Add("@A13", SqlDbType.Decimal)
            objCmd.Parameters.Add("@A14", SqlDbType.Float)
            objCmd.Parameters.Add("@A15", SqlDbType.Float)
            objCmd.Parameters.Add("@A16", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A17", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A18", SqlDbType.NVarChar)
            objCmd.Parameters.Add("@A19", SqlDbType.Int)

            For Each rowRev In Me._ArrPurchaseBillRev

                strSQL = New StringBuilder

                strSQL.Append("INSERT INTO PurchaseBillRevRel ")
                strSQL.Append("(RevTxnNo,TxnNo,PONO,SuppInvoice,SuppDONO,SuppInvoiceAmt,SuppInvoiceDate,LineTotal,LocalLineTotal,SuppCurr,CompCurr,CurrRatio, ")
                strSQL.Append("ReserveCol1, ReserveCol2, ReserveCol3, ReserveCol4, ReserveCol5, CompanyID, MoreDesc) ")
                strSQL.Append("VALUES ")
                ' Placeholders do not follow column order. @A3 feeds TxnNo, @A2 PONO, @A7 and @A8
                ' SuppInvoice and SuppDONO, @A4 SuppInvoiceAmt, @A6 SuppInvoiceDate, @A13
                ' LocalLineTotal and @A5 MoreDesc, matching the assignments below.
                strSQL.Append("(@A1, @A3, @A2, @A7, @A8, @A4, @A6, @A9, @A13, @A10, @A11, @A12, ")
                strSQL.Append("@A14, @A15, @A16, @A17, @A18, @A19, @A5) ")

                objCmd.Parameters("@A1").Value = Me._MasterRow.intRevTxnNo

                If rowRev.PONO.Trim <> String.Empty Then
                    ' TxnNo is the Totxnno that blinkfromto links from this PONO for the line's
                    ' company. When several distinct targets exist, ExecuteScalar returns only the
                    ' first row's value. A missing or NULL target stores NULL. The lookup goes
                    ' through Me._DBSetting, the same object that Save passes in.
                    parent_id = ExecuteScalar(Me._DBSetting, "select distinct Totxnno from blinkfromto where blinkfromto.FromTxnNo = " & SetSQLChar(rowRev.PONO) & " and CompanyID = " & rowRev.IntCompanyID & "")
                    If parent_id IsNot Nothing AndAlso Not Convert.IsDBNull(parent_id) Then
                        objCmd.Parameters("@A3").Value = CInt(parent_id)
                    Else
                        objCmd.Parameters("@A3").Value = DBNull.Value
                    End If
                Else
                    objCmd.Parameters("@A3").Value = DBNull.Value
                End If

                objCmd.Parameters("@A7").Value = rowRev.SuppInvoiceNo
                objCmd.Parameters("@A8").Value = rowRev.SuppDONO
                objCmd.Parameters("@A4").Value = rowRev.InvoiceAmount
                objCmd.Parameters("@A6").Value = rowRev.InvoiceDate
                objCmd.Parameters("@A9").Value = rowRev.dblLineTotal
                objCmd.Parameters("@A12").Value = rowRev.dblCurrRatio
                objCmd.Parameters("@A2").Value = rowRev.PONO
                objCmd.Parameters("@A10").Value = rowRev.strFromCurr
                objCmd.Parameters("@A11").Value = rowRev.strToCurr
                objCmd.Parameters("@A13").Value = rowRev.dblLocalLineTotal
                objCmd.Parameters("@A14").Value = rowRev.dblReserveCol1
                objCmd.Parameters("@A15").Value = rowRev.dblReserveCol2
                objCmd.Parameters("@A16").Value = rowRev.strReserveCol3
                objCmd.Parameters("@A17").Value = rowRev.strReserveCol4
                objCmd.Parameters("@A18").Value = rowRev.strReserveCol5
                objCmd.Parameters("@A5").Value = rowRev.MoreDesc
                objCmd.Parameters("@A19").Value = rowRev.IntCompanyID

                objCmd.CommandText = strSQL.ToString

                rowAffected = objCmd.ExecuteNonQuery
                ' Any count other than one stops the loop and returns False, leaving the rollback
                ' to Save.
                If rowAffected <> 1 Then
                    blnRes = False
                    Return blnRes
                End If
            Next

        Catch exp As SqlClient.SqlException
            blnRes = False
        End Try

        Return blnRes

    End Function

    ''' <summary>
    ''' Saves the whole bill as one server-side transaction on the DBSetting connection. A zero
    ''' CompanyID is refused before the database is touched.
    ''' </summary>
    Public Function Save() As Boolean

        Dim isSaveSuccess As Boolean = True
        Dim strSQL As New StringBuilder
        Dim objCmd As SqlCommand

        If Me._MasterRow.intCompanyID = 0 Then
            Return False
        End If

        objCmd = New SqlClient.SqlCommand

        Try
            Me._DBSetting.OpenDB()

            objCmd.Connection = Me._DBSetting.DBConnection

            ' The transaction is started as plain T-SQL text. Every later command on this open
            ' connection therefore runs inside it without a SqlTransaction object, and the
            ' connection must stay open until COMMIT or ROLLBACK.
            objCmd.CommandText = "BEGIN TRANSACTION"
            objCmd.ExecuteNonQuery()

            ' SaveMaster must run first. It assigns TxnNo and RevTxnNo into MasterRow and writes
            ' the PurchaseBill row that SaveMasterRev reads TxnID from, and all later steps key
            ' their rows on those numbers.
            If SaveMaster(Me._DBSetting) = False Then

                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()

                Me._DBSetting.CloseDB()
                isSaveSuccess = False
                Return isSaveSuccess
            End If

            If SaveMasterRev(Me._DBSetting) = False Then

                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()

                Me._DBSetting.CloseDB()
                isSaveSuccess = False
                Return isSaveSuccess
            End If

            ' Lines are replaced only after the header row for the revision exists.
            If SaveRevRelDetail(Me._DBSetting) = False Then

                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()

                Me._DBSetting.CloseDB()
                isSaveSuccess = False
                Return isSaveSuccess
            End If

            ' Attachments and the source link come last because they use the revision number
            ' settled by the earlier steps.
            If SaveAttachment(Me._DBSetting) = False Then

                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()

                Me._DBSetting.CloseDB()
                isSaveSuccess = False
                Return isSaveSuccess
            End If

            If SavePurchaseRelations(Me._DBSetting) = False Then

                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()

                Me._DBSetting.CloseDB()
                isSaveSuccess = False
                Return isSaveSuccess
            End If

            ' Reached only when all five steps have returned True.
            objCmd.CommandText = "COMMIT TRANSACTION"
            objCmd.ExecuteNonQuery()

            Me._DBSetting.CloseDB()
            isSaveSuccess = True

        Catch exp As Exception
            ' Any exception, including the non-SQL ones the helpers let through, triggers the
            ' rollback here. If the rollback itself throws, that exception leaves the method after
            ' Finally.
            isSaveSuccess = False

            objCmd.CommandText = "ROLLBACK TRANSACTION"
            objCmd.ExecuteNonQuery()

        Finally
            Me._DBSetting.CloseDB()
        End Try

        Return isSaveSuccess

    End Function

    '----------------------------------- STOCK ITEM DATABASE OPERATION ---------------------------------------------
    'Purpose:  1) To Void the transaction
    '          2) Revert the update done by the transaction
    'Return: True:Void ok
    'Return: False:Void fail

    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean

        ' Voids by setting FinalUpdate to 0 and NextRevTxnNo to -2. Every revision sharing the
        ' TxnNo of the given revision is updated, so voiding revision 11 of a bill with revisions
        ' 10 and 11 changes both rows. BEGIN TRANSACTION is sent in the same batch as the update,
        ' and a separate COMMIT follows. A strType other than byValue leaves the text empty, the
        ' command throws, and False is returned.
        Dim objCmd As SqlCommand = Nothing
        Dim sbSQLString As StringBuilder = Nothing

        Dim isVoidSuccess As Boolean = False
        Try
            objCmd = New SqlClient.SqlCommand
            sbSQLString = New StringBuilder

            Dim rowAffected As Integer

            '<--------- SET SQL STRING FOR MASTER ------------>
            Select Case _voidInfo.strType
                Case ChronosCriteriaType.byValue

                    '<---------- UPDATE PB REV RECORD ------------->
                    sbSQLString.Append("BEGIN TRANSACTION ")
                    sbSQLString.Append("UPDATE PurchaseBillRev SET FinalUpdate = 0,NextRevTxnNo=-2 ")
                    sbSQLString.Append("WHERE TxnNo IN (SELECT TxnNo FROM PurchaseBillRev ")
                    sbSQLString.Append("WHERE RevTxnNo = " & _voidInfo.intRevTxnNo & ") ")

            End Select

            Me._DBSetting.OpenDB()

            objCmd.Connection = Me._DBSetting.DBConnection

            objCmd.CommandText = sbSQLString.ToString
            rowAffected = objCmd.ExecuteNonQuery

            If rowAffected = -1 Then
                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()
            End If

            objCmd.CommandText = "COMMIT TRANSACTION"
            objCmd.ExecuteNonQuery()

            isVoidSuccess = True

        Catch exp As Exception
            objCmd.Dispose()
            sbSQLString = Nothing
        Finally
            Me._DBSetting.CloseDB()
        End Try

        Return isVoidSuccess

    End Function

    ''' <summary>
    ''' Copies this revision's PaidAmount into the matching purchase order's PaidAmount and
    ''' NetAmount. BalanceAmount is set to that amount minus the sum of PaidAmount over PurchaseBill
    ''' rows with the same PONO: a revision paid 500 against bill rows summing 300 leaves a balance
    ''' of 200. If no bill row carries that PONO, the sum is NULL and so is the balance. It runs on
    ''' the already open Me._DBSetting connection, inside the caller's transaction. No matching
    ''' order means zero rows, which still returns True.
    ''' </summary>
    Public Function UpdateBillAmountToPurchaseOrder(ByRef _confirminfo As ConfirmInfo) As Boolean

        Dim blnRes As Boolean = True

        Try

            Dim objCmd As New SqlClient.SqlCommand
            objCmd.Connection = Me._DBSetting.DBConnection
            Dim rowAffected As Integer
            Dim sbSQLString As New StringBuilder

            sbSQLString.Append("UPDATE PurchaseOrder SET PaidAmount=pbr.PaidAmount,NetAmount=pbr.PaidAmount, ")
            sbSQLString.Append("BalanceAmount=pbr.PaidAmount-(select sum(PaidAmount) from PurchaseBill where PurchaseBill.PONO=pbr.PONO) FROM PurchaseOrder ")
            sbSQLString.Append("INNER JOIN (select PONO,PaidAmount,RevTxnNo from purchasebillrev where RevTxnNo=" & _confirminfo.intRevTxnNo & ") pbr ")
            sbSQLString.Append("ON PurchaseOrder.Pono =pbr.PONO ")
            sbSQLString.Append("WHERE PurchaseOrder.PONO=pbr.PONO ")

            objCmd.CommandText = sbSQLString.ToString

            rowAffected = objCmd.ExecuteNonQuery

            If rowAffected = -1 Then
                blnRes = False
                Return blnRes
            End If

        Catch exp As SqlClient.SqlException
            MsgBox(exp.Message)
            blnRes = False
        End Try

        Return blnRes

    End Function

    ''' <summary>
    ''' Copies each line's supplier invoice number back into srmovement in two passes over the
    ''' revision's lines. Lines with grnno above zero are matched on GrnNo and LineNo; lines with a
    ''' non-empty DONo are matched on DoCode, LineNo and company. A line meeting both conditions is
    ''' written in both passes. The first -1 count returns False.
    ''' </summary>
    Public Function UpdateSupplierInvoiceNoBackToSrMovement(ByRef _confirminfo As ConfirmInfo) As Boolean

        Dim blnRes As Boolean = True

        Try

            Dim da As SqlDataAdapter
            Dim objCmd As New SqlClient.SqlCommand
            objCmd.Connection = Me._DBSetting.DBConnection
            Dim ds As DataSet
            Dim sbSQLString As New StringBuilder

            ds = New DataSet
            da = New SqlClient.SqlDataAdapter


            '---UPDATE SRRECEIVEDQTY
            sbSQLString.Append("SELECT * FROM PurchaseBillRevRel WHERE RevTxnNo = " & _confirminfo.intRevTxnNo.ToString & "")
            sbSQLString.Append(" AND grnno > 0")

            objCmd.CommandText = sbSQLString.ToString
            ' The same command serves as the adapter's select and then as each update, so
            ' CommandText switches back and forth and parameters are cleared before every update.
            da.SelectCommand = objCmd

            da.Fill(ds, "PurchaseBillRevRel")

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each datarow As DataRow In ds.Tables(0).Rows
                        If datarow.RowState <> DataRowState.Deleted Then
                            ' GRNLineNo supplies the srmovement LineNo in both passes.
                            objCmd.CommandText = "UPDATE srmovement set SuppInvoiceNo = @A1 WHERE GrnNo = @A2 and LineNo = @A3 "
                            objCmd.Parameters.Clear()
                            objCmd.Parameters.Add("@A1", SqlDbType.NVarChar).Value = datarow("SuppInvoice").ToString
                            objCmd.Parameters.Add("@A2", SqlDbType.NVarChar).Value = datarow("GRNNO").ToString
                            objCmd.Parameters.Add("@A3", SqlDbType.NVarChar).Value = datarow("GRNLineNo").ToString

                            Dim rowAffected As Integer = objCmd.ExecuteNonQuery
                            If rowAffected = -1 Then
                                blnRes = False
                                Return blnRes
                            End If

                        End If
                    Next
                End If
            End If

            ' A fresh DataSet stops the second Fill from merging into the first pass's table, so
            ' Tables(0) then holds only the DONo lines.
            ds = Nothing
            ds = New DataSet

            sbSQLString = Nothing

            'update reject
            sbSQLString = New StringBuilder
            sbSQLString.Append("SELECT * ")
            sbSQLString.Append("FROM PurchaseBillRevRel ")
            sbSQLString.Append("WHERE RevTxnNo = " & _confirminfo.intRevTxnNo.ToString & " ")
            sbSQLString.Append("AND DONo <> ''")

            objCmd.CommandText = sbSQLString.ToString
            da.SelectCommand = objCmd

            da.Fill(ds, "PurchaseBillRevRel")

            If ds.Tables.Count > 0 Then
                If ds.Tables(0).Rows.Count > 0 Then
                    For Each datarow As DataRow In ds.Tables(0).Rows
                        If datarow.RowState <> DataRowState.Deleted Then
                            objCmd.CommandText = "UPDATE SrMovement SET SuppInvoiceNo = @A1 WHERE DoCode = @A2 and LineNo = @A3 and CompanyID = @A4"
                            objCmd.Parameters.Clear()
                            objCmd.Parameters.Add("@A1", SqlDbType.NVarChar).Value = datarow("SuppInvoice").ToString
                            objCmd.Parameters.Add("@A2", SqlDbType.NVarChar).Value = datarow("DONO").ToString
                            objCmd.Parameters.Add("@A3", SqlDbType.NVarChar).Value = datarow("GRNLineNo").ToString
                            objCmd.Parameters.Add("@A4", SqlDbType.Int).Value = _confirminfo.intCompanyID

                            Dim rowAffected As Integer = objCmd.ExecuteNonQuery
                            If rowAffected = -1 Then
                                blnRes = False
                                Return blnRes
                            End If

                        End If
                    Next
                End If
            End If

        Catch exp As SqlClient.SqlException
            MsgBox(exp.Message)
            blnRes = False
        End Try

        Return blnRes

    End Function

    ''' <summary>
    ''' Confirms a revision. One batch opens a transaction, sets the revision's Status to
    ''' statusComplete, its ModifyDate to getdate() and its NextRevTxnNo to -1, and points the
    ''' owning PurchaseBill row at this revision. The order and srmovement updates then run on the
    ''' same connection inside that transaction, and a False from either one rolls back and returns
    ''' False. Otherwise the audit trail is saved and the work committed.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean

        Dim isConfirmSuccess As Boolean = False
        Dim objCmd As SqlCommand = Nothing
        Dim sbSQLString As StringBuilder = Nothing

        Try

            objCmd = New SqlCommand
            sbSQLString = New StringBuilder

            Dim rowAffected As Integer

            '<--------- SET SQL STRING FOR MASTER -------------->
            Select Case _ConfirmInfo.strType

                ' Only byValue builds SQL. Any other strType leaves the text empty, so
                ' ExecuteNonQuery throws and the method returns False.
                Case ChronosCriteriaType.byValue

                    '<---------- UPDATE PB REV RECORD ------------->
                    sbSQLString.Append("BEGIN TRANSACTION UPDATE PurchaseBillRev SET Status = '" & statusComplete & "', ")
                    sbSQLString.Append("ModifyDate = getdate(), ")
                    sbSQLString.Append("NextRevTxnNo=-1 ")
                    sbSQLString.Append("WHERE PurchaseBillRev.RevTxnNo = " & _ConfirmInfo.intRevTxnNo & " ")

                    sbSQLString.Append("UPDATE PurchaseBill ")
                    ' The PurchaseBill row is found through the TxnNo of this revision, so the
                    ' bill's current revision becomes the confirmed one.
                    sbSQLString.Append("SET RevTxnNo = " & _ConfirmInfo.intRevTxnNo.ToString & " WHERE PurchaseBill.TxnNo = (SELECT TxnNo FROM PurchaseBillRev WHERE RevTxnNo = " & _ConfirmInfo.intRevTxnNo.ToString & ") ")

            End Select

            Me._DBSetting.OpenDB()

            objCmd.Connection = Me._DBSetting.DBConnection
            objCmd.CommandText = sbSQLString.ToString
            rowAffected = objCmd.ExecuteNonQuery

            If rowAffected = -1 Then
                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()
            End If


            'update balance amount to purchase order
            If UpdateBillAmountToPurchaseOrder(_ConfirmInfo) = False Then

                '<---------- Rollback Transaction ------------->
                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()

                ' Returning here skips the COMMIT; Finally still calls CloseDB.
                Return False

            End If

            'update suppinvoiceno back to srmovement
            If UpdateSupplierInvoiceNoBackToSrMovement(_ConfirmInfo) = False Then

                '<---------- Rollback Transaction ------------->
                objCmd.CommandText = "ROLLBACK TRANSACTION"
                objCmd.ExecuteNonQuery()

                Return False

            End If


            '<---------- Save Audit Trail ------------->
            Audit.SaveAuditTrail(Me._DBSetting, Audit.auditmodule.purchasebill, _ConfirmInfo.strTxnNo, _ConfirmInfo.intRevTxnNo, _ConfirmInfo.UserID, "Purchase Bill Confirm")

            objCmd.CommandText = "COMMIT TRANSACTION"
            objCmd.ExecuteNonQuery()

            isConfirmSuccess = True

        Catch exp As Exception
            objCmd.Dispose()
            sbSQLString = Nothing

        Finally
            Me._DBSetting.CloseDB()
        End Try

        Return isConfirmSuccess
    End Function
#End Region

End Class

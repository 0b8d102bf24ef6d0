' Reads and writes purchase payment records in SQL Server. Searches and lookups return DataSets,
' and the two Fill...Scheme methods build empty tables that use the same column names. Before
' calling Save, a caller sets MasterRow, adds one header row with AddMasterRev and the detail
' lines with AddRevDetail, and may also set AttachmentTable and FromConvertToInfo. Save runs
' SaveMaster, SaveMasterRev, SaveRevRelDetail, SaveAttachment and SavePurchaseRelations in that
' order on the shared DBsetting connection, and rolls back when any of them returns False.
' SaveMaster assigns the document and revision numbers that every later step keys on. ConfirmTxn,
' and a repost requested by a header row, carry paid amounts to purchase bills through
' UpdatePayAmountToPurchaseBill.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class clsNewPurchasePayment
    ''' <summary>
    ''' Connection holder for every instance method. Save and the methods it calls all run on its
    ''' DBConnection, so their statements fall inside the one text-level transaction that Save
    ''' begins.
    ''' </summary>
    Private moDBsetting As DBsetting

    ''' <summary>
    ''' Keys of the payment being saved. A blank strTxnNo tells SaveMaster to allocate a document
    ''' number, and an intRevTxnNo of -1 tells it to allocate a revision number. Every later save
    ''' step reads both keys back from here.
    ''' </summary>
    Private oPurchasePaymentMaster As PurchasePaymentMasterTable
    ''' <summary>
    ''' Attachment rows written by SaveAttachment. It reads the AttTableTag, AttachID, filename and
    ''' filevalue columns and writes the TxnNo column back, so a table assigned here needs all five.
    ''' </summary>
    Private oAttachTable As DataTable
    ''' <summary>
    ''' Describes the source document this payment was converted from. SavePurchaseRelations writes
    ''' a relation row from it once and then marks it as converted.
    ''' </summary>
    Private oFromConvertInfo As PurchaseModuleConvertToInfo

    ''' <summary>
    ''' Header rows for the revision. SaveMasterRev uses only the first row and fails when the list
    ''' is empty.
    ''' </summary>
    Private mPPRRL As ArrayList = Nothing
    ''' <summary>
    ''' Detail lines for the revision. SaveRevRelDetail deletes the stored lines and inserts this
    ''' list in their place, so it must hold the full set of lines and not only the changes.
    ''' </summary>
    Private mPPRRLDetail As ArrayList = Nothing

    Public Property DBSetting() As DBsetting
        Get
            Return moDBsetting
        End Get
        Set(ByVal Value As DBsetting)
            moDBsetting = Value
        End Set
    End Property

    ''' <summary>
    ''' PurchasePaymentMasterTable is a Structure, so this getter returns a copy. Setting a field on
    ''' MasterRow changes nothing here; assign a whole value through the setter instead.
    ''' </summary>
    Public Property MasterRow() As PurchasePaymentMasterTable
        Get
            Return oPurchasePaymentMaster
        End Get
        Set(ByVal Value As PurchasePaymentMasterTable)
            oPurchasePaymentMaster = Value
        End Set
    End Property

    Public Property AttachmentTable() As DataTable
        Get
            Return oAttachTable
        End Get
        Set(ByVal value As DataTable)
            oAttachTable = value
        End Set
    End Property

    ''' <summary>
    ''' The instance used by SavePurchaseRelations. Leave AlreadyConvert True, FromRevNo at -1 or
    ''' FromTxnNo empty to skip writing a relation.
    ''' </summary>
    Public Property FromConvertToInfo() As PurchaseModuleConvertToInfo
        Get
            Return oFromConvertInfo
        End Get
        Set(ByVal value As PurchaseModuleConvertToInfo)
            oFromConvertInfo = value
        End Set
    End Property


    ''' <summary>
    ''' Filter for GetPurchasePaymentDetail. Each string starts empty because that method calls Trim
    ''' on it, and an empty string means "no filter" for that field.
    ''' </summary>
    Public Class SearchPurchasePaymentCriteria
        Public strPurchasePayNo As String

        Public strSupplier As String
        Public strStatus As String
        Public SupplierName As String
        Public CreatorUser As String
        ''' <summary>
        ''' The date range applies only when both TxnDateFrom and TxnDateTo differ from the midnight
        ''' default, so leaving either one unset turns the date filter off.
        ''' </summary>
        Public TxnDateFrom As Date
        Public TxnDateTo As Date


        Public ModUser As String

        Public Sub New()
            ' init value
            strPurchasePayNo = String.Empty
            strSupplier = String.Empty
            strStatus = String.Empty
            SupplierName = String.Empty
            CreatorUser = String.Empty

            ModUser = String.Empty
        End Sub

    End Class

    ''' <summary>
    ''' Header values for one payment revision. SaveMasterRev copies them into
    ''' tblPurchasePayTxn_Revision_Master, and the field names map to column names minus their type
    ''' prefix.
    ''' </summary>
    Public Class PurchasePaymentRevRelTable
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
        Public strBankName As String
        Public strVoucherNo As String
        Public strChequeNo As String
        Public strCurrency As String
        Public bShipToSame As Boolean
        Public strRemark As String
        Public dblBalCarryForward As Double
        Public dblPaidAmount As Double
        Public dblbalance As Double
        Public dblDueAmount As Double
        Public dblLessCredit As Double
        Public intCompanyID As Integer

        Public strReserveCol1 As String
        Public strReserveCol2 As String
        Public strReserveCol3 As String
        Public strReserveCol4 As String
        Public strReserveCol5 As String
        Public strReserveCol6 As String
        Public strReserveCol7 As String
        Public strReserveCol8 As String
        ''' <summary>
        ''' A value equal to the midnight default is treated as unset and saved as NULL. The same
        ''' holds for dtReserveCol10.
        ''' </summary>
        Public dtReserveCol9 As DateTime
        Public dtReserveCol10 As DateTime
        Public dblReservecol11 As Double
        Public dblReservecol12 As Double
        Public dblReservecol13 As Double
        Public dblReservecol14 As Double
        Public strReserveCol15 As String
        ''' <summary>
        ''' Saved to the Ratio column as a Float.
        ''' </summary>
        Public cRatio As Double
        ''' <summary>
        ''' When True, SaveMasterRev calls RepostPurchasePayment after writing the header. It
        ''' defaults to False.
        ''' </summary>
        Public repost As Boolean
        Sub New()
            repost = False
        End Sub

    End Class

    ''' <summary>
    ''' One detail line of a payment. SaveRevRelDetail renames several fields when saving:
    ''' AlreadyPayAmount goes to ReserveCol5, dblCurrRatio to ReserveCol9, strFromCurr to Currency,
    ''' strToCurr to ReserveCol6, strReserveCol5 to ReserveCol7 and MoreDesc to Description.
    ''' </summary>
    Public Class PurchasePaymentRevRelDetailTable
        Public intRevTxnNo As Integer
        Public BillNo As String
        Public BillNoRevNo As Integer
        Public BillAmount As Double
        Public PayAmount As Double
        Public Balance As Double
        Public DeliveryCharges As Double
        Public AlreadyPayAmount As Double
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
        ''' Starts as an empty string, so a line saved without a description writes empty text
        ''' instead of a null reference.
        ''' </summary>
        Public MoreDesc As String = String.Empty

    End Class

    ''' <summary>
    ''' Selects a record for the GetTransaction... methods. strType picks the query branch
    ''' ("Purchase Payment" or "PurchaseBill"), and intRevTxnNo is the revision number of the
    ''' payment or bill being read.
    ''' </summary>
    Public Structure GetTxnCriteria
        Public strPoNo As String
        Public strPurchasePayNo As String
        Public intRevTxnNo As Integer
        Public strType As String
    End Structure

    ''' <summary>
    ''' Keys shared by every save step. strTxnNo is the document number, intRevTxnNo is the revision
    ''' number, and Save refuses to run while intCompanyID is 0.
    ''' </summary>
    Public Structure PurchasePaymentMasterTable
        Public strTxnNo As String
        Public intCompanyID As Integer
        Public intRevTxnNo As Integer
    End Structure


    ''' <summary>
    ''' Keeps the passed DBsetting as the instance's connection holder. It also creates the two
    ''' empty row lists, so AddMasterRev and AddRevDetail work straight after construction.
    ''' </summary>
    Public Sub New(ByRef dbSet As DBsetting)
        moDBsetting = dbSet
        mPPRRL = New ArrayList
        mPPRRLDetail = New ArrayList
    End Sub

    ''' <summary>
    ''' Adds a header row. Only the first row added is saved, so call ClearMasterRev before adding a
    ''' replacement.
    ''' </summary>
    Public Sub AddMasterRev(ByVal _Row As PurchasePaymentRevRelTable)
        mPPRRL.Add(_Row)
    End Sub

    ''' <summary>
    ''' Adds a detail line. Lines are saved in the order they were added.
    ''' </summary>
    Public Sub AddRevDetail(ByVal _Row As PurchasePaymentRevRelDetailTable)
        mPPRRLDetail.Add(_Row)
    End Sub

    ''' <summary>
    ''' Empties the detail list. A Save made while the list is empty fails in SaveRevRelDetail and
    ''' is rolled back.
    ''' </summary>
    Public Sub ClearRevDetail()
        mPPRRLDetail.Clear()
    End Sub

    Public Sub ClearMasterRev()
        mPPRRL.Clear()
    End Sub


    ''' <summary>
    ''' Lists one row per active purchase bill of the given supplier and company. Each row holds the
    ''' bill number and its highest revision among the revisions that have both a relation row and a
    ''' detail-relation row. The result comes back in the "Master" table.
    ''' </summary>
    Public Function GetSuppBillNo(ByVal company_id As Integer, ByVal strSuppCode As String) As DataSet
        Dim oSqlAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim ds As DataSet = Nothing

        ' The DataSet is created before the Try, so a failed query still returns an empty DataSet,
        ' one with no "Master" table, rather than Nothing.
        ds = New DataSet

        Try
            'open Db connection
            oSqlAdapter = New SqlClient.SqlDataAdapter()
            strSql = New System.Text.StringBuilder()

            ' Grouping by PurchaseBillTxnNo collapses the rows produced by the joins to one row
            ' per bill, and MAX picks that bill's newest qualifying revision.
            strSql.Append("Select Pm.PurchaseBillTxnNo,max(Pm.PurchaseBillRevisionNO) as  maxrev ")
            strSql.Append(vbCrLf & " from tblpurchasebilltxn_revision_master Pm ")
            strSql.Append(vbCrLf & " Inner join tblPurchaseBillTxn_relation_rev Prel on  Prel.Frm_txn_No=pM.PurchaseBillTxnNo ")
            strSql.Append(vbCrLf & " and Prel.From_RevNO =pM.PurchaseBillRevisionNO ")
            strSql.Append(vbCrLf & " inner join tblpurchasebilltxn_Revision_detail_Relation_Rev Prevdet  ")
            strSql.Append(vbCrLf & " on  pm.PurchaseBillTxnNo=Prevdet.PurchaseBillTxnNo and pm.PurchaseBillRevisionNO = Prevdet.PurchaseBillRevisionNO ")
            ' Single quotes in the supplier code are doubled so the value stays inside its SQL
            ' string literal.
            strSql.Append(vbCrLf & " where Pm.CompanyID =" & company_id & " and Pm.recordStatus = '" & gc_strACTIVE & "' and Pm.suppcode = '" & Replace(strSuppCode, "'", "''") & "' group by Pm.PurchaseBillTxnNo ")

            'open Db connection
            moDBsetting.OpenDB()

            oSqlAdapter.SelectCommand = New SqlClient.SqlCommand()

            'Bind Parameters / sql command
            oSqlAdapter.SelectCommand.Connection = moDBsetting.DBConnection

            oSqlAdapter.SelectCommand.CommandText = strSql.ToString()

            ' Fill opens nothing itself here. The connection was opened by OpenDB just before and
            ' is closed right after.
            oSqlAdapter.Fill(ds, "Master")

            oSqlAdapter.Dispose()

            'close Db connection
            moDBsetting.CloseDB()

            strSql = Nothing
        Catch ex As Exception
            ' On any exception the adapter is disposed, the connection is closed, and the partly
            ' filled or empty DataSet is returned without a message to the user.
            oSqlAdapter.Dispose()
            moDBsetting.CloseDB()
            strSql = Nothing
        End Try

        Return ds
    End Function

    ''' <summary>
    ''' Returns True when the revision's record status is 'Closed', and False on error.
    ''' Opens and closes the connection itself.
    ''' </summary>
    Public Shared Function IsPurchasePaymentStillOpen(ByRef dbset As DBsetting, ByVal RevTxnNo As Integer) As Boolean
        Dim flag As Boolean = False
        Try
            dbset.OpenDB()
            Dim cmd As New SqlCommand
            cmd.Connection = dbset.DBConnection
            cmd.CommandText = "select count(PurchasePaytRevisionNo) from tblpurchasepaytxn_revision_master where PurchasePaytRevisionNo =" & RevTxnNo & " and recordstatus ='Closed' "

            ' Any row counted as Closed for this revision makes the result True. An exception
            ' skips the assignment and leaves the result False.
            Dim count As Integer = Common.GetInteger(cmd.ExecuteScalar)
            If count = 0 Then
                flag = False
            Else
                flag = True
            End If
        Catch ex As Exception

        Finally
            dbset.CloseDB()
        End Try

        Return flag
    End Function

    ''' <summary>
    ''' Returns every active credit transaction of the supplier in the "Master" table. The filter is
    ''' on supplier code and record status only.
    ''' </summary>
    Public Function GetCreditBySupp(ByVal company_id As Integer, ByVal strSuppCode As String) As DataSet
        Dim oSqlAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim ds As DataSet = Nothing

        Try
            'open Db connection
            oSqlAdapter = New SqlClient.SqlDataAdapter()
            ds = New DataSet
            strSql = New System.Text.StringBuilder()

            strSql.Append("select * from tblCreditTxn_Master")
            ' The supplier code is quoted with its single quotes doubled, the same way
            ' GetSuppBillNo does it.
            strSql.Append(vbCrLf & "where recordstatus ='" & gc_strACTIVE & "' and supplierCode ='" & Replace(strSuppCode, "'", "''") & "'")

            'open Db connection
            moDBsetting.OpenDB()

            oSqlAdapter.SelectCommand = New SqlClient.SqlCommand()

            'Bind Parameters / sql command
            oSqlAdapter.SelectCommand.Connection = moDBsetting.DBConnection

            oSqlAdapter.SelectCommand.CommandText = strSql.ToString()

            ' On failure the exception is swallowed and the caller gets an empty DataSet with no
            ' "Master" table.
            oSqlAdapter.Fill(ds, "Master")

            oSqlAdapter.Dispose()

            'close Db connection
            moDBsetting.CloseDB()

            strSql = Nothing
        Catch ex As Exception
            oSqlAdapter.Dispose()
            moDBsetting.CloseDB()
            strSql = Nothing
        End Try

        Return ds
    End Function


    ''' <summary>
    ''' Searches payments of one company and returns the newest revision of each matching payment in
    ''' the "Master" table. Each non-empty criterion adds one AND condition to the query.
    ''' </summary>
    Public Function GetPurchasePaymentDetail(ByVal company_id As Integer, ByVal SearchPurchasePaymentCriteria As SearchPurchasePaymentCriteria) As DataSet

        Dim oSqlAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim ds As DataSet = Nothing
        Dim strSqlCriteria As String

        Try
            'open Db connection
            oSqlAdapter = New SqlClient.SqlDataAdapter()
            ds = New DataSet
            strSql = New System.Text.StringBuilder()

            ' Every condition is appended in the form " and ...", so the list can follow the
            ' company clause of the WHERE directly.
            strSqlCriteria = String.Empty


            ' The supplier code must match exactly. Payment number, supplier name, creator and
            ' modifying user match as substrings through LIKE '%...%'.
            If SearchPurchasePaymentCriteria.strSupplier.Trim <> String.Empty Then
                strSqlCriteria = strSqlCriteria + " and Rm.SuppCode = N'" & gf_ReplaceQuote(SearchPurchasePaymentCriteria.strSupplier) & "'"
            End If

            If SearchPurchasePaymentCriteria.strPurchasePayNo.Trim <> String.Empty Then
                strSqlCriteria = strSqlCriteria + " and rm.PurchasePayNo like N'%" & gf_ReplaceQuote(SearchPurchasePaymentCriteria.strPurchasePayNo) & "%'"
            End If

            If SearchPurchasePaymentCriteria.strStatus.Trim <> String.Empty Then
                strSqlCriteria = strSqlCriteria + " and Rm.RecordStatus = '" & gf_ReplaceQuote(SearchPurchasePaymentCriteria.strStatus) & "'"
            End If

            If SearchPurchasePaymentCriteria.SupplierName.Trim <> String.Empty Then
                strSqlCriteria = strSqlCriteria + " and Rm.SuppName like N'%" & gf_ReplaceQuote(SearchPurchasePaymentCriteria.SupplierName) & "%'"
            End If

            If SearchPurchasePaymentCriteria.CreatorUser.Trim <> String.Empty Then
                strSqlCriteria = strSqlCriteria + " and Rm.Creator like N'%" & gf_ReplaceQuote(SearchPurchasePaymentCriteria.CreatorUser) & "%'"
            End If

            If SearchPurchasePaymentCriteria.ModUser.Trim <> String.Empty Then
                strSqlCriteria = strSqlCriteria + " and Rm.modUser like '%" & gf_ReplaceQuote(SearchPurchasePaymentCriteria.ModUser) & "%'"
            End If

            ' Both dates have to be set. Because BETWEEN includes both ends, a range of 01-03 to
            ' 01-03 still returns payments dated on that day.
            If IsDate(SearchPurchasePaymentCriteria.TxnDateFrom) AndAlso IsDate(SearchPurchasePaymentCriteria.TxnDateTo) Then
                If SearchPurchasePaymentCriteria.TxnDateFrom <> CDate("#12:00:00 AM#") AndAlso SearchPurchasePaymentCriteria.TxnDateTo <> CDate("#12:00:00 AM#") Then
                    strSqlCriteria = strSqlCriteria + " and Rm.Txndate between '" & Format(SearchPurchasePaymentCriteria.TxnDateFrom, gc_strDateFormatUS) & "' and '" & Format(SearchPurchasePaymentCriteria.TxnDateTo, gc_strDateFormatUS) & "'"
                End If
            End If

            ' The derived table "rev" holds the highest PurchasePaytRevisionNo for each
            ' PurchasePayNo. Joining on it keeps only the newest revision of each payment, so
            ' older revisions never show up in search results.
            strSql.Append("select Rm.* from vw_tblPurchasePaytxn_revision_master Rm")
            strSql.Append(" inner join (Select PurchasePayNo,Max(PurchasePaytRevisionNo) as RevisionNo")
            strSql.Append(" From vw_tblPurchasePaytxn_revision_master Group by PurchasePayNo) as rev")
            strSql.Append(" on Rm.PurchasePayNo = rev.PurchasePayNo and Rm.PurchasePaytRevisionNo = rev.RevisionNo")
            strSql.Append(" Where Rm.CompanyID = " & company_id & "")

            ' When no criterion is set, only the company filter applies.
            If strSqlCriteria.Trim <> String.Empty Then
                strSql.Append(strSqlCriteria)
            End If

            'open Db connection
            moDBsetting.OpenDB()

            oSqlAdapter.SelectCommand = New SqlClient.SqlCommand()

            'Bind Parameters / sql command
            oSqlAdapter.SelectCommand.Connection = moDBsetting.DBConnection
            oSqlAdapter.SelectCommand.CommandText = strSql.ToString()

            ' Errors are swallowed below, so callers should check for the "Master" table before
            ' reading it.
            oSqlAdapter.Fill(ds, "Master")

            oSqlAdapter.Dispose()

            'close Db connection
            moDBsetting.CloseDB()

            strSql = Nothing
        Catch ex As Exception
            oSqlAdapter.Dispose()
            moDBsetting.CloseDB()
            strSql = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Shared lookup that runs on the passed DBsetting instead of an instance. It returns one row
    ''' for each revision of the company whose RecordStatus is 'ACTIVE'. A payment with several
    ''' active revisions therefore shows up once per revision.
    ''' </summary>
    Public Shared Function Lookup_Purchase_Pay(ByRef dbset As DBsetting, ByVal company_id As Integer) As DataSet

        Dim oSqlAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim ds As DataSet = Nothing


        Try
            'open Db connection
            oSqlAdapter = New SqlClient.SqlDataAdapter()
            ds = New DataSet
            strSql = New System.Text.StringBuilder()

            ' Only the columns the lookup displays are selected: number, date, supplier, currency,
            ' rates and grand total.
            strSql.Append("select PurchasePayNo, PurchasePaytTxnDate, SuppCode, SuppName,")
            strSql.Append(" Currency, Ratio,CurrencyRate, GrandTTL")
            strSql.Append(" from tblPurchasePaytxn_revision_master")
            strSql.Append(" where companyID= " & company_id & " and RecordStatus='ACTIVE'")

            'open Db connection
            dbset.OpenDB()

            oSqlAdapter.SelectCommand = New SqlClient.SqlCommand()

            'Bind Parameters / sql command
            oSqlAdapter.SelectCommand.Connection = dbset.DBConnection

            oSqlAdapter.SelectCommand.CommandText = strSql.ToString()

            oSqlAdapter.Fill(ds, "Master")

            oSqlAdapter.Dispose()

            'close Db connection
            dbset.CloseDB()

            strSql = Nothing
        Catch ex As Exception
            oSqlAdapter.Dispose()
            dbset.CloseDB()
            strSql = Nothing
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Replaces the caller's DataSet, which is passed ByRef, with a new empty one. Its "Master"
    ''' table uses the column names of the payment revision header, so grids can be bound before any
    ''' data is loaded.
    ''' </summary>
    Public Shared Sub FillPurchasePaymentMasterScheme(ByRef ds As System.Data.DataSet)
        ' Whatever DataSet the caller passed in is dropped, not cleared. Bindings to the old
        ' object will not see the new table.
        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("Master")

        ds.Tables("Master").Columns.Add("PurchasePayNo")
        ds.Tables("Master").Columns.Add("CompanyID")
        ' Columns added without a type hold strings, so only the columns given a DataType here
        ' keep typed values such as Integer, DateTime, Boolean or Double.
        ds.Tables("Master").Columns("CompanyID").DataType = GetType(Integer)
        ds.Tables("Master").Columns.Add("PurchasePaytRevisionNo")
        ds.Tables("Master").Columns.Add("RecordStatus")

        ds.Tables("Master").Columns.Add("PurchasePaytTxnDate")
        ds.Tables("Master").Columns("PurchasePaytTxnDate").DataType = GetType(DateTime)

        ds.Tables("Master").Columns.Add("Creator")
        ds.Tables("Master").Columns.Add("ModUser")
        ds.Tables("Master").Columns.Add("ModDate")

        ds.Tables("Master").Columns.Add("SuppCode")
        ds.Tables("Master").Columns.Add("SuppName")
        ds.Tables("Master").Columns.Add("BillTo")
        ds.Tables("Master").Columns.Add("StatusCode", GetType(Integer))

        ds.Tables("Master").Columns.Add("Contact")
        ds.Tables("Master").Columns.Add("PayTerm")

        ds.Tables("Master").Columns.Add("MultipleSupp")
        ds.Tables("Master").Columns("MultipleSupp").DataType = GetType(Boolean)
        ' New rows get False instead of DBNull for MultipleSupp, so code reading the column as
        ' Boolean works on rows that never set it.
        ds.Tables("Master").Columns("MultipleSupp").DefaultValue = False

        ds.Tables("Master").Columns.Add("remark")

        ds.Tables("Master").Columns.Add("PaidAmount")
        ds.Tables("Master").Columns("PaidAmount").DataType = GetType(Double)

        ds.Tables("Master").Columns.Add("DueAmount")
        ds.Tables("Master").Columns("DueAmount").DataType = GetType(Double)

        ds.Tables("Master").Columns.Add("LessCredit")
        ds.Tables("Master").Columns("LessCredit").DataType = GetType(Double)

        ds.Tables("Master").Columns.Add("Balance")
        ds.Tables("Master").Columns("Balance").DataType = GetType(Double)

        ds.Tables("Master").Columns.Add("ReserveCol1")
        ds.Tables("Master").Columns.Add("ReserveCol2")
        ds.Tables("Master").Columns.Add("ReserveCol3")
        ds.Tables("Master").Columns.Add("ReserveCol4")
        ds.Tables("Master").Columns.Add("ReserveCol5")
        ds.Tables("Master").Columns.Add("ReserveCol6")
        ds.Tables("Master").Columns.Add("ReserveCol7")
        ds.Tables("Master").Columns.Add("ReserveCol8")
        ds.Tables("Master").Columns.Add("ReserveCol9")
        ds.Tables("Master").Columns("ReserveCol9").DataType = GetType(DateTime)
        ds.Tables("Master").Columns.Add("ReserveCol10")
        ds.Tables("Master").Columns("ReserveCol10").DataType = GetType(DateTime)
        ds.Tables("Master").Columns.Add("ReserveCol11")
        ds.Tables("Master").Columns("ReserveCol11").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("ReserveCol12")
        ds.Tables("Master").Columns("ReserveCol12").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("ReserveCol13")
        ds.Tables("Master").Columns("ReserveCol13").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("ReserveCol14")
        ds.Tables("Master").Columns("ReserveCol14").DataType = GetType(Double)
        ds.Tables("Master").Columns.Add("ReserveCol15")

        ' The placeholder row's fields that the screen sets when it clears (XtraFrmPurchasePayment.ClearGridDetail).
        ds.Tables("Master").Columns.Add(My.Resources.Resources.RESOURCE_PURCHASE_TXN_DetailTxnDt)
        ds.Tables("Master").Columns.Add(My.Resources.Resources.RESOURCE_IS_NEW_ROW, GetType(Boolean))

    End Sub


    ''' <summary>
    ''' Like the master scheme, this replaces the caller's DataSet with a new one holding an empty
    ''' "Detail" table. Its columns line up with the fields of PurchasePaymentRevRelDetailTable and
    ''' with the PurchaseBill branch of GetTransactionDetail.
    ''' </summary>
    Public Shared Sub FillPurchasePaymentDetailScheme(ByRef ds As System.Data.DataSet)
        ds = Nothing
        ds = New DataSet

        ds.Tables.Add("Detail")

        ds.Tables("Detail").Columns.Add("PurchasePayNo")
        ds.Tables("Detail").Columns.Add("PurchasePaytRevisionNo")
        ' A Boolean column that ticks a bill line for payment. It is not a database column.
        ds.Tables("Detail").Columns.Add("Selected", GetType(Boolean))

        ds.Tables("Detail").Columns.Add("BillNo")
        ds.Tables("Detail").Columns.Add("BillNoRevNo", GetType(Integer))
        ds.Tables("Detail").Columns.Add("BillAmount", GetType(Double))
        ds.Tables("Detail").Columns.Add("InvoiceNo")

        ds.Tables("Detail").Columns.Add("PayAmount", GetType(Double))
        ds.Tables("Detail").Columns.Add("PayCharges", GetType(Double))
        ds.Tables("Detail").Columns.Add("Balance", GetType(Double))
        ds.Tables("Detail").Columns.Add("DeliveryCharges", GetType(Double))

        ds.Tables("Detail").Columns.Add("Currency")
        ds.Tables("Detail").Columns.Add("ToCurrency")
        ' Typed as Double because SaveRevRelDetail stores the already-paid amount in ReserveCol5.
        ds.Tables("Detail").Columns.Add("ReserveCol5", GetType(Double))

        ds.Tables("Detail").Columns.Add("ReserveCol1")
        ds.Tables("Detail").Columns("ReserveCol1").DataType = GetType(Double)
        ds.Tables("Detail").Columns.Add("ReserveCol2")
        ds.Tables("Detail").Columns("ReserveCol2").DataType = GetType(Double)

        ds.Tables("Detail").Columns.Add("ReserveCol3")
        ds.Tables("Detail").Columns.Add("ReserveCol4")
        ds.Tables("Detail").Columns.Add("MoreDesc")

    End Sub

    ''' <summary>
    ''' Loads a revision's attachments into the "Attachment" table, ordered by attachment ID. The
    ''' PurchasePayTxnNo column holds the revision number, which matches what SaveAttachment writes.
    ''' </summary>
    Public Function GetTransactionAttachment(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim oSqlAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim ds As DataSet = Nothing


        Try
            'open Db connection
            oSqlAdapter = New SqlClient.SqlDataAdapter()
            ds = New DataSet
            strSql = New System.Text.StringBuilder()

            strSql.Append("SELECT * FROM tblPurchasePayPTxn_revision_attachment")
            ' The revision number is quoted as a string literal here, and SQL Server converts it
            ' when comparing.
            strSql.Append(" WHERE PurchasePayTxnNo = '" & TxnCriteria.intRevTxnNo & "' Order by PurchasePayAttachID")


            'open Db connection
            moDBsetting.OpenDB()

            oSqlAdapter.SelectCommand = New SqlClient.SqlCommand()

            'Bind Parameters / sql command
            oSqlAdapter.SelectCommand.Connection = moDBsetting.DBConnection

            oSqlAdapter.SelectCommand.CommandText = strSql.ToString()

            oSqlAdapter.Fill(ds, "Attachment")

            oSqlAdapter.Dispose()

            'close Db connection
            moDBsetting.CloseDB()

            strSql = Nothing
        Catch ex As Exception
            oSqlAdapter.Dispose()
            moDBsetting.CloseDB()
            strSql = Nothing
        End Try

        Return ds

    End Function

    ''' <summary>
    ''' Loads a single header row into "Master" for the given revision. strType picks the query:
    ''' "Purchase Payment" reads a payment revision, and "PurchaseBill" reads a purchase bill
    ''' revision with its totals so it can start a new payment.
    ''' </summary>
    Public Function GetTransactionMaster(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim oSqlAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim ds As DataSet = Nothing
        Dim strSqlCriteria As String


        Try
            'open Db connection
            oSqlAdapter = New SqlClient.SqlDataAdapter()
            ds = New DataSet
            strSql = New System.Text.StringBuilder()

            strSqlCriteria = String.Empty
            ' For any other strType the command text stays empty. Fill then throws, the exception
            ' is caught, and an empty DataSet comes back.
            Select Case TxnCriteria.strType
                Case "Purchase Payment"
                    ' The caller's payment number is returned as a literal PurchasePayNo column,
                    ' with single quotes doubled, so the result carries the number the caller
                    ' asked for.
                    strSql.Append("Select N'" & Replace(TxnCriteria.strPurchasePayNo, "'", "''") & "' as PurchasePayNo, Rm.* ")
                    strSql.Append(", Rm.Companyname as SuppCompName  ")
                    strSql.Append(", rm.ReserveCol2,rm.ReserveCol3,rm.ReserveCol4,rm.ReserveCol5 ,rm.ReserveCol6,rm.ReserveCol7")
                    strSql.Append(",rm.ReserveCol8 ,rm.ReserveCol9,rm.ReserveCol10,rm.ReserveCol11,rm.ReserveCol11 ,rm.ReserveCol12 ,rm.ReserveCol13 ,rm.ReserveCol14,rm.ReserveCol15")
                    strSql.Append(" ,rm.CurrencyRate from vw_tblpurchasepaytxn_revision_master Rm ")
                    strSql.Append(" where Rm.PurchasePaytRevisionNo =  " & TxnCriteria.intRevTxnNo & " ")
                Case "PurchaseBill"
                    ' clsCustomInfoOp supplies the list of custom columns for purchase documents,
                    ' and it is spliced into the SELECT below as a string.
                    Dim customInfo As New clsCustomInfoOp
                    customInfo.RestoreCustomLName("Purchase")

                    customInfo.ReserveColStr("ReserveCol5")

                    Dim strCustomInfo As String = customInfo.GetColStrBuilderAs

                    ' The bill's transaction date is aliased to PurchasePaytTxnDate so the result
                    ' fits the payment master layout.
                    strSql.Append("Select rm.supplier,rm.NewPurchaseBillTxnDate as PurchasePaytTxnDate,rm.suppcompName,rm.SuppCode,rm.NewPurchaseBillNo,Rm1.*, Rm2.Balance as Bal ,  " & strCustomInfo & ",rm.type ")
                    strSql.Append("from tblpurchasebilltxn_revision_master as rm ")
                    strSql.Append(" inner join( ")
                    strSql.Append("select prdtl.PurchaseBillTxnNo, ")
                    strSql.Append("prdtl.PurchaseBillRevisionNO,sum(ProductTotalPrice) as totalprice,sum(prdtl.gstAmt) as gstAmount ")
                    strSql.Append("from tblPurchaseBillTxn_revision_detail as Prdtl ")
                    strSql.Append("where Prdtl.recordStatus =   '" & gc_strACTIVE & "' group by prdtl.PurchaseBillTxnNo, prdtl.PurchaseBillRevisionNO,Prdtl.PurchaseBillTxnNo ")
                    ' Rm1 sums ProductTotalPrice and gstAmt over the active detail lines of each
                    ' bill revision. Rm2 is that revision's 'TOTS' charges row, which supplies the
                    ' balance returned as Bal. A bill revision without a 'TOTS' row is dropped by
                    ' the inner join.
                    strSql.Append(") As Rm1 on Rm.PurchaseBillTxnNo= Rm1.PurchaseBillTxnNo  and rm.PurchaseBillRevisionNO = rm1.PurchaseBillRevisionNO inner join tblpurchasebilltxn_Revision_Other_Charges as rm2 on rm2.PurchaseBillTxnNo =rm.PurchaseBillTxnNo and rm2.PurchaseBillREvisionNO = rm.PurchaseBillREvisionNo and rm2.hdrid = 'TOTS' ")
                    strSql.Append(" WHERE rm.PurchaseBillRevisionNo = " & TxnCriteria.intRevTxnNo & " ")
            End Select


            'open Db connection
            moDBsetting.OpenDB()

            oSqlAdapter.SelectCommand = New SqlClient.SqlCommand()

            'Bind Parameters / sql command
            oSqlAdapter.SelectCommand.Connection = moDBsetting.DBConnection

            oSqlAdapter.SelectCommand.CommandText = strSql.ToString()

            oSqlAdapter.Fill(ds, "Master")

            oSqlAdapter.Dispose()

            'close Db connection
            moDBsetting.CloseDB()

            strSql = Nothing
        Catch ex As Exception
            oSqlAdapter.Dispose()
            moDBsetting.CloseDB()
            strSql = Nothing
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Loads the detail lines for a revision into the "Detail" table. For "Purchase Payment" it
    ''' reads the saved lines of a payment revision. For "PurchaseBill" it builds candidate payment
    ''' lines from a bill revision.
    ''' </summary>
    Public Function GetTransactionDetail(ByVal TxnCriteria As GetTxnCriteria) As DataSet

        Dim oSqlAdapter As SqlClient.SqlDataAdapter = Nothing
        Dim oSqlCommand As SqlClient.SqlCommand
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim ds As DataSet = Nothing
        Dim strSqlCriteria As String

        Try
            'open Db connection
            oSqlAdapter = New SqlClient.SqlDataAdapter()
            ds = New DataSet
            strSql = New System.Text.StringBuilder()

            strSqlCriteria = String.Empty


            Select Case TxnCriteria.strType
                Case "Purchase Payment"
                    ' Each saved line is joined to the bill revision it pays, matching bill number
                    ' to NewPurchaseBillNo and BillNoRevNo to the bill's revision number, so the
                    ' bill date can be shown. A line whose bill revision is missing is dropped.
                    strSql.Append("Select Prd.* ,prd.billno ,prm.PurchaseBillTxnDate ")
                    strSql.Append(" from tblPurchasePayTxn_Revision_Detail prd ")
                    strSql.Append(" inner join tblpurchasebilltxn_revision_master prm ")
                    strSql.Append(" on prd.billNo = prm.NewPurchaseBillNo and Prd.BillNoRevNo  = prm.PurchaseBillRevisionNo     ")
                    ' PurchasePayTxnNo holds the payment's revision number, as SaveRevRelDetail
                    ' writes it. The rows come back in the order they were inserted.
                    strSql.Append(" Where Prd.PurchasePayTxnNo = '" & TxnCriteria.intRevTxnNo & "' Order by Prd.PurchasePayDetailID")
                Case "PurchaseBill"
                    ' Takes the line total less a percentage discount, adds GST, and adds the
                    ' discounted other-charges amount. It returns this same value twice, as
                    ' newamount and as PayCharges. Example: total 200, percentage 10, GST 12 and
                    ' amount 50 give 200 - 20 + 12 + 45 = 237. PayAmount starts at 0 so the user
                    ' enters it.
                    strSql.Append("select round(pd.totalprice,2) - ( round(pd.totalprice,2) *(round(po.percentage/100,2)))" & _
                                  "  + isnull(pd.gstAmt,0)  + round(round(po.amount,2) - ((round(po.amount,2) * (round(po.percentage,2) / 100))),2) as newamount ,pd.producttotalprice as BillAmount" & _
                                  ",0 as PayAmount " & _
                                  ",pd.suppdocno as InvoiceNo,pm.NewPurchaseBillNo as BillNo,pm.PurchaseBillRevisionNo as BillNoRevNo,round(pd.totalprice,2) - ( round(pd.totalprice,2) *(round(po.percentage/100,2)))" & _
                                  "  + isnull(pd.gstAmt,0) + round(round(po.amount,2) - ((round(po.amount,2) * (round(po.percentage,2) / 100))),2) as PayCharges ")
                    strSql.Append("from tblpurchasebilltxn_revision_detail as pd " & _
                                  "inner join tblpurchasebilltxn_revision_master as pm " & _
                                  "on pd.purchasebilltxnno = pm.purchasebilltxnno and pd.purchasebillrevisionno = pm.purchasebillrevisionno " & _
                                  "inner join tblpurchasebilltxn_revision_other_Charges as lo " & _
                                  "on pm.purchasebilltxnno = lo.purchasebilltxnno and pm.PurchaseBillRevisionNo = lo.PurchaseBillRevisionNo and lo.hdrid = 'TOTS' ")
                    ' Every detail line of the bill revision becomes one candidate row.
                    strSql.Append("Where pm.PurchaseBillRevisionNo = " & TxnCriteria.intRevTxnNo & "")


            End Select



            'open Db connection
            moDBsetting.OpenDB()

            oSqlAdapter.SelectCommand = New SqlClient.SqlCommand()

            'Bind Parameters / sql command
            oSqlAdapter.SelectCommand.Connection = moDBsetting.DBConnection

            oSqlAdapter.SelectCommand.CommandText = strSql.ToString()

            oSqlAdapter.Fill(ds, "Detail")

            oSqlAdapter.Dispose()

            'close Db connection
            moDBsetting.CloseDB()

            strSql = Nothing
        Catch ex As Exception
            oSqlAdapter.Dispose()
            moDBsetting.CloseDB()
            strSql = Nothing
        End Try

        Return ds

    End Function


    ''' <summary>
    ''' Makes sure the document and revision exist and registers the revision row, all inside the
    ''' caller's transaction. It assigns any missing numbers back into MasterRow so the later save
    ''' steps use them. An SqlException gives False, and any other exception passes up to Save.
    ''' </summary>
    Public Function SaveMaster(ByVal dbset As DBsetting) As Boolean

        Dim result As Boolean = True
        Dim value As Object
        Dim strSave As System.Text.StringBuilder
        Dim sqlCmd As SqlClient.SqlCommand
        Dim sequencelastkey As String
        Dim RowAffected As Integer

        Try

            strSave = New System.Text.StringBuilder
            sqlCmd = New SqlClient.SqlCommand

            ' A blank document number means a new payment, so the next value of the payment
            ' sequence for this company is taken.
            If Me.oPurchasePaymentMaster.strTxnNo.Trim = "" Then
                'purchase Payment No
                Me.oPurchasePaymentMaster.strTxnNo = Common.GetSeqByName(dbset.DBConnection, gc_SEQ_PURCHASE_PAYMENT, Me.oPurchasePaymentMaster.intCompanyID, Nothing)

                ' The date string is filled only when gc_SEQUENCE_Reset_Annually equals
                ' gc_SEQUENCE_TYPE.
                Dim strYear As String = String.Empty
                If gc_SEQUENCE_Reset_Annually.Equals(gc_SEQUENCE_TYPE) Then
                    Dim dateTerm As Date = Today
                    strYear = dateTerm.ToString(gc_strDateFormatUS)
                End If

                Dim strPONOSetting As String = String.Empty

                ' The number is built as [prefix-]sequence[-date]. For example, prefix "PP" and
                ' sequence "00012" give "PP-00012", with "-" and the date string added whenever
                ' gc_SEQUENCE_Reset_Annually is non-blank.
                If gc_strDocNoPrefixPurchasePayment.Trim <> String.Empty Then
                    strPONOSetting = gc_strDocNoPrefixPurchasePayment & "-"
                End If

                strPONOSetting += Me.oPurchasePaymentMaster.strTxnNo

                If gc_SEQUENCE_Reset_Annually.Trim <> String.Empty Then
                    strPONOSetting = strPONOSetting & "-" & strYear
                End If


                Me.oPurchasePaymentMaster.strTxnNo = strPONOSetting
            End If

            ' -1 marks a revision that has no number yet. Integer.Parse requires the revision
            ' sequence to return a numeric string, and a FormatException reaches Save's catch,
            ' which rolls back.
            If Me.oPurchasePaymentMaster.intRevTxnNo = -1 Then

                Me.oPurchasePaymentMaster.intRevTxnNo = Integer.Parse(Common.GetSeqByName(dbset.DBConnection, gc_SEQ_PURCHASE_PAYMENT_REVISION, Me.oPurchasePaymentMaster.intCompanyID, Nothing))

            End If

            sqlCmd.Connection = dbset.DBConnection
            ' Checks whether the document row already exists for this company. This decides
            ' between inserting both rows or only the revision row.
            sqlCmd.CommandText = "select Count(1) from tblPurchasePayTxn_Master where PurchasePayNo = N'" & gf_ReplaceQuote(Me.oPurchasePaymentMaster.strTxnNo) & "' and CompanyID = " & Me.oPurchasePaymentMaster.intCompanyID & " "
            value = sqlCmd.ExecuteScalar

            If CInt(value) = 0 Then
                ' For a new document, one batch inserts the document row and its first revision
                ' row, and T-SQL variables carry the shared number and company.
                strSave.Append("Declare @PurchasePayNo nvarchar(100), @CompanyID int ")
                strSave.Append("Set @PurchasePayNo = N'" & gf_ReplaceQuote(Me.oPurchasePaymentMaster.strTxnNo) & "' ")
                strSave.Append("Set @CompanyID = " & Me.oPurchasePaymentMaster.intCompanyID & "")
                strSave.Append(" Insert tblPurchasePayTxn_Master (PurchasePayNo,CompanyID) values (@PurchasePayNo,@CompanyID) " & _
                               "Insert tblPurchasePayTxn_Revision_Master (PurchasePaytRevisionNo,PurchasePayNo,CompanyID) values (" & Me.oPurchasePaymentMaster.intRevTxnNo & ",@PurchasePayNo,@CompanyID)")
            Else

                ' For an existing document only a new revision row is inserted. Either way the
                ' revision row exists afterwards, so SaveMasterRev, which runs next, takes its
                ' update path.
                strSave.Append("Insert tblPurchasePayTxn_Revision_Master (PurchasePaytRevisionNo,PurchasePayNo,CompanyID) values (" & Me.oPurchasePaymentMaster.intRevTxnNo & ",")
                strSave.Append("N'" & gf_ReplaceQuote(Me.oPurchasePaymentMaster.strTxnNo) & "'," & Me.oPurchasePaymentMaster.intCompanyID & ")")

            End If

            sqlCmd.Connection = dbset.DBConnection
            sqlCmd.CommandText = strSave.ToString

            RowAffected = sqlCmd.ExecuteNonQuery

            ' Only -1 counts as failure. A duplicate key raises an SqlException instead, which the
            ' catch turns into False.
            If RowAffected = -1 Then
                result = False
            Else
                result = True
            End If

        Catch ex As SqlClient.SqlException
            result = False
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Writes the header fields from the first row in mPPRRL onto the revision row. It updates the
    ''' row when it exists and otherwise copies the previous revision forward. It then optionally
    ''' reposts and always writes an audit entry.
    ''' </summary>
    Public Function SaveMasterRev(ByVal dbset As DBsetting) As Boolean

        Dim result As Boolean = True
        Dim intStatus As Integer
        Dim value As Object
        Dim valueStatus As Object
        Dim valueLastRev As Object

        Dim strSave As System.Text.StringBuilder
        Dim sqlCmd As SqlClient.SqlCommand
        Dim revRow As PurchasePaymentRevRelTable
        Dim RowAffected As Integer

        Dim oConfirmInfo As ConfirmInfo

        Try
            strSave = New System.Text.StringBuilder
            sqlCmd = New SqlClient.SqlCommand

            ' A revision number that was never assigned, or an empty header list, fails the save.
            If Me.oPurchasePaymentMaster.intRevTxnNo = -1 Or Me.mPPRRL.Count = 0 Then
                result = False
            Else

                revRow = Nothing

                If Me.mPPRRL.Count > 0 Then
                    ' Only the first header row is used. Any further rows added with AddMasterRev
                    ' are ignored.
                    revRow = CType(Me.mPPRRL(0), PurchasePaymentRevRelTable)
                End If

                sqlCmd.Connection = dbset.DBConnection
                sqlCmd.CommandText = "Select count(1) from tblPurchasePayTxn_Revision_Master where PurchasePaytRevisionNo = " & Me.oPurchasePaymentMaster.intRevTxnNo & " "
                value = sqlCmd.ExecuteScalar

                ' The update path. Within Save this always runs, because SaveMaster has just
                ' inserted the revision row.
                If CInt(value) > 0 Then
                    sqlCmd.CommandText = "Update tblPurchasePayTxn_Revision_Master set RevisionNo =@RevisionNo, recordStatus = @recordStatus " & _
                    " ,ModUser = @ModUser, ModDate = @ModDate, SuppCode = @SuppCode, " & _
                    "SuppName = @SuppName, BillTo = @BillTo, Contact = @Contact, TelNo = @TelNo, FaxNo = @FaxNo, " & _
                    "PayTerm = @PayTerm, bankName = @bankName, chequeNo = @chequeNo, voucherNo=@voucherNo, Remark = @Remark, " & _
                    "PaidAmount = @PaidAmount, DueAmount=@DueAmount, Balance = @Balance, LessCredit = @LessCredit, " & _
                    "CompanyID = @CompanyID, Ratio=@Ratio, Currency = @Currency, ReserveCol1 = @ReserveCol1, ReserveCol2 = @ReserveCol2, ReserveCol3 = @ReserveCol3, " & _
                    "ReserveCol4 = @ReserveCol4, ReserveCol5 = @ReserveCol5, ReserveCol6 = @ReserveCol6, ReserveCol7 = @ReserveCol7, " & _
                    "ReserveCol8 = @ReserveCol8, ReserveCol9 = @ReserveCol9, ReserveCol10 = @ReserveCol10, ReserveCol11 = @ReserveCol11, ReserveCol12 = @ReserveCol12, " & _
                    "ReserveCol13 = @ReserveCol13 ,ReserveCol14 = @ReserveCol14,reserveCol15 = @reserveCol15" & _
                    " Where PurchasePaytRevisionNo = @PurchasePaytRevisionNo "

                    ' Every value is passed as a typed parameter, so supplier names, remarks and
                    ' similar text need no quote escaping here.
                    sqlCmd.Parameters.Add("@PurchasePaytRevisionNo", SqlDbType.Int).Value = Me.oPurchasePaymentMaster.intRevTxnNo
                    sqlCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar).Value = revRow.strRevisionNo
                    sqlCmd.Parameters.Add("@recordStatus", SqlDbType.NVarChar).Value = revRow.strStatus
                    sqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = revRow.strModUser
                    ' Unlike the insert path, the update leaves TxnDate, Creator and StatusCode
                    ' untouched.
                    sqlCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = revRow.dtModDate
                    sqlCmd.Parameters.Add("@SuppCode", SqlDbType.NVarChar).Value = revRow.strSuppCode
                    sqlCmd.Parameters.Add("@SuppName", SqlDbType.NVarChar).Value = revRow.strSuppName
                    sqlCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar).Value = revRow.strBillTo
                    sqlCmd.Parameters.Add("@Contact", SqlDbType.NVarChar).Value = revRow.strContact
                    sqlCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar).Value = revRow.strFaxNo
                    sqlCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar).Value = revRow.strTelNo
                    sqlCmd.Parameters.Add("@PayTerm", SqlDbType.NVarChar).Value = revRow.strPayTerm
                    sqlCmd.Parameters.Add("@bankName", SqlDbType.NVarChar).Value = revRow.strBankName
                    sqlCmd.Parameters.Add("@chequeNo", SqlDbType.NVarChar).Value = revRow.strChequeNo
                    sqlCmd.Parameters.Add("@voucherNo", SqlDbType.NVarChar).Value = revRow.strVoucherNo
                    sqlCmd.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = revRow.strRemark
                    sqlCmd.Parameters.Add("@PaidAmount", SqlDbType.Decimal).Value = revRow.dblPaidAmount
                    sqlCmd.Parameters.Add("@DueAmount", SqlDbType.Decimal).Value = revRow.dblDueAmount
                    sqlCmd.Parameters.Add("@Balance", SqlDbType.Decimal).Value = revRow.dblbalance
                    sqlCmd.Parameters.Add("@LessCredit", SqlDbType.Decimal).Value = revRow.dblLessCredit
                    sqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = revRow.intCompanyID
                    sqlCmd.Parameters.Add("@Ratio", SqlDbType.Float).Value = revRow.cRatio
                    sqlCmd.Parameters.Add("@Currency", SqlDbType.NVarChar).Value = revRow.strCurrency
                    sqlCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = revRow.strReserveCol1
                    sqlCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = revRow.strReserveCol2
                    sqlCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = revRow.strReserveCol3
                    sqlCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = revRow.strReserveCol4
                    sqlCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = revRow.strReserveCol5
                    sqlCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = revRow.strReserveCol6
                    sqlCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = revRow.strReserveCol7
                    sqlCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = revRow.strReserveCol8
                    ' A reserve date equal to the midnight default is taken as unset and stored as
                    ' NULL instead of that date.
                    If revRow.dtReserveCol9 = CDate("#12:00:00 AM#") Then
                        sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = revRow.dtReserveCol9
                    End If
                    If revRow.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                        sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = revRow.dtReserveCol10
                    End If

                    sqlCmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = revRow.dblReservecol11
                    sqlCmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = revRow.dblReservecol12
                    sqlCmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = revRow.dblReservecol13
                    sqlCmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = revRow.dblReservecol14
                    sqlCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = revRow.strReserveCol15

                    ' An update that matches no row returns 0, not -1, so it still counts as
                    ' success.
                    RowAffected = sqlCmd.ExecuteNonQuery
                    If RowAffected = -1 Then
                        result = False
                    End If

                Else
                    ' The insert path builds INSERT ... SELECT from the previous revision's row,
                    ' so PurchasePayNo and OrderType are carried over and every other column comes
                    ' from the header row.
                    strSave.Append("Insert tblPurchasePayTxn_Revision_Master (PurchasePaytRevisionNo,PurchasePayNo,RevisionNo,StatusCode,")
                    strSave.Append("OrderType,TxnDate,Creator,ModUser,ModDate,SuppCode,SuppName,BillTo")
                    strSave.Append(",Contact,TelNo,FaxNo,PayTerm,Currency,Ratio,BankName,ChequeNo,VoucherNo,Balance,LessCredit,")
                    strSave.Append("Remark,PaidAmount,DueAmount,CompanyID,ReserveCol1,ReserveCol2,ReserveCol3,ReserveCol4,ReserveCol5,")
                    strSave.Append("ReserveCol6,ReserveCol7,ReserveCol8,ReserveCol9,ReserveCol10,ReserveCol11,ReserveCol12,ReserveCol13,")
                    strSave.Append("ReserveCol14,ReserveCol15")
                    strSave.Append(")")
                    strSave.Append(" Select ")
                    strSave.Append("@PurchasePaytRevisionNo,PurchasePayNo,@RevisionNo,@StatusCode,OrderType,")
                    strSave.Append("@TxnDate,@Creator,@ModUser,@ModDate,@SuppCode,@SuppName,@BillTo,")
                    strSave.Append("@Contact,@TelNo,@FaxNo,@PayTerm,@Currency,@Ratio,@BankName,@ChequeNo,@VoucherNo,")
                    strSave.Append("@Balance,@LessCredit,@Remark,@PaidAmount,@DueAmount,@CompanyID,")
                    strSave.Append("@ReserveCol1,@ReserveCol2,@ReserveCol3,@ReserveCol4,@ReserveCol5,@ReserveCol6,@ReserveCol7,@ReserveCol8,")
                    strSave.Append("@ReserveCol9,@ReserveCol10,@ReserveCol11,@ReserveCol12,@ReserveCol13,")
                    strSave.Append("@ReserveCol14,@ReserveCol15")
                    strSave.Append(" From tblPurchasePayTxn_Revision_Master")
                    strSave.Append(" Where PurchasePaytRevisionNo = @LastRevisionNo")

                    ' Finds the newest other revision of the same document. ExecuteScalar returns
                    ' the first row, which the descending order makes the highest number apart
                    ' from the current one.
                    sqlCmd.CommandText = "Select PurchasePaytRevisionNo from tblPurchasePayTxn_Revision_Master where PurchasePayNo = N'" & Replace(Me.oPurchasePaymentMaster.strTxnNo, "'", "''") & "' And PurchasePaytRevisionNo <> " & Me.oPurchasePaymentMaster.intRevTxnNo & " Order By PurchasePaytRevisionNo desc"
                    valueLastRev = sqlCmd.ExecuteScalar()

                    ' Returning early here leaves the function's result unset, so the caller
                    ' receives False.
                    If System.Convert.IsDBNull(valueLastRev) Then
                        result = False
                        Exit Function
                    End If

                    'check  status
                    sqlCmd.CommandText = "Select top 1 status from tblstatus_master where status_Desc ='" & Replace(revRow.strStatus, "'", "''") & "'"
                    ' Turns the header's status text into a status code by looking up its
                    ' description in tblstatus_master. An unknown status ends the method with
                    ' False before anything is inserted.
                    valueStatus = sqlCmd.ExecuteScalar()

                    If System.Convert.IsDBNull(valueStatus) Then
                        result = False
                        Exit Function
                    End If

                    sqlCmd.CommandText = strSave.ToString

                    ' @LastRevisionNo appears only in the WHERE clause and picks the row to copy
                    ' from.
                    sqlCmd.Parameters.Add("@LastRevisionNo", SqlDbType.Int).Value = CInt(valueLastRev)
                    sqlCmd.Parameters.Add("@PurchasePaytRevisionNo", SqlDbType.Int).Value = Me.oPurchasePaymentMaster.intRevTxnNo
                    sqlCmd.Parameters.Add("@RevisionNo", SqlDbType.NVarChar).Value = revRow.strRevisionNo
                    sqlCmd.Parameters.Add("@StatusCode", SqlDbType.Int).Value = CInt(valueStatus)
                    sqlCmd.Parameters.Add("@TxnDate", SqlDbType.DateTime).Value = revRow.dtTxnDate
                    sqlCmd.Parameters.Add("@Creator", SqlDbType.NVarChar).Value = revRow.strCreator
                    sqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = revRow.strModUser
                    sqlCmd.Parameters.Add("@ModDate", SqlDbType.DateTime).Value = revRow.dtModDate
                    sqlCmd.Parameters.Add("@SuppCode", SqlDbType.NVarChar).Value = revRow.strSuppCode
                    sqlCmd.Parameters.Add("@SuppName", SqlDbType.NVarChar).Value = revRow.strSuppName
                    sqlCmd.Parameters.Add("@BillTo", SqlDbType.NVarChar).Value = revRow.strBillTo
                    sqlCmd.Parameters.Add("@Contact", SqlDbType.NVarChar).Value = revRow.strContact
                    sqlCmd.Parameters.Add("@FaxNo", SqlDbType.NVarChar).Value = revRow.strFaxNo
                    sqlCmd.Parameters.Add("@TelNo", SqlDbType.NVarChar).Value = revRow.strTelNo
                    sqlCmd.Parameters.Add("@PayTerm", SqlDbType.NVarChar).Value = revRow.strPayTerm
                    sqlCmd.Parameters.Add("@Currency", SqlDbType.NVarChar).Value = revRow.strCurrency
                    sqlCmd.Parameters.Add("@Ratio", SqlDbType.Float).Value = revRow.cRatio
                    sqlCmd.Parameters.Add("@BankName", SqlDbType.NVarChar).Value = revRow.strBankName
                    sqlCmd.Parameters.Add("@ChequeNo", SqlDbType.NVarChar).Value = revRow.strChequeNo
                    sqlCmd.Parameters.Add("@VoucherNo", SqlDbType.NVarChar).Value = revRow.strVoucherNo
                    sqlCmd.Parameters.Add("@Balance", SqlDbType.Decimal).Value = revRow.dblbalance
                    sqlCmd.Parameters.Add("@LessCredit", SqlDbType.Decimal).Value = revRow.dblLessCredit
                    sqlCmd.Parameters.Add("@Remark", SqlDbType.NVarChar).Value = revRow.strRemark
                    sqlCmd.Parameters.Add("@PaidAmount", SqlDbType.Decimal).Value = revRow.dblPaidAmount
                    sqlCmd.Parameters.Add("@DueAmount", SqlDbType.Decimal).Value = revRow.dblDueAmount
                    sqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int).Value = revRow.intCompanyID
                    sqlCmd.Parameters.Add("@ReserveCol1", SqlDbType.NVarChar).Value = revRow.strReserveCol1
                    sqlCmd.Parameters.Add("@ReserveCol2", SqlDbType.NVarChar).Value = revRow.strReserveCol2
                    sqlCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar).Value = revRow.strReserveCol3
                    sqlCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar).Value = revRow.strReserveCol4
                    sqlCmd.Parameters.Add("@ReserveCol5", SqlDbType.NVarChar).Value = revRow.strReserveCol5
                    sqlCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar).Value = revRow.strReserveCol6
                    sqlCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar).Value = revRow.strReserveCol7
                    sqlCmd.Parameters.Add("@ReserveCol8", SqlDbType.NVarChar).Value = revRow.strReserveCol8
                    If revRow.dtReserveCol9 = CDate("#12:00:00 AM#") Then
                        sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.DateTime).Value = revRow.dtReserveCol9
                    End If
                    If revRow.dtReserveCol10 = CDate("#12:00:00 AM#") Then
                        sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCmd.Parameters.Add("@ReserveCol10", SqlDbType.DateTime).Value = revRow.dtReserveCol10
                    End If

                    sqlCmd.Parameters.Add("@ReserveCol11", SqlDbType.Float).Value = revRow.dblReservecol11
                    sqlCmd.Parameters.Add("@ReserveCol12", SqlDbType.Float).Value = revRow.dblReservecol12
                    sqlCmd.Parameters.Add("@ReserveCol13", SqlDbType.Float).Value = revRow.dblReservecol13
                    sqlCmd.Parameters.Add("@ReserveCol14", SqlDbType.Float).Value = revRow.dblReservecol14
                    sqlCmd.Parameters.Add("@ReserveCol15", SqlDbType.NVarChar).Value = revRow.strReserveCol15

                    ' The INSERT ... SELECT inserts nothing when the previous revision row has
                    ' vanished. It then reports 0 rows, which is not treated as a failure.
                    RowAffected = sqlCmd.ExecuteNonQuery()
                    If RowAffected = -1 Then
                        result = False
                    End If
                End If '' If CInt(value) > 0 Then

                ' Reposting needs the saved header, so it runs only after the update or insert
                ' above. A failed repost fails the save while the audit entry below is still
                ' written.
                If revRow.repost = True Then
                    oConfirmInfo = New ConfirmInfo
                    oConfirmInfo.strTxnNo = Me.oPurchasePaymentMaster.strTxnNo
                    oConfirmInfo.intRevTxnNo = Me.oPurchasePaymentMaster.intRevTxnNo
                    oConfirmInfo.UserID = revRow.strModUser
                    oConfirmInfo.intCompanyID = Me.oPurchasePaymentMaster.intCompanyID

                    If Me.RepostPurchasePayment(dbset, oConfirmInfo) = False Then
                        result = False
                    End If
                End If

                ' The audit entry is written on the same connection and so falls inside Save's
                ' transaction when this runs from Save.
                Audit.SaveAuditTrail(dbset, Audit.auditmodule.purchasepayment, Me.oPurchasePaymentMaster.strTxnNo, Me.oPurchasePaymentMaster.intRevTxnNo, revRow.strModUser, "Save Master")

            End If

        Catch ex As SqlClient.SqlException
            result = False
            ' The message box appears before Save rolls back, so the user sees the SQL error for
            ' the failed step.
            MsgBox(ex.Message)
        End Try

        Return result

    End Function


    ''' <summary>
    ''' Runs the stored procedure sp_repost_purchasepayment for the revision, then updates the paid
    ''' amounts of the related purchase bills. The procedure receives the revision number followed
    ''' by the type, status and GST configuration constants in a fixed order.
    ''' </summary>
    Public Function RepostPurchasePayment(ByRef dbset As DBsetting, ByRef _confirminfo As ConfirmInfo) As Boolean
        Dim bln As Boolean = False
        Try

            Using command As New SqlClient.SqlCommand
                command.Connection = dbset.DBConnection
                ' CommandTimeout is in seconds, so the procedure may run for up to an hour before
                ' the call times out.
                command.CommandTimeout = 3600
                ' Arguments are concatenated into an EXEC string, so their order has to match the
                ' procedure's parameter list. The numeric arguments are left unquoted.
                command.CommandText = "sp_repost_purchasepayment " & _confirminfo.intRevTxnNo & "," & _
                                      "'" & gc_strCType & "'," & _
                                      "'" & gc_strCloseType & "'," & _
                                      "'" & gc_strVoidType & "'," & _
                                      "'" & gc_strifNotApplyGst & "'," & _
                                      gc_strifNotApplyGstValue & "," & _
                                      "'" & gc_CONFIRMED & "'," & _
                                      "'" & gc_REVISED_NO & "'," & _
                                      "'" & gc_ACTIVE & "'," & _
                                      "" & gc_GST_MODE & ", " & _
                                     "'" & gc_CREDIT & "'"

                ' For a stored procedure, the affected count depends on what the procedure does
                ' and whether it turns off row counting, so the check rests on that.
                Dim count As Integer = command.ExecuteNonQuery
                If count <= 0 Then
                    bln = False
                End If
            End Using

            ' UpdatePayAmountToPurchaseBill uses this instance's moDBsetting, not the dbset passed
            ' in. Inside Save they are the same object, so both run on one connection.
            If UpdatePayAmountToPurchaseBill(_confirminfo) = False Then
                bln = False
            End If

            ' Whatever the two checks above set, reaching this line makes the result True. The
            ' method returns False only when an exception is raised.
            bln = True

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return bln
    End Function

    ''' <summary>
    ''' Runs a query on the given DBsetting's connection as it stands, without opening or closing
    ''' it, so the caller must open it first. An SqlException is shown to the user and Nothing is
    ''' returned.
    ''' </summary>
    Public Function ExecuteScalar(ByRef dbset As DBsetting, ByVal sqlstring As String) As Object

        Dim oValue As Object = Nothing
        Try
            Dim sqlcmd As New SqlClient.SqlCommand()

            sqlcmd.Connection = dbset.DBConnection
            sqlcmd.CommandText = sqlstring

            oValue = sqlcmd.ExecuteScalar
        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
        End Try

        Return oValue

    End Function


    ''' <summary>
    ''' Inserts new attachment rows for the current revision. An empty or missing table counts as
    ''' success, so a payment can be saved without attachments.
    ''' </summary>
    Public Function SaveAttachment(ByVal dbset As DBsetting) As Boolean

        Dim result As Boolean = True
        Dim sqlCmd As SqlClient.SqlCommand
        Dim oRow As DataRow
        Dim RowAffcted As Integer

        Try
            If (Me.oAttachTable Is Nothing) OrElse (Me.oAttachTable.Rows.Count = 0) Then
                result = True
                Return result
            Else
                sqlCmd = New SqlClient.SqlCommand

                For Each oRow In Me.oAttachTable.Rows
                    ' Deleted rows are skipped, because reading the fields of a deleted DataRow
                    ' throws.
                    If oRow.RowState <> DataRowState.Deleted Then
                        ' Only rows tagged gc_strFGP0 are inserted. Rows with any other tag are
                        ' treated as already stored and left alone.
                        If oRow.Item("AttTableTag").ToString.Equals(gc_strFGP0) Then ''From DataTable
                            sqlCmd.Connection = dbset.DBConnection
                            sqlCmd.CommandText = "INSERT INTO tblPurchasePayPTxn_revision_attachment (PurchasePayAttachID,PurchasePayTxnNo,ModUser,filename,filevalue) " & _
                                                 "VALUES (@AttachID,@TxnNo,@ModUser,@filename,@filevalue) "

                            ' One command object is reused for every row, so its parameters are
                            ' cleared before each row's values are added.
                            sqlCmd.Parameters.Clear()
                            sqlCmd.Parameters.Add("@AttachID", SqlDbType.BigInt).Value = CLng(oRow.Item("AttachID").ToString)
                            ' Attachments are keyed by revision number, which is the value
                            ' GetTransactionAttachment and RemoveTxnAttachment look them up by.
                            sqlCmd.Parameters.Add("@TxnNo", SqlDbType.Int).Value = Me.MasterRow.intRevTxnNo
                            sqlCmd.Parameters.Add("@ModUser", SqlDbType.NVarChar).Value = gf_GetLoginInfo.UserID
                            sqlCmd.Parameters.Add("@filename", SqlDbType.NVarChar).Value = oRow.Item("filename").ToString
                            sqlCmd.Parameters.Add("@filevalue", SqlDbType.NVarChar).Value = oRow.Item("filevalue").ToString

                            RowAffcted = sqlCmd.ExecuteNonQuery()

                            If RowAffcted = -1 Then
                                result = False
                                Return result
                            Else
                                ' Writes the revision number back into the in-memory row so the
                                ' caller's table matches what was stored.
                                oRow.Item("TxnNo") = Me.MasterRow.intRevTxnNo
                            End If

                        End If
                    End If
                Next
            End If


        Catch ex As SqlClient.SqlException
            result = False
        End Try

        Return result
    End Function


    ''' <summary>
    ''' Records the link from the source document to this payment in tblpurchase_Relation, at most
    ''' once per conversion. When there is nothing to link, it returns True without touching the
    ''' database.
    ''' </summary>
    Public Function SavePurchaseRelations(ByVal dbset As DBsetting) As Boolean

        Dim blnResult As Boolean = True
        Dim sqlCmd As SqlClient.SqlCommand
        Dim intRowAffected As Integer

        Try
            sqlCmd = New SqlClient.SqlCommand

            ' All three conditions must hold. This skips payments that were not converted, or
            ' whose link was already written by an earlier save.
            If Me.oFromConvertInfo.AlreadyConvert = False AndAlso Me.oFromConvertInfo.FromRevNo <> -1 AndAlso Me.oFromConvertInfo.FromTxnNo <> "" Then
                sqlCmd.CommandText = "Insert into tblpurchase_Relation (PONo, From_Txn_NO, From_RevNo, from_type," & _
                                     " to_txn_no, to_rev_no, to_type, recordStatus, modUser, modDate, companyID) Values " & _
                                     "(@PONo, @From_Txn_NO, @From_RevNo, @from_type, @to_txn_no, @to_rev_no," & _
                                     " @to_type, 'ACTIVE', @modUser, getdate(), @companyID)"

                sqlCmd.Connection = dbset.DBConnection

                sqlCmd.Parameters.Clear()

                'if we need order no , we may not record To txn no
                sqlCmd.Parameters.Add("@PONo", SqlDbType.NVarChar).Value = Me.oFromConvertInfo.StrPONO
                sqlCmd.Parameters.Add("@From_Txn_NO", SqlDbType.NVarChar).Value = Me.oFromConvertInfo.FromTxnNo
                sqlCmd.Parameters.Add("@From_RevNo", SqlDbType.Int).Value = Me.oFromConvertInfo.FromRevNo
                sqlCmd.Parameters.Add("@from_type", SqlDbType.NVarChar).Value = Me.oFromConvertInfo.FromType
                sqlCmd.Parameters.Add("@to_txn_no", SqlDbType.NVarChar).Value = Me.oPurchasePaymentMaster.strTxnNo
                sqlCmd.Parameters.Add("@to_rev_no", SqlDbType.Int).Value = Me.oPurchasePaymentMaster.intRevTxnNo
                sqlCmd.Parameters.Add("@to_type", SqlDbType.NVarChar).Value = Me.oFromConvertInfo.ToType
                sqlCmd.Parameters.Add("@modUser", SqlDbType.NVarChar).Value = gf_GetLoginInfo.UserID
                sqlCmd.Parameters.Add("@companyID", SqlDbType.Int).Value = Me.oPurchasePaymentMaster.intCompanyID

                intRowAffected = sqlCmd.ExecuteNonQuery

                If intRowAffected = -1 Then
                    blnResult = False
                End If

                ' Marks the conversion as done and records the target number, so a later Save on
                ' this instance does not insert a second relation row. The flag is set even if
                ' Save later rolls back.
                Me.oFromConvertInfo.AlreadyConvert = True
                Me.oFromConvertInfo.ToType = Me.FromConvertToInfo.ToType
                Me.oFromConvertInfo.ToTxnNo = Me.oPurchasePaymentMaster.strTxnNo
                Me.oFromConvertInfo.ToRevNo = Me.oPurchasePaymentMaster.intRevTxnNo

                ' Success is reported whenever no SqlException was raised, overriding the -1 check
                ' above.
                blnResult = True
            End If

        Catch ex As SqlClient.SqlException
            blnResult = False
            MsgBox(ex.Message)
        End Try

        Return blnResult

    End Function

    ''' <summary>
    ''' Deletes one stored attachment by its ID. It opens and closes its own connection, so it runs
    ''' outside any Save transaction and takes effect straight away.
    ''' </summary>
    Public Function RemoveTxnAttachment(ByVal _AttachInfo As RemoveAttachmentInfo) As Boolean
        Dim result As Boolean = True
        Dim sqlCmd As SqlClient.SqlCommand
        Dim rowaffcted As Integer

        Try
            sqlCmd = New SqlClient.SqlCommand

            ' The attachment ID is concatenated into the statement.
            sqlCmd.CommandText = "Delete from tblPurchasePayPTxn_revision_attachment where PurchasePayAttachID=" & _AttachInfo.intAttachID & " "

            Me.moDBsetting.OpenDB()

            sqlCmd.Connection = Me.moDBsetting.DBConnection

            rowaffcted = sqlCmd.ExecuteNonQuery()

            If rowaffcted = -1 Then
                result = False
            End If

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            result = False
        Finally
            Me.moDBsetting.CloseDB()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Replaces all stored detail lines of the current revision with the lines in mPPRRLDetail. A
    ''' revision number of -1 or an empty list fails, so Save rolls back rather than store a payment
    ''' with no lines.
    ''' </summary>
    Public Function SaveRevRelDetail(ByVal dbset As DBsetting) As Boolean

        Dim result As Boolean = True
        Dim strSQL As System.Text.StringBuilder
        Dim sqlCmd As SqlClient.SqlCommand
        Dim oRow As PurchasePaymentRevRelDetailTable
        Dim intRowAffected As Integer

        Try
            strSQL = New System.Text.StringBuilder
            sqlCmd = New SqlClient.SqlCommand

            If Me.oPurchasePaymentMaster.intRevTxnNo = -1 Or Me.mPPRRLDetail.Count = 0 Then
                result = False
                Exit Function
            Else
                If Me.mPPRRLDetail.Count = 0 Then
                    result = False
                    Exit Function
                End If

                sqlCmd.Connection = dbset.DBConnection
                ' Existing lines are deleted first, so lines dropped from the list also disappear
                ' from the database. The rollback in Save restores them if a later step fails.
                sqlCmd.CommandText = "Delete from tblPurchasePayTxn_Revision_Detail where PurchasePayTxnNo = " & Me.oPurchasePaymentMaster.intRevTxnNo & " "

                sqlCmd.ExecuteNonQuery()

                ' The parameters are declared once and only their values change on each pass of
                ' the loop. The INSERT text is rebuilt for every line but is always the same.
                sqlCmd.Parameters.Add("@PurchasePayTxnNo", SqlDbType.Int)
                sqlCmd.Parameters.Add("@BillNo", SqlDbType.NVarChar)
                sqlCmd.Parameters.Add("@Description", SqlDbType.NText).Value = DBNull.Value
                sqlCmd.Parameters.Add("@BillNoRevNo", SqlDbType.Int).Value = DBNull.Value
                sqlCmd.Parameters.Add("@BillAmount", SqlDbType.Float)
                sqlCmd.Parameters.Add("@PayAmount", SqlDbType.Float)
                sqlCmd.Parameters.Add("@Balance", SqlDbType.Float)
                sqlCmd.Parameters.Add("@DeliveryCharges", SqlDbType.Float)
                sqlCmd.Parameters.Add("@ReserveCol5", SqlDbType.Float)
                sqlCmd.Parameters.Add("@Currency", SqlDbType.NVarChar)
                sqlCmd.Parameters.Add("@ReserveCol6", SqlDbType.NVarChar)
                sqlCmd.Parameters.Add("@ReserveCol9", SqlDbType.Float)
                sqlCmd.Parameters.Add("@ReserveCol1", SqlDbType.Float)
                sqlCmd.Parameters.Add("@ReserveCol2", SqlDbType.Float)
                sqlCmd.Parameters.Add("@ReserveCol3", SqlDbType.NVarChar)
                sqlCmd.Parameters.Add("@ReserveCol4", SqlDbType.NVarChar)
                sqlCmd.Parameters.Add("@ReserveCol7", SqlDbType.NVarChar)
                sqlCmd.Parameters.Add("@CompanyID", SqlDbType.Int)

                For Each oRow In Me.mPPRRLDetail
                    strSQL = New System.Text.StringBuilder
                    strSQL.Append("Insert tblPurchasePayTxn_Revision_Detail (PurchasePayTxnNo,BillNo,BillNoRevNo, ")
                    strSQL.Append("BillAmount,PayAmount,Balance, DeliveryCharges,")
                    strSQL.Append("ReserveCol5,Currency,ReserveCol6,")
                    strSQL.Append("ReserveCol9,ReserveCol1,ReserveCol2,")
                    strSQL.Append("ReserveCol3,ReserveCol4,ReserveCol7,Description,CompanyID")
                    strSQL.Append(")")
                    strSQL.Append("Values (@PurchasePayTxnNo,@BillNo,@BillNoRevNo,")
                    strSQL.Append("@BillAmount,@PayAmount,@Balance,@DeliveryCharges,")
                    strSQL.Append("@ReserveCol5,@Currency,@ReserveCol6,@ReserveCol9,@ReserveCol1,@ReserveCol2,")
                    strSQL.Append("@ReserveCol3,@ReserveCol4,@ReserveCol7,@Description,@CompanyID)")

                    ' Every line gets the header's revision number, whatever revision number the
                    ' line object itself carries.
                    sqlCmd.Parameters("@PurchasePayTxnNo").Value = Me.oPurchasePaymentMaster.intRevTxnNo
                    sqlCmd.Parameters("@BillNo").Value = oRow.BillNo
                    sqlCmd.Parameters("@BillNoRevNo").Value = oRow.BillNoRevNo
                    sqlCmd.Parameters("@BillAmount").Value = oRow.BillAmount
                    sqlCmd.Parameters("@PayAmount").Value = oRow.PayAmount
                    sqlCmd.Parameters("@DeliveryCharges").Value = oRow.DeliveryCharges
                    sqlCmd.Parameters("@Balance").Value = oRow.Balance
                    ' The already-paid amount and the currency ratio are stored in reserve
                    ' columns, and strReserveCol5 goes to ReserveCol7. GetTransactionDetail reads
                    ' these same columns back for a payment.
                    sqlCmd.Parameters("@ReserveCol5").Value = oRow.AlreadyPayAmount
                    sqlCmd.Parameters("@ReserveCol9").Value = oRow.dblCurrRatio
                    sqlCmd.Parameters("@Currency").Value = oRow.strFromCurr
                    sqlCmd.Parameters("@ReserveCol6").Value = oRow.strToCurr
                    sqlCmd.Parameters("@ReserveCol1").Value = oRow.dblReserveCol1
                    sqlCmd.Parameters("@ReserveCol2").Value = oRow.dblReserveCol2
                    sqlCmd.Parameters("@ReserveCol3").Value = oRow.strReserveCol3
                    sqlCmd.Parameters("@ReserveCol4").Value = oRow.strReserveCol4
                    sqlCmd.Parameters("@ReserveCol7").Value = oRow.strReserveCol5
                    sqlCmd.Parameters("@Description").Value = oRow.MoreDesc
                    sqlCmd.Parameters("@CompanyID").Value = oRow.IntCompanyID

                    sqlCmd.CommandText = strSQL.ToString
                    intRowAffected = sqlCmd.ExecuteNonQuery()

                    ' Each insert must add exactly one row. Any other count stops the loop and
                    ' fails the save, and Save then rolls back the lines already inserted.
                    If intRowAffected <> 1 Then
                        result = False
                        Return result
                    End If
                Next
            End If

        Catch ex As SqlClient.SqlException
            result = False
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Saves the whole payment inside one transaction begun with plain "Begin Transaction" text on
    ''' the shared connection. Each step runs on that connection and commits only after all five
    ''' succeed. The order matters, because SaveMaster assigns the numbers that the others key on.
    ''' </summary>
    Public Function Save() As Boolean

        Dim sqlCmd As SqlClient.SqlCommand
        Dim resultB As Boolean = True
        Dim strSQL As New System.Text.StringBuilder

        ' A company ID of 0 is refused before any connection is opened.
        If Me.oPurchasePaymentMaster.intCompanyID = 0 Then Return False

        sqlCmd = New SqlClient.SqlCommand

        Try
            'open Db connection
            Me.moDBsetting.OpenDB()

            sqlCmd.Connection = Me.moDBsetting.DBConnection

            ' The transaction is opened with SQL text and not through SqlTransaction, so the
            ' commands inside the steps need no Transaction property set to join it.
            sqlCmd.CommandText = "Begin Transaction"
            sqlCmd.ExecuteNonQuery()

            ' Master first, then revision header, detail lines, attachments and source relation.
            ' Each later step reads the document and revision numbers assigned here.
            If SaveMaster(moDBsetting) = False Then
                sqlCmd.CommandText = "Rollback"
                sqlCmd.ExecuteNonQuery()
                Me.moDBsetting.CloseDB()
                resultB = False
                Exit Function
            End If

            ''save master revision
            If SaveMasterRev(moDBsetting) = False Then
                sqlCmd.CommandText = "Rollback"
                sqlCmd.ExecuteNonQuery()
                Me.moDBsetting.CloseDB()
                resultB = False
                Exit Function
            End If

            ''save detail item
            If Me.SaveRevRelDetail(Me.moDBsetting) = False Then
                sqlCmd.CommandText = "Rollback"
                sqlCmd.ExecuteNonQuery()
                Me.moDBsetting.CloseDB()
                resultB = False
                Exit Function
            End If

            ' A missing or empty attachment table passes this step.
            If Me.SaveAttachment(moDBsetting) = False Then
                sqlCmd.CommandText = "Rollback"
                sqlCmd.ExecuteNonQuery()
                Me.moDBsetting.CloseDB()
                resultB = False
                Exit Function
            End If

            ' For a payment that was not converted, this step writes nothing and passes.
            If Me.SavePurchaseRelations(moDBsetting) = False Then
                sqlCmd.CommandText = "Rollback"
                sqlCmd.ExecuteNonQuery()
                Me.moDBsetting.CloseDB()
                resultB = False
                Exit Function
            End If

            ' Committing here makes the master, revision, detail, attachment, relation, repost and
            ' audit writes permanent together.
            sqlCmd.CommandText = "Commit"
            sqlCmd.ExecuteNonQuery()

            'close Db connection
            Me.moDBsetting.CloseDB()

            resultB = True

        Catch ex As Exception
            ' Any exception from a step, such as a failed sequence parse, rolls the transaction
            ' back before the connection is closed.
            resultB = False
            sqlCmd.CommandText = "Rollback"
            sqlCmd.ExecuteNonQuery()
        Finally
            ' The connection is closed on every path, including after a step has already closed
            ' it.
            Me.moDBsetting.CloseDB()
        End Try

        Return resultB

    End Function

    ''' <summary>
    ''' Marks one payment revision as voided and stamps its modification date. The update and a
    ''' BEGIN TRANSACTION go in one batch, which the Commit below ends.
    ''' </summary>
    Public Function VoidTxn(ByVal _voidInfo As VoidInfo) As Boolean
        Dim dbCmd As SqlCommand = Nothing
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim intRowAffected As Integer

        ' The result stays False unless the commit is reached.
        VoidTxn = False
        Try
            Try
                dbCmd = New SqlCommand()
                strSql = New System.Text.StringBuilder()

                Select Case _voidInfo.strType

                    Case gc_strVoidType
                        ' The batch starts its own transaction, so the later "Commit" ends the
                        ' transaction that this batch opened.
                        strSql.Append("BEGIN TRANSACTION Update tblPurchasePayTxn_Revision_Master ")
                        strSql.Append(" Set RecordStatus = '" & gc_VOIDED & "',")
                        strSql.Append(" ModDate = getdate()")
                        strSql.Append(" where PurchasePaytRevisionNo = " & _voidInfo.intRevTxnNo & " ")
                End Select

                Me.moDBsetting.OpenDB()
                dbCmd.Connection = Me.moDBsetting.DBConnection
                dbCmd.CommandText = strSql.ToString

                ' An update that matches no revision returns 0, not -1, and is still committed as
                ' success.
                intRowAffected = dbCmd.ExecuteNonQuery()

                If intRowAffected = -1 Then
                    dbCmd.CommandText = "rollback"
                    dbCmd.ExecuteNonQuery()
                End If


                ' Execute an SQL statement
                dbCmd.CommandText = "Commit"
                ' Reaching the commit means the void succeeded. An exception before this point is
                ' swallowed and leaves False.
                dbCmd.ExecuteNonQuery()

                VoidTxn = True

            Catch ex As Exception
                dbCmd.Dispose()

                strSql = Nothing
            End Try
        Finally
            Me.moDBsetting.CloseDB()
        End Try

    End Function

    ''' <summary>
    ''' Spreads the amount paid on each active detail line of the payment revision over the open
    ''' revisions of its purchase bill. It then updates the bill's paid totals and relation balance.
    ''' It runs on moDBsetting's already-open connection and relies on the caller to commit or roll
    ''' back.
    ''' </summary>
    Public Function UpdatePayAmountToPurchaseBill(ByRef _confirminfo As ConfirmInfo) As Boolean
        Dim bln As Boolean = True
        Try
            Dim command As New SqlClient.SqlCommand
            ' The first command feeds the adapter's SELECTs and the second runs the updates, so
            ' changing parameters on one does not disturb the other.
            command.Connection = moDBsetting.DBConnection
            Dim subcommand As New SqlClient.SqlCommand
            subcommand.Connection = moDBsetting.DBConnection
            Dim adap As New SqlClient.SqlDataAdapter
            adap.SelectCommand = command
            Dim count As Integer = 0
            Dim ds As New DataSet
            Dim ds2 As New DataSet
            command.CommandText = "select * from tblpurchasepaytxn_revision_detail where purchasepaytxnno =" & _confirminfo.intRevTxnNo.ToString & " and recordstatus ='" & gc_ACTIVE & "'"

            adap.Fill(ds, "details")
            ' A revision with no active detail lines returns False, which makes ConfirmTxn roll
            ' back.
            If ds.Tables.Count = 0 OrElse ds.Tables(0).Rows.Count = 0 Then
                bln = False
                Return bln
            End If
            For Each oRow As DataRow In ds.Tables(0).Rows
                If oRow.RowState <> DataRowState.Deleted Then

                    ' The amount still to allocate for this line. It shrinks as each open bill
                    ' revision takes its share.
                    Dim TruePayAmount As Double = Common.GetDouble(oRow.Item("PayAmount"))
                    ' Candidate bill revisions are active, still have a pending amount, and are
                    ' taken oldest revision first, so earlier revisions are paid off before later
                    ' ones.
                    command.CommandText = "SELECT * from tblPurchaseBilltxn_revision_master where purchaseBillTxnNo = @billNo and recordstatus ='" & gc_ACTIVE & "' and PendingAmount <> 0 order by PurchaseBillRevisionNO"
                    command.Parameters.Clear()
                    command.Parameters.Add("@billNo", SqlDbType.NVarChar).Value = oRow("billno").ToString
                    ds2 = Nothing
                    ds2 = New DataSet
                    adap.Fill(ds2, "PurchaseBill")
                    If ds2.Tables("PurchaseBill").Rows.Count <> 0 Then
                        For Each drow As DataRow In ds2.Tables("PurchaseBill").Rows
                            If drow.RowState <> DataRowState.Deleted Then
                                Dim PayAmountWithGST As Double = 0.0
                                ' Amounts are rounded to gc_intAmtDecimal places before comparing.
                                ' Example: paying 150 against pending amounts of 100 and 80 gives
                                ' 100 to the first revision, leaving 50. The second revision then
                                ' takes all 50, since 50 is less than 80, and nothing is left
                                ' over.
                                If Math.Round(TruePayAmount, gc_intAmtDecimal) - Math.Round(Common.GetDouble(drow("pendingamount")), gc_intAmtDecimal) > 0.0 Then
                                    'if pay amount - pending amount > 0
                                    PayAmountWithGST = Math.Round(Common.GetDouble(drow("pendingamount")), gc_intAmtDecimal)
                                    TruePayAmount = Math.Round(TruePayAmount, gc_intAmtDecimal) - PayAmountWithGST
                                ElseIf Math.Round(TruePayAmount, gc_intAmtDecimal) - Math.Round(Common.GetDouble(drow("pendingamount")), gc_intAmtDecimal) = 0.0 Then
                                    'if pay amount - pending amount = 0
                                    PayAmountWithGST = TruePayAmount
                                    TruePayAmount = 0.0
                                ElseIf Math.Round(TruePayAmount, gc_intAmtDecimal) - Math.Round(Common.GetDouble(drow("pendingamount")), gc_intAmtDecimal) < 0.0 Then
                                    'if pay amount - pending amount < 0
                                    PayAmountWithGST = TruePayAmount
                                    TruePayAmount = 0.0
                                End If
                                ' Adds this revision's share to the payamount of its 'TOTS'
                                ' charges row.
                                subcommand.CommandText = "Update tblPurchaseBillTxn_Other_Charges set payamount = payamount + @payamount where  hdrid='TOTS' and purchaseBillTxnNo = @purchaseBillTxnNo and purchasebillrevisionno = @purchaseBillRevisionNo"
                                subcommand.Parameters.Clear()
                                ' The bill number from the detail line is bound as an Int.
                                ' @NewPurchaseBillNo and @SuppCode are added but never appear in
                                ' the statement.
                                subcommand.Parameters.Add("@purchaseBillTxnNo", SqlDbType.Int).Value = oRow("billno")
                                subcommand.Parameters.Add("@purchaseBillRevisionNo", SqlDbType.Int).Value = drow("purchaseBillrevisionno")
                                subcommand.Parameters.Add("@NewPurchaseBillNo", SqlDbType.NVarChar).Value = drow("NewPurchaseBillNo")
                                subcommand.Parameters.Add("@SuppCode", SqlDbType.NVarChar).Value = drow("SuppCode")
                                subcommand.Parameters.Add("@payamount", SqlDbType.Float).Value = PayAmountWithGST
                                count = subcommand.ExecuteNonQuery
                                ' Exactly one 'TOTS' row must change, so a bill revision with none
                                ' or with several fails the whole update.
                                If count <> 1 Then
                                    bln = False
                                    Return bln
                                End If
                            End If
                        Next
                        ' Recomputes payamount on each revision row of the bill as the sum of its
                        ' 'TOTS' payamounts, so the header matches the charges rows just updated.
                        subcommand.CommandText = "Update tblPurchaseBilltxn_Revision_master set payamount = (select sum(oc.payamount) from tblPurchaseBillTxn_Other_Charges oc where oc.purchaseBillTxnNo = tblPurchaseBilltxn_Revision_master.purchaseBillTxnNo and oc.purchasebillrevisionno = tblPurchaseBilltxn_Revision_master.purchasebillrevisionno and oc.hdrid = 'TOTS') where purchaseBillTxnNo = @billNo "
                        subcommand.Parameters.Clear()
                        subcommand.Parameters.Add("@billNo", SqlDbType.NVarChar).Value = oRow("billno").ToString
                        count = subcommand.ExecuteNonQuery
                        If count = -1 Then
                            bln = False
                            Return bln
                        End If

                        subcommand.Parameters.Clear()
                        ' Sets the relation balance of every relation row whose source is this
                        ' bill.
                        subcommand.CommandText = "update tblpurchasebilltxn_relation_rev set balance = @pendingamount where from_txn_no = @billNo "
                        subcommand.Parameters.Add("@billNo", SqlDbType.NVarChar).Value = oRow("billno").ToString


                        ' The value written is the part of the line's payment left over after
                        ' allocation, which is 0 whenever the open revisions took it all.
                        subcommand.Parameters.Add("@pendingamount", SqlDbType.Float).Value = TruePayAmount
                        count = subcommand.ExecuteNonQuery
                        If count = -1 Then
                            bln = False
                            Return bln
                        End If

                    End If
                End If
            Next
            ' Success only if every detail line and every update passed.
            bln = True

        Catch ex As SqlClient.SqlException
            MsgBox(ex.Message)
            bln = False
        End Try
        Return bln
    End Function


    ''' <summary>
    ''' Confirms one payment revision. It sets its status and takes the currency's current price as
    ''' CurrencyRate, then pushes its payments to the purchase bills and writes an audit entry
    ''' before committing.
    ''' </summary>
    Public Function ConfirmTxn(ByVal _ConfirmInfo As ConfirmInfo) As Boolean
        Dim dbCmd As SqlCommand = Nothing
        Dim strSql As System.Text.StringBuilder = Nothing
        Dim intRowAffected As Integer

        ConfirmTxn = False
        Try
            Try
                dbCmd = New SqlCommand()
                strSql = New System.Text.StringBuilder()

                Select Case _ConfirmInfo.strType
                    Case gc_strCType
                        strSql.Append("Update tblPurchasePayTxn_Revision_Master ")
                        ' The subquery copies the price for the revision's currencyCode from
                        ' tblcurrency at the moment of confirming. A currency with no row there
                        ' sets CurrencyRate to NULL.
                        strSql.Append(" Set recordStatus = '" & gc_CONFIRMED & "', CurrencyRate = (Select CP.Price From tblcurrency as CP Where CP.CurrCode = tblPurchasePayTxn_Revision_Master.currencyCode),")
                        strSql.Append(" ModDate = getdate()")
                        strSql.Append(" where PurchasePaytRevisionNo = " & _ConfirmInfo.intRevTxnNo & " ")
                End Select
                Me.moDBsetting.OpenDB()
                dbCmd.Connection = Me.moDBsetting.DBConnection
                dbCmd.CommandText = strSql.ToString

                intRowAffected = dbCmd.ExecuteNonQuery()

                ' A failure in the paid-amount update rolls back before any audit entry is
                ' written.
                If intRowAffected = -1 Then
                    dbCmd.CommandText = "rollback"
                    dbCmd.ExecuteNonQuery()
                End If

                'update paid amount
                If UpdatePayAmountToPurchaseBill(_ConfirmInfo) = False Then
                    dbCmd.CommandText = "rollback"
                    dbCmd.ExecuteNonQuery()
                    Return False
                End If


                'Audit Trail
                Audit.SaveAuditTrail(Me.moDBsetting, Audit.auditmodule.purchasepayment, _ConfirmInfo.strTxnNo, _ConfirmInfo.intRevTxnNo, _ConfirmInfo.UserID, gc_strCType)


                ' Execute an SQL statement
                dbCmd.CommandText = "Commit"
                ' The result becomes True only after this commit. An exception anywhere before is
                ' swallowed, the command is disposed, and False is returned.
                dbCmd.ExecuteNonQuery()

                ConfirmTxn = True

            Catch ex As Exception
                dbCmd.Dispose()

                strSql = Nothing
            End Try

        Finally
            Me.moDBsetting.CloseDB()
        End Try


    End Function


End Class
